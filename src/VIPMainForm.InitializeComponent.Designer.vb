Partial Class VIPMainForm
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(VIPMainForm))
        Me.MainMenu1 = New System.Windows.Forms.MainMenu(Me.components)
        Me.MenuItem1 = New System.Windows.Forms.MenuItem()
        Me.mnuNew = New System.Windows.Forms.MenuItem()
        Me.mnuOpen = New System.Windows.Forms.MenuItem()
        Me.MenuItem4 = New System.Windows.Forms.MenuItem()
        Me.mnuSave = New System.Windows.Forms.MenuItem()
        Me.mnuSaveAs = New System.Windows.Forms.MenuItem()
        Me.MenuItem6 = New System.Windows.Forms.MenuItem()
        Me.MenuItem5 = New System.Windows.Forms.MenuItem()
        Me.mnuExport = New System.Windows.Forms.MenuItem()
        Me.MenuItem7 = New System.Windows.Forms.MenuItem()
        Me.mnuPrint = New System.Windows.Forms.MenuItem()
        Me.mnuPrintMod = New System.Windows.Forms.MenuItem()
        Me.mnuPrntOutput = New System.Windows.Forms.MenuItem()
        Me.MenuItem3 = New System.Windows.Forms.MenuItem()
        Me.mnuExit = New System.Windows.Forms.MenuItem()
        Me.MenuItem2 = New System.Windows.Forms.MenuItem()
        Me.mnuResetDefaultSize = New System.Windows.Forms.MenuItem()
        Me.mnuGenerateAspectRatio = New System.Windows.Forms.MenuItem()
        Me.MenuItemAnchor = New System.Windows.Forms.MenuItem()
        Me.MenuItemPD = New System.Windows.Forms.MenuItem()
        Me.MenuItemPad = New System.Windows.Forms.MenuItem()
        Me.MenuItem8 = New System.Windows.Forms.MenuItem()
        Me.MenuBoundaryConstr = New System.Windows.Forms.MenuItem()
        Me.MenuItem11 = New System.Windows.Forms.MenuItem()
        Me.MenuItem9 = New System.Windows.Forms.MenuItem()
        Me.MenuItem12 = New System.Windows.Forms.MenuItem()
        Me.mnuOptimize = New System.Windows.Forms.MenuItem()
        Me.mnuAnalyze = New System.Windows.Forms.MenuItem()
        Me.MenuItem16 = New System.Windows.Forms.MenuItem()
        Me.mnuL3 = New System.Windows.Forms.MenuItem()
        Me.mnuL4B = New System.Windows.Forms.MenuItem()
        Me.mnuL8 = New System.Windows.Forms.MenuItem()
        Me.mnuL8FX = New System.Windows.Forms.MenuItem()
        Me.mnuL11KEA91 = New System.Windows.Forms.MenuItem()
        Me.mnuL12PD = New System.Windows.Forms.MenuItem()
        Me.mnuL20 = New System.Windows.Forms.MenuItem()
        Me.mnuL28 = New System.Windows.Forms.MenuItem()
        Me.mnuL50 = New System.Windows.Forms.MenuItem()
        Me.mnuL75 = New System.Windows.Forms.MenuItem()
        Me.mnuL100 = New System.Windows.Forms.MenuItem()
        Me.mnuL125A = New System.Windows.Forms.MenuItem()
        Me.mnuL125B = New System.Windows.Forms.MenuItem()
        Me.MenuItem17 = New System.Windows.Forms.MenuItem()
        Me.MenuItem18 = New System.Windows.Forms.MenuItem()
        Me.MenuItem19 = New System.Windows.Forms.MenuItem()
        Me.MenuItem20 = New System.Windows.Forms.MenuItem()
        Me.mnuIdentify = New System.Windows.Forms.MenuItem()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.ButtonCreate = New System.Windows.Forms.Button()
        Me.ButtonResetDefaultSize = New System.Windows.Forms.Button()
        Me.groupOptimizationDetails = New System.Windows.Forms.GroupBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.textOptimizedGridSize = New System.Windows.Forms.TextBox()
        Me.buttonClose = New System.Windows.Forms.Button()
        Me.textEnclosingAR = New System.Windows.Forms.Label()
        Me.textEnclosingWidth = New System.Windows.Forms.Label()
        Me.textEnclosingLength = New System.Windows.Forms.Label()
        Me.textEnclosingArea = New System.Windows.Forms.Label()
        Me.textOptimizedCost = New System.Windows.Forms.Label()
        Me.labelEnclosingAR = New System.Windows.Forms.Label()
        Me.labelEnclosingWidth = New System.Windows.Forms.Label()
        Me.labelEnclosingLength = New System.Windows.Forms.Label()
        Me.labelEnclosingArea = New System.Windows.Forms.Label()
        Me.labelOptimizedCost = New System.Windows.Forms.Label()
        Me.FinishButton = New System.Windows.Forms.Button()
        Me.groupCostFunc = New System.Windows.Forms.GroupBox()
        Me.TextWeight = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.OptionCost1 = New System.Windows.Forms.RadioButton()
        Me.OptionCost0 = New System.Windows.Forms.RadioButton()
        Me.groupDistNorm = New System.Windows.Forms.GroupBox()
        Me.OptionNorm2 = New System.Windows.Forms.RadioButton()
        Me.OptionNorm1 = New System.Windows.Forms.RadioButton()
        Me.OptionNorm0 = New System.Windows.Forms.RadioButton()
        Me.TextTitle = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.buttonOptimalDisplay = New System.Windows.Forms.Button()
        Me.groupOptConst = New System.Windows.Forms.GroupBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.buttonConstraints = New System.Windows.Forms.Button()
        Me.buttonBoundary = New System.Windows.Forms.Button()
        Me.groupOptCtrl = New System.Windows.Forms.GroupBox()
        Me.ComboBoxSeed = New System.Windows.Forms.ComboBox()
        Me.LabelSeed = New System.Windows.Forms.Label()
        Me.labelAds = New System.Windows.Forms.Label()
        Me.GroupBanner = New System.Windows.Forms.GroupBox()
        Me.pictureBanner = New System.Windows.Forms.PictureBox()
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.toolTipMain = New System.Windows.Forms.ToolTip(Me.components)
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.textGridsize = New System.Windows.Forms.TextBox()
        Me.buttonDelete = New System.Windows.Forms.Button()
        Me.buttonMore = New System.Windows.Forms.Button()
        Me.buttonModPad = New System.Windows.Forms.Button()
        Me.buttonPlacement = New System.Windows.Forms.Button()
        Me.buttonPDPoints = New System.Windows.Forms.Button()
        Me.DataGridView2 = New System.Windows.Forms.DataGridView()
        Me.ButtonExpandDataGrid = New System.Windows.Forms.Button()
        Me.LabelGridSize = New System.Windows.Forms.Label()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.ButtonModuleZoomOut = New System.Windows.Forms.Button()
        Me.buttonZoomAll = New System.Windows.Forms.Button()
        Me.buttonPrev = New System.Windows.Forms.Button()
        Me.buttonNext = New System.Windows.Forms.Button()
        Me.groupOptimizationLayout = New System.Windows.Forms.GroupBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.labelOptimizedGrid = New System.Windows.Forms.Label()
        Me.pictureOptimized = New System.Windows.Forms.PictureBox()
        Me.GroupBoxModuleDataEditor = New System.Windows.Forms.GroupBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.RadioButtonOutputMode = New System.Windows.Forms.RadioButton()
        Me.RadioButtonInputMode = New System.Windows.Forms.RadioButton()
        Me.GroupBoxStatusTipFileNameDate = New System.Windows.Forms.GroupBox()
        Me.LabelToolTipDataGrid = New System.Windows.Forms.Label()
        Me.LabelProjectFileName = New System.Windows.Forms.Label()
        Me.LabelProjectFileDate = New System.Windows.Forms.Label()
        Me.LabelStatusBar = New System.Windows.Forms.Label()
        Me.groupModuleGraphicDisplay = New System.Windows.Forms.GroupBox()
        Me.LabelToolTipDatgridview2 = New System.Windows.Forms.Label()
        Me.LabelNoDataToDisplay = New System.Windows.Forms.Label()
        Me.LabelGrid = New System.Windows.Forms.Label()
        Me.labelToolTipPictureBox = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButtonNew = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonOpen = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonSave = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.PrintToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButtonReset = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonGenerateAR = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButtonPad = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonAnchor = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonPD = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButtonBoundary = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonDistance = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonEnclosure = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButtonRun = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonAnalyze = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.HelpToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripProgressBar1 = New System.Windows.Forms.ToolStripProgressBar()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PictureIcon = New System.Windows.Forms.PictureBox()
        Me.groupOptimizationDetails.SuspendLayout()
        Me.groupCostFunc.SuspendLayout()
        Me.groupDistNorm.SuspendLayout()
        Me.groupOptConst.SuspendLayout()
        Me.groupOptCtrl.SuspendLayout()
        Me.GroupBanner.SuspendLayout()
        CType(Me.pictureBanner, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.groupOptimizationLayout.SuspendLayout()
        CType(Me.pictureOptimized, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBoxModuleDataEditor.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.GroupBoxStatusTipFileNameDate.SuspendLayout()
        Me.groupModuleGraphicDisplay.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip.SuspendLayout()
        CType(Me.PictureIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem1, Me.MenuItem2, Me.MenuItem8, Me.MenuItem12, Me.MenuItem16, Me.MenuItem17})
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 0
        Me.MenuItem1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuNew, Me.mnuOpen, Me.MenuItem4, Me.mnuSave, Me.mnuSaveAs, Me.MenuItem6, Me.MenuItem5, Me.mnuExport, Me.MenuItem7, Me.mnuPrint, Me.MenuItem3, Me.mnuExit})
        Me.MenuItem1.Text = "File"
        '
        'mnuNew
        '
        Me.mnuNew.Index = 0
        Me.mnuNew.Text = "New"
        '
        'mnuOpen
        '
        Me.mnuOpen.Index = 1
        Me.mnuOpen.Text = "Open "
        '
        'MenuItem4
        '
        Me.MenuItem4.Index = 2
        Me.MenuItem4.Text = "-"
        '
        'mnuSave
        '
        Me.mnuSave.Index = 3
        Me.mnuSave.Text = "Save "
        '
        'mnuSaveAs
        '
        Me.mnuSaveAs.Index = 4
        Me.mnuSaveAs.Text = "Save As "
        '
        'MenuItem6
        '
        Me.MenuItem6.Index = 5
        Me.MenuItem6.Text = "-"
        '
        'MenuItem5
        '
        Me.MenuItem5.Index = 6
        Me.MenuItem5.Text = "Import Module Data ..."
        '
        'mnuExport
        '
        Me.mnuExport.Index = 7
        Me.mnuExport.Text = "Export"
        '
        'MenuItem7
        '
        Me.MenuItem7.Index = 8
        Me.MenuItem7.Text = "-"
        '
        'mnuPrint
        '
        Me.mnuPrint.Index = 9
        Me.mnuPrint.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuPrintMod, Me.mnuPrntOutput})
        Me.mnuPrint.Text = "Print"
        '
        'mnuPrintMod
        '
        Me.mnuPrintMod.Index = 0
        Me.mnuPrintMod.Text = "Print Module Properties"
        '
        'mnuPrntOutput
        '
        Me.mnuPrntOutput.Index = 1
        Me.mnuPrntOutput.Text = "Print Output Data"
        '
        'MenuItem3
        '
        Me.MenuItem3.Index = 10
        Me.MenuItem3.Text = "-"
        '
        'mnuExit
        '
        Me.mnuExit.Index = 11
        Me.mnuExit.Text = "Exit"
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 1
        Me.MenuItem2.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuResetDefaultSize, Me.mnuGenerateAspectRatio, Me.MenuItemAnchor, Me.MenuItemPD, Me.MenuItemPad})
        Me.MenuItem2.Text = "Attributes"
        '
        'mnuResetDefaultSize
        '
        Me.mnuResetDefaultSize.Index = 0
        Me.mnuResetDefaultSize.Text = "Module Preferences"
        '
        'mnuGenerateAspectRatio
        '
        Me.mnuGenerateAspectRatio.Index = 1
        Me.mnuGenerateAspectRatio.Text = "Generate Aspect Ratios"
        '
        'MenuItemAnchor
        '
        Me.MenuItemAnchor.Index = 2
        Me.MenuItemAnchor.Text = "Anchor"
        '
        'MenuItemPD
        '
        Me.MenuItemPD.Index = 3
        Me.MenuItemPD.Text = "PD Points"
        '
        'MenuItemPad
        '
        Me.MenuItemPad.Index = 4
        Me.MenuItemPad.Text = "Pad"
        '
        'MenuItem8
        '
        Me.MenuItem8.Index = 2
        Me.MenuItem8.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuBoundaryConstr, Me.MenuItem11, Me.MenuItem9})
        Me.MenuItem8.Text = "Constraints"
        '
        'MenuBoundaryConstr
        '
        Me.MenuBoundaryConstr.Index = 0
        Me.MenuBoundaryConstr.Text = "Boundary Constarints "
        '
        'MenuItem11
        '
        Me.MenuItem11.Index = 1
        Me.MenuItem11.Text = "Enclosure Aspect Ratio"
        '
        'MenuItem9
        '
        Me.MenuItem9.Index = 2
        Me.MenuItem9.Text = "Distance Bounds"
        '
        'MenuItem12
        '
        Me.MenuItem12.Index = 3
        Me.MenuItem12.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuOptimize, Me.mnuAnalyze})
        Me.MenuItem12.Text = "Optimization"
        '
        'mnuOptimize
        '
        Me.mnuOptimize.Index = 0
        Me.mnuOptimize.Text = "Optimize"
        '
        'mnuAnalyze
        '
        Me.mnuAnalyze.Index = 1
        Me.mnuAnalyze.Text = "Analyze Optimized Parameters"
        '
        'MenuItem16
        '
        Me.MenuItem16.Index = 4
        Me.MenuItem16.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuL3, Me.mnuL4B, Me.mnuL8, Me.mnuL8FX, Me.mnuL11KEA91, Me.mnuL12PD, Me.mnuL20, Me.mnuL28, Me.mnuL50, Me.mnuL75, Me.mnuL100, Me.mnuL125A, Me.mnuL125B})
        Me.MenuItem16.Text = "Benchmarks"
        '
        'mnuL3
        '
        Me.mnuL3.Index = 0
        Me.mnuL3.Text = "RALBEVO Benchmark L3"
        '
        'mnuL4B
        '
        Me.mnuL4B.Index = 1
        Me.mnuL4B.Text = "RALBEVO Benchmark L4B"
        '
        'mnuL8
        '
        Me.mnuL8.Index = 2
        Me.mnuL8.Text = "RALBEVO Benchmark L8"
        '
        'mnuL8FX
        '
        Me.mnuL8FX.Index = 3
        Me.mnuL8FX.Text = "RALBEVO Benchmark L8FX"
        '
        'mnuL11KEA91
        '
        Me.mnuL11KEA91.Index = 4
        Me.mnuL11KEA91.Text = "RALBEVO Benchmark L011-KEA91-11"
        '
        'mnuL12PD
        '
        Me.mnuL12PD.Index = 5
        Me.mnuL12PD.Text = "RALBEVO Benchmark L12PD"
        '
        'mnuL20
        '
        Me.mnuL20.Index = 6
        Me.mnuL20.Text = "RALBEVO Benchmark L20"
        '
        'mnuL28
        '
        Me.mnuL28.Index = 7
        Me.mnuL28.Text = "RALBEVO Benchmark L28"
        '
        'mnuL50
        '
        Me.mnuL50.Index = 8
        Me.mnuL50.Text = "RALBEVO Benchmark L50"
        '
        'mnuL75
        '
        Me.mnuL75.Index = 9
        Me.mnuL75.Text = "RALBEVO Benchmark L75"
        '
        'mnuL100
        '
        Me.mnuL100.Index = 10
        Me.mnuL100.Text = "RALBEVO Benchmark L100"
        '
        'mnuL125A
        '
        Me.mnuL125A.Index = 11
        Me.mnuL125A.Text = "RALBEVO Benchmark L125A"
        '
        'mnuL125B
        '
        Me.mnuL125B.Index = 12
        Me.mnuL125B.Text = "RALBEVO Benchmark L125B"
        '
        'MenuItem17
        '
        Me.MenuItem17.Index = 5
        Me.MenuItem17.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem18, Me.MenuItem19, Me.MenuItem20, Me.mnuIdentify})
        Me.MenuItem17.Text = "Help"
        '
        'MenuItem18
        '
        Me.MenuItem18.Index = 0
        Me.MenuItem18.Text = "About VIP-RALBEVO"
        '
        'MenuItem19
        '
        Me.MenuItem19.Index = 1
        Me.MenuItem19.Text = "License Information"
        '
        'MenuItem20
        '
        Me.MenuItem20.Index = 2
        Me.MenuItem20.Text = "Authorize"
        '
        'mnuIdentify
        '
        Me.mnuIdentify.Index = 3
        Me.mnuIdentify.Text = "Generate PC Profile"
        '
        'ButtonCreate
        '
        Me.ButtonCreate.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonCreate.FlatAppearance.MouseOverBackColor = System.Drawing.Color.PapayaWhip
        Me.ButtonCreate.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonCreate.Location = New System.Drawing.Point(227, 234)
        Me.ButtonCreate.Name = "ButtonCreate"
        Me.ButtonCreate.Size = New System.Drawing.Size(104, 20)
        Me.ButtonCreate.TabIndex = 56
        Me.ButtonCreate.Text = "Create Module"
        Me.toolTipMain.SetToolTip(Me.ButtonCreate, "Create a new Module.")
        Me.ButtonCreate.UseVisualStyleBackColor = True
        '
        'ButtonResetDefaultSize
        '
        Me.ButtonResetDefaultSize.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonResetDefaultSize.Location = New System.Drawing.Point(114, 234)
        Me.ButtonResetDefaultSize.Name = "ButtonResetDefaultSize"
        Me.ButtonResetDefaultSize.Size = New System.Drawing.Size(104, 20)
        Me.ButtonResetDefaultSize.TabIndex = 55
        Me.ButtonResetDefaultSize.Text = " Preferences"
        Me.toolTipMain.SetToolTip(Me.ButtonResetDefaultSize, "Reset Module Preferences")
        Me.ButtonResetDefaultSize.UseVisualStyleBackColor = True
        '
        'groupOptimizationDetails
        '
        Me.groupOptimizationDetails.Controls.Add(Me.Label5)
        Me.groupOptimizationDetails.Controls.Add(Me.textOptimizedGridSize)
        Me.groupOptimizationDetails.Controls.Add(Me.buttonClose)
        Me.groupOptimizationDetails.Controls.Add(Me.textEnclosingAR)
        Me.groupOptimizationDetails.Controls.Add(Me.textEnclosingWidth)
        Me.groupOptimizationDetails.Controls.Add(Me.textEnclosingLength)
        Me.groupOptimizationDetails.Controls.Add(Me.textEnclosingArea)
        Me.groupOptimizationDetails.Controls.Add(Me.textOptimizedCost)
        Me.groupOptimizationDetails.Controls.Add(Me.labelEnclosingAR)
        Me.groupOptimizationDetails.Controls.Add(Me.labelEnclosingWidth)
        Me.groupOptimizationDetails.Controls.Add(Me.labelEnclosingLength)
        Me.groupOptimizationDetails.Controls.Add(Me.labelEnclosingArea)
        Me.groupOptimizationDetails.Controls.Add(Me.labelOptimizedCost)
        Me.groupOptimizationDetails.Location = New System.Drawing.Point(12, 25)
        Me.groupOptimizationDetails.Name = "groupOptimizationDetails"
        Me.groupOptimizationDetails.Size = New System.Drawing.Size(375, 258)
        Me.groupOptimizationDetails.TabIndex = 51
        Me.groupOptimizationDetails.TabStop = False
        Me.groupOptimizationDetails.Text = "Optimal Display Layout"
        Me.groupOptimizationDetails.Visible = False
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(6, 192)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(209, 19)
        Me.Label5.TabIndex = 13
        Me.Label5.Text = "Grid spacing for optimal layout display:"
        '
        'textOptimizedGridSize
        '
        Me.textOptimizedGridSize.Location = New System.Drawing.Point(221, 192)
        Me.textOptimizedGridSize.Name = "textOptimizedGridSize"
        Me.textOptimizedGridSize.Size = New System.Drawing.Size(104, 20)
        Me.textOptimizedGridSize.TabIndex = 12
        Me.textOptimizedGridSize.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'buttonClose
        '
        Me.buttonClose.Location = New System.Drawing.Point(218, 223)
        Me.buttonClose.Name = "buttonClose"
        Me.buttonClose.Size = New System.Drawing.Size(104, 20)
        Me.buttonClose.TabIndex = 10
        Me.buttonClose.Text = "Close"
        Me.buttonClose.UseVisualStyleBackColor = True
        '
        'textEnclosingAR
        '
        Me.textEnclosingAR.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.textEnclosingAR.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.textEnclosingAR.Location = New System.Drawing.Point(221, 158)
        Me.textEnclosingAR.Name = "textEnclosingAR"
        Me.textEnclosingAR.Size = New System.Drawing.Size(104, 19)
        Me.textEnclosingAR.TabIndex = 9
        Me.textEnclosingAR.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'textEnclosingWidth
        '
        Me.textEnclosingWidth.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.textEnclosingWidth.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.textEnclosingWidth.Location = New System.Drawing.Point(221, 124)
        Me.textEnclosingWidth.Name = "textEnclosingWidth"
        Me.textEnclosingWidth.Size = New System.Drawing.Size(104, 19)
        Me.textEnclosingWidth.TabIndex = 8
        Me.textEnclosingWidth.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'textEnclosingLength
        '
        Me.textEnclosingLength.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.textEnclosingLength.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.textEnclosingLength.Location = New System.Drawing.Point(221, 90)
        Me.textEnclosingLength.Name = "textEnclosingLength"
        Me.textEnclosingLength.Size = New System.Drawing.Size(104, 19)
        Me.textEnclosingLength.TabIndex = 7
        Me.textEnclosingLength.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'textEnclosingArea
        '
        Me.textEnclosingArea.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.textEnclosingArea.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.textEnclosingArea.Location = New System.Drawing.Point(221, 56)
        Me.textEnclosingArea.Name = "textEnclosingArea"
        Me.textEnclosingArea.Size = New System.Drawing.Size(104, 19)
        Me.textEnclosingArea.TabIndex = 6
        Me.textEnclosingArea.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'textOptimizedCost
        '
        Me.textOptimizedCost.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.textOptimizedCost.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.textOptimizedCost.Location = New System.Drawing.Point(221, 22)
        Me.textOptimizedCost.Name = "textOptimizedCost"
        Me.textOptimizedCost.Size = New System.Drawing.Size(104, 19)
        Me.textOptimizedCost.TabIndex = 5
        Me.textOptimizedCost.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'labelEnclosingAR
        '
        Me.labelEnclosingAR.Location = New System.Drawing.Point(6, 158)
        Me.labelEnclosingAR.Name = "labelEnclosingAR"
        Me.labelEnclosingAR.Size = New System.Drawing.Size(209, 19)
        Me.labelEnclosingAR.TabIndex = 4
        Me.labelEnclosingAR.Text = "Aspect Ratio of enclosing rectangle"
        '
        'labelEnclosingWidth
        '
        Me.labelEnclosingWidth.Location = New System.Drawing.Point(6, 124)
        Me.labelEnclosingWidth.Name = "labelEnclosingWidth"
        Me.labelEnclosingWidth.Size = New System.Drawing.Size(209, 19)
        Me.labelEnclosingWidth.TabIndex = 3
        Me.labelEnclosingWidth.Text = "Width (along Y) of enclosing rectangle "
        '
        'labelEnclosingLength
        '
        Me.labelEnclosingLength.Location = New System.Drawing.Point(6, 90)
        Me.labelEnclosingLength.Name = "labelEnclosingLength"
        Me.labelEnclosingLength.Size = New System.Drawing.Size(209, 19)
        Me.labelEnclosingLength.TabIndex = 2
        Me.labelEnclosingLength.Text = "Length (along X) of enclosing rectangle "
        '
        'labelEnclosingArea
        '
        Me.labelEnclosingArea.Location = New System.Drawing.Point(6, 56)
        Me.labelEnclosingArea.Name = "labelEnclosingArea"
        Me.labelEnclosingArea.Size = New System.Drawing.Size(209, 19)
        Me.labelEnclosingArea.TabIndex = 1
        Me.labelEnclosingArea.Text = "Area of enclosing rectangle"
        '
        'labelOptimizedCost
        '
        Me.labelOptimizedCost.Location = New System.Drawing.Point(6, 22)
        Me.labelOptimizedCost.Name = "labelOptimizedCost"
        Me.labelOptimizedCost.Size = New System.Drawing.Size(209, 19)
        Me.labelOptimizedCost.TabIndex = 0
        Me.labelOptimizedCost.Text = "Cost of Optimized Layout"
        '
        'FinishButton
        '
        Me.FinishButton.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.FinishButton.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FinishButton.Location = New System.Drawing.Point(30, 56)
        Me.FinishButton.Name = "FinishButton"
        Me.FinishButton.Size = New System.Drawing.Size(104, 20)
        Me.FinishButton.TabIndex = 43
        Me.FinishButton.Text = "Optimize"
        Me.FinishButton.UseVisualStyleBackColor = True
        '
        'groupCostFunc
        '
        Me.groupCostFunc.Controls.Add(Me.TextWeight)
        Me.groupCostFunc.Controls.Add(Me.Label3)
        Me.groupCostFunc.Controls.Add(Me.Label2)
        Me.groupCostFunc.Controls.Add(Me.OptionCost1)
        Me.groupCostFunc.Controls.Add(Me.OptionCost0)
        Me.groupCostFunc.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.groupCostFunc.Location = New System.Drawing.Point(838, 25)
        Me.groupCostFunc.Name = "groupCostFunc"
        Me.groupCostFunc.Size = New System.Drawing.Size(165, 125)
        Me.groupCostFunc.TabIndex = 14
        Me.groupCostFunc.TabStop = False
        Me.groupCostFunc.Text = "Cost Function"
        '
        'TextWeight
        '
        Me.TextWeight.BackColor = System.Drawing.Color.White
        Me.TextWeight.Enabled = False
        Me.TextWeight.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextWeight.Location = New System.Drawing.Point(118, 94)
        Me.TextWeight.Name = "TextWeight"
        Me.TextWeight.Size = New System.Drawing.Size(39, 20)
        Me.TextWeight.TabIndex = 4
        Me.TextWeight.Text = "0.0"
        Me.TextWeight.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(30, 97)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(92, 13)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Weight on area ="
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(56, 34)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(103, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "(No weight on area)"
        '
        'OptionCost1
        '
        Me.OptionCost1.AutoSize = True
        Me.OptionCost1.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptionCost1.Location = New System.Drawing.Point(6, 77)
        Me.OptionCost1.Name = "OptionCost1"
        Me.OptionCost1.Size = New System.Drawing.Size(79, 17)
        Me.OptionCost1.TabIndex = 1
        Me.OptionCost1.Text = "Composite:"
        Me.OptionCost1.UseVisualStyleBackColor = True
        '
        'OptionCost0
        '
        Me.OptionCost0.AutoSize = True
        Me.OptionCost0.Checked = True
        Me.OptionCost0.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptionCost0.Location = New System.Drawing.Point(6, 32)
        Me.OptionCost0.Name = "OptionCost0"
        Me.OptionCost0.Size = New System.Drawing.Size(55, 17)
        Me.OptionCost0.TabIndex = 0
        Me.OptionCost0.TabStop = True
        Me.OptionCost0.Text = "Simple"
        Me.OptionCost0.UseVisualStyleBackColor = True
        '
        'groupDistNorm
        '
        Me.groupDistNorm.Controls.Add(Me.OptionNorm2)
        Me.groupDistNorm.Controls.Add(Me.OptionNorm1)
        Me.groupDistNorm.Controls.Add(Me.OptionNorm0)
        Me.groupDistNorm.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.groupDistNorm.Location = New System.Drawing.Point(838, 156)
        Me.groupDistNorm.Name = "groupDistNorm"
        Me.groupDistNorm.Size = New System.Drawing.Size(165, 128)
        Me.groupDistNorm.TabIndex = 16
        Me.groupDistNorm.TabStop = False
        Me.groupDistNorm.Text = "Distance Norm"
        '
        'OptionNorm2
        '
        Me.OptionNorm2.AutoSize = True
        Me.OptionNorm2.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptionNorm2.Location = New System.Drawing.Point(6, 92)
        Me.OptionNorm2.Name = "OptionNorm2"
        Me.OptionNorm2.Size = New System.Drawing.Size(113, 17)
        Me.OptionNorm2.TabIndex = 2
        Me.OptionNorm2.TabStop = True
        Me.OptionNorm2.Text = "Squared Euclidean"
        Me.OptionNorm2.UseVisualStyleBackColor = True
        '
        'OptionNorm1
        '
        Me.OptionNorm1.AutoSize = True
        Me.OptionNorm1.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptionNorm1.Location = New System.Drawing.Point(6, 56)
        Me.OptionNorm1.Name = "OptionNorm1"
        Me.OptionNorm1.Size = New System.Drawing.Size(70, 17)
        Me.OptionNorm1.TabIndex = 1
        Me.OptionNorm1.TabStop = True
        Me.OptionNorm1.Text = "Euclidean"
        Me.OptionNorm1.UseVisualStyleBackColor = True
        '
        'OptionNorm0
        '
        Me.OptionNorm0.AutoSize = True
        Me.OptionNorm0.Checked = True
        Me.OptionNorm0.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptionNorm0.Location = New System.Drawing.Point(6, 21)
        Me.OptionNorm0.Name = "OptionNorm0"
        Me.OptionNorm0.Size = New System.Drawing.Size(75, 17)
        Me.OptionNorm0.TabIndex = 0
        Me.OptionNorm0.TabStop = True
        Me.OptionNorm0.Text = "Rectilinear"
        Me.OptionNorm0.UseVisualStyleBackColor = True
        '
        'TextTitle
        '
        Me.TextTitle.BackColor = System.Drawing.Color.Ivory
        Me.TextTitle.ForeColor = System.Drawing.SystemColors.InactiveCaption
        Me.TextTitle.Location = New System.Drawing.Point(638, 1)
        Me.TextTitle.Name = "TextTitle"
        Me.TextTitle.Size = New System.Drawing.Size(365, 20)
        Me.TextTitle.TabIndex = 17
        Me.TextTitle.Text = "Type in a title to identify the project."
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.DarkSlateBlue
        Me.Label4.Location = New System.Drawing.Point(539, 1)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(102, 22)
        Me.Label4.TabIndex = 18
        Me.Label4.Text = "Project Title >"
        '
        'Timer1
        '
        Me.Timer1.Interval = 500
        '
        'buttonOptimalDisplay
        '
        Me.buttonOptimalDisplay.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.buttonOptimalDisplay.Location = New System.Drawing.Point(30, 91)
        Me.buttonOptimalDisplay.Name = "buttonOptimalDisplay"
        Me.buttonOptimalDisplay.Size = New System.Drawing.Size(104, 20)
        Me.buttonOptimalDisplay.TabIndex = 44
        Me.buttonOptimalDisplay.Text = "Analyze"
        Me.buttonOptimalDisplay.UseVisualStyleBackColor = True
        '
        'groupOptConst
        '
        Me.groupOptConst.Controls.Add(Me.Button2)
        Me.groupOptConst.Controls.Add(Me.buttonConstraints)
        Me.groupOptConst.Controls.Add(Me.buttonBoundary)
        Me.groupOptConst.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.groupOptConst.Location = New System.Drawing.Point(838, 290)
        Me.groupOptConst.Name = "groupOptConst"
        Me.groupOptConst.Size = New System.Drawing.Size(165, 111)
        Me.groupOptConst.TabIndex = 35
        Me.groupOptConst.TabStop = False
        Me.groupOptConst.Text = "Optimization Constraints"
        '
        'Button2
        '
        Me.Button2.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Location = New System.Drawing.Point(30, 79)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(104, 20)
        Me.Button2.TabIndex = 43
        Me.Button2.Text = "Distances"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'buttonConstraints
        '
        Me.buttonConstraints.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.buttonConstraints.Location = New System.Drawing.Point(30, 49)
        Me.buttonConstraints.Name = "buttonConstraints"
        Me.buttonConstraints.Size = New System.Drawing.Size(104, 20)
        Me.buttonConstraints.TabIndex = 42
        Me.buttonConstraints.Text = "Enclosure"
        Me.buttonConstraints.UseVisualStyleBackColor = True
        '
        'buttonBoundary
        '
        Me.buttonBoundary.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.buttonBoundary.Location = New System.Drawing.Point(30, 19)
        Me.buttonBoundary.Name = "buttonBoundary"
        Me.buttonBoundary.Size = New System.Drawing.Size(104, 20)
        Me.buttonBoundary.TabIndex = 41
        Me.buttonBoundary.Text = "Boundary Shape"
        Me.buttonBoundary.UseVisualStyleBackColor = True
        '
        'groupOptCtrl
        '
        Me.groupOptCtrl.Controls.Add(Me.ComboBoxSeed)
        Me.groupOptCtrl.Controls.Add(Me.LabelSeed)
        Me.groupOptCtrl.Controls.Add(Me.buttonOptimalDisplay)
        Me.groupOptCtrl.Controls.Add(Me.FinishButton)
        Me.groupOptCtrl.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.groupOptCtrl.Location = New System.Drawing.Point(838, 418)
        Me.groupOptCtrl.Name = "groupOptCtrl"
        Me.groupOptCtrl.Size = New System.Drawing.Size(165, 115)
        Me.groupOptCtrl.TabIndex = 39
        Me.groupOptCtrl.TabStop = False
        Me.groupOptCtrl.Text = "Optimization Control"
        '
        'ComboBoxSeed
        '
        Me.ComboBoxSeed.FormattingEnabled = True
        Me.ComboBoxSeed.Location = New System.Drawing.Point(59, 20)
        Me.ComboBoxSeed.Name = "ComboBoxSeed"
        Me.ComboBoxSeed.Size = New System.Drawing.Size(75, 21)
        Me.ComboBoxSeed.TabIndex = 47
        '
        'LabelSeed
        '
        Me.LabelSeed.AutoSize = True
        Me.LabelSeed.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelSeed.Location = New System.Drawing.Point(25, 23)
        Me.LabelSeed.Name = "LabelSeed"
        Me.LabelSeed.Size = New System.Drawing.Size(35, 13)
        Me.LabelSeed.TabIndex = 46
        Me.LabelSeed.Text = "Seed:"
        '
        'labelAds
        '
        Me.labelAds.BackColor = System.Drawing.Color.LemonChiffon
        Me.labelAds.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.labelAds.Font = New System.Drawing.Font("Tahoma", 7.5!, System.Drawing.FontStyle.Bold)
        Me.labelAds.ForeColor = System.Drawing.Color.MediumBlue
        Me.labelAds.Location = New System.Drawing.Point(12, 650)
        Me.labelAds.Name = "labelAds"
        Me.labelAds.Size = New System.Drawing.Size(815, 19)
        Me.labelAds.TabIndex = 40
        Me.labelAds.Text = "RALBEVO Guarantee: If any other software generates lower cost solutions for recognized and published benchmarks, we guarantee you a full refund!"
        Me.labelAds.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBanner
        '
        Me.GroupBanner.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.GroupBanner.Controls.Add(Me.pictureBanner)
        Me.GroupBanner.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.GroupBanner.Location = New System.Drawing.Point(10, 520)
        Me.GroupBanner.Name = "GroupBanner"
        Me.GroupBanner.Size = New System.Drawing.Size(815, 121)
        Me.GroupBanner.TabIndex = 41
        Me.GroupBanner.TabStop = False
        '
        'pictureBanner
        '
        Me.pictureBanner.BackColor = System.Drawing.Color.White
        Me.pictureBanner.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.pictureBanner.Image = My.Resources.Resources.Main_banner_final_Arial_Non_Italic_2
        Me.pictureBanner.Location = New System.Drawing.Point(5, 7)
        Me.pictureBanner.Name = "pictureBanner"
        Me.pictureBanner.Size = New System.Drawing.Size(805, 110)
        Me.pictureBanner.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.pictureBanner.TabIndex = 0
        Me.pictureBanner.TabStop = False
        '
        'Timer2
        '
        Me.Timer2.Interval = 50
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToResizeRows = False
        Me.DataGridView1.BackgroundColor = System.Drawing.Color.Ivory
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Location = New System.Drawing.Point(115, 16)
        Me.DataGridView1.MultiSelect = False
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.RowHeadersVisible = False
        Me.DataGridView1.RowHeadersWidth = 25
        Me.DataGridView1.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DataGridView1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DataGridView1.Size = New System.Drawing.Size(690, 175)
        Me.DataGridView1.TabIndex = 25
        Me.toolTipMain.SetToolTip(Me.DataGridView1, "Selected module row is highlighted.")
        '
        'textGridsize
        '
        Me.textGridsize.Location = New System.Drawing.Point(15, 205)
        Me.textGridsize.Name = "textGridsize"
        Me.textGridsize.Size = New System.Drawing.Size(76, 20)
        Me.textGridsize.TabIndex = 70
        Me.textGridsize.Text = "1"
        Me.textGridsize.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.toolTipMain.SetToolTip(Me.textGridsize, "Type in the display grid/snap size; does not affect Optimization. ")
        '
        'buttonDelete
        '
        Me.buttonDelete.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.buttonDelete.Location = New System.Drawing.Point(340, 234)
        Me.buttonDelete.Name = "buttonDelete"
        Me.buttonDelete.Size = New System.Drawing.Size(104, 20)
        Me.buttonDelete.TabIndex = 36
        Me.buttonDelete.Text = "Delete Module 1"
        Me.toolTipMain.SetToolTip(Me.buttonDelete, "Delete the module on display")
        Me.buttonDelete.UseVisualStyleBackColor = True
        '
        'buttonMore
        '
        Me.buttonMore.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.buttonMore.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.buttonMore.Location = New System.Drawing.Point(588, 234)
        Me.buttonMore.Name = "buttonMore"
        Me.buttonMore.Size = New System.Drawing.Size(104, 20)
        Me.buttonMore.TabIndex = 40
        Me.buttonMore.Text = "Show Full Matrix"
        Me.toolTipMain.SetToolTip(Me.buttonMore, "Display full flow/cost matrices for editing.")
        Me.buttonMore.UseVisualStyleBackColor = True
        '
        'buttonModPad
        '
        Me.buttonModPad.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.buttonModPad.Location = New System.Drawing.Point(4, 130)
        Me.buttonModPad.Name = "buttonModPad"
        Me.buttonModPad.Size = New System.Drawing.Size(104, 20)
        Me.buttonModPad.TabIndex = 39
        Me.buttonModPad.Text = "Pad"
        Me.toolTipMain.SetToolTip(Me.buttonModPad, "Pad the module with empty space around")
        Me.buttonModPad.UseVisualStyleBackColor = True
        '
        'buttonPlacement
        '
        Me.buttonPlacement.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.buttonPlacement.Location = New System.Drawing.Point(4, 70)
        Me.buttonPlacement.Name = "buttonPlacement"
        Me.buttonPlacement.Size = New System.Drawing.Size(104, 20)
        Me.buttonPlacement.TabIndex = 38
        Me.buttonPlacement.Text = "Anchor"
        Me.toolTipMain.SetToolTip(Me.buttonPlacement, "Anchor to place the module at any desired location.")
        Me.buttonPlacement.UseVisualStyleBackColor = True
        '
        'buttonPDPoints
        '
        Me.buttonPDPoints.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.buttonPDPoints.Location = New System.Drawing.Point(4, 100)
        Me.buttonPDPoints.Name = "buttonPDPoints"
        Me.buttonPDPoints.Size = New System.Drawing.Size(104, 20)
        Me.buttonPDPoints.TabIndex = 37
        Me.buttonPDPoints.Text = "PD Points"
        Me.toolTipMain.SetToolTip(Me.buttonPDPoints, "Specify pick-up an drop-off points")
        Me.buttonPDPoints.UseVisualStyleBackColor = True
        '
        'DataGridView2
        '
        Me.DataGridView2.AllowUserToAddRows = False
        Me.DataGridView2.AllowUserToDeleteRows = False
        Me.DataGridView2.AllowUserToResizeColumns = False
        Me.DataGridView2.AllowUserToResizeRows = False
        Me.DataGridView2.BackgroundColor = System.Drawing.Color.Ivory
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView2.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridView2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView2.DefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridView2.Location = New System.Drawing.Point(475, 15)
        Me.DataGridView2.MultiSelect = False
        Me.DataGridView2.Name = "DataGridView2"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Info
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView2.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.DataGridView2.RowHeadersVisible = False
        Me.DataGridView2.RowHeadersWidth = 25
        Me.DataGridView2.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DataGridView2.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DataGridView2.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DataGridView2.Size = New System.Drawing.Size(332, 190)
        Me.DataGridView2.TabIndex = 73
        Me.toolTipMain.SetToolTip(Me.DataGridView2, "Selected module row is highlighted.")
        '
        'ButtonExpandDataGrid
        '
        Me.ButtonExpandDataGrid.Location = New System.Drawing.Point(4, 168)
        Me.ButtonExpandDataGrid.Name = "ButtonExpandDataGrid"
        Me.ButtonExpandDataGrid.Size = New System.Drawing.Size(104, 20)
        Me.ButtonExpandDataGrid.TabIndex = 60
        Me.ButtonExpandDataGrid.Text = "Expand Table"
        Me.toolTipMain.SetToolTip(Me.ButtonExpandDataGrid, "Click to see more data in the Table")
        Me.ButtonExpandDataGrid.UseVisualStyleBackColor = True
        '
        'LabelGridSize
        '
        Me.LabelGridSize.AutoSize = True
        Me.LabelGridSize.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelGridSize.Location = New System.Drawing.Point(15, 225)
        Me.LabelGridSize.Name = "LabelGridSize"
        Me.LabelGridSize.Size = New System.Drawing.Size(76, 13)
        Me.LabelGridSize.TabIndex = 71
        Me.LabelGridSize.Text = "Grid/Snap Size"
        Me.toolTipMain.SetToolTip(Me.LabelGridSize, "Display grid size ; does not affect Optimization.")
        '
        'Button3
        '
        Me.Button3.Image = CType(resources.GetObject("Button3.Image"), System.Drawing.Image)
        Me.Button3.Location = New System.Drawing.Point(28, 161)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(46, 28)
        Me.Button3.TabIndex = 77
        Me.toolTipMain.SetToolTip(Me.Button3, "Click to zoom out")
        Me.Button3.UseVisualStyleBackColor = True
        '
        'ButtonModuleZoomOut
        '
        Me.ButtonModuleZoomOut.Image = CType(resources.GetObject("ButtonModuleZoomOut.Image"), System.Drawing.Image)
        Me.ButtonModuleZoomOut.Location = New System.Drawing.Point(28, 131)
        Me.ButtonModuleZoomOut.Name = "ButtonModuleZoomOut"
        Me.ButtonModuleZoomOut.Size = New System.Drawing.Size(46, 28)
        Me.ButtonModuleZoomOut.TabIndex = 75
        Me.toolTipMain.SetToolTip(Me.ButtonModuleZoomOut, "Click to zoom In")
        Me.ButtonModuleZoomOut.UseVisualStyleBackColor = True
        '
        'buttonZoomAll
        '
        Me.buttonZoomAll.Image = CType(resources.GetObject("buttonZoomAll.Image"), System.Drawing.Image)
        Me.buttonZoomAll.Location = New System.Drawing.Point(28, 91)
        Me.buttonZoomAll.Name = "buttonZoomAll"
        Me.buttonZoomAll.Size = New System.Drawing.Size(46, 28)
        Me.buttonZoomAll.TabIndex = 69
        Me.toolTipMain.SetToolTip(Me.buttonZoomAll, "Click to zoom All")
        Me.buttonZoomAll.UseVisualStyleBackColor = True
        '
        'buttonPrev
        '
        Me.buttonPrev.Image = CType(resources.GetObject("buttonPrev.Image"), System.Drawing.Image)
        Me.buttonPrev.Location = New System.Drawing.Point(28, 51)
        Me.buttonPrev.Name = "buttonPrev"
        Me.buttonPrev.Size = New System.Drawing.Size(46, 28)
        Me.buttonPrev.TabIndex = 68
        Me.toolTipMain.SetToolTip(Me.buttonPrev, "Click to display previous module")
        Me.buttonPrev.UseVisualStyleBackColor = True
        '
        'buttonNext
        '
        Me.buttonNext.Image = CType(resources.GetObject("buttonNext.Image"), System.Drawing.Image)
        Me.buttonNext.Location = New System.Drawing.Point(28, 17)
        Me.buttonNext.Name = "buttonNext"
        Me.buttonNext.Size = New System.Drawing.Size(46, 28)
        Me.buttonNext.TabIndex = 67
        Me.toolTipMain.SetToolTip(Me.buttonNext, "Click to display next module")
        Me.buttonNext.UseVisualStyleBackColor = True
        '
        'groupOptimizationLayout
        '
        Me.groupOptimizationLayout.Controls.Add(Me.Button1)
        Me.groupOptimizationLayout.Controls.Add(Me.labelOptimizedGrid)
        Me.groupOptimizationLayout.Controls.Add(Me.pictureOptimized)
        Me.groupOptimizationLayout.Location = New System.Drawing.Point(393, 25)
        Me.groupOptimizationLayout.Name = "groupOptimizationLayout"
        Me.groupOptimizationLayout.Size = New System.Drawing.Size(434, 258)
        Me.groupOptimizationLayout.TabIndex = 54
        Me.groupOptimizationLayout.TabStop = False
        Me.groupOptimizationLayout.Visible = False
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.IndianRed
        Me.Button1.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.White
        Me.Button1.Location = New System.Drawing.Point(395, 9)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(35, 19)
        Me.Button1.TabIndex = 3
        Me.Button1.Text = "X"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'labelOptimizedGrid
        '
        Me.labelOptimizedGrid.AutoSize = True
        Me.labelOptimizedGrid.Location = New System.Drawing.Point(392, 233)
        Me.labelOptimizedGrid.Name = "labelOptimizedGrid"
        Me.labelOptimizedGrid.Size = New System.Drawing.Size(23, 13)
        Me.labelOptimizedGrid.TabIndex = 2
        Me.labelOptimizedGrid.Text = "0,0"
        '
        'pictureOptimized
        '
        Me.pictureOptimized.BackColor = System.Drawing.Color.PaleTurquoise
        Me.pictureOptimized.Location = New System.Drawing.Point(6, 8)
        Me.pictureOptimized.Name = "pictureOptimized"
        Me.pictureOptimized.Size = New System.Drawing.Size(424, 248)
        Me.pictureOptimized.TabIndex = 0
        Me.pictureOptimized.TabStop = False
        '
        'GroupBoxModuleDataEditor
        '
        Me.GroupBoxModuleDataEditor.Controls.Add(Me.Panel1)
        Me.GroupBoxModuleDataEditor.Controls.Add(Me.DataGridView1)
        Me.GroupBoxModuleDataEditor.Controls.Add(Me.buttonModPad)
        Me.GroupBoxModuleDataEditor.Controls.Add(Me.buttonPlacement)
        Me.GroupBoxModuleDataEditor.Controls.Add(Me.ButtonExpandDataGrid)
        Me.GroupBoxModuleDataEditor.Controls.Add(Me.buttonPDPoints)
        Me.GroupBoxModuleDataEditor.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBoxModuleDataEditor.Location = New System.Drawing.Point(12, 290)
        Me.GroupBoxModuleDataEditor.Name = "GroupBoxModuleDataEditor"
        Me.GroupBoxModuleDataEditor.Size = New System.Drawing.Size(815, 195)
        Me.GroupBoxModuleDataEditor.TabIndex = 53
        Me.GroupBoxModuleDataEditor.TabStop = False
        Me.GroupBoxModuleDataEditor.Text = "Module Data "
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.RadioButtonOutputMode)
        Me.Panel1.Controls.Add(Me.RadioButtonInputMode)
        Me.Panel1.Location = New System.Drawing.Point(6, 14)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(101, 50)
        Me.Panel1.TabIndex = 63
        '
        'RadioButtonOutputMode
        '
        Me.RadioButtonOutputMode.AutoSize = True
        Me.RadioButtonOutputMode.Location = New System.Drawing.Point(4, 25)
        Me.RadioButtonOutputMode.Name = "RadioButtonOutputMode"
        Me.RadioButtonOutputMode.Size = New System.Drawing.Size(88, 17)
        Me.RadioButtonOutputMode.TabIndex = 64
        Me.RadioButtonOutputMode.Text = "Output Mode"
        Me.RadioButtonOutputMode.UseVisualStyleBackColor = True
        '
        'RadioButtonInputMode
        '
        Me.RadioButtonInputMode.AutoSize = True
        Me.RadioButtonInputMode.Checked = True
        Me.RadioButtonInputMode.Location = New System.Drawing.Point(4, 2)
        Me.RadioButtonInputMode.Name = "RadioButtonInputMode"
        Me.RadioButtonInputMode.Size = New System.Drawing.Size(89, 17)
        Me.RadioButtonInputMode.TabIndex = 63
        Me.RadioButtonInputMode.TabStop = True
        Me.RadioButtonInputMode.Text = "Input    Mode"
        Me.RadioButtonInputMode.UseVisualStyleBackColor = True
        '
        'GroupBoxStatusTipFileNameDate
        '
        Me.GroupBoxStatusTipFileNameDate.Controls.Add(Me.LabelToolTipDataGrid)
        Me.GroupBoxStatusTipFileNameDate.Controls.Add(Me.LabelProjectFileName)
        Me.GroupBoxStatusTipFileNameDate.Controls.Add(Me.LabelProjectFileDate)
        Me.GroupBoxStatusTipFileNameDate.Controls.Add(Me.LabelStatusBar)
        Me.GroupBoxStatusTipFileNameDate.Location = New System.Drawing.Point(10, 485)
        Me.GroupBoxStatusTipFileNameDate.Name = "GroupBoxStatusTipFileNameDate"
        Me.GroupBoxStatusTipFileNameDate.Size = New System.Drawing.Size(815, 48)
        Me.GroupBoxStatusTipFileNameDate.TabIndex = 57
        Me.GroupBoxStatusTipFileNameDate.TabStop = False
        '
        'LabelToolTipDataGrid
        '
        Me.LabelToolTipDataGrid.BackColor = System.Drawing.SystemColors.Info
        Me.LabelToolTipDataGrid.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelToolTipDataGrid.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelToolTipDataGrid.ForeColor = System.Drawing.Color.Blue
        Me.LabelToolTipDataGrid.Location = New System.Drawing.Point(5, 10)
        Me.LabelToolTipDataGrid.Name = "LabelToolTipDataGrid"
        Me.LabelToolTipDataGrid.Size = New System.Drawing.Size(805, 16)
        Me.LabelToolTipDataGrid.TabIndex = 61
        Me.LabelToolTipDataGrid.Text = "A temporary project space has been created. Create new modules in this project space, or start New Project, or Open a previously saved project."
        Me.LabelToolTipDataGrid.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelProjectFileName
        '
        Me.LabelProjectFileName.BackColor = System.Drawing.SystemColors.Info
        Me.LabelProjectFileName.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelProjectFileName.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelProjectFileName.Location = New System.Drawing.Point(197, 28)
        Me.LabelProjectFileName.Name = "LabelProjectFileName"
        Me.LabelProjectFileName.Size = New System.Drawing.Size(453, 16)
        Me.LabelProjectFileName.TabIndex = 59
        Me.LabelProjectFileName.Text = "LabelProjectFileName"
        Me.LabelProjectFileName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelProjectFileDate
        '
        Me.LabelProjectFileDate.BackColor = System.Drawing.SystemColors.Info
        Me.LabelProjectFileDate.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelProjectFileDate.Location = New System.Drawing.Point(653, 28)
        Me.LabelProjectFileDate.Name = "LabelProjectFileDate"
        Me.LabelProjectFileDate.Size = New System.Drawing.Size(156, 16)
        Me.LabelProjectFileDate.TabIndex = 57
        Me.LabelProjectFileDate.Text = "File Date:"
        '
        'LabelStatusBar
        '
        Me.LabelStatusBar.BackColor = System.Drawing.SystemColors.Info
        Me.LabelStatusBar.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelStatusBar.Location = New System.Drawing.Point(5, 28)
        Me.LabelStatusBar.Name = "LabelStatusBar"
        Me.LabelStatusBar.Size = New System.Drawing.Size(194, 16)
        Me.LabelStatusBar.TabIndex = 58
        Me.LabelStatusBar.Text = "Optimization not finished. Project not saved."
        '
        'groupModuleGraphicDisplay
        '
        Me.groupModuleGraphicDisplay.Controls.Add(Me.buttonDelete)
        Me.groupModuleGraphicDisplay.Controls.Add(Me.Button3)
        Me.groupModuleGraphicDisplay.Controls.Add(Me.ButtonResetDefaultSize)
        Me.groupModuleGraphicDisplay.Controls.Add(Me.ButtonCreate)
        Me.groupModuleGraphicDisplay.Controls.Add(Me.LabelToolTipDatgridview2)
        Me.groupModuleGraphicDisplay.Controls.Add(Me.DataGridView2)
        Me.groupModuleGraphicDisplay.Controls.Add(Me.ButtonModuleZoomOut)
        Me.groupModuleGraphicDisplay.Controls.Add(Me.LabelNoDataToDisplay)
        Me.groupModuleGraphicDisplay.Controls.Add(Me.LabelGridSize)
        Me.groupModuleGraphicDisplay.Controls.Add(Me.textGridsize)
        Me.groupModuleGraphicDisplay.Controls.Add(Me.buttonMore)
        Me.groupModuleGraphicDisplay.Controls.Add(Me.buttonZoomAll)
        Me.groupModuleGraphicDisplay.Controls.Add(Me.buttonPrev)
        Me.groupModuleGraphicDisplay.Controls.Add(Me.buttonNext)
        Me.groupModuleGraphicDisplay.Controls.Add(Me.LabelGrid)
        Me.groupModuleGraphicDisplay.Controls.Add(Me.labelToolTipPictureBox)
        Me.groupModuleGraphicDisplay.Controls.Add(Me.PictureBox1)
        Me.groupModuleGraphicDisplay.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.groupModuleGraphicDisplay.Location = New System.Drawing.Point(12, 25)
        Me.groupModuleGraphicDisplay.Name = "groupModuleGraphicDisplay"
        Me.groupModuleGraphicDisplay.Size = New System.Drawing.Size(815, 260)
        Me.groupModuleGraphicDisplay.TabIndex = 59
        Me.groupModuleGraphicDisplay.TabStop = False
        Me.groupModuleGraphicDisplay.Text = " "
        '
        'LabelToolTipDatgridview2
        '
        Me.LabelToolTipDatgridview2.BackColor = System.Drawing.SystemColors.Info
        Me.LabelToolTipDatgridview2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelToolTipDatgridview2.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelToolTipDatgridview2.ForeColor = System.Drawing.Color.Blue
        Me.LabelToolTipDatgridview2.Location = New System.Drawing.Point(474, 209)
        Me.LabelToolTipDatgridview2.Name = "LabelToolTipDatgridview2"
        Me.LabelToolTipDatgridview2.Size = New System.Drawing.Size(332, 16)
        Me.LabelToolTipDatgridview2.TabIndex = 76
        Me.LabelToolTipDatgridview2.Text = "Cost / Flow Matrix Input Table"
        Me.LabelToolTipDatgridview2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelNoDataToDisplay
        '
        Me.LabelNoDataToDisplay.BackColor = System.Drawing.SystemColors.Info
        Me.LabelNoDataToDisplay.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelNoDataToDisplay.Location = New System.Drawing.Point(500, 97)
        Me.LabelNoDataToDisplay.Name = "LabelNoDataToDisplay"
        Me.LabelNoDataToDisplay.Size = New System.Drawing.Size(162, 17)
        Me.LabelNoDataToDisplay.TabIndex = 74
        Me.LabelNoDataToDisplay.Text = "No data to display"
        Me.LabelNoDataToDisplay.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelGrid
        '
        Me.LabelGrid.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelGrid.AutoSize = True
        Me.LabelGrid.BackColor = System.Drawing.Color.LightCyan
        Me.LabelGrid.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelGrid.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LabelGrid.Location = New System.Drawing.Point(411, 19)
        Me.LabelGrid.Name = "LabelGrid"
        Me.LabelGrid.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelGrid.Size = New System.Drawing.Size(0, 13)
        Me.LabelGrid.TabIndex = 29
        Me.LabelGrid.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'labelToolTipPictureBox
        '
        Me.labelToolTipPictureBox.BackColor = System.Drawing.SystemColors.Info
        Me.labelToolTipPictureBox.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.labelToolTipPictureBox.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelToolTipPictureBox.ForeColor = System.Drawing.Color.Blue
        Me.labelToolTipPictureBox.Location = New System.Drawing.Point(114, 209)
        Me.labelToolTipPictureBox.Name = "labelToolTipPictureBox"
        Me.labelToolTipPictureBox.Size = New System.Drawing.Size(328, 16)
        Me.labelToolTipPictureBox.TabIndex = 28
        Me.labelToolTipPictureBox.Text = "No modules exist. Click ""Create Module"" button."
        Me.labelToolTipPictureBox.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.LightCyan
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBox1.Location = New System.Drawing.Point(115, 15)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(330, 190)
        Me.PictureBox1.TabIndex = 1
        Me.PictureBox1.TabStop = False
        '
        'ToolStrip
        '
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButtonNew, Me.ToolStripButtonOpen, Me.ToolStripButtonSave, Me.ToolStripSeparator6, Me.PrintToolStripButton, Me.ToolStripSeparator1, Me.ToolStripButtonReset, Me.ToolStripButtonGenerateAR, Me.ToolStripSeparator5, Me.ToolStripButtonPad, Me.ToolStripButtonAnchor, Me.ToolStripButtonPD, Me.ToolStripSeparator2, Me.ToolStripButtonBoundary, Me.ToolStripButtonDistance, Me.ToolStripButtonEnclosure, Me.ToolStripSeparator3, Me.ToolStripButtonRun, Me.ToolStripButtonAnalyze, Me.ToolStripSeparator4, Me.HelpToolStripButton, Me.ToolStripSeparator7, Me.ToolStripProgressBar1})
        Me.ToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.Size = New System.Drawing.Size(1007, 25)
        Me.ToolStrip.TabIndex = 61
        Me.ToolStrip.Text = "ToolStrip"
        '
        'ToolStripButtonNew
        '
        Me.ToolStripButtonNew.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButtonNew.Image = CType(resources.GetObject("ToolStripButtonNew.Image"), System.Drawing.Image)
        Me.ToolStripButtonNew.ImageTransparentColor = System.Drawing.Color.Black
        Me.ToolStripButtonNew.Name = "ToolStripButtonNew"
        Me.ToolStripButtonNew.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButtonNew.Text = "New"
        '
        'ToolStripButtonOpen
        '
        Me.ToolStripButtonOpen.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButtonOpen.Image = CType(resources.GetObject("ToolStripButtonOpen.Image"), System.Drawing.Image)
        Me.ToolStripButtonOpen.ImageTransparentColor = System.Drawing.Color.Black
        Me.ToolStripButtonOpen.Name = "ToolStripButtonOpen"
        Me.ToolStripButtonOpen.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButtonOpen.Text = "Open"
        '
        'ToolStripButtonSave
        '
        Me.ToolStripButtonSave.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButtonSave.Image = CType(resources.GetObject("ToolStripButtonSave.Image"), System.Drawing.Image)
        Me.ToolStripButtonSave.ImageTransparentColor = System.Drawing.Color.Black
        Me.ToolStripButtonSave.Name = "ToolStripButtonSave"
        Me.ToolStripButtonSave.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButtonSave.Text = "Save"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 25)
        '
        'PrintToolStripButton
        '
        Me.PrintToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.PrintToolStripButton.Image = CType(resources.GetObject("PrintToolStripButton.Image"), System.Drawing.Image)
        Me.PrintToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.PrintToolStripButton.Name = "PrintToolStripButton"
        Me.PrintToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.PrintToolStripButton.Text = "&Print"
        Me.PrintToolStripButton.ToolTipText = "Print Module Properties"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButtonReset
        '
        Me.ToolStripButtonReset.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButtonReset.Image = CType(resources.GetObject("ToolStripButtonReset.Image"), System.Drawing.Image)
        Me.ToolStripButtonReset.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonReset.Name = "ToolStripButtonReset"
        Me.ToolStripButtonReset.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButtonReset.Text = "Reset Defaults"
        Me.ToolStripButtonReset.ToolTipText = "Module Preferences"
        '
        'ToolStripButtonGenerateAR
        '
        Me.ToolStripButtonGenerateAR.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButtonGenerateAR.Image = CType(resources.GetObject("ToolStripButtonGenerateAR.Image"), System.Drawing.Image)
        Me.ToolStripButtonGenerateAR.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonGenerateAR.Name = "ToolStripButtonGenerateAR"
        Me.ToolStripButtonGenerateAR.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButtonGenerateAR.Text = "Generate Aspect Ratio"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButtonPad
        '
        Me.ToolStripButtonPad.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButtonPad.Image = CType(resources.GetObject("ToolStripButtonPad.Image"), System.Drawing.Image)
        Me.ToolStripButtonPad.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonPad.Name = "ToolStripButtonPad"
        Me.ToolStripButtonPad.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButtonPad.Text = "Pad"
        '
        'ToolStripButtonAnchor
        '
        Me.ToolStripButtonAnchor.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButtonAnchor.Image = My.Resources.Resources.anchor9
        Me.ToolStripButtonAnchor.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonAnchor.Name = "ToolStripButtonAnchor"
        Me.ToolStripButtonAnchor.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButtonAnchor.Text = "Anchor"
        '
        'ToolStripButtonPD
        '
        Me.ToolStripButtonPD.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButtonPD.Image = My.Resources.Resources.PD_small1
        Me.ToolStripButtonPD.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonPD.Name = "ToolStripButtonPD"
        Me.ToolStripButtonPD.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButtonPD.Text = "Specify PD"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButtonBoundary
        '
        Me.ToolStripButtonBoundary.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButtonBoundary.Image = CType(resources.GetObject("ToolStripButtonBoundary.Image"), System.Drawing.Image)
        Me.ToolStripButtonBoundary.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonBoundary.Name = "ToolStripButtonBoundary"
        Me.ToolStripButtonBoundary.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButtonBoundary.Text = "Boundary Shape"
        '
        'ToolStripButtonDistance
        '
        Me.ToolStripButtonDistance.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButtonDistance.Image = CType(resources.GetObject("ToolStripButtonDistance.Image"), System.Drawing.Image)
        Me.ToolStripButtonDistance.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonDistance.Name = "ToolStripButtonDistance"
        Me.ToolStripButtonDistance.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButtonDistance.Text = "Distance Constraint"
        '
        'ToolStripButtonEnclosure
        '
        Me.ToolStripButtonEnclosure.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButtonEnclosure.Image = CType(resources.GetObject("ToolStripButtonEnclosure.Image"), System.Drawing.Image)
        Me.ToolStripButtonEnclosure.ImageTransparentColor = System.Drawing.Color.LightPink
        Me.ToolStripButtonEnclosure.Name = "ToolStripButtonEnclosure"
        Me.ToolStripButtonEnclosure.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButtonEnclosure.Text = "Enclosing Rectangle Aspect Ratio"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButtonRun
        '
        Me.ToolStripButtonRun.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButtonRun.Image = CType(resources.GetObject("ToolStripButtonRun.Image"), System.Drawing.Image)
        Me.ToolStripButtonRun.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonRun.Name = "ToolStripButtonRun"
        Me.ToolStripButtonRun.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButtonRun.Text = "Start Optimization"
        '
        'ToolStripButtonAnalyze
        '
        Me.ToolStripButtonAnalyze.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButtonAnalyze.Image = CType(resources.GetObject("ToolStripButtonAnalyze.Image"), System.Drawing.Image)
        Me.ToolStripButtonAnalyze.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonAnalyze.Name = "ToolStripButtonAnalyze"
        Me.ToolStripButtonAnalyze.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButtonAnalyze.Text = "Analyze the Optimized Layout."
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 25)
        '
        'HelpToolStripButton
        '
        Me.HelpToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.HelpToolStripButton.Image = CType(resources.GetObject("HelpToolStripButton.Image"), System.Drawing.Image)
        Me.HelpToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.HelpToolStripButton.Name = "HelpToolStripButton"
        Me.HelpToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.HelpToolStripButton.Text = "He&lp"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripProgressBar1
        '
        Me.ToolStripProgressBar1.AutoToolTip = True
        Me.ToolStripProgressBar1.Maximum = 1000
        Me.ToolStripProgressBar1.Name = "ToolStripProgressBar1"
        Me.ToolStripProgressBar1.Size = New System.Drawing.Size(140, 22)
        Me.ToolStripProgressBar1.Step = 1
        Me.ToolStripProgressBar1.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.ToolStripProgressBar1.ToolTipText = "Optimization progress bar."
        '
        'FolderBrowserDialog1
        '
        Me.FolderBrowserDialog1.Description = "Please specify the path for you PC ID file"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(592, 689)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(38, 13)
        Me.Label1.TabIndex = 63
        Me.Label1.Text = "Label1"
        Me.Label1.Visible = False
        '
        'PictureIcon
        '
        Me.PictureIcon.Image = My.Resources.Resources.RALBEVO_2010_Large_red
        Me.PictureIcon.Location = New System.Drawing.Point(855, 539)
        Me.PictureIcon.Name = "PictureIcon"
        Me.PictureIcon.Size = New System.Drawing.Size(130, 130)
        Me.PictureIcon.TabIndex = 62
        Me.PictureIcon.TabStop = False
        '
        'VIPMainForm
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(1007, 670)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.groupModuleGraphicDisplay)
        Me.Controls.Add(Me.PictureIcon)
        Me.Controls.Add(Me.GroupBoxStatusTipFileNameDate)
        Me.Controls.Add(Me.groupOptCtrl)
        Me.Controls.Add(Me.GroupBoxModuleDataEditor)
        Me.Controls.Add(Me.GroupBanner)
        Me.Controls.Add(Me.labelAds)
        Me.Controls.Add(Me.groupOptConst)
        Me.Controls.Add(Me.TextTitle)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.groupDistNorm)
        Me.Controls.Add(Me.groupCostFunc)
        Me.Controls.Add(Me.groupOptimizationDetails)
        Me.Controls.Add(Me.groupOptimizationLayout)
        Me.Controls.Add(Me.ToolStrip)
        Me.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(100, 0)
        Me.MaximizeBox = False
        Me.Menu = Me.MainMenu1
        Me.Name = "VIPMainForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "VIP-RALBEVO 10 Build 121218"
        Me.groupOptimizationDetails.ResumeLayout(False)
        Me.groupOptimizationDetails.PerformLayout()
        Me.groupCostFunc.ResumeLayout(False)
        Me.groupCostFunc.PerformLayout()
        Me.groupDistNorm.ResumeLayout(False)
        Me.groupDistNorm.PerformLayout()
        Me.groupOptConst.ResumeLayout(False)
        Me.groupOptCtrl.ResumeLayout(False)
        Me.groupOptCtrl.PerformLayout()
        Me.GroupBanner.ResumeLayout(False)
        CType(Me.pictureBanner, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.groupOptimizationLayout.ResumeLayout(False)
        Me.groupOptimizationLayout.PerformLayout()
        CType(Me.pictureOptimized, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxModuleDataEditor.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.GroupBoxStatusTipFileNameDate.ResumeLayout(False)
        Me.groupModuleGraphicDisplay.ResumeLayout(False)
        Me.groupModuleGraphicDisplay.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        CType(Me.PictureIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
