' Handles the main form's project file commands and the mouse resizing of the current module. The
' grid row array r holds each module as strings. TransferDataGridRowToBlocksDat turns one row into
' the numeric BlocksDat table and sets DataRowModified when any of its first 18 values changed. A
' press on PictureBox1 records the module's width and height; the release snaps them, writes them
' and the derived area and ratio back through ModifyCell, re-runs the transfer and redraws. New
' clears the block, padding and matrix tables, Open and the benchmark items set FileInVIP before
' loading, and Save writes to FileInVIP unless it names a bundled benchmark.
Partial Public Class VIPMainForm
    Inherits System.Windows.Forms.Form

    ' for cursor positioning and mouse click events on module

    Public Sub TransferDataGridRowToBlocksDat(ByVal I As Integer)
        ' Holds the row's 18 numeric values from before this call, so the final loop can tell
        ' whether the edit changed anything.
        Dim ValBeforeChange() As Single
        ReDim ValBeforeChange(17)
        If RadioButtonOutputMode.Checked = True Then
            ' lock fields in edit mode
            Exit Sub
        Else
            ' DataRowModified is only reset and set in edit mode; in output mode it keeps whatever
            ' value it already had.
            DataRowModified = False
            For J = 0 To 17
                ValBeforeChange(J) = BlocksDat(I, J)
            Next J
            BlocksDat(I, 0) = I
            ' Row cells 7 and 8 go to BlocksDat columns 1 and 2, and cells 5 and 6 (the width and
            ' height MouseUp edits) go to columns 3 and 4; a cell reading "N/A" becomes 0.
            If r(I - 1)(7) <> "N/A" Then
                BlocksDat(I, 1) = Val(r(I - 1)(7))
            Else
                BlocksDat(I, 1) = 0
            End If
            If r(I - 1)(8) <> "N/A" Then
                BlocksDat(I, 2) = Val(r(I - 1)(8))
            Else
                BlocksDat(I, 2) = 0
            End If
            If r(I - 1)(5) <> "N/A" Then
                BlocksDat(I, 3) = Val(r(I - 1)(5))
            Else
                BlocksDat(I, 3) = 0
            End If
            If r(I - 1)(6) <> "N/A" Then
                BlocksDat(I, 4) = Val(r(I - 1)(6))
            Else
                BlocksDat(I, 4) = 0
            End If

            ' Anchor constraints
            BlocksDat(I, 10) = Val(r(I - 1)(9))
            ' Cells 9 and 10, which MouseUp fills with the width/height ratio, land in BlocksDat
            ' columns 10 and 11; these and cell 11 go through Val alone, so text that does not
            ' start with a number becomes 0.
            BlocksDat(I, 11) = Val(r(I - 1)(10))
            BlocksDat(I, 12) = Val(r(I - 1)(11))
            ' active and variable X and Y block centers
            If r(I - 1)(3) = "Variable" Then BlocksDat(I, 13) = 1 Else BlocksDat(I, 13) = 0 'variable xy centers
            ' area only  matters for hard blocks; rectangular indicator  matters only for soft blocks
            If r(I - 1)(1) = "Hard" Then
                ' For a hard block the area in column 9 is width times height, so a 6 by 4 block
                ' stores 24.
                BlocksDat(I, 16) = 0 'hard blocks
                BlocksDat(I, 9) = BlocksDat(I, 3) * BlocksDat(I, 4)
            Else
                BlocksDat(I, 16) = 1 ' soft blocks; rectangular=0; arbitrary shape=1
                ' For a soft block the area comes from cell 4 and both sides are reset to its
                ' square root, so an area of 16 gives a 4 by 4 block whatever sides the row held.
                BlocksDat(I, 9) = Val(r(I - 1)(4))
                BlocksDat(I, 3) = Math.Sqrt(BlocksDat(I, 9)) 'defaults to square if not specified
                BlocksDat(I, 4) = Math.Sqrt(BlocksDat(I, 9))
            End If
            ' fixed or moved
            If r(I - 1)(2) = "Movable" Then
                BlocksDat(I, 17) = 0
            Else ' either user-fixed or pre-fixed
                ' Any non-movable row gets at least 1 in column 17, but a larger value already
                ' stored there is kept rather than overwritten.
                If BlocksDat(I, 17) < 1 Then BlocksDat(I, 17) = 1
            End If
            ' Stops at the first differing column; only columns 0 to 17 are compared, so column 18
            ' and the other tables never count as a change.
            For J = 0 To 17
                If ValBeforeChange(J) <> BlocksDat(I, J) Then
                    DataRowModified = True
                    Exit For
                End If
            Next J
        End If
    End Sub
    Private Sub PictureBox1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseDown
        ' No drag starts when there are no blocks, when no module is selected
        ' (idCurrentModuleMainForm is 1-based, so 0 gives row -1), or when the module is soft,
        ' whose sides follow from its area.
        If Nblocks <= 0 Then Exit Sub
        CurRow = idCurrentModuleMainForm - 1
        If CurRow < 0 Then Exit Sub
        If r(CurRow)(1) = "Soft" Then Exit Sub
        ' PmouseDown marks a drag in progress; MouseUp ignores any release that was not preceded
        ' by this press.
        PmouseDown = True
        ' Press point in drawing coordinates, then the module's current width and height as the
        ' starting values that the release snaps and writes back.
        XMouse0 = Draw.XCoord(e.X)
        YMouse0 = Draw.YCoord(e.Y)
        X2 = x : Y2 = y
        XMd = r(CurRow)(5)
        YMd = r(CurRow)(6)
    End Sub

    Private Sub PictureBox1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseUp
        CurRow = idCurrentModuleMainForm - 1
        If Nblocks <= 0 Or CurRow < 0 Then Exit Sub
        CurCol = DataGridView1.CurrentCell.ColumnIndex
        Dim aCell As DataGridViewCell = DataGridView1.CurrentCell

        ' Same soft-block and pending-press checks as MouseDown; the press flag is cleared before
        ' any work, so a second release does nothing.
        If r(CurRow)(1) = "Soft" Then Exit Sub
        If PmouseDown = False Then Exit Sub
        PmouseDown = False
        Dim R1 As Single, R2 As Single
        ' The pointer shape picks the changed dimension: SizeNS edits height (cell 6), SizeWE
        ' width (cell 5), SizeNESW both. Each value is snapped and raised to at least
        ' SnapIncrement. Any other shape skips the edit but still runs the recompute below.
        Select Case PictureBox1.Cursor
            Case Cursors.SizeNS 'Resizing vertical dimension
                YMd = SNAP(YMd)
                If YMd < SnapIncrement Then
                    YMd = SnapIncrement
                End If
                ' Str gives a leading space for non-negative numbers, which Val ignores when the
                ' cell is read back.
                ModifyCell(6, CurRow, Str(YMd))
            Case Cursors.SizeWE 'Resizing horizontal dimension
                XMd = SNAP(XMd)
                If XMd < SnapIncrement Then
                    XMd = SnapIncrement
                End If
                ModifyCell(5, CurRow, Str(XMd))
                Draw.DrawGrid() : NoDraw = False
                NoDraw = True
            Case Cursors.SizeNESW 'Resizing two dimension
                XMd = SNAP(XMd)
                YMd = SNAP(YMd)
                If XMd < SnapIncrement Then XMd = SnapIncrement
                If YMd < SnapIncrement Then YMd = SnapIncrement
                ModifyCell(5, CurRow, Str(XMd))
                ModifyCell(6, CurRow, Str(YMd))
        End Select

        ' Area and ratio are derived from the row's width and height; for width 6 and height 4,
        ' cell 4 gets 24 and cells 9 and 10 get 1.5, each rounded to three decimals.
        R1 = Val(r(CurRow)(5)) : R2 = Val(r(CurRow)(6))

        ModifyCell(4, CurRow, Str(Math.Round(R1 * R2, 3)))
        ModifyCell(9, CurRow, Str(Math.Round(R1 / R2, 3)))
        ModifyCell(10, CurRow, Str(Math.Round(R1 / R2, 3)))
        ' Passes the 1-based module number, so the transfer reads the same row as CurRow and
        ' refreshes BlocksDat before the module is redrawn.
        TransferDataGridRowToBlocksDat(idCurrentModuleMainForm)
        ' NoDraw is held False only around DrawModule and set back to True afterwards.
        Draw.DrawGrid() : NoDraw = False
        DrawModule()
        NoDraw = True
        PictureBox1.Cursor = Cursors.Cross
        ' Project status is reset only when the transfer saw a real change, so a click without
        ' resizing leaves it alone.
        If DataRowModified = True Then ProjectStatusReset()
    End Sub
    Public Sub ModifyCell(ByVal ItemID As Integer, ByVal RowID As Integer, ByVal NewValue As String)
        Dim aCell As DataGridViewCell
        ' DataGridView.Item takes the column index first and the row second, so ItemID is the
        ' column.
        aCell = DataGridView1.Item(ItemID, RowID)
        aCell.Value = NewValue
    End Sub
    Private Sub MainForm_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        ' Set the ToolTip text.
        If Nblocks > 0 Then labelToolTipPictureBox.Text = "To re-size, move mouse pointer to right/top edge."
        ' The banner image is reassigned on every mouse move over the form.
        pictureBanner.Image = My.Resources.Main_banner_final_Arial_Non_Italic_2
    End Sub
    ''' <summary>
    ''' Shared by the analyse button, the toolbar button and the menu item.
    ''' </summary>
    Private Sub buttonOptimalDisplay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonOptimalDisplay.Click, ToolStripButtonAnalyze.Click, mnuAnalyze.Click
        Dim ModifiedProblem As Boolean
        ' Any pending change to the problem data blocks analysis, since the stored optimal layout
        ' would no longer match it.
        ModifiedProblem = PDHasBeenModified Or MatrixHasBeenModified Or AnchorHasBeenModified Or ModuleHasBeenModified Or BoundaryHasBeenModified
        If ModifiedProblem Then
            MsgBox("To analyse, first obtain an optimal layout for the modified problem.")
            Exit Sub
        End If
        LoadOptimalLayout()
        ' LoadOptimalLayout must leave PlotFileHeader reading PLOT; otherwise FileClose with no
        ' argument closes every file opened with FileOpen and no output dialog appears.
        If PlotFileHeader <> "PLOT" Then
            MsgBox("Unable to plot. Optimized layout not found.")
            FileClose()
            Exit Sub
        End If
        VIPOptimalOutput.ShowDialog()
    End Sub
    Private Sub mnuNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonNew.Click, mnuNew.Click
        ' resets the counters to the defaults
        Dim msg, response, style As String
        ' Only a project with more than one block and ProjectSaved False prompts; Yes saves and
        ' continues, No discards, Cancel leaves the project untouched.
        If Nblocks > 1 And ProjectSaved = False Then
            msg = "Save previous project?"
            style = MsgBoxStyle.YesNoCancel
            response = MsgBox(msg, style)
            If response = vbYes Then menuSave()
            If response = vbCancel Then Exit Sub
        End If
        groupModuleGraphicDisplay.Text = ""
        CloseOptimizedLayout()
        DefaultSetAlready = 0
        Nblocks = 0
        FileInVIP = ""
        StartProject() ' 29MAR17
        PictureBox1.Cursor = Cursors.Arrow
        NColumnsExisting = 0 ' number of existing columns
        NUsersColumn = 0 ' number of users defined columns
        NBoundaryBlocks = 0 ' number of boundary blocks    
        NVBoundary = 0
        ComboBoxSeed.SelectedIndex = 0
        ' Rows 0 to 501 are cleared, except column 18, which is set to the row's own index.
        For I = 0 To 501
            For J = 0 To 17
                BlocksDat(I, J) = 0
            Next J
            BlocksDat(I, 18) = I
            For J = 1 To 4
                BlocksPadding(I, J) = 0
            Next J
            XYPICK(I, 1) = 0 : XYPICK(I, 2) = 0 ' relocation for pickup
            XYDROP(I, 1) = 0 : XYDROP(I, 2) = 0 ' relocation for dropoff
            IPD(I) = 0
            ForbiddenAreaModules(I) = 0
        Next I
        ' The matrices start at index 1: flows and costs are cleared, while every unit entry is
        ' set to 1.
        For I = 1 To 501
            For J = 1 To 501
                MatrixFlow(I, J) = 0
                MatrixUnit(I, J) = 1
                MatrixCost(I, J) = 0
            Next J
        Next I
        RalbeVoIOBJ = 1 ' QAP
        RalbeVoOrder = 0 ' any permutation
        RalbeVoWeight = 0
        RalbeVoNBounds = 0
        RalbeVoEnclosure = 0
        RalbeVoFunction = 1
        NDiscreteSets = 0
        RalbeVoPointX = 0 : RalbeVoPointY = 0
        NColumnsExisting = 0  'means no columns
        BoundaryClosedStatus = False
        NBoundaryBlocks = 0
        NVBoundary = 0
        ConSym = True 'default contrained in both directions
        CurrentDiscreteSetID = 0
        PaddingPresent = False
        Title = "New Project "
        TextTitle.Text = Title
        Draw.Clear() 'Clear PictureBox1
        PictureBox1.Invalidate()
    End Sub
    Private Sub mnuExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExit.Click
        ' Closing goes through VIPMainForm_FormClosing, which asks to save a changed project.
        Me.Close()
    End Sub
    Private Sub mnuSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonSave.Click, mnuSave.Click
        menuSave()
    End Sub
    Public Sub menuSave()
        Dim aFullNewFilename As String
        Dim aCurrentDrive As String
        aFullNewFilename = ""
        'File filter is run time property so this needs to be set on the form first
        aCurrentDrive = CurrentDrive()
        ' A dialog appears only for a first save or when SaveAsClicked is set; otherwise the
        ' project goes straight to the file already in FileInVIP.
        If FileInVIP = "" Or SaveAsClicked = True Then
            'Open Unique User Dialog Box
            SaveFileDialog1.Filter = "VIP-RALBEVO input(*.VIP) |*.VIP"
            ' Cancelling the dialog or getting an empty name jumps to Savefileerror, which sets
            ' FileSaveError and leaves FileInVIP unchanged.
            If SaveFileDialog1.ShowDialog() <> DialogResult.OK Then GoTo Savefileerror
            'Save path returned from dialog
            If SaveFileDialog1.FileName = "" Then
                GoTo Savefileerror
            End If
            aFullNewFilename = SaveFileDialog1.FileName
            ' FileSaveError is cleared only on this dialog path.
            FileSaveError = False
            If aFullNewFilename = "" Then Exit Sub
            FileInVIP = aFullNewFilename
        End If

        ' The bundled benchmark files can never be overwritten. The test is an exact,
        ' case-sensitive match on the full path, with / and \ taken alike, so this list must track
        ' the paths the benchmark menu handlers build. FileInVIP is already set at this point, so
        ' it keeps the benchmark name.
        If IsBenchmarkFile(FileInVIP) Then
            MsgBox("A Benchmark problem cannot be modified. Please save with another name.")
            Exit Sub
        End If

        ' Written only after the benchmark check passes; the label then shows the saved path.
        SavePL0120517(FileInVIP)

        LabelProjectFileName.Text = "Project File: " + FileInVIP
        PictureBox1.Cursor = Cursors.SizeAll
        Me.Cursor = Cursors.Default
        Exit Sub
Savefileerror:
        FileSaveError = True
    End Sub

    ''' <summary>
    ''' True for the path of a bundled benchmark in the program's folder, with / and \ taken alike.
    ''' </summary>
    Private Function IsBenchmarkFile(ByVal FileName As String) As Boolean
        ' Both sides use backslashes and the folder loses any trailing backslash, so a folder
        ' given as D:\Bench\ and a file named D:/Bench/L003.VIP both compare as D:\Bench\L003.VIP.
        Dim SavedFile As String = Replace(FileName, "/", "\"), BenchDir As String = Replace(VIPDir, "/", "\").TrimEnd("\"c)
        ' The thirteen names here are the files the thirteen benchmark menu handlers below open.
        Return SavedFile = BenchDir + "\L003.VIP" Or SavedFile = BenchDir + "\L004B.VIP" Or SavedFile = BenchDir + "\L008.VIP" Or SavedFile = BenchDir + "\L008FX.VIP" Or SavedFile = BenchDir + "\L011-KEA91-11.VIP" Or SavedFile = BenchDir + "\L012PD.VIP" Or SavedFile = BenchDir + "\L020.VIP" Or SavedFile = BenchDir + "\L028.VIP" Or SavedFile = BenchDir + "\L050.VIP" Or SavedFile = BenchDir + "\L075.VIP" Or SavedFile = BenchDir + "\L100.VIP" Or SavedFile = BenchDir + "\L125A.VIP" Or SavedFile = BenchDir + "\L125B.VIP"
    End Function

    Private Sub mnuOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonOpen.Click, mnuOpen.Click
        FileOpenError = False
        ' ICancel = 1 after SavePreviousProject abandons the open before any dialog is shown.
        SavePreviousProject()
        If ICancel = 1 Then Exit Sub
        OpenFileDialog1.Filter = "VIP-RALBEVO input(*.VIP) |*.VIP"
        If OpenFileDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub
        If OpenFileDialog1.FileName <> "" Then
            FileInVIP = OpenFileDialog1.FileName
            ' File number 1 is closed before OpenVIPFile120517 reads the chosen file.
            FileClose(1)
            OpenVIPFile120517()
        End If
    End Sub
    Private Sub mnuL3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuL3.Click
        SavePreviousProject()
        If ICancel = 1 Then Exit Sub
        ' VIPDir may or may not end in a backslash. If joining produces two backslashes, the name
        ' is appended directly instead, so a folder C:\VIP\ gives C:\VIP\L003.VIP rather than
        ' C:\VIP\\L003.VIP; InStr looks for two literal backslashes here.
        FileInVIP = VIPDir + "\L003.VIP"
        DoubleSlashPos = InStr(1, FileInVIP, "\\", CompareMethod.Text)
        If DoubleSlashPos > 0 Then FileInVIP = VIPDir + "L003.VIP"
        OpenVIPFile120517()
    End Sub


    Private Sub mnuL4B_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuL4B.Click
        SavePreviousProject()
        If ICancel = 1 Then Exit Sub
        FileInVIP = VIPDir + "\L004B.VIP"
        DoubleSlashPos = InStr(1, FileInVIP, "\\", CompareMethod.Text)
        If DoubleSlashPos > 0 Then FileInVIP = VIPDir + "L004B.VIP"
        OpenVIPFile120517()
    End Sub


    Private Sub mnuL8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuL8.Click
        SavePreviousProject()
        If ICancel = 1 Then Exit Sub
        FileInVIP = VIPDir + "\L008.VIP"
        DoubleSlashPos = InStr(1, FileInVIP, "\\", CompareMethod.Text)
        If DoubleSlashPos > 0 Then FileInVIP = VIPDir + "L008.VIP"
        OpenVIPFile120517()
    End Sub


    Private Sub mnuL8FX_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuL8FX.Click
        SavePreviousProject()
        If ICancel = 1 Then Exit Sub
        FileInVIP = VIPDir + "\L008FX.VIP"
        DoubleSlashPos = InStr(1, FileInVIP, "\\", CompareMethod.Text)
        If DoubleSlashPos > 0 Then FileInVIP = VIPDir + "L008FX.VIP"
        OpenVIPFile120517()
    End Sub

    Private Sub mnuL11KEA91_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuL11KEA91.Click
        SavePreviousProject()
        If ICancel = 1 Then Exit Sub
        FileInVIP = VIPDir + "\L011-KEA91-11.VIP"
        DoubleSlashPos = InStr(1, FileInVIP, "\\", CompareMethod.Text)
        If DoubleSlashPos > 0 Then FileInVIP = VIPDir + "L011-KEA91-11.VIP"
        OpenVIPFile120517()
    End Sub

    Private Sub mnuL12PD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuL12PD.Click
        SavePreviousProject()
        If ICancel = 1 Then Exit Sub
        ' Each benchmark handler builds its path this way, and the result must match a name in
        ' IsBenchmarkFile for saving over it to be refused.
        FileInVIP = VIPDir + "\L012PD.VIP"
        DoubleSlashPos = InStr(1, FileInVIP, "\\", CompareMethod.Text)
        If DoubleSlashPos > 0 Then FileInVIP = VIPDir + "L012PD.VIP"
        OpenVIPFile120517()
    End Sub

    Private Sub mnuL20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuL20.Click
        SavePreviousProject()
        If ICancel = 1 Then Exit Sub
        FileInVIP = VIPDir + "\L020.VIP"
        DoubleSlashPos = InStr(1, FileInVIP, "\\", CompareMethod.Text)
        If DoubleSlashPos > 0 Then FileInVIP = VIPDir + "L020.VIP"
        OpenVIPFile120517()
    End Sub

    Private Sub mnuL28_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuL28.Click
        SavePreviousProject()
        If ICancel = 1 Then Exit Sub
        FileInVIP = VIPDir + "\L028.VIP"
        DoubleSlashPos = InStr(1, FileInVIP, "\\", CompareMethod.Text)
        If DoubleSlashPos > 0 Then FileInVIP = VIPDir + "L028.VIP"
        OpenVIPFile120517()
    End Sub

    Private Sub mnuL50_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuL50.Click
        SavePreviousProject()
        If ICancel = 1 Then Exit Sub
        FileInVIP = VIPDir + "\L050.VIP"
        DoubleSlashPos = InStr(1, FileInVIP, "\\", CompareMethod.Text)
        If DoubleSlashPos > 0 Then FileInVIP = VIPDir + "L050.VIP"
        OpenVIPFile120517()
    End Sub

    Private Sub mnuL75_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuL75.Click
        SavePreviousProject()
        If ICancel = 1 Then Exit Sub
        FileInVIP = VIPDir + "\L075.VIP"
        DoubleSlashPos = InStr(1, FileInVIP, "\\", CompareMethod.Text)
        If DoubleSlashPos > 0 Then FileInVIP = VIPDir + "L075.VIP"
        OpenVIPFile120517()
    End Sub

    Private Sub mnuL100_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuL100.Click
        SavePreviousProject()
        If ICancel = 1 Then Exit Sub
        FileInVIP = VIPDir + "\L100.VIP"
        DoubleSlashPos = InStr(1, FileInVIP, "\\", CompareMethod.Text)
        If DoubleSlashPos > 0 Then FileInVIP = VIPDir + "L100.VIP"
        OpenVIPFile120517()
    End Sub

    Private Sub mnuL125A_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuL125A.Click
        SavePreviousProject()
        If ICancel = 1 Then Exit Sub
        FileInVIP = VIPDir + "\L125A.VIP"
        DoubleSlashPos = InStr(1, FileInVIP, "\\", CompareMethod.Text)
        If DoubleSlashPos > 0 Then FileInVIP = VIPDir + "L125A.VIP"
        OpenVIPFile120517()
    End Sub

    Private Sub mnuL125B_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuL125B.Click
        SavePreviousProject()
        If ICancel = 1 Then Exit Sub
        FileInVIP = VIPDir + "\L125B.VIP"
        DoubleSlashPos = InStr(1, FileInVIP, "\\", CompareMethod.Text)
        If DoubleSlashPos > 0 Then FileInVIP = VIPDir + "L125B.VIP"
        OpenVIPFile120517()
    End Sub
    Private Sub buttonPrev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonPrev.Click
        If Nblocks = 0 Then Exit Sub
        ' Stops at module 1, so pressing at the first module reloads and redraws row 0 again.
        If idCurrentModuleMainForm > 1 Then idCurrentModuleMainForm = idCurrentModuleMainForm - 1
        ' idCurrentModuleMainForm is 1-based while grid rows are 0-based, hence the minus one for
        ' both the load and the selection.
        LoadDataGridRow(idCurrentModuleMainForm - 1)
        DrawModule()
        DataGridView1.Rows(idCurrentModuleMainForm - 1).Selected = True
    End Sub

End Class
