Imports System.Threading.Thread

Partial Public Class VIPMainForm
    Inherits System.Windows.Forms.Form

#Region " Single Step First Module Display Animation "

    Private Sub buttonNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonNext.Click
        'This procedure is invoked when the user hits the "Next" button. 

        If Nblocks = 0 Then Exit Sub

        ' Ids are 1-based and stop at Nblocks. Grid rows are 0-based, hence the minus one.
        If idCurrentModuleMainForm < Nblocks Then idCurrentModuleMainForm += 1

        LoadDataGridRow(idCurrentModuleMainForm - 1)
        DrawModule()

        DataGridView1.Rows(idCurrentModuleMainForm - 1).Selected = True

    End Sub

    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick

        'This timer will be invoked when the first module is being created, to animate it on screen. 

        'First blink function (FirstSoft) is TRUE when module was NEVER drawn before..
        'In this case, module is soft (outline) when firstSoft=true, then 
        'Non-Soft drawing after the soft blink is done (firstsoft=false). 

        Dim SoftLength As Single
        Dim SoftWidth As Single
        Dim A0 As Single
        Dim L0 As Single
        Dim L1 As Single

        ' KK counts up while firstSoft is True and down while it is False, so the outline swings
        ' from L0 to L1 and back on every cycle. These are two separate If blocks, not If/Else, so
        ' on the tick where the phase flips the second block also runs in that same tick.
        If firstSoft = True Then

            If I = 0 Then
                Sleep(500)
                I = 1
            End If

            A0 = BlocksDat(idCurrentModuleMainForm, 9)
            L0 = BlocksDat(idCurrentModuleMainForm, 10)
            L1 = BlocksDat(idCurrentModuleMainForm, 11)

            ' The value runs linearly from L0 at KK = 0 to L1 at KK = 100. The clamp only matters
            ' once KK passes 100. With L0 = 2, L1 = 8 and KK = 50 it gives 5.
            SoftWidth = L0 + KK * (L1 - L0) / 100.0!
            If SoftWidth > L1 Then SoftWidth = L1

            ' Length is the square root of A0 over the interpolated value, and width is then
            ' recomputed as A0 over length. This way the drawn rectangle always has area A0, and
            ' the ratio of width to length equals the interpolated value. For A0 = 100 and a value
            ' of 4: length = 5, width = 20, 5 × 20 = 100 and 20 / 5 = 4.
            SoftLength = CSng(Math.Sqrt(A0 / SoftWidth))
            SoftWidth = A0 / SoftLength

            Draw.Clear()
            PictureBox1.Invalidate()

            Draw.penColor = System.Drawing.Color.RosyBrown
            Draw.lineWidth = 1
            Draw.DrawGrid()

            Draw.penColor = System.Drawing.Color.Black
            Draw.lineWidth = 3
            Draw.Rectangle(0, 0, SoftLength, SoftWidth)
            Draw.Text(CStr(idCurrentModuleMainForm), SoftLength / 2, SoftWidth / 2)

            PictureBox1.Invalidate()

            ' After the tick where KK reaches 101, firstSoft turns False and the down phase starts
            ' from 101, clamped to L1.
            KK += 1
            If KK > 100 Then

                firstSoft = False
                I = 0

            End If

        End If

        If firstSoft = False Then

            If I = 0 Then
                Sleep(500)
                I = 1  'just used the variable I to hold the Sleep Flag. It is not acutally used as an index .
            End If

            A0 = BlocksDat(idCurrentModuleMainForm, 9)
            L0 = BlocksDat(idCurrentModuleMainForm, 10)
            L1 = BlocksDat(idCurrentModuleMainForm, 11)

            SoftWidth = L0 + KK * (L1 - L0) / 100.0!
            If SoftWidth > L1 Then SoftWidth = L1

            SoftLength = CSng(Math.Sqrt(A0 / SoftWidth))
            SoftWidth = A0 / SoftLength

            Draw.Clear()
            PictureBox1.Invalidate()

            Draw.penColor = System.Drawing.Color.RosyBrown
            Draw.lineWidth = 1
            Draw.DrawGrid()
            Draw.penColor = System.Drawing.Color.Black
            Draw.lineWidth = 3

            Draw.Rectangle(0, 0, SoftLength, SoftWidth)
            Draw.Text(CStr(idCurrentModuleMainForm), SoftLength / 2, SoftWidth / 2)

            PictureBox1.Invalidate()

            KK -= 1

            ' At KK = -1 the up phase starts again. The timer keeps running until
            ' ClearSoftModuleDisplay or ButtonCreate_Click disables it.
            If KK < 0 Then
                firstSoft = True
                I = 0
            End If
        End If


    End Sub

    Private Sub SoftModuleDisplay()
        'Turns ON the timer which displays the module as soft outline.
        'This procedure is called TWICE. One for when the single step display first module selection change.
        'The second time is called when the first module is being created. This is a SINGLE step animation.
        'The Animation starts with Soft outline, followed by a non-soft rectangle of module dimensions. 
        Timer2.Enabled = True
        Timer2.Start()
        ' KK is reset after Start. Tick runs on this same UI thread, so no tick can see the old
        ' count first.
        KK = 0
    End Sub

    Private Sub ClearSoftModuleDisplay()
        'Turns OFF the timer which displays the module as soft outline.
        Timer2.Stop()
        Timer2.Enabled = False
        KK = 0
    End Sub

