' Draws lines, rectangles, triangles, grids and text given in world coordinates onto a bitmap
' shown in a PictureBox. The constructor measures the box, creates the bitmap and its Graphics,
' and then fixes one pixels-per-unit scale shared by both axes. Every drawing method converts its
' points through PixelsX and PixelsY, which flip Y so that larger values appear higher. XCoord and
' YCoord run the same mapping backwards. The scale changes only when SetMinMaxForPictureBox runs
' again.
Imports System
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms


Public Class WelsalioDrawLine
    ''' <summary>
    ''' dxPixel and dyPixel are the drawable width and height inside the margins, fixed once by the
    ''' constructor.
    ''' </summary>
    Dim dxPixel As Single, pointX As Single, dX As Single
    Dim dyPixel As Single, pointY As Single, dY As Single
    Public graFix As System.Drawing.Graphics, g2 As Graphics
    ''' <summary>
    ''' Scratch corner positions in pixels, overwritten by each drawing call.
    ''' </summary>
    Dim pX1 As Single, pY1 As Single, pX2 As Single, pY2 As Single
    Dim smallX As Single, smallY As Single
    Dim rectF As System.Drawing.RectangleF

    Dim pictureBoxHeight As Integer, pictureBoxWidth As Integer
    Dim width As Single, height As Single
    Public bmp As Bitmap, bmp2 As Bitmap
    Public DrawMovingImage As Image

    ''' <summary>
    ''' Pixels per world unit, applied to X and Y alike so shapes are not stretched.
    ''' </summary>
    Public PictureBoxScale As Single
    Public pictureBoxName As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' The margins feed dxPixel and dyPixel only at construction, but PixelsX and PixelsY read them
    ''' on every call, so changing them later shifts the drawing without resizing it.
    ''' </summary>
    Public leftMargin As Integer = 25
    Public rightMargin As Integer = 10
    Public bottomMargin As Integer = 25
    Public topMargin As Integer = 20
    Public penColor As Color = Color.Black
    Public Style As DashStyle = DashStyle.Solid
    Public lineWidth As Integer = 2

    Public fillColor As Brush = Brushes.Black
    Public stringColor As Brush = Brushes.Black

    Public drawPenR As Pen
    ''' <summary>
    ''' Shared by TextL and TextR, each of which overwrites its LineAlignment.
    ''' </summary>
    Dim stF As New StringFormat
    Dim StringFFamily As FontFamily = New FontFamily("arial")
    Dim StringFont As Font = New Font(StringFFamily, 10, FontStyle.Regular, GraphicsUnit.Pixel)

    'Grid properties
    Public gridSpacing As Single = 0.5

    Public xMax As Single = 10.0F
    Public xMin As Single = 0.0F
    Public yMax As Single = 10.0F
    Public yMin As Single = 0.0F

    ''' <summary>
    ''' The bitmap must exist before drawing, and the scale needs dxPixel and dyPixel, so the order
    ''' of these steps matters.
    ''' </summary>
    Public Sub New(ByVal picboxName As PictureBox)
        pictureBoxName = picboxName
        pictureBoxWidth = pictureBoxName.Width
        pictureBoxHeight = pictureBoxName.Height
        dxPixel = pictureBoxWidth - leftMargin - rightMargin
        dyPixel = pictureBoxHeight - bottomMargin - topMargin

        graFix = GetGraphicsObject()
        SetMinMaxForPictureBox()
    End Sub

    ''' <summary>
    ''' Fills the whole bitmap, margins included; the Single result is always 0 because nothing is
    ''' assigned to it.
    ''' </summary>
    Public Function Clear() As Single
        graFix.Clear(pictureBoxName.BackColor)
    End Function
    ''' <summary>
    ''' The axis needing more units per pixel sets the scale, and the other maximum is widened to
    ''' fill its space. For example, with dxPixel 300, dyPixel 200 and both ranges 0 to 10, Y
    ''' decides: the scale is 20, yMax stays 10 and xMax becomes 15.
    ''' </summary>
    Public Sub SetMinMaxForPictureBox()
        Dim scaleX As Single, scaleY As Single

        scaleX = (xMax - xMin) / dxPixel
        scaleY = (yMax - yMin) / dyPixel

        If scaleX > scaleY Then
            PictureBoxScale = dxPixel / (xMax - xMin)
        Else
            PictureBoxScale = dyPixel / (yMax - yMin)
        End If

        xMax = xMin + dxPixel / PictureBoxScale
        yMax = yMin + dyPixel / PictureBoxScale

    End Sub
    Public Function PixelsX(ByVal X As Single) As Single
        ' With xMin 0 and scale 20, X = 5 maps to 25 + 100 = 125.
        PixelsX = leftMargin + (X - xMin) * PictureBoxScale
        Return PixelsX
    End Function
    Public Function PixelsY(ByVal Y As Single) As Single
        ' Measured down from yMax, so Y = yMin lands on the bottom of the drawing area: with yMax
        ' 10 and scale 20, Y = 0 gives 220.
        PixelsY = (yMax - Y) * PictureBoxScale + topMargin
        Return PixelsY
    End Function
    ''' <summary>
    ''' bmp2 ends up referring to bmp, so the box shows the existing bitmap again and graFix becomes
    ''' a fresh Graphics on it.
    ''' </summary>
    Public Function cc() As System.Drawing.Graphics

        bmp2 = New Bitmap(pictureBoxWidth, pictureBoxHeight)
        bmp2 = bmp
        pictureBoxName.Image = bmp2
        graFix = Graphics.FromImage(bmp2)
        Return graFix

    End Function

    ''' <summary>
    ''' Sized from the dimensions measured at construction; the previous bitmap and its drawing are
    ''' no longer shown.
    ''' </summary>
    Public Function GetGraphicsObject() As System.Drawing.Graphics
        bmp = New Bitmap(pictureBoxWidth, pictureBoxHeight)
        pictureBoxName.Image = bmp
        graFix = Graphics.FromImage(bmp)

        Return graFix
    End Function

    Public Sub Line(ByVal x1 As Single, ByVal y1 As Single, ByVal x2 As Single, ByVal y2 As Single)
        ' A new pen for each call, using the current penColor and lineWidth; Style is not applied
        ' here.
        Dim drawPen = New Pen(penColor, lineWidth)
        pX1 = PixelsX(x1)
        pX2 = PixelsX(x2)
        pY1 = PixelsY(y1)
        pY2 = PixelsY(y2)
        graFix.DrawLine(drawPen, pX1, pY1, pX2, pY2)
        drawPen.Dispose()

    End Sub
    ''' <summary>
    ''' The corners may come in any order. Because Y is flipped, the smaller pixel values are found
    ''' here, since DrawRectangle needs a top-left corner and positive sizes. The previous drawPenR
    ''' is disposed before it is replaced.
    ''' </summary>
    Public Sub Rectangle(ByVal x1 As Single, ByVal y1 As Single, ByVal x2 As Single, ByVal y2 As Single)
        If drawPenR IsNot Nothing Then drawPenR.Dispose()
        drawPenR = New Pen(penColor, lineWidth)
        drawPenR.DashStyle = Style

        pX1 = PixelsX(x1)
        pX2 = PixelsX(x2)
        pY1 = PixelsY(y1)
        pY2 = PixelsY(y2)

        If pY1 < pY2 Then
            smallY = pY1
        Else
            smallY = pY2
        End If

        If pX1 < pX2 Then
            smallX = pX1
        Else
            smallX = pX2
        End If

        width = Math.Abs(pX1 - pX2)
        height = Math.Abs(pY1 - pY2)
        graFix.DrawRectangle(drawPenR, smallX, smallY, width, height)
    End Sub
    ''' <summary>
    ''' Negative dimX or dimY still work because Rectangle puts the corners in order.
    ''' </summary>
    Public Sub RectangleN(ByVal x1 As Single, ByVal y1 As Single, ByVal dimX As Single, ByVal dimY As Single)
        ' This subroutine calls the Rectangle subroutine
        ' using x1, y1, dimX, and dimY
        Rectangle(x1, y1, x1 + dimX, y1 + dimY)

    End Sub

    ''' <summary>
    ''' Fills with fillColor and draws no outline.
    ''' </summary>
    Public Sub RectangleF(ByVal x1 As Single, ByVal y1 As Single, ByVal x2 As Single, ByVal y2 As Single)
        pX1 = PixelsX(x1)
        pX2 = PixelsX(x2)
        pY1 = PixelsY(y1)
        pY2 = PixelsY(y2)

        If pY1 < pY2 Then
            smallY = pY1
        Else
            smallY = pY2
        End If

        If pX1 < pX2 Then
            smallX = pX1
        Else
            smallX = pX2
        End If

        width = Math.Abs(pX1 - pX2)
        height = Math.Abs(pY1 - pY2)

        rectF.X = smallX
        rectF.Y = smallY
        rectF.Width = width
        rectF.Height = height
        graFix.FillRectangle(fillColor, rectF)

    End Sub
    Public Sub RectangleFN(ByVal x1 As Single, ByVal y1 As Single, ByVal dimX As Single, ByVal dimY As Single)
        ' This subroutine calls the RectangleF subroutine
        ' using x1, y1, dimX, and dimY
        RectangleF(x1, y1, x1 + dimX, y1 + dimY)

    End Sub
    ''' <summary>
    ''' Draws a filled triangle with its tip at (x, y) pointing up. Each half-pixel step i draws a
    ''' row from Px - i to Px + i at Py + 2i. For example, height 4 gives 9 rows and a base 8 pixels
    ''' wide, 8 pixels below the tip. penColor is also changed, which affects later Line and
    ''' Rectangle calls.
    ''' </summary>
    Public Sub TriangleP(ByVal x As Single, ByVal y As Single, ByVal height As Single, ByVal color As Color)
        Dim pPen = New Pen(color, lineWidth)
        Dim Px As Single, Py As Single, i As Single
        Px = PixelsX(x)
        Py = PixelsY(y)
        penColor = color

        For i = 0 To height Step 0.5
            graFix.DrawLine(pPen, Px - i, Py + 2 * i, Px + i, Py + 2 * i)
        Next
        pPen.Dispose()

    End Sub
    ''' <summary>
    ''' The mirror of TriangleP: the rows rise above the point, so the tip at (x, y) points down.
    ''' </summary>
    Public Sub TriangleD(ByVal x As Single, ByVal y As Single, ByVal height As Single, ByVal color As Color)
        Dim pPen = New Pen(color, lineWidth)
        Dim Px As Single, Py As Single, i As Single
        Px = PixelsX(x)
        Py = PixelsY(y)
        penColor = color

        For i = height To 0 Step -0.5
            graFix.DrawLine(pPen, Px - i, Py - 2 * i, Px + i, Py - 2 * i)
        Next
        pPen.Dispose()

    End Sub

    ''' <summary>
    ''' Measures the string so that its box is centred on the point.
    ''' </summary>
    Public Sub Text(ByVal Str As String, ByVal x As Single, ByVal y As Single)
        Dim Wd As SizeF

        pX1 = PixelsX(x)
        pY1 = PixelsY(y)
        Wd = graFix.MeasureString(Str, StringFont)

        graFix.DrawString(Str, StringFont, stringColor, pX1 - Wd.Width / 2, pY1 - Wd.Height / 2)

    End Sub
    ''' <summary>
    ''' Near line alignment with the default Near horizontal alignment puts the text's top-left
    ''' corner at the point.
    ''' </summary>
    Public Sub TextL(ByVal Str As String, ByVal x As Single, ByVal y As Single)
        pX1 = PixelsX(x)
        pY1 = PixelsY(y)
        stF.LineAlignment = StringAlignment.Near

        graFix.DrawString(Str, StringFont, stringColor, pX1, pY1, stF)
    End Sub
    ''' <summary>
    ''' Far line alignment puts the bottom of the text on the point, starting at x.
    ''' </summary>
    Public Sub TextR(ByVal Str As String, ByVal x As Single, ByVal y As Single)
        pX1 = PixelsX(x)
        pY1 = PixelsY(y)
        stF.LineAlignment = StringAlignment.Far

        graFix.DrawString(Str, StringFont, stringColor, pX1, pY1, stF)

    End Sub
    Public Sub DrawGrid()

        ' A very small spacing would make the line counts huge.
        If gridSpacing < 0.001 Then Exit Sub
        Dim MaxX As Single, MaxY As Single
        Dim Deltax As Single, Deltay As Single, maxD As Single
        Dim i As Short, NoOfXGridLines As Integer, NoOfYGridLines As Integer
        Dim X As Single, Y As Single

        lineWidth = 1
        Clear()
        pictureBoxName.Invalidate()

        Deltax = xMax - xMin
        Deltay = yMax - yMin

        If Deltax > Deltay Then
            maxD = Deltax
        Else
        End If

        X = SNAP(xMin - Deltax / 10.0F, gridSpacing)
        Y = SNAP(yMin - Deltay / 10.0F, gridSpacing)
        MaxX = SNAP(xMax + Deltax / 10.0F, gridSpacing)
        MaxY = SNAP(yMax + Deltay / 10.0F, gridSpacing)

        NoOfXGridLines = ((MaxX) - X) / gridSpacing
        NoOfYGridLines = ((MaxY) - Y) / gridSpacing

        ' The bitmap has already been cleared when this exit skips the grid.
        If NoOfXGridLines > 200 Or NoOfYGridLines > 200 Then
            'you don't want to draw 200 lines
            Exit Sub
        End If

        'draw the Xgrid
        For i = 1 To NoOfXGridLines + 1
            Line(X + ((i - 1) * gridSpacing), Y, X + ((i - 1) * gridSpacing), MaxY)

        Next i

        'draw the ygrid
        For i = 1 To NoOfYGridLines + 1
            Line(X, Y + ((i - 1) * gridSpacing), MaxX, Y + ((i - 1) * gridSpacing))

        Next i

    End Sub
    ''' <summary>
    ''' The ratio is rounded to the nearest whole number, with ties going to even, and multiplied
    ''' back. For example, SNAP(1.3, 0.5) gives 2.6, which rounds to 3, so the result is 1.5. A zero
    ''' increment returns 0.
    ''' </summary>
    Public Function SNAP(ByVal X As Single, ByVal SnapIncrement As Single) As Single
        'Calculates a value snapped to an increment
        Dim acc1 As Decimal, acc2 As Decimal
        Dim Ratio As Long

        If SnapIncrement = 0 Then Exit Function
        Ratio = X / SnapIncrement
        acc1 = Ratio
        acc2 = SnapIncrement
        SNAP = acc1 * acc2

    End Function
    Public Function XCoord(ByVal PX As Single) As Single
        ' The inverse of PixelsX, turning a pixel column into a world X.
        XCoord = xMin + (PX - leftMargin) / PictureBoxScale
    End Function
    Public Function YCoord(ByVal PY As Single) As Single
        ' Counted up from the bottom margin; this matches PixelsY because SetMinMaxForPictureBox
        ' makes yMax equal yMin plus dyPixel divided by the scale. For example, PY 220 in a box
        ' 245 pixels high gives yMin.
        YCoord = yMin + (pictureBoxHeight - PY - bottomMargin) / PictureBoxScale
    End Function

    ''' <summary>
    ''' The width in pixels in the 10-pixel Arial font used by the text methods.
    ''' </summary>
    Function TextWidth(str As String) As Single
        Return graFix.MeasureString(str, StringFont).Width
    End Function
End Class
