' Places modules through the placement, pick-and-drop, padding and boundary dialogs of the main
' form and checks the values they store in RALBEVOCore. Each dialog is answered by an action
' queued on Ui.Answers before the button that opens it is clicked. Mouse input is raised on the
' dialog's picture, with coordinates turned into pixels by the dialog's own drawing object, which
' is read by reflection. Column 17 of BlocksDat is set to 1 by a click on table column 2, is 2 or
' more once the module is placed, and is 3 for each of the three touching modules.
Imports VIPMILAVEL

Public Class PlacementTests
    <Fact>
    Public Sub AnAnchoredModuleKeepsTheCornerTypedForItAndCancelKeepsTheOldOne()
        Ui.Run(Sub()
                   Dim f = Ui.ThreeModules()
                   ' Module 2, in row 1, is marked before the placement dialog is opened.
                   Ui.ClickCell(f.DataGridView1, 2, 1)
                   Assert.Equal(1.0F, RALBEVOCore.BlocksDat(2, 17))
                   ' The first pass types x 10 and OK, the second x 30 and Cancel, both with y 20,
                   ' so only (10, 20) may remain.
                   For Each corner In {"10", "30"}
                       Ui.Answers.Enqueue(New Action(Of Form)(Sub(d)
                                                                 Dim anchor = CType(d, VIPAnchor)
                                                                 Ui.Type(anchor.DataGridViewAnchor, 3, 0, corner)
                                                                 Ui.Type(anchor.DataGridViewAnchor, 4, 0, "20")
                                                                 anchor.ButtonPlaceSelected.PerformClick()
                                                                 If corner = "10" Then anchor.buttonOK.PerformClick() Else anchor.ButtonCancel.PerformClick()
                                                             End Sub))
                       f.buttonPlacement.PerformClick()
                   Next
                   Assert.Equal({10.0F, 20.0F}, {RALBEVOCore.BlocksDat(2, 1), RALBEVOCore.BlocksDat(2, 2)})
                   ' anchored and placed
                   Assert.True(RALBEVOCore.BlocksDat(2, 17) >= 2)
                   ' The table shows the stored x in column 7 of module 2's row.
                   Assert.Equal("10", CStr(f.DataGridView1.Item(7, 1).Value))
                   ' module 1, current, is not anchored: a click on empty space places the anchored
                   ' module 2 there
                   Ui.ClickCell(f.DataGridView1, 0, 0)
                   Ui.Answers.Enqueue(New Action(Of Form)(Sub(d)
                                                             Dim anchor = CType(d, VIPAnchor)
                                                             Dim draw = CType(GetType(VIPAnchor).GetField("drawAnchor", Ui.Hidden).GetValue(anchor), WelsalioDrawLine)
                                                             Ui.Raise(anchor.pictureAnchor, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, CInt(draw.PixelsX(30)), CInt(draw.PixelsY(30)), 0))
                                                             anchor.buttonOK.PerformClick()
                                                         End Sub))
                   f.buttonPlacement.PerformClick()
                   ' The press at (30, 30) in the anchor picture moved module 2 there, while
                   ' module 1, made current by the click on column 0, keeps 0 in column 17.
                   Assert.Equal({30.0F, 30.0F, 0.0F}, {RALBEVOCore.BlocksDat(2, 1), RALBEVOCore.BlocksDat(2, 2), RALBEVOCore.BlocksDat(1, 17)})
                   ' all three anchored in a row, touching: when the dialog opens again they make one
                   ' cluster, the continuous one
                   Ui.ClickCell(f.DataGridView1, 2, 0)
                   ' Modules 1 and 3 are marked too. The rows typed in the dialog get x 25 and 35
                   ' at y 30, next to module 2 at (30, 30).
                   Ui.ClickCell(f.DataGridView1, 2, 2)
                   Ui.Answers.Enqueue(New Action(Of Form)(Sub(d)
                                                             Dim anchor = CType(d, VIPAnchor)
                                                             For Each row In {0, 2}
                                                                 Ui.Type(anchor.DataGridViewAnchor, 3, row, CStr(25 + 5 * row))
                                                                 Ui.Type(anchor.DataGridViewAnchor, 4, row, "30")
                                                                 anchor.ButtonPlaceSelected.PerformClick()
                                                             Next
                                                             anchor.buttonOK.PerformClick()
                                                         End Sub))
                   f.buttonPlacement.PerformClick()
                   ' The dialog is opened once more and confirmed unchanged, and after that each
                   ' of the three holds 3 in column 17.
                   Ui.Answers.Enqueue(New Action(Of Form)(Sub(d) CType(d, VIPAnchor).buttonOK.PerformClick()))
                   f.buttonPlacement.PerformClick()
                   Assert.Equal({3.0F, 3.0F, 3.0F}, {RALBEVOCore.BlocksDat(1, 17), RALBEVOCore.BlocksDat(2, 17), RALBEVOCore.BlocksDat(3, 17)})
                   Assert.Empty(Ui.Messages)
               End Sub)
    End Sub

    <Fact>
    Public Sub PickAndDropPointsAreStoredPerModule()
        Ui.Run(Sub()
                   Dim f = Ui.ThreeModules()
                   ' The length and width of module 3 are read first because the expected pick and
                   ' drop points are derived from them.
                   Dim length = RALBEVOCore.BlocksDat(3, 3), width = RALBEVOCore.BlocksDat(3, 4)
                   Ui.Answers.Enqueue(New Action(Of Form)(Sub(d)
                                                             Dim pd = CType(d, VIPModulesPD)
                                                             ' the module is drawn as the dialog is shown
                                                             Assert.Equal("Module 3", pd.Label9.Text)
                                                             pd.PickCombo.SelectedIndex = 3
                                                             pd.DropCombo.SelectedIndex = 5
                                                             pd.ButtonOK.PerformClick()
                                                         End Sub))
                   f.buttonPDPoints.PerformClick()
                   ' Columns 5 to 8 hold pick x, pick y, drop x and drop y. Pick choice 3 gave the
                   ' corner (length, width), and drop choice 5 gave the middle of the bottom edge,
                   ' (length / 2, 0).
                   Assert.Equal({length, width, length / 2, 0.0F}, Enumerable.Range(5, 4).Select(Function(c) RALBEVOCore.BlocksDat(3, c)).ToArray())
                   Ui.Answers.Enqueue(New Action(Of Form)(Sub(d)
                                                             Dim pd = CType(d, VIPModulesPD)
                                                             pd.PickCombo.SelectedIndex = 1
                                                             pd.buttonCancel.PerformClick()
                                                         End Sub))
                   ' The toolbar button opens the same dialog, and the choice changed before
                   ' Cancel must not reach column 5.
                   f.ToolStripButtonPD.PerformClick()
                   Assert.Equal(length, RALBEVOCore.BlocksDat(3, 5))
               End Sub)
    End Sub

    ''' <summary>Drags the pick (or drop) triangle of the PD Points dialog onto the point (x, y).</summary>
    Private Shared Sub Drag(ByVal pd As VIPModulesPD, ByVal pick As Boolean, ByVal x As Single, ByVal y As Single)
        ' The dialog's drawing object, triangle size and drawn tip are private fields, read by
        ' reflection with Ui.Hidden.
        Dim field = Function(name As String) pd.GetType().GetField(name, Ui.Hidden).GetValue(pd)
        Dim draw = CType(field("DrawPD"), WelsalioDrawLine), size = CSng(field("DxTri"))
        Dim tipX = CSng(field(If(pick, "XTriPDrawn", "XTriDDrawn"))), tipY = CSng(field(If(pick, "YTriPDrawn", "YTriDDrawn")))
        Dim mouse = Sub(handler As String, px As Single, py As Single) Ui.Raise(pd.P, handler,
                        New MouseEventArgs(MouseButtons.Left, 1, CInt(draw.PixelsX(px)), CInt(draw.PixelsY(py)), 0))
        ' the pick triangle hangs below its tip, the drop triangle stands above it
        mouse("OnMouseDown", tipX, tipY + If(pick, -size / 2, size / 2))
        ' The press, half a triangle size from the tip, lands inside the marker, and the release
        ' at (x, y) becomes its new point.
        mouse("OnMouseUp", x, y)
    End Sub

    <Fact>
    Public Sub CustomPickAndDropPointsKeepTheirPlacesThroughAnActivationAndReachTheEngine()
        Ui.Run(Sub()
                   Dim f = Ui.NewProject()
                   f.mnuL8.PerformClick()
                   ' dragged, then activated before OK; then shown again, activated and OK
                   Ui.Answers.Enqueue(New Action(Of Form)(Sub(d)
                                                             Dim pd = CType(d, VIPModulesPD)
                                                             pd.DisplayCombo.SelectedIndex = 1
                                                             ' After both drags the pick choice stands at index
                                                             ' 9, and the points must still be there after the
                                                             ' Activated event raised before OK.
                                                             Drag(pd, True, 1, 0)
                                                             Drag(pd, False, 3, 4)
                                                             Assert.Equal(9, pd.PickCombo.SelectedIndex)
                                                             Ui.Raise(pd, "OnActivated", EventArgs.Empty)
                                                             pd.ButtonOK.PerformClick()
                                                         End Sub))
                   f.buttonPDPoints.PerformClick()
                   ' The second opening changes only the display choice and raises Activated
                   ' again, so the dragged points must come through unchanged.
                   Ui.Answers.Enqueue(New Action(Of Form)(Sub(d)
                                                             Dim pd = CType(d, VIPModulesPD)
                                                             pd.DisplayCombo.SelectedIndex = 1
                                                             Ui.Raise(pd, "OnActivated", EventArgs.Empty)
                                                             pd.ButtonOK.PerformClick()
                                                         End Sub))
                   f.buttonPDPoints.PerformClick()
                   Assert.Equal({1.0F, 0.0F, 3.0F, 4.0F}, Enumerable.Range(5, 4).Select(Function(c) RALBEVOCore.BlocksDat(2, c)).ToArray())
                   ' Finish runs the engine. With the 4 by 5 module's centre at (2, 2.5), pick (1,
                   ' 0) comes back as (-1, -2.5) and drop (3, 4) as (1, 1.5).
                   f.FinishButton.PerformClick()
                   ' the engine read them from the .INP and hands them back from the centre of the 4 by 5 module
                   Assert.Equal({-1.0F, -2.5F, 1.0F, 1.5F}, {RALBEVOCore.XYPICK(2, 1), RALBEVOCore.XYPICK(2, 2), RALBEVOCore.XYDROP(2, 1), RALBEVOCore.XYDROP(2, 2)})
               End Sub)
    End Sub

    <Fact>
    Public Sub PaddingIsStoredPerModule()
        Ui.Run(Sub()
                   Dim f = Ui.ThreeModules()
                   Ui.Answers.Enqueue(New Action(Of Form)(Sub(d)
                                                             Dim pad = CType(d, VIPModulePadding)
                                                             ' Index 1 of the combo selects module 2, the row
                                                             ' checked below.
                                                             pad.comboModule.SelectedIndex = 1
                                                             pad.textRight.Text = "1"
                                                             pad.textTop.Text = "2"
                                                             pad.textLeft.Text = "3"
                                                             pad.textBottom.Text = "-4"
                                                             pad.buttonOK.PerformClick()
                                                         End Sub))
                   f.buttonModPad.PerformClick()
                   ' Columns 1 to 4 hold right, top, left and bottom as typed, except that the
                   ' bottom of -4 is stored as 0.
                   Assert.Equal({1.0F, 2.0F, 3.0F, 0.0F}, Enumerable.Range(1, 4).Select(Function(c) RALBEVOCore.BlocksPadding(2, c)).ToArray())
                   Assert.True(RALBEVOCore.PaddingPresent)
               End Sub)
    End Sub

    <Fact>
    Public Sub ATypedRectangleIsClosedIntoABoundaryBlock()
        Ui.Run(Sub()
                   Dim f = Ui.ThreeModules()
                   Ui.Answers.Enqueue(New Action(Of Form)(Sub(d)
                                                             Dim b = CType(d, VIPBoundary)
                                                             b.ComboBox1.SelectedIndex = 0
                                                             b.TextBoxXLLC.Text = "0"
                                                             b.TextBoxYLLC.Text = "0"
                                                             ' a first rectangle leaves no grid lines behind in the second
                                                             For Each size In {"60", "40"}
                                                                 b.textRectangleWidth.Text = size
                                                                 b.textRectangleHeight.Text = "30"
                                                                 b.ButtonApplyKeyBoardInput.PerformClick()
                                                             Next
                                                             b.buttonOK.PerformClick()
                                                         End Sub))
                   f.buttonBoundary.PerformClick()
                   Assert.True(RALBEVOCore.BoundaryClosedStatus)
                   ' Only the second rectangle remains as a block: lower left corner (0, 0), then
                   ' width 40 and height 30 in columns 3 and 4.
                   Assert.Equal(1, RALBEVOCore.NBoundaryBlocks)
                   Assert.Equal({0.0F, 0.0F, 40.0F, 30.0F}, Enumerable.Range(1, 4).Select(Function(c) RALBEVOCore.BoundaryBlocksDat(1, c)).ToArray())
                   ' a composite outline clicked point by point, the second point on the first one's line x = 0
                   Ui.Answers.Enqueue(New Action(Of Form)(Sub(d)
                                                             Dim b = CType(d, VIPBoundary)
                                                             b.ComboBox1.SelectedIndex = 1
                                                             Dim draw = CType(GetType(VIPBoundary).GetField("drawBoundary", Ui.Hidden).GetValue(b), WelsalioDrawLine)
                                                             ' The fifth point repeats the first and closes the
                                                             ' outline, which spans x from 0 to 50 and y from 10
                                                             ' to 40.
                                                             For Each p In {New Drawing.PointF(0, 10), New Drawing.PointF(0, 40), New Drawing.PointF(50, 40), New Drawing.PointF(50, 10), New Drawing.PointF(0, 10)}
                                                                 Ui.Raise(b.pictureBoundary, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, CInt(draw.PixelsX(p.X)), CInt(draw.PixelsY(p.Y)), 0))
                                                             Next
                                                             b.buttonOK.PerformClick()
                                                         End Sub))
                   f.buttonBoundary.PerformClick()
                   Assert.True(RALBEVOCore.BoundaryClosedStatus)
                   ' The outline is stored as block 1 with corner (0, 10), width 50 and height 30.
                   Assert.Equal({0.0F, 10.0F, 50.0F, 30.0F}, Enumerable.Range(1, 4).Select(Function(c) RALBEVOCore.BoundaryBlocksDat(1, c)).ToArray())
                   Assert.Empty(Ui.Messages)
               End Sub)
    End Sub
End Class
