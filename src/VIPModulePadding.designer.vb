<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class VIPModulePadding
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents groupTip As System.Windows.Forms.GroupBox
    Friend WithEvents labelTips2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents labelGrid As System.Windows.Forms.Label
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
    Friend WithEvents labelTips1 As System.Windows.Forms.Label
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(VIPModulePadding))
        Me.buttonOK = New System.Windows.Forms.Button()
        Me.buttonPadThis = New System.Windows.Forms.Button()
        Me.buttonNext = New System.Windows.Forms.Button()
        Me.buttonPrevious = New System.Windows.Forms.Button()
        Me.buttonZoomAll = New System.Windows.Forms.Button()
        Me.groupPadding = New System.Windows.Forms.GroupBox()
        Me.CheckAll = New System.Windows.Forms.CheckBox()
        Me.labelBottom = New System.Windows.Forms.Label()
        Me.labelLeft = New System.Windows.Forms.Label()
        Me.labelTop = New System.Windows.Forms.Label()
        Me.labelRight = New System.Windows.Forms.Label()
        Me.textBottom = New System.Windows.Forms.TextBox()
        Me.textLeft = New System.Windows.Forms.TextBox()
        Me.textTop = New System.Windows.Forms.TextBox()
        Me.textRight = New System.Windows.Forms.TextBox()
        Me.groupDisplay = New System.Windows.Forms.GroupBox()
        Me.comboModule = New System.Windows.Forms.ComboBox()
        Me.labelSnap = New System.Windows.Forms.Label()
        Me.textGridSize = New System.Windows.Forms.TextBox()
        Me.groupDimension = New System.Windows.Forms.GroupBox()
        Me.textXDim = New System.Windows.Forms.TextBox()
        Me.textYDim = New System.Windows.Forms.TextBox()
        Me.labelX = New System.Windows.Forms.Label()
        Me.labelY = New System.Windows.Forms.Label()
        Me.groupTip = New System.Windows.Forms.GroupBox()
        Me.labelTips2 = New System.Windows.Forms.Label()
        Me.labelTips1 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.labelGrid = New System.Windows.Forms.Label()
        Me.pictureP = New System.Windows.Forms.PictureBox()
        Me.ButtonCancel = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.groupPadding.SuspendLayout()
        Me.groupDisplay.SuspendLayout()
        Me.groupDimension.SuspendLayout()
        Me.groupTip.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.pictureP, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'buttonOK
        '
        Me.buttonOK.BackColor = System.Drawing.SystemColors.Control
        Me.buttonOK.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.buttonOK.Location = New System.Drawing.Point(688, 335)
        Me.buttonOK.Name = "buttonOK"
        Me.buttonOK.Size = New System.Drawing.Size(75, 23)
        Me.buttonOK.TabIndex = 1
        Me.buttonOK.Text = "OK"
        Me.buttonOK.UseVisualStyleBackColor = True
        '
        'buttonPadThis
        '
        Me.buttonPadThis.Location = New System.Drawing.Point(64, 157)
        Me.buttonPadThis.Name = "buttonPadThis"
        Me.buttonPadThis.Size = New System.Drawing.Size(88, 24)
        Me.buttonPadThis.TabIndex = 3
        Me.buttonPadThis.Text = "Apply"
        '
        'buttonNext
        '
        Me.buttonNext.Location = New System.Drawing.Point(35, 97)
        Me.buttonNext.Name = "buttonNext"
        Me.buttonNext.Size = New System.Drawing.Size(88, 24)
        Me.buttonNext.TabIndex = 4
        Me.buttonNext.Text = "Next"
        '
        'buttonPrevious
        '
        Me.buttonPrevious.Location = New System.Drawing.Point(35, 137)
        Me.buttonPrevious.Name = "buttonPrevious"
        Me.buttonPrevious.Size = New System.Drawing.Size(88, 24)
        Me.buttonPrevious.TabIndex = 5
        Me.buttonPrevious.Text = "Previous"
        '
        'buttonZoomAll
        '
        Me.buttonZoomAll.Location = New System.Drawing.Point(35, 44)
        Me.buttonZoomAll.Name = "buttonZoomAll"
        Me.buttonZoomAll.Size = New System.Drawing.Size(88, 24)
        Me.buttonZoomAll.TabIndex = 6
        Me.buttonZoomAll.Text = "Zoom All"
        '
        'groupPadding
        '
        Me.groupPadding.Controls.Add(Me.CheckAll)
        Me.groupPadding.Controls.Add(Me.labelBottom)
        Me.groupPadding.Controls.Add(Me.labelLeft)
        Me.groupPadding.Controls.Add(Me.labelTop)
        Me.groupPadding.Controls.Add(Me.labelRight)
        Me.groupPadding.Controls.Add(Me.textBottom)
        Me.groupPadding.Controls.Add(Me.textLeft)
        Me.groupPadding.Controls.Add(Me.textTop)
        Me.groupPadding.Controls.Add(Me.textRight)
        Me.groupPadding.Controls.Add(Me.buttonPadThis)
        Me.groupPadding.Location = New System.Drawing.Point(624, 12)
        Me.groupPadding.Name = "groupPadding"
        Me.groupPadding.Size = New System.Drawing.Size(216, 208)
        Me.groupPadding.TabIndex = 7
        Me.groupPadding.TabStop = False
        Me.groupPadding.Text = "Padding of Module 1"
        '
        'CheckAll
        '
        Me.CheckAll.AutoSize = True
        Me.CheckAll.Location = New System.Drawing.Point(39, 126)
        Me.CheckAll.Name = "CheckAll"
        Me.CheckAll.Size = New System.Drawing.Size(168, 17)
        Me.CheckAll.TabIndex = 12
        Me.CheckAll.Text = "Pad all modules the same way"
        Me.CheckAll.UseVisualStyleBackColor = True
        '
        'labelBottom
        '
        Me.labelBottom.Location = New System.Drawing.Point(35, 50)
        Me.labelBottom.Name = "labelBottom"
        Me.labelBottom.Size = New System.Drawing.Size(45, 16)
        Me.labelBottom.TabIndex = 11
        Me.labelBottom.Text = "Bottom"
        '
        'labelLeft
        '
        Me.labelLeft.Location = New System.Drawing.Point(35, 102)
        Me.labelLeft.Name = "labelLeft"
        Me.labelLeft.Size = New System.Drawing.Size(45, 16)
        Me.labelLeft.TabIndex = 10
        Me.labelLeft.Text = "Left"
        '
        'labelTop
        '
        Me.labelTop.Location = New System.Drawing.Point(35, 24)
        Me.labelTop.Name = "labelTop"
        Me.labelTop.Size = New System.Drawing.Size(45, 16)
        Me.labelTop.TabIndex = 9
        Me.labelTop.Text = "Top"
        '
        'labelRight
        '
        Me.labelRight.Location = New System.Drawing.Point(35, 76)
        Me.labelRight.Name = "labelRight"
        Me.labelRight.Size = New System.Drawing.Size(45, 16)
        Me.labelRight.TabIndex = 8
        Me.labelRight.Text = "Right"
        '
        'textBottom
        '
        Me.textBottom.Location = New System.Drawing.Point(95, 48)
        Me.textBottom.Name = "textBottom"
        Me.textBottom.Size = New System.Drawing.Size(84, 20)
        Me.textBottom.TabIndex = 7
        Me.textBottom.Text = "0"
        '
        'textLeft
        '
        Me.textLeft.Location = New System.Drawing.Point(95, 100)
        Me.textLeft.Name = "textLeft"
        Me.textLeft.Size = New System.Drawing.Size(84, 20)
        Me.textLeft.TabIndex = 6
        Me.textLeft.Text = "0"
        '
        'textTop
        '
        Me.textTop.Location = New System.Drawing.Point(95, 22)
        Me.textTop.Name = "textTop"
        Me.textTop.Size = New System.Drawing.Size(84, 20)
        Me.textTop.TabIndex = 5
        Me.textTop.Text = "0"
        '
        'textRight
        '
        Me.textRight.Location = New System.Drawing.Point(95, 74)
        Me.textRight.Name = "textRight"
        Me.textRight.Size = New System.Drawing.Size(84, 20)
        Me.textRight.TabIndex = 4
        Me.textRight.Text = "0"
        '
        'groupDisplay
        '
        Me.groupDisplay.Controls.Add(Me.comboModule)
        Me.groupDisplay.Controls.Add(Me.buttonPrevious)
        Me.groupDisplay.Controls.Add(Me.buttonNext)
        Me.groupDisplay.Location = New System.Drawing.Point(16, 12)
        Me.groupDisplay.Name = "groupDisplay"
        Me.groupDisplay.Size = New System.Drawing.Size(156, 208)
        Me.groupDisplay.TabIndex = 8
        Me.groupDisplay.TabStop = False
        Me.groupDisplay.Text = "Module Selection Control"
        '
        'comboModule
        '
        Me.comboModule.Location = New System.Drawing.Point(35, 45)
        Me.comboModule.Name = "comboModule"
        Me.comboModule.Size = New System.Drawing.Size(88, 21)
        Me.comboModule.TabIndex = 7
        Me.comboModule.Text = "1"
        '
        'labelSnap
        '
        Me.labelSnap.Location = New System.Drawing.Point(35, 95)
        Me.labelSnap.Name = "labelSnap"
        Me.labelSnap.Size = New System.Drawing.Size(88, 21)
        Me.labelSnap.TabIndex = 9
        Me.labelSnap.Text = "Snap/ Grid size"
        '
        'textGridSize
        '
        Me.textGridSize.Location = New System.Drawing.Point(35, 116)
        Me.textGridSize.Name = "textGridSize"
        Me.textGridSize.Size = New System.Drawing.Size(88, 20)
        Me.textGridSize.TabIndex = 8
        '
        'groupDimension
        '
        Me.groupDimension.Controls.Add(Me.textXDim)
        Me.groupDimension.Controls.Add(Me.textYDim)
        Me.groupDimension.Controls.Add(Me.labelX)
        Me.groupDimension.Controls.Add(Me.labelY)
        Me.groupDimension.Location = New System.Drawing.Point(630, 242)
        Me.groupDimension.Name = "groupDimension"
        Me.groupDimension.Size = New System.Drawing.Size(216, 80)
        Me.groupDimension.TabIndex = 9
        Me.groupDimension.TabStop = False
        Me.groupDimension.Text = "Dimensions of Module 1"
        '
        'textXDim
        '
        Me.textXDim.Enabled = False
        Me.textXDim.Location = New System.Drawing.Point(16, 48)
        Me.textXDim.Name = "textXDim"
        Me.textXDim.Size = New System.Drawing.Size(80, 20)
        Me.textXDim.TabIndex = 15
        '
        'textYDim
        '
        Me.textYDim.Enabled = False
        Me.textYDim.Location = New System.Drawing.Point(126, 48)
        Me.textYDim.Name = "textYDim"
        Me.textYDim.Size = New System.Drawing.Size(84, 20)
        Me.textYDim.TabIndex = 14
        '
        'labelX
        '
        Me.labelX.Location = New System.Drawing.Point(24, 22)
        Me.labelX.Name = "labelX"
        Me.labelX.Size = New System.Drawing.Size(72, 16)
        Me.labelX.TabIndex = 13
        Me.labelX.Text = "X-dimension"
        '
        'labelY
        '
        Me.labelY.Location = New System.Drawing.Point(138, 22)
        Me.labelY.Name = "labelY"
        Me.labelY.Size = New System.Drawing.Size(72, 16)
        Me.labelY.TabIndex = 12
        Me.labelY.Text = "Y-dimension"
        '
        'groupTip
        '
        Me.groupTip.Controls.Add(Me.labelTips2)
        Me.groupTip.Controls.Add(Me.labelTips1)
        Me.groupTip.Location = New System.Drawing.Point(16, 414)
        Me.groupTip.Name = "groupTip"
        Me.groupTip.Size = New System.Drawing.Size(824, 99)
        Me.groupTip.TabIndex = 10
        Me.groupTip.TabStop = False
        Me.groupTip.Text = "Tips"
        '
        'labelTips2
        '
        Me.labelTips2.Location = New System.Drawing.Point(419, 16)
        Me.labelTips2.Name = "labelTips2"
        Me.labelTips2.Size = New System.Drawing.Size(385, 80)
        Me.labelTips2.TabIndex = 1
        '
        'labelTips1
        '
        Me.labelTips1.Location = New System.Drawing.Point(20, 16)
        Me.labelTips1.Name = "labelTips1"
        Me.labelTips1.Size = New System.Drawing.Size(380, 80)
        Me.labelTips1.TabIndex = 0
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.labelGrid)
        Me.GroupBox1.Controls.Add(Me.pictureP)
        Me.GroupBox1.Location = New System.Drawing.Point(178, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(446, 394)
        Me.GroupBox1.TabIndex = 12
        Me.GroupBox1.TabStop = False
        '
        'labelGrid
        '
        Me.labelGrid.AutoSize = True
        Me.labelGrid.BackColor = System.Drawing.Color.LightCyan
        Me.labelGrid.Location = New System.Drawing.Point(401, 365)
        Me.labelGrid.Name = "labelGrid"
        Me.labelGrid.Size = New System.Drawing.Size(22, 13)
        Me.labelGrid.TabIndex = 1
        Me.labelGrid.Text = "0,0"
        '
        'pictureP
        '
        Me.pictureP.BackColor = System.Drawing.Color.LightCyan
        Me.pictureP.Location = New System.Drawing.Point(6, 9)
        Me.pictureP.Name = "pictureP"
        Me.pictureP.Size = New System.Drawing.Size(434, 379)
        Me.pictureP.TabIndex = 0
        Me.pictureP.TabStop = False
        '
        'ButtonCancel
        '
        Me.ButtonCancel.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonCancel.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonCancel.Location = New System.Drawing.Point(688, 377)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(75, 23)
        Me.ButtonCancel.TabIndex = 13
        Me.ButtonCancel.Text = "Cancel"
        Me.ButtonCancel.UseVisualStyleBackColor = True
        '
        'ToolTip1
        '
        Me.ToolTip1.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.ToolTip1.IsBalloon = True
        Me.ToolTip1.ShowAlways = True
        Me.ToolTip1.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        Me.ToolTip1.ToolTipTitle = "Right Side Padding"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.labelSnap)
        Me.GroupBox2.Controls.Add(Me.textGridSize)
        Me.GroupBox2.Controls.Add(Me.buttonZoomAll)
        Me.GroupBox2.Location = New System.Drawing.Point(16, 242)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(156, 164)
        Me.GroupBox2.TabIndex = 14
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "View Control"
        '
        'VIPModulePadding
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(849, 525)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.groupTip)
        Me.Controls.Add(Me.groupDimension)
        Me.Controls.Add(Me.buttonOK)
        Me.Controls.Add(Me.groupDisplay)
        Me.Controls.Add(Me.groupPadding)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "VIPModulePadding"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Module Padding Constraint"
        Me.groupPadding.ResumeLayout(False)
        Me.groupPadding.PerformLayout()
        Me.groupDisplay.ResumeLayout(False)
        Me.groupDimension.ResumeLayout(False)
        Me.groupDimension.PerformLayout()
        Me.groupTip.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.pictureP, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Protected WithEvents pictureP As System.Windows.Forms.PictureBox
    Friend WithEvents buttonOK As System.Windows.Forms.Button
    Friend WithEvents buttonPadThis As System.Windows.Forms.Button
    Friend WithEvents buttonNext As System.Windows.Forms.Button
    Friend WithEvents buttonPrevious As System.Windows.Forms.Button
    Friend WithEvents buttonZoomAll As System.Windows.Forms.Button
    Friend WithEvents groupPadding As System.Windows.Forms.GroupBox
    Friend WithEvents textRight As System.Windows.Forms.TextBox
    Friend WithEvents textTop As System.Windows.Forms.TextBox
    Friend WithEvents textLeft As System.Windows.Forms.TextBox
    Friend WithEvents textBottom As System.Windows.Forms.TextBox
    Friend WithEvents labelRight As System.Windows.Forms.Label
    Friend WithEvents labelTop As System.Windows.Forms.Label
    Friend WithEvents labelLeft As System.Windows.Forms.Label
    Friend WithEvents labelBottom As System.Windows.Forms.Label
    Friend WithEvents groupDisplay As System.Windows.Forms.GroupBox
    Friend WithEvents comboModule As System.Windows.Forms.ComboBox
    Friend WithEvents textGridSize As System.Windows.Forms.TextBox
    Friend WithEvents labelSnap As System.Windows.Forms.Label
    Friend WithEvents groupDimension As System.Windows.Forms.GroupBox
    Friend WithEvents labelY As System.Windows.Forms.Label
    Friend WithEvents labelX As System.Windows.Forms.Label
    Friend WithEvents textYDim As System.Windows.Forms.TextBox
    Friend WithEvents textXDim As System.Windows.Forms.TextBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents CheckAll As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox


End Class
