Imports VB = Microsoft.VisualBasic

Partial Public Class VIPMainForm
    Inherits System.Windows.Forms.Form

#Region "DataGrid  "
    ' ===============================================================================
    '  Subs for Data Grid Menu
    ' ===============================================================================

    '-----------------------------------------------------
    'Input cells
    ' CellValueChanged: is called when user changes a cell
    '-----------------------------------------------------


    ''' <summary>
    ''' Handles clicks on the module grid in Input Mode. Column indexes here are zero-based: 1 Type,
    ''' 2 Mobility, 3 Orientation, 4 Area, 5 Length, 6 Width, 7 x-LLC, 8 y-LLC, 9 AR lower bound, 10
    ''' AR upper bound, 11 discrete AR set ID. Any click on a data row ends with the derived cells
    ''' of that row being recomputed and the drawing refreshed, whatever the column.
    ''' </summary>
    Private Sub DataGridView1_CellMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DataGridView1.CellMouseClick
        ' enable disable toggle area

        Dim DataGridViewcell, Cell2 As DataGridViewCell
        Dim tmpVal, tmpVal2 As Single
        ' With no modules loaded there is no row in r to read.
        If Nblocks = 0 Then
            ' No Problem file loaded
            Exit Sub
        End If

        ' A click on the column header has no module row behind it.
        If e.RowIndex < 0 Then
            Exit Sub
        End If

        If RadioButtonOutputMode.Checked = True Then
            MsgBox("The data display is in ""Output Mode"". To edit module data, turn on the ""Input Mode"".")
            Exit Sub
        End If

        ' CurRow is a form field that CellValueChanged also uses as the target row, so it has to
        ' be set here before any edit starts. A right click does not move the current cell, so
        ' the clicked cell is taken from e.
        If e.RowIndex <> CurRow Then
            CurRow = e.RowIndex
            ' data grid row has changed
        End If

        DataGridViewcell = DataGridView1.Item(e.ColumnIndex, e.RowIndex)
        CurCol = e.ColumnIndex

        Select Case CurCol
            Case 1 'Type
                ' EditProgrammatically stops the click from opening a text editor, so this column
                ' changes only through the toggle code below. The mode is not set back afterwards,
                ' so typing is possible only where BeginEdit is called.
                DataGridView1.EditMode = DataGridViewEditMode.EditProgrammatically
                ' if current value is "Soft" go to a dialog to ask the user for dimensions and
                ' move current value to hard and orientation to fixed
                If DataGridViewcell.Value = "Soft" Then
                    ' Cleared first so that a cancel from an earlier switch does not abort this
                    ' one.
                    VIPHardDimensionsCancelled = False
                    VIPHardDimensions.ShowDialog()
                    ' On cancel the row stays Soft and nothing below runs, including the redraw.
                    If VIPHardDimensionsCancelled = True Then Exit Sub
                    DataGridViewcell.Value = "Hard"
                    Cell2 = DataGridView1.Item(3, CurRow) 'orientation
                    Cell2.Value = "Fixed"
                    Cell2 = DataGridView1.Item(5, CurRow)
                    Cell2.Value = HardLength
                    Cell2 = DataGridView1.Item(6, CurRow)
                    Cell2.Value = HardWidth
                    ' Hard modules carry no discrete aspect ratio set. ID 0 means none.
                    Cell2 = DataGridView1.Item(11, CurRow)
                    Cell2.Value = 0 'do not allow aspect ratio set for "hard"
                Else
                    'grid is in edit mode, call again to toggle
                    DataGridViewcell.Value = "Soft"
                    Cell2 = DataGridView1.Item(3, CurRow) 'orientation
                    Cell2.Value = "Variable"
                    Cell2 = DataGridView1.Item(9, CurRow)
                    ' The switch to Soft loads the default bounds from BUSDefaults(4) and (5), so
                    ' the row's earlier bounds are not kept.
                    Cell2.Value = BUSDefaults(4)
                    Cell2 = DataGridView1.Item(10, CurRow)
                    Cell2.Value = BUSDefaults(5)
                    Cell2 = DataGridView1.Item(11, CurRow)
                    Cell2.Value = 0 'default to no aspect ratio set
                End If
            Case 2 'Mobility
                ' if current value is "movable" go to a dialog to ask the user to specify LLC at which
                ' the module should be anchored. Also the orientation will be set to "fixed".
                ' The anchored module will not be moved during the optimization
                DataGridView1.EditMode = DataGridViewEditMode.EditProgrammatically
                ' The checks read r, not the grid cell, so r(CurRow) must hold the module shown in
                ' grid row CurRow.
                If r(CurRow)(1) = "Soft" Then
                    DataGridViewcell.Value = "Movable" ' Soft modules must remain unanchored
                    Exit Sub
                End If
                ' Anchoring fixes the orientation and resets both LLC cells to "Not Placed". The
                ' coordinates are then entered through VIPAnchor from the LLC columns.
                If r(CurRow)(2) = "Movable" Then
                    'grid is in edit mode, call again to toggle
                    DataGridViewcell.Value = "Anchored"
                    'cancel the orientator
                    Cell2 = DataGridView1.Item(3, CurRow)
                    Cell2.Value = "Fixed"
                    'cancel LLC
                    Cell2 = DataGridView1.Item(7, CurRow)
                    Cell2.Value = "Not Placed"
                    Cell2 = DataGridView1.Item(8, CurRow)
                    Cell2.Value = "Not Placed"
                Else
                    'grid is in edit mode, call again to toggle
                    DataGridViewcell.Value = "Movable"
                End If
            Case 3 'Orientation
                ' if current value is "fixed" and the module type is "hard", set it to "variable"
                ' meaning that the orientation is allowed to rotate by 90 deg
                DataGridView1.EditMode = DataGridViewEditMode.EditProgrammatically
                ' Only Hard, Movable modules may toggle orientation. This is the same rule the
                ' hover text in CellMouseMove states.
                If r(CurRow)(1) = "Soft" Then
                    'soft modules cannot be oriented
                    If r(CurRow)(1) = "Soft" Then
                        LabelToolTipDataGrid.Text = "A soft module may not rotate like a hard module."
                    End If
                    Exit Sub
                End If
                If r(CurRow)(2) = "Anchored" Then
                    If r(CurRow)(2) = "Anchored" Then
                        LabelToolTipDataGrid.Text = "Orientation of an anchored modules is fixed."
                    End If
                    Exit Sub
                End If
                If r(CurRow)(3) = "Fixed" Then
                    'grid is in edit mode, call again to toggle
                    DataGridViewcell.Value = "Variable"
                Else
                    'grid is in edit mode, call again to toggle
                    DataGridViewcell.Value = "Fixed"
                End If
            Case 4 'Area
                'changes are not allowed for Hard modules
                'at this stage only allow data entry for area, cell modification by directly typing
                If r(CurRow)(1) = "Soft" Then
                    ' BeginEdit(True) opens the editor with the text selected, so typing replaces
                    ' the old value. CellValidating then checks what was typed.
                    DataGridView1.BeginEdit(True)
                Else
                    DataGridView1.EditMode = DataGridViewEditMode.EditProgrammatically
                    LabelToolTipDataGrid.Text =
                        "User may not modify Area of Hard modules. Modify its width and length."
                End If

            Case 5 ' Length
                If r(CurRow)(1) = "Soft" Then
                    'optimmum length will be computed upon saving
                    DataGridView1.EditMode = DataGridViewEditMode.EditProgrammatically
                    LabelToolTipDataGrid.Text =
                       "Length of a soft module will be optimized by VIP-RALBEVO." +
                        "It cannot be changed by the user."
                Else
                    DataGridView1.BeginEdit(True)
                End If

            Case 6 ' Width
                If r(CurRow)(1) = "Soft" Then
                    'optimmum width will be computed upon saving
                    DataGridView1.EditMode = DataGridViewEditMode.EditProgrammatically

                    LabelToolTipDataGrid.Text =
                       "Width of a soft module will be optimized by VIP-RALBEVO." +
                        "It cannot be changed by the user."
                Else
                    DataGridView1.BeginEdit(True)
                End If
            Case 7 ' x-LLC
                DataGridView1.EditMode = DataGridViewEditMode.EditProgrammatically
                If r(CurRow)(2) = "Movable" Then
                    LabelToolTipDataGrid.Text =
                       "LLC of  a movable module is optimized by VIP-RALBEVO." +
                        "It cannot be changed by the user."
                Else
                    ' The anchor dialog opens only for anchored modules. Movable ones keep
                    ' optimizer-chosen coordinates.
                    VIPAnchor.ShowDialog()
                End If
            Case 8 ' y-LLC
                DataGridView1.EditMode = DataGridViewEditMode.EditProgrammatically
                If r(CurRow)(2) = "Movable" Then
                    LabelToolTipDataGrid.Text =
                       "LLC of  a movable module is optimized by VIP-RALBEVO." +
                        "It cannot be changed by the user."
                Else
                    VIPAnchor.ShowDialog()
                End If
            Case 9  'Aspect Ratio LB
                DataGridView1.EditMode = DataGridViewEditMode.EditProgrammatically
                If r(CurRow)(1) = "Hard" Then
                    ' cannot modify Aspect ratio lower bound for hard module
                    DataGridView1.EditMode = DataGridViewEditMode.EditProgrammatically
                    LabelToolTipDataGrid.Text = "Aspect ratio of a hard module is fixed." +
                        " It is calculated from the user-specified diemnsions of the module."
                Else
                    DataGridView1.BeginEdit(True)
                End If
            Case 10 'Aspect Ratio UB
                DataGridView1.EditMode = DataGridViewEditMode.EditProgrammatically
                If r(CurRow)(1) = "Hard" Then
                    ' cannot modify Aspect ratio upper bound for hard module
                    LabelToolTipDataGrid.Text = "Aspect ratio of a hard module is fixed." +
                        " It is calculated from the user-specified diemnsions of the module."
                Else
                    DataGridView1.BeginEdit(True)
                End If
            Case 11 'Discrete Aspect Ratio Set ID
                If r(CurRow)(1) = "Hard" Then
                    ' aspect ratio sets apply to soft modules only
                    DataGridView1.EditMode = DataGridViewEditMode.EditProgrammatically
                    LabelToolTipDataGrid.Text = "Aspect ratio sets can be specified for Soft modules only."
                Else

                    'use left click for counting up 
                    If e.Button = Windows.Forms.MouseButtons.Left Then
                        ' Left click counts up. No upper limit is checked here.
                        DataGridViewcell.Value += 1
                    End If

                    'use right click for counting down  
                    If e.Button = Windows.Forms.MouseButtons.Right Then
                        ' Right click stops at 0, so clicking never makes the ID negative.
                        If DataGridViewcell.Value = 0 Then Exit Sub
                        DataGridViewcell.Value -= 1
                    End If
                End If
        End Select
        ' update DataTable and View module
        If r(CurRow)(1) = "Hard" Then
            ' Hard modules derive area and aspect ratio from length (column 5) and width (column
            ' 6). Example: length 4 and width 2 give area 8 and ratio 2 / 4 = 0.5, and both bounds
            ' get that same value. Str writes a leading space for positive numbers and always uses
            ' "." as the decimal point, which Val reads back.
            tmpVal = Val(r(CurRow)(5))
            tmpVal2 = Val(r(CurRow)(6))

            ModifyCell(4, CurRow, Str(Math.Round(CDbl(tmpVal * tmpVal2), 3))) ' area
            ModifyCell(9, CurRow, Str(Math.Round(CDbl(tmpVal2 / tmpVal), 3))) ' Aspect ratio min
            ModifyCell(10, CurRow, Str(Math.Round(CDbl(tmpVal2 / tmpVal), 3)))
        Else
            ' if the type is changed then calculate the new lengths
            tmpVal = Val(r(CurRow)(4))
            tmpVal2 = Math.Sqrt(tmpVal)
            ' Every click on a Soft row forces Movable, and orientation, length and width "N/A".
            ' This also replaces the "Variable" orientation written when switching to Soft above.
            ' Val reads "N/A" as 0.
            ModifyCell(2, CurRow, "Movable")
            ModifyCell(3, CurRow, "N/A")
            ModifyCell(5, CurRow, "N/A")
            ModifyCell(6, CurRow, "N/A")
        End If


        ' Grid rows are zero-based and module IDs are one-based. CellMouseMove compares its
        ' one-based row against this value.
        idCurrentModuleMainForm = CurRow + 1

        'redraw the flow matrix column
        LoadFlowMatrixColumn()


        ' show project status changes (asterisk) and save button will be
        ' enabled if user changes any data
        If DataRowModified Then
            ProjectStatusReset()
        End If
        Draw.DrawGrid()
        DrawModule()
    End Sub

    ''' <summary>
    ''' Hover help and banner for the module grid. Row and column are shifted to one-based here. The
    ''' header row (RowIndex -1) becomes 0, and the Case numbers are one higher than in the click
    ''' handler. r is therefore read at CurRow - 1.
    ''' </summary>
    Private Sub DataGridView1_CellMouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DataGridView1.CellMouseMove
        ' These locals hide the form fields, so hovering never changes the row that the click and
        ' value-change handlers use.
        Dim CurRow, CurCol As Integer
        Dim Cell As DataGridViewCell

        If Nblocks = 0 Then ' No Problem file is open
            Exit Sub
        End If


        CurRow = e.RowIndex + 1
        CurCol = e.ColumnIndex + 1

        Cell = DataGridView1.CurrentCell
        If RadioButtonInputMode.Checked Then
            Select Case CurCol
                Case 1 'Module ID
                    pictureBanner.Image = My.Resources.BannerModuleGeometry
                    If CurRow = 0 Then
                        LabelToolTipDataGrid.Text = "Module ID: Click module ID listed in this column to display and edit a module"
                    Else
                        ' Both sides are one-based module numbers.
                        If idCurrentModuleMainForm <> CurRow Then
                            LabelToolTipDataGrid.Text = "Module " & CurRow & ": Click to edit it."
                        Else
                            LabelToolTipDataGrid.Text = "Module: " & CurRow & ": has been slected for editing. Click any of the properties to modify"
                        End If
                    End If


                Case 2 'Type
                    pictureBanner.Image = My.Resources.BannerHardSoft
                    If CurRow = 0 Then
                        LabelToolTipDataGrid.Text = "Type: Click cells in this column to toggle between ""Hard"" and ""Soft""."
                    Else
                        If r(CurRow - 1)(1) = "Hard" Then
                            LabelToolTipDataGrid.Text = "Module " & CurRow & " is Hard. Click this cell to change it to a Soft module. Note: Changing from Hard to Soft results in a module of the same area with variable dimensions."
                        Else
                            LabelToolTipDataGrid.Text = "Module " & CurRow & " is Soft. Click this cell to change it to a Hard module."
                        End If
                    End If
                Case 3 'Mobility
                    pictureBanner.Image = My.Resources.BannerAnchor
                    If CurRow = 0 Then
                        LabelToolTipDataGrid.Text = "Mobility: Click cells in this column to toggle between ""Movable"" and ""Anchored"". Anchored modules remain at user-specified locations during optimization."
                    Else
                        If r(CurRow - 1)(2) = "Movable" Then
                            If r(CurRow - 1)(1) = "Hard" Then
                                LabelToolTipDataGrid.Text = "Module " & CurRow & " is Movable. Click this cell to convert it to an ""Anchored"" module."
                            Else
                                LabelToolTipDataGrid.Text = "Module " & CurRow & " is Movable but Soft. It cannot be converted to ""Anchored""."
                            End If
                        Else
                            LabelToolTipDataGrid.Text = "Module " & CurRow & " is Anchored. Click this cell to convert it to a ""Movable"" module."
                        End If
                    End If
                Case 4 'Orientation
                    pictureBanner.Image = My.Resources.BannerOrientation
                    If CurRow = 0 Then
                        LabelToolTipDataGrid.Text =
                        "Orientation: Click cells in this column to toggle the Orientaion of Hard modules between ""Fixed"" and ""Variable"". "
                    Else
                        ' Same condition the click handler enforces before it toggles orientation.
                        If r(CurRow - 1)(2) = "Movable" And
                            r(CurRow - 1)(1) = "Hard" Then
                            If r(CurRow - 1)(3) = "Fixed" Then
                                LabelToolTipDataGrid.Text =
                                "Module " & CurRow & " is of ""Fixed"" orientation. Click this cell to convert its orientation to ""Variable"" to allow it to rotate by 90 degrees during optimization."
                            Else
                                LabelToolTipDataGrid.Text =
                                 "Module " & CurRow & " has ""Variable"" orientaion. Click this cell to convert its orientation to ""Fixed"" so it is not allowed to rotate during optimization."
                            End If
                        Else
                            LabelToolTipDataGrid.Text =
                                 "Module " & CurRow & " cannot be converted to ""Variable"" orientation. Only Hard modules that are Movable may have variable orientation."
                        End If
                    End If
                Case 5 'Area
                    pictureBanner.Image = My.Resources.BannerModuleGeometry
                    If CurRow = 0 Then
                        LabelToolTipDataGrid.Text =
                        "Area: Click cells in this column to edit areas of Soft modules. Areas of Hard modules are based on user-specified Length and Width of modules."
                    Else
                        If r(CurRow - 1)(1) = "Hard" Then
                            LabelToolTipDataGrid.Text =
                                "Area of a hard module is based on user-specified Length and Width of the module. It cannot be modified by the user."
                        Else
                            LabelToolTipDataGrid.Text =
                       "Click this cell and type in the desired area of Module " & CurRow & "."
                        End If
                    End If
                Case 6 'Length
                    pictureBanner.Image = My.Resources.BannerModuleGeometry
                    If CurRow = 0 Then
                        LabelToolTipDataGrid.Text =
                        "Length: Length of a Hard module may be modified by the user. Length of a Soft module is based on the optimal aspect ratio determiend by RALBEVO."
                    Else
                        If r(CurRow - 1)(1) = "Soft" Then
                            LabelToolTipDataGrid.Text =
                          "Length of a Soft module is based on the optimal aspect ratio determiend by RALBEVO and cannot be specified by the user."
                        Else
                            LabelToolTipDataGrid.Text =
                             "Click this cell to specify the desired Length of Module " & CurRow & "."
                        End If
                    End If
                Case 7 ' Width
                    pictureBanner.Image = My.Resources.BannerModuleGeometry
                    If CurRow = 0 Then
                        LabelToolTipDataGrid.Text =
                         "Width: Width of a Hard module may be modified by the user. Width of a Soft module is based on the optimal aspect ratio determiend by RALBEVO."
                    Else
                        If r(CurRow - 1)(1) = "Soft" Then
                            LabelToolTipDataGrid.Text =
                          "Width of a Soft module is based on the optimal aspect ratio determiend by RALBEVO and cannot be specified by the user."
                        Else
                            LabelToolTipDataGrid.Text =
                             "Click this cell to specify the desired Width of Module " & CurRow & "."
                        End If
                    End If
                Case 8 'x-LLC
                    pictureBanner.Image = My.Resources.BannerModuleGeometry
                    If CurRow = 0 Then
                        LabelToolTipDataGrid.Text =
                        "X-LLC: X-coordinate of the LLC (Lower Left Corner) of Anchored modules are to be specified by the user."
                    Else
                        If r(CurRow - 1)(2) = "Anchored" Then
                            LabelToolTipDataGrid.Text =
                         "Click this cell to type in the X-coordinate of the LLC of Module " & CurRow & "."
                        Else
                            LabelToolTipDataGrid.Text =
                          "X-coordinate of the LLC of this module will be determined by VIP-RALBEVO."
                        End If
                    End If
                Case 9 'y-LLC
                    pictureBanner.Image = My.Resources.BannerModuleGeometry
                    If CurRow = 0 Then
                        LabelToolTipDataGrid.Text =
                       "Y-LLC: Y-coordinate of the LLC (Lower Left Corner) of Anchored modules are to be specified by the user."
                    Else
                        If r(CurRow - 1)(2) = "Anchored" Then
                            LabelToolTipDataGrid.Text =
                        "Click this cell to type in the Y-coordinate of the LLC of Module " & CurRow & "."
                        Else
                            LabelToolTipDataGrid.Text =
                           "Y-coordinate of the LLC of this module will be determined by VIP-RALBEVO."
                        End If
                    End If
                Case 10 'Aspect Ratio LB
                    pictureBanner.Image = My.Resources.Main_banner_final_Arial_Non_Italic_2
                    If CurRow = 0 Then
                        LabelToolTipDataGrid.Text =
                      "AR-LB: Lower Bound on the aspect ratios of Soft modules are to be specified by the user."
                    Else
                        If r(CurRow - 1)(1) = "Soft" Then
                            LabelToolTipDataGrid.Text =
                         "Click this cell to type in the desired value of the lower bound on the aspect ratio of Module " & CurRow & "."
                        Else
                            LabelToolTipDataGrid.Text =
                            "Aspect ratio is the ratio of user-specified width (along y) and length (along x). For Hard modules, AR-LB = AR-UB."
                        End If
                    End If
                Case 11 'Aspect ratio UB
                    pictureBanner.Image = My.Resources.Main_banner_final_Arial_Non_Italic_2
                    If CurRow = 0 Then
                        LabelToolTipDataGrid.Text =
                         "AR-UB: Upper Bound on the aspect ratios of Soft modules are to be specified by the user."
                    Else
                        If r(CurRow - 1)(1) = "Soft" Then
                            LabelToolTipDataGrid.Text =
                            "Click this cell to type in the desired value of the upper bound on the aspect ratio of Module " & CurRow & "."
                        Else
                            LabelToolTipDataGrid.Text =
                          "Aspect ratio is the ratio of user-specified width (along y) and length (along x). For Hard modules, AR-LB = AR-UB."
                        End If
                    End If
                Case 12
                    pictureBanner.Image = My.Resources.Main_banner_final_Arial_Non_Italic_2
                    If CurRow = 0 Then
                        LabelToolTipDataGrid.Text =
                       "AR-Set: The user may specify a set of discrete aspect ratios for Soft modules. ID = 0, means the module has no Discrete Aspect Ratio Set."
                    Else
                        If r(CurRow - 1)(1) = "Soft" Then
                            LabelToolTipDataGrid.Text =
                           "Left-click or right-click this cell to specify the Discrete Aspect Ratio set ID for Module " & CurRow & "."
                        Else
                            LabelToolTipDataGrid.Text =
                           "Discrete Aspect Ratio set ID does not apply to Hard Modules."
                        End If
                    End If
            End Select

        Else
            ' In Output Mode the text is the same for every cell, and only the banner follows the
            ' column.
            LabelToolTipDataGrid.Text =
     "Output Mode: All the data displayed in the above table is for the optimized layout."
            Select Case CurCol
                Case 1 'Module ID
                    pictureBanner.Image = My.Resources.BannerModuleGeometry

                Case 2 'Type
                    pictureBanner.Image = My.Resources.BannerHardSoft

                Case 3 'Mobility
                    pictureBanner.Image = My.Resources.BannerAnchor

                Case 4 'Orientation
                    pictureBanner.Image = My.Resources.BannerOrientation

                Case 5 'Area
                    pictureBanner.Image = My.Resources.BannerModuleGeometry

                Case 6 'Length
                    pictureBanner.Image = My.Resources.BannerModuleGeometry

                Case 7 ' Width
                    pictureBanner.Image = My.Resources.BannerModuleGeometry

                Case 8 'x-LLC
                    pictureBanner.Image = My.Resources.BannerModuleGeometry

                Case 9 'y-LLC
                    pictureBanner.Image = My.Resources.BannerModuleGeometry

                Case 10 'Aspect Ratio LB
                    pictureBanner.Image = My.Resources.Main_banner_final_Arial_Non_Italic_2

                Case 11 'Aspect Ratio UB
                    pictureBanner.Image = My.Resources.Main_banner_final_Arial_Non_Italic_2

                Case 12
                    pictureBanner.Image = My.Resources.Main_banner_final_Arial_Non_Italic_2

            End Select


        End If


    End Sub


    ''' <summary>
    ''' When the typed text is not numeric, it puts the module's stored BlocksDat value back into
    ''' the editor and keeps the cell in edit, so the old value is what gets committed next.
    ''' </summary>
    Private Sub DataGridView1_CellValidating(sender As Object, e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles DataGridView1.CellValidating
        Dim mycell As DataGridViewCell
        Dim mytextbox As Control

        ' Set while values are being changed from code, so those changes skip validation.
        If ReturnFromDataChange = True Then
            'avoid recursion
            Exit Sub
        End If

        mycell = DataGridView1.Item(e.ColumnIndex, e.RowIndex)
        mytextbox = DataGridView1.EditingControl

        ' columns before the area column are not edited by typing
        If e.ColumnIndex < 4 Then
            Exit Sub
        End If

        ' EditingControl exists only while the cell is being edited, so its Text is read only
        ' inside this check.
        If mycell.IsInEditMode Then
            If Not (ValidateNumeric(mytextbox.Text)) Then
                Select Case e.ColumnIndex
                    Case 4
                        ' BlocksDat rows are one-based module numbers, and its column layout
                        ' differs from the grid's.
                        mytextbox.Text = BlocksDat(e.RowIndex + 1, 9)
                    Case 5
                        mytextbox.Text = BlocksDat(e.RowIndex + 1, 3)
                    Case 6
                        mytextbox.Text = BlocksDat(e.RowIndex + 1, 4)
                    Case 7
                        mytextbox.Text = BlocksDat(e.RowIndex + 1, 1)
                    Case 8
                        mytextbox.Text = BlocksDat(e.RowIndex + 1, 2)
                    Case 9
                        mytextbox.Text = BlocksDat(e.RowIndex + 1, 10)
                    Case 10
                        mytextbox.Text = BlocksDat(e.RowIndex + 1, 11)
                    Case 11
                        mytextbox.Text = BlocksDat(e.RowIndex + 1, 12)

                End Select
                ' Mono commits the text as it was typed unless the edit is held here.
                e.Cancel = True
            End If
        End If

    End Sub

#End Region

    ''' <summary>
    ''' Also fires when code writes cells, such as the toggles and ModifyCell, so the guards below
    ''' filter out those calls.
    ''' </summary>
    Private Sub DataGridView1_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellValueChanged
        'user has modified the cell value

        ' e.ColumnIndex give the column number of modified cell
        ' e.RowIndex gives the row number of modified cell

        Dim LL, AA As Single

        If RadioButtonOutputMode.Checked = True Then
            ' Changed happen only in input mode
            Exit Sub
        End If

        ' Values pushed from ShowModule must not be copied back into BlocksDat.
        If ComingFromOtherForm Then Exit Sub ' the call from ShowModule changed the value of cell

        ' ModifyCell below writes another cell and raises this event again.
        If ReturnFromDataChange = True Then
            'avoid recursiion
            Exit Sub
        End If

        ' The refresh below waits until the flow grid holds a row for every module, for example
        ' while a project is still loading.
        If DataGridView2.RowCount < Nblocks Then
            ' No project is open
            Exit Sub
        End If

        If Nblocks = 0 Then
            ' No data row
            Exit Sub
        End If


        ' Only the area is refreshed here. Example: length 3 and width 5 give 15. The aspect ratio
        ' cells catch up on the next click, through the click handler.
        If r(e.RowIndex)(1) = "Hard" Then
            If e.RowIndex >= 0 Then
                If e.ColumnIndex = 5 Or e.ColumnIndex = 6 Then
                    LL = Val(r(e.RowIndex)(5))
                    AA = Val(r(e.RowIndex)(6))
                    ModifyCell(4, CurRow, Str(Math.Round(CDbl(LL * AA), 3))) 'cell at column (4) is updated
                End If
            End If
        End If

        ' Copies the row last set by a click, converted to a one-based module number.
        TransferDataGridRowToBlocksDat(CurRow + 1)
        LoadFlowMatrixColumn()
        Draw.DrawGrid()
        DrawModule()
        ' Marks the module as changed.
        ModuleHasBeenModified = True
    End Sub

    ''' <summary>
    ''' Copies every grid row into BlocksDat. Output Mode is skipped because the grid then shows
    ''' optimized results, which would overwrite the input data.
    ''' </summary>
    Public Sub TransferDataGridToBlocksDat()
        'In this subroutine, the program reads the entire datagrid values and copies them 
        ' in the array of blocksdat (data type array of string)
        'Subroutine transfer datagrid column to the corresponding BlocksDat part

        If RadioButtonOutputMode.Checked = True Then
            ' No need to transfer as Input Mode is off
            Exit Sub
        End If

        ' The title is taken from its text box together with the module rows.
        Title = TextTitle.Text

        ' Module numbers run from 1. With Nblocks = 0 nothing is copied.
        For I = 1 To Nblocks
            TransferDataGridRowToBlocksDat(I)
        Next

    End Sub

    ' This part of VB code is for Data Grid View 

End Class
