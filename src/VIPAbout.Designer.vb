<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class VIPAbout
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(VIPAbout))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.OK_Button = New System.Windows.Forms.Button
        Me.LabelTitle = New System.Windows.Forms.Label
        Me.LabelVersion = New System.Windows.Forms.Label
        Me.LabelCopyRights = New System.Windows.Forms.Label
        Me.LabelRights = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.PictureBoxIcon = New System.Windows.Forms.PictureBox
        Me.BRIRARIAPictureBox = New System.Windows.Forms.PictureBox
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.PictureBoxIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BRIRARIAPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 0, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(374, 492)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(109, 29)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(10, 3)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(88, 23)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "OK"
        '
        'LabelTitle
        '
        Me.LabelTitle.AutoSize = True
        Me.LabelTitle.Font = New System.Drawing.Font("Calibri", 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelTitle.Location = New System.Drawing.Point(160, 119)
        Me.LabelTitle.Name = "LabelTitle"
        Me.LabelTitle.Size = New System.Drawing.Size(168, 24)
        Me.LabelTitle.TabIndex = 8
        Me.LabelTitle.Text = "VIP-RALBEVO 2010"
        '
        'LabelVersion
        '
        Me.LabelVersion.AutoSize = True
        Me.LabelVersion.Location = New System.Drawing.Point(161, 156)
        Me.LabelVersion.Name = "LabelVersion"
        Me.LabelVersion.Size = New System.Drawing.Size(63, 13)
        Me.LabelVersion.TabIndex = 9
        Me.LabelVersion.Text = "Build : 1.0.0"
        '
        'LabelCopyRights
        '
        Me.LabelCopyRights.AutoSize = True
        Me.LabelCopyRights.Location = New System.Drawing.Point(161, 187)
        Me.LabelCopyRights.Name = "LabelCopyRights"
        Me.LabelCopyRights.Size = New System.Drawing.Size(198, 13)
        Me.LabelCopyRights.TabIndex = 11
        Me.LabelCopyRights.Text = "2010 Northwind Layout Tools."
        '
        'LabelRights
        '
        Me.LabelRights.AutoSize = True
        Me.LabelRights.Location = New System.Drawing.Point(161, 218)
        Me.LabelRights.Name = "LabelRights"
        Me.LabelRights.Size = New System.Drawing.Size(93, 13)
        Me.LabelRights.TabIndex = 12
        Me.LabelRights.Text = "All rights reserved."
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(7, 260)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(484, 26)
        Me.Label1.TabIndex = 13
        Me.Label1.Text = "A computer-aided engineering tool for general-purpose floor plan layout optimizat" & _
            "ion. "
        '
        'Label2
        '
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label2.Location = New System.Drawing.Point(12, 291)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(471, 87)
        Me.Label2.TabIndex = 14
        Me.Label2.Text = resources.GetString("Label2.Text")
        '
        'Label3
        '
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label3.Location = New System.Drawing.Point(12, 403)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(471, 72)
        Me.Label3.TabIndex = 15
        Me.Label3.Text = resources.GetString("Label3.Text")
        '
        'PictureBoxIcon
        '
        Me.PictureBoxIcon.Image = My.Resources.Resources.RALBEVO_2010_Large_red
        Me.PictureBoxIcon.Location = New System.Drawing.Point(9, 110)
        Me.PictureBoxIcon.Name = "PictureBoxIcon"
        Me.PictureBoxIcon.Size = New System.Drawing.Size(130, 130)
        Me.PictureBoxIcon.TabIndex = 10
        Me.PictureBoxIcon.TabStop = False
        '
        'BRIRARIAPictureBox
        '
        Me.BRIRARIAPictureBox.Image = My.Resources.Resources.briraria
        Me.BRIRARIAPictureBox.Location = New System.Drawing.Point(47, 12)
        Me.BRIRARIAPictureBox.Name = "BRIRARIAPictureBox"
        Me.BRIRARIAPictureBox.Size = New System.Drawing.Size(399, 76)
        Me.BRIRARIAPictureBox.TabIndex = 1
        Me.BRIRARIAPictureBox.TabStop = False
        '
        'VIPAbout
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(495, 533)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.LabelRights)
        Me.Controls.Add(Me.LabelCopyRights)
        Me.Controls.Add(Me.PictureBoxIcon)
        Me.Controls.Add(Me.LabelVersion)
        Me.Controls.Add(Me.LabelTitle)
        Me.Controls.Add(Me.BRIRARIAPictureBox)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "VIPAbout"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "About VIP-RALBEVO "
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.PictureBoxIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BRIRARIAPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents BRIRARIAPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents LabelTitle As System.Windows.Forms.Label
    Friend WithEvents LabelVersion As System.Windows.Forms.Label
    Friend WithEvents PictureBoxIcon As System.Windows.Forms.PictureBox
    Friend WithEvents LabelCopyRights As System.Windows.Forms.Label
    Friend WithEvents LabelRights As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label

End Class
