<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class VIPImportModules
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(VIPImportModules))
        Me.groupDataType = New System.Windows.Forms.GroupBox()
        Me.radioWithSerialNumber = New System.Windows.Forms.RadioButton()
        Me.buttonCancel = New System.Windows.Forms.Button()
        Me.radioWithoutSerialNumber = New System.Windows.Forms.RadioButton()
        Me.buttonImport = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.groupDataType.SuspendLayout()
        Me.SuspendLayout()
        '
        'groupDataType
        '
        Me.groupDataType.Controls.Add(Me.radioWithSerialNumber)
        Me.groupDataType.Controls.Add(Me.buttonCancel)
        Me.groupDataType.Controls.Add(Me.radioWithoutSerialNumber)
        Me.groupDataType.Controls.Add(Me.buttonImport)
        Me.groupDataType.Location = New System.Drawing.Point(12, 12)
        Me.groupDataType.Name = "groupDataType"
        Me.groupDataType.Size = New System.Drawing.Size(629, 133)
        Me.groupDataType.TabIndex = 0
        Me.groupDataType.TabStop = False
        Me.groupDataType.Text = "Data items required on each line of input data"
        '
        'radioWithSerialNumber
        '
        Me.radioWithSerialNumber.AutoSize = True
        Me.radioWithSerialNumber.Checked = True
        Me.radioWithSerialNumber.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radioWithSerialNumber.Location = New System.Drawing.Point(15, 29)
        Me.radioWithSerialNumber.Name = "radioWithSerialNumber"
        Me.radioWithSerialNumber.Size = New System.Drawing.Size(224, 18)
        Me.radioWithSerialNumber.TabIndex = 0
        Me.radioWithSerialNumber.TabStop = True
        Me.radioWithSerialNumber.Text = "Module data line starts with a serial number"
        Me.radioWithSerialNumber.UseVisualStyleBackColor = True
        '
        'buttonCancel
        '
        Me.buttonCancel.Location = New System.Drawing.Point(531, 104)
        Me.buttonCancel.Name = "buttonCancel"
        Me.buttonCancel.Size = New System.Drawing.Size(75, 23)
        Me.buttonCancel.TabIndex = 3
        Me.buttonCancel.Text = "Quit"
        Me.buttonCancel.UseVisualStyleBackColor = True
        '
        'radioWithoutSerialNumber
        '
        Me.radioWithoutSerialNumber.AutoSize = True
        Me.radioWithoutSerialNumber.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radioWithoutSerialNumber.Location = New System.Drawing.Point(15, 71)
        Me.radioWithoutSerialNumber.Name = "radioWithoutSerialNumber"
        Me.radioWithoutSerialNumber.Size = New System.Drawing.Size(183, 18)
        Me.radioWithoutSerialNumber.TabIndex = 2
        Me.radioWithoutSerialNumber.Text = "Module data without serial number"
        Me.radioWithoutSerialNumber.UseVisualStyleBackColor = True
        '
        'buttonImport
        '
        Me.buttonImport.Location = New System.Drawing.Point(64, 104)
        Me.buttonImport.Name = "buttonImport"
        Me.buttonImport.Size = New System.Drawing.Size(75, 23)
        Me.buttonImport.TabIndex = 2
        Me.buttonImport.Text = "Import"
        Me.buttonImport.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.CornflowerBlue
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(12, 148)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(629, 16)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Note: The data must be in CSV format  i.e. the items on each line of input data m" & _
            "ust be seperated by commas ."
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'VIPImportModules
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(650, 177)
        Me.Controls.Add(Me.groupDataType)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "VIPImportModules"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "VIP-RALBEVO 10 - Import Modules"
        Me.groupDataType.ResumeLayout(False)
        Me.groupDataType.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents groupDataType As System.Windows.Forms.GroupBox
    Friend WithEvents radioWithoutSerialNumber As System.Windows.Forms.RadioButton
    Friend WithEvents radioWithSerialNumber As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents buttonImport As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents buttonCancel As System.Windows.Forms.Button
End Class
