Option Explicit On

Imports VIPMILAVEL.RALBEVOCore

Public Class VIPDiscreteAspectRatio
    ' The generated list belongs to no project: it is shared by every instance of the dialog, so it
    ' stays after a new project is started or closed, until Generate replaces it.
    Private Shared ARList As New List(Of Single)

    Private Sub VIPDiscreteAspectRatio_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        upDownSetID.Maximum = UBound(NDiscI)
        If CurrentDiscreteSetID > 0 Then
            upDownSetID.Value = CurrentDiscreteSetID
        ElseIf BUSDefaults(10) >= 1 And BUSDefaults(10) <= UBound(NDiscI) Then
            upDownSetID.Value = CInt(BUSDefaults(10))
        End If

        If ARList.Count = 0 Then GenerateList()
        FillGrid()

    End Sub

    Private Sub GenerateList()
        'Random aspect ratios between MinAspect and MaxAspect, as many as a set holds
        Dim I As Integer

        Randomize()
        ARList.Clear()
        For I = 1 To UBound(Discrete, 2)
            ARList.Add(MinAspect + Rnd() * (MaxAspect - MinAspect))
        Next I

    End Sub

    Private Sub FillGrid()
        Dim AR As Single

        DataGridView1.Rows.Clear()
        For Each AR In ARList
            DataGridView1.Rows.Add(False, AR)
        Next

    End Sub

    Private Sub ButtonGenerate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonGenerate.Click

        GenerateList()
        FillGrid()

    End Sub

    Private Sub ButtonAssign_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAssign.Click
        'Stores the selected values, or all of them when none is selected, as the discrete set
        Dim SetID, N As Integer
        Dim Row As DataGridViewRow
        Dim AllRows As Boolean

        DataGridView1.EndEdit()
        SetID = CInt(upDownSetID.Value)
        AllRows = Not DataGridView1.Rows.Cast(Of DataGridViewRow)().Any(Function(r) CBool(r.Cells(0).Value))
        N = 0
        For Each Row In DataGridView1.Rows
            If AllRows Or CBool(Row.Cells(0).Value) Then
                N = N + 1
                Discrete(SetID, N) = CSng(Row.Cells(1).Value)
            End If
        Next

        NDiscI(SetID) = N
        If NDiscreteSets < SetID Then NDiscreteSets = SetID
        CurrentDiscreteSetID = SetID

        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub

End Class
