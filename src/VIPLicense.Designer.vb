<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class VIPLicense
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(VIPLicense))
        Me.GroupBoxDetails = New System.Windows.Forms.GroupBox
        Me.LabelExpiryDateValue = New System.Windows.Forms.Label
        Me.LabelIssueDateValue = New System.Windows.Forms.Label
        Me.LabelIDNumber = New System.Windows.Forms.Label
        Me.LabelBlocks = New System.Windows.Forms.Label
        Me.LabelVersionName = New System.Windows.Forms.Label
        Me.LabelTypeName = New System.Windows.Forms.Label
        Me.LabelLicenseeName = New System.Windows.Forms.Label
        Me.LabelExpiryDate = New System.Windows.Forms.Label
        Me.LabelIssueDate = New System.Windows.Forms.Label
        Me.LabelID = New System.Windows.Forms.Label
        Me.LabelVersion = New System.Windows.Forms.Label
        Me.LabelType = New System.Windows.Forms.Label
        Me.LabelLicensee = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBoxDetails.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBoxDetails
        '
        Me.GroupBoxDetails.BackColor = System.Drawing.Color.White
        Me.GroupBoxDetails.Controls.Add(Me.LabelExpiryDateValue)
        Me.GroupBoxDetails.Controls.Add(Me.LabelIssueDateValue)
        Me.GroupBoxDetails.Controls.Add(Me.LabelIDNumber)
        Me.GroupBoxDetails.Controls.Add(Me.LabelBlocks)
        Me.GroupBoxDetails.Controls.Add(Me.LabelVersionName)
        Me.GroupBoxDetails.Controls.Add(Me.LabelTypeName)
        Me.GroupBoxDetails.Controls.Add(Me.LabelLicenseeName)
        Me.GroupBoxDetails.Controls.Add(Me.LabelExpiryDate)
        Me.GroupBoxDetails.Controls.Add(Me.LabelIssueDate)
        Me.GroupBoxDetails.Controls.Add(Me.LabelID)
        Me.GroupBoxDetails.Controls.Add(Me.Label1)
        Me.GroupBoxDetails.Controls.Add(Me.LabelVersion)
        Me.GroupBoxDetails.Controls.Add(Me.LabelType)
        Me.GroupBoxDetails.Controls.Add(Me.LabelLicensee)
        Me.GroupBoxDetails.Location = New System.Drawing.Point(28, 12)
        Me.GroupBoxDetails.Name = "GroupBoxDetails"
        Me.GroupBoxDetails.Size = New System.Drawing.Size(621, 273)
        Me.GroupBoxDetails.TabIndex = 4
        Me.GroupBoxDetails.TabStop = False
        '
        'LabelExpiryDateValue
        '
        Me.LabelExpiryDateValue.AutoSize = True
        Me.LabelExpiryDateValue.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelExpiryDateValue.ForeColor = System.Drawing.Color.SteelBlue
        Me.LabelExpiryDateValue.Location = New System.Drawing.Point(137, 211)
        Me.LabelExpiryDateValue.Name = "LabelExpiryDateValue"
        Me.LabelExpiryDateValue.Size = New System.Drawing.Size(103, 15)
        Me.LabelExpiryDateValue.TabIndex = 16
        Me.LabelExpiryDateValue.Text = "Feb. 10 , 2009 "
        '
        'LabelIssueDateValue
        '
        Me.LabelIssueDateValue.AutoSize = True
        Me.LabelIssueDateValue.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelIssueDateValue.ForeColor = System.Drawing.Color.SteelBlue
        Me.LabelIssueDateValue.Location = New System.Drawing.Point(137, 182)
        Me.LabelIssueDateValue.Name = "LabelIssueDateValue"
        Me.LabelIssueDateValue.Size = New System.Drawing.Size(98, 15)
        Me.LabelIssueDateValue.TabIndex = 15
        Me.LabelIssueDateValue.Text = "Jan. 12 , 2008"
        '
        'LabelIDNumber
        '
        Me.LabelIDNumber.AutoSize = True
        Me.LabelIDNumber.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelIDNumber.ForeColor = System.Drawing.Color.SteelBlue
        Me.LabelIDNumber.Location = New System.Drawing.Point(137, 151)
        Me.LabelIDNumber.Name = "LabelIDNumber"
        Me.LabelIDNumber.Size = New System.Drawing.Size(127, 15)
        Me.LabelIDNumber.TabIndex = 14
        Me.LabelIDNumber.Text = "LIC00000000-SMP"
        '
        'LabelBlocks
        '
        Me.LabelBlocks.AutoSize = True
        Me.LabelBlocks.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelBlocks.ForeColor = System.Drawing.Color.SteelBlue
        Me.LabelBlocks.Location = New System.Drawing.Point(139, 102)
        Me.LabelBlocks.Name = "LabelBlocks"
        Me.LabelBlocks.Size = New System.Drawing.Size(31, 15)
        Me.LabelBlocks.TabIndex = 11
        Me.LabelBlocks.Text = "125"
        '
        'LabelVersionName
        '
        Me.LabelVersionName.AutoSize = True
        Me.LabelVersionName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelVersionName.ForeColor = System.Drawing.Color.SteelBlue
        Me.LabelVersionName.Location = New System.Drawing.Point(137, 78)
        Me.LabelVersionName.Name = "LabelVersionName"
        Me.LabelVersionName.Size = New System.Drawing.Size(87, 15)
        Me.LabelVersionName.TabIndex = 9
        Me.LabelVersionName.Text = "Professional"
        '
        'LabelTypeName
        '
        Me.LabelTypeName.AutoSize = True
        Me.LabelTypeName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelTypeName.ForeColor = System.Drawing.Color.SteelBlue
        Me.LabelTypeName.Location = New System.Drawing.Point(137, 49)
        Me.LabelTypeName.Name = "LabelTypeName"
        Me.LabelTypeName.Size = New System.Drawing.Size(83, 15)
        Me.LabelTypeName.TabIndex = 8
        Me.LabelTypeName.Text = "Educational"
        '
        'LabelLicenseeName
        '
        Me.LabelLicenseeName.AutoSize = True
        Me.LabelLicenseeName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelLicenseeName.ForeColor = System.Drawing.Color.SteelBlue
        Me.LabelLicenseeName.Location = New System.Drawing.Point(137, 20)
        Me.LabelLicenseeName.Name = "LabelLicenseeName"
        Me.LabelLicenseeName.Size = New System.Drawing.Size(308, 15)
        Me.LabelLicenseeName.TabIndex = 7
        Me.LabelLicenseeName.Text = "Example College of Engineering, Springfield"
        '
        'LabelExpiryDate
        '
        Me.LabelExpiryDate.AutoSize = True
        Me.LabelExpiryDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelExpiryDate.Location = New System.Drawing.Point(17, 208)
        Me.LabelExpiryDate.Name = "LabelExpiryDate"
        Me.LabelExpiryDate.Size = New System.Drawing.Size(80, 17)
        Me.LabelExpiryDate.TabIndex = 6
        Me.LabelExpiryDate.Text = "Expiry Date"
        '
        'LabelIssueDate
        '
        Me.LabelIssueDate.AutoSize = True
        Me.LabelIssueDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelIssueDate.Location = New System.Drawing.Point(17, 178)
        Me.LabelIssueDate.Name = "LabelIssueDate"
        Me.LabelIssueDate.Size = New System.Drawing.Size(75, 17)
        Me.LabelIssueDate.TabIndex = 5
        Me.LabelIssueDate.Text = "Issue Date"
        '
        'LabelID
        '
        Me.LabelID.AutoSize = True
        Me.LabelID.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelID.Location = New System.Drawing.Point(17, 149)
        Me.LabelID.Name = "LabelID"
        Me.LabelID.Size = New System.Drawing.Size(74, 17)
        Me.LabelID.TabIndex = 4
        Me.LabelID.Text = "License ID"
        '
        'LabelVersion
        '
        Me.LabelVersion.AutoSize = True
        Me.LabelVersion.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelVersion.Location = New System.Drawing.Point(17, 74)
        Me.LabelVersion.Name = "LabelVersion"
        Me.LabelVersion.Size = New System.Drawing.Size(56, 17)
        Me.LabelVersion.TabIndex = 2
        Me.LabelVersion.Text = "Version"
        '
        'LabelType
        '
        Me.LabelType.AutoSize = True
        Me.LabelType.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelType.Location = New System.Drawing.Point(17, 45)
        Me.LabelType.Name = "LabelType"
        Me.LabelType.Size = New System.Drawing.Size(93, 17)
        Me.LabelType.TabIndex = 1
        Me.LabelType.Text = "License Type"
        '
        'LabelLicensee
        '
        Me.LabelLicensee.AutoSize = True
        Me.LabelLicensee.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelLicensee.Location = New System.Drawing.Point(17, 16)
        Me.LabelLicensee.Name = "LabelLicensee"
        Me.LabelLicensee.Size = New System.Drawing.Size(65, 17)
        Me.LabelLicensee.TabIndex = 0
        Me.LabelLicensee.Text = "Licensee"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(17, 100)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(116, 17)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Modules allowed:"
        '
        'VIPLicense
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(661, 309)
        Me.Controls.Add(Me.GroupBoxDetails)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "VIPLicense"
        Me.Text = "VIPLicense"
        Me.GroupBoxDetails.ResumeLayout(False)
        Me.GroupBoxDetails.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBoxDetails As System.Windows.Forms.GroupBox
    Friend WithEvents LabelExpiryDateValue As System.Windows.Forms.Label
    Friend WithEvents LabelIssueDateValue As System.Windows.Forms.Label
    Friend WithEvents LabelIDNumber As System.Windows.Forms.Label
    Friend WithEvents LabelBlocks As System.Windows.Forms.Label
    Friend WithEvents LabelVersionName As System.Windows.Forms.Label
    Friend WithEvents LabelTypeName As System.Windows.Forms.Label
    Friend WithEvents LabelLicenseeName As System.Windows.Forms.Label
    Friend WithEvents LabelExpiryDate As System.Windows.Forms.Label
    Friend WithEvents LabelIssueDate As System.Windows.Forms.Label
    Friend WithEvents LabelID As System.Windows.Forms.Label
    Friend WithEvents LabelVersion As System.Windows.Forms.Label
    Friend WithEvents LabelType As System.Windows.Forms.Label
    Friend WithEvents LabelLicensee As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
