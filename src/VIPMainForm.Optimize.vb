Imports VB = Microsoft.VisualBasic

Partial Public Class VIPMainForm
    Inherits System.Windows.Forms.Form

    ' ############################################################################################################

    Private Sub FinishButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FinishButton.Click, ToolStripButtonRun.Click, mnuOptimize.Click
        ' start is stamped here but overwritten just before the engine call, so the reported
        ' duration covers only the engine run and not the validation dialogs.
        Dim start As DateTime ' .............................................Timer values
        Dim Finish As DateTime ' ............................................Timer values
        Dim OtherModules As String = "" ' ...................................Modules having the same AR as key mod
        Dim i, j As Short
        ' TimerTests is started and stopped around the engine call, but the duration shown to the
        ' user is taken from the two DateTime stamps instead.
        Dim TimerTests As Timer = New Timer() ' .............................Timer used to time the optimization
        Dim Res As Double 'Used to change time to seconds, possibly
        Dim Approx As Single
        Dim ProgressBarLoop As Integer
        Dim WarningMsg As String
        Dim CheckIA As Short

        ' Any runtime error from here on jumps to UnexpectedError, which closes open files,
        ' deletes the generated input file and restores the cursors and flags.
        On Error GoTo UnexpectedError
        ' ############################################################################################################
        ' ############################################################################################################
        start = DateTime.Now ' ....................................Timer values
        ' An unsaved problem has an empty FileInVIP, and the engine input file name is derived
        ' from it later, so optimization stops here until the problem is saved.
        If FileInVIP = "" Then
            VB.MsgBox("Please save before optimization." & vbLf & "Choose ""Save"" from the ""File"" menu.", , Nothing)
            PictureBox1.Cursor = Cursors.SizeAll ' ..................................Cursor is just an idicator
            Me.Cursor = Cursors.Default ' ...........................................Cursors: Below
            Exit Sub
        End If
        Title = TextTitle.Text
        ' Each normalization radio button maps to RalbeVoIOBJ 1, 2 or 3; if none is checked, the
        ' previous value is kept.
        If OptionNorm0.Checked = True Then RalbeVoIOBJ = 1
        If OptionNorm1.Checked = True Then RalbeVoIOBJ = 2
        If OptionNorm2.Checked = True Then RalbeVoIOBJ = 3
        ' SelectedIndex is -1 when no seed is chosen in the combo box. That case raises
        ' LoopSeedFlag, which is cleared after the engine returns and again in the error handler.
        RalbeVoOrder = ComboBoxSeed.SelectedIndex
        LoopSeedFlag = 0
        If RalbeVoOrder = -1 Then
            LoopSeedFlag = 1 '.................This flag is reset at the end of the optimization
        End If

        ' RalbeVoWeight is 0 for the first cost option or the numeric value of TextWeight for the
        ' second; Val returns 0 for text that does not start with a number.
        If OptionCost0.Checked = True Then RalbeVoWeight = 0
        If OptionCost1.Checked = True Then RalbeVoWeight = Val(TextWeight.Text)
        ' The weight and ConSym pick one of four function codes. A weight of 0 with ConSym True
        ' gives 1, and a weight of 2.5 with ConSym False gives 4. A weight of exactly 0.000001
        ' matches none of the four lines, so RalbeVoFunction keeps its earlier value.
        If RalbeVoWeight < 0.000001 And ConSym = True Then RalbeVoFunction = 1
        If RalbeVoWeight < 0.000001 And ConSym = False Then RalbeVoFunction = 2
        If RalbeVoWeight > 0.000001 And ConSym = True Then RalbeVoFunction = 3
        If RalbeVoWeight > 0.000001 And ConSym = False Then RalbeVoFunction = 4
        ' FileClose with no argument closes every file opened through FileOpen before the input
        ' file is written.
        FileClose()

        ' NdiscreteSets becomes the highest set number in column 12 among modules flagged 1 in
        ' column 16. For example, set numbers 2 and 3 give 3, and sets 1 to 3 are then each
        ' checked for a positive count in NDiscI.
        NdiscreteSets = 0
        For i = 1 To Nblocks
            If BlocksDat(i, 16) = 1 And BlocksDat(i, 12) > 0 Then
                If NdiscreteSets < BlocksDat(i, 12) Then NdiscreteSets = BlocksDat(i, 12)
            End If
        Next i
        Dim c As Integer
        Dim DisplayText As String

        If NdiscreteSets > 0 Then
            For i = 1 To NdiscreteSets
                ' A set with no count stops the run, and the message names the set's number.
                If NDiscI(i) <= 0 Then
                    VB.MsgBox("Optimization not possible." & vbLf & "Discret Aspect Ratio Set" & Str(i) & " not specified.")
                    Exit Sub
                End If
            Next i
        End If

        ' ++++++++ check that each module has a pathway to another module +++
        For i = 1 To Nblocks
            ' CheckIA turns 1 as soon as module i has a cost entry above 0.001 toward any module;
            ' a row without one leads to a three-button question.
            CheckIA = 0
            For j = 1 To Nblocks
                If MatrixCost(i, j) > 0.001 Then
                    CheckIA = 1
                    Exit For
                End If
            Next j
            If CheckIA = 0 And ForbiddenAreaModules(i) = 0 And ForbiddenAreaModules(j) = 0 Then
                Msg = "Warning: Module " & Str(i) & " has no flow or connectivity."
                Msg = Msg & vbLf & "Proceed to optimize without checking flow?"
                style = 3
                ' Style 3 is Yes/No/Cancel. Yes skips the check for all remaining modules, No
                ' moves on to the next module, and Cancel aborts the run.
                response = MsgBox(Msg, style)
                If response = vbYes Then
                    Exit For
                End If
                If response = vbCancel Then
                    Exit Sub
                End If
            End If
        Next i
        ' Fewer than two modules leave nothing to arrange, so the run stops.
        c = IBUS : If Nblocks < 2 Then
            VB.MsgBox("Optimization not possible." & vbLf & "Number of modules < 2.")
            Exit Sub
        End If
        For i = 1 To Nblocks
            ' A value of 1 in column 17 marks an anchored module whose position is still missing;
            ' the first such module stops the run.
            If BlocksDat(i, 17) = 1 Then
                VB.MsgBox("Optimization not possible." & vbLf & "Position of anchored module " & Str(i) & " not specified.")
                PictureBox1.Cursor = Cursors.SizeAll
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
        Next i
        TagContinuousScattered()
        ' ************ check that the area for all modules does not exceed the area of the boundary ****************
        ' ##################################################################################################################
        If BoundaryClosedStatus = True And NBoundaryBlocks > 0 Then
            For i = 1 To Nblocks
                If BlocksDat(i, 16) = 1 Then
                    VB.MsgBox("Your problem has soft modules. Soft modules are not allowed " & _
                              "with boundary constraint. " & vbLf & "Optimization cannot proceed.")

                    Exit Sub
                End If
            Next i
            ' Module and enclosure areas are sums of the products of columns 3 and 4. With modules
            ' totalling 100, an enclosure of 100 or less gives the restrictive warning, 110 gives
            ' the tight warning because it is below 120, and 120 or more passes silently.
            AreaAllModules = 0
            For i = 1 To Nblocks
                AreaAllModules = AreaAllModules + BlocksDat(i, 3) * BlocksDat(i, 4)
            Next i
            AreaEnclosure = 0
            For i = 1 To NBoundaryBlocks
                AreaEnclosure = AreaEnclosure + BoundaryBlocksDat(i, 3) * BoundaryBlocksDat(i, 4)
            Next i
            If AreaEnclosure <= AreaAllModules Then
                WarningMsg = "The boundary constraint is too restrictive. Optimization may not work correctly." & vbLf
                WarningMsg = WarningMsg & "Enclosure area is less than or equal to the total area of all modules." & vbLf & vbLf
                WarningMsg = WarningMsg & "Are you sure you want to continue?"
                style = 4
                ' Style 4 is Yes/No and only No cancels, so the user can proceed despite either
                ' warning.
                response = MsgBox(WarningMsg, style)
                If response = vbNo Then
                    Exit Sub
                End If
            ElseIf AreaEnclosure < 1.2 * AreaAllModules Then
                WarningMsg = "The boundary constraint is too tight. Optimization may not work correctly." & vbLf
                WarningMsg = WarningMsg & "Enclosure area is close to the total area of all modules." & vbLf & vbLf
                WarningMsg = WarningMsg & "Are you sure you want to continue?"
                style = 4
                response = MsgBox(WarningMsg, style)
                If response = vbNo Then
                    Exit Sub
                End If
            End If
        End If ' ................................. BoundaryClosedStatus = True, checking if all modules fit in the boundary
        ' ##################################################################################################################