#End Region

    Private Sub textGridsize_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles textGridsize.TextChanged
        'This procedure is invoked when the user has changed the Grid Size textbox

        If ValidateNumeric(textGridsize.Text) = False Then textGridsize.Text = "1"
        If formLoading = True Then Exit Sub

        ' SnapIncrement is also the step used to snap the coordinates shown over the optimized
        ' layout.
        SnapIncrement = CSng(Val(textGridsize.Text))

        Draw.Clear()
        PictureBox1.Invalidate()

        Draw.penColor = System.Drawing.Color.RosyBrown
        Draw.gridSpacing = SnapIncrement
        Draw.DrawGrid()

        DrawModule()

    End Sub

    Private Sub buttonZoomAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonZoomAll.Click
        'Purpose: Resets zoom to full Size.

        Dim BoxOL As Single
        Dim BoxLL As Single
        Dim BoxSize As Single

        BoxOL = BlocksDat(idCurrentModuleMainForm, 3)
        BoxLL = BlocksDat(idCurrentModuleMainForm, 4)

        ' The view is a square sized to the larger of BlocksDat columns 3 and 4, so the module
        ' keeps its proportions. When both are 0 it falls back to twice BUSDefaults(1); with a
        ' default of 5 the view spans 0 to 10.
        BoxSize = BoxOL
        If BoxLL > BoxOL Then BoxSize = BoxLL

        If BoxSize = 0.0 Then BoxSize = 2 * BUSDefaults(1)

        Draw.xMin = 0
        Draw.yMin = 0
        Draw.yMax = BoxSize
        Draw.xMax = BoxSize

        Draw.SetMinMaxForPictureBox()
        DrawModule()

    End Sub

    Private Sub mnuGenerateAspectRatio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuGenerateAspectRatio.Click, ToolStripButtonGenerateAR.Click
        'This new feature lets a user create a list of random aspect ratio values based on the min and max set by the preference menu button.
        'The list is displayed on the second column of a new dialog box's data grid.
        'They can be cherry-picked or they can all be assigned to a module by clicking the ASSIGN button.
        'Once the random list is generated, it stays in memory EVEN after a new project was started⁄created or closed using File Menu
        'To generate a whole new list the GENERATE button need to be hit to replace it. This should clear the contents and fill it with a new list.

        MinAspect = CSng(Val(VIPModulePreferences.textMinAR.Text))
        MaxAspect = CSng(Val(VIPModulePreferences.textMaxAR.Text))

        AddOwnedForm(VIPDiscreteAspectRatio)
        VIPDiscreteAspectRatio.ShowDialog()

    End Sub

    Private Sub buttonPDPoints_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonPDPoints.Click, MenuItemPD.Click, ToolStripButtonPD.Click
        'This procedure puts the Blocks.frmPlacement form on the screen 
        'so that the user can use it to place 
        '   the various (I) blocks.

        If RadioButtonOutputMode.Checked = True Then
            MsgBox("The data display is in ""Output Mode"". To specify PD points, turn on the ""Input Mode"".")
            Exit Sub
        ElseIf Nblocks = 0 Then
            Exit Sub
        End If

        IBUS = idCurrentModuleMainForm

        AddOwnedForm(VIPModulesPD)
        VIPModulesPD.ShowDialog()

    End Sub

    Private Sub buttonModPad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonModPad.Click, MenuItemPad.Click
        'This procedure activates the interface for inputting module PADDING values 
        'if the output mode is not turned ON

        If RadioButtonOutputMode.Checked = True Then
            MsgBox("The data display is in ""Output Mode"". To apply padding to the modules, turn on the ""Input Mode"".")
            Exit Sub
        End If

        If Nblocks = 0 Then
            MsgBox("There is no module to pad. Create a module first.")
            Exit Sub
        End If

        'Note: Padding can only be applied to Hard modules with no flipping. Our Option (in an upcoming release) will be to pad Soft modules.
        '-------------------------------------------------------
        '   Counts the number of padable modules
        '------------
        NPaddable = 0

        ' Only modules with both BlocksDat columns 16 and 13 equal to 0 are counted. When none
        ' qualify, the dialog is not opened.
        For I = 1 To Nblocks
            If ((BlocksDat(I, 16) = 0.0) And (BlocksDat(I, 13) = 0.0)) Then
                NPaddable += 1
            End If ' ((BlocksDat(I, 16) = 0.0) And (BlocksDat(I, 13) = 0.0))
        Next I

        If (NPaddable = 0) Then
            MsgBox("Padding can be applied only to hard modules that don't flip." & vbLf & "No such modules exist.")
            Exit Sub
        End If ' (NPaddable = 0)

        VIPModulePadding.ShowDialog()
        ' ProjectSaved is cleared whenever the dialog has been shown, whether or not anything
        ' changed.
        ProjectSaved = False
    End Sub

    Private Sub buttonBoundary_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonBoundary.Click
        'This procedure activates the interface for inputting CONTAINER BOUNDARY 

        If Nblocks <= 0 Then
            MsgBox("No modules found. Enter module properties before sketching the boundary.")
            Exit Sub
        End If

        AddOwnedForm(VIPBoundary)
        VIPBoundary.ShowDialog()

    End Sub

    Private Sub buttonPlacement_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonPlacement.Click, ToolStripButtonAnchor.Click, MenuItemAnchor.Click
        'This procedure activates the interface for inputting ANCHORED coordinates 
        'if output mode is not turned on.

        If RadioButtonOutputMode.Checked = True Then
            MsgBox("The data display is in ""Output Mode"". To specify position of anchored modules, turn on the ""Input Mode"".")
            Exit Sub
        End If

        If (Nblocks <= 0) Then
            MsgBox("No modules found. Enter module properties before placement of Anchored modules.")
            Exit Sub
        End If

        NumberOfAnchoredModules = 0

        For I = 1 To Nblocks
            ' CInt rounds the stored value, and a module counts as anchored only when the result
            ' is above 0.
            K = CInt(BlocksDat(I, 17))
            If K > 0 Then
                NumberOfAnchoredModules += 1
            End If     ' K>0
        Next I

        If NumberOfAnchoredModules <= 0 Then
            MsgBox("All modules are movable. For this operation at least one module must be specified as ""Anchored"".")
            Exit Sub
        End If   '(NumberOfAnchoredModules <= 0)

        XYCenDim()
        AddOwnedForm(VIPAnchor)
        VIPAnchor.ShowDialog()

        ProjectSaved = False
    End Sub

    Private Sub buttonDistances_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonConstraints.Click, MenuItem11.Click, ToolStripButtonEnclosure.Click
        'This procedure activates the interface for inputting WITHIN & BETWEEN 
        'ENCLOSURE restrictions for groups of modules.

        If Nblocks <= 1 Then
            MsgBox("Enter module properties for at least two modules before specifying the constraints.")
            Exit Sub
        End If

        AddOwnedForm(VIPEnclosure)
        VIPEnclosure.ShowDialog()

        ProjectSaved = False
    End Sub

    Private Sub mnuResetDefaultSize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuResetDefaultSize.Click, ToolStripButtonReset.Click
        'This button lets the user change the Min and Max Aspect Ratio or just set the default 
        '     size and shape for new modules.

        AddOwnedForm(VIPModulePreferences)
        VIPModulePreferences.ShowDialog()

    End Sub

    Private Sub buttonDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonDelete.Click
        'This procedure deletes the current module from the design
        'DO NOT RESET the counts to zero here

        If Nblocks = 0 Then
            MsgBox("There is no module to delete.")
            Exit Sub
        End If


        ' Str gives positive numbers a leading space, so no space is written before the id.
        msg = "Deleting a module causes renumbering of modules." & vbLf + "Confirm deletion of module " + Str(idCurrentModuleMainForm) + "."
        ' 4 selects the Yes/No buttons, and the answer is compared against vbNo.
        style = 4
        'Puts Yes - No buttons
        response = MsgBox(msg, CType(style, MsgBoxStyle))
        If response = vbNo Then Exit Sub        ' User chose No.

        ' Rows after the deleted one move up one slot in ascending order, so each row is read
        ' before it is overwritten. Nblocks still holds the old count here, which the loops need
        ' to reach the last row. With 5 modules, deleting 3 copies 4 into 3 and 5 into 4.
        For I = idCurrentModuleMainForm + 1 To Nblocks
            For J = 1 To 17
                BlocksDat(I - 1, J) = BlocksDat(I, J)
            Next J
            BlocksPadding(I - 1, 1) = BlocksPadding(I, 1)
            BlocksPadding(I - 1, 2) = BlocksPadding(I, 2)
            BlocksPadding(I - 1, 3) = BlocksPadding(I, 3)
            BlocksPadding(I - 1, 4) = BlocksPadding(I, 4)
            XYPICK(I - 1, 1) = XYPICK(I, 1)
            XYPICK(I - 1, 2) = XYPICK(I, 2)
            XYDROP(I - 1, 1) = XYDROP(I, 1)
            XYDROP(I - 1, 2) = XYDROP(I, 2)
            RalbeVoBoundValue(I - 1) = RalbeVoBoundValue(I)
            ' IPD is shifted only when IPDFLAG is 1. Otherwise its entries keep their old
            ' positions.
            If IPDFLAG = 1 Then IPD(I - 1) = IPD(I)            'IPDFLAG = 1 Only when the Aspect Constraint Only optimization engine is used
            ForbiddenAreaModules(I - 1) = ForbiddenAreaModules(I)
            RalbeVoBoundPair(I - 1, 1) = RalbeVoBoundPair(I, 1)
            RalbeVoBoundPair(I - 1, 2) = RalbeVoBoundPair(I, 2)

        Next I
        '-----------------------------------------
        '   Reorganize interaction matrix
        '-----------------------------------------
        For I = idCurrentModuleMainForm + 1 To Nblocks
            For J = 1 To Nblocks
                MatrixFlow(I - 1, J) = MatrixFlow(I, J)
                MatrixUnit(I - 1, J) = MatrixUnit(I, J)
                MatrixCost(I - 1, J) = MatrixCost(I, J)
            Next J
        Next I

        For I = 1 To Nblocks
            For J = idCurrentModuleMainForm + 1 To Nblocks
                MatrixFlow(I, J - 1) = MatrixFlow(I, J)
                MatrixUnit(I, J - 1) = MatrixUnit(I, J)
                MatrixCost(I, J - 1) = MatrixCost(I, J)
            Next J
        Next I

        Nblocks -= 1
        ' The current id only moves back when the deleted module was the last one. With no modules
        ' left it becomes 0.
        If idCurrentModuleMainForm > Nblocks Then idCurrentModuleMainForm -= 1

        'Current display is cleared here. It will be refreshed a little later.
        TableModules.DefaultView.Delete(Nblocks)
        TableMatrix.DefaultView.Delete(Nblocks)

        If Nblocks = 0 Then
            'If user deletes EVERY module, then reset some stuff
            buttonDelete.Enabled = False
            buttonDelete.Text = "Delete Module "
        Else
            UpdatePropertiesDisplay()
        End If

        If Nblocks <= 0 Then
            Draw.Clear()
            PictureBox1.Invalidate()
        Else

            ' Only rows from the deleted position down have changed, so only those are reloaded.
            ' In the 5-module example, zero-based rows 2 and 3 are reloaded.
            For I = idCurrentModuleMainForm To Nblocks
                LoadDataGridRow(I - 1)
            Next
            DrawModule()

            toolTipMain.SetToolTip(ButtonCreate, "Create new (Module:" + Str(Nblocks + 1) + ")")
            labelToolTipPictureBox.Text = "Total Modules:" + Str(Nblocks)
            ProjectSaved = False

        End If
    End Sub

    Private Sub UpdatePropertiesDisplay()
        buttonDelete.Text = "Delete Module " & Str(idCurrentModuleMainForm)
    End Sub

    Private Sub TextTitle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextTitle.Click
        ' The title box holds placeholder text until the first click, which clears it once.
        If NoTitle = True Then

            TextTitle.Text = ""
            TextTitle.ForeColor = System.Drawing.Color.Black
            NoTitle = False
        End If
    End Sub

