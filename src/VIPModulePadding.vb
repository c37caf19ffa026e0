' A dialog for editing the padding on each of the four sides of a module, drawn around the module
' on a scaled canvas. Loading copies the global padding and the module dimensions into working
' arrays, and every edit goes there first. Choosing a module in the combo box saves the text boxes
' under the previous module, then loads the new one. Dragging the dashed outline with the mouse
' changes one side, snaps it and writes it back to a text box. OK copies the working arrays back
' to the globals and recomputes PaddingPresent, while Cancel closes without copying.
Option Explicit On

Imports VIPMILAVEL.RALBEVOCore
Imports System.Drawing.Drawing2D

Public Class VIPModulePadding

    ''' <summary>
    ''' XMouse0/YMouse0 record where a drag began; X2/Y2 hold the last mouse position in world
    ''' units, so each MouseMove gives an increment rather than a total.
    ''' </summary>
    Private XMouse1 As Single
    Private YMouse1 As Single
    Private X2 As Single
    Private Y2 As Single
    Private XMouse0 As Single
    Private YMouse0 As Single
    ''' <summary>
    ''' Drag accumulators for left, right, top and bottom padding. MouseDown seeds them from the
    ''' current padding, MouseMove changes them, and MouseUp snaps them into the text boxes.
    ''' </summary>
    Private xML As Single
    Private xMR As Single
    Private yMT As Single
    Private yMB As Single
    Private RPad As Single
    Private TPad As Single
    Private LPad As Single
    Private BPad As Single
    ''' <summary>
    ''' Module width and height as loaded into the text boxes; the edge hit test in MouseMove uses
    ''' them.
    ''' </summary>
    Private DimX As Single
    Private DimY As Single
    ''' <summary>
    ''' "L", "R", "T", "B" or "None". It is chosen only while no drag is running, so it stays fixed
    ''' during a drag.
    ''' </summary>
    Private Side As String
    Private drawModPad As WelsalioDrawLine
    Private ColorRect As Long
    Private drawcolor As Long

    ''' <summary>
    ''' Working padding per module number: column 1 right, 2 top, 3 left, 4 bottom. Row and column 0
    ''' are never used, and Nblocks must not exceed 501.
    ''' </summary>
    Public BlocksPadTmp(501, 4) As Single
    ''' <summary>
    ''' Only columns 3 and 4 are used here; they hold the module's dimensions, copied from BlocksDat
    ''' columns 3 and 4.
    ''' </summary>
    Public BlocksPadTmp2(501, 4) As Single
    ''' <summary>
    ''' Set only when a button press lands while a sizing cursor is showing, which means MouseMove
    ''' had found an edge.
    ''' </summary>
    Private PMouseDown As Boolean
    Private SaveAsClicked As Boolean
    Private DontDraw As Boolean
    Private ListClickedByUser As Boolean
    Private ReturnFromDataChange As Boolean
    Private SnapSize As Single
    Private XDataSaved As Single
    Private XminP As Single
    Private YminP As Single
    Private XmaxP As Single
    Private YmaxP As Single
    Private ReScaleRequired As Boolean
    Private ZoomClicked As Boolean
    Private SkipChange As Boolean
    Private FirstDraw As Boolean
    Private NoDraw As Boolean
    Private FormLoading As Boolean
    ''' <summary>
    ''' Module number currently shown. Zero means none has been loaded yet, so LoadCombo skips the
    ''' first save.
    ''' </summary>
    Private IBUSPAD As Integer
    Private ZoomFactor As Integer

    ''' <summary>
    ''' FormUnload must run before Close, or the working arrays are never copied back to the
    ''' globals.
    ''' </summary>
    Private Sub buttonExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonOK.Click
        FormUnload()
        Me.Close()
    End Sub
    Private Sub VIPModulePadding_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

    End Sub
    ''' <summary>
    ''' The working copies are filled before anything can call ModuleSavePadding, so saves always
    ''' land in this dialog's arrays. FormLoading stops the grid handler and ModuleLoadPadding from
    ''' drawing before the scale exists.
    ''' </summary>
    Private Sub VIPModulePadding_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ToolTip1.SetToolTip(textRight, "Type in padding thickness for the right side.")

        FormLoading = True

        If Nblocks = 1 Then CheckAll.Enabled = False

        For I = 1 To Nblocks
            BlocksPadTmp(I, 1) = BlocksPadding(I, 1)
            BlocksPadTmp(I, 2) = BlocksPadding(I, 2)
            BlocksPadTmp(I, 3) = BlocksPadding(I, 3)
            BlocksPadTmp(I, 4) = BlocksPadding(I, 4)
            BlocksPadTmp2(I, 3) = BlocksDat(I, 3)
            BlocksPadTmp2(I, 4) = BlocksDat(I, 4)
        Next I

        drawModPad = New WelsalioDrawLine(pictureP)

        Str1 = "  About module padding:" & vbLf
        Str1 = Str1 & "  (1) Padding is a constraint that imposes empty space around a module." & vbLf
        Str1 = Str1 & "  (2) Padding is applicable to hard modules only." & vbLf
        Str1 = Str1 & "  (3) Padding size may be different on all 4 sides of the module. " & vbLf
        Str1 = Str1 & "  (4) Optimal layouts are obtained without any overlaping of padded modules." & vbLf
        labelTips1.Text = Str1

        Str2 = "  To pad a module:" & vbLf & vbLf
        Str2 = Str2 & "  (1) Select it from the drop-down list in the Display Control." & vbLf
        Str2 = Str2 & "  (2) Move the mouse pointer close to a side of the module." & vbLf
        Str2 = Str2 & "  (3) Click and drag the sizing icon to apply the padding. " & vbLf
        labelTips2.Text = Str2

        PMouseDown = False
        IBUSPAD = 0


        For I = 1 To Nblocks
            ' Only modules with zero in BlocksDat columns 16 and 13 are listed. Str gives a
            ' leading space, which Val in LoadCombo ignores, so " 3" reads back as 3.
            If BlocksDat(I, 16) = 0 And BlocksDat(I, 13) = 0 Then Me.comboModule.Items.Add(Str(I))
        Next I

        FirstDraw = True
        ReScaleRequired = True
        DontDraw = True
        textGridSize.Visible = True
        ' FormLoading is still True here, so the TextChanged handler returns without changing
        ' SnapIncrement.
        textGridSize.Text = SnapIncrement
        ' With nothing to list, the form is disposed and loading stops before any drawing or
        ' saving.
        If comboModule.Items.Count = 0 Then
            MsgBox("Padding can be applied only to hard modules that don't flip." & vbLf & "No such modules exist.", MsgBoxStyle.OkOnly)
            Me.Dispose()
            Exit Sub
        Else
            ' Setting the index raises SelectedValueChanged, which runs LoadCombo. The explicit
            ' LoadCombo below then saves and reloads that same module.
            comboModule.SelectedIndex = 0
        End If
        LoadCombo()
        DrawFit()

        FormLoading = False


    End Sub
    ''' <summary>
    ''' Writing each text box fires its validator, which may reset a bad value to "0". The pad
    ''' variables are then re-read from the text boxes, so they match what is shown.
    ''' </summary>
    Private Sub ModuleLoadPadding()

        textRight.Text = BlocksPadTmp(IBUSPAD, 1)
        textTop.Text = BlocksPadTmp(IBUSPAD, 2)
        textLeft.Text = BlocksPadTmp(IBUSPAD, 3)
        textBottom.Text = BlocksPadTmp(IBUSPAD, 4)

        textXDim.Text = BlocksPadTmp2(IBUSPAD, 3)
        textYDim.Text = BlocksPadTmp2(IBUSPAD, 4)
        DimX = Val(textXDim.Text)
        DimY = Val(textYDim.Text)


        RPad = Val(textRight.Text)
        TPad = Val(textTop.Text)
        LPad = Val(textLeft.Text)
        BPad = Val(textBottom.Text)

        groupDimension.Text = "Dimensions of Module " & Str(IBUSPAD)
        groupPadding.Text = "Padding of Module " & Str(IBUSPAD)

        DontDraw = False
        ReScaleRequired = True
        ' During form load the caller draws once at the end, so drawing is skipped here.
        If FormLoading = True Then Return
        DrawFit()

    End Sub
    ''' <summary>
    ''' Val turns text it cannot read into 0. ProjectSaved is cleared on every save, even when the
    ''' values did not change.
    ''' </summary>
    Private Sub ModuleSavePadding()
        BlocksPadTmp(IBUSPAD, 1) = Val(textRight.Text)
        BlocksPadTmp(IBUSPAD, 2) = Val(textTop.Text)
        BlocksPadTmp(IBUSPAD, 3) = Val(textLeft.Text)
        BlocksPadTmp(IBUSPAD, 4) = Val(textBottom.Text)
        ProjectSaved = False

    End Sub
    Private Sub textSnap_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles textGridSize.TextChanged

        If FormLoading = True Then Return
        SnapIncrement = Val(textGridSize.Text)
        ' Resetting the text to "1" fires this handler again, which sets SnapIncrement to 1 before
        ' this call resumes. For example, "-2" ends with SnapIncrement 1.
        If ValidateNumeric(textGridSize.Text) = False Or SnapIncrement < 0 Then textGridSize.Text = "1"
        ' Zero is turned into 1, so SNAP never gets a zero increment.
        If SnapIncrement = 0 Then SnapIncrement = 1
        DrawFit()

    End Sub
    ''' <summary>
    ''' The save must come before IBUSPAD changes, or the visible values would be lost or written
    ''' under the new module.
    ''' </summary>
    Private Sub LoadCombo()
        If IBUSPAD > 0 Then ModuleSavePadding()
        IBUSPAD = Val(comboModule.Text)
        ModuleLoadPadding()
    End Sub
    ''' <summary>
    ''' The extents must be set by PScale before the grid and the module are drawn. Draw runs only
    ''' because NoDraw is cleared just for this call.
    ''' </summary>
    Private Sub DrawFit()
        PScale()
        DrawGrid()
        NoDraw = False
        Draw()
        NoDraw = True
    End Sub
    ''' <summary>
    ''' Dimensions and padding are read from the text boxes rather than the arrays, so typed values
    ''' show at once. Corners are passed to Rectangle, as DrawRect shows.
    ''' </summary>
    Private Sub Draw()

        Dim Str1 As String
        Dim X1, Y1 As Single

        If NoDraw = True Then Return

        XminP = drawModPad.xMin
        XmaxP = drawModPad.xMax
        YminP = drawModPad.yMin
        YmaxP = drawModPad.yMax


        X1 = Val(textXDim.Text)
        Y1 = Val(textYDim.Text)
        RPad = Val(textRight.Text)
        TPad = Val(textTop.Text)
        LPad = Val(textLeft.Text)
        BPad = Val(textBottom.Text)

        ' A zero or negative dimension leaves nothing to draw, so a prompt is placed at the centre
        ' of the extents set by PScale.
        If X1 <= 0 Or Y1 <= 0 Then
            Str1 = "Enter data for module " & IBUSPAD
            drawModPad.Text(Str1, (XMax + XMin) / 2, (YMax + YMin) / 2)
            Return
        End If

        Str1 = IBUSPAD
        drawModPad.Text(Str1, X1 / 2, Y1 / 2)
        drawModPad.penColor = Color.Blue
        drawModPad.lineWidth = 3
        drawModPad.Rectangle(0, 0, X1, Y1)
        ' During a drag MouseMove draws the moving outline itself, so the fixed dashed outline is
        ' left out. For width 10, height 6 and padding L1, B2, R3, T4, the outline runs from
        ' (-1,-2) to (13,10).
        If PMouseDown = False Then
            drawModPad.penColor = Color.Blue
            drawModPad.Style = DashStyle.Dash
            drawModPad.lineWidth = 3
            drawModPad.Rectangle(-LPad, -BPad, X1 + RPad, Y1 + TPad)
            drawModPad.Style = DashStyle.Solid
        End If

        Me.Invalidate()
    End Sub
    Private Sub DrawGrid()
        drawModPad.lineWidth = 1
        drawModPad.penColor = Color.LightPink
        drawModPad.gridSpacing = Val(textGridSize.Text)
        drawModPad.DrawGrid()
    End Sub
    ''' <summary>
    ''' Converts a centre and a size into corners. For xc=5, yc=5, xd=4, yd=2 the corners are (3,6)
    ''' and (7,4).
    ''' </summary>
    Private Sub DrawRect(ByVal xc As Single, ByVal yc As Single, ByVal xd As Single, ByVal yd As Single, ByVal C As Single)
        Dim x1, y1, x2, y2 As Single
        x1 = xc - xd / 2
        y1 = yc + yd / 2
        x2 = xc + xd / 2
        y2 = yc - yd / 2
        drawModPad.Rectangle(x1, y1, x2, y2)
    End Sub
    Private Sub textRight_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles textRight.MouseMove

    End Sub
    ''' <summary>
    ''' Text that is not numeric, negative or over 9999 is replaced by "0". That fires this handler
    ''' again and leaves RPad at 0. The next three handlers apply the same rule to the top, left and
    ''' bottom padding.
    ''' </summary>
    Private Sub textRight_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles textRight.TextChanged
        Dim PadValue As Single
        PadValue = Val(textRight.Text)
        If ValidateNumeric(textRight.Text) = False Or PadValue > 9999 Or PadValue < 0 Then textRight.Text = "0"
        RPad = Val(textRight.Text)
    End Sub
    Private Sub textTop_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles textTop.TextChanged
        Dim PadValue As Single
        PadValue = Val(textTop.Text)
        If ValidateNumeric(textTop.Text) = False Or PadValue > 9999 Or PadValue < 0 Then textTop.Text = "0"
        TPad = Val(textTop.Text)
    End Sub
    Private Sub textLeft_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles textLeft.TextChanged
        Dim PadValue As Single
        PadValue = Val(textLeft.Text)
        If ValidateNumeric(textLeft.Text) = False Or PadValue > 9999 Or PadValue < 0 Then textLeft.Text = "0"
        LPad = Val(textLeft.Text)
    End Sub
    Private Sub textBottom_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles textBottom.TextChanged
        Dim PadValue As Single
        PadValue = Val(textBottom.Text)
        If ValidateNumeric(textBottom.Text) = False Or PadValue > 9999 Or PadValue < 0 Then textBottom.Text = "0"
        BPad = Val(textBottom.Text)
    End Sub
    Private Sub buttonZoomAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles buttonZoomAll.Click
        Me.DrawFit()
    End Sub
    ''' <summary>
    ''' A drag starts only if MouseMove has already set a sizing cursor. The accumulators start from
    ''' the current padding so the first move continues from the drawn outline.
    ''' </summary>
    Private Sub pictureP_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pictureP.MouseDown

        If pictureP.Cursor <> Cursors.Default Then PMouseDown = True
        XMouse0 = drawModPad.XCoord(e.X)
        YMouse0 = drawModPad.YCoord(e.Y)
        X2 = XMouse0
        Y2 = YMouse0
        xML = LPad
        xMR = RPad
        yMB = BPad
        yMT = TPad
    End Sub
    Private Sub pictureP_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pictureP.MouseMove

        Dim dx, dy As Single
        ' The grab tolerance is 5% of the larger dimension. For 40 by 100 it is 5 world units.
        Dim Tol As Single = DimX / 20
        Dim ds1, ds2, ds3, ds4 As Single
        If DimY > DimX Then Tol = DimY / 20
        Dim xE, yE As Single

        xE = drawModPad.XCoord(e.X)
        yE = drawModPad.YCoord(e.Y)

        If PMouseDown = False Then
            Side = "None"
            ' The bottom edge of the outline lies at y = -BPad, and the left edge at x = -LPad.
            ds1 = Math.Abs(yE - -BPad)
            ds2 = Math.Abs(yE - (TPad + DimY))
            ds3 = Math.Abs(xE - -LPad)
            ds4 = Math.Abs(xE - (RPad + DimX))
            ' The pointer must lie strictly within the edge's span. The tests run in the order B,
            ' T, L, R, so where two edges are in range, as at a corner, the later one wins.
            If ds1 < Tol And xE > -LPad And xE < DimX + RPad Then
                Side = "B"
            End If
            If ds2 < Tol And xE > -LPad And xE < DimX + RPad Then
                Side = "T"
            End If
            If ds3 < Tol And yE > -BPad And yE < DimY + TPad Then
                Side = "L"
            End If
            If ds4 < Tol And yE > -BPad And yE < DimY + TPad Then
                Side = "R"
            End If
            If Side = "L" Or Side = "R" Then
                pictureP.Cursor = Cursors.SizeWE
            End If
            If Side = "B" Or Side = "T" Then
                pictureP.Cursor = Cursors.SizeNS
            End If
            If Side = "None" Then
                pictureP.Cursor = Cursors.Default
            End If
        End If

        ' Shows the pointer position snapped to the grid increment.
        labelGrid.Text = Str(drawModPad.SNAP(xE, SnapIncrement)) + ", " + Str(drawModPad.SNAP(yE, SnapIncrement))
        labelGrid.Visible = True


        If xE > 0.9 * XmaxP Or xE < 0.9 * XminP Or yE > 0.9 * YmaxP Or yE < 0.9 * YminP Then
        End If


        ' Everything below runs only while a drag is in progress.
        If PMouseDown = False Then Return

        dx = xE - X2
        dy = yE - Y2
        DrawGrid()
        Draw()
        drawModPad.lineWidth = 3
        drawModPad.Style = DashStyle.Dash
        ' Each case first erases the old outline by drawing it in LightCyan, then updates the
        ' accumulator and draws it in blue. Left and bottom subtract because those edges grow
        ' toward negative coordinates: with dx = -2, xML goes from 1 to 3.
        Select Case Side
            Case "L"
                drawModPad.penColor = Color.LightCyan
                drawModPad.Rectangle(-xML, -BPad, DimX + RPad, DimY + TPad)
                xML = xML - dx
                drawModPad.penColor = Color.Blue
                drawModPad.Rectangle(-xML, -BPad, DimX + RPad, DimY + TPad)
            Case "R"
                drawModPad.penColor = Color.LightCyan
                drawModPad.Rectangle(-LPad, -BPad, DimX + xMR, DimY + TPad)
                xMR = xMR + dx
                drawModPad.penColor = Color.Blue
                drawModPad.Rectangle(-LPad, -BPad, DimX + xMR, DimY + TPad)
            Case "B"
                drawModPad.penColor = Color.LightCyan
                drawModPad.Rectangle(-LPad, -yMB, DimX + RPad, DimY + TPad)
                yMB = yMB - dy
                drawModPad.penColor = Color.Blue
                drawModPad.Rectangle(-LPad, -yMB, DimX + RPad, DimY + TPad)
            Case "T"
                drawModPad.penColor = Color.LightCyan
                drawModPad.Rectangle(-LPad, -BPad, DimX + RPad, DimY + yMT)
                yMT = yMT + dy
                drawModPad.penColor = Color.Blue
                drawModPad.Rectangle(-LPad, -BPad, DimX + RPad, DimY + yMT)
        End Select
        drawModPad.Style = DashStyle.Solid

        ' Storing the current position keeps the next dx incremental.
        X2 = xE
        Y2 = yE

        NoDraw = False
        Draw()
        NoDraw = True


    End Sub

    ''' <summary>
    ''' Padding that ends up negative after snapping, from a drag inside the module, is thrown away.
    ''' Otherwise setting the text fires the side's validator, which updates the pad variable.
    ''' </summary>
    Private Sub pictureP_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pictureP.MouseUp

        If PMouseDown = False Then Return
        pictureP.Cursor = Cursors.Default
        PMouseDown = False
        Select Case Side
            Case "R"
                xMR = SNAP(xMR)
                If xMR >= 0 Then textRight.Text = Str(xMR)
            Case "T"
                yMT = SNAP(yMT)
                If yMT >= 0 Then textTop.Text = Str(yMT)
            Case "L"
                xML = SNAP(xML)
                If xML >= 0 Then textLeft.Text = Str(xML)
            Case "B"
                yMB = SNAP(yMB)
                If yMB >= 0 Then textBottom.Text = Str(yMB)
        End Select

        DrawGrid()
        NoDraw = False
        Draw()
        NoDraw = True


    End Sub

    Private Sub comboModule_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles comboModule.SelectedValueChanged

        If comboModule.SelectedIndex < 0 Then Return
        LoadCombo()

    End Sub
    ''' <summary>
    ''' A click alone also runs LoadCombo, which saves and reloads the same module.
    ''' </summary>
    Private Sub comboModule_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles comboModule.Click
        LoadCombo()
    End Sub
    Private Sub comboModule_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles comboModule.TextChanged

        If FormLoading = True Then Return
        ' If typed text matches no entry, the selection goes back to the first module.
        If comboModule.SelectedIndex < 0 And comboModule.Items.Count > 0 Then
            comboModule.SelectedIndex = 0
            Return
        End If

    End Sub
    Private Sub Place()
        DrawFit()

    End Sub
    ''' <summary>
    ''' When CheckAll is ticked and confirmed, the visible padding is saved into every row from 1 to
    ''' Nblocks, including modules not listed. The loop uses IBUSPAD itself, leaving it at Nblocks +
    ''' 1, so it is set back from the combo text afterwards.
    ''' </summary>
    Private Sub buttonPadThis_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles buttonPadThis.Click
        Dim Str1, Str2 As String
        Dim res As System.Windows.Forms.DialogResult
        Dim Style As Integer

        Str1 = "You are about to pad all the modules. Are you sure?"
        Str2 = "Pad all the modules requested"
        Style = MsgBoxStyle.YesNo
        If CheckAll.Checked = True Then
            res = MessageBox.Show(Me, Str1, Str2, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
            If res = System.Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
            For IBUSPAD = 1 To Nblocks
                ModuleSavePadding()
            Next
            IBUSPAD = Me.comboModule.Text
        End If
        Place()
    End Sub

    ''' <summary>
    ''' Setting SelectedIndex already runs LoadCombo through SelectedValueChanged. The call below
    ''' then saves and reloads the same module.
    ''' </summary>
    Private Sub buttonNext_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles buttonNext.Click
        Dim i As Integer

        i = Me.comboModule.SelectedIndex
        If i >= Me.comboModule.Items.Count - 1 Then Return
        i = i + 1
        Me.comboModule.SelectedIndex = i
        LoadCombo()

    End Sub
    Private Sub buttonPrevious_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles buttonPrevious.Click
        Dim i As Integer

        i = Me.comboModule.SelectedIndex
        If i <= 0 Then Return
        i = i - 1
        Me.comboModule.SelectedIndex = i
        LoadCombo()

    End Sub
    ''' <summary>
    ''' D is the larger dimension, or twice BUSDefaults(1) when both are zero. For 10 by 6 with L1,
    ''' R3, B2, T4, D is 10, so x runs from -11 to 23 and y from -12 to 24.
    ''' </summary>
    Private Sub PScale()

        Dim D As Single

        RPad = Val(textRight.Text)
        TPad = Val(textTop.Text)
        LPad = Val(textLeft.Text)
        BPad = Val(textBottom.Text)

        D = Val(textXDim.Text)
        If Val(textYDim.Text) > D Then D = Val(textYDim.Text)
        If D = 0 Then D = 2 * BUSDefaults(1)
        XMin = -LPad - D
        XMax = 2 * D + RPad

        YMin = -BPad - D
        YMax = 2 * D + TPad

        drawModPad.xMin = XMin
        drawModPad.yMin = YMin
        drawModPad.xMax = XMax
        drawModPad.yMax = YMax

        drawModPad.SetMinMaxForPictureBox()


    End Sub
    ''' <summary>
    ''' The shown module is saved first, so its last edits are not lost when the arrays are copied
    ''' back.
    ''' </summary>
    Private Sub FormUnload()

        ModuleSavePadding()
        For I = 1 To Nblocks
            BlocksPadding(I, 1) = BlocksPadTmp(I, 1)
            BlocksPadding(I, 2) = BlocksPadTmp(I, 2)
            BlocksPadding(I, 3) = BlocksPadTmp(I, 3)
            BlocksPadding(I, 4) = BlocksPadTmp(I, 4)
            BlocksDat(I, 3) = BlocksPadTmp2(I, 3)
            BlocksDat(I, 4) = BlocksPadTmp2(I, 4)
        Next I


        ' PaddingPresent is True when any module has padding, and False when none has.
        PaddingPresent = False
        ' Exit Sub ends the search at the first padded module, which is safe because nothing
        ' follows the loop.
        For I = 1 To Nblocks
            If BlocksPadding(I, 1) > 0 Or BlocksPadding(I, 2) > 0 Or _
               BlocksPadding(I, 3) > 0 Or BlocksPadding(I, 4) > 0 _
                Then PaddingPresent = True : Exit Sub
        Next I

    End Sub
    ''' <summary>
    ''' FormUnload is not called here, so the working copies are discarded and the global padding
    ''' stays unchanged.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCancel.Click
        Me.Close()
        Me.Dispose()
    End Sub

End Class