#Region "License check"
        ' The same license gate appears three times: before the input file is generated, after it
        ' is generated, and after the engine run. Each gate is skipped when the title contains the
        ' fixed marker text; otherwise it stops the run when OKGO is False.
        CheckRestrictionsOnThisVersion()
        If InStr(TextTitle.Text, "786786786 786786786") = 0 Then
            If OKGO = False Then

                ' LoadOptimalLayout is called here so that PlotFileHeader can choose the message.
                ' When the header reads "PLOT", the user is pointed to Analyze instead of only
                ' being told to make contact.
                LoadOptimalLayout()
                ' A non-positive module limit in ProductText(10) selects the evaluation message,
                ' while a positive limit is quoted back together with the current module count.
                If Val(ProductText(10)) <= 0 Then

                    If PlotFileHeader <> "PLOT" Then
                        VB.MsgBox("With this evaluation version, you may optimize the first 4 benchmark problems without modifying the " & _
                            "dimensions of modules." & vbLf & "You may modify any other parameters of these bench mark problems including matrices." & vbLf & _
                            "The problem you are trying to solve needs a license." & vbLf & "Please contact us for a license: support@layoutvendor.example.")
                    Else
                        VB.MsgBox("With this evaluation version, you may optimize the first 4 benchmark problems without modifying the " & _
                            "dimensions of modules." & vbLf & "You may modify any other parameters of these bench mark problems including matrices." & vbLf & _
                            "The problem you are trying to solve needs a license." & vbLf & "Please click ""Analyze"" to display an optimized layout for this problem." & vbLf & _
                            "For license upgrade please contact us: support@layoutvendor.example.")
                    End If
                Else
                    If PlotFileHeader <> "PLOT" Then
                        VB.MsgBox("Your license allows problems with up to " & Trim(ProductText(10)) & " modules." & vbLf & _
                            "To solve this problem of " & Nblocks & " modules, you need an upgraded licnese " & vbLf & "Please contact Contoso Layout Labs for license upgrade.")
                    Else
                        VB.MsgBox("Your license allows problems with up to " & Trim(ProductText(10)) & " modules." & vbLf & _
                            "To solve this problem of " & Nblocks & " modules, you need an upgraded licnese " & vbLf & "Please click ""Analyze"" to display an optimized layout for this problem.")
                    End If
                End If
                PictureBox1.Cursor = Cursors.SizeAll ' ..................................Cursor is just an indicator
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
        End If
