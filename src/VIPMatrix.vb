''' <summary>
''' Lets the user view and edit one of three linked square matrices (flow, unit cost and cost, each
''' Nblocks by Nblocks and indexed from 1) in a grid, and import values for them from a file.
''' Matrix_Load builds the grid, then ConLoad copies the matrix picked by the radio buttons into it.
''' Clicks and typing change only grid cells until AlfaOK writes every off-diagonal cell back
''' through ConUpdate, which keeps cost equal to flow times unit cost. Imports instead write
''' straight to the matrices and then reload the grid. The Cancelled flag decides, at disposal,
''' whether the main form reloads its matrix column.
''' </summary>
Public Class VIPMatrix
    ''' <summary>
    ''' Backing table for DataGridView2: one Single column and one row per block.
    ''' </summary>
    Dim TableMatrix As New DataTable
    ''' <summary>
    ''' Rows of TableMatrix by zero-based block index; indices run 0 to 1000, so Nblocks must not
    ''' exceed 1001.
    ''' </summary>
    Dim r(1000) As DataRow
    ''' <summary>
    ''' ConType picks the matrix that ConUpdate writes: 1 flow, 2 unit cost, 3 cost. The Option
    ''' click handlers keep it in step with the radio buttons that ConLoad reads.
    ''' </summary>
    Dim ConType, Text1AlfaID, IRowT, JColT, IToolT, RowMouseMove, ColumnMouseMove As Integer
    Dim ConTip, MatrixType As String
    Dim ToolT(1) As String
    Dim ReturnFromText1 As Boolean
    Dim RowHeaderClicked As Boolean = False
    Dim ColumnHeaderClicked As Boolean = False
    ''' <summary>
    ''' True only while Matrix_Load runs, so that DataGridView2_KeyUp ignores keys during setup.
    ''' </summary>
    Dim formloading As Boolean = False
    ''' <summary>
    ''' Stays True from load until AlfaOK; Matrix_Disposed tells the main form to reload only when
    ''' it is False.
    ''' </summary>
    Dim Cancelled As Boolean = False
    ''' <summary>
    ''' Set by a press on a cell, so that CellMouseLeave restores colours only after a press.
    ''' </summary>
    Dim MouseDownOK As Boolean = False
    ''' <summary>
    ''' Working copy of the shared modified flag; it goes back to MatrixHasBeenModified only in
    ''' AlfaOK, so cancelling keeps the old flag.
    ''' </summary>
    Dim MatrixHasBeenModifiedTmp As Boolean
    Private Sub Matrix_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        MatrixHasBeenModifiedTmp = MatrixHasBeenModified
        Cancelled = True
        formloading = True

        If ConSym = True Then
            CheckBox1.Checked = True
        Else
            CheckBox1.Checked = False

        End If

        Check1.Checked = True

        ' The grid must have its rows and columns before ConLoad and GrayDiagonalCells index its
        ' cells.
        MatrixDataGridSettings()

        ' Checking Option5 before ConLoad makes it fill the grid from the cost matrix, matching
        ' ConType 3.
        Option5.Checked = True
        ConType = 3
        Label2.Text = "Cost Matrix"
        Picture00.Image = Picture01.Image
        ConTip = "C("
        MatrixType = "Cost"
        RowMouseMove = 0
        ColumnMouseMove = 0

        Picture00.Image = Picture01.Image
        ReturnFromText1 = False
        ToolT(0) = "Left_click to increment the value. Right-click to decrement."
        ToolT(1) = "Move to a cell and type in a value."

        IToolT = 0
        ConnIncr.Enabled = True

        ConLoad()
        GrayDiagonalCells()

        formloading = False

    End Sub

    Private Sub GrayDiagonalCells()
        For I = 0 To Nblocks - 1
            For J = 0 To Nblocks - 1
                If I = J Then
                    Dim cell As DataGridViewCell = DataGridView2.Rows(I).Cells(J)
                    cell.Style.BackColor = Color.LightGray
                End If
            Next J
        Next I
    End Sub
    ''' <summary>
    ''' Builds Nblocks columns named "1" to "Nblocks" and as many empty rows, then binds the grid to
    ''' the table's view.
    ''' </summary>
    Private Sub MatrixDataGridSettings()
        Dim I As Short

        For I = 0 To Nblocks - 1
            TableMatrix.Columns.Add(CStr(I + 1), GetType(Single))
        Next

        For I = 1 To Nblocks
            r(I - 1) = TableMatrix.NewRow() 'create new empty row 
            TableMatrix.Rows.Add(r(I - 1)) 'add new empty row
        Next I

        DataGridView2.DataSource = TableMatrix.DefaultView

        For I = 0 To Nblocks - 1
            ' Without sorting, grid row k always stays block k+1, which ConLoad, AlfaOK and the
            ' mirror-cell lookups rely on.
            DataGridView2.Columns(I).SortMode = DataGridViewColumnSortMode.NotSortable 'Makes the header not respond to mouse event
        Next I

        For I = 1 To Nblocks
            DataGridView2.Rows(I - 1).HeaderCell.Value = CStr(I)
            DataGridView2.Columns(I - 1).Width = 28
            DataGridView2.Rows(I - 1).Height = 21
        Next

    End Sub
    Private Sub Matrix_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        'fier la matrice dans le vipmainform
        If Cancelled = False Then
            ' Runs after AlfaOK, whose Close and Dispose come with Cancelled False; Cancel and the
            ' title-bar close leave Cancelled True and skip this.
            VIPMainForm.LoadFlowMatrixColumn()
        End If
    End Sub
    Private Sub VIPMatrix_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        'Eviter que l'utilisateur ferme par la X du coin supérieur pour ca le cancelled pis refaire le path toulifera ahaha

        If Cancelled = True Then
            ' A cancelled close disposes the form at once; the Disposed handler then sees
            ' Cancelled True.
            Dispose()
        Else

        End If

    End Sub

    ''' <summary>
    ''' Only here do the grid's edits reach the matrices. Each off-diagonal cell (column J, row I)
    ''' goes to ConUpdate as element (I+1, J+1) and is read as the current view's matrix; the
    ''' diagonal is left as it is.
    ''' </summary>
    Private Sub AlfaOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AlfaOK.Click

        Cancelled = False

        MatrixHasBeenModified = MatrixHasBeenModifiedTmp

        Dim Cell As DataGridViewCell
        Dim Val1 As Single

        For I = 0 To Nblocks - 1
            For J = 0 To Nblocks - 1
                If I = J Then
                Else
                    Cell = DataGridView2(J, I)
                    ' Val turns an empty or non-numeric cell into 0.
                    Val1 = Val(Cell.Value)
                    ConUpdate(I + 1, J + 1, Val1)
                End If
            Next J
        Next I
        Close()
        Dispose()
    End Sub

    ''' <summary>
    ''' ConType must change with the radio button, since ConUpdate reads ConType while ConLoad reads
    ''' the buttons.
    ''' </summary>
    Private Sub Option3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Option3.Click
        ConType = 1
        ConLoad()
        Label2.Text = "Flow Matrix"
        Picture00.Image = Picture03.Image
        ConTip = "F("
        MatrixType = "Flow"
    End Sub

    Private Sub Option4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Option4.Click
        ConType = 2
        ConLoad()
        Label2.Text = "Unit Cost Matrix"
        Picture00.Image = Picture02.Image
        ConTip = "U("
        MatrixType = "Unit Cost"
    End Sub

    Private Sub Option5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Option5.Click
        ConType = 3
        ConLoad()
        Label2.Text = "Cost Matrix"
        Picture00.Image = Picture01.Image
        ConTip = "C("
        MatrixType = "Cost"
    End Sub

    Private Sub Option60_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Option60.Click
        'import full matrix
        Frame8.Text = "Import Full Matrix"
        Picture00.Image = Picture04.Image
    End Sub
    Private Sub Option61_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Option61.Click
        'import upper triangle
        Frame8.Text = "Import Upper Triangle"
        Picture00.Image = Picture05.Image
    End Sub
    Private Sub Option62_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Option62.Click
        'import lower triangle
        Frame8.Text = "Import Lower Triangle"
        Picture00.Image = Picture06.Image
    End Sub
    ''' <summary>
    ''' RadioButtonIgnoreLowerTriangle shares this handler, so it shows the same caption and
    ''' picture.
    ''' </summary>
    Private Sub Option63_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Option63.Click, RadioButtonIgnoreLowerTriangle.Click
        'import element by element
        Frame8.Text = "Import Element by Element"
        Picture00.Image = Picture07.Image
    End Sub
    Private Sub Check1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Check1.Click
        ' IToolT flips between 0 and 1 on each click; the increment box is usable only while it is
        ' 0, which Matrix_Load pairs with Check1 being checked.
        IToolT = 1 - IToolT
        If IToolT = 1 Then ConnIncr.Enabled = False
        If IToolT = 0 Then ConnIncr.Enabled = True
    End Sub

    Private Sub ConnIncr_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConnIncr.TextChanged
        ' Setting the text to "0" raises this event again, and "0" then stays.
        If ValidateNumeric(ConnIncr.Text) = False Then ConnIncr.Text = "0"
    End Sub

    Private Sub Frame4_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Frame4.MouseMove
        ' Hovering an import option replaces Frame8's caption and picture; moving over Frame4 sets
        ' them back to the matrix being shown.
        If Option3.Checked = True Then
            Frame8.Text = "Flow Matrix"
            Picture00.Image = Picture03.Image
        End If
        If Option4.Checked = True Then
            Frame8.Text = "Unit Cost Matrix"
            Picture00.Image = Picture02.Image
        End If

        If Option5.Checked = True Then
            Frame8.Text = "Cost Matrix"
            Picture00.Image = Picture01.Image
        End If
    End Sub

    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        If CheckBox1.Checked = True Then
            ConSym = True
        Else
            ConSym = False

        End If
    End Sub
    ''' <summary>
    ''' Keeps cost = flow × unit cost for one element. Writing flow 4 with unit cost 2.5 gives cost
    ''' 10; writing cost 10 with unit cost 0 first sets unit cost to 1 and then flow to 10. Indices
    ''' are 1-based, and only the upper bound is checked.
    ''' </summary>
    Private Sub ConUpdate(ByVal IRow As Integer, ByVal JCol As Integer, ByVal V As Single)
        If (IRow > Nblocks) Or (JCol > Nblocks) Then Exit Sub
        Select Case ConType
            Case 1
                MatrixFlow(IRow, JCol) = V
                MatrixCost(IRow, JCol) = MatrixFlow(IRow, JCol) * MatrixUnit(IRow, JCol)
            Case 2
                MatrixUnit(IRow, JCol) = V
                MatrixCost(IRow, JCol) = MatrixFlow(IRow, JCol) * MatrixUnit(IRow, JCol)
            Case 3
                MatrixCost(IRow, JCol) = V
                ' A unit cost of zero is the divisor here, so it becomes 1, as a decrement does.
                If MatrixUnit(IRow, JCol) = 0 Then MatrixUnit(IRow, JCol) = 1
                MatrixFlow(IRow, JCol) = MatrixCost(IRow, JCol) / MatrixUnit(IRow, JCol)
        End Select
    End Sub
    Private Sub DataGridView2_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView2.CellEndEdit
        Dim Cel As DataGridViewCell
        Dim IRow, JCol As Integer
        Dim Val1 As Single
        JCol = DataGridView2.CurrentCell.ColumnIndex
        IRow = DataGridView2.CurrentCell.RowIndex
        Cel = DataGridView2.CurrentCell
        Val1 = Val(Cel.Value)
        If CheckBox1.Checked = True Then
            ' The grid indexer takes (column, row), so with both indices swapped this is the
            ' mirror cell: an edit at row 2, column 5 is copied to row 5, column 2.
            Cel = DataGridView2(IRow, JCol)
            Cel.Value = Str(Val1)
        End If
    End Sub
    Private Sub DataGridView2_CellMouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DataGridView2.CellMouseDown
        Dim MirrorCell As DataGridViewCell
        Dim Cel As DataGridViewCell
        Dim IRow, JCol As Integer
        IRow = e.RowIndex
        JCol = e.ColumnIndex

        If IRow < 0 Or JCol < 0 Then Exit Sub

        MouseDownOK = True

        ' Clicks no longer open the editor; editing starts only from BeginEdit in CellMouseUp or
        ' KeyUp.
        DataGridView2.EditMode = DataGridViewEditMode.EditProgrammatically

        Cel = DataGridView2.Rows(e.RowIndex).Cells(e.ColumnIndex)
        Cel.Style.BackColor = Color.LightSkyBlue

        If ConSym = True Then
            ' Highlights the mirrored element as well, since a symmetric edit changes both.
            MirrorCell = DataGridView2.Rows(JCol).Cells(IRow)
            MirrorCell.Style.BackColor = Color.LightSkyBlue
        End If

    End Sub
    Private Sub DataGridView2_CellMouseLeave(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView2.CellMouseLeave

        If MouseDownOK = False Then Exit Sub

        Dim MirrorCell As DataGridViewCell
        Dim Cel As DataGridViewCell
        Dim IRow, JCol As Integer
        IRow = e.RowIndex
        JCol = e.ColumnIndex
        If IRow < 0 Or JCol < 0 Then Exit Sub

        Cel = DataGridView2.Rows(e.RowIndex).Cells(e.ColumnIndex)

        Cel.Style.BackColor = Me.DataGridView2.BackgroundColor
        ' Clears the selection highlight too, so the restored colour shows.
        Cel.Selected = False

        If ConSym = True Then
            MirrorCell = DataGridView2.Rows(JCol).Cells(IRow)
            MirrorCell.Style.BackColor = Me.DataGridView2.BackgroundColor
        End If
        ' A diagonal cell keeps the gray that GrayDiagonalCells gives it.
        If IRow = JCol Then Cel.Style.BackColor = Color.LightGray

        MouseDownOK = False

    End Sub
    Private Sub DataGridView2_CellMouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DataGridView2.CellMouseMove
        Dim IRow, JCol As Integer
        IRow = e.RowIndex
        JCol = e.ColumnIndex

        If IRow < 0 Or JCol < 0 Then Exit Sub

        ' For row index 2 and column index 6 in the cost view this reads "Cost Matrix Element:
        ' C(3,7)".
        Label2.Text = MatrixType + " Matrix Element: " + ConTip + CStr(e.RowIndex + 1) + "," + CStr(e.ColumnIndex + 1) + ")"
    End Sub
    Private Sub DataGridView2_CellMouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DataGridView2.CellMouseUp
        Dim Cel As DataGridViewCell = DataGridView2.CurrentCell() 'S or numberLabel
        Dim MirrorCell As DataGridViewCell
        Dim IRow, JCol As Integer
        Dim Val1 As Single

        ' A mouse-up on a row or column header (index -1) only clears these flags and changes no
        ' value.
        If RowHeaderClicked = True Or ColumnHeaderClicked = True Or e.RowIndex < 0 Or e.ColumnIndex < 0 Then
            'a mon grand chagrin jai pas trouvé le moyen le plus clean pour catcher le click sur un header alors ca me dupe plutot
            RowHeaderClicked = False
            ColumnHeaderClicked = False
        Else

            ' The value changed below is CurrentCell's, whose indices are read here; the diagonal
            ' test just after uses the event's indices.
            JCol = DataGridView2.CurrentCell.ColumnIndex
            IRow = DataGridView2.CurrentCell.RowIndex

            If e.ColumnIndex = e.RowIndex Then
                MsgBox("The diagonal element of the matrix is always zero." + vbLf + " No flow may exist from a module to itself.")
                Exit Sub
            End If

            If IRow <> JCol Then
                ' With Check1 checked a click steps the value by ConnIncr, otherwise it opens the
                ' cell for typing. A right-click on a unit cost of 3 with step 5 gives -2, which
                ' becomes 1.
                If Check1.Checked = True Then
                    If e.Button = Windows.Forms.MouseButtons.Left Then
                        Cel.Value = Val(Cel.Value) + Val(ConnIncr.Text)
                    Else
                        Cel.Value = Val(Cel.Value) - Val(ConnIncr.Text)
                        If Option4.Checked = True Then
                            If Val(Cel.Value) <= 0 Then
                                Cel.Value = 1
                            End If
                        End If
                    End If
                    Val1 = Val(Cel.Value)
                    If CheckBox1.Checked = True Then
                        MirrorCell = DataGridView2(IRow, JCol)
                        MirrorCell.Value = Str(Val1)
                    End If

                Else
                    DataGridView2.BeginEdit(True)

                End If
            End If

            ' Set for typed edits as well as stepped ones, though a typed value is only committed
            ' after this.
            MatrixHasBeenModifiedTmp = True

        End If

    End Sub

    ''' <summary>
    ''' Fills every grid cell from the matrix whose radio button is checked, mapping 1-based matrix
    ''' indices to 0-based grid indices; diagonal cells are always 0. With no button checked,
    ''' off-diagonal cells keep their values.
    ''' </summary>
    Private Sub ConLoad()
        Dim Cel As DataGridViewCell
        Dim IColumn2, IRow2 As Integer
        Dim IColumn As Short
        Dim IRow As Short
        Dim Val1 As Single
        For IRow = 1 To Nblocks
            For IColumn = 1 To Nblocks
                IColumn2 = IColumn - 1
                IRow2 = IRow - 1
                Cel = DataGridView2(IColumn2, IRow2)
                If IRow <> IColumn Then
                    If Option3.Checked = True Then
                        Val1 = MatrixFlow(IRow, IColumn)
                        Cel.Value = Val1
                    End If
                    If Option4.Checked = True Then
                        Val1 = MatrixUnit(IRow, IColumn)
                        Cel.Value = Val1
                    End If
                    If Option5.Checked = True Then
                        Val1 = MatrixCost(IRow, IColumn)
                        Cel.Value = Val1
                    End If

                Else
                    Cel.Value = 0
                End If
            Next IColumn
        Next IRow
    End Sub
    Private Sub Option3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Option3.CheckedChanged
        ' Runs on both checking and unchecking, so a click on Option3 or on another option reloads
        ' the grid again.
        ConLoad()
    End Sub
    Private Sub Command1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command1.Click

        Dim iRow, jCol As Short
        Dim V1 As Single
        Dim FileName As String
        Dim bad As Boolean = False
        ' Any read or conversion error from here on jumps to ImportError.
        On Error GoTo ImportError

        OpenFileDialog1.Filter = "VIP-RALBEVO input(*.VPM) |*.VPM"
        If OpenFileDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub

        ' Dir returns an empty string when the path does not exist, so nothing is read then.
        If OpenFileDialog1.FileName = "" Or Dir(OpenFileDialog1.FileName, FileAttribute.Directory) = "" Then
            bad = True
        Else
            FileName = OpenFileDialog1.FileName

            ' Frees file number 1 in case an earlier read left it open.
            FileClose(1)
            FileOpen(1, FileName, OpenMode.Input)

            ' Every option writes through ConUpdate with the current ConType, so file values are
            ' read as whichever matrix is shown and go straight into the shared matrices; Cancel
            ' does not undo them.
            If Option60.Checked = True Then
                ' Reads Nblocks² values in row order and stores each at its own place only, with
                ' diagonal values as 0.
                For iRow = 1 To Nblocks
                    For jCol = 1 To Nblocks
                        Input(1, V1)
                        If iRow = jCol Then V1 = 0
                        ConUpdate(iRow, jCol, V1)
                    Next jCol
                Next iRow
            End If

            If Option61.Checked = True Then
                ' Reads Nblocks(Nblocks-1)/2 values into both mirrored places; for 3 blocks the
                ' order is (1,2), (1,3), (2,3).
                For iRow = 1 To Nblocks
                    For jCol = iRow + 1 To Nblocks
                        Input(1, V1)
                        ConUpdate(iRow, jCol, V1)
                        ConUpdate(jCol, iRow, V1)
                    Next jCol
                Next iRow
            End If

            If Option62.Checked = True Then
                ' Same count as the upper triangle, read by rows below the diagonal; for 3 blocks
                ' the order is (2,1), (3,1), (3,2).
                For iRow = 2 To Nblocks
                    For jCol = 1 To iRow - 1
                        Input(1, V1)
                        ConUpdate(iRow, jCol, V1)
                        ConUpdate(jCol, iRow, V1)
                    Next jCol
                Next iRow
            End If

            If Option63.Checked = True Then
                ' Reads triples of row, column and value until end of file. The mirrored write
                ' happens only when symmetry is checked. A diagonal value is stored as 0.
                While Not (EOF(1))
                    Input(1, iRow)
                    Input(1, jCol)
                    Input(1, V1)
                    If iRow = jCol Then V1 = 0
                    ConUpdate(iRow, jCol, V1)
                    If CheckBox1.Checked = True Then ConUpdate(jCol, iRow, V1)
                End While
            End If

            If RadioButtonIgnoreLowerTriangle.Checked = True Then
                For iRow = 1 To Nblocks
                    For jCol = 1 To Nblocks
                        Input(1, V1)
                        If iRow = jCol Then V1 = 0
                        ' Entries below the diagonal are read and ignored. Each entry on or above
                        ' it is stored in both mirrored positions.
                        If jCol >= iRow Then
                            ConUpdate(iRow, jCol, V1)
                            ConUpdate(jCol, iRow, V1)
                        End If
                    Next jCol
                Next iRow
            End If

            FileClose(1)

            ' The matrices changed directly, so the grid is refilled from them.
            ConLoad()

            MatrixHasBeenModifiedTmp = True

        End If

        Exit Sub
ImportError:
        ' A file shorter than the chosen option reads, or an entry that is not a number, ends the
        ' import here; the values read before it stay.
        FileClose(1)
        ' The grid is refilled and the flag set as in a full import, since the values already read
        ' have reached the matrices.
        ConLoad()
        MatrixHasBeenModifiedTmp = True
        MsgBox("Error in input data file. Make sure it holds the values that the chosen import option reads.")
    End Sub

    ''' <summary>
    ''' KeyUp fires after the key acts, so after an arrow or Tab, CurrentCell is the cell moved to.
    ''' </summary>
    Private Sub DataGridView2_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridView2.KeyUp

        If formloading = True Then
            Exit Sub
        End If

        Dim Cel As DataGridViewCell = DataGridView2.CurrentCell
        Dim IRow, JCol As Integer
        Dim Val1 As Single
        JCol = DataGridView2.CurrentCell.ColumnIndex
        IRow = DataGridView2.CurrentCell.RowIndex
        Val1 = Val(Cel.Value)

        If (e.KeyData = Keys.Down Or e.KeyData = Keys.Up Or e.KeyData = Keys.Right Or e.KeyData = Keys.Left Or e.KeyData = Keys.Tab) And JCol <> IRow Then
            ' Opens the editor on arrival, since EditMode may be EditProgrammatically after a
            ' mouse press; diagonal cells are not opened.
            DataGridView2.BeginEdit(True)
        End If

        If CheckBox1.Checked = True Then
            Dim MirrorCell As DataGridViewCell
            ' (IRow, JCol) is (column, row), the mirror cell; it is rewritten on every key release
            ' while symmetry is checked.
            MirrorCell = DataGridView2(IRow, JCol)
            MirrorCell.Value = Str(Val1)
        End If

    End Sub

    Private Sub ButtonCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCancel.Click
        Cancelled = True
        Close()
    End Sub

    ''' <summary>
    ''' Replaces rejected text with "0" before the Single-typed column takes the value.
    ''' </summary>
    Private Sub DataGridView2_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles DataGridView2.CellValidating
        Dim cell As DataGridViewCell = Me.DataGridView2(e.ColumnIndex, e.RowIndex)
        Dim edit As Control = Me.DataGridView2.EditingControl
        If cell.IsInEditMode Then
            If ValidateNumeric(edit.Text) = False Then
                edit.Text = "0"
            End If
        End If

    End Sub

    Private Sub GroupBox1_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles GroupBox1.MouseMove
        ' Moving off the grid onto these panels puts back the plain matrix name that CellMouseMove
        ' replaced with an element label.
        If Option3.Checked = True Then Label2.Text = "Flow Matrix"
        If Option4.Checked = True Then Label2.Text = "Unit Cost Matrix"
        If Option5.Checked = True Then Label2.Text = "Cost Matrix"
    End Sub

    Private Sub GroupBox2_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles GroupBox2.MouseMove
        If Option3.Checked = True Then Label2.Text = "Flow Matrix"
        If Option4.Checked = True Then Label2.Text = "Unit Cost Matrix"
        If Option5.Checked = True Then Label2.Text = "Cost Matrix"
    End Sub

    Private Sub Frame6_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Frame6.MouseMove
        If Option3.Checked = True Then Label2.Text = "Flow Matrix"
        If Option4.Checked = True Then Label2.Text = "Unit Cost Matrix"
        If Option5.Checked = True Then Label2.Text = "Cost Matrix"
    End Sub

    Private Sub Frame8_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Frame8.MouseMove
        If Option3.Checked = True Then Label2.Text = "Flow Matrix"
        If Option4.Checked = True Then Label2.Text = "Unit Cost Matrix"
        If Option5.Checked = True Then Label2.Text = "Cost Matrix"
    End Sub

    Private Sub VIPMatrix_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        ' Same reset of Label2 as for the panels, for the form's own surface.
        If Option3.Checked = True Then Label2.Text = "Flow Matrix"
        If Option4.Checked = True Then Label2.Text = "Unit Cost Matrix"
        If Option5.Checked = True Then Label2.Text = "Cost Matrix"
    End Sub
End Class
