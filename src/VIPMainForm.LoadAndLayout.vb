' Handles the main form's start-up, screen layout and close. Load sets up the drawing helpers, the
' dialog filters and the child forms' window chrome, then places every control at fixed pixel
' coordinates in a 1024x730 window. Closing runs the save prompt in SavePreviousProject. That
' routine reports back only through the shared ICancel flag, and the close is cancelled when the
' flag is 1. Three layout routines write the same controls: a normal layout, a variant that also
' sizes the graphic display, and an expanded layout. The expanded layout enlarges the data grid
' and hides the banner. TableSqueezed decides whether the normal and expanded layouts move the
' window to the screen origin. DrawOptimalDisplay is created only by SetControlPosition.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Partial Public Class VIPMainForm
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
#End Region

    ''' <summary>
    ''' ICancel ends at 1 in five cases: the user picked Cancel, the save dialog was dismissed, the
    ''' file is a benchmark, the write failed, or a run-time error occurred. Any of these cancels
    ''' the close, so the user can keep working.
    ''' </summary>
    Private Sub VIPMainForm_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ICancel = 0
        SavePreviousProject()
        If ICancel = 1 Then
            e.Cancel = True
        End If
    End Sub
    Private Sub MainForm_Shown(sender As Object, e As EventArgs) Handles Me.Shown
    End Sub
    ''' <summary>
    ''' The steps run in a fixed order. Draw is bound to PictureBox1 before any later step runs.
    ''' RALBEVOAuthorizationCheck runs twice: once inside Initialization, after AuthorizationFlag is
    ''' cleared, and again after the module table is loaded.
    ''' </summary>
    Private Sub MainForm_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Draw = New WelsalioDrawLine(PictureBox1)
        groupOptimizationDetails.Visible = False
        groupOptimizationLayout.Visible = False
        buttonDelete.Enabled = False
        ' The seed list gets one entry, 0, which is then selected, so the combo box always starts
        ' with a selection.
        ComboBoxSeed.Items.Add(0)
        ComboBoxSeed.SelectedIndex = 0
        SetFormOutlook()
        DefaultGlobalValues()
        Initialization()
        ' Setting TableSqueezed to False here makes SetControlPosition move the window to the
        ' screen origin (0,0).
        TableSqueezed = False
        SetControlPosition()
        TableModulesLoad()
        DrawModule()
        RALBEVOAuthorizationCheck()
        VIPModulePreferences.radioCreateHardAsSpec.Checked = True
        CreateHardAsSpec()
        CreateSoftAsSpec()
        ' formLoading is cleared only after every setup call above has run.
        formLoading = False

        If Title = "" Then
            TextTitle.Text = "Type in a title to identify the project."
            ' NoTitle records that TextTitle holds the placeholder prompt rather than a title the
            ' user typed.
            NoTitle = True
        End If

        labelAds.Text = "RALBEVO Guarantee: If any other software generates lower cost solutions for recognized and published benchmarks, we guarantee you a full refund!"
        LabelStatusBar.Text = "Optimal layout has not been created yet."
        ' The grid size text is assigned while ReturnFromDataChange is True. Any TextChanged
        ' handler that checks the flag therefore sees True during this assignment, and the flag is
        ' cleared right after.
        ReturnFromDataChange = True
        textOptimizedGridSize.Text = "1"
        ReturnFromDataChange = False
        GroupBanner.Cursor = System.Windows.Forms.Cursors.Hand
        PictureIcon.Cursor = System.Windows.Forms.Cursors.Hand
        ' The caption joins the build string and element 6 of ProductText, so the licensee shown
        ' depends on that array being filled before Load runs.
        Me.Text = "VIP-RALBEVO 10" & " - " & VIP10Build & " - Licensed to: " & ProductText(6)
    End Sub
    '************************************************************************************************************
    ' Name:		    SetFormOutlook()
    ' Purpose:	    This sets form outlooks for all other forms, opened.
    ' Entry:	    Nothing.
    ' Exit:         Nothing.
    ' Date:		    03/14/2004
    ' Change Date:	Original.
    Private Sub SetFormOutlook()
        ' Each of the thirteen dialog forms gets the same four settings: a close box only, no
        ' minimize or maximize, and no taskbar entry.
        VIPAbout.ControlBox = True
        VIPAbout.MinimizeBox = False
        VIPAbout.MaximizeBox = False
        VIPAbout.ShowInTaskbar = False

        VIPAnchor.ControlBox = True
        VIPAnchor.MinimizeBox = False
        VIPAnchor.MaximizeBox = False
        VIPAnchor.ShowInTaskbar = False

        VIPAuthorize.ControlBox = True
        VIPAuthorize.MinimizeBox = False
        VIPAuthorize.MaximizeBox = False
        VIPAuthorize.ShowInTaskbar = False

        VIPBoundary.ControlBox = True
        VIPBoundary.MinimizeBox = False
        VIPBoundary.MaximizeBox = False
        VIPBoundary.ShowInTaskbar = False

        VIPDistance.ControlBox = True
        VIPDistance.MinimizeBox = False
        VIPDistance.MaximizeBox = False
        VIPDistance.ShowInTaskbar = False

        VIPDiscreteAspectRatio.ControlBox = True
        VIPDiscreteAspectRatio.MinimizeBox = False
        VIPDiscreteAspectRatio.MaximizeBox = False
        VIPDiscreteAspectRatio.ShowInTaskbar = False

        VIPExport.ControlBox = True
        VIPExport.MinimizeBox = False
        VIPExport.MaximizeBox = False
        VIPExport.ShowInTaskbar = False

        VIPImportLayout.ControlBox = True
        VIPImportLayout.MinimizeBox = False
        VIPImportLayout.MaximizeBox = False
        VIPImportLayout.ShowInTaskbar = False

        VIPLicense.ControlBox = True
        VIPLicense.MinimizeBox = False
        VIPLicense.MaximizeBox = False
        VIPLicense.ShowInTaskbar = False

        VIPMatrix.ControlBox = True
        VIPMatrix.MinimizeBox = False
        VIPMatrix.MaximizeBox = False
        VIPMatrix.ShowInTaskbar = False

        VIPModulesPD.ControlBox = True
        VIPModulesPD.MinimizeBox = False
        VIPModulesPD.MaximizeBox = False
        VIPModulesPD.ShowInTaskbar = False

        VIPModulePreferences.ControlBox = True
        VIPModulePreferences.MinimizeBox = False
        VIPModulePreferences.MaximizeBox = False
        VIPModulePreferences.ShowInTaskbar = False

        VIPUnits.ControlBox = True
        VIPUnits.MinimizeBox = False
        VIPUnits.MaximizeBox = False
        VIPUnits.ShowInTaskbar = False
    End Sub
    '************************************************************************************************************
    ' Name:		    Initialization()
    ' Purpose:	    This routine sets form properties
    '               This is called during load of the RALBEVO form.
    ' Entry:	    Nothing.
    ' Exit:         Nothing.
    ' Date:		    03/14/2004
    ' Change Date:	Original.
    Private Sub Initialization()
        Dim Buffer As String

        ' Or is used, so the check warns when either dimension is too small; for example, a
        ' 1280x720 screen triggers it. The message is only a warning, and start-up continues after
        ' it is dismissed.
        If Screen.PrimaryScreen.Bounds.Width < 1024 Or Screen.PrimaryScreen.Bounds.Height < 768 Then
            Buffer = "VIP-RALBEVO 2006 displays best with resolution setting of 1024x768." & vbLf & vbLf & "To reset the resolution, right-click the desktop. Choose " & Chr(34) &
                "Display Properties" & Chr(34) & " then click " & Chr(34) & "Settings" & Chr(34) & " tab."
            MsgBox(Buffer)
        End If

        ' store the part of directory name
        VIPDir = My.Computer.FileSystem.CurrentDirectory

        ' Both dialogs show only files matching *.VIP.
        OpenFileDialog1.Filter = "VIP-RALBEVO input(*.VIP) |*.VIP"
        SaveFileDialog1.Filter = "VIP-RALBEVO input(*.VIP) |*.VIP"
        ConSym = True

        StartProject()
        ' AuthorizationFlag is reset after StartProject, so the check that follows starts from
        ' False.
        AuthorizationFlag = False
        RALBEVOAuthorizationCheck()
        Captions()
        ' Make the form large.
        Me.Height = 730
        Me.Width = 1024
    End Sub
    '************************************************************************************************************
    ' Name:		    Captions()
    ' Purpose:	    This routine sets form captions.
    '               This is called during load of the RALBEVO form.
    ' Entry:	    Nothing.
    ' Exit:         Nothing.
    ' Date:		    03/14/2004
    ' Change Date:	Original.
    Private Sub Captions()
    End Sub
    '************************************************************************************************************
    ' Name:		    SetControlPosition()
    ' Purpose:	    This routine sets the location of the controls according to the
    '               type of table displayed. That is, either squeezed or expanded.
    ' Entry:	    Nothing.
    ' Exit:         Nothing.
    ' Date:		    03/14/2004
    ' Change Date:	Original.
    Private Sub SetControlPosition()
        ' The window moves to the screen origin only when the table is not squeezed; otherwise it
        ' stays where it is.
        If TableSqueezed = False Then
            Dim Point As System.Drawing.Point
            Point.X = 0
            Point.Y = 0
            Me.Location = Point
        End If

        Me.Height = 730
        Me.Width = 1024

        ' Geometry of the normal layout: the editor group spans y 290 to 485 (290 + 195), and the
        ' status group starts right at y 485.
        Dim point1 As System.Drawing.Point

        point1.X = 12
        point1.Y = 290
        GroupBoxModuleDataEditor.Location = point1
        Dim size As System.Drawing.Size
        size.Width = 815
        size.Height = 195
        GroupBoxModuleDataEditor.Size = size
        point1.X = 115
        point1.Y = 18

        DataGridView1.Location = point1
        size.Width = 690
        size.Height = 175
        DataGridView1.Size = size

        point1.X = 12
        point1.Y = 25
        groupOptimizationDetails.Location = point1
        size.Width = 375
        size.Height = 258
        groupOptimizationDetails.Size = size

        ' The two top groups share the width of the editor group. Details runs from x 12 to 387,
        ' there is a 6-pixel gap, and Layout runs from 393 to 827 (393 + 434). This matches the
        ' editor's right edge at 12 + 815.
        point1.X = 393
        point1.Y = 25
        groupOptimizationLayout.Location = point1
        size.Width = 434
        size.Height = 258
        groupOptimizationLayout.Size = size

        point1.X = 475
        point1.Y = 15
        DataGridView2.Location = point1
        size.Width = 330
        size.Height = 190
        DataGridView2.Size = size

        point1.X = 115
        point1.Y = 15
        PictureBox1.Location = point1
        size.Width = 330
        size.Height = 190
        PictureBox1.Size = size

        point1.X = 500
        point1.Y = 100
        LabelNoDataToDisplay.Location = point1

        size.Width = 815
        size.Height = 19
        labelAds.Size = size

        point1.X = 10
        point1.Y = 520
        GroupBanner.Location = point1
        size.Width = 815
        size.Height = 121
        GroupBanner.Size = size

        point1.X = 10
        point1.Y = 485
        GroupBoxStatusTipFileNameDate.Location = point1

        ' The ad label sits at y 650, below the banner, which ends at 641 (520 + 121).
        point1.X = 12
        point1.Y = 650
        labelAds.Location = point1
        size.Width = 815
        size.Height = 48
        GroupBoxStatusTipFileNameDate.Size = size

        ' This overrides the (115,18) placement made earlier, so the grid ends up at y 15 inside
        ' its group.
        point1.X = 115
        point1.Y = 15
        DataGridView1.Location = point1

        labelAds.Visible = True
        pictureBanner.Visible = True
        GroupBanner.Visible = True
        ' Each call creates a new drawing helper bound to pictureOptimized and replaces the
        ' previous one.
        DrawOptimalDisplay = New WelsalioDrawLine(pictureOptimized)
        ' The button text tells the user which layout is active; the expanded layout writes
        ' "Squeeze Table".
        ButtonExpandDataGrid.Text = "Expand Table"
    End Sub


    ''' <summary>
    ''' Uses the same coordinates as SetControlPosition, with three differences. It always moves the
    ''' window to the origin, whatever TableSqueezed is. It also places groupModuleGraphicDisplay at
    ''' (12,25) with size 815x260. It leaves DrawOptimalDisplay untouched.
    ''' </summary>
    Private Sub SetControlPosition1()
        Dim point1 As System.Drawing.Point

        point1.X = 0
        point1.Y = 0
        Me.Location = point1

        Me.Height = 730
        Me.Width = 1024

        point1.X = 12
        point1.Y = 290

        GroupBoxModuleDataEditor.Location = point1
        Dim size As System.Drawing.Size
        size.Width = 815
        size.Height = 195
        GroupBoxModuleDataEditor.Size = size
        point1.X = 115
        point1.Y = 18

        DataGridView1.Location = point1
        size.Width = 690
        size.Height = 175
        DataGridView1.Size = size

        point1.X = 12
        point1.Y = 25
        groupModuleGraphicDisplay.Location = point1

        size.Width = 815
        size.Height = 260
        groupModuleGraphicDisplay.Size = size

        point1.X = 12
        point1.Y = 25
        groupOptimizationDetails.Location = point1
        size.Width = 375
        size.Height = 258
        groupOptimizationDetails.Size = size

        point1.X = 393
        point1.Y = 25
        groupOptimizationLayout.Location = point1
        size.Width = 434
        size.Height = 258
        groupOptimizationLayout.Size = size

        point1.X = 475
        point1.Y = 15
        DataGridView2.Location = point1
        size.Width = 330
        size.Height = 190
        DataGridView2.Size = size

        point1.X = 115
        point1.Y = 15
        PictureBox1.Location = point1
        size.Width = 330
        size.Height = 190
        PictureBox1.Size = size

        point1.X = 500
        point1.Y = 100
        LabelNoDataToDisplay.Location = point1

        size.Width = 815
        size.Height = 19
        labelAds.Size = size

        point1.X = 10
        point1.Y = 520
        GroupBanner.Location = point1
        size.Width = 815
        size.Height = 121
        GroupBanner.Size = size

        point1.X = 10
        point1.Y = 485
        GroupBoxStatusTipFileNameDate.Location = point1

        point1.X = 12
        point1.Y = 650
        labelAds.Location = point1
        size.Width = 815
        size.Height = 48
        GroupBoxStatusTipFileNameDate.Size = size

        point1.X = 115
        point1.Y = 15
        DataGridView1.Location = point1

        labelAds.Visible = True
        pictureBanner.Visible = True
        GroupBanner.Visible = True

        ButtonExpandDataGrid.Text = "Expand Table"
    End Sub

    ''' <summary>
    ''' The expanded layout grows the editor group downward and hides the banner area. The window
    ''' still moves to the origin only when TableSqueezed is False.
    ''' </summary>
    Private Sub SetExpandedControlPosition()
        If TableSqueezed = False Then
            Dim point As System.Drawing.Point
            point.X = 0
            point.Y = 0
            Me.Location = point
        End If
        Me.Height = 730
        Me.Width = 1024

        Dim point1 As System.Drawing.Point

        point1.X = 12
        point1.Y = 290
        GroupBoxModuleDataEditor.Location = point1
        point1.X = 115
        point1.Y = 18
        DataGridView1.Location = point1
        point1.X = 12
        point1.Y = 25
        groupModuleGraphicDisplay.Location = point1
        Dim size As System.Drawing.Size
        size.Width = 815
        ' Here the graphic display is 261 pixels high, against 260 in SetControlPosition1.
        size.Height = 261
        groupModuleGraphicDisplay.Size = size

        point1.X = 12
        point1.Y = 25
        groupOptimizationDetails.Location = point1
        size.Width = 375
        size.Height = 258
        groupOptimizationDetails.Size = size

        point1.X = 393
        point1.Y = 25
        groupOptimizationLayout.Location = point1
        size.Width = 434
        size.Height = 258
        groupOptimizationLayout.Size = size

        point1.X = 475
        point1.Y = 15
        DataGridView2.Location = point1
        size.Width = 330
        size.Height = 190
        DataGridView2.Size = size

        point1.X = 115
        point1.Y = 15
        PictureBox1.Location = point1
        size.Width = 330
        size.Height = 190
        PictureBox1.Size = size

        point1.X = 500
        point1.Y = 100
        LabelNoDataToDisplay.Location = point1

        size.Width = 815
        size.Height = 19
        labelAds.Size = size

        ' The banner is moved to y 553 but is hidden at the end of this routine.
        point1.X = 10
        point1.Y = 553
        GroupBanner.Location = point1
        size.Width = 815
        size.Height = 121
        GroupBanner.Size = size

        point1.X = 12
        point1.Y = 670
        labelAds.Location = point1
        ' The editor group now spans y 290 to 620 (290 + 330). Its grid grows to 690x310, and the
        ' status group is moved to y 620, just below it.
        size.Width = 815
        size.Height = 330
        GroupBoxModuleDataEditor.Size = size
        point1.X = 115
        point1.Y = 15
        DataGridView1.Location = point1
        size.Width = 690
        size.Height = 310
        DataGridView1.Size = size

        size.Width = 815
        size.Height = 48
        GroupBoxStatusTipFileNameDate.Size = size
        point1.X = 10
        point1.Y = 620
        GroupBoxStatusTipFileNameDate.Location = point1

        ' The ad label, the banner picture and the banner group are all hidden, which frees the
        ' lower area for the taller grid.
        labelAds.Visible = False
        pictureBanner.Visible = False
        GroupBanner.Visible = False
        ButtonExpandDataGrid.Text = "Squeeze Table"
    End Sub
    '************************************************************************************************************
    ' Name:		    SavePreviousProject()
    ' Purpose:	    This saves the previous project.
    '               This is called to savethe data if they want to start any project.
    ' Entry:	    Nothing.
    ' Exit:         Nothing.
    ' Date:		    12/22/2004
    ' Change Date:	Original.
    Private Sub SavePreviousProject()
        ' Any run-time error anywhere below jumps to SavingProblem.
        On Error GoTo SavingProblem
        ICancel = 0
        ' The prompt appears only when Nblocks is above 1 and the project is unsaved. Otherwise
        ' ICancel stays 0 and the close goes ahead without asking.
        If Nblocks > 1 And ProjectSaved = False Then
            Dim Message As String
            Message = "Save previous project?"
            style = vbYesNoCancel
            response = MsgBox(Message, style)
            ' Yes saves the project. No leaves ICancel at 0, so the close proceeds without saving.
            ' Cancel sets ICancel to 1.
            If response = vbYes Then
                ' Save data
                If (FileInVIP = "" Or SaveAsClicked = True) Then
                    SaveFileDialog1.Filter = "VIP-RALBEVO input(*.VIP) |*.VIP"
                    ' Or evaluates both sides, so FileName is read even after the dialog is
                    ' dismissed. Either condition alone cancels the close.
                    If SaveFileDialog1.ShowDialog() <> DialogResult.OK Or SaveFileDialog1.FileName = "" Then
                        ' A canceled dialog keeps the form open, as Cancel on the prompt does.
                        ICancel = 1
                        Exit Sub
                    Else
                        ' The chosen name is stored before the benchmark check. If the check then
                        ' rejects it, FileInVIP keeps that name, and the next attempt skips the
                        ' dialog unless SaveAsClicked is set.
                        FileInVIP = SaveFileDialog1.FileName
                    End If
                End If

                ' These are exact string comparisons against VIPDir plus a backslash and the file
                ' name, with / and \ taken alike. A benchmark opened through a path spelled
                ' differently does not match.
                If IsBenchmarkFile(FileInVIP) Then
                    MsgBox("A Benchmark problem cannot be modified. Please save with another name.")
                    ICancel = 1
                    Exit Sub
                End If

                ' The save routine's outcome is read back only through ProjectSaved.
                SavePL0120517(FileInVIP)
                ' A failed write has shown its message and left ProjectSaved False: the form stays.
                If ProjectSaved = False Then ICancel = 1

            ElseIf response = vbCancel Then
                ICancel = 1
            End If
        End If
        ' This exit keeps a normal run from falling into the error handler below.
        Exit Sub

SavingProblem:
        ' Any run-time error in the prompt or the save lands here. It is recorded in FileSaveError,
        ' and ICancel 1 keeps the form open.
        FileSaveError = True
        ICancel = 1
    End Sub
End Class
