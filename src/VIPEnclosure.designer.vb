<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class VIPEnclosure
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(VIPEnclosure))
        Me.groupEnclosureAR = New System.Windows.Forms.GroupBox
        Me.textEnclosureAR = New System.Windows.Forms.TextBox
        Me.radioEnclosureAR = New System.Windows.Forms.RadioButton
        Me.radioNone = New System.Windows.Forms.RadioButton
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.buttonOK = New System.Windows.Forms.Button
        Me.ButtonCancel = New System.Windows.Forms.Button
        Me.groupEnclosureAR.SuspendLayout()
        Me.SuspendLayout()
        '
        'groupEnclosureAR
        '
        Me.groupEnclosureAR.Controls.Add(Me.textEnclosureAR)
        Me.groupEnclosureAR.Controls.Add(Me.radioEnclosureAR)
        Me.groupEnclosureAR.Controls.Add(Me.radioNone)
        Me.groupEnclosureAR.Location = New System.Drawing.Point(12, 24)
        Me.groupEnclosureAR.Name = "groupEnclosureAR"
        Me.groupEnclosureAR.Size = New System.Drawing.Size(305, 150)
        Me.groupEnclosureAR.TabIndex = 0
        Me.groupEnclosureAR.TabStop = False
        Me.groupEnclosureAR.Text = "Enclosure Aspect Ratio (Desired Value)"
        '
        'textEnclosureAR
        '
        Me.textEnclosureAR.Location = New System.Drawing.Point(194, 98)
        Me.textEnclosureAR.Name = "textEnclosureAR"
        Me.textEnclosureAR.Size = New System.Drawing.Size(81, 20)
        Me.textEnclosureAR.TabIndex = 2
        '
        'radioEnclosureAR
        '
        Me.radioEnclosureAR.AutoSize = True
        Me.radioEnclosureAR.Location = New System.Drawing.Point(33, 98)
        Me.radioEnclosureAR.Name = "radioEnclosureAR"
        Me.radioEnclosureAR.Size = New System.Drawing.Size(136, 17)
        Me.radioEnclosureAR.TabIndex = 1
        Me.radioEnclosureAR.TabStop = True
        Me.radioEnclosureAR.Text = "Enclosure Aspect Ratio"
        Me.radioEnclosureAR.UseVisualStyleBackColor = True
        '
        'radioNone
        '
        Me.radioNone.AutoSize = True
        Me.radioNone.Location = New System.Drawing.Point(33, 41)
        Me.radioNone.Name = "radioNone"
        Me.radioNone.Size = New System.Drawing.Size(171, 17)
        Me.radioNone.TabIndex = 0
        Me.radioNone.TabStop = True
        Me.radioNone.Text = "None ( Default for best results )"
        Me.radioNone.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Location = New System.Drawing.Point(12, 199)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(453, 165)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Tips"
        '
        'buttonOK
        '
        Me.buttonOK.Location = New System.Drawing.Point(375, 93)
        Me.buttonOK.Name = "buttonOK"
        Me.buttonOK.Size = New System.Drawing.Size(90, 23)
        Me.buttonOK.TabIndex = 4
        Me.buttonOK.Text = "OK"
        Me.buttonOK.UseVisualStyleBackColor = True
        '
        'ButtonCancel
        '
        Me.ButtonCancel.Location = New System.Drawing.Point(375, 137)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(90, 23)
        Me.ButtonCancel.TabIndex = 5
        Me.ButtonCancel.Text = "Cancel"
        Me.ButtonCancel.UseVisualStyleBackColor = True
        '
        'VIPEnclosure
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(486, 185)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.buttonOK)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.groupEnclosureAR)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "VIPEnclosure"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Enclosure Aspect Ratio"
        Me.groupEnclosureAR.ResumeLayout(False)
        Me.groupEnclosureAR.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents groupEnclosureAR As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents textEnclosureAR As System.Windows.Forms.TextBox
    Friend WithEvents radioEnclosureAR As System.Windows.Forms.RadioButton
    Friend WithEvents radioNone As System.Windows.Forms.RadioButton
    Friend WithEvents buttonOK As System.Windows.Forms.Button
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
End Class
