' Opens benchmarks and runs the optimization with FinishButton, then checks what the form shows:
' the layout with its cost and area, the licence message for a problem the trial does not cover,
' and the engine's error for anchored modules placed on top of each other.
Imports VIPMILAVEL

Public Class OptimizeTests
    Private Shared Sub OpenBenchmark(ByVal f As VIPMainForm, ByVal item As MenuItem)
        Ui.Answers.Enqueue("No")
        item.PerformClick()
    End Sub

    <Fact>
    Public Sub OptimizeShowsTheLayoutWhoseCostOBJCALGives()
        Ui.Run(Sub()
                   Dim f = Ui.MainForm()
                   OpenBenchmark(f, f.mnuL3)
                   Dim plt = Path.Combine(Environment.CurrentDirectory, "L003.PLT")
                   ' The plot file is deleted first, so finding it afterwards proves that this run
                   ' wrote it.
                   File.Delete(plt)
                   f.FinishButton.PerformClick()
                   Assert.Empty(Ui.Messages)
                   Assert.True(File.Exists(plt))
                   Assert.True(RALBEVOCore.PlotFileOK)
                   Assert.True(f.groupOptimizationLayout.Visible)
                   Dim obj As Single
                   ' OBJCAL recomputes the cost of the layout now held, and the cost box must
                   ' match it to three decimal places.
                   RALBEVOCore.OBJCAL(obj)
                   Assert.Equal(obj, CSng(Val(f.textOptimizedCost.Text)), 3)
                   Assert.Equal(RALBEVOCore.RALBEVOArea, CSng(Val(f.textEnclosingArea.Text)), 3)
                   ' no two modules overlap
                   For i = 1 To 3
                       For j = i + 1 To 3
                           Dim xo, yo As Single
                           RALBEVOCore.FindOverlap(i, j, xo, yo)
                           ' Two modules overlap only when they overlap along both axes, so one
                           ' overlap of 0.0001 or less is enough.
                           Assert.True(xo <= 0.0001 Or yo <= 0.0001)
                       Next
                   Next
               End Sub)
    End Sub

    <Fact>
    Public Sub AProblemTheTrialDoesNotCoverGetsTheLicenceMessage()
        Ui.Run(Sub()
                   Dim f = Ui.NewProject()
                   f.mnuL20.PerformClick()
                   f.FinishButton.PerformClick()
                   Assert.Contains("needs a license", Assert.Single(Ui.Messages))
                   Assert.False(f.groupOptimizationLayout.Visible)
               End Sub)
    End Sub

    <Fact>
    Public Sub AnEngineErrorHeaderGetsItsMessage()
        Ui.Run(Sub()
                   Dim f = Ui.NewProject()
                   f.mnuL8FX.PerformClick()
                   ' anchored module 8 put onto anchored module 1
                   RALBEVOCore.BlocksDat(8, 1) = RALBEVOCore.BlocksDat(1, 1)
                   RALBEVOCore.BlocksDat(8, 2) = RALBEVOCore.BlocksDat(1, 2)
                   ' With module 8 given module 1's corner, columns 1 and 2, the run must stop
                   ' with one message and no plot file.
                   f.FinishButton.PerformClick()
                   Assert.Contains("overlaps with an anchored module", Assert.Single(Ui.Messages))
                   Assert.False(RALBEVOCore.PlotFileOK)
               End Sub)
    End Sub
End Class
