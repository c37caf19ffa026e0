' Checks the commands that start outside programs by putting a shell script of the same name first
' on PATH; the script writes its arguments to a file that Started returns. Also checks the profile
' file and the printed PDF that two other commands leave behind.
Imports VIPMILAVEL

Public Class OutsideProgramsTests
    ''' <summary>Runs body with PATH starting at a folder whose program of that name records its arguments.</summary>
    Private Shared Function Started(ByVal program As String, ByVal body As Action) As String
        Dim dir = Path.Combine(Path.GetTempPath(), "vip-path-" & program)
        Directory.CreateDirectory(dir)
        Dim log = Path.Combine(dir, "args")
        File.Delete(log)
        ' The script writes all its arguments, separated by spaces, to the log, so the caller gets
        ' back exactly what the program was started with.
        File.WriteAllText(Path.Combine(dir, program), "#!/bin/sh" & vbLf & "echo ""$@"" > '" & log & "'" & vbLf)
        Diagnostics.Process.Start("chmod", "+x " & Path.Combine(dir, program)).WaitForExit()
        Dim search = Environment.GetEnvironmentVariable("PATH")
        ' The colon separator and the chmod above need a Unix-like system. PATH is put back in
        ' Finally even when body throws.
        Environment.SetEnvironmentVariable("PATH", dir & ":" & search)
        Try
            body()
        Finally
            Environment.SetEnvironmentVariable("PATH", search)
        End Try
        ' The program may still be starting when body returns, so the log is polled up to 50 times
        ' every 100 ms, 5 seconds in all. If it never appears, ReadAllText throws and the test
        ' fails.
        Dim waited = 0
        While Not File.Exists(log) And waited < 50
            Threading.Thread.Sleep(100) : waited += 1
        End While
        Return File.ReadAllText(log).Trim()
    End Function

    <Fact>
    Public Sub PrintOutputDataOpensTheEnginesReportInNotepad()
        Ui.Run(Sub()
                   Dim f = Ui.NewProject()
                   f.mnuL4B.PerformClick()
                   f.FinishButton.PerformClick()
                   Dim report = Started("NOTEPAD.EXE", Sub() f.mnuPrntOutput.PerformClick())
                   ' The path received must be the engine's output for L4B, and the file itself
                   ' must hold its objective value.
                   Assert.EndsWith("L004B.OUT", report)
                   Assert.Contains("Objective value", File.ReadAllText(report))
                   Assert.Empty(Ui.Messages)
               End Sub)
    End Sub

    <Fact>
    Public Sub ABannerClickOpensTheVendorsSiteInTheBrowser()
        Ui.Run(Sub()
                   Dim f = Ui.MainForm()
                   Assert.Equal("www.vendor.example", Started("IExplore", Sub() Ui.Raise(f.pictureBanner, "OnClick", EventArgs.Empty)))
               End Sub)
    End Sub

    <Fact>
    Public Sub GeneratePCProfileWritesTheMachinesIdsIntoTheChosenFolder()
        Ui.Run(Sub()
                   Dim f = Ui.MainForm()
                   Dim folder = Path.Combine(Path.GetTempPath(), "vip-profile")
                   ' The folder is emptied first, so the single TXT file found afterwards is the
                   ' one this command wrote.
                   If Directory.Exists(folder) Then Directory.Delete(folder, True)
                   Directory.CreateDirectory(folder)
                   Ui.Answers.Enqueue(folder)
                   f.mnuIdentify.PerformClick()
                   Dim written = Assert.Single(Directory.GetFiles(folder, "*.TXT"))
                   Dim lines = File.ReadAllLines(written)
                   ' The file must hold three lines of upper-case hex digits, 16, 8 and 12 long,
                   ' and be named after the first line.
                   Assert.Equal(3, lines.Length)
                   Assert.Equal(Path.GetFileNameWithoutExtension(written), lines(0))
                   Assert.Matches("^[0-9A-F]{16}$", lines(0))
                   Assert.Matches("^[0-9A-F]{8}$", lines(1))
                   Assert.Matches("^[0-9A-F]{12}$", lines(2))
                   Assert.Contains(lines(0) & ".TXT", Assert.Single(Ui.Messages))
               End Sub)
    End Sub

    <Fact>
    Public Sub PrintModulePropertiesPrintsTwentyTwoModulesAPageToTheDefaultPrinter()
        Ui.Run(Sub()
                   Dim f = Ui.NewProject()
                   f.mnuL28.PerformClick()
                   ' the PDF printer of CUPS writes each job into ~/PDF
                   Dim pdfs = Path.Combine(Environment.GetEnvironmentVariable("HOME"), "PDF")
                   ' The files already in the folder are listed, so only a new file counts as this
                   ' job's. The search gives up after 100 waits of 200 ms.
                   Dim before = If(Directory.Exists(pdfs), Directory.GetFiles(pdfs), New String() {})
                   f.PrintToolStripButton.PerformClick()
                   Assert.Empty(Ui.Messages)
                   Dim printed As String = Nothing
                   For waited = 1 To 100
                       printed = If(Directory.Exists(pdfs), Directory.GetFiles(pdfs).Except(before).FirstOrDefault(), Nothing)
                       If printed IsNot Nothing Then Exit For
                       Threading.Thread.Sleep(200)
                   Next
                   Assert.NotNull(printed)
                   ' The extra half second lets the PDF be written out before it is read.
                   Threading.Thread.Sleep(500)
                   ' 28 modules at 22 a page give two pages, the second with 6 modules.
                   Assert.Contains("/Count 2", File.ReadAllText(printed))
                   ' page 1 ends with module 22, each row with all 12 columns up to AR-Set
                   Dim text = Diagnostics.Process.Start(New Diagnostics.ProcessStartInfo("pdftotext", "-layout -f 1 -l 1 """ & printed & """ -") With {.UseShellExecute = False, .RedirectStandardOutput = True}).StandardOutput.ReadToEnd()
                   Assert.Matches("(?m)AR-UB\s+AR-Set\s*$", text)
                   Assert.Matches("(?m)^22\s+Hard(\s+\S+){10}\s*$", text)
               End Sub)
    End Sub
End Class
