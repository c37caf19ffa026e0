''' <summary>
''' Shows the optimized module layout in a picture box and lets the user move modules by dragging,
''' arrow keys or toolbar buttons, then compares the new area, aspect ratio, size and cost with the
''' optimum in a side list. Module positions live in shared arrays (XYcen, XYdim, BlocksDat), and
''' the move code edits them directly. Mouse-up and key moves are checked with OverlappingModuleID
''' and undone on overlap; ReDisplayOptimalLayoutData then recomputes the figures and Draw repaints.
''' Draw refits the view only when ReScaleRequired is true, so pan and zoom clear it to keep their
''' own bounds. IBUSOptDisplay is the selected module, shared by the mouse handlers, keys and the
''' module combo box; several handlers return early while FormLoading is set.
''' </summary>
Public Class VIPOptimalOutput

    ''' <summary>
    ''' XMouse0/YMouse0 keep the world point where the button went down and feed the total
    ''' displacement in MouseUp; x0/y0 follow the last point seen during a drag.
    ''' </summary>
    Private XMouse0, YMouse0, x0, y0 As Single
    ''' <summary>
    ''' Xllc/Yllc are the lower-left corner of the outline drawn while dragging, and Xllcn/Yllcn are
    ''' its next position. ReDisplayOptimalLayoutData also writes Xllc/Yllc, so MouseDown reloads
    ''' them before each drag.
    ''' </summary>
    Dim Xllc, Yllc, Xllcn, Yllcn As Single
    ''' <summary>
    ''' Width and height of the module being dragged, captured at MouseDown so the outline keeps its
    ''' size.
    ''' </summary>
    Dim xMd, yMd As Single
    Dim xUR, yUR As Single

    ''' <summary>
    ''' Snap increment in force when the form opened; FormClosing puts it back so grid edits made
    ''' here do not outlast the form.
    ''' </summary>
    Dim GridSizeSave As Single
    ''' <summary>
    ''' Selected module index; 0 means no module or "All", which matches index 0 of
    ''' ToolStripComboBox2.
    ''' </summary>
    Dim IBUSOptDisplay As Integer

    Dim KOP As Integer
    Dim KIP As Integer
    Private ColorRect As Long, drawcolor As Long
    Dim PMouseDown As Boolean
    Dim SaveAsClicked As Boolean
    Dim ListClickedByUser As Boolean
    Dim ReturnFromDataChange As Boolean
    Dim FormLoading As Boolean
    ''' <summary>
    ''' Figures of the layout currently shown, used by the list and by the export; they start as the
    ''' optimal values and are updated only when the layout has no overlap.
    ''' </summary>
    Dim ModifiedLayoutXLL, ModifiedLayoutYLL, ModifiedLayoutObj As Single
    Dim ModifiedLayoutArea, ModifiedLayoutAsp, ModifiedLayoutXLength, ModifiedLayoutYWidth As Single

    Dim OptimizationSpaceArea, TotalModulesArea, SnapSize As Single
    Dim XDataSaved As Single
    Dim XminP, YminP, XmaxP, YmaxP As Single

    ''' <summary>
    ''' When ReScaleRequired is true, Draw recomputes the view bounds from the layout; pan, zoom and
    ''' drag set it false so their bounds survive the redraw.
    ''' </summary>
    Private ReScaleRequired, ZoomClicked As Boolean
    Private SkipChange As Boolean
    ''' <summary>
    ''' While true, Draw skips the blue highlight of the selected module; Draw clears it at the end.
    ''' </summary>
    Private FirstDraw As Boolean
    Private ZoomFactor As Integer
    Dim NPlaced As Integer
    ''' <summary>
    ''' Counts outline moves during a drag so the full bitmap is copied to the screen only every
    ''' fourth move.
    ''' </summary>
    Dim DrawMovingCounter As Integer
    Private DrawOptimalOutput As WelsalioDrawLine
    ''' <summary>
    ''' Pick and drop point coordinates filled by RALBEVOCore.XYPD, plus the label text and position
    ''' reused for each module in Draw.
    ''' </summary>
    Dim xpick, ypick, xdrop, ydrop, xStr, yStr As Single
    Dim AStr As String
    Dim SavedToolStripButtonShowPDChecked As Boolean

    ''' <summary>
    ''' Sets up both list views, fills the combo boxes, then draws. The order matters:
    ''' ReScaleRequired and FirstDraw are set before SelectedIndex = 1, because that change raises
    ''' SelectedIndexChanged, which already calls Draw.
    ''' </summary>
    Private Sub OptimalOutput_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Focus()
        Me.KeyPreview = True
        Text = "Optimal Layout:    " & Title
        FormLoading = True
        DrawOptimalOutput = New WelsalioDrawLine(pictureP)
        Dim LH As Point
        Dim xllc, yllc As Single
        Me.Height = 730
        Me.Width = 1024

        LH.X = 320
        LH.Y = 0
        labelLayoutHead.Location = LH

        ListOptimal.Columns.Add("Name")
        ListOptimal.Columns.Add("VIP-RALBEVO")
        ListOptimal.Columns.Add("User's Modified Layout")
        ListOptimal.Columns(0).Width = 85
        ListOptimal.Columns(1).Width = 90
        ListOptimal.Columns(2).Width = 95
        ListOptimal.Items.Add("Area")
        ListOptimal.Items.Add("Aspect Ratio")
        ListOptimal.Items.Add("Length (along x)")
        ListOptimal.Items.Add("Width (along y)")
        ListOptimal.Items.Add("Cost")

        ' AreaP supplies the lower-left and upper-right corners of the optimal layout. The aspect
        ' ratio is height over length: a 20 by 10 layout (x by y) gives 0.5.
        AreaP(0, xllc, yllc, xUR, yUR)
        RALBEVOAsp = (yUR - yllc) / (xUR - xllc)

        ListOptimal.Items(0).SubItems.Add(Str(snapn(RALBEVOArea, 0.0001)))
        ListOptimal.Items(1).SubItems.Add(Str(snapn(RALBEVOAsp, 0.0001)))
        ListOptimal.Items(2).SubItems.Add(Str(snapn(xUR - xllc, 0.0001)))
        ListOptimal.Items(3).SubItems.Add(Str(snapn(yUR - yllc, 0.0001)))

        Dim OBJ As Single
        OBJ = RALBEVOOBJ(RalbeVoFunction)
        ListOptimal.Items(4).SubItems.Add(Str(snapn(OBJ, 0.0001)))
        ListOptimal.Items(4).ForeColor = Color.DeepPink
        Label4.Text = "VIP-RALBEVO optimal layout cost: " & Str(snapn(OBJ, 0.0001))
        Label3.Text = "User's modified layout cost:  " & "Not mdified"

        ' Seed the modified-layout figures with the optimum so an export before any move writes
        ' the optimal values.
        ModifiedLayoutArea = RALBEVOArea
        ModifiedLayoutObj = OBJ
        ModifiedLayoutXLL = xllc
        ModifiedLayoutYLL = yllc
        ModifiedLayoutXLength = xUR - xllc
        ModifiedLayoutYWidth = yUR - yllc
        ModifiedLayoutAsp = RALBEVOAsp

        ListOptimal.Items(0).SubItems.Add("Not modified")
        ListOptimal.Items(1).SubItems.Add("Not modified")
        ListOptimal.Items(2).SubItems.Add("Not modified")
        ListOptimal.Items(3).SubItems.Add("Not modified")
        ListOptimal.Items(4).SubItems.Add("Not modified")

        ListOptimal.Items(0).SubItems(1).BackColor = Color.AliceBlue
        ListOptimal.Items(0).SubItems(2).BackColor = Color.AliceBlue
        ListOptimal.Items(1).SubItems(1).BackColor = Color.AliceBlue
        ListOptimal.Items(1).SubItems(2).BackColor = Color.AliceBlue
        DisplayOptimizationParameters()

        buttonRestore.Visible = False
        ' Index k of the module list is module k, with "All" at 0; both lists are filled only
        ' while the snap list is still empty.
        If ToolStripComboBox1.Items.Count = 0 Then
            ToolStripComboBox2.Items.Add("All")
            For I = 1 To Nblocks
                ToolStripComboBox2.Items.Add(I)
            Next I
        End If

        If ToolStripComboBox1.Items.Count = 0 Then
            ToolStripComboBox1.Items.Add("Snap LLC")
            ToolStripComboBox1.Items.Add("Snap centroid")
            ToolStripComboBox1.Items.Add("Don't Snap")
        End If
        ToolStripComboBox1.SelectedIndex = 0
        ' CheckedChanged fires here but only updates the tooltip, because FormLoading is still
        ' true.
        ToolStripButtonShowPD.Checked = True

        Label3.Visible = False
        Label4.Visible = False
        FirstDraw = True
        ReScaleRequired = True
        GridSizeSave = SnapIncrement
        ' This assignment raises TextChanged, which returns at once while FormLoading is set, so
        ' SnapIncrement is not re-read here.
        ToolStripTextBoxGridSize.Text = SnapIncrement
        ToolStripComboBox2.SelectedIndex = 1
        IBUSOptDisplay = 1
        Draw()
        DisplayModuleData()
        FirstDraw = False
        FormLoading = False
    End Sub
    ''' <summary>
    ''' Restores the snap increment saved at load, so grid-size edits made in this form do not stay
    ''' in the shared setting.
    ''' </summary>
    Private Sub OptimalOutput_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        SnapIncrement = GridSizeSave
        Me.Dispose()
    End Sub
    ''' <summary>
    ''' Arrow keys always go to the Move methods. With "All" selected (IBUSOptDisplay 0), a key
    ''' press shows the no-module message instead of panning, unlike the toolbar arrows.
    ''' </summary>
    Private Sub VIPOptimalOutput_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' With KeyPreview on, the form sees the arrow keys before the focused control does.
        If e.KeyValue = Keys.Left Then MoveLeft()
        If e.KeyValue = Keys.Up Then MoveUp()
        If e.KeyValue = Keys.Right Then MoveRight()
        If e.KeyValue = Keys.Down Then MoveDown()
    End Sub
    ''' <summary>
    ''' Fills the parameter list and the cost-function picture. It adds columns and rows on every
    ''' call, so it is meant to run once from Load.
    ''' </summary>
    Private Sub DisplayOptimizationParameters()
        Dim StringOther As String = "."
        ' A function number of 0 is treated as F1 and written back to RalbeVoFunction.
        If RalbeVoFunction = 0 Then RalbeVoFunction = 1
        ' Function numbers 1 to 4 each pick their own image; any other value leaves PictureBox2
        ' unchanged.
        Select Case RalbeVoFunction
            Case 1
                PictureBox2.Image = My.Resources.CostFunctionF1
            Case 2
                PictureBox2.Image = My.Resources.CostFunctionF2
            Case 3
                PictureBox2.Image = My.Resources.CostFunctionF3
            Case 4
                PictureBox2.Image = My.Resources.CostFunctionF4
        End Select
        ListViewParameters.Columns.Add("S/N")
        ListViewParameters.Columns.Add("Parameter")
        ListViewParameters.Columns.Add("Value")
        ListViewParameters.Columns(0).Width = 35
        ListViewParameters.Columns(1).Width = 130
        ListViewParameters.Columns(2).Width = 110

        ListViewParameters.Items.Add("1")
        ListViewParameters.Items.Add("2")
        ListViewParameters.Items.Add("3")
        ListViewParameters.Items.Add("4")
        ListViewParameters.Items.Add("5")
        ListViewParameters.Items.Add("6")
        ListViewParameters.Items.Add("7")
        ListViewParameters.Items.Add("8")
        ListViewParameters.Items.Add("9")

        ListViewParameters.Items(0).SubItems.Add("Cost Function")
        ListViewParameters.Items(1).SubItems.Add("Distance Norm")
        ListViewParameters.Items(2).SubItems.Add("Function Type")
        ListViewParameters.Items(3).SubItems.Add("Weight on Area")
        ListViewParameters.Items(4).SubItems.Add("Optimization Seed")
        ListViewParameters.Items(5).SubItems.Add("Boundary Constraint")
        ListViewParameters.Items(6).SubItems.Add("Module Padding")
        ListViewParameters.Items(7).SubItems.Add("Distance Constraints")
        ListViewParameters.Items(8).SubItems.Add("Enclosure Aspect Ratio")

        ' Distance norm codes 1 to 3 map to their names; any other code leaves the initial "." in
        ' the cell.
        Select Case RalbeVoIOBJ
            Case 1
                StringOther = "Rectilinear"
            Case 2
                StringOther = "Eucledian"
            Case 3
                StringOther = "Squared Eucledian"
        End Select
        ListViewParameters.Items(0).SubItems.Add("F" & Str(RalbeVoFunction))
        ListViewParameters.Items(1).SubItems.Add(StringOther)
        ' Functions 1 and 2 are listed as simple and functions 3 and 4 as composite.
        Select Case RalbeVoFunction
            Case 1
                StringOther = "Simple"
            Case 2
                StringOther = "Simple"
            Case 3
                StringOther = "Composite"
            Case 4
                StringOther = "Composite"
        End Select
        ListViewParameters.Items(2).SubItems.Add(StringOther)
        ListViewParameters.Items(3).SubItems.Add(Str(RalbeVoWeight))
        ListViewParameters.Items(4).SubItems.Add(Str(RalbeVoOrder))
        If BoundaryClosedStatus = True Then
            ListViewParameters.Items(5).SubItems.Add("Present")
        Else
            ListViewParameters.Items(5).SubItems.Add("None")
        End If
        If PaddingPresent = True Then
            ListViewParameters.Items(6).SubItems.Add("Exists")
        Else
            ListViewParameters.Items(6).SubItems.Add("None")
        End If
        ' A count of zero or less of distance constraints, or an enclosure value of zero or less,
        ' is shown as absent instead of as a number.
        If RalbeVoNBounds > 0 Then
            ListViewParameters.Items(7).SubItems.Add(Str(RalbeVoNBounds))
        Else
            ListViewParameters.Items(7).SubItems.Add("None")
        End If
        If RalbeVoEnclosure > 0 Then
            ListViewParameters.Items(8).SubItems.Add(Str(RalbeVoEnclosure))
        Else
            ListViewParameters.Items(8).SubItems.Add("Not specified")
        End If

        ListViewParameters.Items(0).SubItems(1).BackColor = Color.AliceBlue
        ListViewParameters.Items(0).SubItems(2).BackColor = Color.AliceBlue
        ListViewParameters.Items(1).SubItems(1).BackColor = Color.AliceBlue
        ListViewParameters.Items(1).SubItems(2).BackColor = Color.AliceBlue
    End Sub

    ''' <summary>
    ''' Recomputes the third column (the user's layout) after a move, import or restore. An overlap
    ''' between movable modules blanks that column with "Overlap" and leaves the ModifiedLayout
    ''' fields at their last non-overlapping values.
    ''' </summary>
    Private Sub ReDisplayOptimalLayoutData()
        Dim LayoutArea As Single
        Dim I1, I2 As Integer
        OverlappedMovableModule(I1, I2)
        If I1 > 0 And I2 > 0 Then
            ListOptimal.Items(0).SubItems(2).Text = "Overlap"
            ListOptimal.Items(1).SubItems(2).Text = "Overlap"
            ListOptimal.Items(2).SubItems(2).Text = "Overlap"
            ListOptimal.Items(3).SubItems(2).Text = "Overlap"
            ListOptimal.Items(4).SubItems(2).Text = "Overlap"
            Exit Sub
        End If
        Dim Xur, Yur As Single
        Dim OBJ As Single
        ' OBJCAL gives the cost of the current positions and AreaP gives the area and corners of
        ' the bounding rectangle. Aspect ratio is width along y over length along x: length 40 and
        ' width 10 give 0.25.
        OBJCAL(OBJ)
        Call AreaP(LayoutArea, Xllc, Yllc, Xur, Yur)
        ModifiedLayoutArea = LayoutArea
        ModifiedLayoutObj = OBJ
        ModifiedLayoutXLL = Xllc
        ModifiedLayoutYLL = Yllc
        ModifiedLayoutXLength = Xur - Xllc
        ModifiedLayoutYWidth = Yur - Yllc
        ModifiedLayoutAsp = ModifiedLayoutYWidth / ModifiedLayoutXLength
        ListOptimal.Items(0).SubItems(2).Text = Str(snapn(ModifiedLayoutArea, 0.0001))
        ListOptimal.Items(1).SubItems(2).Text = Str(snapn(ModifiedLayoutAsp, 0.0001))
        ListOptimal.Items(2).SubItems(2).Text = Str(snapn(ModifiedLayoutXLength, 0.0001))
        ListOptimal.Items(3).SubItems(2).Text = Str(snapn(ModifiedLayoutYWidth, 0.0001))
        ListOptimal.Items(4).SubItems(2).Text = Str(snapn(ModifiedLayoutObj, 0.0001))
        Label3.Text = "User's modified layout cost: " & OBJ
        buttonRestore.Visible = True
        buttonImportLayout.Visible = True
        ' The two cost cells are compared by Val of their display strings, so costs that print the
        ' same count as unmodified, and the column goes back to "Not Modified".
        If (Val(ListOptimal.Items(4).SubItems(2).Text) = Val(ListOptimal.Items(4).SubItems(1).Text)) Or ListOptimal.Items(4).SubItems(1).Text = "Not modified" Then
            labelLayoutHead.Text = "Optimized Layout"
            ListOptimal.Items(0).SubItems(2).Text = "Not Modified"
            ListOptimal.Items(1).SubItems(2).Text = "Not Modified"
            ListOptimal.Items(2).SubItems(2).Text = "Not Modified"
            ListOptimal.Items(3).SubItems(2).Text = "Not Modified"
            ListOptimal.Items(4).SubItems(2).Text = "Not Modified"
            Label3.Text = "Layout not modified by the user."
            buttonImportLayout.Visible = True
            buttonRestore.Visible = False
        Else
            labelLayoutHead.Text = "User's Layout"
        End If
        ' In full-picture mode the side buttons stay hidden whatever the branch above set.
        If ToolStripButtonHideSidebar.Checked Then
            buttonImportLayout.Visible = False
            buttonRestore.Visible = False
            ButtonExportDisplayedLayout.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' LoadOptimalLayout puts the optimal positions back; the cost cell is then forced to "Not
    ''' modified" whatever ReDisplayOptimalLayoutData wrote.
    ''' </summary>
    Private Sub buttonRestore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonRestore.Click
        LoadOptimalLayout()
        ReDisplayOptimalLayoutData()
        ListOptimal.Items(4).SubItems(2).Text = "Not modified"
        labelLayoutHead.Text = "Optimized Layout"
        Draw()
        buttonImportLayout.Visible = True
        buttonRestore.Visible = False
    End Sub
    Private Sub buttonHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub
    Private Sub buttonHelp_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
    End Sub
    ''' <summary>
    ''' Opens the import dialog modally, then recomputes the figures and refits the view to the new
    ''' positions. If any movable module overlaps, it warns with the first overlapping pair found.
    ''' </summary>
    Private Sub buttonImportLayout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonImportLayout.Click
        VIPImportLayout.ShowDialog()
        ReDisplayOptimalLayoutData()
        ReScaleRequired = True
        Draw()
        DisplayModuleData()
        Dim I1, I2 As Integer
        OverlappedMovableModule(I1, I2)
        If I1 > 0 And I2 > 0 Then
            MsgBox("Imported layout: Module " & Str(I1) & " is overlapping with Module " & Str(I2) & ".")
        End If

        buttonImportLayout.Visible = True
        buttonRestore.Visible = True
    End Sub
    Private Sub buttonExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Sets the view bounds to the layout's bounding rectangle plus a margin of one fifth of its
    ''' size on every side. Example: x from 0 to 50 gives xMin -10 and xMax 60. A zero-width or
    ''' zero-height layout falls back to a 0..50 square.
    ''' </summary>
    Private Sub SetWELSALIODrawLneInstanceParameter()
        Dim W, H As Single
        Dim xllc, yllc As Single
        Call AreaP(0, xllc, yllc, xUR, yUR)
        Call XYCenLLURDat(0, xllc, yllc, xUR, yUR)
        W = xUR - xllc
        H = yUR - yllc
        DrawOptimalOutput.xMin = xllc - (xUR - xllc) / 5
        DrawOptimalOutput.xMax = xUR + (xUR - xllc) / 5
        DrawOptimalOutput.yMin = yllc - (yUR - yllc) / 5
        DrawOptimalOutput.yMax = yUR + (yUR - yllc) / 5
        If DrawOptimalOutput.xMin = DrawOptimalOutput.xMax Or DrawOptimalOutput.yMin = DrawOptimalOutput.yMax Then
            DrawOptimalOutput.xMin = 0
            DrawOptimalOutput.xMax = 50
            DrawOptimalOutput.yMin = 0
            DrawOptimalOutput.yMax = 50
        End If

        ' Widen the view so that boundary vertices 1 to NUsersColumn fall inside it.
        If NBoundaryBlocks > 0 Then
            For I = 1 To NUsersColumn
                If ColumnsXY(I, 1) < DrawOptimalOutput.xMin Then
                    DrawOptimalOutput.xMin = ColumnsXY(I, 1)
                End If
                If ColumnsXY(I, 2) < DrawOptimalOutput.yMin Then
                    DrawOptimalOutput.yMin = ColumnsXY(I, 2)

                End If
                If ColumnsXY(I, 1) > DrawOptimalOutput.xMax Then
                    DrawOptimalOutput.xMax = ColumnsXY(I, 1)
                End If
                If ColumnsXY(I, 2) > DrawOptimalOutput.yMax Then
                    DrawOptimalOutput.yMax = ColumnsXY(I, 2)

                End If
            Next

        End If

        ' The grid follows the current snap increment, and SetMinMaxForPictureBox applies the new
        ' bounds to the picture box.
        DrawOptimalOutput.gridSpacing = SnapIncrement
        DrawOptimalOutput.SetMinMaxForPictureBox()

    End Sub
    ''' <summary>
    ''' Repaints in layers: grid, then modules, the selected module, the dashed rectangle of entry
    ''' 0, the boundary polygon, and finally the labels so they stay on top.
    ''' </summary>
    Private Sub Draw()
        Dim Wstr As Single
        Dim Xllc, Yllc, Xur, Yur As Single
        Dim Xllp, Yllp, Xurp, Yurp As Single
        Dim K As Single
        Dim X1, Y1, X2, Y2 As Single
        If ReScaleRequired Then SetWELSALIODrawLneInstanceParameter()
        DrawOptimalOutput.penColor = Color.Red
        DrawOptimalOutput.DrawGrid()
        For I = 1 To Nblocks
            ' GetULCBRC returns two rectangles per module. For modules whose BlocksDat column 17
            ' is 0, the first is drawn dotted and the second is filled grey; anchored modules
            ' (non-zero) get a pink fill instead.
            GetULCBRC(I, Xllc, Yllc, Xur, Yur, Xllp, Yllp, Xurp, Yurp)
            If BlocksDat(I, 17) = 0 Then
                DrawOptimalOutput.penColor = Color.Black
                DrawOptimalOutput.Style = Drawing2D.DashStyle.Dot
                DrawOptimalOutput.Rectangle(Xllc, Yllc, Xur, Yur)
                DrawOptimalOutput.Style = Drawing2D.DashStyle.Solid
                DrawOptimalOutput.fillColor = Brushes.Gainsboro
                DrawOptimalOutput.RectangleF(Xllp, Yllp, Xurp, Yurp)
            Else
                DrawOptimalOutput.fillColor = Brushes.LightPink
                DrawOptimalOutput.RectangleF(Xllp, Yllp, Xurp, Yurp)
            End If
            DrawOptimalOutput.lineWidth = 1
            DrawOptimalOutput.penColor = Color.Black
            DrawOptimalOutput.Rectangle(Xllp, Yllp, Xurp, Yurp)

        Next I

        ' The selected module is painted again in steel blue over its normal fill, except on the
        ' first draw.
        If IBUSOptDisplay > 0 And Not FirstDraw Then
            GetULCBRC(IBUSOptDisplay, Xllc, Yllc, Xur, Yur, Xllp, Yllp, Xurp, Yurp)
            DrawOptimalOutput.fillColor = Brushes.LightSteelBlue
            DrawOptimalOutput.RectangleF(Xllp, Yllp, Xurp, Yurp)
            DrawOptimalOutput.penColor = Color.Blue
            DrawOptimalOutput.Rectangle(Xllp, Yllp, Xurp, Yurp)
        End If
        ' Entry 0 of XYcen/XYdim gives a centre and size, drawn here as a dashed rectangle around
        ' the layout. Zoom centres on this entry when "All" is selected.
        X1 = XYcen(0, 1) - XYdim(0, 1) / 2
        Y1 = XYcen(0, 2) + XYdim(0, 2) / 2
        X2 = XYcen(0, 1) + XYdim(0, 1) / 2
        Y2 = XYcen(0, 2) - XYdim(0, 2) / 2
        DrawOptimalOutput.penColor = Color.Black
        DrawOptimalOutput.lineWidth = 2
        DrawOptimalOutput.Style = Drawing2D.DashStyle.Dash
        DrawOptimalOutput.Rectangle(X1, Y1, X2, Y2)
        If NBoundaryBlocks > 0 Then
            DrawOptimalOutput.penColor = Color.DarkRed
            DrawOptimalOutput.lineWidth = 3
            For I = 1 To NUsersColumn
                X1 = ColumnsXY(I, 1)
                Y1 = ColumnsXY(I, 2)
                ' K wraps to vertex 1 after the last vertex, so the boundary is drawn closed.
                K = I + 1
                If I = NUsersColumn Then K = 1
                X2 = ColumnsXY(K, 1)
                Y2 = ColumnsXY(K, 2)
                DrawOptimalOutput.Line(X1, Y1, X2, Y2)
            Next
        End If

        For I = 1 To Nblocks
            GetULCBRC(I, Xllc, Yllc, Xur, Yur, Xllp, Yllp, Xurp, Yurp)
            AStr = CStr(I)
            xStr = (Xllp + Xurp) / 2
            yStr = (Yllp + Yurp) / 2
            If ToolStripButtonShowPD.Checked Then
                ' When a pick or drop marker sits within 0.01 of the label point (the module
                ' centre), the label is pushed right by 0.6 of its text width, converted with
                ' PictureBoxScale. Example: Wstr 10 and scale 5 give a shift of 1.2.
                RALBEVOCore.XYPD(I, XYcen(I, 1), XYcen(I, 2), xpick, ypick, xdrop, ydrop, IPD(I))
                DrawOptimalOutput.TriangleP(xpick, ypick, 4, Color.Green)
                DrawOptimalOutput.TriangleD(xdrop, ydrop, 4, Color.Red)
                If (Math.Abs(xpick - xStr) < 0.01 And Math.Abs(ypick - yStr) < 0.01) Or (Math.Abs(xdrop - xStr) < 0.01 And Math.Abs(ydrop - yStr) < 0.01) Then
                    Wstr = DrawOptimalOutput.TextWidth(AStr)
                Else
                    Wstr = 0
                End If
                DrawOptimalOutput.Text(AStr, xStr + 0.6 * Wstr / DrawOptimalOutput.PictureBoxScale, yStr)
            Else
                DrawOptimalOutput.Text(AStr, xStr, yStr)
            End If
        Next
        FirstDraw = False
    End Sub

    ''' <summary>
    ''' Draws the grid and every module except the selected one, each with its number at the centre
    ''' of its second rectangle.
    ''' </summary>
    Private Sub DrawMoving()

        Dim MaxArray(4) As Single
        Dim Xllp, Yllp, Xurp, Yurp As Single
        Dim Xllc, Yllc, Xur, Yur As Single

        DrawOptimalOutput.penColor = Color.Beige
        DrawOptimalOutput.DrawGrid()

        For I = 1 To Nblocks
            If I <> IBUSOptDisplay Then
                GetULCBRC(I, Xllc, Yllc, Xur, Yur, Xllp, Yllp, Xurp, Yurp)
                If BlocksDat(I, 17) = 0 Then
                    DrawOptimalOutput.penColor = Color.Black
                    DrawOptimalOutput.Style = Drawing2D.DashStyle.Dot
                    DrawOptimalOutput.Rectangle(Xllc, Yllc, Xur, Yur)
                    DrawOptimalOutput.Style = Drawing2D.DashStyle.Solid
                    DrawOptimalOutput.penColor = Color.Black
                    DrawOptimalOutput.RectangleF(Xllp, Yllp, Xurp, Yurp)
                Else
                    DrawOptimalOutput.penColor = Color.Black
                    DrawOptimalOutput.fillColor = Brushes.Khaki
                    DrawOptimalOutput.RectangleF(Xllp, Yllp, Xurp, Yurp)
                    DrawOptimalOutput.fillColor = Brushes.Gainsboro
                End If
                DrawOptimalOutput.penColor = Color.Black
                DrawOptimalOutput.Rectangle(Xllp, Yllp, Xurp, Yurp)
                GetULCBRC(I, Xllc, Yllc, Xur, Yur, Xllp, Yllp, Xurp, Yurp)
                AStr = CStr(I)
                xStr = (Xllp + Xurp) / 2
                yStr = (Yllp + Yurp) / 2
                DrawOptimalOutput.Text(AStr, xStr, yStr)
            End If

        Next I

    End Sub
    ' This sub returns a value for ID of a module on which the mouse is positioned currently.
    Private Sub GetBUSPlacedID(ByVal XP As Single, ByVal YP As Single, ByRef ID As Integer, ByVal PercentRegionAround As Single)
        ' Hit test: the point must lie within the module's rectangle, edges included. The first
        ' module in index order that matches wins, and ID stays 0 when none does; entry 0 is never
        ' tested because the loop starts at 1.
        Dim DX, XN, YN As Single
        Dim xll, yll, xur, Yur As Single
        Dim HDX, HDY As Single

        ID = 0
        For I = 1 To Nblocks
            XN = XYcen(I, 1)
            YN = XYcen(I, 2)
            xll = XYcen(I, 1) - XYdim(I, 1) / 2
            xur = XYcen(I, 1) + XYdim(I, 1) / 2
            Yur = XYcen(I, 2) + XYdim(I, 2) / 2
            yll = XYcen(I, 2) - XYdim(I, 2) / 2
            DX = PercentRegionAround / 100
            HDX = 0
            HDY = 0
            If XP <= xur + HDX And XP >= xll - HDX And YP <= Yur + HDY And YP >= yll - HDY Then
                ID = I
                Exit Sub
            End If
        Next I
    End Sub

    ''' <summary>
    ''' Writes the selected module's lower-left corner and size, rounded to 3 decimals, to the
    ''' status label. With "All" selected, entry 0 is shown.
    ''' </summary>
    Private Sub DisplayModuleData()
        Dim xLLt, yLLt, xURt, yURt As Single

        LLURXYCenDim(IBUSOptDisplay, xLLt, yLLt, xURt, yURt)
        LabelBottomInfo.Text = "Selected Module ID:" & Str(IBUSOptDisplay) & _
            ";LLC(" & Str(Math.Round(xLLt, 3)) & "," & Str(Math.Round(yLLt, 3)) & ");" & _
            "Dimensions:(" & Str(Math.Round(XYdim(IBUSOptDisplay, 1), 3)) & "," & Str(Math.Round(XYdim(IBUSOptDisplay, 2), 3)) & ")"
        Label1.Text = "To relocate a module, drag it or use arrows. See how it affects the cost."

    End Sub

    ''' <summary>
    ''' Selects the module under the cursor, or sets IBUSOptDisplay to 0 on empty space, which makes
    ''' the next moves pan. For a module it stores the outline corner and size and switches graFix
    ''' to the screen, so the drag outline is drawn directly; MouseUp switches it back to the
    ''' bitmap.
    ''' </summary>
    Private Sub pictureP_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pictureP.MouseDown
        If Nblocks = 0 Then Exit Sub

        PMouseDown = True
        x0 = DrawOptimalOutput.XCoord(e.X)
        y0 = DrawOptimalOutput.YCoord(e.Y)
        XMouse0 = x0
        YMouse0 = y0
        GetBUSPlacedID(x0, y0, IBUSOptDisplay, 1)
        If IBUSOptDisplay > 0 Then

            ' Setting the combo index raises SelectedIndexChanged, which updates the status line
            ' and redraws with the new selection.
            ToolStripComboBox2.SelectedIndex = IBUSOptDisplay
            pictureP.Cursor = Cursors.SizeAll
            LLURXYCenDim(IBUSOptDisplay, Xllc, Yllc, xUR, yUR)
            xMd = XYdim(IBUSOptDisplay, 1)
            yMd = XYdim(IBUSOptDisplay, 2)
            DrawOptimalOutput.graFix.Dispose()
            DrawOptimalOutput.graFix = pictureP.CreateGraphics()
            DrawMovingCounter = 0
        End If
    End Sub

    ''' <summary>
    ''' Always shows world and snapped coordinates and a hint for what lies under the cursor. Only
    ''' while the button is held does it pan or drag an outline.
    ''' </summary>
    Private Sub pictureP_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pictureP.MouseMove
        If FormLoading Then Exit Sub
        Dim Xmove, YMove As Single
        Dim IBUS As Integer
        Dim X(2) As Single
        Dim xNew, yNew As Single
        xNew = DrawOptimalOutput.XCoord(e.X)
        yNew = DrawOptimalOutput.YCoord(e.Y)
        ToolStripLabelXY.Text = "x,y: " & Str(Math.Round(xNew, 3)) _
            & "," & Str(Math.Round(yNew, 3)) & " (" & Str(SNAP(xNew)) & "," & Str(SNAP(yNew)) & ")"
        GetBUSPlacedID(xNew, yNew, IBUS, 1)
        If IBUS = 0 Then
            pictureP.Cursor = Cursors.PanNorth
            Label1.Text = "Click and drag to pan through the display."
        Else
            Label1.Text = "Click and drag to move module " & IBUS & ". See how it affects the cost."
            pictureP.Cursor = Cursors.Cross
        End If
        If Not PMouseDown Then Exit Sub
        ' Panning uses the offset from the press point: pressing at x 10 and moving to where the
        ' view reads 13 shifts the bounds by -3, so x 10 is again under the cursor.
        If IBUSOptDisplay = 0 Then
            Xmove = xNew - XMouse0
            YMove = yNew - YMouse0
            PanDraw(-Xmove, -YMove)
            x0 = xNew
            y0 = yNew
            Exit Sub
        End If
        If BlocksDat(IBUSOptDisplay, 17) > 0 Then Exit Sub

        If IBUSOptDisplay > 0 Then
            pictureP.Cursor = Cursors.SizeAll

            Xmove = xNew - x0
            YMove = yNew - y0
            ' Erase the previous outline by redrawing it in the background colour, then draw it at
            ' the new corner.
            DrawOptimalOutput.penColor = pictureP.BackColor
            DrawOptimalOutput.Rectangle(Xllc, Yllc, Xllc + xMd, Yllc + yMd)
            DrawOptimalOutput.penColor = Color.Black
            Xllcn = Xllc + Xmove
            Yllcn = Yllc + YMove
            DrawOptimalOutput.Rectangle(Xllcn, Yllcn, Xllcn + xMd, Yllcn + yMd)
            ' On every fourth move the whole bitmap is copied over the screen to clear marks left
            ' by the erase-and-redraw outline.
            If DrawMovingCounter >= 3 Then
                ReScaleRequired = False
                DrawOptimalOutput.graFix.DrawImage(DrawOptimalOutput.bmp, New Point(0, 0))
                DrawMovingCounter = 0
            Else
                DrawMovingCounter = DrawMovingCounter + 1
            End If
            Xllc = Xllcn
            Yllc = Yllcn

            x0 = xNew
            y0 = yNew
        End If
    End Sub

    ''' <summary>
    ''' Ends a drag: applies the total move from the press point according to the snap mode, undoes
    ''' it on overlap, and redraws.
    ''' </summary>
    Private Sub pictureP_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pictureP.MouseUp
        If FormLoading Then Exit Sub
        Dim Xmove, YMove As Single
        Dim XP(4) As Single
        If Not PMouseDown Then Exit Sub
        PMouseDown = False
        If IBUSOptDisplay <= 0 Then Exit Sub
        ' graFix goes back to the bitmap before the anchored check, so drawing returns to the
        ' bitmap even when the drag was ignored.
        DrawOptimalOutput.graFix.Dispose()
        DrawOptimalOutput.graFix = Graphics.FromImage(DrawOptimalOutput.bmp)
        If BlocksDat(IBUSOptDisplay, 17) > 0 Then Exit Sub
        Dim Xmn, Ymn As Single

        Xmn = DrawOptimalOutput.XCoord(e.X)
        Ymn = DrawOptimalOutput.YCoord(e.Y)
        Xmove = Xmn - XMouse0
        YMove = Ymn - YMouse0
        ' The old centre is kept so an overlapping drop can be undone exactly.
        XP(1) = XYcen(IBUSOptDisplay, 1)
        XP(2) = XYcen(IBUSOptDisplay, 2)

        ' Mode 0 snaps the lower-left corner and rebuilds the centre from it. Mode 1 snaps the
        ' centre. Mode 2 adds the move unsnapped, so a centre at 5 moved by 2.3 ends at 7.3.
        Select Case ToolStripComboBox1.SelectedIndex
            Case 0
                Dim xx, yy As Single
                Dim xllc, yllc, xur, Yur As Single
                LLURXYCenDim(IBUSOptDisplay, xllc, yllc, xur, Yur)
                xx = xllc + Xmove
                yy = yllc + YMove
                xx = SNAP(xx)
                yy = SNAP(yy)
                XYCenFromLLC(IBUSOptDisplay, xx, yy)
            Case 1
                XYcen(IBUSOptDisplay, 1) = Xmove + XYcen(IBUSOptDisplay, 1)
                XYcen(IBUSOptDisplay, 2) = YMove + XYcen(IBUSOptDisplay, 2)
                XYcen(IBUSOptDisplay, 1) = SNAP(XYcen(IBUSOptDisplay, 1))
                XYcen(IBUSOptDisplay, 2) = SNAP(XYcen(IBUSOptDisplay, 2))
            Case 2
                XYcen(IBUSOptDisplay, 1) = Xmove + XYcen(IBUSOptDisplay, 1)
                XYcen(IBUSOptDisplay, 2) = YMove + XYcen(IBUSOptDisplay, 2)
        End Select
        Dim OverlapID As Integer
        OverlapID = OverlappingModuleID(IBUSOptDisplay)
        If OverlapID = 0 Then
            ReDisplayOptimalLayoutData()
            ReScaleRequired = False
            Draw()
            DisplayModuleData()
        Else
            XYcen(IBUSOptDisplay, 1) = XP(1)
            XYcen(IBUSOptDisplay, 2) = XP(2)
            KIP = IBUSOptDisplay
        End If
        Draw()
        DisplayModuleData()
        pictureP.Cursor = Cursors.Cross
        If OverlapID > 0 Then
            Label1.ForeColor = Color.Red
            Label1.Text = "Move to place Module " & Str(IBUSOptDisplay) & " in overlapped position has been reversed."
            Label1.ForeColor = Color.Black
        End If
    End Sub
    ''' <summary>
    ''' Shifts all four bounds by the same amount, so the scale stays the same and only the visible
    ''' window moves.
    ''' </summary>
    Private Sub PanDraw(ByVal ax As Single, ByVal ay As Single)
        DrawOptimalOutput.xMin = DrawOptimalOutput.xMin + ax
        DrawOptimalOutput.xMax = DrawOptimalOutput.xMax + ax
        DrawOptimalOutput.yMin = DrawOptimalOutput.yMin + ay
        DrawOptimalOutput.yMax = DrawOptimalOutput.yMax + ay
        Dim PH, PW As Integer
        PH = pictureP.Height
        PW = pictureP.Width
        DrawOptimalOutput.SetMinMaxForPictureBox()

        ' When either span is zero the redraw is skipped.
        If DrawOptimalOutput.xMin = DrawOptimalOutput.xMax Or DrawOptimalOutput.yMin = DrawOptimalOutput.yMax Then
            Exit Sub
        End If
        ReScaleRequired = False
        Draw()
    End Sub
    ''' <summary>
    ''' Recentres the view on (ax, ay) and changes each half-span by a twentieth of the full span.
    ''' Example: width 100 with InOut -1 gives half-width 45, a width of 90; InOut 1 gives 110.
    ''' </summary>
    Private Sub ZoomDraw(ByVal ax As Single, ByVal ay As Single, ByVal InOut As Integer)
        Dim W, H As Single
        Dim PH, PW As Integer
        W = DrawOptimalOutput.xMax - DrawOptimalOutput.xMin
        H = DrawOptimalOutput.yMax - DrawOptimalOutput.yMin

        DrawOptimalOutput.xMin = ax - (W / 2 + InOut * W / 20)
        DrawOptimalOutput.xMax = DrawOptimalOutput.xMin + 2 * (W / 2 + InOut * W / 20)
        DrawOptimalOutput.yMin = ay - (H / 2 + InOut * H / 20)
        DrawOptimalOutput.yMax = DrawOptimalOutput.yMin + 2 * (H / 2 + InOut * H / 20)
        PH = pictureP.Height
        PW = pictureP.Width
        DrawOptimalOutput.SetMinMaxForPictureBox()
        If DrawOptimalOutput.xMin = DrawOptimalOutput.xMax Or DrawOptimalOutput.yMin = DrawOptimalOutput.yMax Then
            Exit Sub
        End If
        ReScaleRequired = False
        Draw()

    End Sub
    Private Sub ZoomAll_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ReScaleRequired = True
        Draw()
    End Sub

    Private Sub textCostUser_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If (Val(ListOptimal.Items(4).SubItems(2).Text) = Val(ListOptimal.Items(4).SubItems(1).Text)) Or ListOptimal.Items(4).SubItems(1).Text = "Restored" Then
            labelLayoutHead.Text = "Optimized Layout"
        Else
            labelLayoutHead.Text = "User's Layout"
        End If
    End Sub

    Private Sub GroupBox2_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    ''' <summary>
    ''' Moves focus to the grid-size box; with KeyPreview set, arrow presses still reach the form's
    ''' KeyDown.
    ''' </summary>
    Private Sub pictureP_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pictureP.Click
        ToolStripTextBoxGridSize.Focus()
        Me.KeyPreview = True
    End Sub

    ''' <summary>
    ''' Moves the selected module left by the step in ToolStripTextMove. Val turns text with no
    ''' leading number into 0, so that leaves the module in place. An overlapping move is reversed
    ''' with a message.
    ''' </summary>
    Private Sub MoveLeft()
        If IBUSOptDisplay <= 0 Then
            MsgBox("No module has been selected. Click a module to select.")
            Exit Sub
        End If
        If BlocksDat(IBUSOptDisplay, 17) > 0 Then
            MsgBox("Anchored module cannot be moved.")
            Exit Sub
        End If

        Dim XP As Single
        XP = XYcen(IBUSOptDisplay, 1)
        XYcen(IBUSOptDisplay, 1) = XYcen(IBUSOptDisplay, 1) - Val(ToolStripTextMove.Text)
        If OverlappingModuleID(IBUSOptDisplay) = 0 Then
            ReDisplayOptimalLayoutData()

        Else
            MsgBox("This move is not feasible. It will cause overlap of modules.")
            XYcen(IBUSOptDisplay, 1) = XP
        End If
        ReScaleRequired = False
        Draw()
        DisplayModuleData()
    End Sub

    ''' <summary>
    ''' Same checks as MoveLeft, but adds the step to the y centre.
    ''' </summary>
    Private Sub MoveUp()
        If IBUSOptDisplay <= 0 Then
            MsgBox("No module has been selected. Click a module to select.")
            Exit Sub
        End If
        If BlocksDat(IBUSOptDisplay, 17) > 0 Then
            MsgBox("Anchored module cannot be moved.")
            Exit Sub
        End If

        Dim YP As Single
        YP = XYcen(IBUSOptDisplay, 2)
        XYcen(IBUSOptDisplay, 2) = XYcen(IBUSOptDisplay, 2) + Val(ToolStripTextMove.Text)
        If OverlappingModuleID(IBUSOptDisplay) = 0 Then
            ReDisplayOptimalLayoutData()
        Else
            MsgBox("This move is not feasible. It will cause overlap of modules.")
            XYcen(IBUSOptDisplay, 2) = YP
        End If
        ReScaleRequired = False
        Draw()
        DisplayModuleData()
    End Sub

    ''' <summary>
    ''' Same checks as MoveLeft, but adds the step to the x centre.
    ''' </summary>
    Private Sub MoveRight()
        If IBUSOptDisplay <= 0 Then
            MsgBox("No module has been selected. Click a module to select.")
            Exit Sub
        End If
        If BlocksDat(IBUSOptDisplay, 17) > 0 Then
            MsgBox("Anchored module cannot be moved.")
            Exit Sub
        End If

        Dim XP As Single
        XP = XYcen(IBUSOptDisplay, 1)
        XYcen(IBUSOptDisplay, 1) = XYcen(IBUSOptDisplay, 1) + Val(ToolStripTextMove.Text)
        If OverlappingModuleID(IBUSOptDisplay) = 0 Then
            ReDisplayOptimalLayoutData()
        Else
            MsgBox("This move is not feasible. It will cause overlap of modules.")
            XYcen(IBUSOptDisplay, 1) = XP
        End If
        ReScaleRequired = False
        Draw()
        DisplayModuleData()
    End Sub

    ''' <summary>
    ''' Same checks as MoveLeft, but subtracts the step from the y centre.
    ''' </summary>
    Private Sub MoveDown()
        If IBUSOptDisplay <= 0 Then
            MsgBox("No module has been selected. Click a module to select.")
            Exit Sub
        End If
        If BlocksDat(IBUSOptDisplay, 17) > 0 Then
            MsgBox("Anchored module cannot be moved.")
            Exit Sub
        End If

        Dim YP As Single
        YP = XYcen(IBUSOptDisplay, 2)
        XYcen(IBUSOptDisplay, 2) = XYcen(IBUSOptDisplay, 2) - Val(ToolStripTextMove.Text)
        If OverlappingModuleID(IBUSOptDisplay) = 0 Then
            ReDisplayOptimalLayoutData()
        Else
            MsgBox("This move is not feasible. It will cause overlap of modules.")
            XYcen(IBUSOptDisplay, 2) = YP
        End If

        ReScaleRequired = False
        Draw()
        DisplayModuleData()
    End Sub

    Private Sub ToolStripButtonHideSidebar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonHideSidebar.Click
        HideShowSideBar()
    End Sub
    ''' <summary>
    ''' Switches between the full-width picture and the picture with side panels. The short cost
    ''' labels are shown only in full-width mode, and Restore is offered only when the heading says
    ''' the layout is the user's.
    ''' </summary>
    Private Sub HideShowSideBar()
        Dim LH As Point
        If ToolStripButtonHideSidebar.Checked Then
            pictureP.Size = New Drawing.Point(990, 625)
            ListOptimal.Visible = False
            PictureBox1.Visible = False
            buttonRestore.Visible = False
            buttonExit.Visible = False
            buttonImportLayout.Visible = False
            ButtonExportDisplayedLayout.Visible = False
            ListViewParameters.Visible = False
            Label3.Visible = True
            Label4.Visible = True
            ToolStripButtonHideSidebar.ToolTipText = "Show Side Bar"
            LabelFunction.Visible = False
            PictureBox2.Visible = False
            LH.X = 450
            LH.Y = 0
            labelLayoutHead.Location = LH

        Else
            pictureP.Size = New Drawing.Point(715, 625)
            ListOptimal.Visible = True
            PictureBox1.Visible = True
            buttonExit.Visible = True
            ButtonExportDisplayedLayout.Visible = True
            If labelLayoutHead.Text = "User's Layout" Then
                buttonImportLayout.Visible = True
                buttonRestore.Visible = True

            Else
                buttonImportLayout.Visible = True
                buttonRestore.Visible = False
            End If
            Label3.Visible = False
            Label4.Visible = False
            ListViewParameters.Visible = True
            ToolStripButtonHideSidebar.ToolTipText = "Hide Side Bar"
            LabelFunction.Visible = True
            PictureBox2.Visible = True
            LH.X = 320
            LH.Y = 0
            labelLayoutHead.Location = LH

        End If
        ' A new drawing object is made for the resized picture box, and the view is refit to it.
        DrawOptimalOutput = New WelsalioDrawLine(pictureP)
        ReScaleRequired = True
        Draw()

    End Sub

    ''' <summary>
    ''' With "All" (index 0) the toolbar arrows pan the view by the step; otherwise they move the
    ''' selected module. Left adds the step to the x bounds and right subtracts it.
    ''' </summary>
    Private Sub ToolStripButtonLeft_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonLeft.Click
        If ToolStripComboBox2.SelectedIndex = 0 Then
            PanDraw(Val(ToolStripTextMove.Text), 0)
        Else
            MoveLeft()
        End If

    End Sub

    ''' <summary>
    ''' Panning up subtracts the step from the y bounds and panning down adds it.
    ''' </summary>
    Private Sub ToolStripButtonMoveUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonMoveUp.Click
        If ToolStripComboBox2.SelectedIndex = 0 Then
            PanDraw(0, -Val(ToolStripTextMove.Text))
        Else
            MoveUp()
        End If
    End Sub

    Private Sub ToolStripButtonMoveDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonMoveDown.Click
        If ToolStripComboBox2.SelectedIndex = 0 Then
            PanDraw(0, Val(ToolStripTextMove.Text))
        Else
            MoveDown()
        End If
    End Sub

    Private Sub ToolStripButtonMoveRight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonMoveRight.Click
        If ToolStripComboBox2.SelectedIndex = 0 Then
            PanDraw(-Val(ToolStripTextMove.Text), 0)
        Else
            MoveRight()
        End If
    End Sub

    ''' <summary>
    ''' Zooms about the selected module's centre, or about entry 0 when "All" is selected.
    ''' </summary>
    Private Sub ToolStripButtonZoomIn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripButtonZoomIn.Click
        Dim InOut As Integer
        InOut = -1
        ZoomDraw(XYcen(IBUSOptDisplay, 1), XYcen(IBUSOptDisplay, 2), InOut)
    End Sub

    Private Sub ToolStripButtonZoomOut_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripButtonZoomOut.Click
        Dim InOut As Integer
        InOut = 1
        ZoomDraw(XYcen(IBUSOptDisplay, 1), XYcen(IBUSOptDisplay, 2), InOut)
    End Sub

    ''' <summary>
    ''' Setting ReScaleRequired makes Draw refit the view to the whole layout, undoing any pan and
    ''' zoom.
    ''' </summary>
    Private Sub ToolStripButtonZoomAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripButtonZoomAll.Click
        ReScaleRequired = True
        Draw()
    End Sub


    Private Sub ToolStripButtonShowPD_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonShowPD.CheckedChanged
        If ToolStripButtonShowPD.Checked Then
            ToolStripButtonShowPD.ToolTipText = "Hide PD points"
        Else
            ToolStripButtonShowPD.ToolTipText = "Show PD points"
        End If
        If FormLoading Then Exit Sub
        Draw()
    End Sub

    ''' <summary>
    ''' Reads the new grid size into the shared SnapIncrement. Invalid or negative text is replaced
    ''' with "1", which runs this handler again and sets 1, and a value of 0 becomes 1 without
    ''' changing the text. Example: "-2" ends with SnapIncrement 1.
    ''' </summary>
    Private Sub ToolStripTextBoxGridSize_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripTextBoxGridSize.TextChanged
        If FormLoading Then Exit Sub
        SnapIncrement = Val(ToolStripTextBoxGridSize.Text)
        If Not ValidateNumeric(ToolStripTextBoxGridSize.Text) Or SnapIncrement < 0 Then
            ToolStripTextBoxGridSize.Text = "1"
        End If
        If SnapIncrement = 0 Then SnapIncrement = 1
        DrawOptimalOutput.gridSpacing = SnapIncrement
        Draw()
    End Sub

    Private Sub ToolStripButtonShowPD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonShowPD.Click
        If ToolStripButtonShowPD.Checked Then
            ToolStripButtonShowPD.ToolTipText = "Hide PD points"
        Else
            ToolStripButtonShowPD.ToolTipText = "Show PD points"
        End If

    End Sub
    ''' <summary>
    ''' Scans modules in index order, skipping anchored ones, and returns the first movable module
    ''' that overlaps another with that other module's ID. Both are 0 when no overlap is found.
    ''' </summary>
    Private Sub OverlappedMovableModule(ByRef I1 As Integer, ByRef I2 As Integer)
        For I = 1 To Nblocks
            I1 = I
            If BlocksDat(I1, 17) > 0 Then Continue For
            I2 = OverlappingModuleID(I1)
            If I2 > 0 Then Exit Sub
        Next I
        I1 = 0
        I2 = 0
    End Sub


    ''' <summary>
    ''' Writes one comma-separated line per module: its number and lower-left corner (centre minus
    ''' half of BlocksDat columns 3 and 4). After some blank lines it adds the area, aspect ratio
    ''' and cost from the ModifiedLayout fields.
    ''' </summary>
    Private Sub ButtonExportDisplayedLayout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonExportDisplayedLayout.Click
        If SaveFileDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub
        If SaveFileDialog1.FileName = "" Then Exit Sub
        ' Closes file number 1 first in case it is still open, so FileOpen can reuse that number.
        FileClose(1)
        FileOpen(1, SaveFileDialog1.FileName, OpenMode.Output)
        For I = 1 To Nblocks
            WriteLine(1, I, XYcen(I, 1) - BlocksDat(I, 3) / 2, XYcen(I, 2) - BlocksDat(I, 4) / 2)
        Next I
        PrintLine(1, "")
        PrintLine(1, "")
        PrintLine(1, "")
        PrintLine(1, "")
        PrintLine(1, " Layout Parameters")
        PrintLine(1, " Area of enclosing rectangle =        ", ModifiedLayoutArea)
        PrintLine(1, " Aspect Ratio (W-along y/L-along x) = ", ModifiedLayoutAsp)
        PrintLine(1, " Cost =                               ", ModifiedLayoutObj)
        FileClose(1)
        MsgBox("Coordinates of LLC's of " & Str(Nblocks) & " modules have been exported." & vbLf & "File name: " & SaveFileDialog1.FileName)
    End Sub


    Private Sub ToolStripComboBox2_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ToolStripComboBox2.MouseMove
        Label1.Text = "Select ""All"" from list then click an arrow to pan through the display."
    End Sub

    ''' <summary>
    ''' The combo index is the module number, with 0 meaning "All" and pan mode. Only picking a
    ''' module triggers a redraw, which moves the blue highlight.
    ''' </summary>
    Private Sub ToolStripComboBox2_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripComboBox2.SelectedIndexChanged
        IBUSOptDisplay = ToolStripComboBox2.SelectedIndex
        DisplayModuleData()
        If ToolStripComboBox2.SelectedIndex = 0 Then
            ToolStripLabel2.Text = "Pan"
            ToolStripButtonLeft.ToolTipText = "Pan towards left"
            ToolStripButtonMoveRight.ToolTipText = "Pan towards right"
            ToolStripButtonMoveDown.ToolTipText = "Pan downward"
            ToolStripButtonMoveUp.ToolTipText = "Pan upward"
            Label1.Text = "Click up, down, left, and right arrows to pan."
        Else
            ToolStripLabel2.Text = "Module ID:"
            ToolStripButtonLeft.ToolTipText = "Move the selected module to left"
            ToolStripButtonMoveRight.ToolTipText = "Move the selected module to right"
            ToolStripButtonMoveDown.ToolTipText = "Move the selected module downward"
            ToolStripButtonMoveUp.ToolTipText = "Move the selected module upward"
            Label1.Text = "Click up, down, left, or right arrows to move the selected module."
            Draw()
        End If
    End Sub
End Class
