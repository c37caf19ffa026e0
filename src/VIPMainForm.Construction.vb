Partial Public Class VIPMainForm
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' Creates the empty tables and row buffers and sets the state flags before the designer builds
    ''' the controls.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        ' These are assigned ahead of InitializeComponent so that any handler raised while the
        ' controls are built finds the tables already created rather than Nothing.
        TableModules = New System.Data.DataTable()
        TableMatrix = New System.Data.DataTable()
        TableFlow = New System.Data.DataTable()
        ' In Visual Basic the bound is the last index, so each buffer holds 1001 rows, indices 0
        ' to 1000, and every slot starts as Nothing.
        r = New System.Data.DataRow(1000) {}
        r2 = New System.Data.DataRow(1000) {}
        ' -1 lies below every zero-based row and column index, so it cannot match a real cell.
        CurCol = -1
        CurRow = -1
        prCount = 0
        formLoading = True
        firstSoft = True
        DataRowModified = False
        TableSqueezed = False
        dt = New System.Data.DataTable()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.
        System.Windows.Forms.Application.EnableVisualStyles()
    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only on an explicit Dispose; when called from the
        ' finalizer they may already have been collected.
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' The base form is disposed on both paths, whatever the value of disposing.
        MyBase.Dispose(disposing)
    End Sub

#End Region

End Class
