''' <summary>
''' A dialog that reads a block layout from a text file into the shared arrays XYcen (centres) and
''' XYdim (dimensions), in one of six record formats chosen by radio buttons. The import handler
''' takes the format from the radios, opens the file as file number 1 and reads exactly Nblocks
''' records, each starting with a module ID. Values are stored as each record is read, so a later
''' abort leaves earlier modules already updated. Any runtime error jumps to the L90 handler, which
''' reports the problem, closes the file and closes the form.
''' </summary>
Public Class VIPImportLayout

    ''' <summary>
    ''' Sets format 1 and checks its matching radio, so the stored format and the visible choice
    ''' agree when the dialog opens.
    ''' </summary>
    Private Sub VIPImportLayout_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        LayoutImportFormat = 1
        radioLLC.Checked = True

    End Sub

    Private Sub buttonImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonImport.Click
        'import a block layout into the existing dataset by reading a text file.
        'initially block coordinates, with options for dimensions, 
        'some or all of the former included as input data; Perhaps later on,
        'it will be possible to import a module list and module interconnections 


        On Error GoTo L90

        Dim thisName As String
        ' Index 0 is never used. Slot 1 holds the first point's x (IBLKRN) and y (BLKCRN). In
        ' formats 5 and 6, slot 3 holds a width and height instead of a corner.
        Dim IBLKRN(4) As Single, BLKCRN(4) As Single, BLKAREA As Single
        Dim ModuleID As Integer, X, Y As Single


        ' The checks run in order, so the last checked radio sets the format. If none is checked,
        ' LayoutImportFormat keeps its previous value.
        If radioLLC.Checked = True Then LayoutImportFormat = 1
        If radioCentriods.Checked = True Then LayoutImportFormat = 2
        If radioFourCorners.Checked = True Then LayoutImportFormat = 3
        If radioLLUR.Checked = True Then LayoutImportFormat = 4
        If radioLLCD.Checked = True Then LayoutImportFormat = 5
        If radioCentriodD.Checked = True Then LayoutImportFormat = 6
        If OpenFileDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub
        thisName = OpenFileDialog1.FileName


        If thisName = "" Then Exit Sub
        ' Dir returns an empty string when nothing exists at the path, so a vanished file ends the
        ' import quietly.
        If Dir(thisName, FileAttribute.Directory) = "" Then Exit Sub
        ' Closing file number 1 first frees it if it is still open from an earlier read.
        FileClose(1)
        FileOpen(1, thisName, OpenMode.Input)


        ' In every branch the While loop runs at most once, because the body exits after the For
        ' loop. Lines after the Nblocks-th record are ignored, and an empty file skips the loop
        ' and falls through to L90.
        Select Case LayoutImportFormat
            Case 1 'LLC
                While Not EOF(1)
                    For I = 1 To Nblocks
                        Input(1, ModuleID)
                        Input(1, X)
                        Input(1, Y)
                        ' When column 17 of BlocksDat is nonzero, the record is still read, which
                        ' keeps the file position in step, but nothing is stored for it.
                        If BlocksDat(ModuleID, 17) = 0 Then
                            ' The centre is the lower-left corner plus half the stored size: x =
                            ' 10 with BlocksDat(ModuleID, 3) = 4 gives 12.
                            XYcen(ModuleID, 1) = X + BlocksDat(ModuleID, 3) / 2
                            XYcen(ModuleID, 2) = Y + BlocksDat(ModuleID, 4) / 2
                        End If
                    Next I
                    FileClose(1)
                    MsgBox(" Layout data for " & Str(Nblocks) & " modules imported.")
                    Me.Close()
                    Me.Dispose()
                    Exit Sub

                End While

            Case 2 'Centroids
                While Not EOF(1)
                    For I = 1 To Nblocks
                        Input(1, ModuleID)
                        Input(1, X)
                        Input(1, Y)
                        If BlocksDat(ModuleID, 17) = 0 Then
                            XYcen(ModuleID, 1) = X
                            XYcen(ModuleID, 2) = Y
                        End If
                    Next I
                    FileClose(1)
                    MsgBox(" Layout data for " & Str(Nblocks) & " modules imported.")
                    Me.Close()
                    Me.Dispose()
                    Exit Sub

                End While

            Case 3 'Four corners (coords)
                While Not EOF(1)
                    For I = 1 To Nblocks
                        Input(1, ModuleID)
                        ' Four corners are read, but only corners 1 and 3 are used, as opposite
                        ' corners; corners 2 and 4 only advance the reader.
                        Input(1, IBLKRN(1))
                        Input(1, BLKCRN(1))
                        Input(1, IBLKRN(2))
                        Input(1, BLKCRN(2))
                        Input(1, IBLKRN(3))
                        Input(1, BLKCRN(3))
                        Input(1, IBLKRN(4))
                        Input(1, BLKCRN(4))

                        'input corner coords
                        If BlocksDat(ModuleID, 17) = 0 Then

                            ' Dimensions are taken from the file only when column 16 is 1 or
                            ' column 13 is 0. Otherwise the stored dimensions stay and only the
                            ' centre moves.
                            If BlocksDat(ModuleID, 16) = 1 Or BlocksDat(ModuleID, 13) = 0 Then
                                BLKAREA = (IBLKRN(3) - IBLKRN(1)) * (BLKCRN(3) - BLKCRN(1))
                                ' The area must match column 9 within 0.1%. Corners (0,0) and
                                ' (4,5) give 20; a stored 20.01 allows 0.02001, so it passes.
                                ' Corner 3 below or left of corner 1 gives a negative area and
                                ' fails against a positive stored area.
                                If Math.Abs(BLKAREA - BlocksDat(ModuleID, 9)) > BlocksDat(ModuleID, 9) / 1000 Then
                                    MsgBox("Import aborted." & vbLf & "Input data has wrong area for module " & Str(ModuleID))
                                    FileClose(1)
                                    Exit Sub
                                End If
                                XYdim(ModuleID, 1) = IBLKRN(3) - IBLKRN(1)
                                XYdim(ModuleID, 2) = BLKCRN(3) - BLKCRN(1)
                            End If

                            ' The centre is the midpoint of corners 1 and 3, set whether or not
                            ' the dimensions were replaced.
                            XYcen(ModuleID, 1) = (IBLKRN(3) + IBLKRN(1)) / 2
                            XYcen(ModuleID, 2) = (BLKCRN(3) + BLKCRN(1)) / 2


                        End If
                    Next I

                    FileClose(1)
                    MsgBox(" Layout data for " & Str(Nblocks) & " modules imported.")
                    Me.Close()
                    Me.Dispose()
                    Exit Sub


                End While
                'four-corners

            Case 4 'Lower left corner and upper right corner
                ' Same rules as the four-corner format, but each record carries only the
                ' lower-left and upper-right corners.
                While Not EOF(1)
                    For I = 1 To Nblocks
                        Input(1, ModuleID)
                        Input(1, IBLKRN(1))
                        Input(1, BLKCRN(1))
                        Input(1, IBLKRN(3))
                        Input(1, BLKCRN(3))

                        'input corner coords
                        If BlocksDat(ModuleID, 17) = 0 Then

                            If BlocksDat(ModuleID, 16) = 1 Or BlocksDat(ModuleID, 13) = 0 Then
                                BLKAREA = (IBLKRN(3) - IBLKRN(1)) * (BLKCRN(3) - BLKCRN(1))
                                If Math.Abs(BLKAREA - BlocksDat(ModuleID, 9)) > BlocksDat(ModuleID, 9) / 1000 Then
                                    MsgBox("Import aborted." & vbLf & "Input data has wrong area for module " & Str(ModuleID))
                                    FileClose(1)
                                    Exit Sub
                                End If
                                XYdim(ModuleID, 1) = IBLKRN(3) - IBLKRN(1)
                                XYdim(ModuleID, 2) = BLKCRN(3) - BLKCRN(1)
                            End If

                            XYcen(ModuleID, 1) = (IBLKRN(3) + IBLKRN(1)) / 2
                            XYcen(ModuleID, 2) = (BLKCRN(3) + BLKCRN(1)) / 2


                        End If
                    Next I

                    FileClose(1)
                    MsgBox(" Layout data for " & Str(Nblocks) & " modules imported.")
                    Me.Close()
                    Me.Dispose()
                    Exit Sub

                End While

            Case 5 'Lower left corner and dimensions
                While Not EOF(1)
                    For I = 1 To Nblocks
                        Input(1, ModuleID)
                        Input(1, IBLKRN(1))
                        Input(1, BLKCRN(1))
                        ' Here the third and fourth values are width and height, not a corner, so
                        ' the area is their plain product.
                        Input(1, IBLKRN(3))
                        Input(1, BLKCRN(3))

                        If BlocksDat(ModuleID, 17) = 0 Then

                            If BlocksDat(ModuleID, 16) = 1 Or BlocksDat(ModuleID, 13) = 0 Then
                                BLKAREA = IBLKRN(3) * BLKCRN(3)
                                If Math.Abs(BLKAREA - BlocksDat(ModuleID, 9)) > BlocksDat(ModuleID, 9) / 1000 Then
                                    MsgBox("Import aborted." & vbLf & "Input data has wrong area for module " & Str(ModuleID))
                                    FileClose(1)
                                    Exit Sub
                                End If
                                XYdim(ModuleID, 1) = IBLKRN(3)
                                XYdim(ModuleID, 2) = BLKCRN(3)
                            End If

                            ' Division binds before addition. Lower-left (2,3) with size 4 by 6
                            ' gives area 24 and centre (4,6).
                            XYcen(ModuleID, 1) = IBLKRN(1) + IBLKRN(3) / 2
                            XYcen(ModuleID, 2) = BLKCRN(1) + BLKCRN(3) / 2


                        End If
                    Next I
                    FileClose(1)
                    MsgBox(" Layout data for " & Str(Nblocks) & " modules imported.")
                    Me.Close()
                    Me.Dispose()
                    Exit Sub
                End While

            Case 6 'Centroid and dimensions
                While Not EOF(1)
                    For I = 1 To Nblocks
                        Input(1, ModuleID)
                        Input(1, IBLKRN(1))
                        Input(1, BLKCRN(1))
                        Input(1, IBLKRN(3))
                        Input(1, BLKCRN(3))

                        If BlocksDat(ModuleID, 17) = 0 Then

                            If BlocksDat(ModuleID, 16) = 1 Or BlocksDat(ModuleID, 13) = 0 Then
                                BLKAREA = IBLKRN(3) * BLKCRN(3)
                                If Math.Abs(BLKAREA - BlocksDat(ModuleID, 9)) > BlocksDat(ModuleID, 9) / 1000 Then
                                    MsgBox("Import aborted." & vbLf & "Input data has wrong area for module " & Str(ModuleID))
                                    FileClose(1)
                                    Exit Sub
                                End If
                                XYdim(ModuleID, 1) = IBLKRN(3)
                                XYdim(ModuleID, 2) = BLKCRN(3)
                            End If

                            ' The first pair is already the centroid and is stored unchanged.
                            XYcen(ModuleID, 1) = IBLKRN(1)
                            XYcen(ModuleID, 2) = BLKCRN(1)


                        End If
                    Next I
                    FileClose(1)
                    MsgBox(" Layout data for " & Str(Nblocks) & " modules imported.")
                    Me.Close()
                    Me.Dispose()
                    Exit Sub


                End While

        End Select


' Reached through On Error and also by falling out of the Select when the While loop never ran, so
' an empty file shows this message too.
L90:    MsgBox("Error in input data. Make sure you have Module ID as the first data item on each line and you have the number of data lines ame as the number of modules in your problem.")
        FileClose(1)

        Me.Close()
        Me.Dispose()

    End Sub

    ''' <summary>
    ''' Closes without touching any layout data.
    ''' </summary>
    Private Sub buttonCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonCancel.Click
        Me.Close()
        Me.Dispose()
    End Sub
End Class
