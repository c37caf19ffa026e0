''' <summary>
''' Dialog that loads the current module's length and width from XYdim columns 1 and 2, and on Save
''' writes both values into HardLength and HardWidth once they pass the tooSmall check; Cancel
''' instead sets VIPHardDimensionsCancelled and leaves both values unchanged.
''' </summary>
Public Class VIPHardDimensions
    Dim FormLoading As Boolean = True
    Private Sub ButtonSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSave.Click
        ' Val reads only the leading number, so blank or non-numeric text gives 0 and "12abc"
        ' gives 12; both fields are checked before either value is written.
        If Val(textHardModuleLength.Text) < tooSmall Then
            MsgBox("Unable to alter module : Invalid module length.")
            Exit Sub
        End If
        If Val(textHardModuleWidth.Text) < tooSmall Then
            MsgBox("Unable to alter module : Invalid module width.")
            Exit Sub
        End If
        HardLength = Val(textHardModuleLength.Text)
        HardWidth = Val(textHardModuleWidth.Text)
        Me.Close()
    End Sub

    Private Sub ButtonCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCancel.Click
        VIPHardDimensionsCancelled = True
        Me.Close()
    End Sub

    Private Sub VIPHardDimensions_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
    End Sub

    Private Sub VIPHardDimensions_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
    End Sub
    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub VIPHardDimensions_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        textHardModuleLength.Text = XYdim(idCurrentModuleMainForm, 1)
        textHardModuleWidth.Text = XYdim(idCurrentModuleMainForm, 2)
    End Sub

End Class
