<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class VIPOptimalOutput
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(VIPOptimalOutput))
        Me.buttonImportLayout = New System.Windows.Forms.Button()
        Me.buttonRestore = New System.Windows.Forms.Button()
        Me.buttonExit = New System.Windows.Forms.Button()
        Me.ListOptimal = New System.Windows.Forms.ListView()
        Me.LabelFunction = New System.Windows.Forms.Label()
        Me.labelLayoutHead = New System.Windows.Forms.Label()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripComboBox1 = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripTextBoxGridSize = New System.Windows.Forms.ToolStripTextBox()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabelXY = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButtonHideSidebar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonZoomIn = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonZoomOut = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonZoomAll = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonShowPD = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripComboBox2 = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButtonLeft = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonMoveUp = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripTextMove = New System.Windows.Forms.ToolStripTextBox()
        Me.ToolStripButtonMoveDown = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonMoveRight = New System.Windows.Forms.ToolStripButton()
        Me.LabelBottomInfo = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ListViewParameters = New System.Windows.Forms.ListView()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.pictureP = New System.Windows.Forms.PictureBox()
        Me.ButtonExportDisplayedLayout = New System.Windows.Forms.Button()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pictureP, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'buttonImportLayout
        '
        Me.buttonImportLayout.Location = New System.Drawing.Point(802, 454)
        Me.buttonImportLayout.Name = "buttonImportLayout"
        Me.buttonImportLayout.Size = New System.Drawing.Size(134, 20)
        Me.buttonImportLayout.TabIndex = 5
        Me.buttonImportLayout.Text = "Import user's layout"
        Me.buttonImportLayout.UseVisualStyleBackColor = True
        '
        'buttonRestore
        '
        Me.buttonRestore.Location = New System.Drawing.Point(802, 424)
        Me.buttonRestore.Name = "buttonRestore"
        Me.buttonRestore.Size = New System.Drawing.Size(134, 20)
        Me.buttonRestore.TabIndex = 4
        Me.buttonRestore.Text = "Restore Optimal Layout"
        Me.buttonRestore.UseVisualStyleBackColor = True
        '
        'buttonExit
        '
        Me.buttonExit.Location = New System.Drawing.Point(802, 520)
        Me.buttonExit.Name = "buttonExit"
        Me.buttonExit.Size = New System.Drawing.Size(130, 25)
        Me.buttonExit.TabIndex = 14
        Me.buttonExit.Text = "Quit"
        Me.buttonExit.UseVisualStyleBackColor = True
        '
        'ListOptimal
        '
        Me.ListOptimal.GridLines = True
        Me.ListOptimal.Location = New System.Drawing.Point(728, 294)
        Me.ListOptimal.Name = "ListOptimal"
        Me.ListOptimal.Size = New System.Drawing.Size(275, 212)
        Me.ListOptimal.TabIndex = 18
        Me.ListOptimal.UseCompatibleStateImageBehavior = False
        Me.ListOptimal.View = System.Windows.Forms.View.Details
        '
        'LabelFunction
        '
        Me.LabelFunction.AutoSize = True
        Me.LabelFunction.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelFunction.ForeColor = System.Drawing.Color.CornflowerBlue
        Me.LabelFunction.Location = New System.Drawing.Point(725, 16)
        Me.LabelFunction.Name = "LabelFunction"
        Me.LabelFunction.Size = New System.Drawing.Size(125, 13)
        Me.LabelFunction.TabIndex = 2
        Me.LabelFunction.Text = "Cost Function Minimized:"
        '
        'labelLayoutHead
        '
        Me.labelLayoutHead.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.labelLayoutHead.AutoSize = True
        Me.labelLayoutHead.BackColor = System.Drawing.Color.White
        Me.labelLayoutHead.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.labelLayoutHead.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.labelLayoutHead.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.7!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelLayoutHead.ForeColor = System.Drawing.Color.RoyalBlue
        Me.labelLayoutHead.Location = New System.Drawing.Point(479, 0)
        Me.labelLayoutHead.Name = "labelLayoutHead"
        Me.labelLayoutHead.Size = New System.Drawing.Size(120, 17)
        Me.labelLayoutHead.TabIndex = 15
        Me.labelLayoutHead.Text = "Optimized Layout"
        Me.labelLayoutHead.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.SystemColors.ControlDark
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripComboBox1, Me.ToolStripLabel1, Me.ToolStripTextBoxGridSize, Me.ToolStripSeparator2, Me.ToolStripLabelXY, Me.ToolStripSeparator7, Me.ToolStripButtonHideSidebar, Me.ToolStripButtonZoomIn, Me.ToolStripButtonZoomOut, Me.ToolStripButtonZoomAll, Me.ToolStripButtonShowPD, Me.ToolStripSeparator1, Me.ToolStripLabel2, Me.ToolStripComboBox2, Me.ToolStripSeparator3, Me.ToolStripButtonLeft, Me.ToolStripButtonMoveUp, Me.ToolStripTextMove, Me.ToolStripButtonMoveDown, Me.ToolStripButtonMoveRight})
        Me.ToolStrip1.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.ToolStrip1.Location = New System.Drawing.Point(3, 644)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(724, 25)
        Me.ToolStrip1.TabIndex = 0
        Me.ToolStrip1.Text = "`"
        '
        'ToolStripComboBox1
        '
        Me.ToolStripComboBox1.AutoSize = False
        Me.ToolStripComboBox1.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        Me.ToolStripComboBox1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripComboBox1.Name = "ToolStripComboBox1"
        Me.ToolStripComboBox1.Size = New System.Drawing.Size(90, 21)
        Me.ToolStripComboBox1.ToolTipText = "Select one od the snap options"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripLabel1.ForeColor = System.Drawing.Color.White
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(52, 22)
        Me.ToolStripLabel1.Text = "Grid Size:"
        '
        'ToolStripTextBoxGridSize
        '
        Me.ToolStripTextBoxGridSize.AutoSize = False
        Me.ToolStripTextBoxGridSize.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ToolStripTextBoxGridSize.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripTextBoxGridSize.Name = "ToolStripTextBoxGridSize"
        Me.ToolStripTextBoxGridSize.Size = New System.Drawing.Size(30, 21)
        Me.ToolStripTextBoxGridSize.TextBoxTextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolStripTextBoxGridSize.ToolTipText = "Input grid/snap size"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripLabelXY
        '
        Me.ToolStripLabelXY.AutoSize = False
        Me.ToolStripLabelXY.BackColor = System.Drawing.SystemColors.ControlDark
        Me.ToolStripLabelXY.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripLabelXY.ForeColor = System.Drawing.Color.White
        Me.ToolStripLabelXY.Name = "ToolStripLabelXY"
        Me.ToolStripLabelXY.Size = New System.Drawing.Size(160, 20)
        Me.ToolStripLabelXY.Text = "x,y: 000.000,000.000 (000,000)"
        Me.ToolStripLabelXY.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripLabelXY.ToolTipText = "Cursor position exact and snapped"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButtonHideSidebar
        '
        Me.ToolStripButtonHideSidebar.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.ToolStripButtonHideSidebar.CheckOnClick = True
        Me.ToolStripButtonHideSidebar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButtonHideSidebar.Image = Global.VIPMILAVEL.My.Resources.Resources.Hide_Sidebar
        Me.ToolStripButtonHideSidebar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonHideSidebar.Name = "ToolStripButtonHideSidebar"
        Me.ToolStripButtonHideSidebar.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButtonHideSidebar.Text = "Hide Sidebar"
        '
        'ToolStripButtonZoomIn
        '
        Me.ToolStripButtonZoomIn.BackColor = System.Drawing.Color.White
        Me.ToolStripButtonZoomIn.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButtonZoomIn.Image = Global.VIPMILAVEL.My.Resources.Resources.icon_Zoom_In_P2
        Me.ToolStripButtonZoomIn.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonZoomIn.Name = "ToolStripButtonZoomIn"
        Me.ToolStripButtonZoomIn.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButtonZoomIn.Text = "Zoom In"
        '
        'ToolStripButtonZoomOut
        '
        Me.ToolStripButtonZoomOut.BackColor = System.Drawing.Color.White
        Me.ToolStripButtonZoomOut.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButtonZoomOut.Image = Global.VIPMILAVEL.My.Resources.Resources.icon_Zoom_Out_P
        Me.ToolStripButtonZoomOut.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonZoomOut.Name = "ToolStripButtonZoomOut"
        Me.ToolStripButtonZoomOut.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButtonZoomOut.Text = "Zoom Out"
        '
        'ToolStripButtonZoomAll
        '
        Me.ToolStripButtonZoomAll.BackColor = System.Drawing.Color.White
        Me.ToolStripButtonZoomAll.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButtonZoomAll.Image = Global.VIPMILAVEL.My.Resources.Resources.icon_zoomRect
        Me.ToolStripButtonZoomAll.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonZoomAll.Name = "ToolStripButtonZoomAll"
        Me.ToolStripButtonZoomAll.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButtonZoomAll.Text = "Zoom All"
        '
        'ToolStripButtonShowPD
        '
        Me.ToolStripButtonShowPD.BackColor = System.Drawing.Color.White
        Me.ToolStripButtonShowPD.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ToolStripButtonShowPD.CheckOnClick = True
        Me.ToolStripButtonShowPD.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButtonShowPD.Image = Global.VIPMILAVEL.My.Resources.Resources.PD_small1
        Me.ToolStripButtonShowPD.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonShowPD.Name = "ToolStripButtonShowPD"
        Me.ToolStripButtonShowPD.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButtonShowPD.Text = "Hide PD Points"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.AutoSize = False
        Me.ToolStripLabel2.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.ToolStripLabel2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripLabel2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripLabel2.ForeColor = System.Drawing.Color.White
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        Me.ToolStripLabel2.Size = New System.Drawing.Size(68, 22)
        Me.ToolStripLabel2.Text = "Module ID :"
        '
        'ToolStripComboBox2
        '
        Me.ToolStripComboBox2.AutoSize = False
        Me.ToolStripComboBox2.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.ToolStripComboBox2.Name = "ToolStripComboBox2"
        Me.ToolStripComboBox2.Size = New System.Drawing.Size(41, 23)
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.BackColor = System.Drawing.SystemColors.ControlDark
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButtonLeft
        '
        Me.ToolStripButtonLeft.AutoSize = False
        Me.ToolStripButtonLeft.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButtonLeft.Image = Global.VIPMILAVEL.My.Resources.Resources.left
        Me.ToolStripButtonLeft.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonLeft.Name = "ToolStripButtonLeft"
        Me.ToolStripButtonLeft.Size = New System.Drawing.Size(30, 20)
        Me.ToolStripButtonLeft.Text = "Move selected module to left"
        Me.ToolStripButtonLeft.ToolTipText = "Click to move the selected module to left"
        '
        'ToolStripButtonMoveUp
        '
        Me.ToolStripButtonMoveUp.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButtonMoveUp.Image = Global.VIPMILAVEL.My.Resources.Resources.up
        Me.ToolStripButtonMoveUp.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonMoveUp.Name = "ToolStripButtonMoveUp"
        Me.ToolStripButtonMoveUp.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButtonMoveUp.ToolTipText = "Click to move the selected module upward"
        '
        'ToolStripTextMove
        '
        Me.ToolStripTextMove.AutoSize = False
        Me.ToolStripTextMove.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ToolStripTextMove.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripTextMove.Name = "ToolStripTextMove"
        Me.ToolStripTextMove.Size = New System.Drawing.Size(25, 21)
        Me.ToolStripTextMove.Text = "0.5"
        Me.ToolStripTextMove.TextBoxTextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolStripTextMove.ToolTipText = "Distance to move per click"
        '
        'ToolStripButtonMoveDown
        '
        Me.ToolStripButtonMoveDown.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButtonMoveDown.Image = Global.VIPMILAVEL.My.Resources.Resources.Down
        Me.ToolStripButtonMoveDown.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonMoveDown.Name = "ToolStripButtonMoveDown"
        Me.ToolStripButtonMoveDown.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButtonMoveDown.Text = "ToolStripButton3"
        Me.ToolStripButtonMoveDown.ToolTipText = "Click to move the selected module downward"
        '
        'ToolStripButtonMoveRight
        '
        Me.ToolStripButtonMoveRight.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButtonMoveRight.Image = Global.VIPMILAVEL.My.Resources.Resources.right
        Me.ToolStripButtonMoveRight.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonMoveRight.Name = "ToolStripButtonMoveRight"
        Me.ToolStripButtonMoveRight.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButtonMoveRight.Text = "ToolStripButton4"
        Me.ToolStripButtonMoveRight.ToolTipText = "Click to move the selected module towards right"
        '
        'LabelBottomInfo
        '
        Me.LabelBottomInfo.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.LabelBottomInfo.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.LabelBottomInfo.Location = New System.Drawing.Point(3, 669)
        Me.LabelBottomInfo.Name = "LabelBottomInfo"
        Me.LabelBottomInfo.Size = New System.Drawing.Size(350, 13)
        Me.LabelBottomInfo.TabIndex = 30
        Me.LabelBottomInfo.Text = "You may drag a module and relocate to see how it affects the cost."
        Me.LabelBottomInfo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label1.Location = New System.Drawing.Point(359, 669)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(369, 13)
        Me.Label1.TabIndex = 30
        Me.Label1.Text = "Use up-down-left-right arrows or click and drag a module to relocate. "
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.ControlDark
        Me.Label3.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(730, 644)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(272, 25)
        Me.Label3.TabIndex = 30
        Me.Label3.Text = "Modified Layout Cost: 999999.9999"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label4.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label4.Location = New System.Drawing.Point(730, 669)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(272, 13)
        Me.Label4.TabIndex = 30
        Me.Label4.Text = "Optimized Layout Cost: 99999.999"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ListViewParameters
        '
        Me.ListViewParameters.GridLines = True
        Me.ListViewParameters.Location = New System.Drawing.Point(728, 88)
        Me.ListViewParameters.Name = "ListViewParameters"
        Me.ListViewParameters.Scrollable = False
        Me.ListViewParameters.Size = New System.Drawing.Size(275, 200)
        Me.ListViewParameters.TabIndex = 18
        Me.ListViewParameters.UseCompatibleStateImageBehavior = False
        Me.ListViewParameters.View = System.Windows.Forms.View.Details
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = Global.VIPMILAVEL.My.Resources.Resources.CostFunctionF4
        Me.PictureBox2.Location = New System.Drawing.Point(730, 32)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(272, 50)
        Me.PictureBox2.TabIndex = 31
        Me.PictureBox2.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = Global.VIPMILAVEL.My.Resources.Resources.RALBEVO_2010_Large_red1
        Me.PictureBox1.Location = New System.Drawing.Point(802, 551)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(130, 129)
        Me.PictureBox1.TabIndex = 27
        Me.PictureBox1.TabStop = False
        '
        'pictureP
        '
        Me.pictureP.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pictureP.BackColor = System.Drawing.Color.LightCyan
        Me.pictureP.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pictureP.Cursor = System.Windows.Forms.Cursors.Cross
        Me.pictureP.Location = New System.Drawing.Point(3, 15)
        Me.pictureP.Name = "pictureP"
        Me.pictureP.Size = New System.Drawing.Size(725, 625)
        Me.pictureP.TabIndex = 4
        Me.pictureP.TabStop = False
        '
        'ButtonExportDisplayedLayout
        '
        Me.ButtonExportDisplayedLayout.Location = New System.Drawing.Point(802, 484)
        Me.ButtonExportDisplayedLayout.Name = "ButtonExportDisplayedLayout"
        Me.ButtonExportDisplayedLayout.Size = New System.Drawing.Size(134, 20)
        Me.ButtonExportDisplayedLayout.TabIndex = 32
        Me.ButtonExportDisplayedLayout.Text = "Export displayed layout"
        Me.ButtonExportDisplayedLayout.UseVisualStyleBackColor = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'VIPOptimalOutput
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1008, 692)
        Me.Controls.Add(Me.ButtonExportDisplayedLayout)
        Me.Controls.Add(Me.LabelFunction)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.ListViewParameters)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.LabelBottomInfo)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.buttonImportLayout)
        Me.Controls.Add(Me.labelLayoutHead)
        Me.Controls.Add(Me.buttonExit)
        Me.Controls.Add(Me.pictureP)
        Me.Controls.Add(Me.buttonRestore)
        Me.Controls.Add(Me.ListOptimal)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "VIPOptimalOutput"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "OptimalOutput"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictureP, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pictureP As System.Windows.Forms.PictureBox
    Friend WithEvents buttonRestore As System.Windows.Forms.Button
    Friend WithEvents buttonImportLayout As System.Windows.Forms.Button
    Friend WithEvents buttonExit As System.Windows.Forms.Button
    Friend WithEvents ListOptimal As System.Windows.Forms.ListView
    Friend WithEvents LabelFunction As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents labelLayoutHead As System.Windows.Forms.Label
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripButtonZoomIn As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButtonZoomOut As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButtonZoomAll As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButtonShowPD As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButtonLeft As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButtonMoveUp As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButtonMoveDown As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButtonMoveRight As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripTextMove As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents ToolStripButtonHideSidebar As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripTextBoxGridSize As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripComboBox1 As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripLabel2 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents LabelBottomInfo As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ListViewParameters As System.Windows.Forms.ListView
    Friend WithEvents ToolStripLabelXY As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ButtonExportDisplayedLayout As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents ToolStripComboBox2 As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
End Class
