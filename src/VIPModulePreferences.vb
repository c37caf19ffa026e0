''' <summary>
''' Shows the stored defaults for new modules from RALBEVOCore.BUSDefaults and writes the edited
''' values back only when OK is pressed; Cancel leaves the array untouched. Load fills the controls
''' from the array, and the three creation-mode radio handlers then enable either the hard group,
''' the soft group or the same-size combo. Choosing same-size routes through
''' comboSameSize_TextChanged, which reads the chosen module's row in RALBEVOCore.BlocksDat and
''' shows its values read-only. The FormLoading flag keeps the mode handlers from resetting controls
''' while Load is still applying the saved values.
''' </summary>
Public Class VIPModulePreferences

    '------------------------------------------------------------------------------------------------------
    'This form gets and displays the default values of the variables used to create a new module. 
    'The user can change the default values by entering them in the respective text boxes.
    'The array used by the routine
    'BUSDefaults(11)
    '
    'index 1    -    module length
    'index 2    -    module width
    'index 3    -    module area
    'index 4    -    minAR
    'index 5    -    maxAR
    'index 6    -    create new modules as hard(1) or soft(2) or same size as any of the existing modules(3)
    'index 7    -    move able(1)/anchored(2)
    'index 8    -    fixed(1)/ variable orientation(2)
    'index 9    -    soft with continuous AR(1)/soft with discrete AR(2)
    'index 10   -    ID of selected discrete AR set
    'index 11   -    ID of the module copied for the same size option 
    '------------------------------------------------------------------------------------------------------
    Private FormLoading As Boolean = True

    ''' <summary>
    ''' The three mode checks are separate Ifs, so a BUSDefaults(6) value other than 1, 2 or 3
    ''' leaves the controls as the designer set them. FormLoading is still True here, so checking a
    ''' mode radio does not run its handler. Without that, the hard handler would force movable and
    ''' fixed over the saved values at indexes 7 and 8.
    ''' </summary>
    Private Sub VIPModulePreferences_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        If RALBEVOCore.BUSDefaults(6) = 1 Then ' create new modules as hard modules
            radioCreateHardAsSpec.Checked = True
            comboSameSize.Enabled = False
            comboSameSize.Text = ""
            groupHardModuleData.Enabled = True
            groupSoftModuleData.Enabled = False
            textHardModuleLength.Enabled = True
            textHardModuleWidth.Enabled = True
            radioAnchored.Enabled = True
            radioMovable.Enabled = True
            radioMayRotate.Enabled = True
            radioFixed.Enabled = True
            textHardModuleLength.Text = Str(RALBEVOCore.BUSDefaults(1))
            textHardModuleWidth.Text = Str(RALBEVOCore.BUSDefaults(2))
            textModuleArea.Text = Str(RALBEVOCore.BUSDefaults(3))
            If RALBEVOCore.BUSDefaults(7) = 1 Then
                radioMovable.Checked = True
                radioAnchored.Checked = False
            Else
                radioMovable.Checked = False
                radioAnchored.Checked = True
            End If
            If RALBEVOCore.BUSDefaults(8) = 1 Then
                radioFixed.Checked = True
                radioMayRotate.Checked = False
            Else
                radioFixed.Checked = False
                radioMayRotate.Checked = True
            End If
        End If
        If RALBEVOCore.BUSDefaults(6) = 2 Then ' create new modules as soft modules
            radioCreateSoftAsSpec.Checked = True
            groupHardModuleData.Enabled = False
            groupSoftModuleData.Enabled = True
            comboSameSize.Enabled = False
            comboSameSize.Text = ""
            textModuleArea.Enabled = True
            textModuleArea.Text = Str(RALBEVOCore.BUSDefaults(3))
            RadioContinuousAr.Enabled = True
            RadioDiscreteAR.Enabled = True
            If RALBEVOCore.BUSDefaults(9) = 1 Then
                RadioDiscreteAR.Checked = False
                RadioContinuousAr.Checked = True

            Else
                RadioDiscreteAR.Checked = True
                RadioContinuousAr.Checked = False
                upDownAspect.Value = RALBEVOCore.BUSDefaults(10)
            End If
            textMinAR.Text = Str(RALBEVOCore.BUSDefaults(4))
            textMaxAR.Text = Str(RALBEVOCore.BUSDefaults(5))
        End If
        ' Setting comboSameSize.Text here raises comboSameSize_TextChanged, which has no
        ' FormLoading guard, so the copied module's data is loaded and shown while the form opens.
        If RALBEVOCore.BUSDefaults(6) = 3 Then
            radioCreateSameSize.Checked = True
            comboSameSize.Text = RALBEVOCore.BUSDefaults(11)
        End If
        ' Only from here on do the mode radio handlers respond to user clicks.
        FormLoading = False
    End Sub

    
    Private Sub radioCreateSameSize_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radioCreateSameSize.CheckedChanged
        'This routine insures that the variable input values for length, width, AR and area are unavailable
        'when the create module 'same size as' is selected
        If FormLoading Then Exit Sub
        If radioCreateSameSize.Checked Then
            groupHardModuleData.Enabled = False
            groupSoftModuleData.Enabled = False
            ' An idCurrentModuleMainForm of zero is treated as "no modules yet". Checking the hard
            ' radio runs its handler, which re-enables the hard group that was disabled just
            ' above.
            If RALBEVOCore.idCurrentModuleMainForm = 0 Then
                radioCreateHardAsSpec.Checked = True
                MsgBox("No modules have been created yet.")
                Exit Sub
            End If
            comboSameSize.Enabled = True
            ' Clearing the text first makes TextChanged fire even if the module ID below equals
            ' the current text. The empty text gives index 0, so the handler briefly sets the
            ' combo to Nblocks before the next line replaces it.
            comboSameSize.Text = ""
            comboSameSize.Text = Str(RALBEVOCore.idCurrentModuleMainForm)

        End If
    End Sub
    ''' <summary>
    ''' Unlike Load, this resets movability and orientation to movable and fixed rather than to the
    ''' saved indexes 7 and 8, and refills length and width from indexes 1 and 2.
    ''' </summary>
    Private Sub radioCreateHardAsSpec_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles radioCreateHardAsSpec.CheckedChanged
        If FormLoading Then Exit Sub
        If radioCreateHardAsSpec.Checked Then
            comboSameSize.Enabled = False
            comboSameSize.Text = ""
            groupHardModuleData.Enabled = True
            groupSoftModuleData.Enabled = False
            textHardModuleLength.Enabled = True
            textHardModuleWidth.Enabled = True
            radioAnchored.Enabled = True
            radioMovable.Enabled = True
            radioMovable.Checked = True
            radioMayRotate.Enabled = True
            radioFixed.Enabled = True
            radioFixed.Checked = True
            textHardModuleLength.Text = Str(RALBEVOCore.BUSDefaults(1))
            textHardModuleWidth.Text = Str(RALBEVOCore.BUSDefaults(2))
        End If
    End Sub
    Private Sub radioCreateSoftAsSpec_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles radioCreateSoftAsSpec.CheckedChanged
        If FormLoading Then Exit Sub
        If radioCreateSoftAsSpec.Checked Then
            groupHardModuleData.Enabled = False
            groupSoftModuleData.Enabled = True
            comboSameSize.Enabled = False
            comboSameSize.Text = ""
            textModuleArea.Enabled = True
            textModuleArea.Text = Str(RALBEVOCore.BUSDefaults(3))
            RadioContinuousAr.Enabled = True
            RadioDiscreteAR.Enabled = True
            RadioDiscreteAR.Checked = True
            RadioContinuousAr.Checked = True
        End If
    End Sub
    ''' <summary>
    ''' Every change of the text, including the handler's own resets, re-enters this routine, so an
    ''' out-of-range ID corrects itself and then loads that module.
    ''' </summary>
    Private Sub comboSameSize_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comboSameSize.TextChanged
        'This reads the data for the module to be copied and fills in the "similar as" selected module properties
        Dim index As Integer = Val(comboSameSize.Text)
        Dim DiscreteSetID As Integer
        ' VB's Or does not short-circuit, so all three tests run. Example: Nblocks = 5 and the
        ' user types 7, so index 7 > 5; with same-size selected the text becomes Str$(5), which is
        ' " 5", and the re-entered call loads module 5. With another mode selected, the combo is
        ' simply cleared.
        If index > RALBEVOCore.Nblocks Or index < 1 Or RALBEVOCore.ValidateNumeric(comboSameSize.Text) = False Then
            If radioCreateSameSize.Checked Then
                comboSameSize.Text = Str$(RALBEVOCore.Nblocks)
            Else
                comboSameSize.Text = ""
            End If
        ElseIf RALBEVOCore.BlocksDat(index, 16) = 0 Then
            groupSoftModuleData.Enabled = False
            groupHardModuleData.Enabled = True
            ' The hard controls stay visible but are disabled, so the copied values can be read
            ' and not edited. Because radioAnchored is disabled before it is checked, its handler
            ' does not force fixed orientation here.
            textHardModuleLength.Enabled = False
            textHardModuleWidth.Enabled = False
            radioMovable.Enabled = False
            radioAnchored.Enabled = False
            radioFixed.Enabled = False
            radioMayRotate.Enabled = False
            ' Column 17 = 0 means movable and column 13 = 0 means fixed orientation; columns 3 and
            ' 4 supply length and width.
            If RALBEVOCore.BlocksDat(index, 17) = 0 Then
                radioMovable.Checked = True
            Else
                radioAnchored.Checked = True
            End If
            If RALBEVOCore.BlocksDat(index, 13) = 0 Then
                radioFixed.Checked = True
            Else
                radioMayRotate.Checked = True
            End If
            textHardModuleLength.Text = RALBEVOCore.BlocksDat(index, 3)
            textHardModuleWidth.Text = RALBEVOCore.BlocksDat(index, 4)
        Else '  it is a soft module
            groupHardModuleData.Enabled = False
            groupSoftModuleData.Enabled = True
            textModuleArea.Enabled = False
            textModuleArea.Text = RALBEVOCore.BlocksDat(index, 9)
            RadioContinuousAr.Enabled = False
            RadioDiscreteAR.Enabled = False
            ' Column 12 holds the discrete AR set ID; a value above zero shows the module as
            ' discrete, and zero or less as continuous with its min and max AR from columns 10 and
            ' 11.
            DiscreteSetID = RALBEVOCore.BlocksDat(index, 12)
            If DiscreteSetID > 0 Then
                RadioDiscreteAR.Checked = True
                ButtonGenerateARSet.Visible = True
                textMinAR.Visible = False
                textMaxAR.Visible = False
                labelMinAR.Visible = False
                labelMaxAR.Visible = False
                upDownAspect.Visible = True
                upDownAspect.Enabled = False
                upDownAspect.Value = RALBEVOCore.BlocksDat(index, 12)
                labelDiscreteSetID.Visible = True
                upDownAspect.Value = RALBEVOCore.BlocksDat(index, 12)
            Else
                RadioContinuousAr.Checked = True
                upDownAspect.Visible = False
                labelDiscreteSetID.Visible = False
                ButtonGenerateARSet.Visible = False
                labelMinAR.Visible = True
                labelMaxAR.Visible = True
                textMinAR.Visible = True
                textMaxAR.Visible = True
                textMinAR.Enabled = False
                textMaxAR.Enabled = False
                textMinAR.Text = RALBEVOCore.BlocksDat(index, 10)
                textMaxAR.Text = RALBEVOCore.BlocksDat(index, 11)
            End If
        End If

    End Sub
    ''' <summary>
    ''' Anchoring forces fixed orientation, but only while the radio is enabled, so values copied
    ''' from an existing module are not changed.
    ''' </summary>
    Private Sub radioAnchored_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radioAnchored.CheckedChanged
        If radioAnchored.Checked And radioAnchored.Enabled Then radioFixed.Checked = True
    End Sub
    ''' <summary>
    ''' This undoes a choice of variable orientation for an anchored module and warns the user, so
    ''' the pair anchored plus may-rotate cannot be left selected.
    ''' </summary>
    Private Sub radioMayFlip_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles radioMayRotate.CheckedChanged
        If radioAnchored.Checked = True Then
            If radioMayRotate.Checked = True Then
                radioFixed.Checked = True
                MsgBox("Anchored modules may not have variable orientation")
            End If
        End If

    End Sub
	''' <summary>
	''' Each time continuous AR is chosen, min and max AR are reset from BUSDefaults indexes 4 and
	''' 5, replacing any copied or typed values.
	''' </summary>
	Private Sub RadioContinuousAr_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioContinuousAr.CheckedChanged
		If RadioContinuousAr.Checked = True Then
			textMinAR.Visible = True
			textMaxAR.Visible = True
			textMinAR.Enabled = True
			textMaxAR.Enabled = True
			upDownAspect.Visible = False
			ButtonGenerateARSet.Visible = False
			labelMinAR.Visible = True
			labelMaxAR.Visible = True
			labelDiscreteSetID.Visible = False
			textMinAR.Text = Str(RALBEVOCore.BUSDefaults(4))
			textMaxAR.Text = Str(RALBEVOCore.BUSDefaults(5))
		End If
	End Sub

	''' <summary>
	''' The min and max boxes are only hidden, not cleared, so their text is still what
	''' ButtonGenerateARSet_Click passes on.
	''' </summary>
	Private Sub RadioDiscreteAR_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioDiscreteAR.CheckedChanged
		If RadioDiscreteAR.Checked = True Then
			textMinAR.Visible = False
			textMaxAR.Visible = False
			labelMinAR.Visible = False
			labelMaxAR.Visible = False
			upDownAspect.Visible = True
			ButtonGenerateARSet.Visible = True
			labelDiscreteSetID.Visible = True
			upDownAspect.Enabled = True
		End If
	End Sub

	''' <summary>
	''' The AR range goes to the dialog through the shared RALBEVOCore.MinAspect and MaxAspect
	''' fields, so they must be set before ShowDialog. Val returns 0 for text that does not start
	''' with a number. A form shown with ShowDialog is not disposed when it closes, so it is
	''' disposed here.
	''' </summary>
	Private Sub ButtonGenerateARSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonGenerateARSet.Click
		Dim formDiscreteAR As New VIPMILAVEL.VIPDiscreteAspectRatio
		RALBEVOCore.MinAspect = Val(textMinAR.Text)
		RALBEVOCore.MaxAspect = Val(textMaxAR.Text)
		formDiscreteAR.ShowDialog()
		formDiscreteAR.Dispose()
	End Sub

    
    ''' <summary>
    ''' Indexes 1 to 5 are taken from the text boxes in every mode, so in same-size mode they
    ''' receive the copied module's values shown in the disabled boxes. For indexes 6 to 9, if no
    ''' radio in a pair is checked, the old value stays. Index 10 is saved in every mode, but index
    ''' 11 only in same-size mode.
    ''' </summary>
    Private Sub ButtonSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        RALBEVOCore.BUSDefaults(1) = textHardModuleLength.Text
        RALBEVOCore.BUSDefaults(2) = textHardModuleWidth.Text
        RALBEVOCore.BUSDefaults(3) = textModuleArea.Text
        RALBEVOCore.BUSDefaults(4) = textMinAR.Text
        RALBEVOCore.BUSDefaults(5) = textMaxAR.Text
        If radioCreateHardAsSpec.Checked Then RALBEVOCore.BUSDefaults(6) = 1
        If radioCreateSoftAsSpec.Checked Then RALBEVOCore.BUSDefaults(6) = 2
        If radioCreateSameSize.Checked Then RALBEVOCore.BUSDefaults(6) = 3
        If radioMovable.Checked Then RALBEVOCore.BUSDefaults(7) = 1
        If radioAnchored.Checked Then RALBEVOCore.BUSDefaults(7) = 2
        If radioFixed.Checked Then RALBEVOCore.BUSDefaults(8) = 1
        If radioMayRotate.Checked Then RALBEVOCore.BUSDefaults(8) = 2
        If RadioContinuousAr.Checked Then RALBEVOCore.BUSDefaults(9) = 1
        If RadioDiscreteAR.Checked Then RALBEVOCore.BUSDefaults(9) = 2
        RALBEVOCore.BUSDefaults(10) = upDownAspect.Text
        If radioCreateSameSize.Checked Then RALBEVOCore.BUSDefaults(11) = comboSameSize.Text
        Me.Close()
    End Sub

	''' <summary>
	''' Closing without writing anything leaves every BUSDefaults entry as it was before the form
	''' opened.
	''' </summary>
	Private Sub ButtonDontSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCancel.Click
		Me.Close()
	End Sub
End Class
