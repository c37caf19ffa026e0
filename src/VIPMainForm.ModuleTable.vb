' Draws the computed layout and fills the module and flow grids for the main form, all from module
' arrays shared across the form (BlocksDat, XYcen, XYdim, ColumnsXY and the Matrix arrays), with
' Nblocks as the count. Grid row k always stands for module k+1. CreateModule fills the arrays for
' a new module and must run before CreateModulesGridRow, which adds a row at index Nblocks-1.
' LoadDataGridRow then copies the module into that row and refreshes the flow grid.
' ReturnFromDataChange is held True while the code writes grid cells and is reset at the end.
Imports System.Drawing.Drawing2D
Imports System.Math

Partial Public Class VIPMainForm
    Inherits System.Windows.Forms.Form

#Region "Variable Declarations"

#End Region

#Region "OptimalDrawFrame"

    ''' <summary>
    ''' Sets a world window around the layout, draws the grid and every module, numbers each module,
    ''' then draws the dashed rectangle for entry 0 and, when present, the closed boundary polygon.
    ''' </summary>
    Private Sub DrawOptimalLayout(ByVal PictureBoxInstance As WelsalioDrawLine)

        Dim SelectedBlockID As Integer
        Dim TRound As Boolean = True
        Dim ISubRect As Boolean = True
        Dim TextLine, TextRow As String
        Dim LVR As String
        Dim WDAA As Single
        Dim WDCC As Single
        Dim XW, YW As Single
        Dim XLLC, XRNG, YLLC As Single
        Dim CLLX, CLLY As Single
        Dim XLLCC, YLLCC, XCC, YCC As Single
        Dim XMINS, XMAXS, YMAXS As Single
        Dim XL, XLL, XLR, YL, YLR As Single

        ' Nothing is drawn while PmouseDown is set.
        If PmouseDown Then Exit Sub
        If TRound Then
            Call AreaP(XLLC, XMINS, YLLC, XMAXS, YMAXS) 'GET OVERALL LAYOUT XMIN, XMAX, YMIN, YMAX
            Call XYCenLLURDat(0, XMINS, YLLC, XMAXS, YMAXS)
            CLLX = XMAXS - XMINS
            CLLY = YMAXS - YLLC
            ' Each side gets a margin of one fifth of the layout span; for XMINS=10 and XMAXS=60
            ' the span is 50, so the window runs from 0 to 70.
            PictureBoxInstance.xMin = XMINS - (XMAXS - XMINS) / 5
            PictureBoxInstance.xMax = XMAXS + (XMAXS - XMINS) / 5
            PictureBoxInstance.yMin = YLLC - (YMAXS - YLLC) / 5
            PictureBoxInstance.yMax = YMAXS + (YMAXS - YLLC) / 5
            ' A zero span, as from a single point, gives a zero margin and equal limits, so a
            ' fixed 0 to 50 window is used instead.
            If PictureBoxInstance.xMin = PictureBoxInstance.xMax Or PictureBoxInstance.yMin = PictureBoxInstance.yMax Then
                PictureBoxInstance.xMin = 0.0#
                PictureBoxInstance.xMax = 50.0#
                PictureBoxInstance.yMin = 0.0#
                PictureBoxInstance.yMax = 50.0#
            End If

            ' Widens the window until every vertex of the boundary polygon lies inside it.
            If NBoundaryBlocks > 0 Then
                For I = 1 To NUsersColumn
                    If ColumnsXY(I, 1) < PictureBoxInstance.xMin Then PictureBoxInstance.xMin = ColumnsXY(I, 1)
                    If ColumnsXY(I, 2) < PictureBoxInstance.yMin Then PictureBoxInstance.yMin = ColumnsXY(I, 2)
                    If ColumnsXY(I, 1) > PictureBoxInstance.xMax Then PictureBoxInstance.xMax = ColumnsXY(I, 1)
                    If ColumnsXY(I, 2) > PictureBoxInstance.yMax Then PictureBoxInstance.yMax = ColumnsXY(I, 2)
                Next I
            End If
            Call PictureBoxInstance.SetMinMaxForPictureBox()
        End If

        PictureBoxInstance.penColor = System.Drawing.Color.Red
        Call PictureBoxInstance.DrawGrid()
        For I = 1 To Nblocks
            Call GetULCBRC(I, XLLCC, YLLCC, XW, YW, XL, YL, WDAA, WDCC)
            ' A column 17 value of 0 (shown as Movable in the grid) gets a dotted outer rectangle
            ' and a grey fill. Any other value gets only a pink fill.
            If BlocksDat(I, 17) = 0 Then
                PictureBoxInstance.penColor = System.Drawing.Color.Black
                PictureBoxInstance.Style = Drawing2D.DashStyle.Dot
                Call PictureBoxInstance.Rectangle(XLLCC, YLLCC, XW, YW)
                PictureBoxInstance.Style = DashStyle.Solid
                PictureBoxInstance.fillColor = System.Drawing.Brushes.Gainsboro
                Call PictureBoxInstance.RectangleF(XL, YL, WDAA, WDCC)
            Else
                PictureBoxInstance.fillColor = System.Drawing.Brushes.LightPink
                Call PictureBoxInstance.RectangleF(XL, YL, WDAA, WDCC)
            End If
            PictureBoxInstance.lineWidth = 1
            PictureBoxInstance.penColor = System.Drawing.Color.Black
            Call PictureBoxInstance.Rectangle(XL, YL, WDAA, WDCC)
        Next I
        ' Labels go in a second pass so that no later module fill is painted over them.
        For I = 1 To Nblocks
            Call GetULCBRC(I, XLLCC, YLLCC, XW, YW, XL, YL, WDAA, WDCC)

            TextLine = I
            ' The number is placed at half the sums (XL+WDAA)/2 and (YL+WDCC)/2, which are
            ' converted to strings for the Text call.
            TextRow = (XL + WDAA) / 2
            LVR = (YL + WDCC) / 2
            Call PictureBoxInstance.Text(TextLine, TextRow, LVR)
        Next I
        If SelectedBlockID > 0 And ISubRect = False Then
            Call GetULCBRC(SelectedBlockID, XLLCC, YLLCC, XW, YW, XL, YL, WDAA, WDCC)
            PictureBoxInstance.penColor = System.Drawing.Color.Blue
            Call PictureBoxInstance.Rectangle(XL, YL, WDAA, WDCC)
        End If
        ' The corner values are taken from the centre of entry 0, plus or minus half its size in
        ' each axis.
        XCC = XYcen(0, 1) - XYdim(0, 1) / 2
        YCC = XYcen(0, 2) + XYdim(0, 2) / 2
        CLLX = XYcen(0, 1) + XYdim(0, 1) / 2
        CLLY = XYcen(0, 2) - XYdim(0, 2) / 2
        PictureBoxInstance.penColor = System.Drawing.Color.Black
        PictureBoxInstance.lineWidth = 2
        PictureBoxInstance.Style = DashStyle.Dash
        Call PictureBoxInstance.Rectangle(XCC, YCC, CLLX, CLLY)

        If NBoundaryBlocks > 0 Then

            PictureBoxInstance.penColor = System.Drawing.Color.DarkRed
            PictureBoxInstance.lineWidth = 3
            For I = 1 To NUsersColumn
                XLL = ColumnsXY(I, 1)
                YL = ColumnsXY(I, 2)
                ' The last vertex wraps back to vertex 1 to close the polygon; with 4 vertices the
                ' edges are 1-2, 2-3, 3-4 and 4-1.
                XRNG = I + 1
                If I = NUsersColumn Then XRNG = 1
                XLR = ColumnsXY(XRNG, 1)
                YLR = ColumnsXY(XRNG, 2)
                PictureBoxInstance.Line(XLL, YL, XLR, YLR)
            Next I

        End If

    End Sub

