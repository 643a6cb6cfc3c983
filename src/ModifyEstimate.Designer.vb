<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ModifyEstimate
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
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.dgvProcedures = New System.Windows.Forms.DataGridView()
        Me.colName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colSurgeonFee = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colORPrimary = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colORSecondary = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAnesthesia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colOvernight = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colMisc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvMisc = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colFee = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.dgvProcedures, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvMisc, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnOK.Location = New System.Drawing.Point(96, 509)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(137, 35)
        Me.btnOK.TabIndex = 3
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(535, 509)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(137, 35)
        Me.btnCancel.TabIndex = 4
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'dgvProcedures
        '
        Me.dgvProcedures.AllowUserToAddRows = False
        Me.dgvProcedures.AllowUserToDeleteRows = False
        Me.dgvProcedures.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvProcedures.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvProcedures.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colName, Me.colSurgeonFee, Me.colORPrimary, Me.colORSecondary, Me.colAnesthesia, Me.colOvernight, Me.colMisc})
        Me.dgvProcedures.Location = New System.Drawing.Point(11, 11)
        Me.dgvProcedures.Margin = New System.Windows.Forms.Padding(2)
        Me.dgvProcedures.Name = "dgvProcedures"
        Me.dgvProcedures.RowTemplate.Height = 24
        Me.dgvProcedures.Size = New System.Drawing.Size(764, 235)
        Me.dgvProcedures.TabIndex = 16
        '
        'colName
        '
        Me.colName.HeaderText = "Description"
        Me.colName.Name = "colName"
        Me.colName.ReadOnly = True
        Me.colName.Width = 250
        '
        'colSurgeonFee
        '
        DataGridViewCellStyle1.Format = "C0"
        DataGridViewCellStyle1.NullValue = Nothing
        Me.colSurgeonFee.DefaultCellStyle = DataGridViewCellStyle1
        Me.colSurgeonFee.HeaderText = "Surgeon's Fee"
        Me.colSurgeonFee.Name = "colSurgeonFee"
        Me.colSurgeonFee.Width = 85
        '
        'colORPrimary
        '
        DataGridViewCellStyle2.Format = "C0"
        DataGridViewCellStyle2.NullValue = Nothing
        Me.colORPrimary.DefaultCellStyle = DataGridViewCellStyle2
        Me.colORPrimary.HeaderText = "OR Primary"
        Me.colORPrimary.Name = "colORPrimary"
        Me.colORPrimary.Width = 85
        '
        'colORSecondary
        '
        DataGridViewCellStyle3.Format = "C0"
        DataGridViewCellStyle3.NullValue = Nothing
        Me.colORSecondary.DefaultCellStyle = DataGridViewCellStyle3
        Me.colORSecondary.HeaderText = "OR Secondary"
        Me.colORSecondary.Name = "colORSecondary"
        '
        'colAnesthesia
        '
        DataGridViewCellStyle4.Format = "N2"
        DataGridViewCellStyle4.NullValue = Nothing
        Me.colAnesthesia.DefaultCellStyle = DataGridViewCellStyle4
        Me.colAnesthesia.HeaderText = "Hours Anesthesia"
        Me.colAnesthesia.Name = "colAnesthesia"
        '
        'colOvernight
        '
        Me.colOvernight.HeaderText = "Overnight Stay"
        Me.colOvernight.Name = "colOvernight"
        '
        'colMisc
        '
        Me.colMisc.HeaderText = "Misc Fees"
        Me.colMisc.Name = "colMisc"
        Me.colMisc.Visible = False
        '
        'dgvMisc
        '
        Me.dgvMisc.AllowUserToAddRows = False
        Me.dgvMisc.AllowUserToDeleteRows = False
        Me.dgvMisc.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvMisc.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvMisc.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.colFee})
        Me.dgvMisc.Location = New System.Drawing.Point(11, 264)
        Me.dgvMisc.Name = "dgvMisc"
        Me.dgvMisc.RowTemplate.Height = 24
        Me.dgvMisc.Size = New System.Drawing.Size(494, 209)
        Me.dgvMisc.TabIndex = 17
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "Description"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.Width = 350
        '
        'colFee
        '
        DataGridViewCellStyle5.Format = "C0"
        DataGridViewCellStyle5.NullValue = Nothing
        Me.colFee.DefaultCellStyle = DataGridViewCellStyle5
        Me.colFee.HeaderText = "Fee"
        Me.colFee.Name = "colFee"
        '
        'ModifyEstimate
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(793, 579)
        Me.Controls.Add(Me.dgvMisc)
        Me.Controls.Add(Me.dgvProcedures)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ModifyEstimate"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Modify Estimate"
        CType(Me.dgvProcedures, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvMisc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents dgvProcedures As System.Windows.Forms.DataGridView
    Friend WithEvents dgvMisc As System.Windows.Forms.DataGridView
    Friend WithEvents colName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSurgeonFee As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colORPrimary As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colORSecondary As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAnesthesia As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colOvernight As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colMisc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colFee As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
