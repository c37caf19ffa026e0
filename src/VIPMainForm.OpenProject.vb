' Loads a project saved in the 120517 layout into the form's global arrays and controls, then
' draws it and fills the module grid. The path runs from a file check through StartProject and
' DefaultGlobalValues to a strictly sequential binary read, whose order is fixed by the file
' layout. That read covers the title, module count, options, module rows, flow and unit matrices,
' bounds, discrete sets, best point, optional padding, columns and boundary blocks. Each count
' read from the file is checked against the upper bound of the arrays it fills, and a bad count or
' any runtime error goes through RejectVIPFile, which closes the stream and starts a fresh
' project. A file with another version stamp is handed to OpenVIPFile instead.
#Region "Imports"
Option Strict Off
Imports System.Math
Imports System.IO
#End Region

Partial Public Class VIPMainForm
    Inherits System.Windows.Forms.Form

#Region " Class Specific Procedures "

    Private Sub OpenVIPFile120517()
        ' Version 10 product opens files created on 2012 05 17
        ' See documentation on this sub in OpenVIPFile
        ' In later versions, allow extension of latest format for downward compatibility
        ' NsegMax = 10 not saved in project files

        Dim Version As Integer
        Dim pltFileName As String
        Dim i01 As Integer, i02 As Integer
        Dim ModR As Integer
        Dim j02 As Integer
        Dim k As Integer
        Dim Color As System.Drawing.Color
        Dim Item() As Integer
        Dim BR As BinaryReader
        Dim FSt As FileStream
        ' Every later error, including one raised in a called procedure that does not trap it,
        ' jumps to NotAProjectFile; if it happens before the stream is opened FSt is still
        ' Nothing, which RejectVIPFile accepts.
        On Error GoTo NotAProjectFile

        ToolStripProgressBar1.Value = 0
        buttonDelete.Enabled = True

        FileStatus = Dir(FileInVIP, FileAttribute.Directory)
        ' A blank name or a missing file stops here with FileOpenError set, before StartProject
        ' touches any project state.
        If Trim(FileInVIP) = "" Or FileIO.FileSystem.FileExists(FileInVIP) = False Then
            MsgBox("Input data file: " & FileInVIP & " not found.")
            FileOpenError = True
            Exit Sub
        End If
        FileOpenError = False

        StartProject()

        ToolStripProgressBar1.Value = ToolStripProgressBar1.Value + 2

        PictureBox1.Cursor = Cursors.WaitCursor
        Cursor = Cursors.WaitCursor

        k = 0
        ' FileMode.Open throws if the file has gone since the check, and this constructor asks for
        ' read and write access, so a read-only file also ends in the error handler.
        FSt = New FileStream(FileInVIP, FileMode.Open)
        BR = New BinaryReader(FSt)

        pltFileName = ""
        SetFileName(".PLT", FileInVIP, pltFileName)

        ToolStripProgressBar1.Value = ToolStripProgressBar1.Value + 2
        ' Called before the first read, so any value it sets that the file also stores ends up
        ' with the file's value.
        DefaultGlobalValues()
        ToolStripProgressBar1.Value = ToolStripProgressBar1.Value + 2

        ToolStripProgressBar1.Value = ToolStripProgressBar1.Value + 15
        With BR
            Version = .ReadInt32()
            ' The stream is closed before OpenVIPFile runs, so the file is not held open while it
            ' is read in another layout.
            If Version <> 120517 Then
                FSt.Close()
                ' Call OpenVIPFile with the appropriate format for the version of VIP input file
                OpenVIPFile()
                Exit Sub
            End If
            Title = .ReadString()
            Nblocks = .ReadInt32()
            ' Integer.MinValue has no positive counterpart, so it is rejected before the negation
            ' below could overflow.
            If Nblocks = Integer.MinValue Then
                RejectVIPFile(FSt)
                Exit Sub
            End If
            ' A negative count marks that padding records follow, e.g. -5 means 5 modules with
            ' padding.
            If Nblocks < 0 Then
                PaddingPresent = True
                Nblocks = -Nblocks
            End If

            ToolStripProgressBar1.Value = ToolStripProgressBar1.Value + 2

            CreateModulesGridRows()
            ' Modules are indexed from 1 to Nblocks, so the count may not exceed the upper bound
            ' of any array dimension it indexes; a count of 0 passes and every module loop below
            ' is skipped.
            If Nblocks > UBound(BlocksDat, 1) Or Nblocks > UBound(ForbiddenAreaModules) _
               Or Nblocks > UBound(MatrixFlow, 1) Or Nblocks > UBound(MatrixFlow, 2) _
               Or Nblocks > UBound(MatrixUnit, 1) Or Nblocks > UBound(MatrixUnit, 2) _
               Or Nblocks > UBound(MatrixCost, 1) Or Nblocks > UBound(MatrixCost, 2) Then
                RejectVIPFile(FSt)
                Exit Sub
            End If
            ToolStripProgressBar1.Value = ToolStripProgressBar1.Value + 2

            RalbeVoIOBJ = .ReadInt32
            ' Values other than 1 to 3 leave the norm option buttons as they are.
            If RalbeVoIOBJ = 1 Then OptionNorm0.Checked = True
            If RalbeVoIOBJ = 2 Then OptionNorm1.Checked = True
            If RalbeVoIOBJ = 3 Then OptionNorm2.Checked = True
            ToolStripProgressBar1.Value = ToolStripProgressBar1.Value + 2

            RalbeVoOrder = .ReadInt32
            ' SelectedIndex must fall inside the item list, so the seed list is resized from the
            ' module count before RalbeVoOrder is applied.
            If ComboBoxSeed.Items.Count < 2 * Nblocks + 1 Then
                ' Growing adds the integers from the current count up to 2*Nblocks+1, e.g. a count
                ' of 3 with Nblocks 2 adds 3, 4 and 5.
                For k = ComboBoxSeed.Items.Count To 2 * Nblocks + 1
                    ComboBoxSeed.Items.Add(k)
                Next k
            End If
            If ComboBoxSeed.Items.Count > 2 * Nblocks + 1 Then
                ' Remove matches items by value, not by position, walking down from the current
                ' count to 2*Nblocks+1.
                For k = ComboBoxSeed.Items.Count To 2 * Nblocks + 1 Step -1
                    ComboBoxSeed.Items.Remove(k)
                Next k
            End If
            ComboBoxSeed.SelectedIndex = RalbeVoOrder
            RalbeVoWeight = .ReadSingle()
            RalbeVoEnclosure = .ReadSingle()
            RalbeVoFunction = .ReadInt32()  'Option not unused since NsegMax = 10 always
            ToolStripProgressBar1.Value = ToolStripProgressBar1.Value + 2
            ' A zero weight selects OptionCost0 and leaves TextWeight unchanged; any other weight
            ' is shown in TextWeight through implicit conversion, which Option Strict Off allows.
            If RalbeVoWeight = 0 Then
                OptionCost0.Checked = True
            Else
                TextWeight.Text = RalbeVoWeight
            End If

            maxLengthOfModule = 0

            ' Each module record is 18 singles stored in BlocksDat(k, 0 to 17); columns 3 and 4
            ' feed maxLengthOfModule, which later sets the square drawing extent.
            For k = 1 To Nblocks

                ' 16 dimensional module definition 101117
                For j02 = 0 To 16
                    BlocksDat(k, j02) = .ReadSingle()
                Next
                BlocksDat(k, 17) = .ReadSingle()   '2 digits: x000=1 forbidden area, Line #, Side #
                ' A stored value above 10 carries the forbidden-area flag: 12 becomes 2 and
                ' ForbiddenAreaModules(k) is set to 1, while 10 or less is kept and the flag left
                ' as it was.
                If BlocksDat(k, 17) > 10 Then
                    BlocksDat(k, 17) = BlocksDat(k, 17) - 10
                    ForbiddenAreaModules(k) = 1
                End If
                XYCenDIM1(k)
                If BlocksDat(k, 3) > maxLengthOfModule Then maxLengthOfModule = BlocksDat(k, 3)
                If BlocksDat(k, 4) > maxLengthOfModule Then maxLengthOfModule = BlocksDat(k, 4)
            Next k

            ToolStripProgressBar1.Value = ToolStripProgressBar1.Value + 15

            ' ConSym comes before the matrices; the flow matrix is stored row by row as Nblocks by
            ' Nblocks singles, indexed from 1.
            ConSym = .ReadBoolean()
            For i01 = 1 To Nblocks
                For i02 = 1 To Nblocks
                    MatrixFlow(i01, i02) = .ReadSingle()
                Next i02
            Next i01
            If i01 = 9999 Then Exit Sub       'Never TRUE: Added on 01 0824 to use flow without multiplicity correction
            ' The unit matrix follows in the same order, and each cost is the product of flow and
            ' unit, e.g. flow 4 and unit 2.5 give cost 10; costs are not stored in the file.
            For i01 = 1 To Nblocks
                For i02 = 1 To Nblocks
                    MatrixUnit(i01, i02) = .ReadSingle()
                    MatrixCost(i01, i02) = MatrixFlow(i01, i02) * MatrixUnit(i01, i02)
                Next
            Next

            ToolStripProgressBar1.Value = ToolStripProgressBar1.Value + 5

            RalbeVoNBounds = .ReadInt32()
            ' Each bound is two Int32 module numbers and a single; a negative count passes this
            ' check but its loop then reads nothing.
            If RalbeVoNBounds > UBound(RalbeVoBoundPair, 1) Or RalbeVoNBounds > UBound(RalbeVoBoundValue) Then
                RejectVIPFile(FSt)
                Exit Sub
            End If
            For k = 1 To RalbeVoNBounds    'Manual optimal bounds 090205
                RalbeVoBoundPair(k, 1) = .ReadInt32()
                RalbeVoBoundPair(k, 2) = .ReadInt32()
                RalbeVoBoundValue(k) = .ReadSingle()
            Next k
            ToolStripProgressBar1.Value = ToolStripProgressBar1.Value + 2

            NDiscreteSets = .ReadInt32()   'Definition of discrete values of x (width module #1, Nm1)
            If NDiscreteSets > UBound(NDiscI) Or NDiscreteSets > UBound(Discrete, 1) Then
                RejectVIPFile(FSt)
                Exit Sub
            End If
            For k = 1 To NDiscreteSets
                NDiscI(k) = .ReadInt32()  '100117
                ' A set may hold from 0 up to UBound(Discrete, 2) values.
                If NDiscI(k) < 0 Or NDiscI(k) > UBound(Discrete, 2) Then
                    RejectVIPFile(FSt)
                    Exit Sub
                End If
                ' The last value is read separately into index NDiscI(k), e.g. 3 values fill 1 and
                ' 2 here and 3 afterwards; with a count of 0 this loop is skipped and one value is
                ' still read into index 0.
                For j02 = 1 To NDiscI(k) - 1
                    Discrete(k, j02) = .ReadSingle()
                Next j02
                Discrete(k, NDiscI(k)) = .ReadSingle() '170117
            Next k
            ToolStripProgressBar1.Value = ToolStripProgressBar1.Value + 5

            ' The column count is read here, but its column data only comes after the best point
            ' and any padding records.
            NColumnsExisting = .ReadInt32
            RalbeVoPointX = .ReadSingle()     'Optimal (best) point coordinates x*
            RalbeVoPointY = .ReadSingle()
            FileOpenError = False
            PictureBox1.Cursor = Cursors.SizeAll
            Cursor = Cursors.Default
            ' Padding records carry their own module index; up to Nblocks records are read, and a
            ' record for index 0 is stored and then ends the list early.
            If PaddingPresent Then
                For k = 1 To Nblocks
                    ModR = .ReadInt32()
                    If ModR < 0 Or ModR > UBound(BlocksPadding, 1) Then
                        RejectVIPFile(FSt)
                        Exit Sub
                    End If
                    BlocksPadding(ModR, 1) = .ReadSingle()
                    BlocksPadding(ModR, 2) = .ReadSingle()
                    BlocksPadding(ModR, 3) = .ReadSingle()
                    BlocksPadding(ModR, 4) = .ReadSingle()
                    If ModR = 0 Then Exit For
                Next
            End If
            ToolStripProgressBar1.Value = ToolStripProgressBar1.Value + 10
            ' The user column count and the closed-boundary flag precede the coordinates, and
            ' boundary blocks follow only for a closed boundary; the column count is checked only
            ' after these two reads.
            If NColumnsExisting > 0 Then
                NUsersColumn = .ReadInt32
                BoundaryClosedStatus = .ReadBoolean
                If NColumnsExisting > UBound(ColumnsXY, 1) Then
                    RejectVIPFile(FSt)
                    Exit Sub
                End If
                For k = 1 To NColumnsExisting
                    ColumnsXY(k, 1) = .ReadSingle()
                    ColumnsXY(k, 2) = .ReadSingle()
                Next k
                If BoundaryClosedStatus Then
                    NBoundaryBlocks = .ReadInt32
                    If NBoundaryBlocks > UBound(BoundaryBlocksDat, 1) Then
                        RejectVIPFile(FSt)
                        Exit Sub
                    End If
                    For k = 1 To NBoundaryBlocks
                        BoundaryBlocksDat(k, 1) = .ReadSingle() 'Creation of Boundary Blocks
                        BoundaryBlocksDat(k, 2) = .ReadSingle()
                        BoundaryBlocksDat(k, 3) = .ReadSingle()
                        BoundaryBlocksDat(k, 4) = .ReadSingle()
                    Next k

                End If
            Else
                ' A zero or negative count reads no column data, and all column and boundary
                ' counts are reset.
                NColumnsExisting = 0
                NUsersColumn = 0
                NBoundaryBlocks = 0
                NVBoundary = 0
            End If
            ToolStripProgressBar1.Value = ToolStripProgressBar1.Value + 10
            ToolStripProgressBar1.Invalidate()
            PlotFileHeader = ""
            ' ********************* Drawing
            Draw.xMin = 0 : Draw.xMax = maxLengthOfModule
            Draw.yMin = 0 : Draw.yMax = maxLengthOfModule
            Draw.SetMinMaxForPictureBox()
            DrawModule()
            ' ************* New optimal PLT file

            ModuleHasBeenModified = False
            ' PlotFileOK, tested after LoadOptimalLayout, only selects which status texts are
            ' shown.
            LoadOptimalLayout()
            If PlotFileOK = True Then
                LabelStatusBar.Text = "Optimal layout plot is available."
                LabelToolTipDataGrid.Text = "Project with " & Str(Nblocks) & " modules successfully opened. Click ""Analyse"" to review or modify the project and Optimize."
            Else
                LabelStatusBar.Text = "Optimal layout plot is not available."
                LabelToolTipDataGrid.Text = "Project with " & Str(Nblocks) & " modules successfully opened. "
            End If
            ' Each grid row advances the bar by a 1/Nblocks share of what remains, e.g. value 100,
            ' maximum 1000 and 3 modules give 400, 600, then 733 after rounding; the bar is then
            ' set to its maximum.
            For k = 1 To Nblocks
                LoadDataGridRow(k - 1)
                If ToolStripProgressBar1.Value <= ToolStripProgressBar1.Maximum Then
                    ToolStripProgressBar1.Value = CInt(ToolStripProgressBar1.Value + _
                           (ToolStripProgressBar1.Maximum - ToolStripProgressBar1.Value) / Nblocks)
                    ToolStripProgressBar1.Invalidate()
                End If
            Next k
            ToolStripProgressBar1.Value = ToolStripProgressBar1.Value + _
                   (ToolStripProgressBar1.Maximum - ToolStripProgressBar1.Value)
            ToolStripProgressBar1.Invalidate()
            ToolStripProgressBar1.Value = 800 : ToolStripProgressBar1.Value = 500 : ToolStripProgressBar1.Value = 300
            ToolStripProgressBar1.Value = 0
            ' Comparing a String with Nothing treats Nothing as empty, so an empty title leaves
            ' TextTitle as it was.
            If Title <> Nothing Then
                TextTitle.ForeColor = Color.Black
                TextTitle.Text = Title
            End If
            ReDim Item(0)
            Item(0) = 1
            BR.Close()
            ' FileClose takes file numbers, so this closes VB file number 1; the project stream
            ' itself is closed through BR.
            FileClose(Item)
            ProjectSaved = True
            Exit Sub
        End With

NotAProjectFile:
        ' A read past the end of a damaged file, or a seed order outside the list, ends here.
        RejectVIPFile(FSt)
    End Sub

    ''' <summary>
    ''' Closes the stream when one is given, restores the cursors and progress bar and sets
    ''' FileOpenError; every caller exits right after, since no further read may follow. Nothing read
    ''' from the file stays: the project starts anew as File > New starts it. With no module counted
    ''' New offers no save of the half-read project, and the order is 0 first because New sets the
    ''' seed list from RalbeVoOrder before it resets the order.
    ''' </summary>
    Private Sub RejectVIPFile(ByVal FSt As FileStream)
        If FSt IsNot Nothing Then FSt.Close()
        PictureBox1.Cursor = Cursors.SizeAll
        Cursor = Cursors.Default
        ToolStripProgressBar1.Value = 0
        MsgBox("Input data file: " & FileInVIP & " is not a valid project file.")
        FileOpenError = True
        Nblocks = 0 : RalbeVoOrder = 0
        ' The handler is called directly with no sender, in place of a menu click.
        mnuNew_Click(Nothing, EventArgs.Empty)
    End Sub

#End Region

End Class
