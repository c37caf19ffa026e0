' Drives the flow, unit-cost and cost matrices, the enclosure ratio and the distance bounds of a
' three-module project through their dialogs, then checks the values left in RALBEVOCore. Each
' dialog is handled by an action queued on Ui.Answers before the button that opens it is clicked.
' Cost is checked as flow times unit cost, both in the main form's side table and in the full
' matrix dialog, where symmetry, importing with the lower triangle ignored, and header clicks are
' covered. The enclosure test changes the thread culture and puts it back, and the bounds test
' compares the refusal messages word for word.
Imports VIPMILAVEL

Public Class ConstraintTests
    <Fact>
    Public Sub FlowsAndUnitCostsGiveTheCostMatrixSymmetricOrNot()
        Ui.Run(Sub()
                   Dim f = Ui.ThreeModules()
                   ' the side table lists the flows from the current module, 3
                   Ui.Type(f.DataGridView2, 2, 0, "5")
                   ' Column 2 of the first row took the flow from module 3 to module 1, and column
                   ' 3 takes its unit cost, as MatrixFlow(3, 1) and MatrixUnit(3, 1) show below.
                   Ui.Type(f.DataGridView2, 3, 0, "2")
                   ' 5 times 2 gives the cost 10, and the next line shows that the same cost is
                   ' stored for the pair in the other direction as well.
                   Assert.Equal({5.0F, 2.0F, 10.0F}, {RALBEVOCore.MatrixFlow(3, 1), RALBEVOCore.MatrixUnit(3, 1), RALBEVOCore.MatrixCost(3, 1)})
                   Assert.Equal(10.0F, RALBEVOCore.MatrixCost(1, 3))
                   ' the full flow matrix, symmetric, then asymmetric
                   For Each symmetric In {True, False}
                       ' The matrix grid puts module r + 1 on row r and module c + 1 on column c.
                       ' With the box ticked, column 1 of row 0 writes pair 1 to 2 and its mirror;
                       ' with it unticked, column 2 writes only 1 to 3.
                       Ui.Answers.Enqueue(New Action(Of Form)(Sub(d)
                                                                 Dim m = CType(d, VIPMatrix)
                                                                 m.CheckBox1.Checked = symmetric
                                                                 m.Option3.PerformClick()
                                                                 Ui.Type(m.DataGridView2, If(symmetric, 1, 2), 0, "7")
                                                                 m.AlfaOK.PerformClick()
                                                             End Sub))
                       f.buttonMore.PerformClick()
                   Next
                   ' Pair 1 to 2 came from the symmetric pass and holds 7 both ways. Pair 1 to 3
                   ' came from the asymmetric pass, so 3 to 1 keeps the 5 typed in the side table.
                   Assert.Equal({7.0F, 7.0F}, {RALBEVOCore.MatrixFlow(1, 2), RALBEVOCore.MatrixFlow(2, 1)})
                   Assert.Equal({7.0F, 5.0F}, {RALBEVOCore.MatrixFlow(1, 3), RALBEVOCore.MatrixFlow(3, 1)})
                   ' 14 is the new flow 7 times the unit cost 2 of that pair, and the last pass,
                   ' being asymmetric, leaves ConSym False.
                   Assert.Equal(14.0F, RALBEVOCore.MatrixCost(1, 3))
                   Assert.False(RALBEVOCore.ConSym)
               End Sub)
    End Sub

    <Fact>
    Public Sub MatrixClicksCountOnCellsOnlyAndImportReadsTheChosenFile()
        Ui.Run(Sub()
                   Dim f = Ui.ThreeModules()
                   ' The file holds a full 3 by 3 flow matrix whose lower triangle, the 9s,
                   ' differs from the upper one, so the assertions show which triangle was read.
                   Dim vpm = Path.Combine(Path.GetTempPath(), "full.VPM")
                   File.WriteAllText(vpm, "0,1,2" & vbCrLf & "9,0,3" & vbCrLf & "9,9,0" & vbCrLf)
                   Ui.Answers.Enqueue(New Action(Of Form)(Sub(d)
                                                             Dim m = CType(d, VIPMatrix)
                                                             m.CheckBox1.Checked = False
                                                             m.Option3.PerformClick()
                                                             m.Check1.Checked = True
                                                             ' as the grid reports them: Mono's grid raises no cell events for headers
                                                             For Each c In {1, -1}
                                                                 ' Both handlers are called by reflection with the
                                                                 ' same left click at column c of row 0; for a real
                                                                 ' cell CurrentCell is set first, as a click would
                                                                 ' do.
                                                                 Dim a As New DataGridViewCellMouseEventArgs(c, 0, 1, 1, New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0))
                                                                 If c >= 0 Then m.DataGridView2.CurrentCell = m.DataGridView2.Item(c, 0)
                                                                 For Each handler In {"DataGridView2_CellMouseDown", "DataGridView2_CellMouseUp"}
                                                                     GetType(VIPMatrix).GetMethod(handler, Ui.Hidden).Invoke(m, {m.DataGridView2, a})
                                                                 Next
                                                                 ' the first click counts, the one on the row header does not
                                                                 Assert.Equal(1.0, Val(m.DataGridView2.Item(1, 0).Value))
                                                             Next
                                                             m.Check1.Checked = False
                                                             ' the lower triangle of a full matrix is ignored
                                                             m.RadioButtonIgnoreLowerTriangle.Checked = True
                                                             ' The queued path answers the file choice that
                                                             ' Command1 opens, so this import reads the file
                                                             ' written above.
                                                             Ui.Answers.Enqueue(vpm)
                                                             m.Command1.PerformClick()
                                                             ' a canceled import reads nothing
                                                             File.WriteAllText(vpm, "5,5,5,5,5,5,5,5,5")
                                                             ' No answer is queued for this second choice, so
                                                             ' this is the canceled import, and the fives now in
                                                             ' the file must leave no trace in the results.
                                                             m.Command1.PerformClick()
                                                             ' a cost where the unit cost is zero
                                                             m.Option4.PerformClick()
                                                             ' With Option4 a 0 goes into column 2 of row 1, pair
                                                             ' 2 to 3, and with Option5 a 6. The pair then ends
                                                             ' with flow 6, unit cost 1 and cost 6, since 6 times
                                                             ' 1 is 6.
                                                             Ui.Type(m.DataGridView2, 2, 1, "0")
                                                             m.Option5.PerformClick()
                                                             Ui.Type(m.DataGridView2, 2, 1, "6")
                                                             m.AlfaOK.PerformClick()
                                                         End Sub))
                   f.buttonMore.PerformClick()
                   ' With the lower triangle ignored it mirrors the upper one: 2 to 1 gets 1 and 3
                   ' to 1 gets 2 from the file's first row, not the 9s.
                   Assert.Equal({1.0F, 1.0F, 2.0F, 2.0F}, {RALBEVOCore.MatrixFlow(1, 2), RALBEVOCore.MatrixFlow(2, 1), RALBEVOCore.MatrixFlow(1, 3), RALBEVOCore.MatrixFlow(3, 1)})
                   Assert.Equal({6.0F, 1.0F, 6.0F}, {RALBEVOCore.MatrixFlow(2, 3), RALBEVOCore.MatrixUnit(2, 3), RALBEVOCore.MatrixCost(2, 3)})
                   ' 3 to 2 keeps the file's 3, mirrored from 2 to 3, and not the later 6, since
                   ' the symmetric box was left unticked for that edit.
                   Assert.Equal(3.0F, RALBEVOCore.MatrixFlow(3, 2))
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
                   ' The second opening comes from the toolbar button and must show the stored
                   ' 1.5. Choosing no enclosure disables the box, and Cancel must throw that
                   ' choice away.
                   Ui.Answers.Enqueue(New Action(Of Form)(Sub(d)
                                                             Dim en = CType(d, VIPEnclosure)
                                                             Assert.Equal("1.5", en.textEnclosureAR.Text)
                                                             en.radioNone.Checked = True
                                                             Assert.False(en.textEnclosureAR.Enabled)
                                                             en.ButtonCancel.PerformClick()
                                                         End Sub))
                   f.ToolStripButtonEnclosure.PerformClick()
                   Assert.Equal(1.5F, RALBEVOCore.RalbeVoEnclosure)
                   ' where the decimal separator is a comma, OK keeps the ratio
                   Dim culture = Threading.Thread.CurrentThread.CurrentCulture
                   Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("de-DE")
                   ' The culture is put back in Finally, so a failing step cannot leave later
                   ' tests reading numbers with comma decimals.
                   Try
                       ' OK is clicked with the box untouched. Its text was shown as 1.5, so
                       ' reading it back must not depend on the thread's decimal separator.
                       Ui.Answers.Enqueue(New Action(Of Form)(Sub(d) CType(d, VIPEnclosure).buttonOK.PerformClick()))
                       f.ToolStripButtonEnclosure.PerformClick()
                   Finally
                       Threading.Thread.CurrentThread.CurrentCulture = culture
                   End Try
                   Assert.Equal(1.5F, RALBEVOCore.RalbeVoEnclosure)
               End Sub)
    End Sub

    <Fact>
    Public Sub DistanceBoundsAreAddedCheckedAndDeleted()
        Ui.Run(Sub()
                   Dim f = Ui.ThreeModules()
                   ' Each Add is checked when it is clicked. The first, with bound 20 and the
                   ' combos as they open, is kept; 1 to module 3 is refused as too tight; and 30
                   ' to module 3 is kept.
                   Ui.Answers.Enqueue(New Action(Of Form)(Sub(d)
                                                             Dim dist = CType(d, VIPDistance)
                                                             dist.textUB.Text = "20"
                                                             dist.buttonAdd.PerformClick()
                                                             dist.comboModuleJ.SelectedIndex = 2
                                                             dist.textUB.Text = "1"
                                                             dist.buttonAdd.PerformClick()
                                                             dist.textUB.Text = "30"
                                                             dist.buttonAdd.PerformClick()
                                                             ' typed module numbers: the one listed in J, then one past the last
                                                             For Each typed In {"3", "4"}
                                                                 dist.comboModuleI.Text = typed
                                                                 dist.buttonAdd.PerformClick()
                                                             Next
                                                             dist.buttonOK.PerformClick()
                                                         End Sub))
                   f.Button2.PerformClick()
                   ' The messages are compared exactly and in order, including the leading space
                   ' of the second. Only two bounds were kept, the second being 1 to 3 with 30.
                   Assert.Equal({"The upper bound is too tight. Increase the value.", " Module I and module J must be different.", "Module I and module J must be numbers from 1 to 3."}, Ui.Messages)
                   Assert.Equal(2, RALBEVOCore.RalbeVoNBounds)
                   Assert.Equal({1, 3, 30}, {RALBEVOCore.RalbeVoBoundPair(2, 1), RALBEVOCore.RalbeVoBoundPair(2, 2), CInt(RALBEVOCore.RalbeVoBoundValue(2))})
                   Ui.Answers.Enqueue(New Action(Of Form)(Sub(d)
                                                             Dim dist = CType(d, VIPDistance)
                                                             ' Deleting the first bound moves the second up to
                                                             ' slot 1, which the last assertion checks through
                                                             ' its module J, 3. This time the dialog is opened
                                                             ' from MenuItem9.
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
