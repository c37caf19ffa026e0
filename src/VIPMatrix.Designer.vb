<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class VIPMatrix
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
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(VIPMatrix))
        Me.Frame4 = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.DataGridView2 = New System.Windows.Forms.DataGridView()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.ConnIncr = New System.Windows.Forms.TextBox()
        Me.Check1 = New System.Windows.Forms.CheckBox()
        Me.Option5 = New System.Windows.Forms.RadioButton()
        Me.Option4 = New System.Windows.Forms.RadioButton()
        Me.Option3 = New System.Windows.Forms.RadioButton()
        Me.AlfaOK = New System.Windows.Forms.Button()
        Me.Frame8 = New System.Windows.Forms.GroupBox()
        Me.Picture00 = New System.Windows.Forms.PictureBox()
        Me.Picture07 = New System.Windows.Forms.PictureBox()
        Me.Picture06 = New System.Windows.Forms.PictureBox()
        Me.Picture05 = New System.Windows.Forms.PictureBox()
        Me.Picture02 = New System.Windows.Forms.PictureBox()
        Me.Picture03 = New System.Windows.Forms.PictureBox()
        Me.Picture01 = New System.Windows.Forms.PictureBox()
        Me.Picture04 = New System.Windows.Forms.PictureBox()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.ButtonCancel = New System.Windows.Forms.Button()
        Me.Frame6 = New System.Windows.Forms.GroupBox()
        Me.Command1 = New System.Windows.Forms.Button()
        Me.RadioButtonIgnoreLowerTriangle = New System.Windows.Forms.RadioButton()
        Me.Option63 = New System.Windows.Forms.RadioButton()
        Me.Option62 = New System.Windows.Forms.RadioButton()
        Me.Option61 = New System.Windows.Forms.RadioButton()
        Me.Option60 = New System.Windows.Forms.RadioButton()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Frame4.SuspendLayout()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Frame8.SuspendLayout()
        CType(Me.Picture00, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picture07, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picture06, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picture05, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picture02, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picture03, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picture01, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picture04, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Frame6.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Frame4
        '
        Me.Frame4.Controls.Add(Me.Label2)
        Me.Frame4.Controls.Add(Me.DataGridView2)
        Me.Frame4.Location = New System.Drawing.Point(12, 1)
        Me.Frame4.Name = "Frame4"
        Me.Frame4.Size = New System.Drawing.Size(724, 525)
        Me.Frame4.TabIndex = 1
        Me.Frame4.TabStop = False
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Info
        Me.Label2.Location = New System.Drawing.Point(334, 509)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(39, 13)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "Label2"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DataGridView2
        '
        Me.DataGridView2.AllowUserToAddRows = False
        Me.DataGridView2.AllowUserToDeleteRows = False
        Me.DataGridView2.BackgroundColor = System.Drawing.SystemColors.ControlLightLight
        Me.DataGridView2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView2.EnableHeadersVisualStyles = False
        Me.DataGridView2.Location = New System.Drawing.Point(6, 11)
        Me.DataGridView2.Name = "DataGridView2"
        Me.DataGridView2.RowHeadersWidth = 55
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView2.RowsDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridView2.ShowCellErrors = False
        Me.DataGridView2.ShowRowErrors = False
        Me.DataGridView2.Size = New System.Drawing.Size(712, 495)
        Me.DataGridView2.TabIndex = 8
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(6, 28)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(106, 17)
        Me.CheckBox1.TabIndex = 9
        Me.CheckBox1.Text = "Impose symmetry"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'ConnIncr
        '
        Me.ConnIncr.Location = New System.Drawing.Point(95, 90)
        Me.ConnIncr.Name = "ConnIncr"
        Me.ConnIncr.Size = New System.Drawing.Size(32, 20)
        Me.ConnIncr.TabIndex = 1
        Me.ConnIncr.Text = "1"
        Me.ConnIncr.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Check1
        '
        Me.Check1.AutoSize = True
        Me.Check1.Location = New System.Drawing.Point(5, 67)
        Me.Check1.Name = "Check1"
        Me.Check1.Size = New System.Drawing.Size(118, 17)
        Me.Check1.TabIndex = 2
        Me.Check1.Text = "Cell Auto Increment"
        Me.Check1.UseVisualStyleBackColor = True
        '
        'Option5
        '
        Me.Option5.AutoSize = True
        Me.Option5.Checked = True
        Me.Option5.Location = New System.Drawing.Point(16, 89)
        Me.Option5.Name = "Option5"
        Me.Option5.Size = New System.Drawing.Size(84, 17)
        Me.Option5.TabIndex = 2
        Me.Option5.TabStop = True
        Me.Option5.Text = "Cost  (ALFA)"
        Me.Option5.UseVisualStyleBackColor = True
        '
        'Option4
        '
        Me.Option4.AutoSize = True
        Me.Option4.Location = New System.Drawing.Point(16, 53)
        Me.Option4.Name = "Option4"
        Me.Option4.Size = New System.Drawing.Size(85, 17)
        Me.Option4.TabIndex = 1
        Me.Option4.Text = "Unit Cost (U)"
        Me.Option4.UseVisualStyleBackColor = True
        '
        'Option3
        '
        Me.Option3.AutoSize = True
        Me.Option3.Location = New System.Drawing.Point(16, 21)
        Me.Option3.Name = "Option3"
        Me.Option3.Size = New System.Drawing.Size(65, 17)
        Me.Option3.TabIndex = 0
        Me.Option3.Text = "Flow  (F)"
        Me.Option3.UseVisualStyleBackColor = True
        '
        'AlfaOK
        '
        Me.AlfaOK.Location = New System.Drawing.Point(810, 607)
        Me.AlfaOK.Name = "AlfaOK"
        Me.AlfaOK.Size = New System.Drawing.Size(91, 19)
        Me.AlfaOK.TabIndex = 4
        Me.AlfaOK.Text = "OK"
        Me.AlfaOK.UseVisualStyleBackColor = True
        '
        'Frame8
        '
        Me.Frame8.BackColor = System.Drawing.SystemColors.Control
        Me.Frame8.Controls.Add(Me.Picture00)
        Me.Frame8.Controls.Add(Me.Picture07)
        Me.Frame8.Controls.Add(Me.Picture06)
        Me.Frame8.Controls.Add(Me.Picture05)
        Me.Frame8.Controls.Add(Me.Picture02)
        Me.Frame8.Controls.Add(Me.Picture03)
        Me.Frame8.Controls.Add(Me.Picture01)
        Me.Frame8.Controls.Add(Me.Picture04)
        Me.Frame8.Location = New System.Drawing.Point(12, 530)
        Me.Frame8.Name = "Frame8"
        Me.Frame8.Size = New System.Drawing.Size(724, 130)
        Me.Frame8.TabIndex = 6
        Me.Frame8.TabStop = False
        Me.Frame8.Text = "GroupBox1"
        '
        'Picture00
        '
        Me.Picture00.BackColor = System.Drawing.Color.White
        Me.Picture00.Location = New System.Drawing.Point(8, 19)
        Me.Picture00.Name = "Picture00"
        Me.Picture00.Size = New System.Drawing.Size(710, 107)
        Me.Picture00.TabIndex = 7
        Me.Picture00.TabStop = False
        '
        'Picture07
        '
        Me.Picture07.Image = CType(resources.GetObject("Picture07.Image"), System.Drawing.Image)
        Me.Picture07.Location = New System.Drawing.Point(235, 38)
        Me.Picture07.Name = "Picture07"
        Me.Picture07.Size = New System.Drawing.Size(52, 58)
        Me.Picture07.TabIndex = 6
        Me.Picture07.TabStop = False
        '
        'Picture06
        '
        Me.Picture06.Image = CType(resources.GetObject("Picture06.Image"), System.Drawing.Image)
        Me.Picture06.Location = New System.Drawing.Point(293, 53)
        Me.Picture06.Name = "Picture06"
        Me.Picture06.Size = New System.Drawing.Size(52, 58)
        Me.Picture06.TabIndex = 5
        Me.Picture06.TabStop = False
        '
        'Picture05
        '
        Me.Picture05.Image = CType(resources.GetObject("Picture05.Image"), System.Drawing.Image)
        Me.Picture05.Location = New System.Drawing.Point(170, 26)
        Me.Picture05.Name = "Picture05"
        Me.Picture05.Size = New System.Drawing.Size(52, 58)
        Me.Picture05.TabIndex = 4
        Me.Picture05.TabStop = False
        '
        'Picture02
        '
        Me.Picture02.Image = CType(resources.GetObject("Picture02.Image"), System.Drawing.Image)
        Me.Picture02.Location = New System.Drawing.Point(487, 53)
        Me.Picture02.Name = "Picture02"
        Me.Picture02.Size = New System.Drawing.Size(71, 58)
        Me.Picture02.TabIndex = 1
        Me.Picture02.TabStop = False
        '
        'Picture03
        '
        Me.Picture03.Image = CType(resources.GetObject("Picture03.Image"), System.Drawing.Image)
        Me.Picture03.Location = New System.Drawing.Point(381, 53)
        Me.Picture03.Name = "Picture03"
        Me.Picture03.Size = New System.Drawing.Size(75, 58)
        Me.Picture03.TabIndex = 2
        Me.Picture03.TabStop = False
        '
        'Picture01
        '
        Me.Picture01.Image = CType(resources.GetObject("Picture01.Image"), System.Drawing.Image)
        Me.Picture01.Location = New System.Drawing.Point(83, 19)
        Me.Picture01.Name = "Picture01"
        Me.Picture01.Size = New System.Drawing.Size(68, 58)
        Me.Picture01.TabIndex = 0
        Me.Picture01.TabStop = False
        '
        'Picture04
        '
        Me.Picture04.Image = CType(resources.GetObject("Picture04.Image"), System.Drawing.Image)
        Me.Picture04.Location = New System.Drawing.Point(12, 19)
        Me.Picture04.Name = "Picture04"
        Me.Picture04.Size = New System.Drawing.Size(52, 58)
        Me.Picture04.TabIndex = 3
        Me.Picture04.TabStop = False
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'ButtonCancel
        '
        Me.ButtonCancel.Location = New System.Drawing.Point(810, 573)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(91, 19)
        Me.ButtonCancel.TabIndex = 8
        Me.ButtonCancel.Text = "Cancel"
        Me.ButtonCancel.UseVisualStyleBackColor = True
        '
        'Frame6
        '
        Me.Frame6.Controls.Add(Me.Command1)
        Me.Frame6.Controls.Add(Me.RadioButtonIgnoreLowerTriangle)
        Me.Frame6.Controls.Add(Me.Option63)
        Me.Frame6.Controls.Add(Me.Option62)
        Me.Frame6.Controls.Add(Me.Option61)
        Me.Frame6.Controls.Add(Me.Option60)
        Me.Frame6.Location = New System.Drawing.Point(761, 317)
        Me.Frame6.Name = "Frame6"
        Me.Frame6.Size = New System.Drawing.Size(191, 206)
        Me.Frame6.TabIndex = 9
        Me.Frame6.TabStop = False
        Me.Frame6.Text = "Import"
        '
        'Command1
        '
        Me.Command1.Location = New System.Drawing.Point(49, 160)
        Me.Command1.Name = "Command1"
        Me.Command1.Size = New System.Drawing.Size(91, 19)
        Me.Command1.TabIndex = 7
        Me.Command1.Text = "Import"
        Me.Command1.UseVisualStyleBackColor = True
        '
        'RadioButtonIgnoreLowerTriangle
        '
        Me.RadioButtonIgnoreLowerTriangle.AutoSize = True
        Me.RadioButtonIgnoreLowerTriangle.Location = New System.Drawing.Point(6, 148)
        Me.RadioButtonIgnoreLowerTriangle.Name = "RadioButtonIgnoreLowerTriangle"
        Me.RadioButtonIgnoreLowerTriangle.Size = New System.Drawing.Size(173, 17)
        Me.RadioButtonIgnoreLowerTriangle.TabIndex = 6
        Me.RadioButtonIgnoreLowerTriangle.TabStop = True
        Me.RadioButtonIgnoreLowerTriangle.Text = "Full Matrix ignore Lower triangle" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.RadioButtonIgnoreLowerTriangle.UseVisualStyleBackColor = True
        Me.RadioButtonIgnoreLowerTriangle.Visible = False
        '
        'Option63
        '
        Me.Option63.AutoSize = True
        Me.Option63.Location = New System.Drawing.Point(8, 124)
        Me.Option63.Name = "Option63"
        Me.Option63.Size = New System.Drawing.Size(117, 17)
        Me.Option63.TabIndex = 6
        Me.Option63.TabStop = True
        Me.Option63.Text = "Element by element"
        Me.Option63.UseVisualStyleBackColor = True
        '
        'Option62
        '
        Me.Option62.AutoSize = True
        Me.Option62.Location = New System.Drawing.Point(8, 90)
        Me.Option62.Name = "Option62"
        Me.Option62.Size = New System.Drawing.Size(95, 17)
        Me.Option62.TabIndex = 5
        Me.Option62.TabStop = True
        Me.Option62.Text = "Lower Triangle"
        Me.Option62.UseVisualStyleBackColor = True
        '
        'Option61
        '
        Me.Option61.AutoSize = True
        Me.Option61.Location = New System.Drawing.Point(8, 56)
        Me.Option61.Name = "Option61"
        Me.Option61.Size = New System.Drawing.Size(95, 17)
        Me.Option61.TabIndex = 4
        Me.Option61.TabStop = True
        Me.Option61.Text = "Upper Triangle"
        Me.Option61.UseVisualStyleBackColor = True
        '
        'Option60
        '
        Me.Option60.AutoSize = True
        Me.Option60.Location = New System.Drawing.Point(8, 22)
        Me.Option60.Name = "Option60"
        Me.Option60.Size = New System.Drawing.Size(75, 17)
        Me.Option60.TabIndex = 3
        Me.Option60.TabStop = True
        Me.Option60.Text = "Full Matrix "
        Me.Option60.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Option3)
        Me.GroupBox1.Controls.Add(Me.Option4)
        Me.GroupBox1.Controls.Add(Me.Option5)
        Me.GroupBox1.Location = New System.Drawing.Point(760, 1)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(192, 119)
        Me.GroupBox1.TabIndex = 10
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Matrix Type Display"
        '
        'ToolTip1
        '
        Me.ToolTip1.AutomaticDelay = 50
        Me.ToolTip1.AutoPopDelay = 50
        Me.ToolTip1.InitialDelay = 50
        Me.ToolTip1.ReshowDelay = 10
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.CheckBox1)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.ConnIncr)
        Me.GroupBox2.Controls.Add(Me.Check1)
        Me.GroupBox2.Location = New System.Drawing.Point(761, 136)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(191, 158)
        Me.GroupBox2.TabIndex = 12
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Input Options"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Info
        Me.Label3.Location = New System.Drawing.Point(5, 113)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(122, 29)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Left-click to add and right-click to subtract."
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(5, 93)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(90, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Increment/click ="
        '
        'VIPMatrix
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(964, 662)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Frame6)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.Frame8)
        Me.Controls.Add(Me.AlfaOK)
        Me.Controls.Add(Me.Frame4)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "VIPMatrix"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Matrix"
        Me.Frame4.ResumeLayout(False)
        Me.Frame4.PerformLayout()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Frame8.ResumeLayout(False)
        CType(Me.Picture00, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picture07, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picture06, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picture05, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picture02, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picture03, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picture01, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picture04, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Frame6.ResumeLayout(False)
        Me.Frame6.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Frame4 As System.Windows.Forms.GroupBox
    Friend WithEvents Option3 As System.Windows.Forms.RadioButton
    Friend WithEvents Option5 As System.Windows.Forms.RadioButton
    Friend WithEvents Option4 As System.Windows.Forms.RadioButton
    Friend WithEvents AlfaOK As System.Windows.Forms.Button
    Friend WithEvents ConnIncr As System.Windows.Forms.TextBox
    Friend WithEvents Check1 As System.Windows.Forms.CheckBox
    Friend WithEvents Frame8 As System.Windows.Forms.GroupBox
    Friend WithEvents Picture07 As System.Windows.Forms.PictureBox
    Friend WithEvents Picture06 As System.Windows.Forms.PictureBox
    Friend WithEvents Picture05 As System.Windows.Forms.PictureBox
    Friend WithEvents Picture04 As System.Windows.Forms.PictureBox
    Friend WithEvents Picture03 As System.Windows.Forms.PictureBox
    Friend WithEvents Picture02 As System.Windows.Forms.PictureBox
    Friend WithEvents Picture01 As System.Windows.Forms.PictureBox
    Friend WithEvents Picture00 As System.Windows.Forms.PictureBox
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
    Friend WithEvents DataGridView2 As System.Windows.Forms.DataGridView
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents Frame6 As System.Windows.Forms.GroupBox
    Friend WithEvents Command1 As System.Windows.Forms.Button
    Friend WithEvents Option63 As System.Windows.Forms.RadioButton
    Friend WithEvents Option62 As System.Windows.Forms.RadioButton
    Friend WithEvents Option61 As System.Windows.Forms.RadioButton
    Friend WithEvents Option60 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents RadioButtonIgnoreLowerTriangle As System.Windows.Forms.RadioButton
End Class
