''' <summary>
''' Imports modules from a comma-separated text file, one module per line, into the main form. The
''' radio buttons choose whether each line starts with a serial number, which fixes how many fields
''' a line may have. Each accepted line sets the shared BUSDefaults(6) mode and
''' idCurrentModuleMainForm, calls VIPMainForm.CreateModule, then writes its values into BlocksDat
''' at row Nblocks and adds and loads a grid row. Drawing and status updates run once, after the
''' whole file has been read.
''' </summary>
Public Class VIPImportModules

    Private Sub VIPImportLayout_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub buttonImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonImport.Click

        ' A runtime error on any line, including text that cannot be converted to a number, jumps
        ' to HandlError. Modules built from earlier lines are kept.
        On Error GoTo HandlError

        Dim StringData(50) As String
        Dim strFileName As String
        Dim strTextLine As String
        Dim intNoOfDataItems As Integer
        Dim intSerialNumber As Integer
        Dim SngData(4) As Single
        Dim sngArea As Single
        Dim SngDataB(4) As Single
        Dim arEntries As ArrayList
        Dim sngLenBound As Single
        Dim sngUprBound As Single
        Dim intLineNumber As Integer = 0

        If OpenFileDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub
        strFileName = OpenFileDialog1.FileName
        If strFileName = "" Then
            Exit Sub
        End If

        ' Dir returns an empty string when the path does not exist, so a missing file ends the
        ' import without a message.
        If (Dir(strFileName, vbDirectory)) = "" Then Exit Sub

        ' File number 1 is shared by every file call below and by the error handler, so it is
        ' released before it is reused.
        FileClose(1)
        FileOpen(1, strFileName, OpenMode.Input)

        Do While Not EOF(1)

            strTextLine = LineInput(1)
            intLineNumber = intLineNumber + 1
            arEntries = New ArrayList
            arEntries.AddRange(strTextLine.Split(","c))
            ' The field count is the number of commas plus one, so "12.5,0.5,2" counts as 3 items.
            intNoOfDataItems = CharCount(strTextLine, ",", False) + 1
            ' Without a serial number a line needs 2 or 3 fields. With one it needs 3 or 4,
            ' because the first field is the serial.
            If radioWithoutSerialNumber.Checked = True Then
                If intNoOfDataItems < 2 Or intNoOfDataItems > 3 Then
                    GoTo HandlError
                End If
            End If

            If radioWithSerialNumber.Checked = True Then
                If intNoOfDataItems < 3 Or intNoOfDataItems > 4 Then
                    GoTo HandlError
                End If
            End If

            ' Two values (mode 1) are stored in BlocksDat columns 3 and 4. Three values (mode 2)
            ' are stored in columns 9 to 11 instead.
            If intNoOfDataItems = 2 And radioWithoutSerialNumber.Checked = True Then
                BUSDefaults(6) = 1
                ' Assigning the string field to a Single converts it implicitly. Non-numeric text
                ' raises the error that reaches HandlError.
                sngArea = arEntries(0)
                sngLenBound = arEntries(1)
                ' Zero or negative values show this message, and then the handler's line-number
                ' message as well.
                If sngArea <= 0 Or sngLenBound <= 0 Then
                    MsgBox("Error in input data file. All dimensions must be positive.")
                    GoTo HandlError
                End If
                idCurrentModuleMainForm = Nblocks
                VIPMainForm.CreateModule()
                BlocksDat(Nblocks, 3) = sngArea
                BlocksDat(Nblocks, 4) = sngLenBound
            End If

            If intNoOfDataItems = 3 And radioWithSerialNumber.Checked = True Then
                BUSDefaults(6) = 1
                intSerialNumber = arEntries(0)
                sngArea = arEntries(1)
                sngLenBound = arEntries(2)
                If sngArea <= 0 Or sngLenBound <= 0 Then
                    MsgBox("Error in input data file. All dimensions must be positive.")
                    GoTo HandlError
                End If
                idCurrentModuleMainForm = Nblocks
                VIPMainForm.CreateModule()
                BlocksDat(Nblocks, 3) = sngArea
                BlocksDat(Nblocks, 4) = sngLenBound
            End If

            If intNoOfDataItems = 3 And radioWithoutSerialNumber.Checked = True Then
                BUSDefaults(6) = 2
                sngArea = arEntries(0)
                sngLenBound = arEntries(1)
                sngUprBound = arEntries(2)
                If sngArea <= 0 Or sngLenBound <= 0 Or sngUprBound <= 0 Then
                    MsgBox("Error in input data file. Area and bounds on aspect ratios must be positive.")
                    GoTo HandlError
                End If
                idCurrentModuleMainForm = Nblocks
                VIPMainForm.CreateModule()
                BlocksDat(Nblocks, 9) = sngArea
                BlocksDat(Nblocks, 10) = sngLenBound
                BlocksDat(Nblocks, 11) = sngUprBound
            End If

            If intNoOfDataItems = 4 And radioWithSerialNumber.Checked = True Then
                BUSDefaults(6) = 2
                intSerialNumber = arEntries(0)
                sngArea = arEntries(1)
                sngLenBound = arEntries(2)
                sngUprBound = arEntries(3)
                If sngArea <= 0 Or sngLenBound <= 0 Or sngUprBound <= 0 Then
                    MsgBox("Error in input data file. Area and bounds on aspect ratios must be positive.")
                    GoTo HandlError
                End If
                idCurrentModuleMainForm = Nblocks
                VIPMainForm.CreateModule()
                BlocksDat(Nblocks, 9) = sngArea
                BlocksDat(Nblocks, 10) = sngLenBound
                BlocksDat(Nblocks, 11) = sngUprBound
            End If

            ' Each accepted line gets its own grid row, loaded from index Nblocks - 1.
            VIPMainForm.CreateModulesGridRow()
            VIPMainForm.LoadDataGridRow(Nblocks - 1)

        Loop
        ' An empty file skips the loop and still reaches this success path.
        VIPMainForm.DrawModule()
        VIPMainForm.OptionNorm0.Checked = True
        ' The tooltip offers the next module number, Nblocks + 1.
        VIPMainForm.toolTipMain.SetToolTip(VIPMainForm.ButtonCreate, "Create new (Module:" & Str(Nblocks + 1) & ")")
        VIPMainForm.labelToolTipPictureBox.Text = "Module " & Str(Nblocks) & " has been created"
        If Nblocks = 1 Then
            VIPMainForm.buttonDelete.Enabled = True
        End If
        FileClose(1)
        MsgBox("All modules have been imported.")
        Me.Close()
        Exit Sub

HandlError:

        ' intLineNumber is the line that was read last, which is the line that failed.
        MsgBox("Error in input data line number: " & Str(intLineNumber) & ". Make sure you have data on each line in correct format.")
        FileClose(1)

        Exit Sub

    End Sub

    Private Sub buttonCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonCancel.Click
        ' The form is closed and then disposed, so it is not reused after a cancel.
        Me.Close()
        Me.Dispose()
    End Sub
End Class