#End Region
        ' FileRALBEVO is filled from FileInVIP and the ".INP" suffix. The same name is handed to
        ' GenRALBEVOInp, passed to the engine, and deleted by KillFile after the run or in the
        ' error handler.
        Call SetFileName(".INP", FileInVIP, FileRALBEVO) '................Sets the format for the input file to clean the directory
        GenRALBEVOInp(FileRALBEVO)

#Region "License check"
        CheckRestrictionsOnThisVersion()
        If InStr(TextTitle.Text, "786786786 786786786") = 0 Then
            If OKGO = False Then
                If Val(ProductText(10)) <= 0 Then
                    VB.MsgBox("With this version, you may solve only first 4 benchmark problems." & vbLf & _
                        "The problem you are trying to solve needs a license." & vbLf & "Please contact Contoso Layout Labs for license upgrade.")
                Else
                    VB.MsgBox("Your license allows problems with up to " & Trim(ProductText(10)) & " modules." & vbLf & _
                        "To solve this problem of " & Nblocks & " modules, you need an upgraded licnese " & vbLf & "Please contact Contoso Layout Labs for license upgrade.")
                End If
                PictureBox1.Cursor = Cursors.SizeAll ' ..................................Cursor is just an indicator
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
        End If
#End Region
        ' ############################################################################################################
        '###################################################################################################################
        '############################ Compute progress line place holder ahead of optimization ##############################
        Select Case Nblocks

            ' Approx is a rough duration estimate in seconds shown to the user; for example, 30
            ' modules gives 10 seconds. Counts outside 3 to 500 match no case and leave Approx at
            ' its initial 0.
            Case 3 To 8
                Approx = 0.2
            Case 9 To 12
                Approx = 0.4
            Case 13 To 20
                Approx = 0.6
            Case 21 To 28
                Approx = 1
            Case 29 To 40
                Approx = 10
            Case 41 To 60
                Approx = 15
            Case 61 To 75
                Approx = 25
            Case 76 To 100
                Approx = 30
            Case 101 To 125
                Approx = 120
            Case 126 To 200
                Approx = 600
            Case 201 To 500
                Approx = 3000

        End Select
        ' Input with IPDFLAG equal to 1, or with a boundary, scales the estimate by 1.5, so 30
        ' modules with a boundary show 15 seconds.
        If IPDFLAG = 1 Or NBoundaryBlocks > 0 Then Approx = 1.5 * Approx
        ' ############################################################################################################

        labelAds.ForeColor = Color.Blue() '................Text color is changed to Blue for the progress bar
        ' The bar spans 0 to 1000, and the loop walks it to the maximum before the blocking engine
        ' call; it is set back to 0 once the call returns.
        ToolStripProgressBar1.Minimum = 0 : ToolStripProgressBar1.Maximum = 1000
        ToolStripProgressBar1.Value = ToolStripProgressBar1.Minimum
        For ProgressBarLoop = 0 To ToolStripProgressBar1.Maximum Step 1
            ToolStripProgressBar1.Value = ProgressBarLoop
        Next ProgressBarLoop

        DisplayText = "Optimization in progress. Please wait...." & _
            "........On a 2.5 GHz CPU it may take about " & Approx & " seconds."
        labelAds.Text = DisplayText
        ' The wait cursors stay until the engine returns, and both are restored after the call and
        ' in the error handler.
        Me.Cursor = Cursors.WaitCursor
        PictureBox1.Cursor = Cursors.WaitCursor