#End Region ' OptimalDrawFrame

#Region "OptimalDisplayTextValues"

    ''' <summary>
    ''' Writes the cost, area and aspect ratio to the text boxes, then recomputes the layout bounds.
    ''' </summary>
    Private Sub OptimalDisplayTextValues()
        textOptimizedCost.Text = Str(SNAPN(RALBEVOOBJ(RalbeVoFunction), 0.0001))
        textEnclosingArea.Text = Str(SNAPN(RALBEVOArea, 0.0001))
        ' The ratio shown here is the value held before the recomputation below. The new ratio is
        ' stored but not displayed by this method.
        textEnclosingAR.Text = Str(SNAPN(RALBEVOAsp, 0.0001))
        Dim XLLC As Single, Xm As Single, Ym As Single, XNew As Single, YNew As Single
        Call AreaP(XLLC, Xm, Ym, XNew, YNew)
        Call XYCenLLURDat(0, Xm, Ym, XNew, YNew)
        RALBEVOLayoutBoundaryXLength = XNew - Xm
        RALBEVOLayoutBoundaryYWidth = YNew - Ym
        ' The ratio is width over length. A zero length gives Infinity or NaN in Single arithmetic
        ' and raises no exception.
        RALBEVOAsp = RALBEVOLayoutBoundaryYWidth / RALBEVOLayoutBoundaryXLength
        textEnclosingLength.Text = Str(SNAPN(RALBEVOLayoutBoundaryXLength, 0.0001))
        textEnclosingWidth.Text = Str(SNAPN(RALBEVOLayoutBoundaryYWidth, 0.0001))
    End Sub

#End Region

#Region "StartProject"

    ''' <summary>
    ''' Resets the form state for a freshly loaded or new project: flags, labels, title,
    ''' anchored-module count and both grids. The grid rows are then rebuilt elsewhere.
    ''' </summary>
    Public Sub StartProject()

        Dim I As Short, J As Short

        ReturnFromDataChange = False
        IBUS = 0
        LoopSeedFlag = 0
        NoDraw = True

        SnapIncrement = 1.0#
        VIPModulePreferences.comboSameSize.Enabled = False
        VIPModulePreferences.comboSameSize.Text = ""
        UserClick = True

        ' A count of zero or less is forced to exactly 0.
        If Nblocks > 0 Then 'NEW PROJECT NO DELETES
            IBUS = 0
        Else
            Nblocks = 0
        End If

        If FileInVIP = "" Then
            LabelProjectFileName.Text = "New Project. Data file not saved."
            LabelProjectFileDate.Text = "File date: None"
        Else
            LabelProjectFileName.Text = "Project File: " & FileInVIP
            ' FileDateTime raises an exception if the named file does not exist.
            LabelProjectFileDate.Text = "File Date: " & FileDateTime(FileInVIP)
        End If

        If Title <> Nothing Then

            TextTitle.ForeColor = Color.Black
            TextTitle.Text = Title

        Else

            ' The grey placeholder text is paired with NoTitle so that it is not taken as a real
            ' title.
            TextTitle.ForeColor = Color.Gray
            TextTitle.Text = "Type in a title to identify the project."
            NoTitle = True

        End If

        NumberOfAnchoredModules = 0
        ' Counts as anchored every module whose column 17 value is above 0, which covers both the
        ' "Not Placed" and placed states.
        For J = 1 To Nblocks
            I = BlocksDat(J, 17)
            If I > 0 Then NumberOfAnchoredModules = NumberOfAnchoredModules + 1
        Next J

        labelToolTipPictureBox.Text = "No modules exist. Click 'Create Module' button."
        ComboBoxSeed.SelectedIndex = RalbeVoOrder

        toolTipMain.SetToolTip(ButtonCreate, "Create new (Module:" & Str(Nblocks + 1) & ")")
        LabelStatusBar.ForeColor = Color.Black

        ClearDataGrid()

        If Nblocks > 0 Then
            labelToolTipPictureBox.Text = "Total Modules: " & Str(Nblocks)

        End If

        ClearSoftModuleDisplay()

    End Sub 'StartProject

#End Region ' StartProject

#Region "TablesLoad"

    ''' <summary>
    ''' Builds the column layout of both tables and binds the grids to their default views. Because
    ''' a column name may appear only once in a DataTable, this must run only once.
    ''' </summary>
    Private Sub TableModulesLoad()

        Dim iColumn As Int32

        TableModules.Columns.Add("ID", GetType(Int32)) '' TableModules.Columns(0)
        TableModules.Columns.Add("Type", GetType(String))   ''TableModules.Columns(1)
        TableModules.Columns.Add("Moblity", GetType(String))  ''TableModules.Columns(2)
        TableModules.Columns.Add("Orientation", GetType(String)) ''TableModules.Columns(3)
        TableModules.Columns.Add("Area", GetType(String)) '' 4
        TableModules.Columns.Add("Length", GetType(String)) '' 5
        TableModules.Columns.Add("Width", GetType(String)) '' 6
        TableModules.Columns.Add("X-LLC", GetType(String)) ''TableModules.Columns(7)
        TableModules.Columns.Add("Y-LLC", GetType(String)) ''TableModules.Columns(8)
        TableModules.Columns.Add("AR-LB", GetType(String))
        TableModules.Columns.Add("AR-UB", GetType(String))
        TableModules.Columns.Add("AR-Set", GetType(String))

        ' Column 12 has a blank header and is sized to 5 pixels below, so it works as a narrow
        ' spacer.
        TableModules.Columns.Add(" ", GetType(String))  ''TableModules.Columns(12)

        ' The grid is bound to the view, so cell values written later go into TableModules.
        DataGridView1.DataSource = TableModules.DefaultView

        For iColumn = 0 To 12
            DataGridView1.Columns(iColumn).SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridView1.Columns(iColumn).Width = 60
        Next
        DataGridView1.Columns(0).Width = 35
        DataGridView1.Columns(1).Width = 43
        DataGridView1.Columns(3).Width = 65
        DataGridView1.Columns(4).Width = 60
        DataGridView1.Columns(12).Width = 5

        TableMatrix.Columns.Add("From", GetType(Int32))
        TableMatrix.Columns.Add("To", GetType(Int32))
        TableMatrix.Columns.Add("Flow", GetType(Single))
        TableMatrix.Columns.Add("Unit Cost", GetType(Single))
        TableMatrix.Columns.Add("Cost of Flow", GetType(Single))

        DataGridView2.DataSource = TableMatrix.DefaultView

        DataGridView2.Columns(0).Width = 35
        DataGridView2.Columns(1).Width = 35
        DataGridView2.Columns(2).Width = 80
        DataGridView2.Columns(3).Width = 80
        DataGridView2.Columns(4).Width = 90

        For iColumn = 0 To 4
            DataGridView2.Columns(iColumn).SortMode = DataGridViewColumnSortMode.NotSortable
        Next

    End Sub

#End Region ' Tables Load

#Region "ModulesGridUpdate"

    ''' <summary>
    ''' Nblocks is raised first, so the new module occupies index Nblocks. BUSDefaults(6) then
    ''' selects how it is filled.
    ''' </summary>
    Public Sub CreateModule()
        Dim K As Int16
        Dim j As Int16
        Nblocks = Nblocks + 1
        ' Mode 3 copies columns 0 to 17 from the module numbered in BUSDefaults(11).
        If BUSDefaults(6) = 3 Then
            j = BUSDefaults(11)
            For K = 0 To 17
                BlocksDat(Nblocks, K) = BlocksDat(j, K)
            Next K
            ' A copied column 17 value of 2 becomes 1, so the copy shows as "Not Placed" instead
            ' of taking the source's position.
            If BlocksDat(Nblocks, 17) = 2 Then BlocksDat(Nblocks, 17) = 1
        End If

        If BUSDefaults(6) = 1 Then
            BlocksDat(Nblocks, 3) = BUSDefaults(1)
            BlocksDat(Nblocks, 4) = BUSDefaults(2)
            ' Area is length times width, and the ratio is width over length; for 10 by 5 this
            ' gives 50 and 0.5.
            BlocksDat(Nblocks, 9) = BlocksDat(Nblocks, 4) * BlocksDat(Nblocks, 3)
            BlocksDat(Nblocks, 10) = BlocksDat(Nblocks, 4) / BlocksDat(Nblocks, 3)
            BlocksDat(Nblocks, 11) = BlocksDat(Nblocks, 10)
            If BUSDefaults(7) = 2 Then BlocksDat(Nblocks, 17) = 1 Else BlocksDat(Nblocks, 17) = 0
            If BUSDefaults(8) = 2 Then BlocksDat(Nblocks, 13) = 1 Else BlocksDat(Nblocks, 13) = 0
            BlocksDat(Nblocks, 16) = 0
        End If

        ' Mode 2 takes the area and both ratio bounds directly from the defaults and marks the
        ' module with column 16 = 1 (shown as Soft).
        If BUSDefaults(6) = 2 Then
            BlocksDat(Nblocks, 9) = BUSDefaults(3)
            BlocksDat(Nblocks, 10) = BUSDefaults(4)
            BlocksDat(Nblocks, 11) = BUSDefaults(5)
            If BUSDefaults(9) = 1 Then BlocksDat(Nblocks, 12) = 0 Else BlocksDat(Nblocks, 12) = BUSDefaults(10)
            BlocksDat(Nblocks, 13) = 0
            BlocksDat(Nblocks, 16) = 1
            BlocksDat(Nblocks, 17) = 0
        End If

        Call XYCenDIM1(Nblocks)
        ModuleHasBeenModified = True
    End Sub

    ''' <summary>
    ''' Adds one row to each table for the module just created, so it must follow CreateModule.
    ''' </summary>
    Public Sub CreateModulesGridRow()
        Dim j As Int32
        j = Nblocks - 1
        r(j) = TableModules.NewRow
        TableModules.Rows.Add(r(j))
        r2(j) = TableMatrix.NewRow
        TableMatrix.Rows.Add(r2(j))
        ' Selects the new last row, but only when there is more than one module.
        If Nblocks > 1 Then Me.DataGridView1.Rows(Nblocks - 1).Selected = True
        ProjectStatusReset()
    End Sub

    ''' <summary>
    ''' Any change to the modules invalidates the saved plot. The prompt to optimize appears only if
    ''' a valid plot existed before.
    ''' </summary>
    Private Sub ProjectStatusReset()
        ProjectSaved = False
        If PlotFileOK Then LabelToolTipDataGrid.Text = "Optimization has not been done. Save project file and then click optimize."
        PlotFileOK = False
        Call PlotFileINVALID()
        LabelStatusBar.Text = "Optimal layout plot not avialable."
    End Sub

    ''' <summary>
    ''' Adds one row per module to both tables and points the flow grid at module 1.
    ''' </summary>
    Public Sub CreateModulesGridRows()
        Dim i As Int32
        idCurrentModuleMainForm = 1
        For i = 0 To Nblocks - 1
            r(i) = TableModules.NewRow
            TableModules.Rows.Add(r(i))
            r2(i) = TableMatrix.NewRow
            TableMatrix.Rows.Add(r2(i))
        Next
    End Sub

    ''' <summary>
    ''' Copies the size and lower-left corner of module IRow+1 into grid row IRow. It does nothing
    ''' unless a valid plot exists.
    ''' </summary>
    Public Sub LoadDataGridRowXYCENDIM(ByVal IRow As Int32)
        Dim c As DataGridViewCell
        Dim Xlow, Ylow, XHYH, YHYH As Single
        ReturnFromDataChange = True
        ' The flag is cleared on this early exit too, so it never stays True.
        If PlotFileOK = False Then ReturnFromDataChange = False : Exit Sub
        c = DataGridView1.Item(5, IRow)
        c.Value = XYdim(IRow + 1, 1)
        c = DataGridView1.Item(6, IRow)
        c.Value = XYdim(IRow + 1, 2)
        Call LLURXYCenDim(IRow + 1, Xlow, XHYH, Ylow, YHYH)

        c = DataGridView1.Item(7, IRow)
        c.Value = Math.Round(Xlow, 3)

        c = DataGridView1.Item(8, IRow)
        ' The Y-LLC column takes the second value returned by LLURXYCenDim.
        c.Value = Math.Round(XHYH, 3)

        ReturnFromDataChange = False
    End Sub

    ''' <summary>
    ''' Fills every cell of grid row IRow from module IRow+1. For column 16 = 0 (Hard) it also
    ''' recomputes the derived values in BlocksDat, and it ends by refreshing the flow grid.
    ''' </summary>
    Public Sub LoadDataGridRow(ByVal IRow As Int32)
        Dim c As DataGridViewCell
        Dim j As Int32
        ReturnFromDataChange = True

        c = DataGridView1.Item(0, IRow) ''1
        c.Value = IRow + 1

        c = DataGridView1.Item(1, IRow) ''2
        If BlocksDat(IRow + 1, 16) = 0 Then c.Value = "Hard" Else c.Value = "Soft"

        c = DataGridView1.Item(2, IRow) '' 3
        If BlocksDat(IRow + 1, 17) = 0 Then c.Value = "Movable" Else c.Value = "Anchored"

        c = DataGridView1.Item(3, IRow)  '' 4
        If BlocksDat(IRow + 1, 13) = 0 Then
            If BlocksDat(IRow + 1, 16) > 0 Then c.Value = "N/A" Else c.Value = "Fixed"
        Else
            c.Value = "Variable"
        End If

        c = DataGridView1.Item(4, IRow) '' 5
        ' For a Hard module the area is recalculated from columns 3 and 4 before display; 8 by 4
        ' gives 32.
        If BlocksDat(IRow + 1, 16) = 0 Then BlocksDat(IRow + 1, 9) = BlocksDat(IRow + 1, 3) * BlocksDat(IRow + 1, 4)
        c.Value = BlocksDat(IRow + 1, 9)

        c = DataGridView1.Item(5, IRow) '' 6
        If BlocksDat(IRow + 1, 16) = 0 Then c.Value = BlocksDat(IRow + 1, 3) Else c.Value = "N/A"

        c = DataGridView1.Item(6, IRow) '' 7
        If BlocksDat(IRow + 1, 16) = 0 Then c.Value = BlocksDat(IRow + 1, 4) Else c.Value = "N/A"


        c = DataGridView1.Item(7, IRow) '' 8
        j = BlocksDat(IRow + 1, 17)
        If BlocksDat(IRow + 1, 17) = 0 Then c.Value = "N/A"
        If BlocksDat(IRow + 1, 17) = 1 Then c.Value = "Not Placed"
        ' Coordinates are shown only for column 17 values above 1. A value of 0 shows "N/A" and a
        ' value of 1 shows "Not Placed".
        If BlocksDat(IRow + 1, 17) > 1 Then c.Value = BlocksDat(IRow + 1, 1)

        c = DataGridView1.Item(8, IRow) '' 9
        If BlocksDat(IRow + 1, 17) = 0 Then c.Value = "N/A"
        If BlocksDat(IRow + 1, 17) = 1 Then c.Value = "Not Placed"
        If BlocksDat(IRow + 1, 17) > 1 Then c.Value = BlocksDat(IRow + 1, 2)
        If BlocksDat(IRow + 1, 16) = 0 Then
            ' For a Hard module both ratio columns are set to width over length (4/8 = 0.5), and
            ' column 12 is zeroed below.
            BlocksDat(IRow + 1, 10) = BlocksDat(IRow + 1, 4) / BlocksDat(IRow + 1, 3)
            BlocksDat(IRow + 1, 11) = BlocksDat(IRow + 1, 10)
        End If
        c = DataGridView1.Item(9, IRow) '' 10
        c.Value = BlocksDat(IRow + 1, 10)
        c = DataGridView1.Item(10, IRow)  '' 11
        c.Value = BlocksDat(IRow + 1, 11)
        If BlocksDat(IRow + 1, 16) = 0 Then BlocksDat(IRow + 1, 12) = 0
        c = DataGridView1.Item(11, IRow)  '' 12
        c.Value = BlocksDat(IRow + 1, 12)
        LoadFlowMatrixColumn()

        ReturnFromDataChange = False

    End Sub

    ''' <summary>
    ''' Row J-1 of the flow grid shows the flow, unit cost and cost from the current module to
    ''' module J. This relies on the matrix table having one row per module.
    ''' </summary>
    Public Sub LoadFlowMatrixColumn()
        Dim c As DataGridViewCell, J As Int32
        ' With no modules the method exits before touching the flag or the grid.
        If Nblocks = 0 Then Exit Sub
        ReturnFromDataChange = True
        LabelNoDataToDisplay.Visible = False
        labelToolTipPictureBox.Text = "Number of Modules = " & Str(Nblocks)
        For J = 1 To Nblocks

            c = DataGridView2.Item(0, J - 1)
            c.Value = idCurrentModuleMainForm

            c = DataGridView2.Item(1, J - 1)
            c.Value = J

            c = DataGridView2.Item(2, J - 1)
            c.Value = MatrixFlow(idCurrentModuleMainForm, J)

            c = DataGridView2.Item(3, J - 1)
            c.Value = MatrixUnit(idCurrentModuleMainForm, J)

            c = DataGridView2.Item(4, J - 1)
            c.Value = MatrixCost(idCurrentModuleMainForm, J)

        Next J
        ReturnFromDataChange = False
    End Sub

    ''' <summary>
    ''' Empties both tables through their views. StartProject calls it before the rows are rebuilt.
    ''' </summary>
    Public Sub ClearDataGrid()
        Dim I As Short
        ' Rows are removed from last to first so the remaining indices stay valid. They are
        ' deleted from the views the grids are bound to, which the grids then follow.
        For I = DataGridView1.RowCount - 1 To 0 Step -1
            TableModules.DefaultView.Delete(I)
        Next I
        For I = DataGridView2.RowCount - 1 To 0 Step -1
            TableMatrix.DefaultView.Delete(I)
        Next I
    End Sub

#End Region ' Module Grid Updates

End Class
