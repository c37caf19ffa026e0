' Opens every benchmark layout in turn from its menu item on one new project, checking that the
' module count and the table's row count both equal the number paired with the item, then checks
' that Save refuses to overwrite the last layout opened, L125B.
Imports VIPMILAVEL

Public Class BenchmarkTests
    <Fact>
    Public Sub EachMenuItemOpensItsBenchmarkWhichSaveRefusesToOverwrite()
        Ui.Run(Sub()
                   Dim f = Ui.NewProject()
                   Dim items As New Dictionary(Of MenuItem, Integer) From {
                       {f.mnuL3, 3}, {f.mnuL4B, 4}, {f.mnuL8, 8}, {f.mnuL8FX, 8}, {f.mnuL11KEA91, 11}, {f.mnuL12PD, 12}, {f.mnuL20, 20},
                       {f.mnuL28, 28}, {f.mnuL50, 50}, {f.mnuL75, 75}, {f.mnuL100, 100}, {f.mnuL125A, 125}, {f.mnuL125B, 125}}
                   For Each item In items
                       Ui.Answers.Enqueue("No")
                       item.Key.PerformClick()
                       Assert.Equal(item.Value, RALBEVOCore.Nblocks)
                       Assert.Equal(item.Value, f.DataGridView1.Rows.Count)
                   Next
                   Assert.Empty(Ui.Messages.Where(Function(m) Not m.StartsWith("Save previous")))
                   ' The file's write time is read before Save, so an equal time afterwards shows
                   ' that the file was not rewritten.
                   Dim saved = File.GetLastWriteTimeUtc("L125B.VIP")
                   f.mnuSave.PerformClick()
                   Assert.Contains("cannot be modified", Ui.Messages.Last())
                   Assert.Equal(saved, File.GetLastWriteTimeUtc("L125B.VIP"))
               End Sub)
    End Sub
End Class
