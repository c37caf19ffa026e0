''' <summary>
''' Form that exports the current layout data to files named from FileInVIP. Hovering over the three
''' main buttons swaps which secondary controls and help label are visible, and each secondary
''' button's Click handler writes one file. The file kinds are a module-dimension CSV, one of three
''' square matrices as CSV, or an AutoCAD script that draws each module's rectangle and, optionally,
''' its number. Every export reuses file number 1 and the FileSCR field, then reports the path in a
''' message box. The script export also needs PlotFileHeader to equal "PLOT" and reads the text
''' height from TextBoxTextHeight.
''' </summary>
Public Class VIPExport
    ''' <summary>
    ''' Output path for the most recent export; it is passed to RALBEVOCore.SetFileName, then opened
    ''' and shown in the message.
    ''' </summary>
    Dim FileSCR As String
    ''' <summary>
    ''' Default text height, set once on load and restored whenever the text box holds a non-numeric
    ''' value.
    ''' </summary>
    Dim CalculatedAutoCADTextHeight As Single

    ''' <summary>
    ''' Shows only the help label for the module export and hides every control that belongs to the
    ''' matrix and script panels.
    ''' </summary>
    Private Sub ButtonExportModule_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonExportModule.MouseEnter
        Dim Location As New Point, Size As New Point
        Location = New Drawing.Point
        Size = New Drawing.Point
        LabelExportModule.Visible = True
        LabelExportModule.Text = "For hard modules, dimensions of module will be exported." & vbLf & vbLf & _
            "For soft modules, area with minimum and maximum aspect ratios will be exported." & vbLf & vbLf & _
            " File Name : _Dims.CSV"
        ' The label is moved and resized to 140 by 200 at (15, 29), so it covers the area the
        ' other panels use.
        Location.X = 15
        Location.Y = 29
        Size.X = 140
        Size.Y = 200
        LabelExportModule.Location = Location
        LabelExportModule.Size = Size
        ButtonCostMatrix.Visible = False
        ButtonFlowMatrix.Visible = False
        ButtonUnitCostMatrix.Visible = False
        ButtonGenerate.Visible = False
        CheckModuleID.Visible = False
        TextBoxTextHeight.Visible = False
        LabelTextHeight.Visible = False
        LabelHeading.Text = "Export Module Dimension"
    End Sub

    Private Sub ButtonExportModule_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonExportModule.MouseLeave
        LabelExportModule.Visible = False

    End Sub

    ''' <summary>
    ''' Shows the three matrix buttons and hides the script controls; the module help label is
    ''' already hidden by its own MouseLeave.
    ''' </summary>
    Private Sub ButtonExportMatrix_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonExportMatrix.MouseEnter
        ButtonCostMatrix.Visible = True
        ButtonFlowMatrix.Visible = True
        ButtonUnitCostMatrix.Visible = True
        ButtonGenerate.Visible = False

        CheckModuleID.Visible = False
        TextBoxTextHeight.Visible = False
        LabelTextHeight.Visible = False
        LabelHeading.Text = "Export Matrix"


    End Sub

    ''' <summary>
    ''' Lays out the script panel: the module-ID check box at y 40, the height label and box at y
    ''' 100 and 120, and Generate at y 180.
    ''' </summary>
    Private Sub ButtonExportACad_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonExportACad.MouseEnter
        Dim Location As New Point
        Location = New Drawing.Point
        ButtonCostMatrix.Visible = False
        ButtonFlowMatrix.Visible = False
        ButtonUnitCostMatrix.Visible = False
        Location.X = 17
        Location.Y = 180
        ButtonGenerate.Location = Location
        ButtonGenerate.Visible = True

        Location.X = 17
        Location.Y = 40
        CheckModuleID.Location = Location
        CheckModuleID.Visible = True
        Location.X = 17
        Location.Y = 120
        TextBoxTextHeight.Location = Location
        Location.X = 16
        Location.Y = 100
        LabelTextHeight.Location = Location
        LabelHeading.Text = "Export Autocad Script File"
        TextBoxTextHeight.Visible = True
        LabelTextHeight.Visible = True

    End Sub

    Private Sub ButtonFlowMatrix_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonFlowMatrix.MouseEnter

    End Sub
    Private Sub ButtonFlowMatrix_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonFlowMatrix.MouseLeave

    End Sub
    Private Sub ButtonCostMatrix_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCostMatrix.MouseEnter

    End Sub
    Private Sub ButtonCostMatrix_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCostMatrix.MouseLeave
    End Sub
    Private Sub ButtonUnitCostMatrix_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonUnitCostMatrix.MouseEnter

    End Sub
    Private Sub ButtonUnitCostMatrix_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonUnitCostMatrix.MouseLeave
    End Sub
    Private Sub ButtonGenerate_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonGenerate.MouseEnter

    End Sub
    Private Sub ButtonGenerate_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonGenerate.MouseLeave
    End Sub

    ''' <summary>
    ''' Starts with every secondary control hidden, so nothing shows until a main button is hovered.
    ''' </summary>
    Private Sub VIPExport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load


        ButtonCostMatrix.Visible = False
        ButtonFlowMatrix.Visible = False
        ButtonUnitCostMatrix.Visible = False
        ButtonGenerate.Visible = False

        CheckModuleID.Visible = False
        TextBoxTextHeight.Visible = False
        LabelTextHeight.Visible = False

        ' The default height is one eighth of BlocksDat(1, 3); for example 40 gives 5.
        CalculatedAutoCADTextHeight = RALBEVOCore.BlocksDat(1, 3) / 8
        TextBoxTextHeight.Text = CalculatedAutoCADTextHeight

    End Sub

    ''' <summary>
    ''' Writes one CSV row per module, starting with its index K.
    ''' </summary>
    Private Sub ButtonExportModule_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonExportModule.Click


        Call RALBEVOCore.SetFileName("_Dims.CSV", FileInVIP, FileSCR)

        ' Closes file 1 first in case an earlier export left it open, because FileOpen fails on a
        ' number already in use.
        FileClose(1)
        FileOpen(1, FileSCR, OpenMode.Output)
        For K = 1 To Nblocks
            ' Rows with column 16 equal to zero write columns 3 and 4; all other rows write
            ' columns 9, 10 and 11. Each WriteLine separates the values with commas and ends the
            ' row.
            If BlocksDat(K, 16) = 0 Then
                WriteLine(1, K, BlocksDat(K, 3), BlocksDat(K, 4))
            Else
                WriteLine(1, K, BlocksDat(K, 9), BlocksDat(K, 10), _
                          BlocksDat(K, 11))
            End If

        Next K
        FileClose(1)

        MsgBox("All " & Str(Nblocks) & " modules have been exported in CSV format." & vbLf & _
        "File name: " & FileSCR & vbLf & _
        "For hard modules, dimensions of modules have been exported." & vbLf & _
        "For soft modules, areas with minimum and maximum aspect ratios have been exported." & vbLf & _
        "")

        Exit Sub
    End Sub
    ''' <summary>
    ''' InStr returns the 1-based position of the first dot, or 0 if there is none. Only when fname1
    ''' has no dot does fname2 become fname1 plus EXT, for example "plan" and ".SCR" give
    ''' "plan.SCR". Otherwise fname2 keeps the value the caller passed in.
    ''' </summary>
    Public Sub SetFileName(ByVal EXT As String, _
             ByVal fname1 As String, ByRef fname2 As String)
        Dim NP As Integer

        NP = InStr(1, fname1, ".", CompareMethod.Text)

        If NP <= 0 Then
            fname2 = fname1 & EXT
        End If

        Exit Sub
    End Sub

    Private Sub ButtonFlowMatrix_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonFlowMatrix.Click


        FileClose(1)
        Call RALBEVOCore.SetFileName("-FlowMatrix.CSV", FileInVIP, FileSCR)

        FileOpen(1, FileSCR, OpenMode.Output)

        ' Writes the Nblocks by Nblocks matrix row by row; Write adds a comma after each value,
        ' and WriteLine ends the row.
        For I = 1 To Nblocks
            For J = 1 To Nblocks
                ' The last column uses WriteLine, so with three modules each row reads like
                ' "a,b,c" followed by a line break.
                If J = Nblocks Then
                    WriteLine(1, MatrixFlow(I, J))
                Else
                    Write(1, MatrixFlow(I, J))
                End If
            Next J
        Next I
        FileClose(1)
        Dim Message As String
        Message = "All " & Str(Nblocks) & " rows of ""Flow"" matrix have been exported in CSV format." & vbLf & _
            "File name: " & FileSCR
        MsgBox(Message)
        Exit Sub
    End Sub

    ''' <summary>
    ''' Same row-by-row CSV layout as the flow matrix, taken from MatrixUnit.
    ''' </summary>
    Private Sub ButtonUnitCostMatrix_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonUnitCostMatrix.Click
        Dim Message As String
        Call RALBEVOCore.SetFileName("-UnitCostMatrix.CSV", FileInVIP, FileSCR)

        FileClose(1)
        FileOpen(1, FileSCR, OpenMode.Output)

        For I = 1 To Nblocks
            For J = 1 To Nblocks
                If J = Nblocks Then
                    WriteLine(1, MatrixUnit(I, J))
                Else
                    Write(1, MatrixUnit(I, J))
                End If
            Next J
        Next I
        FileClose(1)

        Message = "All " & Str(Nblocks) & " rows of ""Unit Cost"" matrix have been exported in CSV format." & vbLf & _
            "File name: " & FileSCR
        MsgBox(Message)
        Exit Sub

    End Sub

    ''' <summary>
    ''' Same CSV layout, taken from MatrixCost; unlike the other exports, this one opens file 1
    ''' without closing it first.
    ''' </summary>
    Private Sub ButtonCostMatrix_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCostMatrix.Click
        Dim Message As String

        Call RALBEVOCore.SetFileName("-CostMatrix.CSV", FileInVIP, FileSCR)

        FileOpen(1, FileSCR, OpenMode.Output)

        For I = 1 To Nblocks
            For J = 1 To Nblocks
                If J = Nblocks Then
                    WriteLine(1, MatrixCost(I, J))
                Else
                    Write(1, MatrixCost(I, J))
                End If
            Next J
        Next I

        FileClose(1)
        Message = "All " & Str(Nblocks) & " rows of ""Cost"" matrix have been exported in CSV format." & vbLf & _
                   "File name: " & FileSCR
        MsgBox(Message)
        Exit Sub
    End Sub

    Private Sub ButtonGenerate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonGenerate.Click
        Dim X1, Y1, X2, Y2 As Single
        Dim XX As Single

        ' The module centres and sizes in XYcen and XYdim are only read once PlotFileHeader equals
        ' "PLOT".
        If Not PlotFileHeader = "PLOT" Then
            MsgBox("Optimal layout plot file not found. Optimize to create a plot file before exporting.")
            Exit Sub
        End If

        ' Val reads the leading number in the text and gives 0 if there is none.
        XX = Val(TextBoxTextHeight.Text)
        Call RALBEVOCore.SetFileName(".SCR", FileInVIP, FileSCR)

        FileClose(1)

        FileOpen(1, FileSCR, OpenMode.Output)

        ' Each script line is read as if typed at the AutoCAD command prompt.
        PrintLine(1, "Redraw")

        '---------------------------------------------------------
        For I = 1 To Nblocks
            ' One LINE command per module draws a closed rectangle from five points, starting and
            ' ending at the lower-left corner.
            PrintLine(1, "LINE")

            ' For a centre of (10, 5) and a size of 4 by 2, the points are (8,4), (8,6), (12,6),
            ' (12,4) and back to (8,4).
            X1 = XYcen(I, 1) - XYdim(I, 1) / 2
            Y1 = XYcen(I, 2) - XYdim(I, 2) / 2
            X2 = X1
            Y2 = Y1 + XYdim(I, 2)
            Call OutputNoBlanks(X1, Y1)
            Call OutputNoBlanks(X2, Y2)
            X1 = X2
            Y1 = Y2
            X2 = X1 + XYdim(I, 1)
            Y2 = Y1
            Call OutputNoBlanks(X2, Y2)
            X1 = X2
            Y1 = Y2
            X2 = X1
            Y2 = Y1 - XYdim(I, 2)
            Call OutputNoBlanks(X2, Y2)
            X1 = X2
            Y1 = Y2
            X2 = X1 - XYdim(I, 1)
            Y2 = Y1
            Call OutputNoBlanks(X2, Y2)
            ' The blank line acts as Enter and ends the LINE command before the next module.
            PrintLine(1)
        Next I


        '---------------------------------------------------------
        For I = 1 To Nblocks

            ' The check box is tested inside the loop, so leaving it unchecked writes no TEXT
            ' commands at all.
            If CheckModuleID.Checked = True Then
                PrintLine(1, "TEXT")
                ' The insertion point is half a text height left of the centre and one height
                ' below it, so the module number sits near the centre.
                Call OutputNoBlanks(XYcen(I, 1) - XX / 2, XYcen(I, 2) - XX)
                ' Trimmed for the same reason as in OutputNoBlanks. The height comes first, then a
                ' blank line keeps the default rotation angle.
                PrintLine(1, Trim(Str(XX)))
                PrintLine(1)
                PrintLine(1, Trim(Str(I)))
            End If

        Next I


        '---------------------------------------------------------
        PrintLine(1, "Zoom")
        ' Zoom followed by Extent fits the whole drawing in view, and the blank line after them
        ' completes the command.
        PrintLine(1, "Extent")
        PrintLine(1)

        FileClose(1)

        Dim Message As String
        Message = "AutoCAD Script file has been generated." & vbLf & _
            "File name: " & FileSCR
        MsgBox(Message)

        Return
    End Sub
    ''' <summary>
    ''' Str puts a leading space before non-negative numbers, for example Str(5) gives " 5". A space
    ''' inside a script line acts as Enter in AutoCAD, so both parts are trimmed and joined as "x,y"
    ''' on one line.
    ''' </summary>
    Private Sub OutputNoBlanks(ByVal X As Single, ByVal Y As Single)
        Print(1, Trim(Str(X)))
        Print(1, ",")
        PrintLine(1, Trim(Str(Y)))
        Return
    End Sub

    ''' <summary>
    ''' Any edit that ValidateNumeric rejects is replaced at once with the calculated default
    ''' height.
    ''' </summary>
    Private Sub TextBoxTextHeight_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBoxTextHeight.TextChanged
        If Not ValidateNumeric(TextBoxTextHeight.Text) = True Then
            TextBoxTextHeight.Text = CalculatedAutoCADTextHeight
        End If
    End Sub
End Class
