''' <summary>
''' A dialog for editing upper distance bounds between pairs of modules. On load it copies the pairs
''' and bounds held in the RALBEVOCore arrays into ListView1, one row per bound. Add and Delete
''' change only the rows on screen. OK writes every row back to the core arrays and the bound count;
''' Cancel closes without writing anything. The shared counter RALBEVOCore.I is used as the loop
''' variable throughout.
''' </summary>
Public Class VIPDistance

    Public picturePositionX As Integer = 460
    Dim sizeForm As System.Drawing.Size
    Dim buttonOn As Boolean = False
    Dim FormLoading As Boolean = True
    Dim Canceled As Boolean = True

    Private Sub VIPDistance_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dispose()
    End Sub

    Private Sub VIPDistance_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Canceled = True
        ' The shared counter RALBEVOCore.I is reused as the loop variable here and below, so its
        ' value changes once the form loads. Str adds a leading space, which Val ignores.
        For RALBEVOCore.I = 1 To RALBEVOCore.Nblocks
            Me.comboModuleI.Items.Add(Str(RALBEVOCore.I))
            Me.comboModuleJ.Items.Add(Str(RALBEVOCore.I))
        Next
        ' Setting index 1 on comboModuleJ needs Nblocks to be at least 2, so that the second entry
        ' exists.
        Me.comboModuleI.SelectedIndex = 0
        Me.comboModuleJ.SelectedIndex = 1
        Me.ListView1.Columns.Add("S/N")
        Me.ListView1.Columns.Add("Module I")
        Me.ListView1.Columns.Add("Module J")
        Me.ListView1.Columns.Add("Distance Bound")

        Me.ListView1.Columns(0).Width = 35
        Me.ListView1.Columns(1).Width = 60
        Me.ListView1.Columns(2).Width = 60
        Me.ListView1.Columns(3).Width = 110

        ' Every row is created before any cell is added. The three passes below then add the
        ' Module I, Module J and bound cells in column order, with row I - 1 holding bound I.
        For RALBEVOCore.I = 1 To RALBEVOCore.RalbeVoNBounds
            Me.ListView1.Items.Add(Str(RALBEVOCore.I))
        Next
        For RALBEVOCore.I = 1 To RALBEVOCore.RalbeVoNBounds
            Me.ListView1.Items.Item(RALBEVOCore.I - 1).SubItems.Add(Str(RALBEVOCore.RalbeVoBoundPair(RALBEVOCore.I, 1)))
        Next
        For RALBEVOCore.I = 1 To RALBEVOCore.RalbeVoNBounds
            Me.ListView1.Items.Item(RALBEVOCore.I - 1).SubItems.Add(Str(RALBEVOCore.RalbeVoBoundPair(RALBEVOCore.I, 2)))
        Next
        For RALBEVOCore.I = 1 To RALBEVOCore.RalbeVoNBounds
            Me.ListView1.Items.Item(RALBEVOCore.I - 1).SubItems.Add(Str(RALBEVOCore.RalbeVoBoundValue(RALBEVOCore.I)))
        Next
    End Sub

    Private Sub buttonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonOK.Click

        ' The count is taken from the list, so added and deleted rows carry through. Slots 1 to
        ' that count are then overwritten with the cell text.
        RALBEVOCore.RalbeVoNBounds = Me.ListView1.Items.Count
        For RALBEVOCore.I = 1 To RALBEVOCore.RalbeVoNBounds
            RALBEVOCore.RalbeVoBoundPair(RALBEVOCore.I, 1) = Me.ListView1.Items.Item(RALBEVOCore.I - 1).SubItems(1).Text
            RALBEVOCore.RalbeVoBoundPair(RALBEVOCore.I, 2) = Me.ListView1.Items.Item(RALBEVOCore.I - 1).SubItems(2).Text
            RALBEVOCore.RalbeVoBoundValue(RALBEVOCore.I) = Me.ListView1.Items.Item(RALBEVOCore.I - 1).SubItems(3).Text
        Next RALBEVOCore.I
        Close()
    End Sub
    Private Sub comboModuleI_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comboModuleI.SelectedIndexChanged

        ' An invalid choice falls back to index 0. Setting SelectedIndex raises this event again,
        ' but entry " 1" passes both checks, so it stops there.
        If Not RALBEVOCore.ValidateNumeric(Me.comboModuleI.Text) Then
            Me.comboModuleI.SelectedIndex = 0
            Exit Sub
        Else
            Dim j As Integer = Val(Me.comboModuleI.Text)
            ' Valid module numbers run from 1 to Nblocks.
            If j > RALBEVOCore.Nblocks Or j <= 0 Then
                Me.comboModuleI.SelectedIndex = 0
                Exit Sub
            Else
            End If
        End If
    End Sub
    Private Sub comboModuleJ_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comboModuleJ.SelectedIndexChanged

        If Not RALBEVOCore.ValidateNumeric(Me.comboModuleJ.Text) Then
            Me.comboModuleJ.SelectedIndex = 0
            Exit Sub
        Else
            Dim i As Integer = Val(Me.comboModuleJ.Text)
            If i > RALBEVOCore.Nblocks Or i <= 0 Then
                Me.comboModuleJ.SelectedIndex = 0
                Exit Sub
            Else
            End If
        End If

    End Sub

    Private Sub buttonAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonAdd.Click
        Dim MsgTxt As String

        ' Compares the numbers, so a typed "2" and the listed " 2" are the same module.
        If Val(Me.comboModuleI.Text) = Val(Me.comboModuleJ.Text) Then
            MsgBox(" Module I and module J must be different.")
            Exit Sub
        End If

        Dim i As Integer = Val(Me.comboModuleI.Text)
        Dim j As Integer = Val(Me.comboModuleJ.Text)
        Dim DistMax As Single = Val(Me.textUB.Text)
        If i < 1 Or i > RALBEVOCore.Nblocks Or j < 1 Or j > RALBEVOCore.Nblocks Then
            MsgBox("Module I and module J must be numbers from 1 to" & Str(RALBEVOCore.Nblocks) & ".")
            Exit Sub
        End If

        ' Each limit is the mean of one BlocksDat column over the two modules. A bound is refused
        ' only when it is below both limits. For example, column 3 values 4 and 6 and column 4
        ' values 2 and 8 both give 5: a bound of 4 is refused and a bound of 5 is accepted.
        Dim perimeterAllowed As Single = (RALBEVOCore.BlocksDat(i, 3) + RALBEVOCore.BlocksDat(j, 3)) / 2
        Dim areaAllowed As Single = (RALBEVOCore.BlocksDat(i, 4) + RALBEVOCore.BlocksDat(j, 4)) / 2

        If DistMax < perimeterAllowed And DistMax < areaAllowed Then
            MsgBox("The upper bound is too tight. Increase the value.")
            Exit Sub
        End If

        Dim n As Integer = Me.ListView1.Items.Count
        Dim ii, jj As Integer
        Dim DistMax2 As Single

        ' The cell text is converted to Integer and Single for the comparison. A pair matches in
        ' either order, so (2,3) and (3,2) count as the same constraint.
        For k As Integer = 1 To n
            ii = Me.ListView1.Items.Item(k - 1).SubItems(1).Text
            jj = Me.ListView1.Items.Item(k - 1).SubItems(2).Text
            DistMax2 = Me.ListView1.Items.Item(k - 1).SubItems(3).Text
            ' And binds tighter than Or, so this reads as (i = ii And j = jj) Or (j = ii And i =
            ' jj).
            If i = ii And j = jj Or j = ii And i = jj Then
                If DistMax = DistMax2 Then
                    MsgTxt = "Distance constraint between Module " & i & " Module " & j & " is alreday in the list and has the same value."
                    MsgBox(MsgTxt)
                    Exit Sub
                Else
                    Me.ListView1.Items.Item(k - 1).SubItems(3).Text = Me.textUB.Text
                    MsgTxt = "Distance constraint between Module " & i & " and Module " & j & "has been updated."
                    MsgBox(MsgTxt)
                    Exit Sub
                End If
            End If
        Next

        Dim lvi As ListViewItem
        ' The new row's S/N is the current row count plus one.
        lvi = Me.ListView1.Items.Add(n + 1)
        lvi.SubItems.Add(i)
        lvi.SubItems.Add(j)
        lvi.SubItems.Add(Me.textUB.Text)
    End Sub

    Private Sub buttonDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonDelete.Click
        For Each lvi As ListViewItem In Me.ListView1.SelectedItems
            lvi.Remove()
        Next
    End Sub

    Private Sub textUB_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles textUB.TextChanged
        Dim UpperBound As Single = Val(Me.textUB.Text)
        ' A non-numeric or non-positive entry is replaced with " 10000". That assignment raises
        ' TextChanged again, and the new text passes the check.
        If Not RALBEVOCore.ValidateNumeric(Me.textUB.Text) Or UpperBound <= 0 Then
            Me.textUB.Text = Str(10000)
            Exit Sub
        Else
        End If
    End Sub

    Private Sub ButtonCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCancel.Click
        ' The core arrays keep the values they had before the dialog opened, since only OK writes
        ' back.
        Close()
    End Sub
End Class
