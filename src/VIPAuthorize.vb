''' <summary>
''' Lets the user view and install a license file, working on license state held outside this form.
''' On load it checks AuthorizationFlag: when set, AuthorizationDisplay fills the labels from the
''' ProductText fields; otherwise the buttons and hint are set up for a first authorization.
''' ButtonAuthorize_Click asks for a license file, copies it to FullLicenseFileName, runs
''' RALBEVOAuthorizationCheck and reads AuthorizationFlag again to decide between relabelling the
''' main form or reporting a corrupt file. The current directory goes back to VIPDir on each path
''' once a file name is returned, and after any error.
''' </summary>
Public Class VIPAuthorize
    '*******************************************************************
    'VIPAuthorize is a form for business rules for authorizing module.
    '*******************************************************************

    Private Sub VIPAuthorize_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Both branches show GroupBoxDetails, but only the licensed branch fills it and tells the
        ' user a license is already present.
        If AuthorizationFlag = True Then
            AuthorizationDisplay()
            MsgBox("License information is available. Re-authorize if you have an updated license file.")
            GroupBoxDetails.Visible = True
        Else
            GroupBoxDetails.Visible = True
            ButtonAuthorize.Text = "Authorize"
            Button1.Text = "Cancel"
            Label1.Text = "Click to browse to the license file."
        End If
    End Sub

    ''' <summary>
    ''' ProductText indexes 0, 1, 3, 6 and 10 go straight into labels, 4 and 5 are the expiry year
    ''' and month, and 7, 8 and 9 are the issue year, month and day.
    ''' </summary>
    Private Sub AuthorizationDisplay()
        GroupBoxDetails.Visible = True
        LabelIDNumber.Text = ProductText(0)
        LabelVersionName.Text = ProductText(1)
        LabelTypeName.Text = ProductText(3)

        'Expiry date
        If Val(ProductText(5)) = 1 Then
            ' Val turns the text into a month number, and Str keeps a leading space for positive
            ' numbers, so month "3" and year "2025" give "Mar. 1, 2025 ". A month outside 1 to 12,
            ' including non-numeric text that Val reads as 0, leaves the label unchanged.
            LabelExpiryDateValue.Text = "Jan. 1," & Str(Val(ProductText(4))) & " "
        ElseIf Val(ProductText(5)) = 2 Then
            LabelExpiryDateValue.Text = "Feb. 1," & Str(Val(ProductText(4))) & " "
        ElseIf Val(ProductText(5)) = 3 Then
            LabelExpiryDateValue.Text = "Mar. 1," & Str(Val(ProductText(4))) & " "
        ElseIf Val(ProductText(5)) = 4 Then
            LabelExpiryDateValue.Text = "Apr. 1," & Str(Val(ProductText(4))) & " "
        ElseIf Val(ProductText(5)) = 5 Then
            LabelExpiryDateValue.Text = "May 1," & Str(Val(ProductText(4))) & " "
        ElseIf Val(ProductText(5)) = 6 Then
            LabelExpiryDateValue.Text = "Jun. 1," & Str(Val(ProductText(4))) & " "
        ElseIf Val(ProductText(5)) = 7 Then
            LabelExpiryDateValue.Text = "Jul. 1," & Str(Val(ProductText(4))) & " "
        ElseIf Val(ProductText(5)) = 8 Then
            LabelExpiryDateValue.Text = "Aug. 1," & Str(Val(ProductText(4))) & " "
        ElseIf Val(ProductText(5)) = 9 Then
            LabelExpiryDateValue.Text = "Sep. 1," & Str(Val(ProductText(4))) & " "
        ElseIf Val(ProductText(5)) = 10 Then
            LabelExpiryDateValue.Text = "Oct. 1," & Str(Val(ProductText(4))) & " "
        ElseIf Val(ProductText(5)) = 11 Then
            LabelExpiryDateValue.Text = "Nov. 1," & Str(Val(ProductText(4))) & " "
        ElseIf Val(ProductText(5)) = 12 Then
            LabelExpiryDateValue.Text = "Dec. 1," & Str(Val(ProductText(4))) & " "
        End If

        LabelLicenseeName.Text = ProductText(6)

        'Issue date
        LabelIssueDateValue.Text = ProductText(7) & " " & ProductText(8) & Trim(ProductText(9)) & ","
        LabelBlocks.Text = ProductText(10)
        ' This chain overwrites the raw issue text set just above, so only a month outside 1 to 12
        ' keeps that raw form. Month "6", day "15" and year "2024" give "June  15, 2024 ", with
        ' two spaces because of Str's sign slot.
        If Val(ProductText(8)) = 1 Then
            LabelIssueDateValue.Text = "Jan. " & Str(Val(ProductText(9))) & "," & Str(Val(ProductText(7))) & " "
        ElseIf Val(ProductText(8)) = 2 Then
            LabelIssueDateValue.Text = "Feb. " & Str(Val(ProductText(9))) & "," & Str(Val(ProductText(7))) & " "
        ElseIf Val(ProductText(8)) = 3 Then
            LabelIssueDateValue.Text = "Mar. " & Str(Val(ProductText(9))) & "," & Str(Val(ProductText(7))) & " "
        ElseIf Val(ProductText(8)) = 4 Then
            LabelIssueDateValue.Text = "Apr. " & Str(Val(ProductText(9))) & "," & Str(Val(ProductText(7))) & " "
        ElseIf Val(ProductText(8)) = 5 Then
            LabelIssueDateValue.Text = "May " & Str(Val(ProductText(9))) & "," & Str(Val(ProductText(7))) & " "
        ElseIf Val(ProductText(8)) = 6 Then
            LabelIssueDateValue.Text = "June " & Str(Val(ProductText(9))) & "," & Str(Val(ProductText(7))) & " "
        ElseIf Val(ProductText(8)) = 7 Then
            LabelIssueDateValue.Text = "July " & Str(Val(ProductText(9))) & "," & Str(Val(ProductText(7))) & " "
        ElseIf Val(ProductText(8)) = 8 Then
            LabelIssueDateValue.Text = "Aug. " & Str(Val(ProductText(9))) & "," & Str(Val(ProductText(7))) & " "
        ElseIf Val(ProductText(8)) = 9 Then
            LabelIssueDateValue.Text = "Sep. " & Str(Val(ProductText(9))) & "," & Str(Val(ProductText(7))) & " "
        ElseIf Val(ProductText(8)) = 10 Then
            LabelIssueDateValue.Text = "Oct. " & Str(Val(ProductText(9))) & "," & Str(Val(ProductText(7))) & " "
        ElseIf Val(ProductText(8)) = 11 Then
            LabelIssueDateValue.Text = "Nov. " & Str(Val(ProductText(9))) & "," & Str(Val(ProductText(7))) & " "
        ElseIf Val(ProductText(8)) = 12 Then
            LabelIssueDateValue.Text = "Dec. " & Str(Val(ProductText(9))) & "," & Str(Val(ProductText(7))) & " "
        End If
    End Sub

    Private Sub ButtonAuthorize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAuthorize.Click
        Dim RALBEVOLicense As String
        Dim LicenseExist As Boolean
        LicenseExist = False

        ' Any runtime error from here on, such as a failed dialog or copy, jumps to Cancel so the
        ' working directory is restored.
        On Error GoTo Cancel
        OpenFileDialog1.Filter = "VIP-RALBEVO 10 License File |*.LIC"
        OpenFileDialog1.ShowDialog()
        RALBEVOLicense = OpenFileDialog1.FileName
        ' FileName is empty when the dialog is cancelled, so that case leaves at once.
        If RALBEVOLicense = "" Then
            Exit Sub
        ElseIf Dir(RALBEVOLicense) <> LicenseFileName Then
            ' Dir returns only the bare name of an existing file, so a file not named exactly
            ' LicenseFileName is rejected without a message. The directory is reset because the
            ' dialog can change it.
            ChDir(VIPDir)
            Exit Sub
        End If

        ' Skips the copy when the user picked the installed license file itself.
        If RALBEVOLicense <> FullLicenseFileName Then
            FileCopy(RALBEVOLicense, FullLicenseFileName)
        End If
        AuthorizationFileFound = True
        ChDir(VIPDir)

        'Update Product Authorization
        RALBEVOAuthorizationCheck()

        ' AuthorizationFlag is read again after the check, so the new license decides the outcome.
        If AuthorizationFlag = True Then
            ' The title shows the assembly's Major.Minor.Revision, followed by the licensee taken
            ' from ProductText(6).
            VIPMainForm.Text = My.Application.Info.ProductName & " Build:" & My.Application.Info.Version.Major & "." & _
            My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Revision & "    "
            VIPMainForm.Text = VIPMainForm.Text & "   Licensed to " & Trim(ProductText(6))
            Dim frm As New VIPLicense
            ' The license dialog is modal, so this form closes only after that dialog is
            ' dismissed.
            frm.ShowDialog()
            Me.Close()
        Else
            MsgBox("Authorization file has been corrupted." & vbLf & "Please contact Northwind Planning Tools.")
        End If

        Exit Sub
' Reached only through On Error, because the normal path leaves at Exit Sub above.
Cancel:
        ChDir(VIPDir)
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Acts as Cancel, closing and disposing the form without touching any license state.
        Me.Close()
        Me.Dispose()
    End Sub
End Class
