Imports VIPMILAVEL

Public Class ConstraintTests
    <Fact>
    Public Sub FlowsAndUnitCostsGiveTheCostMatrixSymmetricOrNot()
        Ui.Run(Sub()
                   Dim f = Ui.ThreeModules()
                   ' the side table lists the flows from the current module, 3
                   Ui.Type(f.DataGridView2, 2, 0, "5")
                   Ui.Type(f.DataGridView2, 3, 0, "2")
                   Assert.Equal({5.0F, 2.0F, 10.0F}, {RALBEVOCore.MatrixFlow(3, 1), RALBEVOCore.MatrixUnit(3, 1), RALBEVOCore.MatrixCost(3, 1)})
                   Assert.Equal(10.0F, RALBEVOCore.MatrixCost(1, 3))
                   ' the full flow matrix, symmetric, then asymmetric
                   For Each symmetric In {True, False}
                       Ui.Answers.Enqueue(New Action(Of Form)(Sub(d)
                                                                 Dim m = CType(d, VIPMatrix)
                                                                 m.CheckBox1.Checked = symmetric
                                                                 m.Option3.PerformClick()
                                                                 Ui.Type(m.DataGridView2, If(symmetric, 1, 2), 0, "7")
                                                                 m.AlfaOK.PerformClick()
                                                             End Sub))
                       f.buttonMore.PerformClick()
                   Next
                   Assert.Equal({7.0F, 7.0F}, {RALBEVOCore.MatrixFlow(1, 2), RALBEVOCore.MatrixFlow(2, 1)})
                   Assert.Equal({7.0F, 5.0F}, {RALBEVOCore.MatrixFlow(1, 3), RALBEVOCore.MatrixFlow(3, 1)})
                   Assert.Equal(14.0F, RALBEVOCore.MatrixCost(1, 3))
                   Assert.False(RALBEVOCore.ConSym)
               End Sub)
    End Sub

    <Fact>
    Public Sub EnclosureStoresItsRatioAndCancelKeepsIt()
        Ui.Run(Sub()
                   Dim f = Ui.ThreeModules()
                   Ui.Answers.Enqueue(New Action(Of Form)(Sub(d)
                                                             Dim en = CType(d, VIPEnclosure)
                                                             en.radioEnclosureAR.Checked = True
                                                             en.textEnclosureAR.Text = "1.5"
                                                             en.buttonOK.PerformClick()
                                                         End Sub))
                   f.buttonConstraints.PerformClick()
                   Assert.Equal(1.5F, RALBEVOCore.RalbeVoEnclosure)
                   Ui.Answers.Enqueue(New Action(Of Form)(Sub(d)
                                                             Dim en = CType(d, VIPEnclosure)
                                                             Assert.Equal("1.5", en.textEnclosureAR.Text)
                                                             en.radioNone.Checked = True
                                                             en.ButtonCancel.PerformClick()
                                                         End Sub))
                   f.ToolStripButtonEnclosure.PerformClick()
                   Assert.Equal(1.5F, RALBEVOCore.RalbeVoEnclosure)
               End Sub)
    End Sub

    <Fact>
    Public Sub DistanceBoundsAreAddedCheckedAndDeleted()
        Ui.Run(Sub()
                   Dim f = Ui.ThreeModules()
                   Ui.Answers.Enqueue(New Action(Of Form)(Sub(d)
                                                             Dim dist = CType(d, VIPDistance)
                                                             dist.textUB.Text = "20"
                                                             dist.buttonAdd.PerformClick()
                                                             dist.comboModuleJ.SelectedIndex = 2
                                                             dist.textUB.Text = "1"
                                                             dist.buttonAdd.PerformClick()
                                                             dist.textUB.Text = "30"
                                                             dist.buttonAdd.PerformClick()
                                                             dist.comboModuleI.SelectedIndex = 2
                                                             dist.buttonAdd.PerformClick()
                                                             dist.buttonOK.PerformClick()
                                                         End Sub))
                   f.Button2.PerformClick()
                   Assert.Equal({"The upper bound is too tight. Increase the value.", " Module I and module J must be different."}, Ui.Messages)
                   Assert.Equal(2, RALBEVOCore.RalbeVoNBounds)
                   Assert.Equal({1, 3, 30}, {RALBEVOCore.RalbeVoBoundPair(2, 1), RALBEVOCore.RalbeVoBoundPair(2, 2), CInt(RALBEVOCore.RalbeVoBoundValue(2))})
                   Ui.Answers.Enqueue(New Action(Of Form)(Sub(d)
                                                             Dim dist = CType(d, VIPDistance)
                                                             dist.ListView1.Items(0).Selected = True
                                                             dist.buttonDelete.PerformClick()
                                                             dist.buttonOK.PerformClick()
                                                         End Sub))
                   f.MenuItem9.PerformClick()
                   Assert.Equal(1, RALBEVOCore.RalbeVoNBounds)
                   Assert.Equal(3, RALBEVOCore.RalbeVoBoundPair(1, 2))
               End Sub)
    End Sub
End Class
