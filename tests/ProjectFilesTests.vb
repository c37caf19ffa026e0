Imports VIPMILAVEL

Public Class ProjectFilesTests
    ''' <summary>
    ''' Created once per test run and reused, so files from earlier runs stay there. This is why
    ''' SaveAs and the export test remove old files first.
    ''' </summary>
    Private Shared ReadOnly Folder As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "vip-projects")).FullName

    ''' <summary>
    ''' Saves through the Save As dialog under a name in Folder and returns the full path. The Ui
    ''' timer answers the file dialog with the queued path.
    ''' </summary>
    Private Shared Function SaveAs(ByVal f As VIPMainForm, ByVal name As String) As String
        Dim file = Path.Combine(Folder, name)
        ' A file left over would make the dialog ask whether to replace it, and that question
        ' would take the next queued answer.
        IO.File.Delete(file)
        Ui.Answers.Enqueue(file)
        f.mnuSaveAs.PerformClick()
        Return file
    End Function

    <Fact>
    Public Sub NewAsksToSaveAChangedProjectAndCancelKeepsIt()
        Ui.Run(Sub()
                   Dim f = Ui.ThreeModules()
                   ' Three unsaved modules make New ask about saving first. "Cancel" answers that
                   ' question and stops New.
                   Ui.Answers.Enqueue("Cancel")
                   f.mnuNew.PerformClick()
                   ' Assert.Single also proves that the Cancel path shows no further message box.
                   Assert.Equal("Save previous project?", Assert.Single(Ui.Messages))
                   Assert.Equal(3, RALBEVOCore.Nblocks)
                   ' "No" discards the changes, so New empties the project and clears its file
                   ' name.
                   Ui.Answers.Enqueue("No")
                   f.mnuNew.PerformClick()
                   Assert.Equal(0, RALBEVOCore.Nblocks)
                   Assert.Equal("", RALBEVOCore.FileInVIP)
               End Sub)
    End Sub

    <Fact>
    Public Sub SaveAsWritesTheProjectUnderTheChosenNameAndSaveWritesItAgain()
        Ui.Run(Sub()
                   Dim f = Ui.ThreeModules()
                   Dim file = SaveAs(f, "saved.VIP")
                   Assert.Equal(file, RALBEVOCore.FileInVIP)
                   Using r As New BinaryReader(IO.File.OpenRead(file))
                       ' The test expects this Int32 as the first four bytes of any project that
                       ' Save As writes.
                       Assert.Equal(120517, r.ReadInt32())
                   End Using
                   Dim size = New FileInfo(file).Length
                   ' An added module makes the project larger. Save then rewrites the same file
                   ' without a dialog, so the length grows.
                   f.ButtonCreate.PerformClick()
                   f.mnuSave.PerformClick()
                   Assert.True(New FileInfo(file).Length > size)
                   ' a canceled Save As writes nothing
                   size = New FileInfo(file).Length
                   f.ButtonCreate.PerformClick()
                   ' No answer is queued, so Ui closes the file dialog. This is the same as
                   ' Cancel, even though the project has just changed.
                   f.mnuSaveAs.PerformClick()
                   Assert.Equal(size, New FileInfo(file).Length)
                   ' Neither Save nor the canceled Save As shows any message box.
                   Assert.Empty(Ui.Messages)
               End Sub)
    End Sub

    <Fact>
    Public Sub SaveAsRefusesABenchmarksFileAndLeavesItUnchanged()
        Ui.Run(Sub()
                   Dim f = Ui.NewProject()
                   f.mnuL3.PerformClick()
                   ' Changes a flow value so the benchmark's bytes would differ if it were
                   ' written.
                   RALBEVOCore.MatrixFlow(1, 2) = 99
                   ' The benchmark files are read from the working directory, so their bytes can
                   ' be compared before and after.
                   Dim benchmark = Path.Combine(Environment.CurrentDirectory, "L003.VIP")
                   Dim before = File.ReadAllBytes(benchmark)
                   Ui.Answers.Enqueue(benchmark)
                   ' the dialog's own question whether to replace the file
                   Ui.Answers.Enqueue("OK")
                   f.mnuSaveAs.PerformClick()
                   ' Last is used because the dialog's replace question is also recorded in
                   ' Messages.
                   Assert.Equal("A Benchmark problem cannot be modified. Please save with another name.", Ui.Messages.Last())
                   Assert.Equal(before, File.ReadAllBytes(benchmark))
                   ' The same changed benchmark project can still be saved under a new name.
                   Assert.True(File.Exists(SaveAs(f, "L3 edited.VIP")))
                   ' nor is it saved when the program's folder ends in a separator
                   Dim folder = RALBEVOCore.VIPDir
                   ' Save, not Save As, is tried with the folder ending in a backslash. It must
                   ' still recognise the benchmark.
                   RALBEVOCore.VIPDir = folder & "\"
                   Try
                       f.mnuL3.PerformClick()
                       RALBEVOCore.MatrixFlow(1, 2) = 99
                       f.mnuSave.PerformClick()
                   Finally
                       ' Restores the shared VIPDir so later tests use the original folder.
                       RALBEVOCore.VIPDir = folder
                   End Try
                   Assert.Equal("A Benchmark problem cannot be modified. Please save with another name.", Ui.Messages.Last())
                   Assert.Equal(before, File.ReadAllBytes(benchmark))
               End Sub)
    End Sub

    <Fact>
    Public Sub OpenBringsBackTheSavedProject()
        Ui.Run(Sub()
                   Dim f = Ui.ThreeModules()
                   f.TextTitle.Text = "three modules"
                   ' One value each is set in the module data, the flow matrix, the unit cost
                   ' matrix and the enclosure. A round trip must keep every kind of data.
                   RALBEVOCore.BlocksDat(2, 3) = 7
                   RALBEVOCore.MatrixFlow(1, 3) = 4 : RALBEVOCore.MatrixUnit(1, 3) = 2.5
                   RALBEVOCore.RalbeVoEnclosure = 1.5
                   Dim file = SaveAs(f, "reopened.VIP")
                   ' Clears the project so the asserts below can only pass if Open restored the
                   ' values.
                   Ui.NewProject()
                   Ui.Answers.Enqueue(file)
                   f.mnuOpen.PerformClick()
                   Assert.Equal(3, RALBEVOCore.Nblocks)
                   Assert.Equal("three modules", f.TextTitle.Text)
                   ' These arrays hold Single, so the saved values come back as 7.0F and so on.
                   Assert.Equal(7.0F, RALBEVOCore.BlocksDat(2, 3))
                   Assert.Equal(4.0F, RALBEVOCore.MatrixFlow(1, 3))
                   Assert.Equal(2.5F, RALBEVOCore.MatrixUnit(1, 3))
                   Assert.Equal(1.5F, RALBEVOCore.RalbeVoEnclosure)
                   ' a canceled Open keeps the project as it is
                   RALBEVOCore.BlocksDat(2, 3) = 9
                   ' An empty answer queue makes Ui close the Open dialog, which cancels it. The
                   ' edited value 9 must survive.
                   f.mnuOpen.PerformClick()
                   Assert.Equal(9.0F, RALBEVOCore.BlocksDat(2, 3))
                   Assert.Empty(Ui.Messages)
               End Sub)
    End Sub

    <Fact>
    Public Sub OpenReadsTheOlderFormatAndRefusesAFileThatIsNoProject()
        Ui.Run(Sub()
                   Dim f = Ui.ThreeModules()
                   f.TextTitle.Text = "older format"
                   Dim older = Path.Combine(Folder, "older.VIP")
                   ' SavePL0 writes the current project in the older file format directly, without
                   ' the dialog.
                   RALBEVOCore.SavePL0(older)
                   Ui.NewProject()
                   Ui.Answers.Enqueue(older)
                   f.mnuOpen.PerformClick()
                   Assert.Equal(3, RALBEVOCore.Nblocks)
                   Assert.Equal("older format", f.TextTitle.Text)
                   Assert.Empty(Ui.Messages)

                   Dim notProject = Path.Combine(Folder, "notes.VIP")
                   ' A plain text file with the project extension. Open must reject it by its
                   ' content, not by its name.
                   File.WriteAllText(notProject, "a shopping list" & vbCrLf)
                   Ui.NewProject()
                   Ui.Answers.Enqueue(notProject)
                   f.mnuOpen.PerformClick()
                   Assert.Contains("is not a valid project file", Assert.Single(Ui.Messages))
               End Sub)
    End Sub

    <Fact>
    Public Sub ImportModuleDataMakesAModuleOfEachLine()
        Ui.Run(Sub()
                   Dim f = Ui.NewProject()
                   Dim data = Path.Combine(Path.GetTempPath(), "vip-modules.txt")
                   ' Each line starts with a serial number. The first line carries two values and
                   ' the second carries three.
                   File.WriteAllText(data, "1,6,4" & vbCrLf & "2,30,0.5,2" & vbCrLf)
                   Ui.Answers.Enqueue(New Action(Of Form)(Sub(d)
                                                             Dim import = CType(d, VIPImportModules)
                                                             import.radioWithSerialNumber.Checked = True
                                                             ' Queued from inside the dialog so that the file
                                                             ' dialog opened by Import takes this path. The timer
                                                             ' keeps ticking while this action runs.
                                                             Ui.Answers.Enqueue(data)
                                                             import.buttonImport.PerformClick()
                                                         End Sub))
                   f.MenuItem5.PerformClick()
                   Assert.Equal("All modules have been imported.", Ui.Messages.Last())
                   Assert.Equal(2, RALBEVOCore.Nblocks)
                   ' The first line's values land in columns 3 and 4. The second line's three
                   ' values land in columns 9, 10 and 11, so the column depends on how many values
                   ' follow the serial number.
                   Assert.Equal({6.0F, 4.0F}, {RALBEVOCore.BlocksDat(1, 3), RALBEVOCore.BlocksDat(1, 4)})
                   Assert.Equal({30.0F, 0.5F, 2.0F}, {RALBEVOCore.BlocksDat(2, 9), RALBEVOCore.BlocksDat(2, 10), RALBEVOCore.BlocksDat(2, 11)})
                   ' The grid shows one row per imported module.
                   Assert.Equal(2, f.DataGridView1.Rows.Count)
               End Sub)
    End Sub

    Private Shared Sub Hover(ByVal c As Control)
        ' Goes through the protected handler by reflection, as a real pointer entering the control
        ' would.
        Ui.Raise(c, "OnMouseEnter", EventArgs.Empty)
    End Sub

    <Fact>
    Public Sub ExportWritesModulesMatricesAndTheCadScript()
        Ui.Run(Sub()
                   Dim f = Ui.NewProject()
                   f.mnuL3.PerformClick()
                   ' a folder with a dot in its name keeps the files beside the project
                   Dim dir = Directory.CreateDirectory(Path.Combine(Folder, "v1.0")).FullName
                   ' Clears earlier runs' output so that every File.Exists below proves a fresh
                   ' write.
                   For Each name In Directory.GetFiles(dir)
                       File.Delete(name)
                   Next
                   ' A relative name inside Folder, so the project lands in the dotted subfolder.
                   SaveAs(f, "v1.0/L3.VIP")
                   ' Finish must write the PLT file beside the project, despite the dot in the
                   ' folder name.
                   f.FinishButton.PerformClick()
                   Assert.True(File.Exists(Path.Combine(dir, "L3.PLT")))
                   Ui.Answers.Enqueue(New Action(Of Form)(Sub(d)
                                                             Dim export = CType(d, VIPExport)
                                                             export.ButtonExportModule.PerformClick()
                                                             ' the matrix and script buttons show while the pointer is on their heading
                                                             Hover(export.ButtonExportMatrix)
                                                             export.ButtonFlowMatrix.PerformClick()
                                                             export.ButtonUnitCostMatrix.PerformClick()
                                                             export.ButtonCostMatrix.PerformClick()
                                                             Hover(export.ButtonExportACad)
                                                             export.CheckModuleID.Checked = True
                                                             export.ButtonGenerate.PerformClick()
                                                             export.Close()
                                                         End Sub))
                   f.mnuExport.PerformClick()
                   ' Five message boxes are expected from the five export actions driven above.
                   Assert.Equal(5, Ui.Messages.Count)
                   Assert.Equal({"1,8,8", "2,4,12", "3,12,4"}, File.ReadAllLines(Path.Combine(dir, "L3_Dims.CSV")))
                   ' Builds each CSV line the test expects: row i's three values joined by commas,
                   ' in the default Single-to-text form. The matrix files must use that same
                   ' formatting.
                   Dim rows = Function(m As Single(,)) Enumerable.Range(1, 3).Select(Function(i) String.Join(",", Enumerable.Range(1, 3).Select(Function(j) m(i, j)))).ToArray()
                   Assert.Equal(rows(RALBEVOCore.MatrixFlow), File.ReadAllLines(Path.Combine(dir, "L3-FlowMatrix.CSV")))
                   Assert.Equal(rows(RALBEVOCore.MatrixUnit), File.ReadAllLines(Path.Combine(dir, "L3-UnitCostMatrix.CSV")))
                   Assert.Equal(rows(RALBEVOCore.MatrixCost), File.ReadAllLines(Path.Combine(dir, "L3-CostMatrix.CSV")))
                   Dim script = File.ReadAllLines(Path.Combine(dir, "L3.SCR"))
                   ' Contains on an array of lines means a line that is exactly "LINE".
                   Assert.Contains("LINE", script)
                   ' a module label: start point, height, the default rotation, the module number
                   Dim text = Array.IndexOf(script, "TEXT")
                   Assert.True(Val(script(text + 2)) > 0)
                   Assert.Equal({"", "1"}, {script(text + 3), script(text + 4)})
               End Sub)
    End Sub

    <Fact>
    Public Sub ExitAsksToSaveAChangedProjectAndCancelKeepsTheWindow()
        Ui.Run(Sub()
                   Dim f = Ui.ThreeModules()
                   ' The Exit menu asks about the unsaved project, and "Cancel" aborts the exit.
                   Ui.Answers.Enqueue("Cancel")
                   f.mnuExit.PerformClick()
                   Ui.Answers.Enqueue("Cancel")
                   ' Closing the window asks the same question, and "Cancel" keeps the form open.
                   f.Close()
                   ' Yes, then a canceled save dialog, keeps it too, and so does a save that fails
                   Ui.Answers.Enqueue("Yes")
                   ' "Yes" leads to a save dialog that gets no answer and is closed, so the close
                   ' is abandoned.
                   f.Close()
                   ' Points the project at a folder that does not exist. "Yes" then saves there
                   ' directly, and the save fails.
                   RALBEVOCore.FileInVIP = Path.Combine(Path.GetTempPath(), "no-such-folder", "p.VIP")
                   Ui.Answers.Enqueue("Yes")
                   f.Close()
                   ' Four save questions come first, then one I/O error from the failed save. No
                   ' other message appears.
                   Assert.Equal({"Save previous project?", "Save previous project?", "Save previous project?", "Save previous project?", "Unable to save all data. Unknown I/O error. File may be read-only."}, Ui.Messages)
                   Assert.True(f.Visible)
                   Assert.Equal(3, RALBEVOCore.Nblocks)
               End Sub)
    End Sub
End Class
