<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class VIPBoundary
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(VIPBoundary))
        Me.pictureBoundary = New System.Windows.Forms.PictureBox()
        Me.buttonShowRegions = New System.Windows.Forms.Button()
        Me.buttonOK = New System.Windows.Forms.Button()
        Me.groupSimpleRectangle = New System.Windows.Forms.GroupBox()
        Me.TextBoxYLLC = New System.Windows.Forms.TextBox()
        Me.textRectangleHeight = New System.Windows.Forms.TextBox()
        Me.TextBoxXLLC = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.textRectangleWidth = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.labelRLength = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.labelRWidth = New System.Windows.Forms.Label()
        Me.ButtonApplyKeyBoardInput = New System.Windows.Forms.Button()
        Me.LabelTip = New System.Windows.Forms.Label()
        Me.ButtonCancel = New System.Windows.Forms.Button()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabelXY = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripTextBoxGridSize = New System.Windows.Forms.ToolStripTextBox()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButtonZoomOut = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonZoomAll = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripLabelTotalModuleArea = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel6 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripLabelBoundaryArea = New System.Windows.Forms.ToolStripLabel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.ButtonHideRegions = New System.Windows.Forms.Button()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        CType(Me.pictureBoundary, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.groupSimpleRectangle.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'pictureBoundary
        '
        Me.pictureBoundary.BackColor = System.Drawing.Color.LightCyan
        Me.pictureBoundary.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pictureBoundary.Location = New System.Drawing.Point(5, 2)
        Me.pictureBoundary.Name = "pictureBoundary"
        Me.pictureBoundary.Size = New System.Drawing.Size(717, 590)
        Me.pictureBoundary.TabIndex = 0
        Me.pictureBoundary.TabStop = False
        '
        'buttonShowRegions
        '
        Me.buttonShowRegions.Location = New System.Drawing.Point(772, 544)
        Me.buttonShowRegions.Name = "buttonShowRegions"
        Me.buttonShowRegions.Size = New System.Drawing.Size(130, 23)
        Me.buttonShowRegions.TabIndex = 3
        Me.buttonShowRegions.Text = "Show Regions"
        Me.buttonShowRegions.UseVisualStyleBackColor = True
        Me.buttonShowRegions.Visible = False
        '
        'buttonOK
        '
        Me.buttonOK.Location = New System.Drawing.Point(851, 626)
        Me.buttonOK.Name = "buttonOK"
        Me.buttonOK.Size = New System.Drawing.Size(107, 25)
        Me.buttonOK.TabIndex = 4
        Me.buttonOK.Text = "OK"
        Me.buttonOK.UseVisualStyleBackColor = True
        '
        'groupSimpleRectangle
        '
        Me.groupSimpleRectangle.Controls.Add(Me.TextBoxYLLC)
        Me.groupSimpleRectangle.Controls.Add(Me.textRectangleHeight)
        Me.groupSimpleRectangle.Controls.Add(Me.TextBoxXLLC)
        Me.groupSimpleRectangle.Controls.Add(Me.Label5)
        Me.groupSimpleRectangle.Controls.Add(Me.textRectangleWidth)
        Me.groupSimpleRectangle.Controls.Add(Me.Label4)
        Me.groupSimpleRectangle.Controls.Add(Me.labelRLength)
        Me.groupSimpleRectangle.Controls.Add(Me.Label3)
        Me.groupSimpleRectangle.Controls.Add(Me.Label2)
        Me.groupSimpleRectangle.Controls.Add(Me.labelRWidth)
        Me.groupSimpleRectangle.Controls.Add(Me.ButtonApplyKeyBoardInput)
        Me.groupSimpleRectangle.Location = New System.Drawing.Point(733, 306)
        Me.groupSimpleRectangle.Name = "groupSimpleRectangle"
        Me.groupSimpleRectangle.Size = New System.Drawing.Size(224, 271)
        Me.groupSimpleRectangle.TabIndex = 6
        Me.groupSimpleRectangle.TabStop = False
        Me.groupSimpleRectangle.Text = "Keyboard input for simple rectangle"
        '
        'TextBoxYLLC
        '
        Me.TextBoxYLLC.Location = New System.Drawing.Point(133, 74)
        Me.TextBoxYLLC.Name = "TextBoxYLLC"
        Me.TextBoxYLLC.Size = New System.Drawing.Size(84, 20)
        Me.TextBoxYLLC.TabIndex = 5
        Me.TextBoxYLLC.Text = "0.0"
        Me.TextBoxYLLC.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'textRectangleHeight
        '
        Me.textRectangleHeight.Location = New System.Drawing.Point(133, 165)
        Me.textRectangleHeight.Name = "textRectangleHeight"
        Me.textRectangleHeight.Size = New System.Drawing.Size(84, 20)
        Me.textRectangleHeight.TabIndex = 7
        Me.textRectangleHeight.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBoxXLLC
        '
        Me.TextBoxXLLC.Location = New System.Drawing.Point(9, 74)
        Me.TextBoxXLLC.Name = "TextBoxXLLC"
        Me.TextBoxXLLC.Size = New System.Drawing.Size(84, 20)
        Me.TextBoxXLLC.TabIndex = 4
        Me.TextBoxXLLC.Text = "0.0"
        Me.TextBoxXLLC.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(133, 58)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(68, 13)
        Me.Label5.TabIndex = 3
        Me.Label5.Text = "Y-Coordinate"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'textRectangleWidth
        '
        Me.textRectangleWidth.Location = New System.Drawing.Point(9, 165)
        Me.textRectangleWidth.Name = "textRectangleWidth"
        Me.textRectangleWidth.Size = New System.Drawing.Size(84, 20)
        Me.textRectangleWidth.TabIndex = 6
        Me.textRectangleWidth.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(6, 58)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(68, 13)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "X-Coordinate"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'labelRLength
        '
        Me.labelRLength.AutoSize = True
        Me.labelRLength.Location = New System.Drawing.Point(133, 149)
        Me.labelRLength.Name = "labelRLength"
        Me.labelRLength.Size = New System.Drawing.Size(78, 13)
        Me.labelRLength.TabIndex = 3
        Me.labelRLength.Text = "Width (along y)"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 38)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(100, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Coordinates of LLC:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 149)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(83, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Length (along x)"
        '
        'labelRWidth
        '
        Me.labelRWidth.AutoSize = True
        Me.labelRWidth.Location = New System.Drawing.Point(6, 127)
        Me.labelRWidth.Name = "labelRWidth"
        Me.labelRWidth.Size = New System.Drawing.Size(123, 13)
        Me.labelRWidth.TabIndex = 2
        Me.labelRWidth.Text = "Dimensions of rectangle:"
        '
        'ButtonApplyKeyBoardInput
        '
        Me.ButtonApplyKeyBoardInput.Enabled = False
        Me.ButtonApplyKeyBoardInput.Location = New System.Drawing.Point(51, 226)
        Me.ButtonApplyKeyBoardInput.Name = "ButtonApplyKeyBoardInput"
        Me.ButtonApplyKeyBoardInput.Size = New System.Drawing.Size(130, 26)
        Me.ButtonApplyKeyBoardInput.TabIndex = 4
        Me.ButtonApplyKeyBoardInput.Text = "Apply keyboard input"
        Me.ButtonApplyKeyBoardInput.UseVisualStyleBackColor = True
        '
        'LabelTip
        '
        Me.LabelTip.BackColor = System.Drawing.SystemColors.Info
        Me.LabelTip.Location = New System.Drawing.Point(2, 629)
        Me.LabelTip.Name = "LabelTip"
        Me.LabelTip.Size = New System.Drawing.Size(720, 19)
        Me.LabelTip.TabIndex = 0
        Me.LabelTip.Text = "LabelTips"
        Me.LabelTip.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ButtonCancel
        '
        Me.ButtonCancel.Location = New System.Drawing.Point(733, 626)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(107, 25)
        Me.ButtonCancel.TabIndex = 16
        Me.ButtonCancel.Text = "Cancel"
        Me.ButtonCancel.UseVisualStyleBackColor = True
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.BackColor = System.Drawing.SystemColors.ControlDark
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton1, Me.ToolStripSeparator5, Me.ToolStripButtonZoomOut, Me.ToolStripSeparator6, Me.ToolStripButtonZoomAll, Me.ToolStripSeparator8, Me.ToolStripLabelXY, Me.ToolStripSeparator2, Me.ToolStripLabel1, Me.ToolStripTextBoxGridSize, Me.ToolStripSeparator7, Me.ToolStripLabel2, Me.ToolStripLabelTotalModuleArea, Me.ToolStripSeparator3, Me.ToolStripLabel6, Me.ToolStripLabelBoundaryArea})
        Me.ToolStrip1.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.ToolStrip1.Location = New System.Drawing.Point(5, 595)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStrip1.Size = New System.Drawing.Size(717, 25)
        Me.ToolStrip1.TabIndex = 17
        '
        'ToolStripLabelXY
        '
        Me.ToolStripLabelXY.AutoSize = False
        Me.ToolStripLabelXY.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripLabelXY.ForeColor = System.Drawing.Color.White
        Me.ToolStripLabelXY.Name = "ToolStripLabelXY"
        Me.ToolStripLabelXY.Size = New System.Drawing.Size(125, 20)
        Me.ToolStripLabelXY.Text = "0.0000,0.0000 (0,0)"
        Me.ToolStripLabelXY.ToolTipText = "Cursor position exact and snapped"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(80, 22)
        Me.ToolStripLabel1.Text = "Grid/Snap Size:"
        '
        'ToolStripTextBoxGridSize
        '
        Me.ToolStripTextBoxGridSize.AutoSize = False
        Me.ToolStripTextBoxGridSize.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ToolStripTextBoxGridSize.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripTextBoxGridSize.Name = "ToolStripTextBoxGridSize"
        Me.ToolStripTextBoxGridSize.Size = New System.Drawing.Size(35, 21)
        Me.ToolStripTextBoxGridSize.Text = "10"
        Me.ToolStripTextBoxGridSize.TextBoxTextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolStripTextBoxGridSize.ToolTipText = "Input grid/snap size"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButtonZoomOut
        '
        Me.ToolStripButtonZoomOut.BackColor = System.Drawing.Color.White
        Me.ToolStripButtonZoomOut.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButtonZoomOut.Image = My.Resources.Resources.icon_Zoom_Out_P
        Me.ToolStripButtonZoomOut.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonZoomOut.Name = "ToolStripButtonZoomOut"
        Me.ToolStripButtonZoomOut.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButtonZoomOut.Text = "Zoom Out"
        '
        'ToolStripButtonZoomAll
        '
        Me.ToolStripButtonZoomAll.BackColor = System.Drawing.Color.White
        Me.ToolStripButtonZoomAll.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButtonZoomAll.Image = My.Resources.Resources.icon_zoomRect
        Me.ToolStripButtonZoomAll.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonZoomAll.Name = "ToolStripButtonZoomAll"
        Me.ToolStripButtonZoomAll.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButtonZoomAll.Text = "Zoom All"
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        Me.ToolStripLabel2.Size = New System.Drawing.Size(101, 22)
        Me.ToolStripLabel2.Text = "Total Module Area :"
        Me.ToolStripLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ToolStripLabelTotalModuleArea
        '
        Me.ToolStripLabelTotalModuleArea.AutoSize = False
        Me.ToolStripLabelTotalModuleArea.ForeColor = System.Drawing.Color.White
        Me.ToolStripLabelTotalModuleArea.Name = "ToolStripLabelTotalModuleArea"
        Me.ToolStripLabelTotalModuleArea.Size = New System.Drawing.Size(75, 20)
        Me.ToolStripLabelTotalModuleArea.Text = "9999.999"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripLabel6
        '
        Me.ToolStripLabel6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripLabel6.Name = "ToolStripLabel6"
        Me.ToolStripLabel6.Size = New System.Drawing.Size(79, 22)
        Me.ToolStripLabel6.Text = "Boundary Area"
        Me.ToolStripLabel6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ToolStripLabelBoundaryArea
        '
        Me.ToolStripLabelBoundaryArea.ForeColor = System.Drawing.Color.White
        Me.ToolStripLabelBoundaryArea.Name = "ToolStripLabelBoundaryArea"
        Me.ToolStripLabelBoundaryArea.Size = New System.Drawing.Size(52, 22)
        Me.ToolStripLabelBoundaryArea.Text = "9999.999"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.SystemColors.Info
        Me.Label6.Location = New System.Drawing.Point(734, 9)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(224, 265)
        Me.Label6.TabIndex = 3
        Me.Label6.Text = "Click the graphics area to specify the points."
        '
        'ComboBox1
        '
        Me.ComboBox1.BackColor = System.Drawing.SystemColors.ControlDark
        Me.ComboBox1.ForeColor = System.Drawing.SystemColors.Window
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.ItemHeight = 13
        Me.ComboBox1.Location = New System.Drawing.Point(725, 595)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(226, 21)
        Me.ComboBox1.TabIndex = 18
        '
        'ButtonHideRegions
        '
        Me.ButtonHideRegions.Location = New System.Drawing.Point(772, 554)
        Me.ButtonHideRegions.Name = "ButtonHideRegions"
        Me.ButtonHideRegions.Size = New System.Drawing.Size(130, 23)
        Me.ButtonHideRegions.TabIndex = 19
        Me.ButtonHideRegions.Text = "Hide Regions"
        Me.ButtonHideRegions.UseVisualStyleBackColor = True
        Me.ButtonHideRegions.Visible = False
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton1.Image = My.Resources.Resources.DeletedRow
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton1.Text = "ToolStripButton1"
        Me.ToolStripButton1.ToolTipText = "Delete previous point"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(6, 25)
        '
        'VIPBoundary
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(970, 657)
        Me.Controls.Add(Me.ButtonHideRegions)
        Me.Controls.Add(Me.buttonShowRegions)
        Me.Controls.Add(Me.groupSimpleRectangle)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.LabelTip)
        Me.Controls.Add(Me.ComboBox1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.buttonOK)
        Me.Controls.Add(Me.pictureBoundary)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "VIPBoundary"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Boundary Shape"
        CType(Me.pictureBoundary, System.ComponentModel.ISupportInitialize).EndInit()
        Me.groupSimpleRectangle.ResumeLayout(False)
        Me.groupSimpleRectangle.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pictureBoundary As System.Windows.Forms.PictureBox
    Friend WithEvents buttonShowRegions As System.Windows.Forms.Button
    Friend WithEvents buttonOK As System.Windows.Forms.Button
    Friend WithEvents groupSimpleRectangle As System.Windows.Forms.GroupBox
    Friend WithEvents textRectangleHeight As System.Windows.Forms.TextBox
    Friend WithEvents textRectangleWidth As System.Windows.Forms.TextBox
    Friend WithEvents labelRLength As System.Windows.Forms.Label
    Friend WithEvents labelRWidth As System.Windows.Forms.Label
    Friend WithEvents LabelTip As System.Windows.Forms.Label
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripLabelXY As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripTextBoxGridSize As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButtonZoomOut As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButtonZoomAll As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripLabel2 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLabelTotalModuleArea As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripLabel6 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripLabelBoundaryArea As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ButtonApplyKeyBoardInput As System.Windows.Forms.Button
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TextBoxYLLC As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxXLLC As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents ButtonHideRegions As System.Windows.Forms.Button
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator

End Class
