<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class VIPAnchor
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(VIPAnchor))
        Me.groupZoom = New System.Windows.Forms.GroupBox
        Me.ButtonZoomOutAnchor = New System.Windows.Forms.Button
        Me.ButtonZoomInAnchor = New System.Windows.Forms.Button
        Me.ButtonZoomAllAnchor = New System.Windows.Forms.Button
        Me.groupGrid = New System.Windows.Forms.GroupBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.checkSnapOn = New System.Windows.Forms.CheckBox
        Me.textGridSize = New System.Windows.Forms.TextBox
        Me.buttonUndo = New System.Windows.Forms.Button
        Me.buttonOK = New System.Windows.Forms.Button
        Me.labelGrid = New System.Windows.Forms.Label
        Me.LabelDatagridviewTips = New System.Windows.Forms.Label
        Me.LabelPictureBoxTips = New System.Windows.Forms.Label
        Me.ButtonCancel = New System.Windows.Forms.Button
        Me.DataGridViewAnchor = New System.Windows.Forms.DataGridView
        Me.LabelTipZoom = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.pictureAnchor = New System.Windows.Forms.PictureBox
        Me.ButtonPlaceSelected = New System.Windows.Forms.Button
        Me.groupZoom.SuspendLayout()
        Me.groupGrid.SuspendLayout()
        CType(Me.DataGridViewAnchor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pictureAnchor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'groupZoom
        '
        Me.groupZoom.Controls.Add(Me.ButtonZoomOutAnchor)
        Me.groupZoom.Controls.Add(Me.ButtonZoomInAnchor)
        Me.groupZoom.Controls.Add(Me.ButtonZoomAllAnchor)
        Me.groupZoom.Location = New System.Drawing.Point(640, 9)
        Me.groupZoom.Name = "groupZoom"
        Me.groupZoom.Size = New System.Drawing.Size(142, 63)
        Me.groupZoom.TabIndex = 0
        Me.groupZoom.TabStop = False
        Me.groupZoom.Text = "Zoom"
        '
        'ButtonZoomOutAnchor
        '
        Me.ButtonZoomOutAnchor.Image = CType(resources.GetObject("ButtonZoomOutAnchor.Image"), System.Drawing.Image)
        Me.ButtonZoomOutAnchor.Location = New System.Drawing.Point(94, 25)
        Me.ButtonZoomOutAnchor.Name = "ButtonZoomOutAnchor"
        Me.ButtonZoomOutAnchor.Size = New System.Drawing.Size(40, 28)
        Me.ButtonZoomOutAnchor.TabIndex = 80
        Me.ButtonZoomOutAnchor.UseVisualStyleBackColor = True
        '
        'ButtonZoomInAnchor
        '
        Me.ButtonZoomInAnchor.Image = CType(resources.GetObject("ButtonZoomInAnchor.Image"), System.Drawing.Image)
        Me.ButtonZoomInAnchor.Location = New System.Drawing.Point(50, 25)
        Me.ButtonZoomInAnchor.Name = "ButtonZoomInAnchor"
        Me.ButtonZoomInAnchor.Size = New System.Drawing.Size(40, 28)
        Me.ButtonZoomInAnchor.TabIndex = 79
        Me.ButtonZoomInAnchor.UseVisualStyleBackColor = True
        '
        'ButtonZoomAllAnchor
        '
        Me.ButtonZoomAllAnchor.Image = CType(resources.GetObject("ButtonZoomAllAnchor.Image"), System.Drawing.Image)
        Me.ButtonZoomAllAnchor.Location = New System.Drawing.Point(6, 25)
        Me.ButtonZoomAllAnchor.Name = "ButtonZoomAllAnchor"
        Me.ButtonZoomAllAnchor.Size = New System.Drawing.Size(40, 28)
        Me.ButtonZoomAllAnchor.TabIndex = 78
        Me.ButtonZoomAllAnchor.UseVisualStyleBackColor = True
        '
        'groupGrid
        '
        Me.groupGrid.BackColor = System.Drawing.Color.Gainsboro
        Me.groupGrid.Controls.Add(Me.Label1)
        Me.groupGrid.Controls.Add(Me.checkSnapOn)
        Me.groupGrid.Controls.Add(Me.textGridSize)
        Me.groupGrid.Location = New System.Drawing.Point(792, 9)
        Me.groupGrid.Name = "groupGrid"
        Me.groupGrid.Size = New System.Drawing.Size(142, 63)
        Me.groupGrid.TabIndex = 1
        Me.groupGrid.TabStop = False
        Me.groupGrid.Text = "Snap"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(57, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(79, 13)
        Me.Label1.TabIndex = 13
        Me.Label1.Text = "Grid/Snap Size"
        '
        'checkSnapOn
        '
        Me.checkSnapOn.AutoSize = True
        Me.checkSnapOn.Location = New System.Drawing.Point(6, 31)
        Me.checkSnapOn.Name = "checkSnapOn"
        Me.checkSnapOn.Size = New System.Drawing.Size(40, 17)
        Me.checkSnapOn.TabIndex = 0
        Me.checkSnapOn.Text = "On"
        Me.checkSnapOn.UseVisualStyleBackColor = True
        '
        'textGridSize
        '
        Me.textGridSize.BackColor = System.Drawing.SystemColors.Window
        Me.textGridSize.Location = New System.Drawing.Point(60, 29)
        Me.textGridSize.Name = "textGridSize"
        Me.textGridSize.Size = New System.Drawing.Size(76, 20)
        Me.textGridSize.TabIndex = 0
        '
        'buttonUndo
        '
        Me.buttonUndo.Location = New System.Drawing.Point(724, 624)
        Me.buttonUndo.Name = "buttonUndo"
        Me.buttonUndo.Size = New System.Drawing.Size(134, 21)
        Me.buttonUndo.TabIndex = 2
        Me.buttonUndo.Text = "Undo Previous Operation"
        Me.buttonUndo.UseVisualStyleBackColor = True
        Me.buttonUndo.Visible = False
        '
        'buttonOK
        '
        Me.buttonOK.Location = New System.Drawing.Point(677, 493)
        Me.buttonOK.Name = "buttonOK"
        Me.buttonOK.Size = New System.Drawing.Size(86, 21)
        Me.buttonOK.TabIndex = 8
        Me.buttonOK.Text = "OK"
        Me.buttonOK.UseVisualStyleBackColor = True
        '
        'labelGrid
        '
        Me.labelGrid.AutoSize = True
        Me.labelGrid.BackColor = System.Drawing.Color.White
        Me.labelGrid.Location = New System.Drawing.Point(30, 15)
        Me.labelGrid.Name = "labelGrid"
        Me.labelGrid.Size = New System.Drawing.Size(22, 13)
        Me.labelGrid.TabIndex = 9
        Me.labelGrid.Text = "0,0"
        '
        'LabelDatagridviewTips
        '
        Me.LabelDatagridviewTips.BackColor = System.Drawing.SystemColors.Info
        Me.LabelDatagridviewTips.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelDatagridviewTips.Location = New System.Drawing.Point(640, 400)
        Me.LabelDatagridviewTips.Name = "LabelDatagridviewTips"
        Me.LabelDatagridviewTips.Size = New System.Drawing.Size(294, 20)
        Me.LabelDatagridviewTips.TabIndex = 1
        Me.LabelDatagridviewTips.Text = "You may modify the valuse in the cells. Click and type in."
        Me.LabelDatagridviewTips.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelPictureBoxTips
        '
        Me.LabelPictureBoxTips.BackColor = System.Drawing.SystemColors.Info
        Me.LabelPictureBoxTips.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelPictureBoxTips.Location = New System.Drawing.Point(0, 493)
        Me.LabelPictureBoxTips.Name = "LabelPictureBoxTips"
        Me.LabelPictureBoxTips.Size = New System.Drawing.Size(628, 20)
        Me.LabelPictureBoxTips.TabIndex = 0
        Me.LabelPictureBoxTips.Text = "Click at the point desired to place LLC of the selected module."
        Me.LabelPictureBoxTips.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ButtonCancel
        '
        Me.ButtonCancel.Location = New System.Drawing.Point(823, 491)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(75, 23)
        Me.ButtonCancel.TabIndex = 12
        Me.ButtonCancel.Text = "Cancel"
        Me.ButtonCancel.UseVisualStyleBackColor = True
        '
        'DataGridViewAnchor
        '
        Me.DataGridViewAnchor.AllowUserToAddRows = False
        Me.DataGridViewAnchor.AllowUserToDeleteRows = False
        Me.DataGridViewAnchor.AllowUserToResizeRows = False
        Me.DataGridViewAnchor.BackgroundColor = System.Drawing.Color.Ivory
        Me.DataGridViewAnchor.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewAnchor.Location = New System.Drawing.Point(640, 152)
        Me.DataGridViewAnchor.MultiSelect = False
        Me.DataGridViewAnchor.Name = "DataGridViewAnchor"
        Me.DataGridViewAnchor.RowHeadersVisible = False
        Me.DataGridViewAnchor.RowHeadersWidth = 25
        Me.DataGridViewAnchor.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DataGridViewAnchor.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DataGridViewAnchor.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DataGridViewAnchor.Size = New System.Drawing.Size(294, 245)
        Me.DataGridViewAnchor.TabIndex = 26
        '
        'LabelTipZoom
        '
        Me.LabelTipZoom.BackColor = System.Drawing.SystemColors.Info
        Me.LabelTipZoom.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelTipZoom.Location = New System.Drawing.Point(640, 75)
        Me.LabelTipZoom.Name = "LabelTipZoom"
        Me.LabelTipZoom.Size = New System.Drawing.Size(294, 20)
        Me.LabelTipZoom.TabIndex = 1
        Me.LabelTipZoom.Text = "Grid/Snap on: module is placed at a grid location."
        Me.LabelTipZoom.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.PictureBox1)
        Me.GroupBox1.Location = New System.Drawing.Point(0, 516)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(634, 134)
        Me.GroupBox1.TabIndex = 27
        Me.GroupBox1.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.BannerFAMForFormAnchor
        Me.PictureBox1.Location = New System.Drawing.Point(6, 14)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(620, 115)
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'pictureAnchor
        '
        Me.pictureAnchor.BackColor = System.Drawing.Color.White
        Me.pictureAnchor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pictureAnchor.Location = New System.Drawing.Point(6, 9)
        Me.pictureAnchor.Name = "pictureAnchor"
        Me.pictureAnchor.Size = New System.Drawing.Size(622, 481)
        Me.pictureAnchor.TabIndex = 3
        Me.pictureAnchor.TabStop = False
        '
        'ButtonPlaceSelected
        '
        Me.ButtonPlaceSelected.Location = New System.Drawing.Point(724, 423)
        Me.ButtonPlaceSelected.Name = "ButtonPlaceSelected"
        Me.ButtonPlaceSelected.Size = New System.Drawing.Size(134, 21)
        Me.ButtonPlaceSelected.TabIndex = 28
        Me.ButtonPlaceSelected.Text = "Place selected module"
        Me.ButtonPlaceSelected.UseVisualStyleBackColor = True
        '
        'VIPAnchor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.Gainsboro
        Me.ClientSize = New System.Drawing.Size(944, 662)
        Me.Controls.Add(Me.ButtonPlaceSelected)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.LabelTipZoom)
        Me.Controls.Add(Me.LabelDatagridviewTips)
        Me.Controls.Add(Me.DataGridViewAnchor)
        Me.Controls.Add(Me.LabelPictureBoxTips)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.labelGrid)
        Me.Controls.Add(Me.buttonOK)
        Me.Controls.Add(Me.buttonUndo)
        Me.Controls.Add(Me.pictureAnchor)
        Me.Controls.Add(Me.groupGrid)
        Me.Controls.Add(Me.groupZoom)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "VIPAnchor"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Anchor"
        Me.groupZoom.ResumeLayout(False)
        Me.groupGrid.ResumeLayout(False)
        Me.groupGrid.PerformLayout()
        CType(Me.DataGridViewAnchor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictureAnchor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents groupZoom As System.Windows.Forms.GroupBox
    Friend WithEvents groupGrid As System.Windows.Forms.GroupBox
    Friend WithEvents textGridSize As System.Windows.Forms.TextBox
    Friend WithEvents checkSnapOn As System.Windows.Forms.CheckBox
    Friend WithEvents pictureAnchor As System.Windows.Forms.PictureBox
    Friend WithEvents buttonUndo As System.Windows.Forms.Button
    Friend WithEvents buttonOK As System.Windows.Forms.Button
    Friend WithEvents labelGrid As System.Windows.Forms.Label
    Friend WithEvents LabelDatagridviewTips As System.Windows.Forms.Label
    Friend WithEvents LabelPictureBoxTips As System.Windows.Forms.Label
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
    Friend WithEvents ButtonZoomOutAnchor As System.Windows.Forms.Button
    Friend WithEvents ButtonZoomInAnchor As System.Windows.Forms.Button
    Friend WithEvents ButtonZoomAllAnchor As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents DataGridViewAnchor As System.Windows.Forms.DataGridView
    Friend WithEvents LabelTipZoom As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents ButtonPlaceSelected As System.Windows.Forms.Button
End Class
