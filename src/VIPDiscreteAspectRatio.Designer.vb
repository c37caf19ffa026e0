<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class VIPDiscreteAspectRatio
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView
        Me.ColumnSelect = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.ColumnAspectRatio = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.labelSetID = New System.Windows.Forms.Label
        Me.upDownSetID = New System.Windows.Forms.NumericUpDown
        Me.ButtonGenerate = New System.Windows.Forms.Button
        Me.ButtonAssign = New System.Windows.Forms.Button
        Me.ButtonCancel = New System.Windows.Forms.Button
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.upDownSetID, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColumnSelect, Me.ColumnAspectRatio})
        Me.DataGridView1.Location = New System.Drawing.Point(12, 12)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.RowHeadersVisible = False
        Me.DataGridView1.Size = New System.Drawing.Size(220, 300)
        Me.DataGridView1.TabIndex = 0
        '
        'ColumnSelect
        '
        Me.ColumnSelect.HeaderText = "Select"
        Me.ColumnSelect.Name = "ColumnSelect"
        Me.ColumnSelect.Width = 60
        '
        'ColumnAspectRatio
        '
        Me.ColumnAspectRatio.DefaultCellStyle.Format = "0.000"
        Me.ColumnAspectRatio.HeaderText = "Aspect Ratio"
        Me.ColumnAspectRatio.Name = "ColumnAspectRatio"
        Me.ColumnAspectRatio.ReadOnly = True
        Me.ColumnAspectRatio.Width = 120
        '
        'labelSetID
        '
        Me.labelSetID.AutoSize = True
        Me.labelSetID.Location = New System.Drawing.Point(248, 16)
        Me.labelSetID.Name = "labelSetID"
        Me.labelSetID.Size = New System.Drawing.Size(80, 13)
        Me.labelSetID.TabIndex = 1
        Me.labelSetID.Text = "AR Set ID"
        '
        'upDownSetID
        '
        Me.upDownSetID.Location = New System.Drawing.Point(248, 34)
        Me.upDownSetID.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.upDownSetID.Name = "upDownSetID"
        Me.upDownSetID.Size = New System.Drawing.Size(90, 20)
        Me.upDownSetID.TabIndex = 2
        Me.upDownSetID.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'ButtonGenerate
        '
        Me.ButtonGenerate.Location = New System.Drawing.Point(248, 200)
        Me.ButtonGenerate.Name = "ButtonGenerate"
        Me.ButtonGenerate.Size = New System.Drawing.Size(90, 24)
        Me.ButtonGenerate.TabIndex = 3
        Me.ButtonGenerate.Text = "Generate"
        '
        'ButtonAssign
        '
        Me.ButtonAssign.Location = New System.Drawing.Point(248, 244)
        Me.ButtonAssign.Name = "ButtonAssign"
        Me.ButtonAssign.Size = New System.Drawing.Size(90, 24)
        Me.ButtonAssign.TabIndex = 4
        Me.ButtonAssign.Text = "Assign"
        '
        'ButtonCancel
        '
        Me.ButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonCancel.Location = New System.Drawing.Point(248, 288)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(90, 24)
        Me.ButtonCancel.TabIndex = 5
        Me.ButtonCancel.Text = "Cancel"
        '
        'VIPDiscreteAspectRatio
        '
        Me.AcceptButton = Me.ButtonAssign
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.ButtonCancel
        Me.ClientSize = New System.Drawing.Size(352, 326)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.labelSetID)
        Me.Controls.Add(Me.upDownSetID)
        Me.Controls.Add(Me.ButtonGenerate)
        Me.Controls.Add(Me.ButtonAssign)
        Me.Controls.Add(Me.ButtonCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "VIPDiscreteAspectRatio"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Generate Aspect Ratios"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.upDownSetID, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents ColumnSelect As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ColumnAspectRatio As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents labelSetID As System.Windows.Forms.Label
    Friend WithEvents upDownSetID As System.Windows.Forms.NumericUpDown
    Friend WithEvents ButtonGenerate As System.Windows.Forms.Button
    Friend WithEvents ButtonAssign As System.Windows.Forms.Button
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
End Class
