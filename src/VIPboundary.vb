' Lets the user draw an orthogonal enclosure outline on a snapped grid, either as a rectangle
' (from two clicks or keyboard values) or as a composite outline of clicked corners. When the
' outline is closed, it is split into rectangular regions, and their total area is checked against
' the modules' area. Clicked corners go into the shared ColumnsXY table through ColumnInsert,
' which also keeps ascending lists of distinct X and Y values and a map from grid-line
' intersections to point numbers. CloseBoundary checks that the edges alternate between horizontal
' and vertical, adds points where existing coordinates cross edges, and has ConvertColumnsToBUS
' fill BoundaryBlocksDat with rectangles. Load snapshots the shared counts and tables so Cancel
' can put them back.
Option Strict Off
Option Explicit On
Public Class VIPBoundary

    ''' <summary>
    ''' Set True by a mouse-down on the drawing area and back to False on mouse-up.
    ''' </summary>
    Dim PColumnMouseDown As Boolean
    Dim PColumnZoomInClicked As Boolean

    Dim Canceled As Boolean = True

    Dim ColorRect, drawcolor As Long

    Dim ColumnDrawSize As Single

    Dim XPrevious, YPrevious As Single
    Dim XminP, XmaxP, YminP, YmaxP As Single
    Dim ZoomOutMarginP, XYMarginP As Single
    ''' <summary>
    ''' Number of distinct X values held in ColumnsXSorted and distinct Y values held in
    ''' ColumnsYSorted; grid-line indices run from 1 to these counts.
    ''' </summary>
    Dim NColumnLinesVertical, NColumnLinesHorizontal As Integer
    ''' <summary>
    ''' Distinct point X values in ascending order from index 1; a point's grid-column index is its
    ''' position here, so inserting a smaller value shifts the indices of larger ones.
    ''' </summary>
    Dim ColumnsXSorted(50) As Single
    Dim ColumnsYSorted(50) As Single
    Dim GridXYBlockwise(50, 4, 1) As Single
    ''' <summary>
    ''' Indexed by grid column, grid row and two 0/1 flags; the second pass of ConvertColumnsToBUS
    ''' tries a corner search only where the matching entry is positive.
    ''' </summary>
    Dim BeamsConnection(50, 50, 1, 1) As Integer
    ''' <summary>
    ''' Per point number, the grid-row and grid-column index of that point, refreshed after every
    ''' insert or delete.
    ''' </summary>
    Dim ColumnsIY(50) As Single
    Dim ColumnsIX(50) As Single
    ''' <summary>
    ''' Point number found at each grid intersection, 0 where there is none; ConvertColumnsToBUS
    ''' marks empty region corners -1 and turns them back to 0 before it returns.
    ''' </summary>
    Dim ColumnIDByGridLoc(50, 50) As Integer
    ''' <summary>
    ''' Points collected by CreateAdditionalPoints before insertion, with X in column 0 and Y in
    ''' column 1.
    ''' </summary>
    Dim ColumnsAdditional(50 * 50, 1) As Single
    Dim ColumnsDeleted(50) As Integer
    Dim LineDirection(50) As Integer
    Dim LineStartPoint As Integer
    ''' <summary>
    ''' Receives the existing point number when ColumnInsert finds the coordinates already present.
    ''' </summary>
    Dim iCol As Integer

    Dim dummy As Boolean
    ''' <summary>
    ''' Stays True through Load so that setting the combo selection there does not trigger the
    ''' handler that wipes all points.
    ''' </summary>
    Dim FormLoading As Boolean = True
    Dim drawBoundary As WelsalioDrawLine
    ''' <summary>
    ''' Copies of the shared counts and tables taken at the end of Load, written back only by
    ''' ButtonCancel_Click.
    ''' </summary>
    Dim NColumnsExistingTmp, NUsersColumnTmp As Integer
    Dim ColumnsXYTmp(50, 2) As Single
    Dim BoundaryClosedStatusTmp As Boolean
    Dim BoundaryBlocksDatTmp(50, 4) As Single
    Dim NBoundaryBlocksTmp, NVBoundaryTmp As Integer

    Private Sub VIPBoundary_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

        FormLoading = True

        Canceled = True
        ' All drawing and every pixel-to-world conversion on pictureBoundary go through this
        ' object.
        drawBoundary = New WelsalioDrawLine(pictureBoundary)

        XYCenDim()
        ' A saved outline comes back into the grid lines and map of this new form.
        ReloadBoundaryData()

        ' Items are added only while the list is empty, so entries already present are not
        ' doubled.
        If ComboBox1.Items.Count = 0 Then
            ComboBox1.Items.Add("Simple Rectangular Boundary")
            ComboBox1.Items.Add("Composite Orthogonal Boundary")
        End If
        ' A closed outline with more than four points can only be composite. Anything else is
        ' shown as a rectangle, with the keyboard fields filled from the width and height of the
        ' last stored region and the lower-left corner of the first region. For example, a single
        ' region at (0,0) of size 20 by 10 gives 20, 10, 0 and 0.
        If NColumnsExisting > 4 And BoundaryClosedStatus = True Then
            ComboBox1.SelectedIndex = 1
        Else
            ComboBox1.SelectedIndex = 0
            textRectangleWidth.Text = Str(BoundaryBlocksDat(NBoundaryBlocks, 3))
            textRectangleHeight.Text = Str(BoundaryBlocksDat(NBoundaryBlocks, 4))
            TextBoxXLLC.Text = Str(BoundaryBlocksDat(1, 1))
            TextBoxYLLC.Text = Str(BoundaryBlocksDat(1, 2))
        End If

        ' The snapshot is taken after ReloadBoundaryData, so Cancel returns to the reloaded state
        ' rather than to anything edited on this form.
        PColumnMouseDown = False
        FormLoading = False
        NColumnsExistingTmp = NColumnsExisting
        NVBoundaryTmp = NVBoundary
        NBoundaryBlocksTmp = NBoundaryBlocks

        NUsersColumnTmp = NUsersColumn
        BoundaryClosedStatusTmp = BoundaryClosedStatus
        ' Copies entries 1 to NColumnsExisting in all three columns: T, X and Y.
        For I = 1 To NColumnsExisting
            ColumnsXYTmp(I, 0) = ColumnsXY(I, 0)
            ColumnsXYTmp(I, 1) = ColumnsXY(I, 1)
            ColumnsXYTmp(I, 2) = ColumnsXY(I, 2)
        Next

        For I = 1 To NBoundaryBlocks
            BoundaryBlocksDatTmp(I, 0) = BoundaryBlocksDat(I, 0)
            BoundaryBlocksDatTmp(I, 1) = BoundaryBlocksDat(I, 1)
            BoundaryBlocksDatTmp(I, 2) = BoundaryBlocksDat(I, 2)
            BoundaryBlocksDatTmp(I, 3) = BoundaryBlocksDat(I, 3)
            BoundaryBlocksDatTmp(I, 4) = BoundaryBlocksDat(I, 4)
        Next


        ' DisplayLabels writes the grid-size text after FormLoading is cleared, so the grid-size
        ' TextChanged handler runs and reads SnapIncrement back from the box.
        DisplayLabels()
        DisplayBoundaryTypeInputGroupOfButtons()
        DrawZoomAllView()

    End Sub

    Private Sub VIPBoundary_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        Me.Dispose()
    End Sub

    '*************************************************************************************
    Private Sub DisplayLabels()

        ' Sums width times height (BlocksDat columns 3 and 4) over every module. For example,
        ' modules of 4 by 5 and 3 by 2 give 26. buttonOK_Click compares this total with
        ' AreaEnclosure.
        AreaAllModules = 0.0
        LabelTip.Text = "Boundary constraint degardes the quality of optimal layout. It must be applied only where it is absolutely necessary."

        For I = 1 To Nblocks
            AreaAllModules = AreaAllModules + BlocksDat(I, 3) * BlocksDat(I, 4)
        Next

        ToolStripLabelTotalModuleArea.Text = Str(Math.Round(AreaAllModules, 3))

        ' The enclosure area is the sum of the region rectangles; with no regions, the label says
        ' it is not available.
        If NBoundaryBlocks > 0 Then
            AreaEnclosure = 0.0
            For I = 1 To NBoundaryBlocks
                AreaEnclosure = AreaEnclosure + BoundaryBlocksDat(I, 3) * BoundaryBlocksDat(I, 4)
            Next
            ToolStripLabelBoundaryArea.Text = Str(Math.Round(AreaEnclosure, 3))
        Else
            ToolStripLabelBoundaryArea.Text = "Not available"
        End If

        ToolStripTextBoxGridSize.Text = Str(SnapIncrement)

    End Sub

    Private Sub DisplayBoundaryTypeInputGroupOfButtons()

        ' Index 1 is the composite mode: the keyboard rectangle group is disabled and region
        ' display is enabled. Index 0 reverses both. In both modes the Apply button starts
        ' disabled until a text-box handler enables it.
        If ComboBox1.SelectedIndex = 1 Then
            groupSimpleRectangle.Enabled = False
            buttonShowRegions.Enabled = True
            ButtonApplyKeyBoardInput.Enabled = False


            'This info is permanent for this mode
            Label6.ForeColor = Color.BlueViolet
            Label6.Text = "Composite Orthogonal Boundary:" & vbLf & vbLf & _
            "1) Move mouse pointer to the graphics input area." & vbLf & vbLf & _
            "2) Click to specify corner points of the required composite boundary." & vbLf & vbLf & _
            "3) Click Erase button on the control strip under the graphics input area to undo an action." & vbLf & vbLf & _
            "4) Close the shape by joining the last point to the first point by clicking the first point." & vbLf & vbLf & _
            "5) For specifying boundary of simple rectangular shape, choose ""Simple Rectangular Boundary""."
        Else
            groupSimpleRectangle.Enabled = True
            buttonShowRegions.Enabled = False
            ButtonApplyKeyBoardInput.Enabled = False


            'This info is permanent for this mode
            Label6.ForeColor = Color.Blue
            Label6.Text = "Simple Rectangular Boundary:" & _
            vbLf & vbLf & "1) Move mouse pointer to the graphics input area." & _
            vbLf & vbLf & "2) Click to specify two diagonally opposite points of the required rectangular boundary." & _
            vbLf & vbLf & "3) Alternatively, specify lower left corner and the dimensions of the rectangle through keyboard input." & _
            vbLf & vbLf & "4) For specifying non-rectangular boundary, choose 'Composite Orthogonal Boundary' input mode." & _
            vbLf & vbLf & "5) Click Erase button on the control strip under the graphics input area to undo an action."
        End If

    End Sub

    '*************************************************************************************
    Private Sub ReloadBoundaryData()
        Dim IColN As Integer
        Dim IColN1 As Integer
        Dim I As Integer

        ' Empties the point count and re-inserts every stored point through ColumnInsert, which
        ' rebuilds the sorted grid lines and the grid map for this form. Writing back into
        ' ColumnsXY is sound because each point lands at an index no higher than the one it was
        ' read from.
        IColN = NColumnsExisting
        NColumnsExisting = 0
        For I = 1 To IColN
            ColumnInsert(ColumnsXY(I, 1), ColumnsXY(I, 2), 1.0, iCol, dummy)
            LineDirection(I) = 0

            ' The last point pairs with the first, so the closing edge also gets a direction.
            IColN1 = I + 1
            If I = IColN Then IColN1 = 1

            ' Y values within 0.001 of each other make the edge horizontal (1); otherwise it is
            ' taken as vertical (2). For example, (0,0) to (10,0) gives 1.
            If Math.Abs(ColumnsXY(I, 2) - ColumnsXY(IColN1, 2)) < 0.001 Then
                LineDirection(I) = 1
            Else
                LineDirection(I) = 2
            End If

        Next

    End Sub
    Private Sub pictureBoundary_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs) Handles pictureBoundary.MouseMove


        ' The hint depends on the input mode and on whether the outline is already closed.
        If ComboBox1.SelectedIndex = 1 Then
            If BoundaryClosedStatus Then
                LabelTip.Text = "Delete the previous pointto undo the last action."
            Else
                LabelTip.Text = "To close the boundary, click the first point. It will join the last point drawn to the first point. The lines must be orthogonal."
            End If
        Else
            If BoundaryClosedStatus Then
                LabelTip.Text = "To modify the boundary rectangle, delete the previous point and then re-specify it. Alternatively, use the keyboard input panel on the right."
            Else
                LabelTip.Text = "Click to specify the coordinates of two points at diagonally opposite corners of the rectangle."
            End If
        End If
        pictureBoundary.Cursor = Cursors.Cross

        ' The pointer is converted to world coordinates and snapped to SnapIncrement. Because the
        ' snapped values are stored in Integers, the bracketed figures in the status label are
        ' whole numbers, while the first pair shows the raw position rounded to three decimals.
        Dim ixi, iyj As Integer
        ixi = drawBoundary.SNAP(drawBoundary.XCoord(e.X), SnapIncrement)
        iyj = drawBoundary.SNAP(drawBoundary.YCoord(e.Y), SnapIncrement)
        ToolStripLabelXY.Text = Math.Round(drawBoundary.XCoord(e.X), 3) & "," & Math.Round(drawBoundary.YCoord(e.Y), 3) & "(" & Str(ixi) & ", " & Str(iyj) & ")"

    End Sub


    Private Sub pictureBoundary_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles pictureBoundary.MouseDown

        Dim dummy As Boolean
        Dim dx, dy, X, Y, XPrev, YPrev, XFix, YFix As Single
        Dim XPrevPrev, YPrevPrev As Single

        PColumnMouseDown = True

        ' No point can be added to a closed outline; the user has to delete a point first, which
        ' reopens it.
        If BoundaryClosedStatus = True Then Exit Sub

        ' Rectangle mode: the first click stores one corner, and the second click builds the other
        ' three corners and closes the outline at once.
        If ComboBox1.SelectedIndex = 0 Then

            X = drawBoundary.SNAP(drawBoundary.XCoord(e.X), SnapIncrement)
            Y = drawBoundary.SNAP(drawBoundary.YCoord(e.Y), SnapIncrement)

            If NUsersColumn = 0 Then
                ColumnInsert(X, Y, 1.0, iCol, dummy)
                NUsersColumn = NColumnsExisting
                DrawBoundaryLayout()
            ElseIf NUsersColumn = 1 Then
                'Revert back to first column as the second column could have been located odd relative to first column
                XPrev = ColumnsXY(NUsersColumn, 1)
                ' The lower-left corner of the rectangle takes the smaller X and the smaller Y of
                ' the two clicks, for the keyboard fields.
                YPrev = ColumnsXY(NUsersColumn, 2)
                If X < XPrev Then
                    XFix = X
                Else
                    XFix = XPrev
                End If

                If Y < YPrev Then
                    YFix = Y
                Else
                    YFix = YPrev
                End If

                ' A zero width or height would give no rectangle, so the click is rejected before
                ' any point is added.
                dx = Math.Abs(XPrev - X)
                dy = Math.Abs(YPrev - Y)

                If dx = 0.0 Then
                    MsgBox("Invalid input: The point makes a vertical line with the previous point." & vbLf & "The two " & _
                           " points must make a rectangle." & vbLf & "Choose 'Composite Orthogonal Boundary' if you wish composite boundary.")
                    Exit Sub
                ElseIf dy = 0.0 Then
                    MsgBox("Invalid input: The point makes a horizontal line with the previous point." & vbLf & "The two " & _
                           " points must make a rectangle." & vbLf & "Choose 'Composite Orthogonal Boundary' if you wish composite boundary.")
                    Exit Sub
                Else
                    ' Corners are added in the order first click, (XPrev,Y), second click,
                    ' (X,YPrev), so the edges alternate vertical and horizontal as CloseBoundary
                    ' requires. For example, clicks at (0,0) and (20,10) give (0,0), (0,10),
                    ' (20,10), (20,0), with width 20, height 10 and lower-left (0,0).
                    ColumnInsert(XPrev, Y, 1.0, iCol, dummy)
                    ColumnInsert(X, Y, 1.0, iCol, dummy)
                    ColumnInsert(X, YPrev, 1.0, iCol, dummy)
                    textRectangleWidth.Text = Str(dx)
                    textRectangleHeight.Text = Str(dy)
                    TextBoxXLLC.Text = Str(XFix)
                    TextBoxYLLC.Text = Str(YFix)
                    ' All four corners count as user points. Once CloseBoundary succeeds, later
                    ' clicks stop at the closed check above.
                    NUsersColumn = NColumnsExisting
                    CloseBoundary()
                    DrawBoundaryLayout()
                End If
            Else
            End If

        Else
            'Composite orthogonal boundary
            If NUsersColumn > 25 Then
                ' Further clicks are refused once the user point count is above 25.
                MsgBox("Unable to create any more boundary points." & vbLf & "There is a limit of 25 boundary points.")
                Exit Sub
            End If

            X = drawBoundary.SNAP(drawBoundary.XCoord(e.X), SnapIncrement)
            Y = drawBoundary.SNAP(drawBoundary.YCoord(e.Y), SnapIncrement)

            ' Clicking the snapped position of the first point asks CloseBoundary to close the
            ' outline instead of adding a point.
            If X = ColumnsXY(1, 1) And Y = ColumnsXY(1, 2) Then
                CloseBoundary()
                Exit Sub
            End If

            If NUsersColumn > 0 Then

                'Revert to the previous coordinates if euclidian distance is less
                dx = Math.Abs(ColumnsXY(NUsersColumn, 1) - X)
                dy = Math.Abs(ColumnsXY(NUsersColumn, 2) - Y)
                ' The new point keeps only the larger of its two moves from the last point, which
                ' makes the new edge orthogonal. For example, last point (10,10) and click
                ' (13,25): dx 3 is at most dy 15, so X becomes 10 and the point is (10,25), a
                ' vertical edge. A tie keeps the vertical edge.
                If dx <= dy Then
                    X = ColumnsXY(NUsersColumn, 1)
                Else
                    Y = ColumnsXY(NUsersColumn, 2)
                End If

                ' XPrevPrev and YPrevPrev hold the latest point; XPrev and YPrev hold the one
                ' before it.
                XPrevPrev = ColumnsXY(NUsersColumn, 1)
                YPrevPrev = ColumnsXY(NUsersColumn, 2)
                XPrev = ColumnsXY(NUsersColumn - 1, 1)
                YPrev = ColumnsXY(NUsersColumn - 1, 2)
                'If previous and previous previous and this point appear on vertical/horizontal line, delete previous point
                ' With a single point there is no point before the latest one.
                If NUsersColumn > 1 And ((X = XPrevPrev And X = XPrev) Or (Y = YPrevPrev And Y = YPrev)) Then
                    ' The delete shifts later points down one slot; NUsersColumn is taken again
                    ' from NColumnsExisting after the insert below.
                    ColumnDelete(XPrevPrev, YPrevPrev)
                End If
            End If

            ' If the snapped point already exists, ColumnInsert adds nothing, so the user count
            ' does not change.
            ColumnInsert(X, Y, 1.0, iCol, dummy)
            NUsersColumn = NColumnsExisting
            DrawBoundaryLayout()

        End If


    End Sub

    Private Sub pictureBoundary_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles pictureBoundary.MouseUp
        PColumnMouseDown = False
        ' Every click ends with a fit-to-extents redraw.
        DrawZoomAllView()
    End Sub


    ''' <summary>
    ''' Splits the closed outline into rectangles on the grid formed by the distinct X and Y values.
    ''' The first pass treats each grid point as a possible lower-left corner. The second pass tries
    ''' the points that no region used yet.
    ''' </summary>
    Private Sub ConvertColumnsToBUS()
        Dim Success As Boolean
        Dim I, J As Integer
        Dim IXG, IYG, IXC, IYC, JX, JY, KX, KY As Integer
        Dim IX1, IY1, IX2, IY2, IX3, IY3, IX4, IY4 As Integer
        Dim Col1, Col2, Col3, Col4 As Integer
        Dim WeakCol(1000), NWeakCol, ColConnection(5000) As Integer
        Dim DoNotConnectToWeakColumn, ConnectionForNewBlocks As Boolean
        Dim ColEmptyNN, ColEmptyNE, ColEmptyNEE, ColEmptyNES, ColEmptyNSW, ColEmptyNWW, ColEmptyNS As Integer


        If NColumnsExisting = 0 Then Exit Sub

        'Temporary code to close file opened earlier from another subroutine
        FileClose(11)
        ' WeakCol lists points that fall inside a widened region's lower or left edge; such points
        ' may not start a region of their own.
        I = 1
        Do
            WeakCol(I) = 0
            I = I + 1
        Loop Until I > 100

        ' Regions are rebuilt from scratch each time the outline closes.
        NWeakCol = 0
        NBoundaryBlocks = 0
        NVBoundary = 0
        ' ColConnection counts, per point, how many regions use it as a corner or along an edge.
        ' The second pass only looks at points whose count is still 0.
        For I = 1 To NColumnsExisting
            ColConnection(I) = 0
        Next

        ' Row by row from the lowest Y grid line upward, and left to right within a row.
        For IYG = 1 To NColumnLinesHorizontal
            For IXG = 1 To NColumnLinesVertical

                I = ColumnIDByGridLoc(IXG, IYG)
                If I = 0 Then GoTo SkipToNextStartPoint

                Col1 = 0
                Col2 = 0
                Col3 = 0
                Col4 = 0

                IX1 = 0
                IY1 = 0
                IX2 = 0
                IY2 = 0
                IX3 = 0
                IY3 = 0
                IX4 = 0
                IY4 = 0
                ConnectionForNewBlocks = False

                ' The point found here becomes the lower-left corner, Col1.
                IX1 = ColumnsIX(I)
                IY1 = ColumnsIY(I)
                Col1 = I

                DoNotConnectToWeakColumn = False
                'Column becomes redundant
                For K = 1 To NWeakCol
                    If Col1 = WeakCol(K) Then
                        DoNotConnectToWeakColumn = True
                        Exit For
                    End If
                Next K
                If DoNotConnectToWeakColumn = True Then GoTo SkipToNextStartPoint

                ' Col2 is the nearest point straight above on the same grid column, and Col4 the
                ' nearest point to the right on the same row. Without both, no region starts here.
                For K = IY1 + 1 To NColumnLinesHorizontal
                    Col2 = ColumnIDByGridLoc(IX1, K)
                    If Col2 > 0 Then
                        IX2 = IX1
                        IY2 = K
                        Exit For
                    End If
                Next K

                For K = IX1 + 1 To NColumnLinesVertical
                    Col4 = ColumnIDByGridLoc(K, IY1)
                    If Col4 > 0 Then
                        IX4 = K
                        IY4 = IY1
                        Exit For
                    End If
                Next K
                If IX2 = 0 Then GoTo SkipToNextStartPoint
                If IX4 = 0 Then GoTo SkipToNextStartPoint

                ' Col3 is whatever point sits at the opposite corner, possibly none.
                IX3 = IX4
                IY3 = IY2
                Col3 = ColumnIDByGridLoc(IX3, IY3)

                If (Col3 > 0 And Col1 > 0 And Col2 > 0 And Col4 > 0) Then
                    ConnectionForNewBlocks = True
                ElseIf (Col3 = 0 And Col1 > 0 And Col2 > 0 And Col4 > 0) Then
                    'Check if the connecting column is empty and there are no other columns connected to it.
                    ColEmptyNES = 0
                    ColEmptyNSW = 0
                    ColEmptyNWW = 0
                    ColEmptyNS = 0

                    ' With the upper-right corner missing, the region is widened. The search moves
                    ' right from that column for a column K with points on both the bottom and the
                    ' top row. Failing that, for each K it looks higher for a row L with points at
                    ' (IX1,L) and (K,L). The skipped column and row ranges are recorded. For
                    ' example, with points (0,0), (10,0), (20,0), (0,10) and (20,10) but none at
                    ' (10,10), the region grows to span X 0 to 20.
                    For K = IX3 To NColumnLinesVertical
                        ColEmptyNE = ColumnIDByGridLoc(K, IY3)
                        ColEmptyNEE = ColumnIDByGridLoc(K, IY1)
                        If ColEmptyNE > 0 And ColEmptyNEE > 0 Then
                            ColEmptyNES = IX3
                            ColEmptyNSW = K - 1
                            IX3 = K
                            IX4 = K
                            Col3 = ColEmptyNE
                            Col4 = ColEmptyNEE

                            ConnectionForNewBlocks = True
                            GoTo NextColumn
                        End If

                        For L = IY3 + 1 To NColumnLinesHorizontal
                            ColEmptyNE = ColumnIDByGridLoc(K, L)
                            ColEmptyNN = ColumnIDByGridLoc(IX1, L)
                            If ColEmptyNN > 0 And ColEmptyNE > 0 And ColEmptyNEE > 0 Then
                                ColEmptyNES = IX3
                                ColEmptyNSW = K - 1
                                ColEmptyNWW = IY3
                                ColEmptyNS = L - 1

                                IX2 = IX1
                                IX3 = K
                                IX4 = K
                                IY2 = L
                                IY3 = L
                                IY4 = IY1
                                Col2 = ColEmptyNN
                                Col3 = ColEmptyNE
                                Col4 = ColEmptyNEE
                                ConnectionForNewBlocks = True
                                GoTo NextColumn
                            End If
                        Next L
                    Next K

                End If

                ' Neither a full set of corners nor a widened region was found, so nothing starts
                ' at this point.
                If ConnectionForNewBlocks = False Then GoTo SkipToNextStartPoint

NextColumn:

                ' Points on the bottom row inside the skipped column range become weak, so they do
                ' not start a second, overlapping region. In the example above, (10,0) is added
                ' here.
                If ColEmptyNES > 0 And ColEmptyNSW > 0 And ColEmptyNSW >= ColEmptyNES Then
                    For K = ColEmptyNES To ColEmptyNSW
                        ColEmptyNE = ColumnIDByGridLoc(K, IY1)
                        If ColEmptyNE > 0 Then
                            NWeakCol = NWeakCol + 1
                            WeakCol(NWeakCol) = ColEmptyNE
                        End If
                    Next K
                End If
                ' The same applies to points on the left column inside the skipped row range.
                If ColEmptyNWW > 0 And ColEmptyNS > 0 And ColEmptyNS >= ColEmptyNWW Then
                    For K = ColEmptyNWW To ColEmptyNS
                        ColEmptyNE = ColumnIDByGridLoc(IX1, K)
                        If ColEmptyNE > 0 Then
                            NWeakCol = NWeakCol + 1
                            WeakCol(NWeakCol) = ColEmptyNE
                        End If
                    Next K
                End If

                ' InsertBlock turns the grid indices into coordinates and ignores rectangles
                ' thinner than 0.001.
                InsertBlock(Success, IX1, IY1, IY2, IX4)

                ' The four corners and every point along the four edges of the new region are
                ' counted as used.
                ColConnection(Col1) = ColConnection(Col1) + 1
                ColConnection(Col2) = ColConnection(Col2) + 1
                ColConnection(Col3) = ColConnection(Col3) + 1
                ColConnection(Col4) = ColConnection(Col4) + 1

                'Lower edge segments
                For K = IX1 + 1 To IX4 - 1
                    KK = ColumnIDByGridLoc(K, IY1)
                    ColConnection(KK) = ColConnection(KK) + 1
                Next
                'Upper edge segments
                For K = IX1 + 1 To IX4 - 1
                    KK = ColumnIDByGridLoc(K, IY2)
                    ColConnection(KK) = ColConnection(KK) + 1
                Next
                'Left edge segments
                For K = IY1 + 1 To IY2 - 1
                    KK = ColumnIDByGridLoc(IX1, K)
                    ColConnection(KK) = ColConnection(KK) + 1
                Next

                'Right edge segments
                For K = IY1 + 1 To IY2 - 1
                    KK = ColumnIDByGridLoc(IX4, K)
                    ColConnection(KK) = ColConnection(KK) + 1
                Next

SkipToNextStartPoint:
            Next IXG
        Next IYG

        'Count nodes appearing only once. They are on boundary lines.
        For I = 1 To NColumnsExisting
            ' Points already used by a region are skipped, and so are weak points.
            If ColConnection(I) <> 0 Then Continue For

            ' Now check if it is already in the weak column pool.
            DoNotConnectToWeakColumn = False
            For K = 1 To NWeakCol
                If I = WeakCol(K) Then
                    DoNotConnectToWeakColumn = True
                    Exit For
                End If
            Next
            If DoNotConnectToWeakColumn = True Then Continue For

            IXC = ColumnsIX(I)
            IYC = ColumnsIY(I)
            ' Points without a grid location are skipped, so the lookups below keep their indices
            ' at 1 or above.
            If IXC <= 0 Or IYC <= 0 Then Continue For

            ' First try the point as the lower-left corner: find the next point to the right, then
            ' the first higher row with any point between the two columns, and use that row as the
            ' top.
            If BeamsConnection(IXC, IYC, 0, 0) > 0 Then
                Col1 = I
                IX1 = IXC
                IY1 = IYC
                For JX = IX1 + 1 To NColumnLinesVertical
                    K = ColumnIDByGridLoc(JX, IY1)
                    If K <> 0 Then
                        Col4 = K
                        IX4 = JX
                        IY4 = IY1
                        For KY = IY1 + 1 To NColumnLinesHorizontal
                            For KX = IX1 To JX
                                If ColumnIDByGridLoc(KX, KY) <> 0 Then
                                    Col2 = ColumnIDByGridLoc(IX1, KY)
                                    IX2 = IX1
                                    IY2 = KY
                                    Col3 = ColumnIDByGridLoc(IX4, KY)
                                    IX3 = IX4
                                    IY3 = KY
                                    GoTo CreateBlock
                                End If
                            Next
                        Next
                        Exit For
                    End If
                Next

                ' Then try the point as the upper-left corner: find the next point to the right,
                ' then the first lower row with any point between the columns.
                Col2 = I
                IX2 = IXC
                IY2 = IYC
                For JX = IXC + 1 To NColumnLinesVertical
                    K = ColumnIDByGridLoc(JX, IYC)
                    If K <> 0 Then
                        Col3 = K
                        IX3 = JX
                        IY3 = IY2
                        For KY = IYC - 1 To 1 Step -1
                            For KX = IXC To JX
                                If ColumnIDByGridLoc(KX, KY) <> 0 Then
                                    Col1 = ColumnIDByGridLoc(IX2, KY)
                                    IX1 = IX2
                                    IY1 = KY
                                    Col4 = ColumnIDByGridLoc(IX3, KY)
                                    IX4 = IX3
                                    IY4 = KY
                                    GoTo CreateBlock
                                End If
                            Next
                        Next
                        Exit For
                    End If
                Next
            End If

            ' Try the point as the lower-left corner going up first, letting
            ' FindCol4Col3TowardsRight find the right edge. Then try it as the lower-right corner,
            ' searching left for the nearest column with any point between the rows.
            If BeamsConnection(IXC, IYC, 1, 1) > 0 Then
                Col1 = I
                IX1 = IXC
                IY1 = IYC
                For JY = IYC + 1 To NColumnLinesHorizontal
                    K = ColumnIDByGridLoc(IXC, JY)
                    If K <> 0 Then
                        Col2 = K
                        IX2 = IXC
                        IY2 = JY
                        ' FindCol4Col3TowardsRight sets its flag to -1 when it finds a column, and
                        ' that value reads back here as True.
                        FindCol4Col3TowardsRight(ConnectionForNewBlocks, IX1, IY1, IX2, IY2, IX3, IY3, IX4, IY4, Col1, Col2, Col3, Col4)
                        If ConnectionForNewBlocks Then GoTo CreateBlock
                        Exit For
                    End If
                Next

                Col4 = I
                IX4 = IXC
                IY4 = IYC
                For JY = IYC + 1 To NColumnLinesHorizontal
                    K = ColumnIDByGridLoc(IXC, JY)
                    If K <> 0 Then
                        Col3 = K
                        IX3 = IX4
                        IY3 = JY
                        For KX = IXC - 1 To 1 Step -1
                            For KY = IYC To JY
                                If ColumnIDByGridLoc(KX, KY) <> 0 Then
                                    Col1 = ColumnIDByGridLoc(KX, IYC)
                                    IX1 = KX
                                    IY1 = IYC
                                    Col2 = ColumnIDByGridLoc(IX1, IY3)
                                    IX2 = IX1
                                    IY2 = IY3
                                    GoTo CreateBlock
                                End If
                            Next
                        Next
                        Exit For
                    End If
                Next
            End If

            ' Uses the entry for the row below this point. The point is tried as the upper-left
            ' corner, searching down and then right, and after that as the upper-right corner,
            ' searching down and then left.
            If BeamsConnection(IXC, IYC - 1, 1, 1) > 0 Then
                Col2 = I
                IX2 = IXC
                IY2 = IYC
                For JY = IYC - 1 To 1 Step -1
                    K = ColumnIDByGridLoc(IXC, JY)
                    If K <> 0 Then
                        Col1 = K
                        IX1 = IX2
                        IY1 = JY
                        For KX = IXC + 1 To NColumnLinesVertical
                            For KY = IYC To JY Step -1
                                If ColumnIDByGridLoc(KX, KY) <> 0 Then
                                    Col4 = ColumnIDByGridLoc(KX, IYC)
                                    IX4 = KX
                                    IY4 = IYC
                                    Col3 = ColumnIDByGridLoc(KX, JY)
                                    IX3 = KX
                                    IY3 = JY
                                    GoTo CreateBlock
                                End If
                            Next
                        Next
                        Exit For
                    End If
                Next

                Col3 = I
                IX3 = IXC
                IY3 = IYC
                For JY = IYC - 1 To 1 Step -1
                    K = ColumnIDByGridLoc(IX3, JY)
                    If K <> 0 Then
                        Col4 = K
                        IX4 = IX3
                        IY4 = JY
                        For KX = IXC - 1 To 1 Step -1
                            For KY = IYC To JY Step -1
                                If ColumnIDByGridLoc(KX, KY) <> 0 Then
                                    Col2 = ColumnIDByGridLoc(KX, IYC)
                                    IX2 = KX
                                    IY2 = IYC
                                    Col1 = ColumnIDByGridLoc(KX, JY)
                                    IX1 = KX
                                    IY1 = JY
                                    GoTo CreateBlock
                                End If
                            Next
                        Next
                        Exit For
                    End If
                Next
            End If

            ' Reached when no corner search succeeded, so no region is made for this point.
            Continue For

CreateBlock:
            ' A corner with no point is recorded as point 0 and its intersection is marked -1.
            ' Until the cleanup below, later searches in this pass treat it as occupied, because
            ' they test for nonzero.
            If Col1 <= 0 Then
                Col1 = 0
                ColumnIDByGridLoc(IX1, IY1) = -1
            End If
            If Col2 <= 0 Then
                Col2 = 0
                ColumnIDByGridLoc(IX2, IY2) = -1
            End If
            If Col3 <= 0 Then
                Col3 = 0
                ColumnIDByGridLoc(IX3, IY3) = -1
            End If
            If Col4 <= 0 Then
                Col4 = 0
                ColumnIDByGridLoc(IX4, IY4) = -1
            End If
            ' The region is stored and its corners are counted as used.
            InsertBlock(Success, IX1, IY1, IY2, IX4)
            ColConnection(Col1) = ColConnection(Col1) + 1
            ColConnection(Col2) = ColConnection(Col2) + 1
            ColConnection(Col3) = ColConnection(Col3) + 1
            ColConnection(Col4) = ColConnection(Col4) + 1
        Next

        'Removing ghost boundaries at the edges of the region
        If NBoundaryBlocks = 0 Then
            Col1 = ColumnID(ColumnsXSorted(1), ColumnsYSorted(1))
            Col2 = ColumnID(ColumnsXSorted(1), ColumnsYSorted(NColumnLinesHorizontal))
            Col3 = ColumnID(ColumnsXSorted(NColumnLinesVertical), ColumnsYSorted(NColumnLinesHorizontal))
            Col4 = ColumnID(ColumnsXSorted(NColumnLinesVertical), ColumnsYSorted(1))
            InsertBlock(Success, 1, 1, NColumnLinesHorizontal, NColumnLinesVertical)
        End If
        'Boundary column must be boundary block
        For I = 1 To NColumnLinesVertical
            For J = 1 To NColumnLinesHorizontal
                If ColumnIDByGridLoc(I, J) = -1 Then ColumnIDByGridLoc(I, J) = 0
            Next
        Next
    End Sub

    ''' <summary>
    ''' True only when X lies strictly between the two bounds, in either order. For example, X 5
    ''' with bounds 10 and 0 gives True, while X 10 gives False.
    ''' </summary>
    Function PointInBetween(ByVal X As Single, ByVal X1 As Single, ByVal X2 As Single) As Boolean

        Dim Xmin As Single
        Dim Xmax As Single

        PointInBetween = False

        If X1 > X2 Then
            Xmin = X2
            Xmax = X1
        Else
            Xmin = X1
            Xmax = X2
        End If
        If X < Xmax And X > Xmin Then PointInBetween = True

    End Function

    ''' <summary>
    ''' Draws every user point as a square 2 x ColumnDrawSize wide: the first point outlined, the
    ''' others filled. Each point is joined to the one before it. The closing segment back to the
    ''' first point is drawn only when the outline is closed. Points added by CreateAdditionalPoints
    ''' lie beyond NUsersColumn and are not drawn.
    ''' </summary>
    Private Sub DrawColumnLayoutView()

        drawBoundary.penColor = Color.DarkRed
        drawBoundary.lineWidth = 3

        Dim X, Y, dX1, dY1, X1, Y1, XD, YD As Single


        For I = 1 To NUsersColumn

            X = ColumnsXY(I, 1)
            Y = ColumnsXY(I, 2)

            dX1 = 2 * ColumnDrawSize
            dY1 = 2 * ColumnDrawSize

            X1 = X - dX1 / 2.0
            XD = X + dX1 / 2.0
            Y1 = Y + dY1 / 2.0
            YD = Y - dY1 / 2.0
            If I = 1 Then
                drawBoundary.Rectangle(X1, Y1, XD, YD)
            Else
                drawBoundary.RectangleF(X1, Y1, XD, YD)
            End If

            If I > 1 Then drawBoundary.Line(ColumnsXY(I - 1, 1), ColumnsXY(I - 1, 2), X, Y)

        Next

        'Close the boundary line
        If BoundaryClosedStatus Then drawBoundary.Line(ColumnsXY(NUsersColumn, 1), ColumnsXY(NUsersColumn, 2), ColumnsXY(1, 1), ColumnsXY(1, 2))

        ' Fixed modules are drawn over the outline, and then the picture box is asked to repaint.
        DrawFixedBlocks()
        pictureBoundary.Invalidate()

    End Sub

    ''' <summary>
    ''' Numbers each user point, offset up and to the right by 2.5 marker sizes so the label clears
    ''' the square.
    ''' </summary>
    Private Sub DrawColumnIDs()
        Dim Y, X As Single

        For I = 1 To NUsersColumn
            X = ColumnsXY(I, 1)
            Y = ColumnsXY(I, 2)
            drawBoundary.Text(I, X + 2.5 * ColumnDrawSize, Y + 2.5 * ColumnDrawSize)
        Next
    End Sub
    ''' <summary>
    ''' Draws the horizontal piece at height Y between the X of point L and the X of the next point,
    ''' wrapping from the last user point to the first. The background colour erases the piece,
    ''' after which the pen is set to black.
    ''' </summary>
    Private Sub DrawXLine(ByVal Y As Single, ByVal L As Single, ByVal DrawWithBackgroundColor As Boolean)
        'Draw Line from L to L+1
        Dim L1 As Integer
        L1 = L + 1
        If L = NUsersColumn Then L1 = 1
        If DrawWithBackgroundColor Then
            drawBoundary.penColor = pictureBoundary.BackColor
            drawBoundary.Line(ColumnsXY(L, 1), Y, ColumnsXY(L1, 1), Y)
            drawBoundary.penColor = Color.Black
        Else
            drawBoundary.Line(ColumnsXY(L, 1), Y, ColumnsXY(L1, 1), Y)
        End If
        pictureBoundary.Invalidate()

    End Sub


    ''' <summary>
    ''' Vertical counterpart of DrawXLine, drawn at X between the Y values of point L and the next
    ''' point.
    ''' </summary>
    Private Sub DrawYLine(ByVal X As Single, ByVal L As Single, ByVal DrawWithBackgroundColor As Boolean)
        'Draw Line from L to L+1
        Dim L1 As Integer
        L1 = L + 1
        If L = NUsersColumn Then L1 = 1
        If DrawWithBackgroundColor Then
            drawBoundary.penColor = pictureBoundary.BackColor
            drawBoundary.Line(X, ColumnsXY(L, 2), X, ColumnsXY(L1, 2))
            drawBoundary.penColor = Color.Black
        Else
            drawBoundary.Line(X, ColumnsXY(L, 2), X, ColumnsXY(L1, 2))
        End If

        pictureBoundary.Invalidate()

    End Sub
    '**************************************
    Private Sub ColumnInsert(ByVal X As Single, ByVal Y As Single, ByVal T As Single, ByRef IC As Integer, ByRef ColumnAlreadyPresent As Boolean)
        '*************************************
        Dim Ix, IY As Integer
        Dim X1, Y1 As Single

        ' Adding a point that already exists with exactly the same coordinates returns its number
        ' in IC, sets the flag and adds nothing. The flag is only ever set to True here, so
        ' callers that need it must clear it beforehand.
        If NColumnsExisting > 0 Then
            IC = ColumnID(X, Y)
            If IC > 0 Then
                ColumnAlreadyPresent = True
                Exit Sub
            End If
        End If

        InsertSortAscending(ColumnsXSorted, NColumnLinesVertical, X)
        InsertSortAscending(ColumnsYSorted, NColumnLinesHorizontal, Y)

        NColumnsExisting = NColumnsExisting + 1
        ColumnsXY(NColumnsExisting, 1) = X
        ColumnsXY(NColumnsExisting, 2) = Y

        ' Column 0 holds the third argument; every call in this class passes 1.0.
        ColumnsXY(NColumnsExisting, 0) = T

        ' The grid map and the per-point grid indices are cleared up to NMaxBoundaryPoints and
        ' then refilled from every stored point.
        For I = 1 To NMaxBoundaryPoints
            For J = 1 To NMaxBoundaryPoints
                ColumnIDByGridLoc(I, J) = 0
            Next
        Next

        For I = 1 To NMaxBoundaryPoints
            ColumnsIX(I) = 0.0
            ColumnsIY(I) = 0.0
        Next
        For I = 1 To NColumnsExisting
            X1 = ColumnsXY(I, 1)
            Y1 = ColumnsXY(I, 2)
            Ix = ColumnGridXID(X1)
            IY = ColumnGridYID(Y1)
            ColumnsIX(I) = Ix
            ColumnsIY(I) = IY
            ColumnIDByGridLoc(Ix, IY) = I
        Next

    End Sub

    ''' <summary>
    ''' Removes the point with these exact coordinates and shifts the later points down one slot,
    ''' keeping their order.
    ''' </summary>
    Private Sub ColumnDelete(ByVal X As Single, ByVal Y As Single)
        Dim IC As Integer
        Dim X1, Y1 As Single
        Dim IX, IY As Single

        If NColumnsExisting = 0 Then Exit Sub

        IC = ColumnID(X, Y)

        For K = IC To NColumnsExisting - 1
            ColumnsXY(K, 1) = ColumnsXY(K + 1, 1)
            ColumnsXY(K, 2) = ColumnsXY(K + 1, 2)
            ColumnsXY(K, 0) = ColumnsXY(K + 1, 0)
        Next K
        NColumnsExisting = NColumnsExisting - 1
        ' The X value leaves the sorted list only when no remaining point uses it, or when no
        ' points remain. The same rule applies to Y below. This keeps the grid lines matching the
        ' stored points.
        K = 0
        For I = 1 To NColumnsExisting
            If X = ColumnsXY(I, 1) Then
                K = K + 1
                If K > 0 Then Exit For
            End If
        Next
        If K = 0 Or NColumnsExisting = 0 Then DeleteSort(ColumnsXSorted, NColumnLinesVertical, X)
        K = 0
        For I = 1 To NColumnsExisting
            If Y = ColumnsXY(I, 2) Then
                K = K + 1
                If K > 1 Then Exit For
            End If
        Next
        If K = 0 Or NColumnsExisting = 0 Then DeleteSort(ColumnsYSorted, NColumnLinesHorizontal, Y)

        ' The grid indices can change after a removal, so the map is rebuilt from every point,
        ' exactly as in ColumnInsert.
        For I = 1 To NMaxBoundaryPoints
            For J = 1 To NMaxBoundaryPoints
                ColumnIDByGridLoc(I, J) = 0
            Next
        Next

        For I = 1 To NMaxBoundaryPoints
            ColumnsIX(I) = 0.0
            ColumnsIY(I) = 0.0
        Next
        For I = 1 To NColumnsExisting
            X1 = ColumnsXY(I, 1)
            Y1 = ColumnsXY(I, 2)
            IX = ColumnGridXID(X1)
            IY = ColumnGridYID(Y1)
            ColumnsIX(I) = IX
            ColumnsIY(I) = IY
            ColumnIDByGridLoc(IX, IY) = I
        Next
    End Sub

    ''' <summary>
    ''' Walks each edge between consecutive stored points, including the closing edge from the last
    ''' point back to the first. Wherever another point's X lies strictly inside a horizontal edge's
    ''' span, or its Y strictly inside a vertical edge's span, the crossing point on that edge is
    ''' added. For example, edge (0,10)-(20,10) and point (10,0) give (10,10). These extra points
    ''' let ConvertColumnsToBUS find full corners on the grid.
    ''' </summary>
    Private Sub CreateAdditionalPoints()
        Dim I, I1, IT, J As Integer
        Dim X0, Y0, X1, Y1, X2, Y2 As Single
        Dim ColumnAlreadyPresent As Boolean

        NColumnsAdditional = 0
        For I = 1 To NColumnsExisting
            I1 = I + 1

            If I = NColumnsExisting Then I1 = 1

            IT = 0
            X1 = ColumnsXY(I, 1)
            Y1 = ColumnsXY(I, 2)
            X2 = ColumnsXY(I1, 1)
            Y2 = ColumnsXY(I1, 2)

            ' An edge with equal X and equal Y ends up marked horizontal, because the Y test runs
            ' second.
            If X1 = X2 Then IT = 2
            If Y1 = Y2 Then IT = 1

            For J = 1 To NColumnsExisting
                If IT = 1 Then
                    X0 = ColumnsXY(J, 1)
                    If (X0 > X1 And X0 < X2) Or (X0 < X1 And X0 > X2) Then
                        NColumnsAdditional = NColumnsAdditional + 1
                        ColumnsAdditional(NColumnsAdditional, 0) = X0
                        ColumnsAdditional(NColumnsAdditional, 1) = Y1
                    End If
                End If
                If IT = 2 Then
                    Y0 = ColumnsXY(J, 2)
                    If (Y0 > Y1 And Y0 < Y2) Or (Y0 < Y1 And Y0 > Y2) Then
                        NColumnsAdditional = NColumnsAdditional + 1
                        ColumnsAdditional(NColumnsAdditional, 0) = X1
                        ColumnsAdditional(NColumnsAdditional, 1) = Y0
                    End If
                End If

            Next J
        Next I
        ' Insertion is deferred until the scan ends, so the loops above only see the original
        ' points. Duplicates found by several edges are dropped by ColumnInsert.
        For I = 1 To NColumnsAdditional
            ColumnInsert(ColumnsAdditional(I, 0), ColumnsAdditional(I, 1), 1.0, iCol, ColumnAlreadyPresent)
        Next I

    End Sub

    '*************************************************
    Private Sub InsertBlock(ByRef Success As Boolean, ByVal IX1 As Integer, ByVal IY1 As Integer, ByVal IY2 As Integer, ByVal IX4 As Integer)
        'Insert block and store boundary area. Make sure boundary area is not zero
        Success = True
        Dim X1 As Single = ColumnsXSorted(IX1)
        Dim X2 As Single = ColumnsXSorted(IX4)
        Dim Y2 As Single = ColumnsYSorted(IY2)
        Dim Y1 As Single = ColumnsYSorted(IY1)
        Dim XWD As Single = X2 - X1
        Dim YWD As Single = Y2 - Y1
        If XWD <= 0.001 Or YWD <= 0.001 Then
            Success = False
            Exit Sub
        End If
        ' Regions are appended: columns 1 and 2 hold the lower-left corner, and columns 3 and 4
        ' the width and height.
        NBoundaryBlocks = NBoundaryBlocks + 1
        BoundaryBlocksDat(NBoundaryBlocks, 1) = ColumnsXSorted(IX1)
        BoundaryBlocksDat(NBoundaryBlocks, 2) = ColumnsYSorted(IY1)
        BoundaryBlocksDat(NBoundaryBlocks, 3) = XWD
        BoundaryBlocksDat(NBoundaryBlocks, 4) = YWD
    End Sub

    '**************************************
    Private Sub FindCol4Col3TowardsRight(ByRef CreateIt As Integer, ByVal IX1 As Integer, ByVal IY1 As Integer, ByVal IX2 As Integer, ByVal IY2 As Integer, ByRef IX3 As Integer, ByRef IY3 As Integer, ByRef IX4 As Integer, ByRef IY4 As Integer, ByVal Col1 As Integer, ByVal Col2 As Integer, ByRef Col3 As Integer, ByRef Col4 As Integer)
        '*************************************
        Dim Ix, IY As Integer
        'Find the next block to the left of the next column to the right and 2 columns down
        'Specify the criteria 1) 2 columns on the same line CreateIt=1
        'Specify the criteria 1) only 3 columns, i.e. one on the same horizontal line and one on the same vertical line as the 2nd column CreateIt=2
        CreateIt = 0
        ' Scans grid columns to the right of IX1, checking rows IY1 to IY2 inclusive. The first
        ' column with any occupied intersection becomes the right edge. Col4 and Col3 are read at
        ' its bottom and top rows and are 0 where nothing sits there. If no column qualifies, the
        ' ByRef outputs are left untouched.
        For Ix = IX1 + 1 To NColumnLinesVertical
            For IY = IY1 To IY2
                If ColumnIDByGridLoc(Ix, IY) <> 0 Then
                    CreateIt = -1
                    IX4 = Ix
                    IY4 = IY1
                    Col4 = ColumnIDByGridLoc(IX4, IY1)
                    IX3 = Ix
                    IY3 = IY2
                    Col3 = ColumnIDByGridLoc(IX3, IY3)
                    Exit Sub
                End If
            Next IY

        Next Ix


    End Sub

    ''' <summary>
    ''' Linear search for exact equality of both coordinates. It returns the first matching point
    ''' number, or 0 when there is none.
    ''' </summary>
    Private Function ColumnID(ByVal X As Single, ByVal Y As Single) As Integer
        Dim I As Integer

        '*************************************
        ColumnID = 0
        For I = 1 To NColumnsExisting
            If ColumnsXY(I, 1) = X And ColumnsXY(I, 2) = Y Then ColumnID = I : Exit For
        Next

    End Function

    ''' <summary>
    ''' Modules with BlocksDat column 17 at 2 or more are drawn from their centre and size in XYcen
    ''' and XYdim. All fills and numbers go first, then all outlines, so no fill covers a
    ''' neighbour's outline.
    ''' </summary>
    Private Sub DrawFixedBlocks()
        Dim XY1 As String
        Dim X1, Y1, X2, Y2 As Single
        drawBoundary.fillColor = Brushes.LightPink
        drawBoundary.lineWidth = 1

        For I = 1 To Nblocks
            If BlocksDat(I, 17) >= 2 Then
                X1 = XYcen(I, 1) - XYdim(I, 1) / 2
                Y1 = XYcen(I, 2) + XYdim(I, 2) / 2
                X2 = XYcen(I, 1) + XYdim(I, 1) / 2
                Y2 = XYcen(I, 2) - XYdim(I, 2) / 2
                drawBoundary.RectangleF(X1, Y1, X2, Y2)
                XY1 = I
                drawBoundary.Text(XY1, XYcen(I, 1), XYcen(I, 2))
            End If
        Next I
        For I = 1 To Nblocks
            If BlocksDat(I, 17) >= 2 Then
                X1 = XYcen(I, 1) - XYdim(I, 1) / 2
                Y1 = XYcen(I, 2) + XYdim(I, 2) / 2
                X2 = XYcen(I, 1) + XYdim(I, 1) / 2
                Y2 = XYcen(I, 2) - XYdim(I, 2) / 2
                drawBoundary.Rectangle(X1, Y1, X2, Y2)
            End If
        Next I

    End Sub


    '*************************************************************************************************************
    Private Sub InsertSortAscending(ByRef Array1() As Single, ByRef NArray As Integer, ByVal TermToInsert As Single)

        '*************************************************************************************************************
        'Selection Sort Insert New Element
        'Insert Term into Array1 so that Array1 remains sorted in Ascending order

        If NArray = 0 Then
            ' Keeps Array1 ascending with no repeated values, and NArray holds the count. An empty
            ' list takes the value as its first entry.
            Array1(1) = TermToInsert
            NArray = 1
            Exit Sub
        End If

        ' A value larger than the current last entry is appended without a search.
        If TermToInsert > Array1(NArray) Then
            NArray = NArray + 1
            Array1(NArray) = TermToInsert
            Exit Sub
        End If


        ' A value already present leaves the list unchanged.
        For J = 1 To NArray
            If TermToInsert = Array1(J) Then
                Exit Sub
            End If
        Next J

        ' Otherwise, entries from the first larger one upward move up one slot. For example,
        ' inserting 10 into [0,20] moves 20 to slot 3 and gives [0,10,20].
        If TermToInsert < Array1(NArray) Then
            For J = 1 To NArray
                If TermToInsert < Array1(J) Then
                    For K = NArray To J Step -1
                        Array1(K + 1) = Array1(K)
                    Next K
                    Array1(J) = TermToInsert
                    NArray = NArray + 1
                    Exit Sub
                End If
            Next J
        End If

    End Sub

    ''' <summary>
    ''' Returns the 1-based grid-column index of X in ColumnsXSorted, or 0 when X is not a grid
    ''' line.
    ''' </summary>
    Private Function ColumnGridXID(ByVal X As Single) As Integer
        Dim JJ As Integer

        '*************************************
        ColumnGridXID = 0
        For JJ = 1 To NColumnLinesVertical
            If ColumnsXSorted(JJ) = X Then ColumnGridXID = JJ : Exit For
        Next JJ

    End Function

    ''' <summary>
    ''' Returns the 1-based grid-row index of Y in ColumnsYSorted, or 0 when Y is not a grid line.
    ''' </summary>
    Private Function ColumnGridYID(ByVal Y As Single) As Integer
        Dim JJ As Integer
        '*************************************

        ColumnGridYID = 0

        For JJ = 1 To NColumnLinesHorizontal
            If ColumnsYSorted(JJ) = Y Then ColumnGridYID = JJ : Exit For
        Next JJ


    End Function
    Private Sub buttonDeletePoint_Click(ByVal sender As Object, ByVal e As EventArgs)

        Dim X, Y As Single

        If NColumnsExisting = 0 Then Exit Sub

        ' Points added by CreateAdditionalPoints sit above NUsersColumn. They are removed from the
        ' top down before the latest user point is removed.
        If NUsersColumn < NColumnsExisting Then
            For I = NColumnsExisting To NUsersColumn + 1 Step -1
                X = ColumnsXY(I, 1)
                Y = ColumnsXY(I, 2)
                ColumnDelete(X, Y)
            Next I
        End If

        X = ColumnsXY(NUsersColumn, 1)
        Y = ColumnsXY(NUsersColumn, 2)
        ColumnDelete(X, Y)
        NUsersColumn = NUsersColumn - 1

        ' In rectangle mode, removing one corner of a four-corner rectangle also removes corners 3
        ' and 2, leaving only the first click. The user then picks the opposite corner again.
        If ComboBox1.SelectedIndex = 0 Then
            If NUsersColumn = 3 Then
                For I = NUsersColumn To 2 Step -1
                    X = ColumnsXY(I, 1)
                    Y = ColumnsXY(I, 2)
                    ColumnDelete(X, Y)
                    NUsersColumn = NUsersColumn - 1
                Next I
            End If
        End If

        ' Any removal reopens the outline and clears the area label.
        BoundaryClosedStatus = False
        pictureBoundary.Cursor = Cursors.Cross
        ToolStripLabelBoundaryArea.Text = "Not available"
        DrawZoomAllView()

    End Sub

    Private Sub buttonCloseBoundary_Click(ByVal sender As Object, ByVal e As EventArgs)
        CloseBoundary()
    End Sub
    ''' <summary>
    ''' Checks the outline and, when it passes, splits it into regions and records the area. Missing
    ''' points, a non-orthogonal closing edge and an already closed outline each show a message. Two
    ''' consecutive parallel or slanted edges leave through Exit Do without a message, and the
    ''' outline stays open.
    ''' </summary>
    Private Sub CloseBoundary()
        Dim X, Y, XPrev, YPrev, Xmin As Single
        Dim K As Integer

        ' The Do ... Loop Until True runs once and exists only so that Exit Do can leave the
        ' checks early.
        Do
            If BoundaryClosedStatus = True Then
                MsgBox("The enclosure is already closed.")
                Exit Sub
            End If
            If NColumnsExisting < 4 Then
                MsgBox("Cannot close. Four points are required.")
                Exit Sub
            End If

            X = ColumnsXY(1, 1) : Y = ColumnsXY(1, 2)
            XPrev = ColumnsXY(NUsersColumn, 1)
            YPrev = ColumnsXY(NUsersColumn, 2)

            ' The closing edge from the last user point to the first must share an X or a Y.
            If XPrev <> X And YPrev <> Y Then
                MsgBox("Cannot close. The closing line is not orthogonal.")
                Exit Sub
            End If

            ' K holds the direction of the previous edge and starts at 0. An edge that is neither
            ' horizontal nor vertical, or that runs the same way as the edge before it, stops the
            ' close. For example, (0,0) to (0,10) to (0,20) gives two vertical edges in a row.
            For I = 1 To NUsersColumn - 1

                LineDirection(I) = 0
                J = I + 1
                If ColumnsXY(I, 1) = ColumnsXY(J, 1) Then LineDirection(I) = 2
                If ColumnsXY(I, 2) = ColumnsXY(J, 2) Then LineDirection(I) = 1

                If LineDirection(I) = 0 Or LineDirection(I) = K Then ' 2 consecutive lines parallel
                    Exit Do
                Else
                    K = LineDirection(I)
                End If

            Next

            ' The closing edge is checked against the last user edge in the same way.
            I = NUsersColumn
            LineDirection(I) = 0
            J = 1

            If ColumnsXY(I, 1) = ColumnsXY(J, 1) Then LineDirection(I) = 2
            If ColumnsXY(I, 2) = ColumnsXY(J, 2) Then LineDirection(I) = 1
            If LineDirection(I) = 0 Or LineDirection(I) = K Then ' 2 consecutive lines parallel
                Exit Do
            End If

            ' After the redraw, the closing segment is drawn at width 2.
            DrawBoundaryLayout()

            drawBoundary.lineWidth = 2
            drawBoundary.Line(ColumnsXY(1, 1), ColumnsXY(1, 2), ColumnsXY(NUsersColumn, 1), ColumnsXY(NUsersColumn, 2))
            drawBoundary.lineWidth = 1

            ' Crossing points must exist before the decomposition, which works only on grid
            ' intersections that hold points.
            CreateAdditionalPoints()
            ConvertColumnsToBUS()

            ' Xmin holds the lowest Y among the user points, and II the first point at that
            ' height.
            II = 1
            Xmin = ColumnsXY(1, 2)
            For I = 2 To NUsersColumn
                If ColumnsXY(I, 2) < Xmin Then
                    Xmin = ColumnsXY(I, 2)
                    II = I
                End If
            Next

            ' Among points at that lowest height, the one with the smallest X is kept. For
            ' example, (5,0), (0,0) and (0,10) give (0,0), which is stored in RalbeVoPointX and
            ' RalbeVoPointY.
            X = ColumnsXY(II, 1)
            For I = 1 To NUsersColumn
                If ColumnsXY(I, 1) < X And ColumnsXY(I, 2) <= Xmin Then
                    X = ColumnsXY(I, 1)
                    II = I
                End If
            Next I
            RalbeVoPointX = ColumnsXY(II, 1)
            RalbeVoPointY = ColumnsXY(II, 2)
            BoundaryClosedStatus = True

            ' The enclosure area is the sum of the region areas, and buttonOK_Click compares it
            ' with the modules' area.
            AreaEnclosure = 0.0
            For I = 1 To NBoundaryBlocks
                AreaEnclosure = AreaEnclosure + BoundaryBlocksDat(I, 3) * BoundaryBlocksDat(I, 4)
            Next

            ToolStripLabelBoundaryArea.Text = Str(Math.Round(AreaEnclosure, 3))

        Loop Until True

    End Sub


    ''' <summary>
    ''' Redraws the layout and then outlines each region in blue, with its number at its centre;
    ''' RectangleN is passed the lower-left corner and size.
    ''' </summary>
    Private Sub buttonShowRegions_Click(ByVal sender As Object, ByVal e As EventArgs) Handles buttonShowRegions.Click
        Dim X, Y, Dx, Dy As Single
        Dim StrR As String
        Dim IX, IY As Single

        If BoundaryClosedStatus = False Then
            MsgBox("The boundary is not closed.")
            Exit Sub
        End If
        DrawBoundaryLayout()
        drawBoundary.lineWidth = 2
        drawBoundary.penColor = Color.Blue

        For I = 1 To NBoundaryBlocks
            X = BoundaryBlocksDat(I, 1)
            Y = BoundaryBlocksDat(I, 2)
            Dx = BoundaryBlocksDat(I, 3)
            Dy = BoundaryBlocksDat(I, 4)

            drawBoundary.RectangleN(X, Y, Dx, Dy)

            IX = BoundaryBlocksDat(I, 1) + BoundaryBlocksDat(I, 3) / 2.0
            IY = BoundaryBlocksDat(I, 2) + BoundaryBlocksDat(I, 4) / 2.0
            drawBoundary.stringColor = Brushes.Blue
            StrR = I
            drawBoundary.Text(StrR, IX, IY)
        Next I
    End Sub

    ''' <summary>
    ''' Same region drawing as buttonShowRegions_Click, without the closed check and without
    ''' clearing the layout first.
    ''' </summary>
    Private Sub DrawRegions()
        Dim X, Y, Dx, Dy As Single
        Dim StrR As String
        Dim IX, IY As Single

        drawBoundary.lineWidth = 2
        drawBoundary.penColor = Color.Blue

        For I = 1 To NBoundaryBlocks
            X = BoundaryBlocksDat(I, 1)
            Y = BoundaryBlocksDat(I, 2)
            Dx = BoundaryBlocksDat(I, 3)
            Dy = BoundaryBlocksDat(I, 4)

            drawBoundary.RectangleN(X, Y, Dx, Dy)

            IX = BoundaryBlocksDat(I, 1) + BoundaryBlocksDat(I, 3) / 2.0
            IY = BoundaryBlocksDat(I, 2) + BoundaryBlocksDat(I, 4) / 2.0
            drawBoundary.stringColor = Brushes.Blue
            StrR = I
            drawBoundary.Text(StrR, IX, IY)
        Next I
    End Sub

    '*****************************************************************
    Private Sub DrawZoomAllView()
        ' The extents are recomputed before the redraw, so the view fits the points and fixed
        ' modules again.
        CalculateBoundaryMinMax()
        DrawBoundaryLayout()
    End Sub

    '*****************************************************************
    Private Sub DrawBoundaryLayout()
        '*****************************************************************

        drawBoundary.xMin = BoundaryXMin
        ' The view is set from the extents. Point markers are scaled to 1/200 of the view width; a
        ' width of 50 gives 0.25, so markers 0.5 wide. The grid is then drawn at the snap spacing,
        ' under the outline.
        drawBoundary.xMax = BoundaryXMax
        drawBoundary.yMin = BoundaryYMin
        drawBoundary.yMax = BoundaryYMax
        ColumnDrawSize = (BoundaryXMax - BoundaryXMin) / 200.0
        drawBoundary.SetMinMaxForPictureBox()
        drawBoundary.penColor = Color.Red
        drawBoundary.gridSpacing = SnapIncrement
        drawBoundary.DrawGrid()
        drawBoundary.lineWidth = 2
        drawBoundary.penColor = Color.Blue
        DrawColumnLayoutView()

        DrawColumnIDs()

    End Sub


    ''' <summary>
    ''' The view always covers at least 0 to 50 on both axes and grows to include every user point
    ''' and every fixed module. For example, a point at (80,-5) gives X 0 to 80 and Y -5 to 50.
    ''' </summary>
    Public Sub CalculateBoundaryMinMax()

        BoundaryXMin = 0.0
        BoundaryXMax = 50.0
        BoundaryYMin = 0.0
        BoundaryYMax = 50.0

        If NUsersColumn > 0 Then
            For I = 1 To NUsersColumn
                If ColumnsXY(I, 1) < BoundaryXMin Then BoundaryXMin = ColumnsXY(I, 1)
                If ColumnsXY(I, 2) < BoundaryYMin Then BoundaryYMin = ColumnsXY(I, 2)
                If ColumnsXY(I, 1) > BoundaryXMax Then BoundaryXMax = ColumnsXY(I, 1)
                If ColumnsXY(I, 2) > BoundaryYMax Then BoundaryYMax = ColumnsXY(I, 2)
            Next
        End If
        For I = 1 To Nblocks
            If BlocksDat(I, 17) >= 2 Then
                If BoundaryXMin > XYcen(I, 1) - XYdim(I, 1) / 2 Then BoundaryXMin = XYcen(I, 1) - XYdim(I, 1) / 2
                If BoundaryYMin > XYcen(I, 2) - XYdim(I, 2) / 2 Then BoundaryYMin = XYcen(I, 2) - XYdim(I, 2) / 2
                If BoundaryXMax < XYcen(I, 1) + XYdim(I, 1) / 2 Then BoundaryXMax = XYcen(I, 1) + XYdim(I, 1) / 2
                If BoundaryYMax < XYcen(I, 2) + XYdim(I, 2) / 2 Then BoundaryYMax = XYcen(I, 2) + XYdim(I, 2) / 2
            End If
        Next
    End Sub


    '******************************************************************
    Private Sub BoundaryZoomOut()
        ' Widens each side by 10 percent of the current span; for example, 0 to 50 becomes -5 to
        ' 55. A span that is not positive leaves the view unchanged.
        Dim dX, dY, ZoomOutMargin As Single
        dX = BoundaryXMax - BoundaryXMin
        dY = BoundaryYMax - BoundaryYMin
        ZoomOutMargin = 0.1

        If dX <= 0.0 Or dY <= 0.0 Then Exit Sub
        BoundaryXMax = BoundaryXMax + dX * ZoomOutMargin
        BoundaryXMin = BoundaryXMin - dX * ZoomOutMargin
        BoundaryYMax = BoundaryYMax + dY * ZoomOutMargin
        BoundaryYMin = BoundaryYMin - dY * ZoomOutMargin

        ' A zero snap increment is replaced by 1.0 before the redraw, which uses it as the grid
        ' spacing.
        If SnapIncrement = 0.0 Then SnapIncrement = 1.0
        DrawBoundaryLayout()
    End Sub


    ''' <summary>
    ''' Writes the Load snapshot back into the shared counts, points and regions, then closes the
    ''' form.
    ''' </summary>
    Private Sub ButtonCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonCancel.Click

        NColumnsExisting = NColumnsExistingTmp
        NVBoundary = NVBoundaryTmp
        NBoundaryBlocks = NBoundaryBlocksTmp

        BoundaryClosedStatus = BoundaryClosedStatusTmp
        NUsersColumn = NUsersColumnTmp

        For I = 1 To NColumnsExisting
            ColumnsXY(I, 0) = ColumnsXYTmp(I, 0)
            ColumnsXY(I, 1) = ColumnsXYTmp(I, 1)
            ColumnsXY(I, 2) = ColumnsXYTmp(I, 2)
        Next

        For I = 1 To NBoundaryBlocks
            BoundaryBlocksDat(I, 0) = BoundaryBlocksDatTmp(I, 0)
            BoundaryBlocksDat(I, 1) = BoundaryBlocksDatTmp(I, 1)
            BoundaryBlocksDat(I, 2) = BoundaryBlocksDatTmp(I, 2)
            BoundaryBlocksDat(I, 3) = BoundaryBlocksDatTmp(I, 3)
            BoundaryBlocksDat(I, 4) = BoundaryBlocksDatTmp(I, 4)
        Next

        Me.Close()

    End Sub

    ''' <summary>
    ''' An open outline can be accepted only after confirmation; accepting it sets the region and
    ''' vertex counts to zero. A closed outline is refused when the modules need more area than it
    ''' encloses; for example, 210 against 200. Equal areas are accepted.
    ''' </summary>
    Private Sub buttonOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles buttonOK.Click
        Dim Answer As MsgBoxResult
        Dim message As String

        If BoundaryClosedStatus = False Then
            message = "The boundary is not closed. It cannot be used for optimization." & vbLf & vbLf & _
            "Are you sure you want to exit?"
            Answer = MsgBox(message, MsgBoxStyle.YesNo)

            If Answer = MsgBoxResult.Yes Then
                NBoundaryBlocks = 0
                NVBoundary = 0
                Me.Close()
            End If
            If Answer = MsgBoxResult.No Then
                Exit Sub
            End If
        Else
            If AreaAllModules > AreaEnclosure Then
                MsgBox("The boundary rectangle area is less than the total area of modules." & vbLf & _
                "This boundary constraint is invalid." & vbLf & _
                "Click 'Delete Previous Point' and modify the boundary.")
                Exit Sub
            End If
        End If

        Me.Close()

    End Sub

    ''' <summary>
    ''' Any non-numeric text, including an empty box, disables Apply and shows a message on every
    ''' change. Apply is enabled only while both dimensions are positive.
    ''' </summary>
    Private Sub TextBoxXLLC_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles TextBoxXLLC.TextChanged

        If IsNumeric(TextBoxXLLC.Text) = True Then
            If Val(textRectangleHeight.Text) > 0.0 And Val(textRectangleWidth.Text) > 0.0 Then
                ButtonApplyKeyBoardInput.Enabled = True
            End If
        Else
            ButtonApplyKeyBoardInput.Enabled = False
            MsgBox("Invalid data has been enetered.")
        End If
    End Sub

    ''' <summary>
    ''' Same rule as the X box, applied to the Y of the lower-left corner.
    ''' </summary>
    Private Sub TextBoxYLLC_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles TextBoxYLLC.TextChanged

        If IsNumeric(TextBoxYLLC.Text) = True Then
            If Val(textRectangleHeight.Text) > 0.0 And Val(textRectangleWidth.Text) > 0.0 Then
                ButtonApplyKeyBoardInput.Enabled = True
            End If
        Else
            ButtonApplyKeyBoardInput.Enabled = False
            MsgBox("Invalid data has been enetered.")
        End If
    End Sub

    Private Sub ToolStripButtonZoomOut_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripButtonZoomOut.Click
        BoundaryZoomOut()
    End Sub

    Private Sub ToolStripButtonZoomAll_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripButtonZoomAll.Click
        DrawZoomAllView()
    End Sub

    Private Sub ToolStripTextBoxGridSize_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs) Handles ToolStripTextBoxGridSize.MouseMove
        LabelTip.Text = "Adjust ""Grid/Snap Size"" to control the accuracy."
    End Sub
    ''' <summary>
    ''' Ignored while loading. Val reads the leading number, so '2.5m' gives 2.5 and text with no
    ''' number gives 0. The grid is redrawn at once.
    ''' </summary>
    Private Sub ToolStripTextBoxGridSize_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripTextBoxGridSize.TextChanged
        If FormLoading = True Then Exit Sub
        SnapIncrement = Val(ToolStripTextBoxGridSize.Text)
        DrawBoundaryLayout()
    End Sub

    Private Sub ButtonApplyKeyBoardInput_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonApplyKeyBoardInput.Click

        ' Apply stays disabled until a text box changes again.
        Call GenerateRectangularBoundary()
        DrawZoomAllView()
        ButtonApplyKeyBoardInput.Enabled = False

    End Sub


    ''' <summary>
    ''' Each dimension must be larger than the snap increment; with a snap of 1, a width of 1 is
    ''' refused and 1.5 is accepted. Any earlier outline is discarded. The corners go in as
    ''' lower-left, lower-right, upper-right, upper-left, so the edges alternate as CloseBoundary
    ''' requires. For example, (0,0) with size 20 by 10 gives (0,0), (20,0), (20,10), (0,10). These
    ''' values are not snapped.
    ''' </summary>
    Private Sub GenerateRectangularBoundary()
        Dim X1, Y1, dx1, dy1 As Single
        Dim dummy As Boolean

        dx1 = Val(textRectangleWidth.Text)
        dy1 = Val(textRectangleHeight.Text)
        X1 = Val(TextBoxXLLC.Text)
        Y1 = Val(TextBoxYLLC.Text)

        If dy1 <= SnapIncrement Or dx1 <= SnapIncrement Then
            MsgBox("Input the dimensions of the rectangular boundary.")
            Exit Sub
        End If

        ' Setting the grid-line counts to zero empties both sorted lists for the inserts below.
        NUsersColumn = 0
        NColumnsExisting = 0
        NColumnLinesVertical = 0
        NColumnLinesHorizontal = 0
        NBoundaryBlocks = 0
        NBoundaryBlocks = 0
        BoundaryClosedStatus = False

        ColumnInsert(X1, Y1, 1.0, iCol, dummy)
        ColumnInsert(dx1 + X1, Y1, 1.0, iCol, dummy)
        ColumnInsert(dx1 + X1, dy1 + Y1, 1.0, iCol, dummy)
        ColumnInsert(X1, dy1 + Y1, 1.0, iCol, dummy)
        NUsersColumn = NColumnsExisting
        CloseBoundary()

    End Sub

    ''' <summary>
    ''' Switching mode discards every point and region and reopens the outline. It is skipped during
    ''' Load so the reloaded outline survives.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ComboBox1.SelectedIndexChanged

        If FormLoading = True Then Exit Sub

        NUsersColumn = 0
        NColumnsExisting = 0
        NColumnLinesVertical = 0
        NColumnLinesHorizontal = 0
        NBoundaryBlocks = 0
        NBoundaryBlocks = 0
        BoundaryClosedStatus = False
        DrawZoomAllView()
        DisplayBoundaryTypeInputGroupOfButtons()

    End Sub

    Private Sub ToolStripTextBoxGridSize_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripTextBoxGridSize.Click
        LabelTip.Text = "Adjust ""Grid/Snap Size"" to control the accuracy."
    End Sub

    Private Sub ToolStripLabel1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripLabel1.Click

    End Sub

    Private Sub ToolStripLabel1_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs) Handles ToolStripLabel1.MouseMove
        LabelTip.Text = "Adjust ""Grid/Snap Size"" to control the accuracy."
    End Sub

    ''' <summary>
    ''' Text is accepted when it is numeric or when Val reads a leading number above 0.001, so
    ''' '12abc' passes as 12. Apply is enabled only while both dimensions are positive.
    ''' </summary>
    Private Sub textRectangleHeight_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles textRectangleHeight.TextChanged
        Dim dx1 As Single
        dx1 = Val(textRectangleHeight.Text)
        If IsNumeric(textRectangleHeight.Text) = True Or dx1 > 0.001 Then
            If Val(textRectangleHeight.Text) > 0.0 And Val(textRectangleWidth.Text) > 0.0 Then
                ButtonApplyKeyBoardInput.Enabled = True
            End If
        Else
            ButtonApplyKeyBoardInput.Enabled = False
            MsgBox("Invalid data has been enetered.")
        End If
    End Sub

    ''' <summary>
    ''' Same rule as the height box, applied to the width.
    ''' </summary>
    Private Sub textRectangleWidth_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles textRectangleWidth.TextChanged
        Dim dx1 As Single
        dx1 = Val(textRectangleWidth.Text)
        If IsNumeric(textRectangleWidth.Text) = True Or dx1 > 0.001 Then
            If Val(textRectangleHeight.Text) > 0.0 And Val(textRectangleWidth.Text) > 0.0 Then
                ButtonApplyKeyBoardInput.Enabled = True
            End If
        Else
            ButtonApplyKeyBoardInput.Enabled = False
            MsgBox("Invalid data has been enetered.")
        End If
    End Sub


    Private Sub ButtonHideRegions_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonHideRegions.Click
        ' A plain redraw of the layout, which leaves out the region outlines.
        DrawBoundaryLayout()
    End Sub

    ''' <summary>
    ''' Runs the same steps as buttonDeletePoint_Click: derived points go first, then the latest
    ''' user point, and in rectangle mode the outline goes back to its first corner.
    ''' </summary>
    Private Sub ToolStripButton1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripButton1.Click
        Dim X, Y As Single

        If NColumnsExisting = 0 Then Exit Sub

        If NUsersColumn < NColumnsExisting Then
            For I = NColumnsExisting To NUsersColumn + 1 Step -1
                X = ColumnsXY(I, 1)
                Y = ColumnsXY(I, 2)
                ColumnDelete(X, Y)
            Next I
        End If

        X = ColumnsXY(NUsersColumn, 1)
        Y = ColumnsXY(NUsersColumn, 2)
        ColumnDelete(X, Y)
        NUsersColumn = NUsersColumn - 1

        If ComboBox1.SelectedIndex = 0 Then
            If NUsersColumn = 3 Then
                For I = NUsersColumn To 2 Step -1
                    X = ColumnsXY(I, 1)
                    Y = ColumnsXY(I, 2)
                    ColumnDelete(X, Y)
                    NUsersColumn = NUsersColumn - 1
                Next I
            End If
        End If

        BoundaryClosedStatus = False
        pictureBoundary.Cursor = Cursors.Cross
        ToolStripLabelBoundaryArea.Text = "Not available"
        DrawZoomAllView()

    End Sub

End Class