#Region "Main call to optimization engine =RALBEVOfort.........................................................checked 8-4-2014"
        ' .................................A call to the optimization routine 'Optimize Module'
        TimerTests.Start() ' ...................................................Optimal design is computed
        start = DateTime.Now ' ....................................The time answering the dialogs above is not counted
        ' Static keeps the 256-element array between clicks. Each slot receives the first
        ' character of Mid(FileRALBEVO, i + 1), that is, character i + 1 of the file name, and the
        ' whole array is what RALBEVOfort receives.
        Static MyArray(255) As Char
        For i = 0 To 255
            MyArray(i) = Mid(FileRALBEVO, i + 1)
        Next
        RALBEVOfort(MyArray)
        ' After the engine returns, all FileOpen files and file number 3 are closed before the
        ' input file is deleted, and LoopSeedFlag is cleared so the next run starts without the
        ' seed-loop flag.
        FileClose()
        FileClose(3)
        KillFile(FileRALBEVO)
        LoopSeedFlag = 0
        ToolStripProgressBar1.Value = 0


        ' ############################################################################################################

        Me.Cursor = Cursors.Default
        PictureBox1.Cursor = Cursors.SizeAll
        ' ..........................................................................Optimization is done
        ' ..................................................................................Stop progress bar
        TimerTests.Stop()
        ' The elapsed time shown is Finish minus start in seconds; for example, stamps 12.5
        ' seconds apart report 12.5.
        Finish = DateTime.Now
        Res = TimerTests.Interval

        ' ############################################################################################################
        labelAds.Text = "Optimization finished." & _
            "  With the available resources of your system, the optimization algorithm took " & (Finish - start).TotalSeconds & " seconds."
        LabelToolTipDataGrid.Text = "Optimal layout has been created. Click ""Analyse"" to review."
        LabelStatusBar.Text = "Optimal layout plot is available."
        ' ############################################################################################################
#End Region
#Region "License check"
        ' If this third gate fails, the handler exits before LoadOptimalLayout below, so the
        ' engine's new layout is not loaded or drawn.
        CheckRestrictionsOnThisVersion()
        If InStr(TextTitle.Text, "786786786 786786786") = 0 Then
            If OKGO = False Then
                If Val(ProductText(10)) <= 0 Then
                    VB.MsgBox("With this version, you may solve only first 4 benchmark problems." & vbLf & _
                        "The problem you are trying to solve needs a license." & vbLf & "Please contact Contoso Layout Labs for license upgrade.")
                Else
                    VB.MsgBox("Your license allows problems with up to " & Trim(ProductText(10)) & " modules." & vbLf & _
                        "To solve this problem of " & Nblocks & " modules, you need an upgraded licnese " & vbLf & "Please contact Contoso Layout Labs for license upgrade.")
                End If
                PictureBox1.Cursor = Cursors.SizeAll ' ..................................Cursor is just an indicator
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
        End If
