Imports VIPMILAVEL

Public Class AspectRatioTests
    ''' <summary>
    ''' Reads column 1 of every grid row as a Single, in row order, so the lists can be compared
    ''' element by element with Discrete.
    ''' </summary>
    Private Shared Function Listed(ByVal f As Form) As Single()
        Return CType(f, VIPDiscreteAspectRatio).DataGridView1.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CSng(r.Cells(1).Value)).ToArray()
    End Function

    <Fact>
    Public Sub GenerateListsRatiosInsideTheRangeAndAssignStoresThemAsTheModulesSet()
        Ui.Run(Sub()
                   Dim f = Ui.NewProject()
                   ' Preferences: soft modules with discrete set 1, ratios between 0.5 and 3
                   Ui.Answers.Enqueue(New Action(Of Form)(Sub(p)
                                                             Dim prefs = CType(p, VIPModulePreferences)
                                                             prefs.radioCreateSoftAsSpec.Checked = True
                                                             prefs.textMinAR.Text = "0.5"
                                                             prefs.textMaxAR.Text = "3"
                                                             prefs.RadioDiscreteAR.Checked = True
                                                             prefs.upDownAspect.Value = 1
                                                             prefs.ButtonOK.PerformClick()
                                                         End Sub))
                   ' One module is created with the preferences above; in the print code column 16
                   ' non-zero means Soft, and column 12 is the AR-Set column, here set 1.
                   f.ButtonResetDefaultSize.PerformClick()
                   f.ButtonCreate.PerformClick()
                   Assert.Equal(1.0F, RALBEVOCore.BlocksDat(1, 16))
                   Assert.Equal(1.0F, RALBEVOCore.BlocksDat(1, 12))

                   Dim first As Single() = Nothing, second As Single() = Nothing, regenerated As Single() = Nothing
                   ' The handler captures the listed ratios, then assigns them; the assertions run
                   ' after the dialog closes.
                   Ui.Answers.Enqueue(New Action(Of Form)(Sub(d)
                                                             first = Listed(d)
                                                             CType(d, VIPDiscreteAspectRatio).ButtonAssign.PerformClick()
                                                         End Sub))
                   f.mnuGenerateAspectRatio.PerformClick()
                   Assert.Equal(20, first.Length)
                   Assert.All(first, Sub(v) Assert.InRange(v, 0.5F, 3.0F))
                   Assert.Equal(20, RALBEVOCore.NDiscI(1))
                   ' Assign keeps the listed order: Discrete(1, k) equals the k-th row.
                   Assert.Equal(first, Enumerable.Range(1, 20).Select(Function(k) RALBEVOCore.Discrete(1, k)).ToArray())
                   ' the set is saved and opened with the project, and Optimize finds it
                   Dim saved = Path.Combine(Path.GetTempPath(), "vip-ar-set.VIP")
                   File.Delete(saved)
                   Ui.Answers.Enqueue(saved)
                   f.mnuSaveAs.PerformClick()
                   Ui.NewProject()
                   Ui.Answers.Enqueue(saved)
                   f.mnuOpen.PerformClick()
                   Assert.Equal(20, RALBEVOCore.NDiscI(1))
                   Assert.Equal(first(19), RALBEVOCore.Discrete(1, 20))
                   ' With a set stored, Finish must not report a missing one; with only one module
                   ' created it stops at the module count instead.
                   f.FinishButton.PerformClick()
                   Assert.DoesNotContain(Ui.Messages, Function(m) m.Contains("not specified"))
                   Assert.Contains(Ui.Messages, Function(m) m.Contains("Number of modules < 2"))

                   ' the list stays for the next opening and a new project; Generate replaces it
                   f = Ui.NewProject()
                   Ui.Answers.Enqueue(New Action(Of Form)(Sub(d)
                                                             Dim dialog = CType(d, VIPDiscreteAspectRatio)
                                                             second = Listed(d)
                                                             ' Rows 2 and 5 are ticked before Generate and row 5
                                                             ' again after it; set 2 ends with one value, so
                                                             ' ticks made before Generate do not reach the
                                                             ' assignment.
                                                             dialog.DataGridView1.Rows(2).Cells(0).Value = True
                                                             dialog.DataGridView1.Rows(5).Cells(0).Value = True
                                                             dialog.upDownSetID.Value = 2
                                                             dialog.ButtonGenerate.PerformClick()
                                                             regenerated = Listed(d)
                                                             dialog.DataGridView1.Rows(5).Cells(0).Value = True
                                                             dialog.ButtonAssign.PerformClick()
                                                         End Sub))
                   f.mnuGenerateAspectRatio.PerformClick()
                   Assert.Equal(first, second)
                   Assert.NotEqual(first, regenerated)
                   ' only the picked value goes into set 2
                   Assert.Equal(1, RALBEVOCore.NDiscI(2))
                   ' Set 2's only value is row 5 of the regenerated list.
                   Assert.Equal(regenerated(5), RALBEVOCore.Discrete(2, 1))
               End Sub)
    End Sub
End Class
