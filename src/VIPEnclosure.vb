Option Explicit On

Imports VIPMILAVEL.RALBEVOCore

Public Class VIPEnclosure
    Public picturePositionX As Integer = 460
    Private sizeForm As Size
    Private buttonOn As Boolean = False
    Private Canceled As Boolean = True  ' User did not make a selection sets  Canceled to True


    Private Sub VIPEnclosure_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Canceled = True

        ' A stored ratio of 0.0 means no desired aspect ratio (None).
        If 0.0 = RalbeVoEnclosure Then
            Me.radioNone.Checked = True
            ' Checking radioNone clears the box only when it was not checked before, so it is cleared
            ' and disabled here.
            Me.textEnclosureAR.Text = ""
            Me.textEnclosureAR.Enabled = False
        Else
            Me.radioEnclosureAR.Checked = True
            ' Must follow the line above: checking the radio runs its handler, which puts "1.0" in
            ' the box, and this replaces it with the stored ratio. Str writes "." as Val reads it.
            Me.textEnclosureAR.Text = Trim(Str(RalbeVoEnclosure))
        End If

        Me.GroupBox1.Visible = True
        sizeForm.Height = 570
        sizeForm.Width = picturePositionX

    End Sub

    Private Sub VIPEnclosure_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        Me.Dispose()

    End Sub

    Private Sub buttonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonOK.Click

        If Me.radioNone.Checked Then
            RalbeVoEnclosure = 0.0
        End If

        If Me.radioEnclosureAR.Checked Then
            ' Val reads only the leading number, so text with no number stores 0.0, the same value
            ' as None.
            RalbeVoEnclosure = CSng(Val(Me.textEnclosureAR.Text))
        End If

        Me.Canceled = False

        Me.Close()

    End Sub

    Private Sub radioNone_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radioNone.CheckedChanged

        If Me.radioNone.Checked = True Then
            Me.textEnclosureAR.Enabled = False
            Me.textEnclosureAR.Text = ""
        End If

        ' Choosing the ratio option always resets the box to "1.0".
        If Me.radioEnclosureAR.Checked Then
            Me.textEnclosureAR.Enabled = True
            Me.textEnclosureAR.Text = "1.0"
        End If

    End Sub

    Private Sub radioEnclosureAR_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radioEnclosureAR.CheckedChanged

        If Me.radioNone.Checked = True Then
            Me.textEnclosureAR.Enabled = False
            Me.textEnclosureAR.Enabled = False
            Me.textEnclosureAR.Text = ""
        End If

        If Me.radioEnclosureAR.Checked Then
            Me.textEnclosureAR.Enabled = True
            Me.textEnclosureAR.Text = "1.0"
        End If

    End Sub

    Private Sub ButtonCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCancel.Click

        Me.Canceled = True
        Me.Close()

    End Sub

End Class
