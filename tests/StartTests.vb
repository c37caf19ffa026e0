Imports System.Reflection

Public Class StartTests
    <Fact>
    Public Sub MainWindowStartsWithAnEmptyTemporaryProject()
        Ui.Run(Sub()
                   ' a fresh main window, whatever the tests before this one did with it
                   VIPMILAVEL.My.MyProject.Forms.VIPMainForm = Nothing
                   ' Resets module count left over from earlier tests.
                   VIPMILAVEL.RALBEVOCore.Nblocks = 0
                   Dim app As New VIPMILAVEL.My.MyApplication()
                   ' OnCreateMainForm is not public, so Ui.Hidden's flags are used to find it.
                   ' Invoking it sets up the main form as at start-up.
                   Dim create As MethodInfo = app.GetType().GetMethod("OnCreateMainForm", Ui.Hidden)
                   create.Invoke(app, Nothing)
                   Dim f As VIPMILAVEL.VIPMainForm = Ui.MainForm()
                   ' The application's MainForm must be the same default instance that Ui.MainForm
                   ' shows.
                   Assert.Same(f, app.GetType().GetProperty("MainForm", BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).GetValue(app))
                   Assert.StartsWith("VIP-RALBEVO 10 - ", f.Text)
                   Assert.Equal({"File", "Attributes", "Constraints", "Optimization", "Benchmarks", "Help"},
                                f.Menu.MenuItems.Cast(Of MenuItem)().Select(Function(m) m.Text.Replace("&", "")).ToArray())
                   Assert.Equal(0, VIPMILAVEL.RALBEVOCore.Nblocks)
                   Assert.Equal(0, f.DataGridView1.Rows.Count)
                   Assert.Contains("temporary project space", f.LabelToolTipDataGrid.Text)
                   Assert.Empty(Ui.Messages)
               End Sub)
    End Sub
End Class