#End Region
        ' LoadOptimalLayout refreshes PlotFileHeader from the engine's result, and the Select
        ' below turns each error header into a message. A header that matches no case ends the
        ' handler with no message and no drawing.
        LoadOptimalLayout()

        ' ############################################################################################################
        Select Case PlotFileHeader

            ' Each failure case closes file number 3 and exits before the modified flags are
            ' cleared, so the problem keeps its modified state for the next attempt.
            Case "DISJOINT"
                VB.MsgBox("Optimization failed." & vbLf & "The cost matrix indicates disjoint (unconnected) clusters of modules." & vbLf & _
                    "Trying with a different seed may resolve the problem.")
                labelAds.Text = "Optimization failed due to disjoint clusters."
                FileClose(3)
                Exit Sub
            Case "ERRUBDIST"
                VB.MsgBox("Optimization failed." & vbLf & "Unable to satisfy the constarints on distance betwen modules." & vbLf & _
                    "Trying with a different seed may resolve the problem.")
                labelAds.Text = "Optimization failed due to constarints on distance betwen modules."
                FileClose(3)
                Exit Sub
            Case "ERRPOINTOVERLAP"
                VB.MsgBox("Optimization failed." & vbLf & "The specified starting point overlaps with an anchored module.")
                labelAds.Text = "Optimization failed. start point overlaps with anchored module."
                FileClose(3)
                Exit Sub
            Case "ERRCBRARE"
                VB.MsgBox("Optimization failed." & vbLf & "A rare aisle type problem has been detected.")
                labelAds.Text = "Optimization failed due to too many modules in an aisle."
                FileClose(3)
                Exit Sub
            Case "UBDISTTOOTIGHT"
                VB.MsgBox("Optimization not possible." & vbLf & "The Upper bound on distance between modules is too tight.")
                labelAds.Text = "Optimization failed due to error in distance constraint."
                FileClose(3)
                Exit Sub
            Case "PLOT"

                ' ############################################################################################################
                ' ############################################################################################################
                FileClose()
                ' Only a "PLOT" result swaps the module display group for the optimization detail
                ' and layout groups and then draws the result with its input and output values.
                groupOptimizationDetails.Visible = True
                groupOptimizationLayout.Visible = True
                groupModuleGraphicDisplay.Visible = False
                Call DrawOptimalLayout(DrawOptimalDisplay)  ''''.......Draw a Model after an optimization
                OptimalDisplayTextValues() ' ............................Present design optimization inputs and results
                ' NVBoundary counts movable modules that ended outside the boundary. A nonzero
                ' count only triggers a warning; the layout is still shown.
                If NVBoundary > 0 Then ' ................................................Boundary violation message box
                    WarningMsg = "The number of movable modules violating the boundary constraint is: " & Str(NVBoundary) & vbLf & vbLf
                    WarningMsg = WarningMsg & "Trying a different optimization seed may help." & vbLf
                    WarningMsg = WarningMsg & "For most problems, optimal layout can be obtained only with plenty of free space inside the boundary." & vbLf & vbLf
                    WarningMsg = WarningMsg & "Note: VIP-RALBEVO does not attempt to solve the bin-packing problem. It optimizes to reduce the cost."
                    VB.MsgBox(WarningMsg, (0 + 0))
                End If
                ' Switching to output mode and clearing all five modified flags marks the shown
                ' layout as matching the current inputs; the note below asks that this sequence
                ' stay as it is.
                RadioButtonOutputMode.Checked = True
                ' ############################################################################################################
                PDHasBeenModified = False
                AnchorHasBeenModified = False
                BoundaryHasBeenModified = False
                ModuleHasBeenModified = False
                MatrixHasBeenModified = False
                ' ************** Do not change the sequence of these conditions ************** end of PLOT
        End Select
        Exit Sub

' This label is reached from any runtime error after On Error GoTo. It repeats the cleanup of a
' normal run: it closes all FileOpen files and file number 3, deletes the input file, clears
' LoopSeedFlag, resets the progress bar and cursors, and stops TimerTests.
UnexpectedError: ' ............................................................Unexpected error: Possible fatal error
        ' ############################################################################################################
        ' ############################################################################################################
        VB.MsgBox("An unexpected error occured. Please report to support@layoutvendor.example.")
        FileClose() '...........................................................................................'
        FileClose(3) '........................................Summary '
        KillFile(FileRALBEVO)
        LoopSeedFlag = 0
        Me.Cursor = Cursors.Default
        ToolStripProgressBar1.Value = 0
        PictureBox1.Cursor = Cursors.SizeAll
        ' ############################################################################################################
        TimerTests.Stop()
        Res = TimerTests.Interval
        labelAds.Text = "An unexpected error occured.Please report to support@layoutvendor.example."
    End Sub

End Class
