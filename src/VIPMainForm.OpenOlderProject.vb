Partial Public Class VIPMainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads a text-format project through VB file number 1, in the order the fields were written.
    ''' It is reached from OpenVIPFile120517 when the version is not 120517. Any read or conversion
    ''' error jumps to NotAProjectFile.
    ''' </summary>
    Private Sub OpenVIPFile()
        Dim I, J As Short
        Dim InputString1 As String
        On Error GoTo NotAProjectFile
        ToolStripProgressBar1.Value = 0
        buttonDelete.Enabled = True
        ' Dir returns an empty string when nothing matches, so an empty path and a missing file
        ' both end at the message below.
        FileStatus = Dir(FileInVIP, FileAttribute.Directory)
        If FileInVIP = "" Or FileStatus = "" Then
            MsgBox("Input data file: " & FileInVIP & " not found.")
            FileOpenError = True
            GoTo ErrorMessage
        End If
        FileOpenError = False
        ' StartProject resets the labels, title and grids before anything is read.
        StartProject()
        ToolStripProgressBar1.Value = ToolStripProgressBar1.Value + 2

        PictureBox1.Cursor = Cursors.WaitCursor
        Cursor = Cursors.WaitCursor
        ' FileClose with no arguments closes every file opened by FileOpen, so number 1 is free to
        ' reuse.
        FileClose()
        FileOpen(1, FileInVIP, OpenMode.Input)
        InputString1 = ""
        SetFileName(".PLT", FileInVIP, InputString1)
        ToolStripProgressBar1.Value = ToolStripProgressBar1.Value + 2
        DefaultGlobalValues()
        ToolStripProgressBar1.Value = ToolStripProgressBar1.Value + 2
        ToolStripProgressBar1.Value = ToolStripProgressBar1.Value + 15
        Input(1, Title)
        ' A negative count means a padding section follows the point data. The absolute value is
        ' the real module count.
        Input(1, Nblocks)
        If Nblocks < 0 Then
            PaddingPresent = True
            Nblocks = -Nblocks
        End If
        ToolStripProgressBar1.Value = ToolStripProgressBar1.Value + 2
        ' Grid rows are made from the count now, because LoadDataGridRow later writes into them by
        ' row index.
        CreateModulesGridRows()
        ToolStripProgressBar1.Value = ToolStripProgressBar1.Value + 2
        Input(1, RalbeVoIOBJ)
        ' Only the values 1 to 3 check an option button. Any other value leaves the buttons as
        ' DefaultGlobalValues set them.
        If RalbeVoIOBJ = 1 Then OptionNorm0.Checked = True
        If RalbeVoIOBJ = 2 Then OptionNorm1.Checked = True
        If RalbeVoIOBJ = 3 Then OptionNorm2.Checked = True
        ToolStripProgressBar1.Value = ToolStripProgressBar1.Value + 2
        Input(1, RalbeVoOrder)
        ' The seed list is sized from the module count before SelectedIndex is set. An index
        ' outside the list raises an error, which goes to NotAProjectFile.
        If ComboBoxSeed.Items.Count < 2 * Nblocks + 1 Then
            For I = ComboBoxSeed.Items.Count To 2 * Nblocks + 1
                ComboBoxSeed.Items.Add(I)
            Next I
        End If
        If ComboBoxSeed.Items.Count > 2 * Nblocks + 1 Then
            For I = ComboBoxSeed.Items.Count To 2 * Nblocks + 1 Step -1
                ComboBoxSeed.Items.Remove(I)
            Next I
        End If
        ComboBoxSeed.SelectedIndex = RalbeVoOrder
        Input(1, RalbeVoWeight)
        Input(1, RalbeVoEnclosure)
        Input(1, RalbeVoFunction)
        ToolStripProgressBar1.Value = ToolStripProgressBar1.Value + 2
        ' A zero weight selects OptionCost0. Any other weight is shown in TextWeight.
        If RalbeVoWeight = 0 Then
            OptionCost0.Checked = True
        Else
            TextWeight.Text = RalbeVoWeight
        End If
        maxLengthOfModule = 0
        ' Each module has 18 fields. A field 17 value above 10 marks a forbidden area, and 10 is
        ' subtracted, so 12 is kept as 2.
        For I = 1 To Nblocks
            For J = 0 To 16
                Input(1, BlocksDat(I, J))
            Next J
            Input(1, BlocksDat(I, 17))
            If BlocksDat(I, 17) > 10 Then BlocksDat(I, 17) = BlocksDat(I, 17) - 10 : ForbiddenAreaModules(I) = 1
            XYCenDIM1(I)
            ' The longest side over all modules sets both axes of the square view used below.
            If BlocksDat(I, 3) > maxLengthOfModule Then maxLengthOfModule = BlocksDat(I, 3)
            If BlocksDat(I, 4) > maxLengthOfModule Then maxLengthOfModule = BlocksDat(I, 4)
        Next I
        ToolStripProgressBar1.Value = ToolStripProgressBar1.Value + 15
        Input(1, ConSym)
        ' The flow matrix is read row by row over all Nblocks by Nblocks pairs, and the unit-cost
        ' matrix follows in the same order.
        For I = 1 To Nblocks
            For J = 1 To Nblocks
                Input(1, MatrixFlow(I, J))
            Next J
        Next I
        If I = 9999 Then GoTo ErrorMessage
        For I = 1 To Nblocks
            For J = 1 To Nblocks
                Input(1, MatrixUnit(I, J))
                ' The cost is flow times unit cost, so a flow of 3 with a unit cost of 2 gives 6.
                MatrixCost(I, J) = MatrixFlow(I, J) * MatrixUnit(I, J)
            Next J
        Next I
        ToolStripProgressBar1.Value = ToolStripProgressBar1.Value + 5
        Input(1, RalbeVoNBounds)
        ' Each bound is a triple of two module numbers and a value.
        For I = 1 To RalbeVoNBounds
            Input(1, RalbeVoBoundPair(I, 1))
            Input(1, RalbeVoBoundPair(I, 2))
            Input(1, RalbeVoBoundValue(I))
        Next I
        ToolStripProgressBar1.Value = ToolStripProgressBar1.Value + 2
        Input(1, NDiscreteSets)
        ' Each set gives its count, then count minus 1 values, then one more value at the count's
        ' index. A count of 3 fills entries 1, 2 and 3.
        For I = 1 To NDiscreteSets
            Input(1, NDiscI(I))
            For J = 1 To NDiscI(I) - 1
                Input(1, Discrete(I, J))
            Next J
            Input(1, Discrete(I, NDiscI(I)))
        Next I
        ToolStripProgressBar1.Value = ToolStripProgressBar1.Value + 5
        Input(1, NColumnsExisting)
        Input(1, RalbeVoPointX)
        Input(1, RalbeVoPointY)
        FileOpenError = False
        PictureBox1.Cursor = Cursors.SizeAll
        Cursor = Cursors.Default
        ' Each padding record starts with a module index and four values follow it. An index of 0
        ' ends the section early.
        If PaddingPresent Then
            For I = 1 To Nblocks
                Input(1, J)
                Input(1, BlocksPadding(J, 1))
                Input(1, BlocksPadding(J, 2))
                Input(1, BlocksPadding(J, 3))
                Input(1, BlocksPadding(J, 4))
                If J = 0 Then
                    Exit For
                End If
            Next I
        End If
        ToolStripProgressBar1.Value = ToolStripProgressBar1.Value + 10
        ' Column data exists only for a positive column count. Boundary blocks follow only when
        ' the boundary is closed. Otherwise every related count is reset to zero.
        If NColumnsExisting > 0 Then
            Input(1, NUsersColumn)
            Input(1, BoundaryClosedStatus)
            For I = 1 To NColumnsExisting
                Input(1, ColumnsXY(I, 1))
                Input(1, ColumnsXY(I, 2))
            Next I
            If BoundaryClosedStatus Then
                Input(1, NBoundaryBlocks)
                For I = 1 To NBoundaryBlocks
                    Input(1, BoundaryBlocksDat(I, 1))
                    Input(1, BoundaryBlocksDat(I, 2))
                    Input(1, BoundaryBlocksDat(I, 3))
                    Input(1, BoundaryBlocksDat(I, 4))
                Next I
            End If
        Else
            NColumnsExisting = 0
            NUsersColumn = 0
            NBoundaryBlocks = 0
            NVBoundary = 0
        End If
        ToolStripProgressBar1.Value = ToolStripProgressBar1.Value + 10
        ToolStripProgressBar1.Invalidate()

        PlotFileHeader = ""

        ' The view runs from 0 to the longest module side on both axes.
        Draw.xMin = 0
        Draw.xMax = maxLengthOfModule
        Draw.yMin = 0
        Draw.yMax = maxLengthOfModule
        Draw.SetMinMaxForPictureBox()

        DrawModule()
        ' The flag is cleared before LoadOptimalLayout, whose result in PlotFileOK picks the
        ' status texts below.
        ModuleHasBeenModified = False
        LoadOptimalLayout()
        If PlotFileOK Then
            LabelStatusBar.Text() = "Optimal layout plot is available."
            LabelToolTipDataGrid.Text = "Project with " & Str(Nblocks) & " modules successfully opened. Click ""Analyse"" to review or modify the project and Optimize."
        Else
            LabelStatusBar.Text() = "Optimal layout plot is not available."
            LabelToolTipDataGrid.Text = "Project with " & Str(Nblocks) & " modules successfully opened. "
        End If
        For I = 1 To Nblocks
            LoadDataGridRow(I - 1)
            If ToolStripProgressBar1.Value <= ToolStripProgressBar1.Maximum Then
                ' Each row moves the bar by the remaining distance divided by Nblocks. At 100 of
                ' 1000 with 3 modules it goes to 400.
                ToolStripProgressBar1.Value = ToolStripProgressBar1.Value + (ToolStripProgressBar1.Maximum - ToolStripProgressBar1.Value) / Nblocks
                ToolStripProgressBar1.Invalidate()
            End If
        Next I
        ' This step puts the bar exactly at Maximum.
        ToolStripProgressBar1.Value = ToolStripProgressBar1.Value + (ToolStripProgressBar1.Maximum - ToolStripProgressBar1.Value)
        ToolStripProgressBar1.Invalidate()
        ToolStripProgressBar1.Value = 800
        ToolStripProgressBar1.Value = 500
        ToolStripProgressBar1.Value = 300
        ToolStripProgressBar1.Value = 0

        ' An empty title keeps the gray placeholder that StartProject set.
        If Title <> vbNullString Then
            TextTitle.ForeColor = Color.Black
            TextTitle.Text() = Title
        End If

        FileClose(1)
        ' The loaded state matches the file, so the project counts as saved.
        ProjectSaved = True
' A missing file also ends here, with FileOpenError left True.
ErrorMessage:
        Exit Sub
' No stream was opened here, so RejectVIPFile gets Nothing and only file number 1 is closed.
NotAProjectFile:
        ' A file that does not read as a project ends here, as one of the newer format does.
        FileClose(1)
        RejectVIPFile(Nothing)
    End Sub

    ''' <summary>
    ''' A hard module (field 16 = 0) is drawn as a length-by-width rectangle from the origin on a
    ''' grid spaced by SnapIncrement, with its number at the centre. A soft module goes to
    ''' SoftModuleDisplay. Nothing is drawn when there are no modules.
    ''' </summary>
    Sub DrawModule()
        Dim width, Height As Single
        If Nblocks <= 0 Then Exit Sub
        CloseOptimizedLayout()
        groupModuleGraphicDisplay.Text = "Selected Module: Module " & Str(idCurrentModuleMainForm)
        buttonDelete.Text = "Delete Module " & Str(idCurrentModuleMainForm)
        If BlocksDat(idCurrentModuleMainForm, 16) = 0 Then
            Timer2.Enabled = False
            Draw.Clear()
            PictureBox1.Invalidate()

            Draw.penColor = Color.RosyBrown
            Draw.gridSpacing = SnapIncrement
            Draw.DrawGrid()

            Draw.penColor = Color.Black
            Draw.lineWidth = 3
            width = BlocksDat(idCurrentModuleMainForm, 3)
            Height = BlocksDat(idCurrentModuleMainForm, 4)
            Draw.Rectangle(0, 0, width, Height)
            Draw.Text(CStr(idCurrentModuleMainForm), width / 2, Height / 2)
        Else
            SoftModuleDisplay()
        End If
    End Sub

    ''' <summary>
    ''' The matrix dialog needs at least two modules. ConSym is shown in Label1 first.
    ''' </summary>
    Private Sub buttonShowMat_Click(sender As Object, e As EventArgs) Handles buttonMore.Click
        If Nblocks < 2 Then
            MsgBox("You need at least 2 modules to display the matrix")
            Exit Sub
        End If
        Label1.Text = ConSym
        Me.AddOwnedForm(VIPMatrix)
        VIPMatrix.ShowDialog()
        ' The flow grid is reloaded after the modal dialog closes, so it shows the matrices as
        ' they stand then.
        LoadFlowMatrixColumn()

    End Sub

End Class
