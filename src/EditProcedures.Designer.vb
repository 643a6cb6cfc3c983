<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EditProcedures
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EditProcedures))
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.label1 = New System.Windows.Forms.Label
        Me.lbMisc = New System.Windows.Forms.ListBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.dgvProcedures = New System.Windows.Forms.DataGridView
        Me.colName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colSurgeonFee = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colORPrimary = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colORSecondary = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colAnesthesia = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colDays = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colMisc = New System.Windows.Forms.DataGridViewTextBoxColumn
        CType(Me.dgvProcedures, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnOK.Location = New System.Drawing.Point(33, 338)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(80, 31)
        Me.btnOK.TabIndex = 1
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(33, 393)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(80, 31)
        Me.btnCancel.TabIndex = 2
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'label1
        '
        Me.label1.AutoSize = True
        Me.label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label1.Location = New System.Drawing.Point(29, 9)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(90, 20)
        Me.label1.TabIndex = 4
        Me.label1.Text = "Procedures"
        '
        'lbMisc
        '
        Me.lbMisc.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbMisc.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbMisc.FormattingEnabled = True
        Me.lbMisc.ItemHeight = 16
        Me.lbMisc.Location = New System.Drawing.Point(160, 349)
        Me.lbMisc.Name = "lbMisc"
        Me.lbMisc.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.lbMisc.Size = New System.Drawing.Size(637, 132)
        Me.lbMisc.Sorted = True
        Me.lbMisc.TabIndex = 13
        '
        'Label6
        '
        Me.Label6.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(313, 322)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(81, 20)
        Me.Label6.TabIndex = 14
        Me.Label6.Text = "Misc Fees"
        '
        'dgvProcedures
        '
        Me.dgvProcedures.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvProcedures.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvProcedures.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colName, Me.colSurgeonFee, Me.colORPrimary, Me.colORSecondary, Me.colAnesthesia, Me.colDays, Me.colMisc})
        Me.dgvProcedures.Location = New System.Drawing.Point(33, 49)
        Me.dgvProcedures.Margin = New System.Windows.Forms.Padding(2)
        Me.dgvProcedures.Name = "dgvProcedures"
        Me.dgvProcedures.RowTemplate.Height = 24
        Me.dgvProcedures.Size = New System.Drawing.Size(764, 265)
        Me.dgvProcedures.TabIndex = 15
        '
        'colName
        '
        Me.colName.HeaderText = "Description"
        Me.colName.Name = "colName"
        Me.colName.Width = 250
        '
        'colSurgeonFee
        '
        DataGridViewCellStyle1.Format = "C0"
        DataGridViewCellStyle1.NullValue = Nothing
        Me.colSurgeonFee.DefaultCellStyle = DataGridViewCellStyle1
        Me.colSurgeonFee.HeaderText = "Surgeon's Fee"
        Me.colSurgeonFee.Name = "colSurgeonFee"
        Me.colSurgeonFee.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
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
        Me.colAnesthesia.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'colDays
        '
        Me.colDays.HeaderText = "Overnight Stay"
        Me.colDays.Name = "colDays"
        Me.colDays.Width = 83
        '
        'colMisc
        '
        Me.colMisc.HeaderText = "Misc Fees"
        Me.colMisc.Name = "colMisc"
        Me.colMisc.Visible = False
        '
        'EditProcedures
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(825, 520)
        Me.Controls.Add(Me.dgvProcedures)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.lbMisc)
        Me.Controls.Add(Me.label1)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "EditProcedures"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Edit Procedures"
        CType(Me.dgvProcedures, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents label1 As System.Windows.Forms.Label
    Friend WithEvents lbMisc As System.Windows.Forms.ListBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents dgvProcedures As System.Windows.Forms.DataGridView
    Friend WithEvents colName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSurgeonFee As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colORPrimary As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colORSecondary As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAnesthesia As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDays As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colMisc As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
