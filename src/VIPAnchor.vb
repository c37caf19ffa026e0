' Lets the user place and resize anchored modules, those whose BlocksDat column 17 is above zero,
' by dragging them on a picture box or typing into a grid. Load copies columns 1 to 4 and 17 of
' BlocksDat into BlocksDatTmp and BlocksDat17, and all editing works on these copies. Pointer and
' button handlers write new values into a module's grid row, and Place reads that row back into
' BlocksDatTmp and redraws. OK writes the copies back to BlocksDat and the main form's grid, then
' clears Canceled so the Disposed handler runs TagContinuousScattered and a redraw. Cancel writes
' nothing back.
Option Strict Off
Option Explicit On 

Public Class VIPAnchor

    ''' <summary>
    ''' XMouse1/YMouse1 hold the press point in drawing coordinates, X2/Y2 the pointer position at
    ''' the previous drag step, and XMouse0/YMouse0 the running lower-left corner of the module
    ''' being dragged.
    ''' </summary>
    Dim XMouse1, YMouse1, X2, Y2, XMouse0, YMouse0, xMd, yMd As Single
    ''' <summary>
    ''' PMouseDown is true only from a press on a module until mouse up, so MouseMove drags only in
    ''' that span. FormLoading keeps handlers from acting while Load is still building the form.
    ''' </summary>
    Dim PMouseDown, FormLoading As Boolean
    ''' <summary>
    ''' Slots 1 to 4 hold x, y, length and width of the selected module as saved at the last press
    ''' in the picture box, and Undo restores them.
    ''' </summary>
    Dim temp(5) As Single
    ''' <summary>
    ''' idSelectedAnchoredModule is the block index that is outlined and edited. idClickedModule is
    ''' the result of the last hit test, 0 when the press missed every placed module.
    ''' </summary>
    Dim idSelectedAnchoredModule, idClickedModule, ActionMode As Integer
    ''' <summary>
    ''' Maps a block index to its grid row. Entries for blocks without a row keep their default of
    ''' 0.
    ''' </summary>
    Dim IRowForIBLK(501) As Integer
    Dim drawAnchor As WelsalioDrawLine
    ''' <summary>
    ''' Working copy of BlocksDat column 17. 0 means not anchored, 1 anchored but not yet placed,
    ''' and 2 or more placed. Only values of 2 or more are drawn, hit-tested or checked for overlap.
    ''' </summary>
    Dim BlocksDat17() As Single
    ''' <summary>
    ''' Starts True so that closing by any path other than OK leaves BlocksDat as it was.
    ''' </summary>
    Dim Canceled As Boolean = True

    Private TableAnchor As System.Data.DataTable = New System.Data.DataTable()
    ''' <summary>
    ''' One DataRow per grid row, indexed like the grid, so at most 501 anchored modules fit.
    ''' </summary>
    Private RowsAnchor(500) As DataRow
    ''' <summary>
    ''' CurRow and CurCol are the last clicked grid cell. -1 means none, which is also what header
    ''' clicks report.
    ''' </summary>
    Private CurCol As Integer = -1
    Private CurRow As Integer = -1

    ''' <summary>
    ''' Disposing here raises Disposed, where Canceled decides whether the edits are applied.
    ''' </summary>
    Private Sub VIPAnchor_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' The order matters. The table and its columns must exist before rows are added. BlocksDatTmp
    ''' must be filled before CreateAnchoredModulesGridRow reads it. drawAnchor must exist before
    ''' DrawZoomAllView draws.
    ''' </summary>
    Private Sub VIPAnchor_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Sized by Nblocks so block indices 1 to Nblocks can be used directly. Index 0 is never
        ' filled.
        ReDim BlocksDat17(Nblocks)
        Canceled = True
        FormLoading = True
        checkSnapOn.Checked = True
        pictureAnchor.Cursor = Cursors.SizeAll
        PictureBox1.Image = My.Resources.BannerAnchorForFormAnchor
        DataGridViewAnchor.AllowUserToOrderColumns = False
        ' Setting the text runs textGridSize_TextChanged. It stores SnapIncrement, but FormLoading
        ' stops it before it reaches drawAnchor, which is not created yet.
        textGridSize.Text = Str(SnapIncrement)
        TableAnchorLoad()

        ' Only lower-left x and y, length and width (columns 1 to 4) and the anchor flag are
        ' copied. These are all the values this form edits.
        For I = 1 To Nblocks

            BlocksDatTmp(I, 1) = BlocksDat(I, 1)
            BlocksDatTmp(I, 2) = BlocksDat(I, 2)
            BlocksDatTmp(I, 3) = BlocksDat(I, 3)
            BlocksDatTmp(I, 4) = BlocksDat(I, 4)
            BlocksDat17(I) = BlocksDat(I, 17)
        Next I

        FormLoading = True
        ' The selection starts on the module current in the main form.
        idSelectedAnchoredModule = idCurrentModuleMainForm
        CreateAnchoredModulesGridRow()
        ' A module that is not anchored has no row: the first anchored module, in row 0, is taken.
        If BlocksDat17(idSelectedAnchoredModule) = 0 Then idSelectedAnchoredModule = Val(RowsAnchor(0).Item(0))
        'arrange the screen
        'initialize labels
        drawAnchor = New WelsalioDrawLine(pictureAnchor)
        labelGrid.Visible = False
        drawAnchor.gridSpacing = SnapIncrement
        DrawZoomAllView() 'so boundary is set right away
        FormLoading = False
    End Sub
    ''' <summary>
    ''' ID is typed Integer, and the other columns are strings so they can hold "Not Placed" and
    ''' whatever the user types. Place turns them back into numbers with Val. Column 6 is a narrow
    ''' blank spacer.
    ''' </summary>
    Private Sub TableAnchorLoad()


        TableAnchor.Columns.Add("ID", GetType(Integer))
        TableAnchor.Columns.Add("Length", GetType(String))
        TableAnchor.Columns.Add("Width", GetType(String))
        TableAnchor.Columns.Add("X-LLC", GetType(String))
        TableAnchor.Columns.Add("Y-LLC", GetType(String))

        TableAnchor.Columns.Add("FAM", GetType(String))
        TableAnchor.Columns.Add(" ", GetType(String))

        ' Binding to DefaultView creates the grid columns, so the widths below can only be set
        ' after this line. Committed cell edits reach the DataRows that Place reads.
        DataGridViewAnchor.DataSource = TableAnchor.DefaultView

        'This sub should appear first time when the grid appears. No Code/Macro is provided for onLoad event for the grid

        DataGridViewAnchor.Columns(0).Width = 30
        DataGridViewAnchor.Columns(1).Width = 50
        DataGridViewAnchor.Columns(2).Width = 50
        DataGridViewAnchor.Columns(3).Width = 62
        DataGridViewAnchor.Columns(4).Width = 62
        DataGridViewAnchor.Columns(5).Width = 35
        DataGridViewAnchor.Columns(6).Width = 5

    End Sub
    ''' <summary>
    ''' Adds one row per anchored block in block order and records its row. Example: if column 17 is
    ''' 0, 2, 1, 0 for blocks 1 to 4, block 2 gets row 0 and block 3 gets row 1.
    ''' </summary>
    Public Sub CreateAnchoredModulesGridRow()
        Dim K As Integer
        Dim I As Integer
        Dim IRow As Integer = -1
        ' This reads BlocksDat itself, which matches BlocksDat17 only as long as the form has not
        ' changed a flag.
        For I = 1 To Nblocks
            K = BlocksDat(I, 17)
            If K > 0 Then
                'IRowForIBLK is row Number in datagridview for ibblock I
                IRow = IRow + 1
                IRowForIBLK(I) = IRow
                RowsAnchor(IRow) = TableAnchor.NewRow()
                TableAnchor.Rows.Add(RowsAnchor(IRow))
                LoadDataGridAnchorRow(IRow, K, I)
            End If
        Next I

        ' IRow is still -1 when no block is anchored, and then nothing is selected.
        If IRow >= 0 Then

            DataGridViewAnchor.Rows(0).Selected = True
        End If

    End Sub
    ''' <summary>
    ''' Fills one grid row from BlocksDatTmp. KAnchored of 1 shows "Not Placed" for the corner. When
    ''' Place later reads that text, Val returns 0, so such a module lands at 0, 0.
    ''' </summary>
    Public Sub LoadDataGridAnchorRow(ByVal IRow As Integer, ByVal KAnchored As Integer, ByVal IBlk As Integer)

        With DataGridViewAnchor.Item(0, IRow) : .Value = IBlk : End With
        'synchronize length and width according to rotation

        With DataGridViewAnchor.Item(1, IRow) : .Value = BlocksDatTmp(IBlk, 3) : End With
        With DataGridViewAnchor.Item(2, IRow) : .Value = BlocksDatTmp(IBlk, 4) : End With

        With DataGridViewAnchor.Item(3, IRow)
            If KAnchored > 1 Then .Value = BlocksDatTmp(IBlk, 1)
            If KAnchored = 1 Then .Value = "Not Placed"
        End With

        With DataGridViewAnchor.Item(4, IRow)
            If KAnchored > 1 Then .Value = BlocksDatTmp(IBlk, 2)
            If KAnchored = 1 Then .Value = "Not Placed"
        End With

        With DataGridViewAnchor.Item(5, IRow)
            ' A FAM cell shows "Yes" for any positive ForbiddenAreaModules entry and "No" for
            ' zero.
            If ForbiddenAreaModules(IBlk) = 0 Then .Value = "No"
            If ForbiddenAreaModules(IBlk) > 0 Then .Value = "Yes"
        End With

    End Sub

    ''' <summary>
    ''' A click selects the module whose ID is in the clicked row. A click on the FAM column flips
    ''' the cell between "Yes" and "No" in code while typing into it is blocked. Any other column
    ''' returns to keystroke editing.
    ''' </summary>
    Private Sub DataGridViewAnchor_CellMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DataGridViewAnchor.CellMouseClick
        CurRow = e.RowIndex
        CurCol = e.ColumnIndex

        If CurRow < 0 Or CurCol < 0 Then Exit Sub
        idSelectedAnchoredModule = Val(RowsAnchor(CurRow).Item(0))

        If CurCol = 5 Then

            DataGridViewAnchor.EditMode = DataGridViewEditMode.EditProgrammatically

            With DataGridViewAnchor.Item(5, CurRow)

                ' The test reads the DataRow, so any text other than exactly "No" is switched to
                ' "No".
                If RowsAnchor(CurRow).Item(5) = "No" Then
                    .Value = "Yes"
                Else : .Value = "No"
                End If

            End With


        Else
            DataGridViewAnchor.EditMode = DataGridViewEditMode.EditOnKeystroke

        End If

        ' Redraws so the blue outline moves to the newly selected module.
        DrawAnchoredLayoutView()
    End Sub

    ''' <summary>
    ''' A press makes the ID and FAM columns read-only. It redraws only for a placed module, because
    ''' an unplaced one has no rectangle to outline.
    ''' </summary>
    Private Sub DataGridViewAnchor_CellMouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DataGridViewAnchor.CellMouseDown
        CurRow = e.RowIndex
        CurCol = e.ColumnIndex

        If CurRow < 0 Or CurCol < 0 Then Exit Sub

        idSelectedAnchoredModule = Val(RowsAnchor(CurRow).Item(0))

        If CurCol = 5 Or CurCol = 0 Then
            DataGridViewAnchor.EditMode = DataGridViewEditMode.EditProgrammatically

        Else
            DataGridViewAnchor.EditMode = DataGridViewEditMode.EditOnKeystroke
        End If

        If BlocksDat17(idSelectedAnchoredModule) < 2 Then Exit Sub

        DrawAnchoredLayoutView()
    End Sub

    ''' <summary>
    ''' Header cells (RowIndex -1) get the column descriptions. Data cells then overwrite these with
    ''' editing hints. The FAM banner set here is replaced again by pictureAnchor_MouseMove.
    ''' </summary>
    Private Sub DataGridViewAnchor_CellMouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DataGridViewAnchor.CellMouseMove

        If e.ColumnIndex = 0 Then LabelDatagridviewTips.Text = "Module ID of Anchored modules"
        If e.ColumnIndex = 1 Then LabelDatagridviewTips.Text = "Module Length (dimension along x-axis)"
        If e.ColumnIndex = 2 Then LabelDatagridviewTips.Text = "Module Width (dimension along y-axis)"""
        If e.ColumnIndex = 3 Then LabelDatagridviewTips.Text = "X-coordinate of lower left corner of placed module."
        If e.ColumnIndex = 4 Then LabelDatagridviewTips.Text = "Y-coordinate of lower left corner of placed module."
        If e.ColumnIndex = 5 Then
            LabelDatagridviewTips.Text = "FAM (Forbidded Area Module) has no flow associated with it."
            PictureBox1.Image = My.Resources.BannerFAMForFormAnchor
        End If

        If e.RowIndex >= 0 Then
            If e.ColumnIndex = 0 Then LabelDatagridviewTips.Text = "Module ID in this column cannot be modified."
            If e.ColumnIndex = 1 Then LabelDatagridviewTips.Text = "Click and type in a new value to modify the length."
            If e.ColumnIndex = 2 Then LabelDatagridviewTips.Text = "Click and type in a new value to modify the width."
            If e.ColumnIndex = 3 Then LabelDatagridviewTips.Text = "Click and type in a new value to modify X-LLC."
            If e.ColumnIndex = 4 Then LabelDatagridviewTips.Text = "Click and type in a new value to modify Y-LLC."
            If e.ColumnIndex = 5 Then LabelDatagridviewTips.Text = "Click to toggle between FAM and normal module"
        End If
    End Sub
    Private Sub DataGridViewAnchor_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridViewAnchor.CellValueChanged
        If FormLoading Then Exit Sub
        If CurCol = 5 Then
        End If
    End Sub
    ''' <summary>
    ''' Reads the selected module's grid row into BlocksDatTmp. Example: a row of "12.5", "3", "4",
    ''' "2" in Length, Width, X-LLC and Y-LLC gives x 4, y 2, length 12.5 and width 3.
    ''' </summary>
    Private Sub Place()
        I = IRowForIBLK(idSelectedAnchoredModule)
        BlocksDatTmp(idSelectedAnchoredModule, 1) = Val(RowsAnchor(I).Item(3))
        BlocksDatTmp(idSelectedAnchoredModule, 2) = Val(RowsAnchor(I).Item(4))
        BlocksDatTmp(idSelectedAnchoredModule, 3) = Val(RowsAnchor(I).Item(1))
        BlocksDatTmp(idSelectedAnchoredModule, 4) = Val(RowsAnchor(I).Item(2))

        ' Placing a not-yet-placed module promotes it to placed, so it is drawn, can be hit and is
        ' included in overlap checks from now on.
        If BlocksDat17(idSelectedAnchoredModule) = 1 Then BlocksDat17(idSelectedAnchoredModule) = 2

        ' Redraws within the current Boundary limits, so the zoom is kept.
        DrawAnchoredLayout()
        buttonUndo.Enabled = True
    End Sub

    Private Sub VIPAnchor_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        ' Only the OK path clears Canceled, so Cancel and closing the window skip this.
        If Not Canceled Then
            TagContinuousScattered()
            DrawAnchoredLayout()
        End If
    End Sub

    ''' <summary>
    ''' Returns the first placed module, in block order, whose rectangle contains the point after
    ''' each side is moved out by PercentRegionAround percent of XYdim. Edges count as inside. With
    ''' overlapping modules, the lower index wins.
    ''' </summary>
    Private Sub GetBUSPlacedID(ByVal XP As Single, ByVal YP As Single, ByRef ID As Integer, ByVal PercentRegionAround As Single)
        Dim xLL, xUR, yLL, yUR, Percent, dx, dy As Single

        ID = 0   'search in region PercentRegionAround of the module

        For I = 1 To Nblocks

            If BlocksDat17(I) >= 2 Then

                xLL = BlocksDatTmp(I, 1)
                xUR = xLL + BlocksDatTmp(I, 3)
                yLL = BlocksDatTmp(I, 2)
                yUR = yLL + BlocksDatTmp(I, 4)
                ' A negative percent shrinks the box instead. With -1 and XYdim(I,1) of 10, dx is
                ' -0.1, so a module spanning x 10 to 20 is hit only for x from 10.1 to 19.9.
                Percent = PercentRegionAround / 100
                dx = Percent * XYdim(I, 1)
                dy = Percent * XYdim(I, 2)

                If XP <= xUR + dx And XP >= xLL - dx Then 'compare dimensions to selection
                    If YP <= yUR + dy And YP >= yLL - dy Then
                        ID = I  'Which modules are at point XP, YP
                        Exit Sub
                    End If
                End If
            End If
        Next I
    End Sub

    ''' <summary>
    ''' A press on a placed module selects it and starts a drag. A press elsewhere moves the
    ''' selected module's lower-left corner to the press point at once.
    ''' </summary>
    Private Sub pictureAnchor_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pictureAnchor.MouseDown
        If Nblocks = 0 Then Exit Sub
        If FormLoading Then Exit Sub
        PMouseDown = True
        XMouse1 = drawAnchor.XCoord(e.X)
        YMouse1 = drawAnchor.YCoord(e.Y)
        X2 = XMouse1
        Y2 = YMouse1
        GetBUSPlacedID(XMouse1, YMouse1, idClickedModule, -1)

        If idClickedModule > 0 Then
            CurRow = IRowForIBLK(idClickedModule)
            DataGridViewAnchor.Rows.Item(CurRow).Selected = True
            idSelectedAnchoredModule = idClickedModule
            pictureAnchor.Cursor = Cursors.SizeAll
            LabelPictureBoxTips.Text = "Drag the selected module to the desired position of its lower left corner."

            ' The values are saved before Place, so Undo returns to the state before this press.
            temp(1) = BlocksDatTmp(idSelectedAnchoredModule, 1)  'save coordinates before modification
            temp(2) = BlocksDatTmp(idSelectedAnchoredModule, 2)
            temp(3) = BlocksDatTmp(idSelectedAnchoredModule, 3)
            temp(4) = BlocksDatTmp(idSelectedAnchoredModule, 4)

            xMd = BlocksDatTmp(idSelectedAnchoredModule, 3)
            yMd = BlocksDatTmp(idSelectedAnchoredModule, 4)
            ' The drag starts from the module's own corner, not from the press point, so the
            ' module keeps its offset from the pointer.
            XMouse0 = BlocksDatTmp(idSelectedAnchoredModule, 1)
            YMouse0 = BlocksDatTmp(idSelectedAnchoredModule, 2)

            ' The row is unchanged here, so Place only redraws, and that moves the blue outline to
            ' the clicked module.
            Place()


        Else
            ' Miss case: the grid row of the selected module takes the press point as its new
            ' corner, and Place then reads it from there.
            temp(1) = BlocksDatTmp(idSelectedAnchoredModule, 1)  'save coordinates before modification
            temp(2) = BlocksDatTmp(idSelectedAnchoredModule, 2)
            temp(3) = BlocksDatTmp(idSelectedAnchoredModule, 3)
            temp(4) = BlocksDatTmp(idSelectedAnchoredModule, 4)

            If checkSnapOn.Checked Then
                With DataGridViewAnchor.Item(3, IRowForIBLK(idSelectedAnchoredModule)) : .Value = Str(SNAP(X2)) : End With
                With DataGridViewAnchor.Item(4, IRowForIBLK(idSelectedAnchoredModule)) : .Value = Str(SNAP(Y2)) : End With
            Else
                With DataGridViewAnchor.Item(3, IRowForIBLK(idSelectedAnchoredModule)) : .Value = Str(X2) : End With
                With DataGridViewAnchor.Item(4, IRowForIBLK(idSelectedAnchoredModule)) : .Value = Str(Y2) : End With
            End If


            Place()
            ' Clearing the flag here means later moves do not drag. idClickedModule is 0 anyway,
            ' so MouseMove stops early.
            PMouseDown = False
            LabelPictureBoxTips.Text = "Module " & idSelectedAnchoredModule & " has been placed."

        End If

    End Sub

    ''' <summary>
    ''' Always updates the coordinate label, using SNAP when snap is on and otherwise rounding to 3
    ''' decimals. While a drag is active, it shifts the module by the pointer movement since the
    ''' previous event.
    ''' </summary>
    Private Sub pictureAnchor_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pictureAnchor.MouseMove
        Dim xNow, yNow, Xsnp, Ysnp, dx, dy As Single

        If FormLoading Then Exit Sub

        PictureBox1.Image = My.Resources.BannerAnchorForFormAnchor
        LabelDatagridviewTips.Text = "Anchored modules input and display table"

        labelGrid.Visible = True

        xNow = drawAnchor.XCoord(e.X)
        yNow = drawAnchor.YCoord(e.Y)

        If checkSnapOn.Checked Then
            Xsnp = SNAP(xNow)
            Ysnp = SNAP(yNow)
        Else
            Xsnp = Math.Round(xNow, 3)
            Ysnp = Math.Round(yNow, 3)

        End If

        labelGrid.Text = Str(Xsnp) & ", " & Str(Ysnp)

        If Not PMouseDown Then LabelPictureBoxTips.Text = "Click inside a module and drag or click to place the selected module at the mouse pointer position"
        ' After a missed press there is no module to drag, so only the cross cursor is set.
        If idClickedModule = 0 Then
            pictureAnchor.Cursor = Cursors.Cross
            Exit Sub
        End If
        If Not PMouseDown Then Exit Sub

        pictureAnchor.Cursor = Cursors.SizeAll

        ' Example: X2 is 5 and the pointer reaches 5.6, so dx is 0.6 and a corner at 10 moves to
        ' 10.6.
        dx = xNow - X2    'distance between current mouse position and the last position (X2, Y2)
        dy = yNow - Y2

        XMouse0 = XMouse0 + dx 'distance between current mouse position and the module xLL position
        YMouse0 = YMouse0 + dy

        ' XMouse0 keeps the unsnapped running sum, and only the value written to the grid is
        ' snapped. Rounding at one step is therefore not carried into the next.
        If checkSnapOn.Checked Then
            With DataGridViewAnchor.Item(3, IRowForIBLK(idClickedModule)) : .Value = Str(SNAP(XMouse0)) : End With
            With DataGridViewAnchor.Item(4, IRowForIBLK(idClickedModule)) : .Value = Str(SNAP(YMouse0)) : End With
        Else
            With DataGridViewAnchor.Item(3, IRowForIBLK(idClickedModule)) : .Value = Str(XMouse0) : End With
            With DataGridViewAnchor.Item(4, IRowForIBLK(idClickedModule)) : .Value = Str(YMouse0) : End With
        End If


        Place()

        ' X2 and Y2 advance only after Place, so the next delta is measured from this event.
        X2 = xNow
        Y2 = yNow

    End Sub

    ''' <summary>
    ''' Ends any drag. The hint repeats the last coordinate shown in labelGrid.
    ''' </summary>
    Private Sub pictureAnchor_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pictureAnchor.MouseUp
        PMouseDown = False
        pictureAnchor.Cursor = Cursors.Cross
        LabelPictureBoxTips.Text = "Click to place the selected module at the mouse pointer position: (" & labelGrid.Text & ")"


    End Sub

    ''' <summary>
    ''' CalculateBoundaryMinMax must run first to set the limits. The next call can only widen them.
    ''' </summary>
    Private Sub DrawZoomAllView()
        VIPBoundary.CalculateBoundaryMinMax()
        IncludeAnchoredModulesInBoundaryMinMax()
        DrawAnchoredLayout()
    End Sub
    ''' <summary>
    ''' Widens the Boundary limits to cover every anchored module, including ones flagged as not
    ''' placed. Example: limits of x 0 to 100 and a module at x 95 with length 10 give an XMax of
    ''' 105.
    ''' </summary>
    Private Sub IncludeAnchoredModulesInBoundaryMinMax()

        Dim K As Integer
        Dim I As Integer

        For I = 1 To Nblocks
            K = BlocksDat(I, 17)

            If K > 0 Then
                If BoundaryXMin > BlocksDatTmp(I, 1) Then BoundaryXMin = BlocksDatTmp(I, 1)
                If BoundaryYMin > BlocksDatTmp(I, 2) Then BoundaryYMin = BlocksDatTmp(I, 2)
                If BoundaryXMax < BlocksDatTmp(I, 1) + BlocksDatTmp(I, 3) Then BoundaryXMax = BlocksDatTmp(I, 1) + BlocksDatTmp(I, 3)
                If BoundaryYMax < BlocksDatTmp(I, 2) + BlocksDatTmp(I, 4) Then BoundaryYMax = BlocksDatTmp(I, 2) + BlocksDatTmp(I, 4)
            End If

        Next I
    End Sub

    ''' <summary>
    ''' Pushes the Boundary limits into the drawer, draws the grid and then the layout, and
    ''' invalidates the picture box so the new image is shown.
    ''' </summary>
    Private Sub DrawAnchoredLayout()
        drawAnchor.xMin = BoundaryXMin
        drawAnchor.xMax = BoundaryXMax
        drawAnchor.yMin = BoundaryYMin
        drawAnchor.yMax = BoundaryYMax
        drawAnchor.SetMinMaxForPictureBox()
        drawAnchor.penColor = Color.RosyBrown
        drawAnchor.DrawGrid()
        drawAnchor.penColor = Color.Black
        drawAnchor.fillColor = Brushes.LightPink
        DrawAnchoredLayoutView()
        pictureAnchor.Invalidate() 'redraws picture box content
    End Sub
    ''' <summary>
    ''' Unlike DrawAnchoredLayout, this keeps the drawer's current limits.
    ''' </summary>
    Private Sub Redraw()
        'used for grid change and anchored module has been resized
        drawAnchor.penColor = Color.RosyBrown
        drawAnchor.DrawGrid()
        drawAnchor.penColor = Color.Black
        drawAnchor.fillColor = Brushes.CornflowerBlue
        DrawAnchoredLayoutView()
        pictureAnchor.Invalidate() 'redraws picture box content


    End Sub
    Private Sub textGridSize_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles textGridSize.MouseMove
        LabelTipZoom.Text = "You may specify grid/snap size as decimal fraction e.g. 0.1"
    End Sub
    ''' <summary>
    ''' SnapIncrement is stored even while loading. Text of "-2" is replaced with "1", which runs
    ''' this handler again and stores 1. Text of "0" stays shown while SnapIncrement becomes 1.
    ''' </summary>
    Private Sub textGridSize_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles textGridSize.TextChanged

        SnapIncrement = Val(textGridSize.Text)

        If FormLoading Then Exit Sub

        If Not ValidateNumeric(textGridSize.Text) Or SnapIncrement < 0 Then textGridSize.Text = 1
        If SnapIncrement = 0 Then SnapIncrement = 1


        drawAnchor.gridSpacing = SnapIncrement
        DrawAnchoredLayout()
    End Sub

    ''' <summary>
    ''' Draws the user boundary as lines through ColumnsXY points 1 to NUsersColumn. The closing
    ''' edge from the last point back to the first is drawn only when BoundaryClosedStatus is set.
    ''' Modules are drawn after it, on top.
    ''' </summary>
    Private Sub DrawAnchoredLayoutView()
        Dim xNow, yNow As Single
        drawAnchor.penColor = Color.Black

        For I = 1 To NUsersColumn
            xNow = ColumnsXY(I, 1)
            yNow = ColumnsXY(I, 2)
            drawAnchor.lineWidth = 2
            If I > 1 Then drawAnchor.Line(ColumnsXY(I - 1, 1), ColumnsXY(I - 1, 2), xNow, yNow)
        Next I

        If BoundaryClosedStatus Then drawAnchor.Line(ColumnsXY(NUsersColumn, 1), ColumnsXY(NUsersColumn, 2), ColumnsXY(1, 1), ColumnsXY(1, 2))

        DrawFixedBlocks()
    End Sub
    ''' <summary>
    ''' Draws each placed module in red with RectangleFN, then in black with RectangleN, and writes
    ''' its block number at the centre.
    ''' </summary>
    Private Sub DrawFixedBlocks()
        Dim M As String
        Dim xLL, xUR, yLL, yUR As Single
        drawAnchor.lineWidth = 1
        For I = 1 To Nblocks
            If BlocksDat17(I) >= 2 Then
                xLL = BlocksDatTmp(I, 1)
                yLL = BlocksDatTmp(I, 2)
                xUR = xLL + BlocksDatTmp(I, 3)
                yUR = yLL + BlocksDatTmp(I, 4)

                drawAnchor.penColor = Color.Red
                drawAnchor.RectangleFN(xLL, yLL, BlocksDatTmp(I, 3), BlocksDatTmp(I, 4))
                drawAnchor.penColor = Color.Black
                drawAnchor.RectangleN(xLL, yLL, BlocksDatTmp(I, 3), BlocksDatTmp(I, 4))

                M = I
                drawAnchor.Text(M, (xLL + xUR) / 2, (yLL + yUR) / 2)
            End If
        Next
        ' The selected module's blue outline is drawn after the loop, so no later module covers
        ' it.
        I = idSelectedAnchoredModule
        If BlocksDat17(I) >= 2 Then
            xLL = BlocksDatTmp(I, 1)
            yLL = BlocksDatTmp(I, 2)
            xUR = xLL + BlocksDatTmp(I, 3)
            yUR = yLL + BlocksDatTmp(I, 4)
            drawAnchor.lineWidth = 2
            drawAnchor.penColor = Color.Blue
            drawAnchor.RectangleN(xLL, yLL, BlocksDatTmp(I, 3), BlocksDatTmp(I, 4))
        End If
    End Sub

    ''' <summary>
    ''' Only the first overlapping pair found is reported. Answering No keeps the form open, and Yes
    ''' accepts the overlaps.
    ''' </summary>
    Private Sub buttonExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles buttonOK.Click

        Dim I1, I2 As Integer
        GetOverlappingModules(I1, I2)
        If I1 > 0 And I2 > 0 Then

            Dim Msg, Title, Response As String
            Title = "Overlapped Modules"   ' Define title.
            ' Display message.

            Msg = "Modules " & I1 & " and " & I2 & " overlap." & vbLf & "VIP-RALBEVO 10 allows overlapping anchored modules for creating any desired shape for Forbidden areas." & vbLf & _
                  vbLf & " If you don't want overlaps, click 'No' and then rempove overlaps." & vbLf & " If you want overlaps, click 'Yes'."   ' Define message.

            Response = MsgBox(Msg, MsgBoxStyle.YesNo, Title) ' Display message.
            PMouseDown = False
            If Response = vbNo Then
                ' Evaluate response.

                Exit Sub   ' Action for "No" checked.
            End If
        End If
        ' Cleared before Close so the Disposed handler applies the edits.
        Canceled = False
        For I = 1 To Nblocks
            ' Copies back only anchored modules. Column 17 goes back too, so modules promoted to
            ' placed stay placed.
            If BlocksDat17(I) > 0 Then
                BlocksDat(I, 1) = BlocksDatTmp(I, 1)
                BlocksDat(I, 2) = BlocksDatTmp(I, 2)
                BlocksDat(I, 3) = BlocksDatTmp(I, 3)
                BlocksDat(I, 4) = BlocksDatTmp(I, 4)
                BlocksDat(I, 17) = BlocksDat17(I)
                ' The flag is raised only around the four writes to the main grid.
                ComingFromOtherForm = True
                ' Main grid rows are zero-based while blocks start at 1, hence I - 1. Columns 7
                ' and 8 take the corner, and 5 and 6 the length and width.
                VIPMainForm.DataGridView1.Item(7, I - 1).Value = BlocksDatTmp(I, 1)
                VIPMainForm.DataGridView1.Item(8, I - 1).Value = BlocksDatTmp(I, 2)
                VIPMainForm.DataGridView1.Item(5, I - 1).Value = BlocksDatTmp(I, 3)
                VIPMainForm.DataGridView1.Item(6, I - 1).Value = BlocksDatTmp(I, 4)
                ComingFromOtherForm = False
            End If
        Next I
        Me.Close()

    End Sub


    ''' <summary>
    ''' Only one step is stored: temp is filled only on a press in the picture box, and the button
    ''' is disabled after use.
    ''' </summary>
    Private Sub buttonUndo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles buttonUndo.Click

        If BlocksDat17(idSelectedAnchoredModule) < 2 Then Exit Sub

        For I = 1 To 4
            BlocksDatTmp(idSelectedAnchoredModule, I) = temp(I)
        Next I
        ' The grid row is the source for Place, so it gets the restored values too.
        With DataGridViewAnchor.Item(3, IRowForIBLK(idSelectedAnchoredModule)) : .Value = Str(temp(1)) : End With
        With DataGridViewAnchor.Item(4, IRowForIBLK(idSelectedAnchoredModule)) : .Value = Str(temp(2)) : End With
        With DataGridViewAnchor.Item(1, IRowForIBLK(idSelectedAnchoredModule)) : .Value = Str(temp(3)) : End With
        With DataGridViewAnchor.Item(2, IRowForIBLK(idSelectedAnchoredModule)) : .Value = Str(temp(4)) : End With
        DrawAnchoredLayout()
        buttonUndo.Enabled = False
    End Sub

    ''' <summary>
    ''' Checks every pair of placed modules, each pair once with J &gt; I. It returns the first pair
    ''' whose overlap Xo and Yo from FindOverlapNew are both strictly positive, or 0 and 0 when
    ''' there is none. With one block, the outer loop does not run.
    ''' </summary>
    Private Sub GetOverlappingModules(ByRef I1 As Integer, ByRef I2 As Integer)
        Dim Xo, Yo As Single
        Dim x1L, x1U, y1L, y1U As Single
        Dim x2L, x2U, y2L, y2U As Single
        Dim I, J As Integer
        I1 = 0
        I2 = 0
        For I = 1 To Nblocks - 1
            For J = I + 1 To Nblocks

                If BlocksDat17(J) >= 2 And BlocksDat17(I) >= 2 Then

                    x1L = BlocksDatTmp(J, 1)
                    y1L = BlocksDatTmp(J, 2)
                    ' The U variables receive length and width from columns 3 and 4.
                    x1U = BlocksDatTmp(J, 3)
                    y1U = BlocksDatTmp(J, 4)
                    x2L = BlocksDatTmp(I, 1)
                    y2L = BlocksDatTmp(I, 2)
                    x2U = BlocksDatTmp(I, 3)
                    y2U = BlocksDatTmp(I, 4)
                    FindOverlapNew(x1L, y1L, x1U, y1U, x2L, y2L, x2U, y2U, Xo, Yo)
                    If Xo > 0 And Yo > 0 Then
                        I1 = J
                        I2 = I
                        Exit Sub
                    End If
                End If
            Next J
        Next I

    End Sub

    Private Sub ButtonCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonCancel.Click

        ' Closing with Canceled set makes the Disposed handler skip writing anything back.
        Canceled = True

        Me.Close()
    End Sub

    ''' <summary>
    ''' Centres the view on the selected module and keeps 70 percent of the current half-span, plus
    ''' half the module size. Example: limits of x 0 to 100 give XL 50. A module at x 40 with length
    ''' 20 then gives a new range of -5 to 85.
    ''' </summary>
    Private Sub ButtonZoomInAnchor_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonZoomInAnchor.Click
        Dim XL, YL As Single
        XL = (BoundaryXMax - BoundaryXMin) / 2 ' block default size in x in inches
        YL = (BoundaryYMax - BoundaryYMin) / 2 ' block default size in y in inches
        Dim x0, y0 As Single    'default center
        Dim xn, yn As Single    'current center
        Dim Percent As Single

        Percent = 0.3

        x0 = BlocksDatTmp(idSelectedAnchoredModule, 1)
        y0 = BlocksDatTmp(idSelectedAnchoredModule, 2)
        xn = BlocksDatTmp(idSelectedAnchoredModule, 3) / 2
        yn = BlocksDatTmp(idSelectedAnchoredModule, 4) / 2

        If XL <= 0 Or YL <= 0 Then Exit Sub
        BoundaryXMax = x0 + xn + XL - Percent * XL
        BoundaryXMin = x0 - xn - XL + Percent * XL
        BoundaryYMax = y0 + yn + YL - Percent * YL
        BoundaryYMin = y0 - yn - YL + Percent * YL


        If SnapIncrement = 0 Then SnapIncrement = 1


        DrawAnchoredLayout()
    End Sub

    ''' <summary>
    ''' Centres on the selected module's lower-left corner and makes each half-span 1.2 times the
    ''' whole current span. Example: limits of x 0 to 100 with a corner at 40 give a new range of
    ''' -80 to 160.
    ''' </summary>
    Private Sub ButtonZoomOutAnchor_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonZoomOutAnchor.Click
        Dim XL, YL As Single
        XL = (BoundaryXMax - BoundaryXMin)  'default length
        YL = (BoundaryYMax - BoundaryYMin)  'default width
        Dim x0, y0 As Single    'default center
        Dim Percent As Single

        Percent = 1.2

        x0 = BlocksDatTmp(idSelectedAnchoredModule, 1)
        y0 = BlocksDatTmp(idSelectedAnchoredModule, 2)

        ' A zero or inverted span would give an empty view, so the zoom is skipped.
        If XL <= 0 Or YL <= 0 Then Exit Sub
        BoundaryXMax = x0 + XL * Percent
        BoundaryXMin = x0 - XL * Percent
        BoundaryYMax = y0 + YL * Percent
        BoundaryYMin = y0 - YL * Percent

        If SnapIncrement = 0 Then SnapIncrement = 1


        DrawAnchoredLayout()
    End Sub

    Private Sub ButtonZoomAllAnchor_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonZoomAllAnchor.Click

        DrawZoomAllView()

    End Sub

    Private Sub ButtonZoomOutAnchor_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonZoomOutAnchor.MouseMove
        LabelTipZoom.Text = "Zoom out around the selected module."
    End Sub

    Private Sub ButtonZoomInAnchor_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonZoomInAnchor.MouseMove
        LabelTipZoom.Text = "Zoom in around the selected module."
    End Sub

    Private Sub ButtonZoomAllAnchor_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonZoomAllAnchor.MouseMove
        LabelTipZoom.Text = "View all the modules and layout boundary area."
    End Sub

    Private Sub groupGrid_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles groupGrid.Enter

    End Sub

    Private Sub groupGrid_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles groupGrid.MouseMove
        LabelTipZoom.Text = "With snap ""On"" a module, when moved, snaps to grid."
    End Sub

    Private Sub checkSnapOn_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles checkSnapOn.MouseMove
        LabelTipZoom.Text = "With snap ""On"" a module, when moved, snaps to grid."
    End Sub

    Private Sub VIPAnchor_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseMove
        LabelDatagridviewTips.Text = "Anchored modules input and display table"
    End Sub

    ''' <summary>
    ''' Checks the typed row before Place reads it. Columns 1 and 2 must be numeric and at least
    ''' 0.001, and the two corner columns must be numeric. The first failure shows a message and
    ''' leaves the module unchanged.
    ''' </summary>
    Private Sub ButtonPlaceSelected_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPlaceSelected.Click

        I = IRowForIBLK(idSelectedAnchoredModule)
        If Not ValidateNumeric(RowsAnchor(I).Item(1)) Or Val(RowsAnchor(I).Item(1)) < 0.001 Then
            MsgBox("Put a positive numeric value for width of module " & Str(RowsAnchor(I).Item(0)))
            Exit Sub
        End If
        If Not ValidateNumeric(RowsAnchor(I).Item(2)) Or Val(RowsAnchor(I).Item(2)) < 0.001 Then
            MsgBox("Put a positive numeric value for length of module " & Str(RowsAnchor(I).Item(0)))
            Exit Sub
        End If
        If Not ValidateNumeric(RowsAnchor(I).Item(3)) Then
            MsgBox("Put a numeric value for X-LLC of module " & Str(RowsAnchor(I).Item(0)))
            Exit Sub
        End If
        If Not ValidateNumeric(RowsAnchor(I).Item(4)) Then
            MsgBox("Put a numeric value for Y-LLC of module " & Str(RowsAnchor(I).Item(0)))
            Exit Sub
        End If

        Place()

    End Sub
End Class
