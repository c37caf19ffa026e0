Imports VIPMILAVEL

Public Class AnalyzeTests
    ''' <summary>
    ''' Both tests start from this state: a new project with the mnuL3 menu item and then
    ''' FinishButton clicked, after which the module centres in RALBEVOCore.XYcen are the ones the
    ''' output window shows.
    ''' </summary>
    Private Shared Function Optimized() As VIPMainForm
        Dim f = Ui.NewProject()
        f.mnuL3.PerformClick()
        f.FinishButton.PerformClick()
        Return f
    End Function

    <Fact>
    Public Sub AMovedModuleGetsItsCostRestoreAndExportWork()
        Ui.Run(Sub()
                   Dim f = Optimized()
                   ' Module 1's X centre is recorded before any move so the final checks can prove
                   ' that Restore brought back exactly this value.
                   Dim optimal = RALBEVOCore.XYcen(1, 1)
                   Dim exported = Path.Combine(Path.GetTempPath(), "vip-displayed.txt")
                   ' Deleted first so a file left by an earlier run cannot satisfy the checks on
                   ' its contents.
                   File.Delete(exported)
                   Dim moved As String = Nothing
                   ' Queued before buttonOptimalDisplay is clicked, because this action receives
                   ' the VIPOptimalOutput window that click opens; values read inside it, such as
                   ' moved, are asserted only after the window closes.
                   Ui.Answers.Enqueue(New Action(Of Form)(Sub(d)
                                                             Dim a = CType(d, VIPOptimalOutput)
                                                             a.ToolStripButtonZoomIn.PerformClick()
                                                             a.ToolStripButtonZoomOut.PerformClick()
                                                             a.ToolStripButtonZoomAll.PerformClick()
                                                             a.ToolStripButtonShowPD.PerformClick()
                                                             ' The test treats index 1 as module 1 and a move of
                                                             ' "100" to the right as +100 in X, the same shift it
                                                             ' applies itself before calling OBJCAL.
                                                             a.ToolStripComboBox2.SelectedIndex = 1
                                                             a.ToolStripTextMove.Text = "100"
                                                             a.ToolStripButtonMoveRight.PerformClick()
                                                             ' The cost shown after the move is captured as text
                                                             ' and compared with OBJCAL to two decimal places.
                                                             moved = a.ListOptimal.Items(4).SubItems(2).Text
                                                             ' The path is queued immediately before the export
                                                             ' click so that export's file prompt takes it;
                                                             ' nothing is queued for the second export.
                                                             Ui.Answers.Enqueue(exported)
                                                             a.ButtonExportDisplayedLayout.PerformClick()
                                                             a.buttonRestore.PerformClick()
                                                             ' a second export, canceled, leaves the file as it was
                                                             Dim first = File.ReadAllText(exported)
                                                             a.ButtonExportDisplayedLayout.PerformClick()
                                                             Assert.Equal(first, File.ReadAllText(exported))
                                                             ' onto module 2: refused
                                                             a.ToolStripTextMove.Text = CStr(RALBEVOCore.XYcen(1, 1) - RALBEVOCore.XYcen(2, 1))
                                                             a.ToolStripButtonLeft.PerformClick()
                                                             a.ToolStripTextMove.Text = CStr(RALBEVOCore.XYcen(1, 2) - RALBEVOCore.XYcen(2, 2))
                                                             a.ToolStripButtonMoveDown.PerformClick()
                                                             a.ToolStripButtonHideSidebar.PerformClick()
                                                             a.buttonExit.PerformClick()
                                                         End Sub))
                   f.buttonOptimalDisplay.PerformClick()
                   Dim obj As Single
                   ' The expected cost is computed independently: shift module 1 by the same 100,
                   ' let OBJCAL fill obj, then shift it back.
                   RALBEVOCore.XYcen(1, 1) += 100
                   RALBEVOCore.OBJCAL(obj)
                   RALBEVOCore.XYcen(1, 1) -= 100
                   Assert.Equal(obj, CSng(Val(moved)), 2)
                   ' Exact equality: Restore must return the very same Single, not a recomputed
                   ' one.
                   Assert.Equal(optimal, RALBEVOCore.XYcen(1, 1))
                   ' The infeasible move is the last thing reported, so its message must be the
                   ' last in Ui.Messages.
                   Assert.Contains("not feasible", Ui.Messages.Last())
                   Dim lines = File.ReadAllLines(exported)
                   Assert.StartsWith("1,", lines(0))
                   Assert.Contains(lines, Function(l) l.Contains("Cost ="))
               End Sub)
    End Sub

    <Fact>
    Public Sub ImportLayoutPlacesTheModulesAndRefusesABadFile()
        Ui.Run(Sub()
                   Dim f = Optimized()
                   Dim layout = Path.Combine(Path.GetTempPath(), "vip-layout.txt")
                   ' Writes the layout file, then queues a handler for the VIPImportLayout dialog
                   ' that ticks the radio button named by format and queues the file path before
                   ' clicking Import; it must run before buttonImportLayout is clicked.
                   Dim import = Sub(format As String, text As String)
                                    File.WriteAllText(layout, text)
                                    Ui.Answers.Enqueue(New Action(Of Form)(Sub(d)
                                                                              Dim il = CType(d, VIPImportLayout)
                                                                              CType(il.groupDataType.Controls(format), RadioButton).Checked = True
                                                                              Ui.Answers.Enqueue(layout)
                                                                              il.buttonImport.PerformClick()
                                                                          End Sub))
                                End Sub
                   Ui.Answers.Enqueue(New Action(Of Form)(Sub(d)
                                                             Dim a = CType(d, VIPOptimalOutput)
                                                             ' Centroid format: each line is module, X, Y, so the
                                                             ' three modules land at X 100, 200 and 300.
                                                             import("radioCentriods", "1,100,100" & vbCrLf & "2,200,100" & vbCrLf & "3,300,100" & vbCrLf)
                                                             a.buttonImportLayout.PerformClick()
                                                             Assert.Equal({100.0F, 200.0F, 300.0F}, {RALBEVOCore.XYcen(1, 1), RALBEVOCore.XYcen(2, 1), RALBEVOCore.XYcen(3, 1)})
                                                             import("radioLLC", "1,0,0" & vbCrLf & "2,50,0" & vbCrLf & "3,100,0" & vbCrLf)
                                                             a.buttonImportLayout.PerformClick()
                                                             ' Corner format: a lower-left corner at X 0 giving a
                                                             ' centre X of 4 is consistent with module 1 being 8
                                                             ' wide, and module 3 at Y 0 giving a centre Y of 2
                                                             ' with it being 4 high.
                                                             Assert.Equal({4.0F, 2.0F}, {RALBEVOCore.XYcen(1, 1), RALBEVOCore.XYcen(3, 2)})
                                                             ' lines out of order, the second with the wrong area for module 1: refused, and module 1 keeps its place
                                                             Dim before = {RALBEVOCore.XYcen(1, 1), RALBEVOCore.XYcen(1, 2), RALBEVOCore.XYdim(1, 1), RALBEVOCore.XYdim(1, 2)}
                                                             ' Module 1's box runs 20 to 28 by 20 to 29, an area
                                                             ' of 8 * 9 = 72, which the import rejects; the other
                                                             ' lines match 4 * 12 and 12 * 4.
                                                             import("radioLLUR", "2,50,0,54,12" & vbCrLf & "1,20,20,28,29" & vbCrLf & "3,100,0,112,4" & vbCrLf)
                                                             a.buttonImportLayout.PerformClick()
                                                             Assert.Contains("Import aborted." & vbLf & "Input data has wrong area for module  1", Ui.Messages)
                                                             Assert.Equal(before, {RALBEVOCore.XYcen(1, 1), RALBEVOCore.XYcen(1, 2), RALBEVOCore.XYdim(1, 1), RALBEVOCore.XYdim(1, 2)})
                                                             ' A line with no numbers; its outcome is checked
                                                             ' after the window closes as the last message.
                                                             import("radioLLC", "the first module goes left" & vbCrLf)
                                                             a.buttonImportLayout.PerformClick()
                                                             a.buttonExit.PerformClick()
                                                         End Sub))
                   f.buttonOptimalDisplay.PerformClick()
                   ' The double spaces are part of the expected message text.
                   Assert.Contains(" Layout data for  3 modules imported.", Ui.Messages)
                   Assert.StartsWith("Error in input data.", Ui.Messages.Last())
               End Sub)
    End Sub
End Class
