' Builds modules through the main form and checks what reaches the module rows of BlocksDat:
' length in column 3, width in column 4, area in column 9, the soft mark in column 16, and the
' columns that clicks on the table set. The tests create, browse and delete modules, shape the
' next module through the preferences dialog, and edit the table by typing and by clicking cells.
' Some of these clicks open dialogs that are answered from Ui.Answers.
Imports VIPMILAVEL

Public Class ModuleTests
    <Fact>
    Public Sub ModulesAreCreatedBrowsedAndDeletedWithRenumbering()
        Ui.Run(Sub()
                   Dim f = Ui.NewProject()
                   For Each size In {"4", "6", "8"}
                       Ui.HardModules(f, size, "2")
                       f.ButtonCreate.PerformClick()
                   Next
                   Assert.Equal(3, f.DataGridView1.Rows.Count)
                   Assert.Equal({4.0F, 6.0F, 8.0F}, {RALBEVOCore.BlocksDat(1, 3), RALBEVOCore.BlocksDat(2, 3), RALBEVOCore.BlocksDat(3, 3)})
                   ' Three creations leave module 3 current, so Prev moves to module 2.
                   f.buttonPrev.PerformClick()
                   Assert.Equal(2, RALBEVOCore.idCurrentModuleMainForm)
                   Assert.Contains("Module  2", f.groupModuleGraphicDisplay.Text)
                   f.textGridsize.Text = "2"
                   Assert.Equal(2.0F, RALBEVOCore.SnapIncrement)
                   ' These three buttons are only clicked; nothing is asserted about them.
                   f.Button3.PerformClick()
                   f.ButtonModuleZoomOut.PerformClick()
                   f.buttonZoomAll.PerformClick()
                   Ui.Answers.Enqueue("Yes")
                   ' The queued Yes answers the confirmation. Deleting module 2 of 3 renumbers
                   ' module 3, which is 8 long, to 2, both in the data and in the table's column
                   ' 5.
                   f.buttonDelete.PerformClick()
                   Assert.Contains("Confirm deletion of module  2", Assert.Single(Ui.Messages))
                   Assert.Equal(2, RALBEVOCore.Nblocks)
                   Assert.Equal(2, f.DataGridView1.Rows.Count)
                   Assert.Equal(8.0F, RALBEVOCore.BlocksDat(2, 3))
                   Assert.Equal("8", CStr(f.DataGridView1.Item(5, 1).Value))
                   ' the drawing shows the module now current, 8 long, and not the deleted one, 6 long
                   Dim draw = CType(GetType(VIPMainForm).GetField("Draw", Ui.Hidden).GetValue(f), WelsalioDrawLine)
                   Dim top = CType(f.PictureBox1.Image, Drawing.Bitmap).GetPixel(CInt(draw.PixelsX(7)), CInt(draw.PixelsY(2)))
                   Assert.Equal(Drawing.Color.Black.ToArgb(), top.ToArgb())
                   ' With two modules left, the current module, 2, is the last one, so Next leaves
                   ' it at 2.
                   f.buttonNext.PerformClick()
                   Assert.Equal(2, RALBEVOCore.idCurrentModuleMainForm)
               End Sub)
    End Sub

    <Fact>
    Public Sub PreferencesShapeTheNextModuleAndResetDefaultsOpensThem()
        Ui.Run(Sub()
                   Dim f = Ui.NewProject()
                   Ui.HardModules(f, "7", "3")
                   f.ButtonCreate.PerformClick()
                   ' 7 by 3 gives the area 21 in column 9.
                   Assert.Equal({7.0F, 3.0F, 21.0F}, {RALBEVOCore.BlocksDat(1, 3), RALBEVOCore.BlocksDat(1, 4), RALBEVOCore.BlocksDat(1, 9)})
                   ' soft modules of area 50 from the toolbar's Reset Defaults
                   Ui.Answers.Enqueue(New Action(Of Form)(Sub(p)
                                                             Dim prefs = CType(p, VIPModulePreferences)
                                                             prefs.radioCreateSoftAsSpec.Checked = True
                                                             prefs.textModuleArea.Text = "50"
                                                             prefs.ButtonOK.PerformClick()
                                                         End Sub))
                   ' Reset Defaults opens the preferences dialog, and its choices apply to the
                   ' module created next, which is marked soft with 1 in column 16 and has area
                   ' 50.
                   f.ToolStripButtonReset.PerformClick()
                   f.ButtonCreate.PerformClick()
                   Assert.Equal(1.0F, RALBEVOCore.BlocksDat(2, 16))
                   Assert.Equal(50.0F, RALBEVOCore.BlocksDat(2, 9))
                   Assert.Equal("Soft", CStr(f.DataGridView1.Item(1, 1).Value))
               End Sub)
    End Sub

    <Fact>
    Public Sub TableEditsReachTheModuleData()
        Ui.Run(Sub()
                   Dim f = Ui.NewProject()
                   Ui.HardModules(f, "4", "2")
                   f.ButtonCreate.PerformClick()
                   f.ButtonCreate.PerformClick()
                   ' Column 5 of the table is the length, and 10 times the width 2 shows as the
                   ' area 20 in column 4.
                   Ui.Type(f.DataGridView1, 5, 1, "10")
                   Assert.Equal(10.0F, RALBEVOCore.BlocksDat(2, 3))
                   Assert.Equal("20", CStr(f.DataGridView1.Item(4, 1).Value).Trim())
                   ' a width that is no number is refused: the stored width comes back
                   Ui.Type(f.DataGridView1, 6, 1, "wide")
                   ' After the refused value the editor is still open and shows 2 again. EndEdit
                   ' then commits, and the stored width must still be 2.
                   Assert.Equal("2", f.DataGridView1.EditingControl.Text)
                   f.DataGridView1.EndEdit()
                   Assert.Equal(2.0F, RALBEVOCore.BlocksDat(2, 4))
                   ' Hard to Soft, then back to Hard through Hard Module Dimensions; Cancel keeps Soft
                   Ui.ClickCell(f.DataGridView1, 1, 0)
                   Assert.Equal(1.0F, RALBEVOCore.BlocksDat(1, 16))
                   ' The first click on column 1 made the hard row soft. On a soft row the click
                   ' opens Hard Module Dimensions, and only Save turns the row hard again.
                   Ui.Answers.Enqueue(New Action(Of Form)(Sub(d) CType(d, VIPHardDimensions).ButtonCancel.PerformClick()))
                   Ui.ClickCell(f.DataGridView1, 1, 0)
                   Assert.Equal(1.0F, RALBEVOCore.BlocksDat(1, 16))
                   Ui.Answers.Enqueue(New Action(Of Form)(Sub(d)
                                                             Dim dims = CType(d, VIPHardDimensions)
                                                             ' The length typed together with its unit is stored
                                                             ' as 5.
                                                             dims.textHardModuleLength.Text = "5 m"
                                                             dims.textHardModuleWidth.Text = "6"
                                                             dims.ButtonSave.PerformClick()
                                                         End Sub))
                   Ui.ClickCell(f.DataGridView1, 1, 0)
                   Assert.Equal({0.0F, 5.0F, 6.0F}, {RALBEVOCore.BlocksDat(1, 16), RALBEVOCore.BlocksDat(1, 3), RALBEVOCore.BlocksDat(1, 4)})
                   ' a right click counts down the AR set of the soft row clicked, not of the current cell
                   For Each c In {1, 11, 11}
                       ' Column 1 makes module 1 soft again, and two left clicks go to its column
                       ' 11.
                       Ui.ClickCell(f.DataGridView1, c, 0)
                   Next
                   ' The current cell is moved to row 1, so the right click on row 0 shows which
                   ' row the count follows.
                   Ui.ClickCell(f.DataGridView1, 11, 1)
                   Ui.Raise(f.DataGridView1, "OnCellMouseClick", New DataGridViewCellMouseEventArgs(11, 0, 1, 1, New MouseEventArgs(MouseButtons.Right, 1, 1, 1, 0)))
                   Assert.Equal(1.0F, RALBEVOCore.BlocksDat(1, 12))
                   ' Mobility and Orientation toggle
                   Ui.ClickCell(f.DataGridView1, 3, 1)
                   ' Column 3 of row 1 sets column 13 of module 2, and column 2 sets column 17.
                   Assert.Equal(1.0F, RALBEVOCore.BlocksDat(2, 13))
                   Ui.ClickCell(f.DataGridView1, 2, 1)
                   Assert.Equal(1.0F, RALBEVOCore.BlocksDat(2, 17))
                   ' Output Mode locks the table
                   f.ButtonExpandDataGrid.PerformClick()
                   Assert.Equal("Squeeze Table", f.ButtonExpandDataGrid.Text)
                   ' Opening L3 with the queued No and optimizing it with Finish puts the form in
                   ' Output Mode. The messages are cleared, so the one a table click then gives is
                   ' the only one.
                   Ui.Answers.Enqueue("No")
                   f.mnuL3.PerformClick()
                   f.FinishButton.PerformClick()
                   Ui.Messages.Clear()
                   Ui.ClickCell(f.DataGridView1, 5, 0)
                   Assert.Contains("Output Mode", Assert.Single(Ui.Messages))
               End Sub)
    End Sub
End Class
