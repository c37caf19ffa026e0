Public Class VIPModulesPD

    Dim FormLoading As Boolean
    Dim PMouseDown As Boolean, ReturnFromDataChange As Boolean, NoDraw As Boolean
    Dim PDIconNotDragged As Boolean, Combo1Clicked As Boolean, Combo2Clicked As Boolean
    Dim PickSelected As Boolean, DropSelected As Boolean
    Dim ColorRect As Long
    Dim drawcolor As Long
    Dim SnapSize As Single
    Dim XminP As Single, YminP As Single, XmaxP As Single, YmaxP As Single
    Dim ModuleXLength As Single, ModuleYWidth As Single
    Dim PUXValue As Single, PUYValue As Single, DUXValue As Single, DUYValue As Single
    Dim XMouseD As Single, YMouseD As Single, DxTri As Single 'Note: 'Tri' Denotes Triangle
    Dim XMouse0 As Single, YMouse0 As Single, XTriDDrawn As Single, YTriDDrawn As Single
    Dim XTriPDrawn As Single, YTriPDrawn As Single
    Dim I As Integer, IBUSPD As Integer, ZoomFactor As Integer
    Dim Dx As Single, Dy As Single, X As Single, Y As Single
    Dim DrawPD As WelsalioDrawLine
    Dim Canceled As Boolean = False
    Dim ProjectSavedTmp As Boolean, PDHasBeenModifiedTmp As Boolean

    Private Sub ModulesPD_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        FormLoading = True
        Canceled = False

        DrawPD = New WelsalioDrawLine(P)

        ' Edits go only to BlocksDatTmp (columns 1 to 18 of every module). BlocksDat is written
        ' back only by OK, so Cancel can discard everything by not copying.
        For I = 1 To RALBEVOCore.Nblocks
            For RALBEVOCore.J = 1 To 18
                RALBEVOCore.BlocksDatTmp(I, RALBEVOCore.J) = RALBEVOCore.BlocksDat(I, RALBEVOCore.J)
            Next
        Next

        ProjectSavedTmp = RALBEVOCore.ProjectSaved : PDHasBeenModifiedTmp = RALBEVOCore.PDHasBeenModified
        PDIconNotDragged = True

        ReturnFromDataChange = True
        ' Items are added only when the list is empty, so reloading the same form instance does
        ' not duplicate them. The guard flag keeps the update routines from reacting meanwhile.
        If PickCombo.Items.Count = 0 Then
            PickCombo.Items.Add("Centroid (Default)") : PickCombo.Items.Add("Lower Left Corner") : PickCombo.Items.Add("Lower Right Corner")
            PickCombo.Items.Add("Upper Right Corner") : PickCombo.Items.Add("Upper Left Corner") : PickCombo.Items.Add("Bottom Side Middle")
            PickCombo.Items.Add("Right Side Middle") : PickCombo.Items.Add("Top Side Middle") : PickCombo.Items.Add("Left Side Middle")
            PickCombo.Items.Add("Custom Location")
        End If
        If DropCombo.Items.Count = 0 Then
            DropCombo.Items.Add("Centroid (Default)") : DropCombo.Items.Add("Lower Left Corner") : DropCombo.Items.Add("Lower Right Corner")
            DropCombo.Items.Add("Upper Right Corner") : DropCombo.Items.Add("Upper Left Corner") : DropCombo.Items.Add("Bottom Side Middle")
            DropCombo.Items.Add("Right Side Middle") : DropCombo.Items.Add("Top Side Middle") : DropCombo.Items.Add("Left Side Middle")
            DropCombo.Items.Add("Custom Location")
        End If
        ReturnFromDataChange = False
        ' Rebuilt only when there are too few entries. Every item is removed, then 1..Nblocks are
        ' added, so item index equals module number minus one.
        If DisplayCombo.Items.Count < RALBEVOCore.Nblocks Then
            For I = 1 To DisplayCombo.Items.Count
                DisplayCombo.Items.RemoveAt(0)
            Next
            For I = 1 To RALBEVOCore.Nblocks
                DisplayCombo.Items.Add(Str(I))
            Next
        End If

        Dim s As String = ""
        s &= "     (1)  Set a proper Grid/Snap size. Pick-up and drop-off points always snap to the nearest grid point." & vbLf & vbLf
        s &= "     (2)  Pre-assigned pick-up and drop-off points like LLC, Centroid, etc may be selected using the drop down menu." & vbLf & vbLf
        s &= "     (3)  User may specify custom pick-up and drop-off locations graphically using mouse pointer follows:" & vbLf
        s &= "           Click pick-up or drop-off icon (green or red triangle) and then drag it to any desired location."
        Label8.Text = s

        P.Cursor = Cursors.Cross

        IBUSPD = RALBEVOCore.IBUS
        GridText.Text = Str(RALBEVOCore.SnapIncrement)
        Call ModuleLoad()
        ' FormLoading is still True, so the SelectedIndexChanged handler returns without saving or
        ' reloading. Item k holds module k + 1.
        DisplayCombo.SelectedIndex = IBUSPD - 1
        FormLoading = False

    End Sub


    ''' <summary>
    ''' Draw and DComboUpdate do nothing while FormLoading is True, so the first real picture
    ''' appears here, when the dialog is first shown (Mono raises no activation without a window
    ''' manager). This runs on every activation and recomputes both points from the current
    ''' combo selections, after the points on screen are kept, so a custom point stays where it is.
    ''' </summary>
    Private Sub ModulesPD_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated, MyBase.Shown
        If FormLoading Then Exit Sub
        If IBUSPD > 0 Then Call ModuleSave()
        Call DComboUpdate()
        Call PComboUpdate()
        Call DrawGrid()
        Call Draw()
    End Sub


    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        If IBUSPD > 0 Then
            ' The module on screen must be saved before the copy-back, or its last edits would be
            ' lost.
            Call ModuleSave()
        End If
        For I = 1 To RALBEVOCore.Nblocks
            For RALBEVOCore.J = 1 To 18
                RALBEVOCore.BlocksDat(I, RALBEVOCore.J) = RALBEVOCore.BlocksDatTmp(I, RALBEVOCore.J)
            Next
        Next
        Me.Close()
        Me.Dispose()
    End Sub


    Private Sub buttonCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonCancel.Click
        Canceled = True
        ' ModuleSave may already have cleared ProjectSaved while switching modules, so both flags
        ' are put back to their values from load.
        RALBEVOCore.ProjectSaved = ProjectSavedTmp : RALBEVOCore.PDHasBeenModified = PDHasBeenModifiedTmp
        Me.Close()
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' IBUSPD must be between 1 and Nblocks.
    ''' </summary>
    Private Sub ModuleLoad() 'IBUSPD has to be properly defined
        Dim TmpCombo1Index As Integer, TmpCombo2Index As Integer, D As Single
        ModuleXLength = RALBEVOCore.BlocksDatTmp(IBUSPD, 3) : ModuleYWidth = RALBEVOCore.BlocksDatTmp(IBUSPD, 4)
        TmpCombo1Index = RALBEVOCore.BlocksDatTmp(IBUSPD, 14) : TmpCombo2Index = RALBEVOCore.BlocksDatTmp(IBUSPD, 15)
        ' The combo handlers read ModuleXLength and ModuleYWidth, so the sizes must be loaded
        ' first. Setting each combo index may recompute that point from its preset, so the stored
        ' coordinates are read after it and win.
        PickCombo.SelectedIndex = TmpCombo1Index : DropCombo.SelectedIndex = TmpCombo2Index
        PUXValue = RALBEVOCore.BlocksDatTmp(IBUSPD, 5) : PUYValue = RALBEVOCore.BlocksDatTmp(IBUSPD, 6)
        DUXValue = RALBEVOCore.BlocksDatTmp(IBUSPD, 7) : DUYValue = RALBEVOCore.BlocksDatTmp(IBUSPD, 8)
        'Initialize For Drawpd:
        'We Will Use same scale for both x and y axes or else Illusions of length and width distortion will result: Keep it simple.
        If ModuleXLength > ModuleYWidth Then D = ModuleXLength Else D = ModuleYWidth
        DrawPD.xMin = 0 : DrawPD.xMax = D : DrawPD.yMin = 0 : DrawPD.yMax = D : DrawPD.topMargin = 20
        Call DrawPD.SetMinMaxForPictureBox() : Call DrawGrid() : Call Draw()
    End Sub

    Private Sub ModuleSave() 'IBUSPD has to be properly defined
        ' Writes only when a coordinate differs from BlocksDatTmp, so a new combo index alone is
        ' not stored. Column 16 is reset to zero whenever a point moves.
        If (PUXValue <> RALBEVOCore.BlocksDatTmp(IBUSPD, 5)) Or (PUYValue <> RALBEVOCore.BlocksDatTmp(IBUSPD, 6)) Or (DUXValue <> RALBEVOCore.BlocksDatTmp(IBUSPD, 7)) Or (DUYValue <> RALBEVOCore.BlocksDatTmp(IBUSPD, 8)) Then
            RALBEVOCore.BlocksDatTmp(IBUSPD, 5) = PUXValue : RALBEVOCore.BlocksDatTmp(IBUSPD, 6) = PUYValue
            RALBEVOCore.BlocksDatTmp(IBUSPD, 7) = DUXValue : RALBEVOCore.BlocksDatTmp(IBUSPD, 8) = DUYValue
            RALBEVOCore.BlocksDatTmp(IBUSPD, 16) = 0.0!
            RALBEVOCore.BlocksDatTmp(IBUSPD, 14) = PickCombo.SelectedIndex : RALBEVOCore.BlocksDatTmp(IBUSPD, 15) = DropCombo.SelectedIndex
            RALBEVOCore.ProjectSaved = False
            RALBEVOCore.PDHasBeenModified = True
        End If
    End Sub

    Private Sub PickCombo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PickCombo.SelectedValueChanged, PickCombo.SelectedIndexChanged, PickCombo.Click
        Call PComboUpdate()
    End Sub

    Private Sub PComboUpdate()

        Dim U As Single, V As Single

        If ReturnFromDataChange Then
            Exit Sub
        End If

        U = ModuleXLength : V = ModuleYWidth
        ' With a zero or negative module size, the points keep their current values instead of
        ' being set to presets.
        If U <= 0 Or V <= 0 Then Exit Sub

        Select Case PickCombo.SelectedIndex
            Case 0 : PUXValue = U / 2.0! : PUYValue = V / 2.0! 'Centroid Default 
            Case 1 : PUXValue = 0.0! : PUYValue = 0.0! 'SW Corner 
            Case 2 : PUXValue = U : PUYValue = 0.0! 'SE Corner
            Case 3 : PUXValue = U : PUYValue = V 'NE Corner
            Case 4 : PUXValue = 0.0! : PUYValue = V 'NW Corner
            Case 5 : PUXValue = U / 2.0! : PUYValue = 0.0! 'Center of Bottom Side
            Case 6 : PUXValue = U : PUYValue = V / 2.0! 'Center of Right Side
            Case 7 : PUXValue = U / 2.0! : PUYValue = V 'Center of Top Side
            Case 8 : PUXValue = 0.0! : PUYValue = V / 2.0! 'Center of Left Side
            Case 9 : PUXValue = RALBEVOCore.BlocksDatTmp(IBUSPD, 5) : PUYValue = RALBEVOCore.BlocksDatTmp(IBUSPD, 6) 'Custom: the stored pick-up point
        End Select
        Call DrawGrid() : Call Draw()
    End Sub

    Private Sub PickCombo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles PickCombo.GotFocus
        Combo2Clicked = False
        Combo1Clicked = True
    End Sub

    Private Sub DropCombo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DropCombo.SelectedIndexChanged, DropCombo.Click
        Call DComboUpdate()
    End Sub

    Private Sub DComboUpdate()

        Dim U As Single, V As Single
        If FormLoading Then Exit Sub

        If ReturnFromDataChange Then
            Exit Sub
        End If

        U = ModuleXLength : V = ModuleYWidth
        If U <= 0 Or V <= 0 Then Exit Sub

        Select Case DropCombo.SelectedIndex
            Case 0 : DUXValue = U / 2.0! : DUYValue = V / 2.0! 'Centroid
            Case 1 : DUXValue = 0.0! : DUYValue = 0.0! 'SW Corner
            Case 2 : DUXValue = U : DUYValue = 0.0! 'SE Corner
            Case 3 : DUXValue = U : DUYValue = V 'NE Corner
            Case 4 : DUXValue = 0.0! : DUYValue = V 'NW Corner
            Case 5 : DUXValue = U / 2.0! : DUYValue = 0.0! 'Center of Bottom Side
            Case 6 : DUXValue = U : DUYValue = V / 2.0! 'Center of Right Side
            Case 7 : DUXValue = U / 2.0! : DUYValue = V 'Center of Top Side
            Case 8 : DUXValue = 0.0! : DUYValue = V / 2.0! 'Center of Left Side
            Case 9 : DUXValue = RALBEVOCore.BlocksDatTmp(IBUSPD, 7) : DUYValue = RALBEVOCore.BlocksDatTmp(IBUSPD, 8) 'Custom: the stored drop-off point
        End Select
        Call DrawGrid() : Call Draw()
    End Sub


    Private Sub DropCombo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles DropCombo.GotFocus
        Combo2Clicked = True : Combo1Clicked = False
    End Sub


    Private Sub DisplayCombo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DisplayCombo.SelectedIndexChanged
        If FormLoading Then Exit Sub
        If IBUSPD > 0 Then
            ' The outgoing module is saved before IBUSPD changes, because ModuleSave writes to the
            ' row of the current IBUSPD.
            Call ModuleSave()
        End If
        IBUSPD = Val(DisplayCombo.Text)
        Call ModuleLoad()
    End Sub

    Private Sub Fit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If RALBEVOCore.BlocksDatTmp(RALBEVOCore.idCurrentModuleMainForm, 3) > RALBEVOCore.maxLengthOfModule Then _
            RALBEVOCore.maxLengthOfModule = RALBEVOCore.BlocksDatTmp(RALBEVOCore.idCurrentModuleMainForm, 3)
        If RALBEVOCore.BlocksDatTmp(RALBEVOCore.idCurrentModuleMainForm, 4) > RALBEVOCore.maxLengthOfModule Then _
            RALBEVOCore.maxLengthOfModule = RALBEVOCore.BlocksDatTmp(RALBEVOCore.idCurrentModuleMainForm, 4)
        DrawPD.xMin = 0.0! : DrawPD.xMax = RALBEVOCore.maxLengthOfModule : DrawPD.yMin = 0.0! : DrawPD.yMax = RALBEVOCore.maxLengthOfModule
        Call DrawPD.SetMinMaxForPictureBox() : Call DrawGrid() : Call Draw()
    End Sub

    Private Sub ButtonNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonNext.Click
        Dim M As Integer
        Call ModuleSave()
        M = DisplayCombo.SelectedIndex
        ' SelectedIndex is zero-based, so with Nblocks = 5 the last valid index is 4.
        If M + 1 >= RALBEVOCore.Nblocks Then Exit Sub
        M = M + 1
        ' Setting SelectedIndex fires the DisplayCombo handler, which saves again and loads the
        ' new module.
        DisplayCombo.SelectedIndex() = M 'Done so to trigger ModuleLoad Function
        DisplayCombo.Text = M + 1
    End Sub


    Private Sub ButtonPrev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPrev.Click
        Dim M As Integer
        Call ModuleSave()
        M = DisplayCombo.SelectedIndex
        If M <= 0 Then Exit Sub
        M = M - 1
        DisplayCombo.SelectedIndex() = M 'M  Done to trigger ModuleLoad function
        DisplayCombo.Text = M + 1
    End Sub

    Private Sub P_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles P.MouseDown

        NoDraw = True
        PMouseDown = True
        XMouse0 = DrawPD.XCoord(e.X) : YMouse0 = DrawPD.YCoord(e.Y)
        XMouseD = XMouse0 : YMouseD = YMouse0
        PickSelected = False : DropSelected = False
        ' Hit test uses the triangle's bounding box in world units: within DxTri of the apex in x
        ' and up to 2 * DxTri below it. The pick triangle hangs below its apex.
        If Math.Abs(XMouseD - XTriPDrawn) < DxTri And _
                YTriPDrawn - YMouseD > 0.0! And _
                Math.Abs(YTriPDrawn - YMouseD) < 2.0! * DxTri Then
            PickSelected = True
        End If
        ' The drop triangle sits above its apex, so the test looks upward. If both boxes contain
        ' the click, both flags are set, and both points end on the same snapped spot at mouse-up.
        If Math.Abs(XMouseD - XTriDDrawn) < DxTri And _
                YMouseD - YTriDDrawn > 0.0! And _
                Math.Abs((YTriDDrawn - YMouseD)) < 2.0! * DxTri _
                Then DropSelected = True


    End Sub

    Private Sub P_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles P.MouseMove
        Dim Xmouse As Single, Ymouse As Single, xSnapped As Single, ySnapped As Single
        Label10.Visible = True
        Xmouse = DrawPD.XCoord(e.X) : Ymouse = DrawPD.YCoord(e.Y)
        xSnapped = DrawPD.SNAP(Xmouse, DrawPD.gridSpacing) : ySnapped = DrawPD.SNAP(Ymouse, DrawPD.gridSpacing)
        Label10.Text = xSnapped & ", " & ySnapped
        ' The snapped readout is hidden outside 90% of the range. With xMin = 0, any negative x
        ' hides it, and with xMax = 30 so does x above 27.
        If Xmouse > 0.9 * DrawPD.xMax Or Xmouse < 0.9 * DrawPD.xMin Or Ymouse > 0.9 * DrawPD.yMax Or Ymouse < 0.9 * DrawPD.yMin Then
            Label10.Visible = False
        End If
        If Not PMouseDown Then Exit Sub
        PDIconNotDragged = False

        ' While dragging, PDIconNotDragged is False, so Draw skips the triangles. They are redrawn
        ' here: the dragged one at the raw mouse position, the other at its stored point. Snapping
        ' happens only on release.
        Call DrawGrid() : Call Draw()
        If PickSelected = True Then 'i.e. the triangle that denotes pick is selected
            Dx = Xmouse - XMouseD : Dy = Ymouse - YMouseD : P.Invalidate() 'Do not erase previous triangle
            'This necessitates Dx, Dy
            XMouseD = Xmouse : YMouseD = Ymouse
            X = DUXValue : Y = DUYValue : Call DrawTriangleD(X, Y, DxTri, Color.Red)
            Call DrawTriangleP(Xmouse, Ymouse, DxTri, Color.Green)
        End If
        If DropSelected = True Then 'i.e. the triangle that denotes drop is selected
            Dx = Xmouse - XMouseD : Dy = Ymouse - YMouseD : P.Invalidate() 'Do not erase previous triangle
            'This neccessitates Dx, Dy
            XMouseD = Xmouse : YMouseD = Ymouse
            X = PUXValue : Y = PUYValue : Call DrawTriangleP(X, Y, DxTri, Color.Green)
            Call DrawTriangleD(Xmouse, Ymouse, DxTri, Color.Red)
        End If
        P.Invalidate()

    End Sub


    Private Sub P_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles P.MouseUp
        Dim Tip As New ToolTip(), xSnapped As Single, ySnapped As Single
        PMouseDown = False : PDIconNotDragged = True
        Dim Xmouse As Single, Ymouse As Single
        Xmouse = DrawPD.XCoord(e.X) : Ymouse = DrawPD.YCoord(e.Y)
        xSnapped = DrawPD.SNAP(Xmouse, DrawPD.gridSpacing) : ySnapped = DrawPD.SNAP(Ymouse, DrawPD.gridSpacing)

        If PickSelected = True Then
            If PickCombo.SelectedIndex <> 9 Then
                ' Setting index 9 fires PComboUpdate, which overwrites PUXValue and PUYValue, so
                ' the snapped values must be assigned after this, not before.
                PickCombo.SelectedIndex = 9
            End If
            PUXValue = xSnapped : PUYValue = ySnapped
            ' If the snapped point lands exactly on a preset, the combo switches back to that
            ' preset. Otherwise it stays on Custom Location (index 9).
            Call PComboUpdateConditional()
        End If
        If DropSelected = True Then
            If DropCombo.SelectedIndex <> 9 Then
                DropCombo.SelectedIndex = 9
            End If
            DUXValue = xSnapped : DUYValue = ySnapped
            Call DComboUpdateConditional()
        End If
        Call DrawGrid() : Call Draw()
    End Sub


    Private Sub PComboUpdateConditional()
        'This procedure is called when data has changed in one of the combos
        'It displays the combo index corresponding to the data, or display index moon if data do not match settings corresponding to that combo
        'This can be explained with an example: Say Combo2.SelectedIndex = 3 before data change, after which the data match the corresponding settings at Combo2 index = 5. 
        'In such a case we set Combo2.Selected index = 5 (data responsible sets the index dynamically) 
        Dim U As Single, V As Single
        U = ModuleXLength : V = ModuleYWidth
        ' Exact float equality, so only grid-reachable points match. Example: U = 30 with snap 5
        ' gives x = 15, which matches the centroid. With snap 4, 15 is never reached and the point
        ' stays Custom.
        If PUXValue = U / 2.0! And PUYValue = V / 2.0! Then PickCombo.SelectedIndex = 0 'Centroid
        If PUXValue = 0.0! And PUYValue = 0.0! Then PickCombo.SelectedIndex = 1 'SW Corner
        If PUXValue = U And PUYValue = 0.0! Then PickCombo.SelectedIndex = 2 'SE Corner
        If PUXValue = U And PUYValue = V Then PickCombo.SelectedIndex = 3 'NE Corner
        If PUXValue = 0.0! And PUYValue = V Then PickCombo.SelectedIndex = 4 'NW Corner
        If PUXValue = U / 2.0! And PUYValue = 0.0! Then PickCombo.SelectedIndex = 5 'Center of Bottom Side
        If PUXValue = U And PUYValue = V / 2.0! Then PickCombo.SelectedIndex = 6 'Center of Right Side
        If PUXValue = U / 2.0! And PUYValue = V Then PickCombo.SelectedIndex = 7 'Center of Top Side
        If PUXValue = 0.0! And PUYValue = V / 2.0! Then PickCombo.SelectedIndex = 8 'Center of Left Side
    End Sub

    Private Sub DComboUpdateConditional()
        'This procedure is called when data has changed in one of the combos
        'It displays the combo index corresponding to the data, or display index noon if data do not match settings corresponding to that combo
        'This can be explained with an example: Say Combo1.SelectedIndex = 3 before data change, after which the data match the corresponding settings at Combo1 index = 5. 
        'In such a case we set Combo1.Selected index = 5 (data responsible sets the index dynamically) 
        Dim U As Single, V As Single
        U = ModuleXLength : V = ModuleYWidth
        If DUXValue = U / 2.0! And DUYValue = V / 2.0! Then DropCombo.SelectedIndex = 0 'Centroid
        If DUXValue = 0.0! And DUYValue = 0.0! Then DropCombo.SelectedIndex = 1 'SW Corner
        If DUXValue = U And DUYValue = 0.0! Then DropCombo.SelectedIndex = 2 'SE Corner
        If DUXValue = U And DUYValue = V Then DropCombo.SelectedIndex = 3 'NE Corner
        If DUXValue = 0.0! And DUYValue = V Then DropCombo.SelectedIndex = 4 'NW Corner
        If DUXValue = U / 2.0! And DUYValue = 0.0! Then DropCombo.SelectedIndex = 5 'Center of Bottom Side
        If DUXValue = U And DUYValue = V / 2.0! Then DropCombo.SelectedIndex = 6 'Center of Right Side
        If DUXValue = U / 2.0! And DUYValue = V Then DropCombo.SelectedIndex = 7 'Center of Top Side
        If DUXValue = 0.0! And DUYValue = V / 2.0! Then DropCombo.SelectedIndex = 8 'Center of Left Side
    End Sub

    Private Sub GridText_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GridText.TextChanged
        Dim Temp As Single
        If FormLoading Then Exit Sub
        Temp = Val(GridText.Text)
        ' Text that is blank, non-numeric or not above 0.001 (Val gives 0) leaves SnapIncrement
        ' unchanged. Val reads a leading number, so "2.5m" gives 2.5.
        If Temp > 0.001 Then
            RALBEVOCore.SnapIncrement = Val(GridText.Text)
            Call DrawGrid() : Call Draw()
        End If
    End Sub

    Private Sub Draw()
        If FormLoading Then Exit Sub
        XminP = DrawPD.xMin : XmaxP = DrawPD.xMax : YminP = DrawPD.yMin : YmaxP = DrawPD.yMax
        Dim Width As Single, Height As Single
        Dim [Error] As String
        Width = XmaxP - XminP : Height = YmaxP - YminP


        DrawPD.penColor = Color.Black : DrawPD.lineWidth = 2
        ' Dx and Dy are shared fields. Here they hold the module size, and MouseMove reuses them
        ' for drag offsets.
        I = Val(DisplayCombo.SelectedItem) : Dx = ModuleXLength : Dy = ModuleYWidth
        ' A module with a zero or negative side gets only an error message. DxTri and the recorded
        ' triangle positions keep their previous values.
        If Dx <= 0 Or Dy <= 0 Then
            [Error] = "Enter valid data for module " & I
            Call DrawPD.Text([Error], (XmaxP + XminP) / 2.0!, (YmaxP + YminP) / 2.0!)
            Exit Sub
        End If

        [Error] = "Module " & I : Label9.Text = [Error]

        Call DrawPD.Rectangle(0.0!, 0.0!, Dx, Dy)
        DrawPD.lineWidth = 1
        'This section is run for first time load :Not for redraw
        If Height <= Width Then DxTri = Width
        If Height > Width Then DxTri = Height
        ' Triangle half-width is 1/60 of the larger plotted range. Example: a range of 30 gives
        ' DxTri = 0.5, so each triangle is 1.0 tall.
        DxTri = DxTri / 60.0!
        If PDIconNotDragged Then
            X = PUXValue : Y = PUYValue : Call DrawTriangleP(X, Y, DxTri, Color.Green)
            Label1.Text = "(" & Str(X) & " , " & Str(Y) & ")"
            X = DUXValue : Y = DUYValue : Call DrawTriangleD(X, Y, DxTri, Color.Red)
            Label2.Text = "(" & Str(X) & " , " & Str(Y) & ")"
        End If

    End Sub

    Private Sub DrawTriangleP(ByVal X As Single, ByVal Y As Single, ByVal Dx As Single, ByVal Color As Color)
        Dim Z As Single
        DrawPD.penColor = Color
        ' Twenty nested outlines from Dx/20 to Dx fill the triangle using lines only. This uses
        ' the shared counter RALBEVOCore.J, so do not call it from inside a loop over J.
        For RALBEVOCore.J = 1 To 20
            Z = RALBEVOCore.J / 20.0 * Dx
            Call DrawPD.Line(X, Y, X - Z, Y - 2.0! * Z)
            Call DrawPD.Line(X - Z, Y - 2.0! * Z, X + Z, Y - 2.0! * Z)
            Call DrawPD.Line(X + Z, Y - 2.0! * Z, X, Y)
        Next
        ' The apex is recorded for the mouse-down hit test.
        XTriPDrawn = X : YTriPDrawn = Y
    End Sub

    Private Sub DrawTriangleD(ByVal X As Single, ByVal Y As Single, ByVal Dx As Single, ByVal Color As Color)
        Dim Z As Single
        DrawPD.penColor = Color
        For RALBEVOCore.J = 1 To 20
            Z = RALBEVOCore.J / 20.0 * Dx
            Call DrawPD.Line(X, Y, X + Z, Y + 2.0! * Z)
            Call DrawPD.Line(X + Z, Y + 2.0! * Z, X - Z, Y + 2.0! * Z)
            Call DrawPD.Line(X - Z, Y + 2.0! * Z, X, Y)
        Next
        XTriDDrawn = X : YTriDDrawn = Y
    End Sub

    Private Sub DrawGrid()
        DrawPD.lineWidth = 1 : DrawPD.penColor = Color.LightPink
        ' The picture is cleared here, so DrawGrid always runs before Draw and the grid stays
        ' underneath the outline and triangles.
        P.Refresh()
        DrawPD.gridSpacing = Val(GridText.Text) : Call DrawPD.DrawGrid()
    End Sub


End Class
