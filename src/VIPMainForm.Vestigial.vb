Imports System
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Math
Imports System.Windows.Forms

Partial Public Class VIPMainForm
    Inherits System.Windows.Forms.Form


#Region " Vestigial stuff not removed yet "

#End Region

End Class