#Region "Start-Up RALBEVO Banner with Each Function"        'This banner changes depending on which section of the plan-option process the user is currently at. 

    Private Sub groupCostFunc_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles groupCostFunc.MouseMove
        pictureBanner.BackgroundImageLayout = ImageLayout.Center
        pictureBanner.Image = My.Resources.CostFunctions
    End Sub

    Private Sub groupOptSeed_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LabelSeed.MouseMove
        pictureBanner.Image = My.Resources.BannerSeed
    End Sub

    Private Sub groupDistNorm_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles groupDistNorm.MouseMove
        pictureBanner.Image = My.Resources.RALBEVO_2006_Banner_Distance_Norms
    End Sub

    Private Sub buttonBoundary_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles buttonBoundary.MouseMove
        pictureBanner.Image = My.Resources.BannerBoundaryShape
    End Sub

    Private Sub buttonConstraints_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles buttonConstraints.MouseMove
        pictureBanner.Image = My.Resources.BannerEnclosure
    End Sub

    Private Sub buttonModPad_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles buttonModPad.MouseMove
        pictureBanner.Image = My.Resources.BannerPadding
    End Sub

    Private Sub FinishButton_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles FinishButton.MouseMove
        pictureBanner.Image = My.Resources.BannerOptimize
    End Sub

    Private Sub buttonOptimalDisplay_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles buttonOptimalDisplay.MouseMove
        pictureBanner.Image = My.Resources.BannerAnalyse
    End Sub

