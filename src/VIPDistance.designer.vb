<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class VIPDistance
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(VIPDistance))
        Me.textUB = New System.Windows.Forms.TextBox
        Me.comboModuleJ = New System.Windows.Forms.ComboBox
        Me.comboModuleI = New System.Windows.Forms.ComboBox
        Me.buttonDelete = New System.Windows.Forms.Button
        Me.buttonAdd = New System.Windows.Forms.Button
        Me.labelUB = New System.Windows.Forms.Label
        Me.labelModuleJ = New System.Windows.Forms.Label
        Me.labelModuleI = New System.Windows.Forms.Label
        Me.buttonOK = New System.Windows.Forms.Button
        Me.ButtonCancel = New System.Windows.Forms.Button
        Me.ListView1 = New System.Windows.Forms.ListView
        Me.SuspendLayout()
        '
        'textUB
        '
        Me.textUB.Location = New System.Drawing.Point(396, 26)
        Me.textUB.Name = "textUB"
        Me.textUB.Size = New System.Drawing.Size(67, 20)
        Me.textUB.TabIndex = 8
        Me.textUB.Text = "9999"
        '
        'comboModuleJ
        '
        Me.comboModuleJ.FormattingEnabled = True
        Me.comboModuleJ.Location = New System.Drawing.Point(334, 25)
        Me.comboModuleJ.Name = "comboModuleJ"
        Me.comboModuleJ.Size = New System.Drawing.Size(62, 21)
        Me.comboModuleJ.TabIndex = 7
        '
        'comboModuleI
        '
        Me.comboModuleI.FormattingEnabled = True
        Me.comboModuleI.Location = New System.Drawing.Point(272, 25)
        Me.comboModuleI.Name = "comboModuleI"
        Me.comboModuleI.Size = New System.Drawing.Size(62, 21)
        Me.comboModuleI.TabIndex = 6
        '
        'buttonDelete
        '
        Me.buttonDelete.Location = New System.Drawing.Point(315, 113)
        Me.buttonDelete.Name = "buttonDelete"
        Me.buttonDelete.Size = New System.Drawing.Size(117, 25)
        Me.buttonDelete.TabIndex = 5
        Me.buttonDelete.Text = "Delete selected row"
        Me.buttonDelete.UseVisualStyleBackColor = True
        '
        'buttonAdd
        '
        Me.buttonAdd.Location = New System.Drawing.Point(315, 61)
        Me.buttonAdd.Name = "buttonAdd"
        Me.buttonAdd.Size = New System.Drawing.Size(117, 25)
        Me.buttonAdd.TabIndex = 3
        Me.buttonAdd.Text = "<< Add/Replace"
        Me.buttonAdd.UseVisualStyleBackColor = True
        '
        'labelUB
        '
        Me.labelUB.AutoSize = True
        Me.labelUB.Location = New System.Drawing.Point(394, 10)
        Me.labelUB.Name = "labelUB"
        Me.labelUB.Size = New System.Drawing.Size(70, 13)
        Me.labelUB.TabIndex = 2
        Me.labelUB.Text = "Upper Bound"
        '
        'labelModuleJ
        '
        Me.labelModuleJ.AutoSize = True
        Me.labelModuleJ.Location = New System.Drawing.Point(340, 10)
        Me.labelModuleJ.Name = "labelModuleJ"
        Me.labelModuleJ.Size = New System.Drawing.Size(50, 13)
        Me.labelModuleJ.TabIndex = 1
        Me.labelModuleJ.Text = "Module J"
        '
        'labelModuleI
        '
        Me.labelModuleI.AutoSize = True
        Me.labelModuleI.Location = New System.Drawing.Point(279, 10)
        Me.labelModuleI.Name = "labelModuleI"
        Me.labelModuleI.Size = New System.Drawing.Size(48, 13)
        Me.labelModuleI.TabIndex = 0
        Me.labelModuleI.Text = "Module I"
        '
        'buttonOK
        '
        Me.buttonOK.Location = New System.Drawing.Point(315, 167)
        Me.buttonOK.Name = "buttonOK"
        Me.buttonOK.Size = New System.Drawing.Size(117, 25)
        Me.buttonOK.TabIndex = 4
        Me.buttonOK.Text = "OK"
        Me.buttonOK.UseVisualStyleBackColor = True
        '
        'ButtonCancel
        '
        Me.ButtonCancel.Location = New System.Drawing.Point(315, 205)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(117, 25)
        Me.ButtonCancel.TabIndex = 5
        Me.ButtonCancel.Text = "Cancel"
        Me.ButtonCancel.UseVisualStyleBackColor = True
        '
        'ListView1
        '
        Me.ListView1.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.ListView1.FullRowSelect = True
        Me.ListView1.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.ListView1.HideSelection = False
        Me.ListView1.Location = New System.Drawing.Point(3, 10)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(265, 220)
        Me.ListView1.TabIndex = 6
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'VIPDistance
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(471, 245)
        Me.Controls.Add(Me.buttonAdd)
        Me.Controls.Add(Me.buttonDelete)
        Me.Controls.Add(Me.ListView1)
        Me.Controls.Add(Me.textUB)
        Me.Controls.Add(Me.comboModuleJ)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.comboModuleI)
        Me.Controls.Add(Me.buttonOK)
        Me.Controls.Add(Me.labelModuleI)
        Me.Controls.Add(Me.labelUB)
        Me.Controls.Add(Me.labelModuleJ)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "VIPDistance"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Inter-module Distance Constraint"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents textUB As System.Windows.Forms.TextBox
    Friend WithEvents comboModuleJ As System.Windows.Forms.ComboBox
    Friend WithEvents comboModuleI As System.Windows.Forms.ComboBox
    Friend WithEvents buttonDelete As System.Windows.Forms.Button
    Friend WithEvents buttonAdd As System.Windows.Forms.Button
    Friend WithEvents labelUB As System.Windows.Forms.Label
    Friend WithEvents labelModuleJ As System.Windows.Forms.Label
    Friend WithEvents labelModuleI As System.Windows.Forms.Label
    Friend WithEvents buttonOK As System.Windows.Forms.Button
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
End Class
