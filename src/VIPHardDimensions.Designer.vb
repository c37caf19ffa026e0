<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class VIPHardDimensions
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
        Me.textHardModuleWidth = New System.Windows.Forms.TextBox
        Me.textHardModuleLength = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.labelModWid = New System.Windows.Forms.Label
        Me.ButtonSave = New System.Windows.Forms.Button
        Me.ButtonCancel = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'textHardModuleWidth
        '
        Me.textHardModuleWidth.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.textHardModuleWidth.Location = New System.Drawing.Point(212, 53)
        Me.textHardModuleWidth.Name = "textHardModuleWidth"
        Me.textHardModuleWidth.Size = New System.Drawing.Size(88, 20)
        Me.textHardModuleWidth.TabIndex = 1
        '
        'textHardModuleLength
        '
        Me.textHardModuleLength.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.textHardModuleLength.Location = New System.Drawing.Point(212, 28)
        Me.textHardModuleLength.Name = "textHardModuleLength"
        Me.textHardModuleLength.Size = New System.Drawing.Size(88, 20)
        Me.textHardModuleLength.TabIndex = 0
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(57, 31)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(145, 13)
        Me.Label8.TabIndex = 2
        Me.Label8.Text = "Module Length (Along X-axis)"
        '
        'labelModWid
        '
        Me.labelModWid.AutoSize = True
        Me.labelModWid.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelModWid.Location = New System.Drawing.Point(57, 57)
        Me.labelModWid.Name = "labelModWid"
        Me.labelModWid.Size = New System.Drawing.Size(140, 13)
        Me.labelModWid.TabIndex = 3
        Me.labelModWid.Text = "Module Width (Along Y-axis)"
        '
        'ButtonSave
        '
        Me.ButtonSave.Location = New System.Drawing.Point(225, 90)
        Me.ButtonSave.Name = "ButtonSave"
        Me.ButtonSave.Size = New System.Drawing.Size(75, 23)
        Me.ButtonSave.TabIndex = 0
        Me.ButtonSave.Text = "OK"
        Me.ButtonSave.UseVisualStyleBackColor = True
        '
        'ButtonCancel
        '
        Me.ButtonCancel.Location = New System.Drawing.Point(82, 90)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(75, 23)
        Me.ButtonCancel.TabIndex = 4
        Me.ButtonCancel.Text = "Cancel"
        Me.ButtonCancel.UseVisualStyleBackColor = True
        '
        'VIPHardDimensions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(359, 152)
        Me.ControlBox = False
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.textHardModuleWidth)
        Me.Controls.Add(Me.ButtonSave)
        Me.Controls.Add(Me.textHardModuleLength)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.labelModWid)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "VIPHardDimensions"
        Me.Text = "Hard Module Dimensions"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents textHardModuleWidth As System.Windows.Forms.TextBox
    Friend WithEvents textHardModuleLength As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents labelModWid As System.Windows.Forms.Label
    Friend WithEvents ButtonSave As System.Windows.Forms.Button
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button

End Class
