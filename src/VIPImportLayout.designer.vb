<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class VIPImportLayout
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(VIPImportLayout))
        Me.groupDataType = New System.Windows.Forms.GroupBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.radioCentriods = New System.Windows.Forms.RadioButton
        Me.radioCentriodD = New System.Windows.Forms.RadioButton
        Me.radioLLC = New System.Windows.Forms.RadioButton
        Me.radioLLCD = New System.Windows.Forms.RadioButton
        Me.radioLLUR = New System.Windows.Forms.RadioButton
        Me.radioFourCorners = New System.Windows.Forms.RadioButton
        Me.Label1 = New System.Windows.Forms.Label
        Me.buttonImport = New System.Windows.Forms.Button
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.buttonCancel = New System.Windows.Forms.Button
        Me.groupDataType.SuspendLayout()
        Me.SuspendLayout()
        '
        'groupDataType
        '
        Me.groupDataType.Controls.Add(Me.Label3)
        Me.groupDataType.Controls.Add(Me.Label2)
        Me.groupDataType.Controls.Add(Me.radioCentriods)
        Me.groupDataType.Controls.Add(Me.radioCentriodD)
        Me.groupDataType.Controls.Add(Me.radioLLC)
        Me.groupDataType.Controls.Add(Me.radioLLCD)
        Me.groupDataType.Controls.Add(Me.radioLLUR)
        Me.groupDataType.Controls.Add(Me.radioFourCorners)
        Me.groupDataType.Location = New System.Drawing.Point(12, 12)
        Me.groupDataType.Name = "groupDataType"
        Me.groupDataType.Size = New System.Drawing.Size(568, 246)
        Me.groupDataType.TabIndex = 0
        Me.groupDataType.TabStop = False
        Me.groupDataType.Text = "Input data options (data items required on each line of input data)"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(10, 113)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(162, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Problems with Soft modules"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(6, 34)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(290, 13)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Problems with Hard modules only (No soft module)"
        '
        'radioCentriods
        '
        Me.radioCentriods.AutoSize = True
        Me.radioCentriods.Location = New System.Drawing.Point(26, 73)
        Me.radioCentriods.Name = "radioCentriods"
        Me.radioCentriods.Size = New System.Drawing.Size(269, 17)
        Me.radioCentriods.TabIndex = 1
        Me.radioCentriods.Text = "I,Xc,Yc (Module Id,coordinates of module centroids)"
        Me.radioCentriods.UseVisualStyleBackColor = True
        '
        'radioCentriodD
        '
        Me.radioCentriodD.AutoSize = True
        Me.radioCentriodD.Location = New System.Drawing.Point(26, 225)
        Me.radioCentriodD.Name = "radioCentriodD"
        Me.radioCentriodD.Size = New System.Drawing.Size(337, 17)
        Me.radioCentriodD.TabIndex = 5
        Me.radioCentriodD.Text = "I,Xc,Yc,L,W (Module Id, coordinates of centroids and  dimensions)"
        Me.radioCentriodD.UseVisualStyleBackColor = True
        '
        'radioLLC
        '
        Me.radioLLC.AutoSize = True
        Me.radioLLC.Checked = True
        Me.radioLLC.Location = New System.Drawing.Point(26, 50)
        Me.radioLLC.Name = "radioLLC"
        Me.radioLLC.Size = New System.Drawing.Size(326, 17)
        Me.radioLLC.TabIndex = 0
        Me.radioLLC.TabStop = True
        Me.radioLLC.Text = "I,X1,Y1 (Module Id,coordinates of lower left corners of modules )"
        Me.radioLLC.UseVisualStyleBackColor = True
        '
        'radioLLCD
        '
        Me.radioLLCD.AutoSize = True
        Me.radioLLCD.Location = New System.Drawing.Point(26, 196)
        Me.radioLLCD.Name = "radioLLCD"
        Me.radioLLCD.Size = New System.Drawing.Size(371, 17)
        Me.radioLLCD.TabIndex = 4
        Me.radioLLCD.Text = "I,X1,Y1,L,W (Module Id,coordinates of lower left corners and  dimensions)"
        Me.radioLLCD.UseVisualStyleBackColor = True
        '
        'radioLLUR
        '
        Me.radioLLUR.AutoSize = True
        Me.radioLLUR.Location = New System.Drawing.Point(26, 167)
        Me.radioLLUR.Name = "radioLLUR"
        Me.radioLLUR.Size = New System.Drawing.Size(437, 17)
        Me.radioLLUR.TabIndex = 3
        Me.radioLLUR.Text = "I, X1,Y1,X3,Y3 (Module ID,coordinates of lower left and upper right corners of mod" & _
            "ules) "
        Me.radioLLUR.UseVisualStyleBackColor = True
        '
        'radioFourCorners
        '
        Me.radioFourCorners.AutoSize = True
        Me.radioFourCorners.Location = New System.Drawing.Point(26, 138)
        Me.radioFourCorners.Name = "radioFourCorners"
        Me.radioFourCorners.Size = New System.Drawing.Size(529, 17)
        Me.radioFourCorners.TabIndex = 2
        Me.radioFourCorners.Text = "I,X1,Y1,X2,Y2,X3,Y3,X4,Y4 (Module Id,coordinates of four corners starting from low" & _
            "er left corner clockwise)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.radioFourCorners.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.CornflowerBlue
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(9, 278)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(667, 16)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Note: The data must be in CSV format  i.e. the items on each line of input data m" & _
            "ust be seperated by comma or space or both."
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'buttonImport
        '
        Me.buttonImport.Location = New System.Drawing.Point(601, 190)
        Me.buttonImport.Name = "buttonImport"
        Me.buttonImport.Size = New System.Drawing.Size(75, 23)
        Me.buttonImport.TabIndex = 2
        Me.buttonImport.Text = "Import"
        Me.buttonImport.UseVisualStyleBackColor = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'buttonCancel
        '
        Me.buttonCancel.Location = New System.Drawing.Point(601, 235)
        Me.buttonCancel.Name = "buttonCancel"
        Me.buttonCancel.Size = New System.Drawing.Size(75, 23)
        Me.buttonCancel.TabIndex = 3
        Me.buttonCancel.Text = "Quit"
        Me.buttonCancel.UseVisualStyleBackColor = True
        '
        'VIPImportLayout
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(688, 318)
        Me.Controls.Add(Me.groupDataType)
        Me.Controls.Add(Me.buttonCancel)
        Me.Controls.Add(Me.buttonImport)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "VIPImportLayout"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "VIPImportLayout"
        Me.groupDataType.ResumeLayout(False)
        Me.groupDataType.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents groupDataType As System.Windows.Forms.GroupBox
    Friend WithEvents radioCentriodD As System.Windows.Forms.RadioButton
    Friend WithEvents radioLLCD As System.Windows.Forms.RadioButton
    Friend WithEvents radioLLUR As System.Windows.Forms.RadioButton
    Friend WithEvents radioFourCorners As System.Windows.Forms.RadioButton
    Friend WithEvents radioCentriods As System.Windows.Forms.RadioButton
    Friend WithEvents radioLLC As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents buttonImport As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents buttonCancel As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
