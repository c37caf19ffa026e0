<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class VIPModulesPD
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(VIPModulesPD))
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.PickCombo = New System.Windows.Forms.ComboBox
        Me.DropCombo = New System.Windows.Forms.ComboBox
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.GridText = New System.Windows.Forms.TextBox
        Me.ButtonPrev = New System.Windows.Forms.Button
        Me.Label7 = New System.Windows.Forms.Label
        Me.DisplayCombo = New System.Windows.Forms.ComboBox
        Me.ButtonNext = New System.Windows.Forms.Button
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.buttonCancel = New System.Windows.Forms.Button
        Me.ButtonOK = New System.Windows.Forms.Button
        Me.PictureBoxP = New System.Windows.Forms.PictureBox
        Me.PictureBoxD = New System.Windows.Forms.PictureBox
        Me.P = New System.Windows.Forms.PictureBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        CType(Me.PictureBoxP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBoxD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.P, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(487, 263)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(113, 21)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Y-Coordinate"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(487, 164)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(113, 18)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "X-Coordinate"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PickCombo
        '
        Me.PickCombo.BackColor = System.Drawing.Color.White
        Me.PickCombo.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.PickCombo.FormattingEnabled = True
        Me.PickCombo.Location = New System.Drawing.Point(487, 143)
        Me.PickCombo.Name = "PickCombo"
        Me.PickCombo.Size = New System.Drawing.Size(113, 21)
        Me.PickCombo.TabIndex = 0
        '
        'DropCombo
        '
        Me.DropCombo.BackColor = System.Drawing.Color.White
        Me.DropCombo.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.DropCombo.FormattingEnabled = True
        Me.DropCombo.Location = New System.Drawing.Point(487, 242)
        Me.DropCombo.Name = "DropCombo"
        Me.DropCombo.Size = New System.Drawing.Size(113, 21)
        Me.DropCombo.TabIndex = 0
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label8)
        Me.GroupBox4.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.GroupBox4.Location = New System.Drawing.Point(12, 504)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(620, 121)
        Me.GroupBox4.TabIndex = 2
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Tips"
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Label8.Location = New System.Drawing.Point(6, 16)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(599, 95)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "Label8"
        '
        'GridText
        '
        Me.GridText.Location = New System.Drawing.Point(487, 333)
        Me.GridText.Name = "GridText"
        Me.GridText.Size = New System.Drawing.Size(113, 20)
        Me.GridText.TabIndex = 8
        Me.GridText.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ButtonPrev
        '
        Me.ButtonPrev.Location = New System.Drawing.Point(556, 58)
        Me.ButtonPrev.Name = "ButtonPrev"
        Me.ButtonPrev.Size = New System.Drawing.Size(44, 20)
        Me.ButtonPrev.TabIndex = 9
        Me.ButtonPrev.Text = "Prev"
        Me.ButtonPrev.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Cursor = System.Windows.Forms.Cursors.No
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Indigo
        Me.Label7.Location = New System.Drawing.Point(501, 317)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(76, 13)
        Me.Label7.TabIndex = 7
        Me.Label7.Text = "Grid/Snap Size"
        '
        'DisplayCombo
        '
        Me.DisplayCombo.FormattingEnabled = True
        Me.DisplayCombo.Location = New System.Drawing.Point(487, 31)
        Me.DisplayCombo.Name = "DisplayCombo"
        Me.DisplayCombo.Size = New System.Drawing.Size(113, 21)
        Me.DisplayCombo.TabIndex = 0
        '
        'ButtonNext
        '
        Me.ButtonNext.Location = New System.Drawing.Point(487, 58)
        Me.ButtonNext.Name = "ButtonNext"
        Me.ButtonNext.Size = New System.Drawing.Size(44, 20)
        Me.ButtonNext.TabIndex = 5
        Me.ButtonNext.Text = "Next"
        Me.ButtonNext.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.LightCyan
        Me.Label9.Location = New System.Drawing.Point(266, 16)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(39, 13)
        Me.Label9.TabIndex = 6
        Me.Label9.Text = "Label9"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Indigo
        Me.Label12.Location = New System.Drawing.Point(508, 130)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(71, 13)
        Me.Label12.TabIndex = 9
        Me.Label12.Text = "Pick-up point "
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.LightCyan
        Me.Label10.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(6, 13)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(68, 13)
        Me.Label10.TabIndex = 14
        Me.Label10.Text = "Snapped x,y"
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.buttonCancel)
        Me.GroupBox6.Controls.Add(Me.GridText)
        Me.GroupBox6.Controls.Add(Me.Label7)
        Me.GroupBox6.Controls.Add(Me.ButtonOK)
        Me.GroupBox6.Controls.Add(Me.PictureBoxP)
        Me.GroupBox6.Controls.Add(Me.ButtonPrev)
        Me.GroupBox6.Controls.Add(Me.PictureBoxD)
        Me.GroupBox6.Controls.Add(Me.DropCombo)
        Me.GroupBox6.Controls.Add(Me.ButtonNext)
        Me.GroupBox6.Controls.Add(Me.DisplayCombo)
        Me.GroupBox6.Controls.Add(Me.Label2)
        Me.GroupBox6.Controls.Add(Me.Label10)
        Me.GroupBox6.Controls.Add(Me.Label1)
        Me.GroupBox6.Controls.Add(Me.P)
        Me.GroupBox6.Controls.Add(Me.PickCombo)
        Me.GroupBox6.Controls.Add(Me.Label3)
        Me.GroupBox6.Controls.Add(Me.Label12)
        Me.GroupBox6.Controls.Add(Me.Label9)
        Me.GroupBox6.Controls.Add(Me.Label4)
        Me.GroupBox6.Controls.Add(Me.Label11)
        Me.GroupBox6.Location = New System.Drawing.Point(12, 3)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(620, 484)
        Me.GroupBox6.TabIndex = 15
        Me.GroupBox6.TabStop = False
        '
        'buttonCancel
        '
        Me.buttonCancel.Location = New System.Drawing.Point(487, 391)
        Me.buttonCancel.Name = "buttonCancel"
        Me.buttonCancel.Size = New System.Drawing.Size(113, 25)
        Me.buttonCancel.TabIndex = 16
        Me.buttonCancel.Text = "Cancel"
        Me.buttonCancel.UseVisualStyleBackColor = True
        '
        'ButtonOK
        '
        Me.ButtonOK.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonOK.ForeColor = System.Drawing.Color.Black
        Me.ButtonOK.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ButtonOK.Location = New System.Drawing.Point(487, 434)
        Me.ButtonOK.Name = "ButtonOK"
        Me.ButtonOK.Size = New System.Drawing.Size(113, 25)
        Me.ButtonOK.TabIndex = 4
        Me.ButtonOK.Text = "OK"
        Me.ButtonOK.UseVisualStyleBackColor = True
        '
        'PictureBoxP
        '
        Me.PictureBoxP.BackColor = System.Drawing.Color.LightCyan
        Me.PictureBoxP.Image = My.Resources.Resources.Drop_off_exact
        Me.PictureBoxP.Location = New System.Drawing.Point(306, 460)
        Me.PictureBoxP.Name = "PictureBoxP"
        Me.PictureBoxP.Size = New System.Drawing.Size(16, 16)
        Me.PictureBoxP.TabIndex = 17
        Me.PictureBoxP.TabStop = False
        '
        'PictureBoxD
        '
        Me.PictureBoxD.BackColor = System.Drawing.SystemColors.Control
        Me.PictureBoxD.Image = My.Resources.Resources.Pick_up_exact
        Me.PictureBoxD.Location = New System.Drawing.Point(68, 460)
        Me.PictureBoxD.Name = "PictureBoxD"
        Me.PictureBoxD.Size = New System.Drawing.Size(16, 16)
        Me.PictureBoxD.TabIndex = 15
        Me.PictureBoxD.TabStop = False
        '
        'P
        '
        Me.P.BackColor = System.Drawing.Color.LightCyan
        Me.P.Location = New System.Drawing.Point(6, 13)
        Me.P.Name = "P"
        Me.P.Size = New System.Drawing.Size(458, 446)
        Me.P.TabIndex = 13
        Me.P.TabStop = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Indigo
        Me.Label3.Location = New System.Drawing.Point(90, 462)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(71, 13)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "Pick-up point "
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Indigo
        Me.Label4.Location = New System.Drawing.Point(328, 462)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(78, 13)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Drop-off point "
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Indigo
        Me.Label11.Location = New System.Drawing.Point(504, 229)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(78, 13)
        Me.Label11.TabIndex = 8
        Me.Label11.Text = "Drop-off point "
        '
        'VIPModulesPD
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoValidate = System.Windows.Forms.AutoValidate.EnablePreventFocusChange
        Me.ClientSize = New System.Drawing.Size(655, 628)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.GroupBox4)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "VIPModulesPD"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Pick-up and Drop-off points"
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        CType(Me.PictureBoxP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBoxD, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.P, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents PickCombo As System.Windows.Forms.ComboBox
    Friend WithEvents DropCombo As System.Windows.Forms.ComboBox
    Friend WithEvents DisplayCombo As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ButtonPrev As System.Windows.Forms.Button
    Friend WithEvents ButtonNext As System.Windows.Forms.Button
    Friend WithEvents GridText As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents ButtonOK As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents P As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents buttonCancel As System.Windows.Forms.Button
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents PictureBoxD As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBoxP As System.Windows.Forms.PictureBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
End Class
