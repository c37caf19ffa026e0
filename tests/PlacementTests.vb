Imports VIPMILAVEL

Public Class PlacementTests
    <Fact>
    Public Sub AnAnchoredModuleKeepsTheCornerTypedForItAndCancelKeepsTheOldOne()
        Ui.Run(Sub()
                   Dim f = Ui.ThreeModules()
                   Ui.ClickCell(f.DataGridView1, 2, 1)
                   Assert.Equal(1.0F, RALBEVOCore.BlocksDat(2, 17))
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
                   Assert.Equal("10", CStr(f.DataGridView1.Item(7, 1).Value))
                   Assert.Empty(Ui.Messages)
               End Sub)
    End Sub

    <Fact>
    Public Sub PickAndDropPointsAreStoredPerModule()
        Ui.Run(Sub()
                   Dim f = Ui.ThreeModules()
                   Dim length = RALBEVOCore.BlocksDat(3, 3), width = RALBEVOCore.BlocksDat(3, 4)
                   Ui.Answers.Enqueue(New Action(Of Form)(Sub(d)
                                                             Dim pd = CType(d, VIPModulesPD)
                                                             pd.PickCombo.SelectedIndex = 3
                                                             pd.DropCombo.SelectedIndex = 5
                                                             pd.ButtonOK.PerformClick()
                                                         End Sub))
                   f.buttonPDPoints.PerformClick()
                   Assert.Equal({length, width, length / 2, 0.0F}, Enumerable.Range(5, 4).Select(Function(c) RALBEVOCore.BlocksDat(3, c)).ToArray())
                   Ui.Answers.Enqueue(New Action(Of Form)(Sub(d)
                                                             Dim pd = CType(d, VIPModulesPD)
                                                             pd.PickCombo.SelectedIndex = 1
                                                             pd.buttonCancel.PerformClick()
                                                         End Sub))
                   f.ToolStripButtonPD.PerformClick()
                   Assert.Equal(length, RALBEVOCore.BlocksDat(3, 5))
               End Sub)
    End Sub

    <Fact>
    Public Sub PaddingIsStoredPerModule()
        Ui.Run(Sub()
                   Dim f = Ui.ThreeModules()
                   Ui.Answers.Enqueue(New Action(Of Form)(Sub(d)
                                                             Dim pad = CType(d, VIPModulePadding)
                                                             pad.comboModule.SelectedIndex = 1
                                                             pad.textRight.Text = "1"
                                                             pad.textTop.Text = "2"
                                                             pad.textLeft.Text = "3"
                                                             pad.textBottom.Text = "-4"
                                                             pad.buttonOK.PerformClick()
                                                         End Sub))
                   f.buttonModPad.PerformClick()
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
                                                             b.textRectangleWidth.Text = "40"
                                                             b.textRectangleHeight.Text = "30"
                                                             b.ButtonApplyKeyBoardInput.PerformClick()
                                                             b.buttonOK.PerformClick()
                                                         End Sub))
                   f.buttonBoundary.PerformClick()
                   Assert.True(RALBEVOCore.BoundaryClosedStatus)
                   Assert.Equal(1, RALBEVOCore.NBoundaryBlocks)
                   Assert.Equal({0.0F, 0.0F, 40.0F, 30.0F}, Enumerable.Range(1, 4).Select(Function(c) RALBEVOCore.BoundaryBlocksDat(1, c)).ToArray())
                   Assert.Empty(Ui.Messages)
               End Sub)
    End Sub
End Class