#End Region


    Private Sub buttonClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonClose.Click
        CloseOptimizedLayout()
    End Sub


    Private Sub CloseOptimizedLayout()
        'Purpose: Closes the optimized display and goes back to the property display.

        groupOptimizationDetails.Visible = False
        groupOptimizationLayout.Visible = False
        groupModuleGraphicDisplay.Visible = True

        ' Closing the optimized view also switches back to Input Mode, which the PD, padding and
        ' anchor handlers require.
        RadioButtonInputMode.Checked = True
    End Sub

    Private Sub MenuModulePad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonPad.Click
        'This procedure activates the interface for inputting module PADDING values 

        Dim frmPad As New VIPModulePadding

        If Nblocks = 0 Then
            MsgBox("There is no module to pad. Create a module first.")
            Exit Sub
        End If

        'Note: Padding can only be applied to Hard modules with no flipping. Our Option (in an upcoming release) will be to pad Soft modules.
        '-------------------------------------------------------
        '   Counts the number of padable modules
        '------------
        NPaddable = 0

        For I = 1 To Nblocks
            If ((BlocksDat(I, 16) = 0.0) And (BlocksDat(I, 13) = 0.0)) Then
                NPaddable += 1
            End If ' ((BlocksDat(I, 16) = 0.0) And (BlocksDat(I, 13) = 0.0))
        Next I

        If (NPaddable = 0) Then
            MsgBox("Padding can be applied only to hard modules that don't flip." & vbLf & "No such modules exist.")
            Exit Sub
        End If ' (NPaddable = 0)

        ' This opens a new instance of the padding form rather than the default one used by
        ' buttonModPad_Click. It also has no Output Mode check.
        frmPad.ShowDialog()
        ProjectSaved = False

    End Sub
    Private Sub MenuBoundaryConstr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonBoundary.Click, MenuBoundaryConstr.Click

        Dim frmBoundary As New VIPBoundary

        frmBoundary.ShowDialog()

    End Sub


    Private Sub pictureOptimized_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pictureOptimized.MouseDown

        LoadOptimalLayout()

        ' Any header other than "PLOT" after LoadOptimalLayout is treated as no layout. FileClose
        ' with no arguments closes every file opened with FileOpen.
        If PlotFileHeader <> "PLOT" Then
            MsgBox("Unable to plot. Optimized layout not found.")
            FileClose()
        Else
            VIPOptimalOutput.ShowDialog()
        End If

    End Sub

