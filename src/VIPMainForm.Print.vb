' Prints the loaded module table as a paginated report and handles the related toolbar and menu
' actions. The print button resets the shared page counter prCount, and each PrintPage call then
' draws 22 rows from BlocksDat for the current page and advances prCount. The seed combo box keeps
' its items equal to their own index, so the selected index can be stored directly as
' RalbeVoOrder. The output-viewer item opens the .OUT file that sits beside the loaded input file.
Imports System.IO
Imports System.Drawing
Imports System.Drawing.Printing

Partial Public Class VIPMainForm
    Inherits System.Windows.Forms.Form

    Private Sub PrntPic_PrintPage(ByVal sender As Object, _
    ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        Try
            ' With no blocks nothing is drawn, and HasMorePages keeps its default of False, so no
            ' further page is requested.
            If Nblocks = 0 Then Exit Sub
            ' The page is laid out in hundredths of an inch; Mono's printer draws these numbers as points.
            If Type.GetType("Mono.Runtime") IsNot Nothing Then e.Graphics.ScaleTransform(0.72F, 0.72F)
            ' Rows per page. Rows are 40 units apart starting at y = 130, so the 22nd row on a
            ' page sits at y = 970.
            Dim PageLimit As Integer = 22
            Dim pgLoc As Integer = 0

            Dim LocX As Single = 0
            Dim LocY As Single = 0
            Dim gapX As Single = 0
            Dim gapY As Single = 0
            Dim marX As Single = 0
            Dim marY As Single = 0
            Dim MyFont As New Font("Arial", 10)

            Dim myBrush As New SolidBrush(Color.Black)

            LocX = 50 : LocY = 70 : gapX = 20 : gapY = 20 : marX = 40 : marY = 30

            ' PageLocations
            pgLoc = (Nblocks - 1) \ PageLimit
            e.PageSettings.Margins.Left = CInt(marX)
            e.PageSettings.Margins.Top = CInt(marY)

            e.Graphics.DrawString("VIP-RALBEVO 10 Project: " & Title & " (Module Data)", MyFont, myBrush, LocX + 110, LocY)

            ' The title is drawn in regular type, the column headers in bold and the rows in
            ' regular type. Each font and brush is disposed before it is replaced.
            MyFont.Dispose() : myBrush.Dispose()
            MyFont = New Font("Arial", 10, FontStyle.Bold)
            myBrush = New SolidBrush(Color.Black)

            ' The header row sits at y = LocY + 30 = 100, above the first data row at 130. Its X
            ' offsets roughly line up with the value columns drawn in the loop.
            e.Graphics.DrawString("ID", MyFont, myBrush, LocX, LocY + 30)
            e.Graphics.DrawString("Type", MyFont, myBrush, LocX + 40, LocY + 30)
            e.Graphics.DrawString("Mobility", MyFont, myBrush, LocX + 100, LocY + 30)
            e.Graphics.DrawString("Orientation", MyFont, myBrush, LocX + 175, LocY + 30)
            e.Graphics.DrawString("Area", MyFont, myBrush, LocX + 270, LocY + 30)
            e.Graphics.DrawString("Length", MyFont, myBrush, LocX + 320, LocY + 30)
            e.Graphics.DrawString("Width", MyFont, myBrush, LocX + 380, LocY + 30)
            e.Graphics.DrawString("X-LLC", MyFont, myBrush, LocX + 435, LocY + 30)
            e.Graphics.DrawString("Y-LLC", MyFont, myBrush, LocX + 490, LocY + 30)
            e.Graphics.DrawString("AR-LB", MyFont, myBrush, LocX + 550, LocY + 30)
            e.Graphics.DrawString("AR-UB", MyFont, myBrush, LocX + 610, LocY + 30)
            e.Graphics.DrawString("AR-Set", MyFont, myBrush, LocX + 670, LocY + 30)


            Dim PgC1 As Integer = 0
            Dim PgC2 As Integer = 0

            MyFont.Dispose() : myBrush.Dispose()
            MyFont = New Font("Arial", 10)
            myBrush = New SolidBrush(Color.Black)

            ' prCount picks the block range for this page: 0 gives 1..22 and 1 gives 23..44. I -
            ' 22*prCount is the row's position 1..22 on the page, and that position sets its y.
            PgC1 = prCount * PageLimit + 1
            PgC2 = PageLimit * (prCount + 1)

            For I As Integer = PgC1 To PgC2
                e.Graphics.DrawString(I, MyFont, myBrush, LocX, LocY + 20 + 40 * (I - PageLimit * prCount))
                ' Column 16 is 0 for Hard. Column 17 is 0 for Movable. Column 13 is 0 for Fixed
                ' orientation.
                If BlocksDat(I, 16) = 0.0 Then
                    e.Graphics.DrawString("Hard", MyFont, myBrush, LocX + 42, LocY + 20 + 40 * (I - PageLimit * prCount))
                Else
                    e.Graphics.DrawString("Soft", MyFont, myBrush, LocX + 42, LocY + 20 + 40 * (I - PageLimit * prCount))
                End If

                If BlocksDat(I, 17) = 0.0 Then
                    e.Graphics.DrawString("Movable", MyFont, myBrush, LocX + 100, LocY + 20 + 40 * (I - PageLimit * prCount))
                Else
                    e.Graphics.DrawString("Anchored", MyFont, myBrush, LocX + 100, LocY + 20 + 40 * (I - PageLimit * prCount))
                End If

                If BlocksDat(I, 13) = 0.0 Then
                    e.Graphics.DrawString("Fixed", MyFont, myBrush, LocX + 190, LocY + 20 + 40 * (I - PageLimit * prCount))
                Else
                    e.Graphics.DrawString("Variable", MyFont, myBrush, LocX + 190, LocY + 20 + 40 * (I - PageLimit * prCount))
                End If

                ' Values are rounded to three decimals, for example 12.34567 prints as 12.346. The
                ' BlocksDat columns 9, 3, 4, 1, 2, 10, 11, 12 follow the header order Area to
                ' AR-Set.
                e.Graphics.DrawString(Math.Round(BlocksDat(I, 9), 3), MyFont, myBrush, LocX + 270, LocY + 20 + 40 * (I - PageLimit * prCount))
                e.Graphics.DrawString(Math.Round(BlocksDat(I, 3), 3), MyFont, myBrush, LocX + 330, LocY + 20 + 40 * (I - PageLimit * prCount))
                e.Graphics.DrawString(Math.Round(BlocksDat(I, 4), 3), MyFont, myBrush, LocX + 385, LocY + 20 + 40 * (I - PageLimit * prCount))
                e.Graphics.DrawString(Math.Round(BlocksDat(I, 1), 3), MyFont, myBrush, LocX + 440, LocY + 20 + 40 * (I - PageLimit * prCount))
                e.Graphics.DrawString(Math.Round(BlocksDat(I, 2), 3), MyFont, myBrush, LocX + 495, LocY + 20 + 40 * (I - PageLimit * prCount))
                e.Graphics.DrawString(Math.Round(BlocksDat(I, 10), 3), MyFont, myBrush, LocX + 555, LocY + 20 + 40 * (I - PageLimit * prCount))
                e.Graphics.DrawString(Math.Round(BlocksDat(I, 11), 3), MyFont, myBrush, LocX + 630, LocY + 20 + 40 * (I - PageLimit * prCount))
                e.Graphics.DrawString(Math.Round(BlocksDat(I, 12), 3), MyFont, myBrush, LocX + 695, LocY + 20 + 40 * (I - PageLimit * prCount))
                ' The loop stops after drawing the last block, so the final page may hold fewer
                ' than 22 rows.
                If (I >= Nblocks) Then Exit For
            Next I
            MyFont.Dispose() : myBrush.Dispose()

            ' prCount lives outside this handler and moves forward once per printed page, which is
            ' how the next PrintPage call finds its rows.
            prCount = prCount + 1


            ' pgLoc = (Nblocks - 1) \ 22 is the index of the last page. For 50 blocks it is 2, so
            ' pages 0, 1 and 2 print. After the third page prCount becomes 3, which exceeds 2, and
            ' printing stops.
            If Nblocks > PageLimit Then
                If prCount <= pgLoc Then
                    e.HasMorePages = True
                Else
                    e.HasMorePages = False
                End If
            Else
                e.HasMorePages = False
            End If
        Catch ex As Exception
            ' If an exception is thrown before HasMorePages is assigned, it stays False and the
            ' job ends after this page.
            MsgBox(" Error Number : P-2 : Printing component failed")
        End Try
    End Sub

    Private Sub HelpToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HelpToolStripButton.Click
        Dim frm As New VIPAbout
        frm.ShowDialog()
    End Sub

    Private Sub PrintToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintToolStripButton.Click, mnuPrintMod.Click

        Try
            ' prCount is reset before anything else so each print job starts on page 0 with rows
            ' 1..22. A leftover count would make the job start past earlier rows.
            prCount = 0
            If Nblocks = 0 Then Exit Sub
            Dim prn As New PrintDocument
            If prn.PrinterSettings.IsValid Then
                ' A new PrintDocument is created on every click, so the handler is attached
                ' exactly once per document.
                AddHandler prn.PrintPage, AddressOf PrntPic_PrintPage
                prn.Print()
            Else
                MsgBox("Printer is offline. Please check the printer status and try again.")
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        My.Forms.VIPImportModules.ShowDialog()

    End Sub

    Private Sub ComboBoxSeed_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ComboBoxSeed.MouseMove
        ' Keeps the item list at 0..2*Nblocks, where each item equals its own index. For example,
        ' with Nblocks = 3 and items 0..1, the first loop adds 2..7. The second loop then removes
        ' 8, which is absent, and 7, leaving 0..6. Later moves change nothing until Nblocks
        ' changes.
        If ComboBoxSeed.Items.Count < 2 * Nblocks + 1 Then

            For I = ComboBoxSeed.Items.Count To 2 * Nblocks + 1
                ComboBoxSeed.Items.Add(I)
            Next
        End If
        If ComboBoxSeed.Items.Count > 2 * Nblocks + 1 Then

            For I = ComboBoxSeed.Items.Count To 2 * Nblocks + 1 Step -1
                ComboBoxSeed.Items.Remove(I)
            Next
        End If
        Me.pictureBanner.Image = My.Resources.BannerSeed
    End Sub


    Private Sub ComboBoxSeed_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBoxSeed.SelectedIndexChanged
        ' A cleared selection falls back to index 0. As a result, RalbeVoOrder never becomes -1
        ' through this handler.
        If ComboBoxSeed.SelectedIndex < 0 Then ComboBoxSeed.SelectedIndex = 0
        ' Because each item equals its own index, the index is also the chosen seed value.
        RalbeVoOrder = ComboBoxSeed.SelectedIndex
    End Sub

    Private Sub ComboBoxSeed_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBoxSeed.TextChanged
        ' A lone "-" is ignored so the user can go on to type "-1". The "-1" text sets
        ' RalbeVoOrder directly without touching the item list.
        If ComboBoxSeed.Text = "-" Then

        ElseIf ComboBoxSeed.Text = "-1" Then
            RalbeVoOrder = (-1)
        ElseIf ValidateNumeric(ComboBoxSeed.Text) And Val(ComboBoxSeed.Text) > 0 And Val(ComboBoxSeed.Text) <= 2 * Nblocks Then
            ' Changing the index raises SelectedIndexChanged, which stores the value in
            ' RalbeVoOrder.
            ComboBoxSeed.SelectedIndex = CInt(Val(ComboBoxSeed.Text))
        Else
            ' Any other text, including "0", empty text or numbers above 2*Nblocks, falls back to
            ' item 0.
            ComboBoxSeed.SelectedIndex = 0
        End If
    End Sub

    Private Sub MenuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrntOutput.Click

        ' View text file
        Dim TextLine As String
        If FileInVIP = "" Then
            MsgBox("Unable to Print. Optimized Layout not found.")
            Exit Sub
        End If

        ' Replaces the last four characters with .OUT, so "plan.vip" becomes "plan.OUT". FileInVIP
        ' therefore needs at least four characters.
        TextLine = FileInVIP.Substring(0, FileInVIP.Length - 4) & ".OUT"
        If File.Exists(TextLine) Then
            ' The path is wrapped in quotes so that a path containing spaces reaches Notepad as
            ' one argument.
            System.Diagnostics.Process.Start("NOTEPAD.EXE", """" & TextLine & """")
        Else
            MsgBox("Unable to Print. Optimized Layout not found.")
        End If
    End Sub

End Class
