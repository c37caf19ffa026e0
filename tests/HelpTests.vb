' Checks three Help menu commands on the main form. About shows the build held in VIP10Build, the
' licence information reports that no licence is present, and Authorize copies only a file named
' MILAVEL.LIC into VIPDir, where that file fails the check.
Imports VIPMILAVEL

Public Class HelpTests
    <Fact>
    Public Sub AboutShowsTheBuild()
        Ui.Run(Sub()
                   Dim f = Ui.MainForm()
                   Dim build As String = Nothing
                   Ui.Answers.Enqueue(New Action(Of Form)(Sub(d)
                                                             build = CType(d, VIPAbout).LabelVersion.Text
                                                             CType(d, VIPAbout).OK_Button.PerformClick()
                                                         End Sub))
                   f.MenuItem18.PerformClick()
                   Assert.Equal("Build " & RALBEVOCore.VIP10Build, build)
               End Sub)
    End Sub

    <Fact>
    Public Sub LicenceInformationWithoutALicenceSaysItIsNotFound()
        Ui.Run(Sub()
                   Dim f = Ui.MainForm()
                   f.MenuItem19.PerformClick()
                   Assert.StartsWith("License information not found.", Assert.Single(Ui.Messages))
               End Sub)
    End Sub

    <Fact>
    Public Sub AuthorizeRefusesALicenceFileThatFailsTheCheckAndIgnoresOtherFiles()
        Ui.Run(Sub()
                   Dim f = Ui.MainForm()
                   Dim folder = Path.Combine(Path.GetTempPath(), "vip-licence")
                   Directory.CreateDirectory(folder)
                   Dim installed = Path.Combine(RALBEVOCore.VIPDir, "MILAVEL.LIC")
                   Try
                       For Each name In {"OTHER.LIC", "MILAVEL.LIC"}
                           ' Both files get the same 4096 bytes, so only the name decides whether
                           ' the file is taken up.
                           File.WriteAllBytes(Path.Combine(folder, name), New Byte(4095) {})
                           Ui.Answers.Enqueue(New Action(Of Form)(Sub(d)
                                                                     ' The path is queued inside the dialog's action, so
                                                                     ' it is the next answer when ButtonAuthorize asks
                                                                     ' for a file.
                                                                     Ui.Answers.Enqueue(Path.Combine(folder, name))
                                                                     CType(d, VIPAuthorize).ButtonAuthorize.PerformClick()
                                                                     d.Close()
                                                                 End Sub))
                           f.MenuItem20.PerformClick()
                           ' After the other name nothing is shown and nothing is copied, so the
                           ' single message checked later belongs to MILAVEL.LIC.
                           If name = "OTHER.LIC" Then
                               Assert.Empty(Ui.Messages)
                               Assert.False(File.Exists(installed))
                           End If
                       Next
                       Assert.True(File.Exists(installed))
                       Assert.StartsWith("Authorization file has been corrupted.", Assert.Single(Ui.Messages))
                       Assert.False(RALBEVOCore.AuthorizationFlag)
                   Finally
                       ' The installed copy is removed even when an assertion fails, so later
                       ' tests run without a licence file in VIPDir.
                       File.Delete(installed)
                   End Try
               End Sub)
    End Sub
End Class