#Region " Mouse Move Events "

    Private Sub pictureOptimized_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pictureOptimized.MouseMove
        'This procedure shows the snapped grid coordinates of the mouse 
        '   position over the optimized layout picture.

        Dim X0 As Single
        Dim Y0 As Single

        Dim X As Single
        Dim Y As Single

        ' Mouse pixels are converted to layout coordinates, then snapped to the grid step.
        X = DrawOptimalDisplay.XCoord(e.X)
        Y = DrawOptimalDisplay.YCoord(e.Y)

        X0 = DrawOptimalDisplay.SNAP(X, SnapIncrement)
        Y0 = DrawOptimalDisplay.SNAP(Y, SnapIncrement)

        labelOptimizedGrid.Text = CStr(X0) + "," + CStr(Y0)

    End Sub

#End Region


#Region "Data Grid and Create Module Buttons "


    Private Sub DataGridView1_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridView1.KeyUp
        Dim CurrentCell As DataGridViewCell
        If Nblocks = 0 Then Exit Sub

        ' CurRow changes only when the key moved the selection to another row. CurCol is always
        ' taken from the current cell.
        If DataGridView1.CurrentCell.RowIndex = CurRow Then
        Else   'No action is taken if user clicks within the same current cell. (No need to redraw.)
            CurRow = DataGridView1.CurrentCell.RowIndex
        End If

        'No need to restrict the columns in this data grid ; every click can update DATA
        CurCol = DataGridView1.CurrentCell.ColumnIndex
        CurrentCell = DataGridView1.CurrentCell

        ' The selected grid row maps to module id CurRow + 1.
        idCurrentModuleMainForm = CurRow + 1

        Draw.DrawGrid()
        DrawModule()

    End Sub

    Private Sub DataGridView1_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridView1.MouseLeave
        If RadioButtonInputMode.Checked = True Then
            LabelToolTipDataGrid.Text = "Click ""Create Module"" button. A module with default specs will be added to the above table. You may edit its properties in this table."
        End If

    End Sub

    Private Sub ButtonResetDefaultSize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonResetDefaultSize.Click
        'This button lets the user set default values for the next CREATE MODULE action,
        'as well as, set Min & Max aspect ratio values.

        VIPModulePreferences.textHardModuleLength.Text = Str(BUSDefaults(1))
        VIPModulePreferences.textHardModuleWidth.Text = Str(BUSDefaults(2))
        VIPModulePreferences.textModuleArea.Text = Str(BUSDefaults(3))
        VIPModulePreferences.textMinAR.Text = Str(BUSDefaults(4))
        VIPModulePreferences.textMaxAR.Text = Str(BUSDefaults(5))

        ' The combo only grows: ids above its current count are appended up to Nblocks.
        If VIPModulePreferences.comboSameSize.Items.Count < Nblocks Then

            For I = VIPModulePreferences.comboSameSize.Items.Count + 1 To Nblocks

                VIPModulePreferences.comboSameSize.Items.Add(I)
            Next I
        End If

        VIPModulePreferences.ShowDialog()

    End Sub


    Private Sub ButtonCreate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCreate.Click
        'This button will allow the user to create the next module without any coordinates.
        'Dimensions of the next module is based on user input on the secondary interface VIPModulePreferences of this VB project.

        Timer2.Enabled = False

        CreateModule()

        ' The new module is taken to be the last one, id Nblocks, shown in grid row Nblocks - 1.
        idCurrentModuleMainForm = Nblocks
        CreateModulesGridRow()
        LoadDataGridRow(Nblocks - 1)

        DrawModule()
        OptionNorm0.Checked = True

        'Before exiting this routine, update tooltip message for the Create Module button.
        toolTipMain.SetToolTip(ButtonCreate, "Create new (Module:" + Str(Nblocks + 1) + ")")

        labelToolTipPictureBox.Text = "Module " + Str(Nblocks) + " has been created"

        ' Delete is enabled when the first module appears. Deleting the last module disables it
        ' again.
        If Nblocks = 1 Then
            buttonDelete.Enabled = True
        End If

    End Sub

#End Region


End Class
