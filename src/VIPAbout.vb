''' <summary>
''' Dialog form that fills LabelVersion from RALBEVOCore.VIP10Build when it loads, and closes with a
''' DialogResult.OK result when OK_Button is clicked.
''' </summary>
Public Class VIPAbout

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' DialogResult is set before Close so that a caller using ShowDialog receives OK as the
        ' outcome.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub VIPAbout_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.LabelVersion.Text = "Build " + RALBEVOCore.VIP10Build    ' RALBEVO 2010 Build version
    End Sub

End Class
