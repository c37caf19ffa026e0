<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class VIPModulePreferences
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(VIPModulePreferences))
        Me.groupCreate = New System.Windows.Forms.GroupBox
        Me.radioCreateHardAsSpec = New System.Windows.Forms.RadioButton
        Me.radioCreateSameSize = New System.Windows.Forms.RadioButton
        Me.radioCreateSoftAsSpec = New System.Windows.Forms.RadioButton
        Me.comboSameSize = New System.Windows.Forms.ComboBox
        Me.groupHardModuleData = New System.Windows.Forms.GroupBox
        Me.GroupOreintation = New System.Windows.Forms.GroupBox
        Me.radioMayRotate = New System.Windows.Forms.RadioButton
        Me.radioFixed = New System.Windows.Forms.RadioButton
        Me.GroupMobility = New System.Windows.Forms.GroupBox
        Me.radioMovable = New System.Windows.Forms.RadioButton
        Me.radioAnchored = New System.Windows.Forms.RadioButton
        Me.textHardModuleWidth = New System.Windows.Forms.TextBox
        Me.textHardModuleLength = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.labelModWid = New System.Windows.Forms.Label
        Me.groupSoftModuleData = New System.Windows.Forms.GroupBox
        Me.ButtonGenerateARSet = New System.Windows.Forms.Button
        Me.RadioDiscreteAR = New System.Windows.Forms.RadioButton
        Me.RadioContinuousAr = New System.Windows.Forms.RadioButton
        Me.labelDiscreteSetID = New System.Windows.Forms.Label
        Me.upDownAspect = New System.Windows.Forms.NumericUpDown
        Me.labelMaxAR = New System.Windows.Forms.Label
        Me.labelModArea = New System.Windows.Forms.Label
        Me.textModuleArea = New System.Windows.Forms.TextBox
        Me.textMinAR = New System.Windows.Forms.TextBox
        Me.textMaxAR = New System.Windows.Forms.TextBox
        Me.labelMinAR = New System.Windows.Forms.Label
        Me.ButtonCancel = New System.Windows.Forms.Button
        Me.ButtonOK = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupTips = New System.Windows.Forms.GroupBox
        Me.groupCreate.SuspendLayout()
        Me.groupHardModuleData.SuspendLayout()
        Me.GroupOreintation.SuspendLayout()
        Me.GroupMobility.SuspendLayout()
        Me.groupSoftModuleData.SuspendLayout()
        CType(Me.upDownAspect, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupTips.SuspendLayout()
        Me.SuspendLayout()
        '
        'groupCreate
        '
        Me.groupCreate.Controls.Add(Me.radioCreateHardAsSpec)
        Me.groupCreate.Controls.Add(Me.radioCreateSameSize)
        Me.groupCreate.Controls.Add(Me.radioCreateSoftAsSpec)
        Me.groupCreate.Controls.Add(Me.comboSameSize)
        Me.groupCreate.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.groupCreate.Location = New System.Drawing.Point(12, 12)
        Me.groupCreate.Name = "groupCreate"
        Me.groupCreate.Size = New System.Drawing.Size(621, 73)
        Me.groupCreate.TabIndex = 5
        Me.groupCreate.TabStop = False
        Me.groupCreate.Text = "Default Module Type"
        '
        'radioCreateHardAsSpec
        '
        Me.radioCreateHardAsSpec.AutoSize = True
        Me.radioCreateHardAsSpec.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radioCreateHardAsSpec.Location = New System.Drawing.Point(12, 25)
        Me.radioCreateHardAsSpec.Name = "radioCreateHardAsSpec"
        Me.radioCreateHardAsSpec.Size = New System.Drawing.Size(94, 17)
        Me.radioCreateHardAsSpec.TabIndex = 7
        Me.radioCreateHardAsSpec.Text = "Hard (Default)"
        Me.radioCreateHardAsSpec.UseVisualStyleBackColor = True
        '
        'radioCreateSameSize
        '
        Me.radioCreateSameSize.AutoSize = True
        Me.radioCreateSameSize.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radioCreateSameSize.Location = New System.Drawing.Point(366, 25)
        Me.radioCreateSameSize.Name = "radioCreateSameSize"
        Me.radioCreateSameSize.Size = New System.Drawing.Size(106, 17)
        Me.radioCreateSameSize.TabIndex = 5
        Me.radioCreateSameSize.Text = "Same as Module:"
        Me.radioCreateSameSize.UseVisualStyleBackColor = True
        '
        'radioCreateSoftAsSpec
        '
        Me.radioCreateSoftAsSpec.AutoSize = True
        Me.radioCreateSoftAsSpec.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radioCreateSoftAsSpec.Location = New System.Drawing.Point(166, 25)
        Me.radioCreateSoftAsSpec.Name = "radioCreateSoftAsSpec"
        Me.radioCreateSoftAsSpec.Size = New System.Drawing.Size(143, 17)
        Me.radioCreateSoftAsSpec.TabIndex = 51
        Me.radioCreateSoftAsSpec.Text = "Soft (Default Properties)"
        Me.radioCreateSoftAsSpec.UseVisualStyleBackColor = True
        '
        'comboSameSize
        '
        Me.comboSameSize.FormattingEnabled = True
        Me.comboSameSize.Location = New System.Drawing.Point(479, 21)
        Me.comboSameSize.Name = "comboSameSize"
        Me.comboSameSize.Size = New System.Drawing.Size(57, 21)
        Me.comboSameSize.TabIndex = 49
        '
        'groupHardModuleData
        '
        Me.groupHardModuleData.Controls.Add(Me.GroupOreintation)
        Me.groupHardModuleData.Controls.Add(Me.GroupMobility)
        Me.groupHardModuleData.Controls.Add(Me.textHardModuleWidth)
        Me.groupHardModuleData.Controls.Add(Me.textHardModuleLength)
        Me.groupHardModuleData.Controls.Add(Me.Label8)
        Me.groupHardModuleData.Controls.Add(Me.labelModWid)
        Me.groupHardModuleData.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.groupHardModuleData.Location = New System.Drawing.Point(12, 103)
        Me.groupHardModuleData.Name = "groupHardModuleData"
        Me.groupHardModuleData.Size = New System.Drawing.Size(315, 156)
        Me.groupHardModuleData.TabIndex = 53
        Me.groupHardModuleData.TabStop = False
        Me.groupHardModuleData.Text = "Hard Module Defaults"
        '
        'GroupOreintation
        '
        Me.GroupOreintation.Controls.Add(Me.radioMayRotate)
        Me.GroupOreintation.Controls.Add(Me.radioFixed)
        Me.GroupOreintation.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupOreintation.Location = New System.Drawing.Point(9, 110)
        Me.GroupOreintation.Name = "GroupOreintation"
        Me.GroupOreintation.Size = New System.Drawing.Size(300, 36)
        Me.GroupOreintation.TabIndex = 50
        Me.GroupOreintation.TabStop = False
        Me.GroupOreintation.Text = "Orientation"
        '
        'radioMayRotate
        '
        Me.radioMayRotate.AutoSize = True
        Me.radioMayRotate.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radioMayRotate.Location = New System.Drawing.Point(173, 13)
        Me.radioMayRotate.Name = "radioMayRotate"
        Me.radioMayRotate.Size = New System.Drawing.Size(127, 17)
        Me.radioMayRotate.TabIndex = 1
        Me.radioMayRotate.Text = "Variable (may rotate)"
        Me.radioMayRotate.UseVisualStyleBackColor = True
        '
        'radioFixed
        '
        Me.radioFixed.AutoSize = True
        Me.radioFixed.Checked = True
        Me.radioFixed.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radioFixed.Location = New System.Drawing.Point(6, 13)
        Me.radioFixed.Name = "radioFixed"
        Me.radioFixed.Size = New System.Drawing.Size(137, 17)
        Me.radioFixed.TabIndex = 0
        Me.radioFixed.TabStop = True
        Me.radioFixed.Text = "Fixed  (may not rotate)"
        Me.radioFixed.UseVisualStyleBackColor = True
        '
        'GroupMobility
        '
        Me.GroupMobility.Controls.Add(Me.radioMovable)
        Me.GroupMobility.Controls.Add(Me.radioAnchored)
        Me.GroupMobility.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupMobility.Location = New System.Drawing.Point(8, 71)
        Me.GroupMobility.Name = "GroupMobility"
        Me.GroupMobility.Size = New System.Drawing.Size(301, 36)
        Me.GroupMobility.TabIndex = 11
        Me.GroupMobility.TabStop = False
        Me.GroupMobility.Text = "Mobility"
        '
        'radioMovable
        '
        Me.radioMovable.AutoSize = True
        Me.radioMovable.Checked = True
        Me.radioMovable.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radioMovable.Location = New System.Drawing.Point(4, 13)
        Me.radioMovable.Name = "radioMovable"
        Me.radioMovable.Size = New System.Drawing.Size(65, 17)
        Me.radioMovable.TabIndex = 6
        Me.radioMovable.TabStop = True
        Me.radioMovable.Text = "Movable"
        Me.radioMovable.UseVisualStyleBackColor = True
        '
        'radioAnchored
        '
        Me.radioAnchored.AutoSize = True
        Me.radioAnchored.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radioAnchored.Location = New System.Drawing.Point(174, 13)
        Me.radioAnchored.Name = "radioAnchored"
        Me.radioAnchored.Size = New System.Drawing.Size(71, 17)
        Me.radioAnchored.TabIndex = 7
        Me.radioAnchored.Text = "Anchored"
        Me.radioAnchored.UseVisualStyleBackColor = True
        '
        'textHardModuleWidth
        '
        Me.textHardModuleWidth.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.textHardModuleWidth.Location = New System.Drawing.Point(191, 49)
        Me.textHardModuleWidth.Name = "textHardModuleWidth"
        Me.textHardModuleWidth.Size = New System.Drawing.Size(118, 20)
        Me.textHardModuleWidth.TabIndex = 1
        '
        'textHardModuleLength
        '
        Me.textHardModuleLength.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.textHardModuleLength.Location = New System.Drawing.Point(191, 24)
        Me.textHardModuleLength.Name = "textHardModuleLength"
        Me.textHardModuleLength.Size = New System.Drawing.Size(118, 20)
        Me.textHardModuleLength.TabIndex = 0
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(12, 24)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(147, 13)
        Me.Label8.TabIndex = 2
        Me.Label8.Text = "Module Length (Along X-axis)"
        '
        'labelModWid
        '
        Me.labelModWid.AutoSize = True
        Me.labelModWid.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelModWid.Location = New System.Drawing.Point(12, 49)
        Me.labelModWid.Name = "labelModWid"
        Me.labelModWid.Size = New System.Drawing.Size(142, 13)
        Me.labelModWid.TabIndex = 3
        Me.labelModWid.Text = "Module Width (Along Y-axis)"
        '
        'groupSoftModuleData
        '
        Me.groupSoftModuleData.Controls.Add(Me.ButtonGenerateARSet)
        Me.groupSoftModuleData.Controls.Add(Me.RadioDiscreteAR)
        Me.groupSoftModuleData.Controls.Add(Me.RadioContinuousAr)
        Me.groupSoftModuleData.Controls.Add(Me.labelDiscreteSetID)
        Me.groupSoftModuleData.Controls.Add(Me.upDownAspect)
        Me.groupSoftModuleData.Controls.Add(Me.labelMaxAR)
        Me.groupSoftModuleData.Controls.Add(Me.labelModArea)
        Me.groupSoftModuleData.Controls.Add(Me.textModuleArea)
        Me.groupSoftModuleData.Controls.Add(Me.textMinAR)
        Me.groupSoftModuleData.Controls.Add(Me.textMaxAR)
        Me.groupSoftModuleData.Controls.Add(Me.labelMinAR)
        Me.groupSoftModuleData.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.groupSoftModuleData.Location = New System.Drawing.Point(333, 103)
        Me.groupSoftModuleData.Name = "groupSoftModuleData"
        Me.groupSoftModuleData.Size = New System.Drawing.Size(300, 156)
        Me.groupSoftModuleData.TabIndex = 57
        Me.groupSoftModuleData.TabStop = False
        Me.groupSoftModuleData.Text = "Soft Module Defaults"
        '
        'ButtonGenerateARSet
        '
        Me.ButtonGenerateARSet.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonGenerateARSet.Location = New System.Drawing.Point(89, 96)
        Me.ButtonGenerateARSet.Name = "ButtonGenerateARSet"
        Me.ButtonGenerateARSet.Size = New System.Drawing.Size(104, 20)
        Me.ButtonGenerateARSet.TabIndex = 14
        Me.ButtonGenerateARSet.Text = "Generate AR Sets"
        Me.ButtonGenerateARSet.UseVisualStyleBackColor = True
        Me.ButtonGenerateARSet.Visible = False
        '
        'RadioDiscreteAR
        '
        Me.RadioDiscreteAR.AutoSize = True
        Me.RadioDiscreteAR.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioDiscreteAR.Location = New System.Drawing.Point(169, 127)
        Me.RadioDiscreteAR.Name = "RadioDiscreteAR"
        Me.RadioDiscreteAR.Size = New System.Drawing.Size(99, 17)
        Me.RadioDiscreteAR.TabIndex = 12
        Me.RadioDiscreteAR.Text = "Discrete AR set"
        Me.RadioDiscreteAR.UseVisualStyleBackColor = True
        '
        'RadioContinuousAr
        '
        Me.RadioContinuousAr.AutoSize = True
        Me.RadioContinuousAr.Checked = True
        Me.RadioContinuousAr.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioContinuousAr.Location = New System.Drawing.Point(7, 127)
        Me.RadioContinuousAr.Name = "RadioContinuousAr"
        Me.RadioContinuousAr.Size = New System.Drawing.Size(96, 17)
        Me.RadioContinuousAr.TabIndex = 11
        Me.RadioContinuousAr.TabStop = True
        Me.RadioContinuousAr.Text = "Continuous AR"
        Me.RadioContinuousAr.UseVisualStyleBackColor = True
        '
        'labelDiscreteSetID
        '
        Me.labelDiscreteSetID.AutoSize = True
        Me.labelDiscreteSetID.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelDiscreteSetID.Location = New System.Drawing.Point(3, 62)
        Me.labelDiscreteSetID.Name = "labelDiscreteSetID"
        Me.labelDiscreteSetID.Size = New System.Drawing.Size(143, 13)
        Me.labelDiscreteSetID.TabIndex = 9
        Me.labelDiscreteSetID.Text = "Discrete Aspect Ratio Set ID"
        Me.labelDiscreteSetID.Visible = False
        '
        'upDownAspect
        '
        Me.upDownAspect.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.upDownAspect.Location = New System.Drawing.Point(150, 58)
        Me.upDownAspect.Name = "upDownAspect"
        Me.upDownAspect.Size = New System.Drawing.Size(118, 20)
        Me.upDownAspect.TabIndex = 8
        Me.upDownAspect.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.upDownAspect.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Me.upDownAspect.Visible = False
        '
        'labelMaxAR
        '
        Me.labelMaxAR.AutoSize = True
        Me.labelMaxAR.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelMaxAR.Location = New System.Drawing.Point(4, 73)
        Me.labelMaxAR.Name = "labelMaxAR"
        Me.labelMaxAR.Size = New System.Drawing.Size(133, 13)
        Me.labelMaxAR.TabIndex = 3
        Me.labelMaxAR.Text = "Aspect Ratio Upper Bound"
        '
        'labelModArea
        '
        Me.labelModArea.AutoSize = True
        Me.labelModArea.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelModArea.Location = New System.Drawing.Point(4, 27)
        Me.labelModArea.Name = "labelModArea"
        Me.labelModArea.Size = New System.Drawing.Size(67, 13)
        Me.labelModArea.TabIndex = 5
        Me.labelModArea.Text = "Module Area"
        '
        'textModuleArea
        '
        Me.textModuleArea.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.textModuleArea.Location = New System.Drawing.Point(150, 23)
        Me.textModuleArea.Name = "textModuleArea"
        Me.textModuleArea.Size = New System.Drawing.Size(118, 20)
        Me.textModuleArea.TabIndex = 4
        '
        'textMinAR
        '
        Me.textMinAR.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.textMinAR.Location = New System.Drawing.Point(150, 47)
        Me.textMinAR.Name = "textMinAR"
        Me.textMinAR.Size = New System.Drawing.Size(118, 20)
        Me.textMinAR.TabIndex = 0
        '
        'textMaxAR
        '
        Me.textMaxAR.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.textMaxAR.Location = New System.Drawing.Point(150, 69)
        Me.textMaxAR.Name = "textMaxAR"
        Me.textMaxAR.Size = New System.Drawing.Size(118, 20)
        Me.textMaxAR.TabIndex = 1
        '
        'labelMinAR
        '
        Me.labelMinAR.AutoSize = True
        Me.labelMinAR.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelMinAR.Location = New System.Drawing.Point(4, 51)
        Me.labelMinAR.Name = "labelMinAR"
        Me.labelMinAR.Size = New System.Drawing.Size(136, 13)
        Me.labelMinAR.TabIndex = 2
        Me.labelMinAR.Text = "Aspect Ratio Lower Bound "
        '
        'ButtonCancel
        '
        Me.ButtonCancel.Location = New System.Drawing.Point(649, 198)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(75, 23)
        Me.ButtonCancel.TabIndex = 1
        Me.ButtonCancel.Text = "Cancel"
        Me.ButtonCancel.UseVisualStyleBackColor = True
        '
        'ButtonOK
        '
        Me.ButtonOK.Location = New System.Drawing.Point(649, 155)
        Me.ButtonOK.Name = "ButtonOK"
        Me.ButtonOK.Size = New System.Drawing.Size(75, 23)
        Me.ButtonOK.TabIndex = 0
        Me.ButtonOK.Text = "OK"
        Me.ButtonOK.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Info
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(8, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(597, 83)
        Me.Label1.TabIndex = 58
        Me.Label1.Text = resources.GetString("Label1.Text")
        '
        'GroupTips
        '
        Me.GroupTips.Controls.Add(Me.Label1)
        Me.GroupTips.Location = New System.Drawing.Point(12, 280)
        Me.GroupTips.Name = "GroupTips"
        Me.GroupTips.Size = New System.Drawing.Size(621, 106)
        Me.GroupTips.TabIndex = 59
        Me.GroupTips.TabStop = False
        Me.GroupTips.Text = "Tips"
        '
        'VIPModulePreferences
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(749, 393)
        Me.Controls.Add(Me.GroupTips)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.ButtonOK)
        Me.Controls.Add(Me.groupHardModuleData)
        Me.Controls.Add(Me.groupSoftModuleData)
        Me.Controls.Add(Me.groupCreate)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "VIPModulePreferences"
        Me.Text = "Module Preferences"
        Me.groupCreate.ResumeLayout(False)
        Me.groupCreate.PerformLayout()
        Me.groupHardModuleData.ResumeLayout(False)
        Me.groupHardModuleData.PerformLayout()
        Me.GroupOreintation.ResumeLayout(False)
        Me.GroupOreintation.PerformLayout()
        Me.GroupMobility.ResumeLayout(False)
        Me.GroupMobility.PerformLayout()
        Me.groupSoftModuleData.ResumeLayout(False)
        Me.groupSoftModuleData.PerformLayout()
        CType(Me.upDownAspect, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupTips.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
	Friend WithEvents groupCreate As System.Windows.Forms.GroupBox
	Friend WithEvents groupSoftModuleData As System.Windows.Forms.GroupBox
	Friend WithEvents ButtonGenerateARSet As System.Windows.Forms.Button
    Friend WithEvents RadioDiscreteAR As System.Windows.Forms.RadioButton
    Friend WithEvents RadioContinuousAr As System.Windows.Forms.RadioButton
	Friend WithEvents labelDiscreteSetID As System.Windows.Forms.Label
	Friend WithEvents upDownAspect As System.Windows.Forms.NumericUpDown
    Friend WithEvents labelMaxAR As System.Windows.Forms.Label
	Friend WithEvents labelModArea As System.Windows.Forms.Label
	Friend WithEvents textModuleArea As System.Windows.Forms.TextBox
	Friend WithEvents textMinAR As System.Windows.Forms.TextBox
	Friend WithEvents textMaxAR As System.Windows.Forms.TextBox
	Friend WithEvents labelMinAR As System.Windows.Forms.Label
	Friend WithEvents groupHardModuleData As System.Windows.Forms.GroupBox
    Friend WithEvents GroupOreintation As System.Windows.Forms.GroupBox
	Friend WithEvents radioMayRotate As System.Windows.Forms.RadioButton
	Friend WithEvents radioFixed As System.Windows.Forms.RadioButton
    Friend WithEvents GroupMobility As System.Windows.Forms.GroupBox
	Friend WithEvents radioMovable As System.Windows.Forms.RadioButton
	Friend WithEvents radioAnchored As System.Windows.Forms.RadioButton
	Friend WithEvents textHardModuleWidth As System.Windows.Forms.TextBox
    Friend WithEvents textHardModuleLength As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
	Friend WithEvents labelModWid As System.Windows.Forms.Label
	Friend WithEvents radioCreateSoftAsSpec As System.Windows.Forms.RadioButton
    Friend WithEvents comboSameSize As System.Windows.Forms.ComboBox
    Friend WithEvents radioCreateHardAsSpec As System.Windows.Forms.RadioButton
    Friend WithEvents radioCreateSameSize As System.Windows.Forms.RadioButton
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
    Friend WithEvents ButtonOK As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupTips As System.Windows.Forms.GroupBox
End Class
