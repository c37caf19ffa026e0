' Fills the license window's labels from the `ProductText` entries when the form loads. Text
' entries are copied as they are. Numeric month entries are turned into short month names for the
' expiry and issue dates. The issue date label is first set to a raw joined fallback, and the
' later month `Select` overwrites it.
Imports VIPMILAVEL.RALBEVOCore
Public Class VIPLicense

    Private Sub VIPLicense_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        LabelIDNumber.Text = ProductText(0)
        LabelVersionName.Text = ProductText(1)
        LabelTypeName.Text = ProductText(3)
        ' `Val` turns a non-numeric entry into 0, so only months 1 to 12 set the expiry label; any
        ' other value leaves the label's existing text.
        Select Case Val(ProductText(5))
            Case 1
                ' `Str` puts a leading space before a non-negative number, so a year entry of
                ' "2025" gives "Jan. 1, 2025 ".
                LabelExpiryDateValue.Text = "Jan. 1," & Str(Val(ProductText(4))) & " "
            Case 2
                LabelExpiryDateValue.Text = "Feb. 1," & Str(Val(ProductText(4))) & " "
            Case 3
                LabelExpiryDateValue.Text = "Mar. 1," & Str(Val(ProductText(4))) & " "
            Case 4
                LabelExpiryDateValue.Text = "Apr. 1," & Str(Val(ProductText(4))) & " "
            Case 5
                LabelExpiryDateValue.Text = "May 1," & Str(Val(ProductText(4))) & " "
            Case 6
                LabelExpiryDateValue.Text = "Jun. 1," & Str(Val(ProductText(4))) & " "
            Case 7
                LabelExpiryDateValue.Text = "Jul. 1," & Str(Val(ProductText(4))) & " "
            Case 8
                LabelExpiryDateValue.Text = "Aug. 1," & Str(Val(ProductText(4))) & " "
            Case 9
                LabelExpiryDateValue.Text = "Sep. 1," & Str(Val(ProductText(4))) & " "
            Case 10
                LabelExpiryDateValue.Text = "Oct. 1," & Str(Val(ProductText(4))) & " "
            Case 11
                LabelExpiryDateValue.Text = "Nov. 1," & Str(Val(ProductText(4))) & " "
            Case 12
                LabelExpiryDateValue.Text = "Dec. 1," & Str(Val(ProductText(4))) & " "
        End Select
        LabelLicenseeName.Text = ProductText(6)
        ' Entry 7 is the year, 8 the month and 9 the day, with only the day trimmed; for "2024",
        ' "3", "15" this shows "2024 315,". It stays visible only if the month check below matches
        ' no case.
        LabelIssueDateValue.Text = ProductText(7) & " " & ProductText(8) & Trim(ProductText(9)) & ","
        LabelBlocks.Text = ProductText(10)

        ' This runs after the fallback on purpose, so a valid month replaces it; e.g. month 3, day
        ' 15, year 2024 gives "Mar." followed by " 15, 2024 ".
        Select Case Val(ProductText(8))
            Case 1
                LabelIssueDateValue.Text = "Jan. " & Str(Val(ProductText(9))) & "," & Str(Val(ProductText(7))) & " "
            Case 2
                LabelIssueDateValue.Text = "Feb. " & Str(Val(ProductText(9))) & "," & Str(Val(ProductText(7))) & " "
            Case 3
                LabelIssueDateValue.Text = "Mar. " & Str(Val(ProductText(9))) & "," & Str(Val(ProductText(7))) & " "
            Case 4
                LabelIssueDateValue.Text = "Apr. " & Str(Val(ProductText(9))) & "," & Str(Val(ProductText(7))) & " "
            Case 5
                LabelIssueDateValue.Text = "May " & Str(Val(ProductText(9))) & "," & Str(Val(ProductText(7))) & " "
            Case 6
                ' June and July are written out in full here, while the expiry date uses "Jun."
                ' and "Jul.".
                LabelIssueDateValue.Text = "June " & Str(Val(ProductText(9))) & "," & Str(Val(ProductText(7))) & " "
            Case 7
                LabelIssueDateValue.Text = "July " & Str(Val(ProductText(9))) & "," & Str(Val(ProductText(7))) & " "
            Case 8
                LabelIssueDateValue.Text = "Aug. " & Str(Val(ProductText(9))) & "," & Str(Val(ProductText(7))) & " "
            Case 9
                LabelIssueDateValue.Text = "Sep. " & Str(Val(ProductText(9))) & "," & Str(Val(ProductText(7))) & " "
            Case 10
                LabelIssueDateValue.Text = "Oct. " & Str(Val(ProductText(9))) & "," & Str(Val(ProductText(7))) & " "
            Case 11
                LabelIssueDateValue.Text = "Nov. " & Str(Val(ProductText(9))) & "," & Str(Val(ProductText(7))) & " "
            Case 12
                LabelIssueDateValue.Text = "Dec. " & Str(Val(ProductText(9))) & "," & Str(Val(ProductText(7))) & " "
        End Select

    End Sub

End Class
