<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class VIPExport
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(VIPExport))
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.LabelHeading = New System.Windows.Forms.Label
        Me.LabelExportModule = New System.Windows.Forms.Label
        Me.ButtonCostMatrix = New System.Windows.Forms.Button
        Me.ButtonUnitCostMatrix = New System.Windows.Forms.Button
        Me.ButtonFlowMatrix = New System.Windows.Forms.Button
        Me.LabelTextHeight = New System.Windows.Forms.Label
        Me.TextBoxTextHeight = New System.Windows.Forms.TextBox
        Me.CheckModuleID = New System.Windows.Forms.CheckBox
        Me.ButtonGenerate = New System.Windows.Forms.Button
        Me.ButtonExportACad = New System.Windows.Forms.Button
        Me.ButtonExportModule = New System.Windows.Forms.Button
        Me.ButtonExportMatrix = New System.Windows.Forms.Button
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Location = New System.Drawing.Point(5, 18)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.BackColor = System.Drawing.Color.White
        Me.SplitContainer1.Panel2.Controls.Add(Me.PictureBox1)
        Me.SplitContainer1.Panel2.Controls.Add(Me.LabelHeading)
        Me.SplitContainer1.Panel2.Controls.Add(Me.LabelExportModule)
        Me.SplitContainer1.Panel2.Controls.Add(Me.ButtonCostMatrix)
        Me.SplitContainer1.Panel2.Controls.Add(Me.ButtonUnitCostMatrix)
        Me.SplitContainer1.Panel2.Controls.Add(Me.ButtonFlowMatrix)
        Me.SplitContainer1.Panel2.Controls.Add(Me.LabelTextHeight)
        Me.SplitContainer1.Panel2.Controls.Add(Me.TextBoxTextHeight)
        Me.SplitContainer1.Panel2.Controls.Add(Me.CheckModuleID)
        Me.SplitContainer1.Panel2.Controls.Add(Me.ButtonGenerate)
        Me.SplitContainer1.Size = New System.Drawing.Size(546, 429)
        Me.SplitContainer1.SplitterDistance = 376
        Me.SplitContainer1.TabIndex = 4
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = Global.VIPMILAVEL.My.Resources.Resources.RALBEVO_2010_Large_red
        Me.PictureBox1.Location = New System.Drawing.Point(17, 285)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(133, 128)
        Me.PictureBox1.TabIndex = 12
        Me.PictureBox1.TabStop = False
        '
        'LabelHeading
        '
        Me.LabelHeading.BackColor = System.Drawing.Color.LightSteelBlue
        Me.LabelHeading.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelHeading.Location = New System.Drawing.Point(1, 0)
        Me.LabelHeading.Name = "LabelHeading"
        Me.LabelHeading.Size = New System.Drawing.Size(165, 18)
        Me.LabelHeading.TabIndex = 11
        Me.LabelHeading.Text = "VIP-RALBEVO Data Export"
        Me.LabelHeading.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelExportModule
        '
        Me.LabelExportModule.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelExportModule.Location = New System.Drawing.Point(31, 23)
        Me.LabelExportModule.Name = "LabelExportModule"
        Me.LabelExportModule.Size = New System.Drawing.Size(75, 12)
        Me.LabelExportModule.TabIndex = 10
        Me.LabelExportModule.Visible = False
        '
        'ButtonCostMatrix
        '
        Me.ButtonCostMatrix.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonCostMatrix.Location = New System.Drawing.Point(20, 177)
        Me.ButtonCostMatrix.Name = "ButtonCostMatrix"
        Me.ButtonCostMatrix.Size = New System.Drawing.Size(119, 27)
        Me.ButtonCostMatrix.TabIndex = 9
        Me.ButtonCostMatrix.Text = "Cost Matrix"
        Me.ButtonCostMatrix.UseVisualStyleBackColor = True
        '
        'ButtonUnitCostMatrix
        '
        Me.ButtonUnitCostMatrix.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonUnitCostMatrix.Location = New System.Drawing.Point(20, 104)
        Me.ButtonUnitCostMatrix.Name = "ButtonUnitCostMatrix"
        Me.ButtonUnitCostMatrix.Size = New System.Drawing.Size(119, 27)
        Me.ButtonUnitCostMatrix.TabIndex = 8
        Me.ButtonUnitCostMatrix.Text = "Unit-cost Matrix"
        Me.ButtonUnitCostMatrix.UseVisualStyleBackColor = True
        '
        'ButtonFlowMatrix
        '
        Me.ButtonFlowMatrix.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonFlowMatrix.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.ButtonFlowMatrix.FlatAppearance.BorderSize = 5
        Me.ButtonFlowMatrix.FlatAppearance.MouseDownBackColor = System.Drawing.Color.White
        Me.ButtonFlowMatrix.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Maroon
        Me.ButtonFlowMatrix.Location = New System.Drawing.Point(20, 38)
        Me.ButtonFlowMatrix.Name = "ButtonFlowMatrix"
        Me.ButtonFlowMatrix.Size = New System.Drawing.Size(119, 27)
        Me.ButtonFlowMatrix.TabIndex = 7
        Me.ButtonFlowMatrix.Text = "FlowMatrix"
        Me.ButtonFlowMatrix.UseVisualStyleBackColor = True
        '
        'LabelTextHeight
        '
        Me.LabelTextHeight.AutoSize = True
        Me.LabelTextHeight.Location = New System.Drawing.Point(17, 221)
        Me.LabelTextHeight.Name = "LabelTextHeight"
        Me.LabelTextHeight.Size = New System.Drawing.Size(109, 13)
        Me.LabelTextHeight.TabIndex = 6
        Me.LabelTextHeight.Text = "AutoCAD Text Height"
        '
        'TextBoxTextHeight
        '
        Me.TextBoxTextHeight.Location = New System.Drawing.Point(20, 238)
        Me.TextBoxTextHeight.Name = "TextBoxTextHeight"
        Me.TextBoxTextHeight.Size = New System.Drawing.Size(119, 20)
        Me.TextBoxTextHeight.TabIndex = 5
        '
        'CheckModuleID
        '
        Me.CheckModuleID.Location = New System.Drawing.Point(23, 151)
        Me.CheckModuleID.Name = "CheckModuleID"
        Me.CheckModuleID.Size = New System.Drawing.Size(116, 20)
        Me.CheckModuleID.TabIndex = 4
        Me.CheckModuleID.Text = "Display Module ID in AutoCAD"
        Me.CheckModuleID.UseVisualStyleBackColor = True
        '
        'ButtonGenerate
        '
        Me.ButtonGenerate.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonGenerate.Location = New System.Drawing.Point(20, 73)
        Me.ButtonGenerate.Name = "ButtonGenerate"
        Me.ButtonGenerate.Size = New System.Drawing.Size(119, 27)
        Me.ButtonGenerate.TabIndex = 3
        Me.ButtonGenerate.Text = "Generate"
        Me.ButtonGenerate.UseVisualStyleBackColor = True
        '
        'ButtonExportACad
        '
        Me.ButtonExportACad.FlatAppearance.BorderSize = 0
        Me.ButtonExportACad.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSteelBlue
        Me.ButtonExportACad.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonExportACad.Image = Global.VIPMILAVEL.My.Resources.Resources.ExportACadButton
        Me.ButtonExportACad.Location = New System.Drawing.Point(12, 312)
        Me.ButtonExportACad.Name = "ButtonExportACad"
        Me.ButtonExportACad.Size = New System.Drawing.Size(358, 133)
        Me.ButtonExportACad.TabIndex = 3
        Me.ButtonExportACad.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButtonExportACad.UseVisualStyleBackColor = True
        '
        'ButtonExportModule
        '
        Me.ButtonExportModule.FlatAppearance.BorderSize = 0
        Me.ButtonExportModule.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSteelBlue
        Me.ButtonExportModule.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonExportModule.Image = Global.VIPMILAVEL.My.Resources.Resources.ExportDimension22
        Me.ButtonExportModule.Location = New System.Drawing.Point(12, 24)
        Me.ButtonExportModule.Name = "ButtonExportModule"
        Me.ButtonExportModule.Size = New System.Drawing.Size(358, 133)
        Me.ButtonExportModule.TabIndex = 1
        Me.ButtonExportModule.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButtonExportModule.UseVisualStyleBackColor = True
        '
        'ButtonExportMatrix
        '
        Me.ButtonExportMatrix.FlatAppearance.BorderSize = 0
        Me.ButtonExportMatrix.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSteelBlue
        Me.ButtonExportMatrix.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonExportMatrix.Image = Global.VIPMILAVEL.My.Resources.Resources.ExportMatrixButton23
        Me.ButtonExportMatrix.Location = New System.Drawing.Point(12, 163)
        Me.ButtonExportMatrix.Name = "ButtonExportMatrix"
        Me.ButtonExportMatrix.Size = New System.Drawing.Size(358, 133)
        Me.ButtonExportMatrix.TabIndex = 2
        Me.ButtonExportMatrix.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButtonExportMatrix.UseVisualStyleBackColor = True
        '
        'VIPExport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(563, 459)
        Me.Controls.Add(Me.ButtonExportACad)
        Me.Controls.Add(Me.ButtonExportModule)
        Me.Controls.Add(Me.ButtonExportMatrix)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "VIPExport"
        Me.Text = "VIP-RALBEVO Data Export"
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.Panel2.PerformLayout()
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ButtonExportModule As System.Windows.Forms.Button
    Friend WithEvents ButtonExportMatrix As System.Windows.Forms.Button
    Friend WithEvents ButtonExportACad As System.Windows.Forms.Button
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents LabelTextHeight As System.Windows.Forms.Label
    Friend WithEvents TextBoxTextHeight As System.Windows.Forms.TextBox
    Friend WithEvents CheckModuleID As System.Windows.Forms.CheckBox
    Friend WithEvents ButtonGenerate As System.Windows.Forms.Button
    Friend WithEvents ButtonCostMatrix As System.Windows.Forms.Button
    Friend WithEvents ButtonUnitCostMatrix As System.Windows.Forms.Button
    Friend WithEvents ButtonFlowMatrix As System.Windows.Forms.Button
    Friend WithEvents LabelExportModule As System.Windows.Forms.Label
    Friend WithEvents LabelHeading As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
End Class
