' Handles the main form's commands and mouse events. It sets up the module-preference fields and
' lets the user resize a hard module by dragging its edges in the picture box. It takes edits to
' the flow and unit-cost cells of the second grid, zooms the module view, switches between input
' mode and optimization-output mode, and opens dialogs. The ReturnFromDataChange flag mutes the
' grid and text handlers while rows are filled from code. BlocksDat supplies per-module numbers,
' and MatrixFlow, MatrixUnit and MatrixCost are kept in step on each cell change. During a drag,
' the cursor shape set on hover and the PmouseDown flag carry the drag state from one mouse event
' to the next.
Partial Public Class VIPMainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Acts only when the hard-as-specified option is checked; otherwise every control keeps its
    ''' current state. It clears and disables the same-size choice, enables size and placement
    ''' inputs, and fills length and width from BUSDefaults entries 1 and 2.
    ''' </summary>
    Private Sub CreateHardAsSpec()
        If VIPModulePreferences.radioCreateHardAsSpec.Checked = True Then
            VIPModulePreferences.comboSameSize.Enabled = False
            VIPModulePreferences.comboSameSize.Text = ""
            VIPModulePreferences.textHardModuleLength.Enabled = True
            VIPModulePreferences.textHardModuleWidth.Enabled = True
            VIPModulePreferences.radioAnchored.Enabled = True
            VIPModulePreferences.radioMovable.Enabled = True
            VIPModulePreferences.radioMayRotate.Enabled = True
            VIPModulePreferences.radioFixed.Enabled = True
            ' Str puts a leading space before non-negative numbers, so a default of 10 appears as
            ' " 10" in the box.
            VIPModulePreferences.textHardModuleLength.Text = Str(BUSDefaults(1))
            VIPModulePreferences.textHardModuleWidth.Text = Str(BUSDefaults(2))
        End If
    End Sub

    ''' <summary>
    ''' Like CreateHardAsSpec but for a soft module: it enables the area box, seeds it from
    ''' BUSDefaults entry 3, and enables both aspect-ratio choices.
    ''' </summary>
    Private Sub CreateSoftAsSpec()
        If VIPModulePreferences.radioCreateSoftAsSpec.Checked = True Then
            VIPModulePreferences.groupSoftModuleData.Text = "Input data for new module to be created:"
            VIPModulePreferences.comboSameSize.Enabled = False
            VIPModulePreferences.comboSameSize.Text = ""
            VIPModulePreferences.textModuleArea.Enabled = True
            VIPModulePreferences.textModuleArea.Text = Str(BUSDefaults(3))
            VIPModulePreferences.RadioContinuousAr.Enabled = True
            VIPModulePreferences.RadioDiscreteAR.Enabled = True
            VIPModulePreferences.RadioDiscreteAR.Checked = True
            VIPModulePreferences.RadioContinuousAr.Checked = True
        End If
    End Sub

    Private Sub ButtonExpandDataGrid_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonExpandDataGrid.Click

        ' The button caption picks the layout: "Expand Table" gives the expanded positions, and
        ' any other caption restores the normal ones.
        If ButtonExpandDataGrid.Text = "Expand Table" Then
            TableSqueezed = True
            SetExpandedControlPosition()
        Else
            TableSqueezed = True
            SetControlPosition()
        End If
    End Sub

    Private Sub PictureBox1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseMove
        Dim rd, dx, dy, tol, Xp, Yp As Single
        Dim shape As String
        Dim Cur As Cursor

        ' With no modules there is nothing to resize, so even the coordinate readout is skipped.
        If Nblocks <= 0 Then Exit Sub
        pictureBanner.Image = My.Resources.Main_banner_final_Arial_Non_Italic_2
        ' Pixel positions are turned into drawing coordinates. Only the readout shows snapped
        ' values; the unsnapped x and y drive the edge tests and drag increments below.
        x = Draw.XCoord(e.X)
        y = Draw.YCoord(e.Y)
        Xp = Draw.SNAP(x, SnapIncrement)
        Yp = Draw.SNAP(y, SnapIncrement)
        LabelGrid.Text = Xp & "," & Yp
        LabelGrid.Visible = True

        ' Module ids start at 1 while rows start at 0, so an id of 0 or less means no module is
        ' selected.
        CurRow = idCurrentModuleMainForm - 1
        If CurRow < 0 Then Exit Sub
        shape = r(CurRow).Item(1)

        ' A soft module has only an area and no fixed outline, so it gets no resize cursor.
        If r(CurRow).Item(1) = "Soft" Then
            PictureBox1.Cursor = Cursors.Default
            labelToolTipPictureBox.Text = "Soft module: only area can be specified. Aspect ratio is variable."
            Timer1.Enabled = True
            Exit Sub
        End If

        If Not PmouseDown Then 'mouse button is not pressed
            PictureBox1.Cursor = Cursors.Cross
            labelToolTipPictureBox.Text = "To re-size, move mouse pointer to right/top edge."
            Timer1.Enabled = True
            ' Columns 5 and 6 of the current row give the rectangle's x and y extents; Val reads
            ' non-numeric text as 0.
            dx = CSng(Val(r(CurRow).Item(5)))
            dy = CSng(Val(r(CurRow).Item(6)))
            ' The hit tolerance is one twentieth of the larger extent. For example, with dx 40 and
            ' dy 100 it is 5.
            tol = dx / 20
            If dy > dx Then tol = dy / 20

            ' Near the right edge (x within dx±tol, y between tol and dy+tol), the cursor becomes
            ' the left-right resize cursor.
            If y > tol And y < dy + tol And x > dx - tol And x < dx + tol Then
                PictureBox1.Cursor = Cursors.SizeWE
                labelToolTipPictureBox.Text = "Click and drag to re-size."
                Timer1.Enabled = True
            End If

            ' Near the top edge (y within dy±tol), the cursor becomes the up-down resize cursor.
            If x > tol And x < dx + tol And y > dy - tol And y < dy + tol Then
                PictureBox1.Cursor = Cursors.SizeNS
                labelToolTipPictureBox.Text = "Click and drag to re-size."
                Timer1.Enabled = True
            End If

            ' The corner test comes last, so it overrides the two edge tests when both match. With
            ' dx 40, dy 100 and tol 5, the point (42,98) passes all three tests and ends with the
            ' diagonal cursor.
            If x > dx - tol And x < dx + tol And y > dy - tol And y < dy + tol Then
                PictureBox1.Cursor = Cursors.SizeNESW
                labelToolTipPictureBox.Text = "Click and drag to re-size."
                Timer1.Enabled = True
            End If

        End If

        ' Everything below runs only while the button is held, that is, during a drag.
        If Not PmouseDown Then Exit Sub 'not clicked, just moving
        Draw.DrawGrid()

        ' The cursor chosen on hover selects the drag mode. The hover block is skipped while the
        ' button is down, so the mode stays fixed for the whole drag; the cross cursor does
        ' nothing.
        Cur = PictureBox1.Cursor
        Select Case Cur
            Case Cursors.Cross
            Case Cursors.SizeNS 'new width obtained 
                ' The old outline is erased by redrawing it in the background colour. YMd then
                ' grows by the vertical movement since the last event, and the outline is drawn
                ' again in the foreground colour.
                rd = y - Y2
                Draw.lineWidth = 3
                Draw.penColor = PictureBox1.BackColor
                Draw.Rectangle(0, 0, XMd, YMd)
                YMd = YMd + rd
                Draw.lineWidth = 3
                Draw.penColor = PictureBox1.ForeColor
                Draw.Rectangle(0, 0, XMd, YMd)
                ' X2 and Y2 keep the previous position, so each event adds only its own increment.
                ' For example, with Y2 at 50 and y at 53, YMd grows by 3.
                X2 = x
                Y2 = y
            Case Cursors.SizeWE 'new height obtained
                rd = x - X2
                Draw.lineWidth = 3
                Draw.penColor = PictureBox1.BackColor
                Draw.Rectangle(0, 0, XMd, YMd)
                XMd = XMd + rd
                Draw.lineWidth = 3
                Draw.penColor = PictureBox1.ForeColor
                Draw.Rectangle(0, 0, XMd, YMd)
                X2 = x
                Y2 = y
            Case Cursors.SizeNESW
                ' The diagonal drag applies both increments at once, so width and height change
                ' together.
                dx = x - X2
                dy = y - Y2
                Draw.lineWidth = 3
                Draw.penColor = PictureBox1.BackColor
                Draw.Rectangle(0, 0, XMd, YMd)
                XMd = XMd + dx
                YMd = YMd + dy
                Draw.lineWidth = 3
                Draw.penColor = PictureBox1.ForeColor
                Draw.Rectangle(0, 0, XMd, YMd)
                X2 = x
                Y2 = y
        End Select
    End Sub
    
    Private Sub textOptimizedGridSize_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles textOptimizedGridSize.TextChanged
        ' Changes made from code while the flag is set do not trigger a redraw.
        If ReturnFromDataChange = True Then Exit Sub
        DrawOptimalLayout(DrawOptimalDisplay)
        OptimalDisplayTextValues()
    End Sub

    ''' <summary>
    ''' Columns 0 and 1 hold the row's two module numbers. Flow and unit-cost cells (columns 2 and
    ''' 3) start editing on mouse-down unless both numbers match; a module's flow to itself is
    ''' locked by switching to programmatic edit mode. Columns 0 and 1 are locked too, and columns 4
    ''' and above leave the edit mode as it is.
    ''' </summary>
    Private Sub DataGridView2_CellMouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DataGridView2.CellMouseDown
        Dim s1, s2 As DataGridViewCell
        Dim response As Boolean

        If e.RowIndex < 0 Then
            Exit Sub
        Else
            s2 = DataGridView2.Item(0, e.RowIndex)
            s1 = DataGridView2.Item(1, e.RowIndex)
            response = (e.ColumnIndex = 2 Or e.ColumnIndex = 3) And s2.Value = s1.Value 'i.e. no response
            If response = True Then
                DataGridView2.EditMode = DataGridViewEditMode.EditProgrammatically
                Exit Sub
            End If

            If e.ColumnIndex = 2 Or e.ColumnIndex = 3 Then DataGridView2.BeginEdit(True)
            If e.ColumnIndex < 2 Then
                DataGridView2.EditMode = DataGridViewEditMode.EditProgrammatically
            End If
        End If
    End Sub

    Private Sub DataGridView2_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles DataGridView2.CellValidating
        Dim s0, s1, s2 As DataGridViewCell
        Dim T As Control
        If ReturnFromDataChange Then Exit Sub

        ' Only the flow and unit-cost columns are checked, and only while a cell is being edited.
        If e.ColumnIndex <= 1 Or e.ColumnIndex > 3 Then Exit Sub
        s0 = DataGridView2(e.ColumnIndex, e.RowIndex)
        If Not s0.IsInEditMode Then Exit Sub
        s2 = DataGridView2.Item(0, e.RowIndex)
        s1 = DataGridView2.Item(1, e.RowIndex)
        T = DataGridView2.EditingControl
        ' Non-numeric input is not rejected. It is replaced by the matrix value stored for this
        ' module pair; for example, typing "abc" in the flow cell of pair 2→5 brings back
        ' MatrixFlow(2,5).
        If ValidateNumeric(T.Text) = False Then
            Select Case e.ColumnIndex
                Case 2 'Flow
                    T.Text = MatrixFlow(CInt(s2.Value), CInt(s1.Value))
                Case 3 'Unit Cost
                    T.Text = MatrixUnit(CInt(s2.Value), CInt(s1.Value))
            End Select
        End If
        LoadFlowMatrixColumn()
    End Sub

    Private Sub DataGridView2_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView2.CellValueChanged
        Dim s0, s1, s2 As DataGridViewCell
        ' Row-by-row filling from code is ignored, both through the flag and while the grid still
        ' has fewer rows than Nblocks.
        If ReturnFromDataChange Then Exit Sub
        If DataGridView2.RowCount < Nblocks Then Exit Sub
        s0 = DataGridView2(e.ColumnIndex, e.RowIndex)
        s2 = DataGridView2.Item(0, e.RowIndex)
        s1 = DataGridView2.Item(1, e.RowIndex)
        ' The new value is read back from r2 at the same row and column and stored in the matrix
        ' cell named by columns 0 and 1. Val turns text that is not a number into 0.
        If e.ColumnIndex = 2 Then MatrixFlow(CInt(s2.Value), CInt(s1.Value)) = CSng(Val(r2(e.RowIndex).Item(e.ColumnIndex)))
        If e.ColumnIndex = 3 Then MatrixUnit(CInt(s2.Value), CInt(s1.Value)) = CSng(Val(r2(e.RowIndex).Item(e.ColumnIndex)))
        ' Cost is recomputed on every change to either column. For example, flow 4 and unit cost
        ' 2.5 give cost 10.
        MatrixCost(CInt(s2.Value), CInt(s1.Value)) = MatrixFlow(CInt(s2.Value), CInt(s1.Value)) * MatrixUnit(CInt(s2.Value), CInt(s1.Value))
        ' When ConSym is set, the (i,j) entries are mirrored into (j,i), so one edit updates both
        ' directions.
        If ConSym Then
            MatrixFlow(CInt(s1.Value), CInt(s2.Value)) = MatrixFlow(CInt(s2.Value), CInt(s1.Value))
            MatrixUnit(CInt(s1.Value), CInt(s2.Value)) = MatrixUnit(CInt(s2.Value), CInt(s1.Value))
            MatrixCost(CInt(s1.Value), CInt(s2.Value)) = MatrixCost(CInt(s2.Value), CInt(s1.Value))
        End If
        MatrixHasBeenModified = True
    End Sub

    Private Sub ButtonModuleZoomOut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonModuleZoomOut.Click

        Dim bx, by, bd As Single
        ' The zoom is based on the larger of BlocksDat columns 3 and 4 for the current module, and
        ' falls back to twice BUSDefaults(1) when both are zero. For example, 20 by 50 gives an x
        ' limit of 45. The y limit is scaled from its current value, so repeated clicks compound
        ' on y only.
        bx = BlocksDat(idCurrentModuleMainForm, 3)
        by = BlocksDat(idCurrentModuleMainForm, 4)
        bd = bx
        If by > bx Then bd = by
        If bd = 0 Then bd = 2 * BUSDefaults(1)
        Draw.xMin = 0
        Draw.yMin = 0
        Draw.yMax = 0.9 * Draw.yMax
        Draw.xMax = 0.9 * bd
        Draw.SetMinMaxForPictureBox()
        DrawModule()
    End Sub

    Private Sub mnuSaveAs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSaveAs.Click
        ' The flag is raised only for the duration of menuSave, so that routine can tell Save As
        ' from a plain save.
        SaveAsClicked = True
        menuSave()
        SaveAsClicked = False
    End Sub

    Private Sub mnuExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExport.Click
        ' Exporting requires at least one module.
        If Nblocks = 0 Then
            MsgBox("No Blocks to export!")
            Exit Sub
        End If
        Dim dlg As New VIPExport
        dlg.ShowDialog()

    End Sub

    Private Sub MenuItem20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem20.Click
        Dim dlg As New VIPAuthorize
        dlg.ShowDialog()
    End Sub

    Private Sub MenuItem18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem18.Click
        Dim dlg As New VIPAbout
        dlg.ShowDialog()
    End Sub

    Private Sub MenuItem19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem19.Click
        ' The licence dialog opens only when AuthorizationFlag is set; otherwise a message is
        ' shown.
        If AuthorizationFlag Then
            VIPLicense.ShowDialog()
        Else
            MsgBox("License information not found. Please contact sales@vendor.example for purchasing a license.")
        End If
    End Sub

    Private Sub pictureBanner_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pictureBanner.Click
        ' Opens the vendor web page in an external browser process.
        System.Diagnostics.Process.Start("IExplore", "www.vendor.example")
    End Sub


    ''' <summary>
    ''' Appends one table row for module IRow+1: IRow starts at 0 while BlocksDat rows start at 1.
    ''' </summary>
    Sub LoadDataGridRow2(ByVal IRow As Integer)
        OKGO = ConSym
        ' sets up Column headers
        For I = dt.Columns.Count To 11
            Dim myColumn As New DataColumn
            dt.Columns.Add()
        Next I
        ' Raising the flag keeps the change handlers from reacting to the row being added.
        ReturnFromDataChange = True

        Dim dr As DataRow
        dr = dt.NewRow()
        dr(0) = IRow + 1
        ' A zero in BlocksDat column 16 means Hard, and a zero in column 17 means Movable.
        If BlocksDat(IRow + 1, 16) = 0 Then dr(1) = "Hard" Else dr(1) = "Soft"
        If BlocksDat(IRow + 1, 17) = 0 Then dr(2) = "Movable" Else dr(2) = "Anchored"
        ' A zero in column 13 gives "N/A" for a soft module and "Fixed" for a hard one; any
        ' non-zero value gives "Variable".
        If BlocksDat(IRow + 1, 13) = 0 Then
            If BlocksDat(IRow + 1, 16) > 0 Then dr(3) = "N/A" Else dr(3) = "Fixed"
        Else
            dr(3) = "Variable"
        End If
        ' The remaining cells come from BlocksDat columns 9, 3, 4, 1, 10, 2, 11 and 12, in that
        ' order.
        dr(4) = BlocksDat(IRow + 1, 9)
        dr(5) = BlocksDat(IRow + 1, 3)
        dr(6) = BlocksDat(IRow + 1, 4)
        dr(7) = BlocksDat(IRow + 1, 1)
        dr(8) = BlocksDat(IRow + 1, 10)
        dr(9) = BlocksDat(IRow + 1, 2)
        dr(10) = BlocksDat(IRow + 1, 11)
        dr(11) = BlocksDat(IRow + 1, 12)

        dt.Rows.Add(dr)
        ' The flow column is reloaded while the flag is still up, and the flag is cleared only
        ' after that.
        LoadFlowMatrixColumn()
        OKGO = ConSym
        ReturnFromDataChange = False
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        CloseOptimizedLayout()
    End Sub

    Private Sub OptionCost1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptionCost1.CheckedChanged
        ' CheckedChanged fires on both checking and unchecking. This handler enables the weight
        ' box and sets it to 1.0, while the other option disables it and sets 0.0.
        TextWeight.Enabled = True
        TextWeight.Text = "1.0"
    End Sub

    Private Sub OptionCost0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptionCost0.CheckedChanged
        TextWeight.Enabled = False
        TextWeight.Text = "0.0"
    End Sub

    Private Sub DataGridView2_CellMouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DataGridView2.CellMouseMove
        pictureBanner.Image = My.Resources.BannerFlowCostMatrices
        If Nblocks = 0 Then Exit Sub
        ' The row number plus one is the target module, compared with the current module to choose
        ' the hint text. Self-flow cells get a fixed-value note, and other cells get an edit hint
        ' naming the pair.
        If e.ColumnIndex = 2 And e.RowIndex + 1 = idCurrentModuleMainForm Then LabelToolTipDatgridview2.Text = "Flow from  a module to itself is always zero."
        If e.ColumnIndex = 3 And e.RowIndex + 1 = idCurrentModuleMainForm Then LabelToolTipDatgridview2.Text = "Unit cost from a module to itself is always set to 1."
        If e.ColumnIndex = 2 And Not e.RowIndex + 1 = idCurrentModuleMainForm Then LabelToolTipDatgridview2.Text = "Double-click this cell to modify Flow F(" & Str(idCurrentModuleMainForm) & "," & Str(e.RowIndex + 1) & ")"
        If e.ColumnIndex = 3 And Not e.RowIndex + 1 = idCurrentModuleMainForm Then LabelToolTipDatgridview2.Text = "Double-click this cell to modify Unit Cost U(" & Str(idCurrentModuleMainForm) & "," & Str(e.RowIndex + 1) & ")"
        If e.ColumnIndex = 4 Then LabelToolTipDatgridview2.Text = "Cost of Flow C(" & Str(idCurrentModuleMainForm) & "," & Str(e.RowIndex + 1) & ")" & " = F(" & Str(idCurrentModuleMainForm) & "," & Str(e.RowIndex + 1) & ")" & "*U(" & Str(idCurrentModuleMainForm) & "," & Str(e.RowIndex + 1) & ")"
        If e.ColumnIndex < 2 Then LabelToolTipDatgridview2.Text = "This row shows flow data from Module " & Str(idCurrentModuleMainForm) & "  to " & Str(e.RowIndex + 1)
    End Sub

    Private Sub TextWeight_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextWeight.TextChanged
        ' Any non-numeric text is replaced by "1.0". That assignment raises TextChanged again, and
        ' the second pass accepts the value.
        If Not ValidateNumeric(TextWeight.Text) Then TextWeight.Text = "1.0"
    End Sub

    Private Sub PictureIcon_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureIcon.Click
        VIPAbout.ShowDialog()
    End Sub

    ''' <summary>
    ''' One handler serves a button, a toolbar item and a menu item. Distance constraints need at
    ''' least two modules, and the project is marked unsaved once the dialog closes, whatever its
    ''' result.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Click, ToolStripButtonDistance.Click, MenuItem9.Click
        If Nblocks <= 1 Then
            MsgBox("Enter module properties for at least two modules before specifying the constraints.")
            Exit Sub
        End If
        Me.AddOwnedForm(VIPDistance)
        VIPDistance.ShowDialog()
        ProjectSaved = False
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim bx, by, bd As Single
        bx = BlocksDat(idCurrentModuleMainForm, 3)
        by = BlocksDat(idCurrentModuleMainForm, 4)
        bd = bx
        If by > bx Then bd = by
        If bd = 0 Then bd = 2 * BUSDefaults(1)
        Draw.xMin = 0
        Draw.yMin = 0
        Draw.yMax = 1.1 * Draw.yMax
        Draw.xMax = 1.1 * bd
        Draw.SetMinMaxForPictureBox()
        DrawModule()
    End Sub

    Private Sub TextTitle_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextTitle.TextChanged

    End Sub

    Private Sub mnuIdentify_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuIdentify.Click
        Dim CPUId As String
        Dim MAC As String
        Dim HardDriveSerial As String
        ' The three identifiers are read before the folder is chosen. A cancelled dialog therefore
        ' writes nothing.
        CPUId = GetCPUId()
        HardDriveSerial = GetHDSerial()
        MAC = GetMAC()

        If FolderBrowserDialog1.ShowDialog() = Windows.Forms.DialogResult.Cancel Then Exit Sub
        ' The file is named after the CPU id and holds the CPU id, disk serial and MAC address,
        ' one per line. File.Create overwrites an existing file of that name.
        Dim filestream As System.IO.FileStream = System.IO.File.Create(FolderBrowserDialog1.SelectedPath & "\" & CPUId & ".TXT")
        Dim streamwriter As System.IO.StreamWriter = New System.IO.StreamWriter(filestream)
        streamwriter.WriteLine(CPUId)
        streamwriter.WriteLine(HardDriveSerial)
        streamwriter.WriteLine(MAC)
        streamwriter.Close()
        filestream.Close()
        MsgBox("Your PC Identification file has been created by the name " & CPUId & ".TXT in Folder " & FolderBrowserDialog1.SelectedPath)
    End Sub

    Private Sub Label5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label5.Click

    End Sub

    Private Sub DataGridView2_CellMouseLeave(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView2.CellMouseLeave

    End Sub

    Private Sub DataGridView2_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridView2.MouseLeave
        ' When the pointer leaves the grid, the hint returns to the table's general caption.
        LabelToolTipDatgridview2.Text = "Cost / Flow Matrix Input Table"
    End Sub

    Private Sub GroupBanner_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles GroupBanner.Enter
        pictureBanner.Image = My.Resources.Main_banner_final_Arial_Non_Italic_2
    End Sub

    Private Sub GroupBoxStatusTipFileNameDate_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles GroupBoxStatusTipFileNameDate.Enter

    End Sub

    ''' <summary>
    ''' Hovering over a command swaps the banner image to one matching that command.
    ''' </summary>
    Private Sub Button2_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Button2.MouseMove
        pictureBanner.Image = My.Resources.BannerDistance
    End Sub

    Private Sub buttonPlacement_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles buttonPlacement.MouseMove
        pictureBanner.Image = My.Resources.BannerAnchor
    End Sub

    Private Sub buttonPDPoints_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles buttonPDPoints.MouseMove
        pictureBanner.Image = My.Resources.BannerPD
    End Sub

    Private Sub RadioButtonOutputMode_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonOutputMode.CheckedChanged
        ' The handler acts only when output mode becomes checked. Without optimization results it
        ' falls back to input mode, which raises that option's own handler.
        If RadioButtonOutputMode.Checked = False Then Exit Sub
        If PlotFileOK = False Then
            MsgBox("Optimization results not found.")
            RadioButtonOutputMode.Checked = False
            RadioButtonInputMode.Checked = True
            Exit Sub
        End If

        If RadioButtonOutputMode.Checked = True Then
            For I = 0 To Nblocks - 1
                ' Each module's row is reloaded with its output data.
                Call LoadDataGridRowXYCENDIM(I)
            Next I
        End If
        ' Under Mono a grid filled from code has no current row until a cell is clicked.
        If DataGridView1.CurrentRow IsNot Nothing Then DataGridView1.Rows(DataGridView1.CurrentRow.Index).Selected = False
        ' The optimization groups are shown and the module graphic is hidden, and then the optimal
        ' layout and its values are drawn.
        groupOptimizationDetails.Visible = True
        groupOptimizationLayout.Visible = True
        groupModuleGraphicDisplay.Visible = False
        DrawOptimalLayout(DrawOptimalDisplay)
        OptimalDisplayTextValues()
    End Sub

    Private Sub RadioButtonInputMode_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonInputMode.CheckedChanged
        ' Returning to input mode reloads every module's input row, re-enables the grid and closes
        ' the optimized layout.
        If RadioButtonInputMode.Checked = False Then Exit Sub
        For I = 0 To Nblocks - 1
            Call LoadDataGridRow(I)
        Next I
        DataGridView1.Enabled = True
        CloseOptimizedLayout()
    End Sub

    Private Sub GroupBoxStatusTipFileNameDate_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles GroupBoxStatusTipFileNameDate.MouseMove
        pictureBanner.Image = My.Resources.Main_banner_final_Arial_Non_Italic_2
    End Sub
End Class
