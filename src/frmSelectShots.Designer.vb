<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSelectShots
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.btnOKay = New System.Windows.Forms.Button()
        Me.dgShots = New System.Windows.Forms.DataGridView()
        Me.colCheckBox = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.chkShowBlank = New System.Windows.Forms.CheckBox()
        CType(Me.dgShots, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnOKay
        '
        Me.btnOKay.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOKay.Location = New System.Drawing.Point(470, 291)
        Me.btnOKay.Name = "btnOKay"
        Me.btnOKay.Size = New System.Drawing.Size(75, 49)
        Me.btnOKay.TabIndex = 0
        Me.btnOKay.Text = "OK"
        Me.btnOKay.UseVisualStyleBackColor = True
        '
        'dgShots
        '
        Me.dgShots.AllowUserToAddRows = False
        Me.dgShots.AllowUserToDeleteRows = False
        Me.dgShots.AllowUserToResizeRows = False
        Me.dgShots.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgShots.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgShots.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgShots.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgShots.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colCheckBox})
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgShots.DefaultCellStyle = DataGridViewCellStyle1
        Me.dgShots.Location = New System.Drawing.Point(2, 2)
        Me.dgShots.MultiSelect = False
        Me.dgShots.Name = "dgShots"
        Me.dgShots.RowHeadersVisible = False
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgShots.RowsDefaultCellStyle = DataGridViewCellStyle2
        Me.dgShots.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgShots.Size = New System.Drawing.Size(543, 283)
        Me.dgShots.TabIndex = 24
        '
        'colCheckBox
        '
        Me.colCheckBox.HeaderText = ""
        Me.colCheckBox.Name = "colCheckBox"
        '
        'chkShowBlank
        '
        Me.chkShowBlank.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkShowBlank.AutoSize = True
        Me.chkShowBlank.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkShowBlank.Location = New System.Drawing.Point(12, 291)
        Me.chkShowBlank.Name = "chkShowBlank"
        Me.chkShowBlank.Size = New System.Drawing.Size(243, 33)
        Me.chkShowBlank.TabIndex = 39
        Me.chkShowBlank.Text = "Show Blank Shots"
        Me.chkShowBlank.UseVisualStyleBackColor = True
        '
        'frmSelectShots
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(547, 343)
        Me.ControlBox = False
        Me.Controls.Add(Me.chkShowBlank)
        Me.Controls.Add(Me.dgShots)
        Me.Controls.Add(Me.btnOKay)
        Me.Name = "frmSelectShots"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Shot Selector"
        CType(Me.dgShots, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnOKay As System.Windows.Forms.Button
    Friend WithEvents dgShots As System.Windows.Forms.DataGridView
    Friend WithEvents colCheckBox As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents chkShowBlank As System.Windows.Forms.CheckBox
End Class
