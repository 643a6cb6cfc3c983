<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PrintText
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
        Me.components = New System.ComponentModel.Container
        Me.rtbText = New System.Windows.Forms.RichTextBox
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnReset = New System.Windows.Forms.Button
        Me.Cancel = New System.Windows.Forms.Button
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmnuChangeFont = New System.Windows.Forms.ToolStripMenuItem
        Me.AlignmentToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.cmnuCenter = New System.Windows.Forms.ToolStripMenuItem
        Me.cmnuLeft = New System.Windows.Forms.ToolStripMenuItem
        Me.cmnuRight = New System.Windows.Forms.ToolStripMenuItem
        Me.cmnuBulletsMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.cmnuBulletsOn = New System.Windows.Forms.ToolStripMenuItem
        Me.cmnuBulletsOff = New System.Windows.Forms.ToolStripMenuItem
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'rtbText
        '
        Me.rtbText.ContextMenuStrip = Me.ContextMenuStrip1
        Me.rtbText.Location = New System.Drawing.Point(24, 35)
        Me.rtbText.Name = "rtbText"
        Me.rtbText.Size = New System.Drawing.Size(762, 181)
        Me.rtbText.TabIndex = 15
        Me.rtbText.Text = ""
        '
        'btnOK
        '
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnOK.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOK.Location = New System.Drawing.Point(89, 250)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(104, 27)
        Me.btnOK.TabIndex = 16
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnReset
        '
        Me.btnReset.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnReset.Location = New System.Drawing.Point(366, 250)
        Me.btnReset.Name = "btnReset"
        Me.btnReset.Size = New System.Drawing.Size(104, 27)
        Me.btnReset.TabIndex = 17
        Me.btnReset.Text = "Reset"
        Me.btnReset.UseVisualStyleBackColor = True
        '
        'Cancel
        '
        Me.Cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cancel.Location = New System.Drawing.Point(641, 250)
        Me.Cancel.Name = "Cancel"
        Me.Cancel.Size = New System.Drawing.Size(104, 27)
        Me.Cancel.TabIndex = 18
        Me.Cancel.Text = "Cancel"
        Me.Cancel.UseVisualStyleBackColor = True
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmnuChangeFont, Me.AlignmentToolStripMenuItem, Me.cmnuBulletsMenu})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(141, 70)
        '
        'cmnuChangeFont
        '
        Me.cmnuChangeFont.Name = "cmnuChangeFont"
        Me.cmnuChangeFont.Size = New System.Drawing.Size(152, 22)
        Me.cmnuChangeFont.Text = "Change font"
        '
        'AlignmentToolStripMenuItem
        '
        Me.AlignmentToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmnuCenter, Me.cmnuLeft, Me.cmnuRight})
        Me.AlignmentToolStripMenuItem.Name = "AlignmentToolStripMenuItem"
        Me.AlignmentToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.AlignmentToolStripMenuItem.Text = "Alignment"
        '
        'cmnuCenter
        '
        Me.cmnuCenter.Name = "cmnuCenter"
        Me.cmnuCenter.Size = New System.Drawing.Size(109, 22)
        Me.cmnuCenter.Text = "Center"
        '
        'cmnuLeft
        '
        Me.cmnuLeft.Name = "cmnuLeft"
        Me.cmnuLeft.Size = New System.Drawing.Size(109, 22)
        Me.cmnuLeft.Text = "Left"
        '
        'cmnuRight
        '
        Me.cmnuRight.Name = "cmnuRight"
        Me.cmnuRight.Size = New System.Drawing.Size(109, 22)
        Me.cmnuRight.Text = "Right"
        '
        'cmnuBulletsMenu
        '
        Me.cmnuBulletsMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmnuBulletsOn, Me.cmnuBulletsOff})
        Me.cmnuBulletsMenu.Name = "cmnuBulletsMenu"
        Me.cmnuBulletsMenu.Size = New System.Drawing.Size(152, 22)
        Me.cmnuBulletsMenu.Text = "Bullets"
        '
        'cmnuBulletsOn
        '
        Me.cmnuBulletsOn.Name = "cmnuBulletsOn"
        Me.cmnuBulletsOn.Size = New System.Drawing.Size(91, 22)
        Me.cmnuBulletsOn.Text = "On"
        '
        'cmnuBulletsOff
        '
        Me.cmnuBulletsOff.Name = "cmnuBulletsOff"
        Me.cmnuBulletsOff.Size = New System.Drawing.Size(91, 22)
        Me.cmnuBulletsOff.Text = "Off"
        '
        'PrintText
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(814, 315)
        Me.Controls.Add(Me.Cancel)
        Me.Controls.Add(Me.btnReset)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.rtbText)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "PrintText"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "PrintText"
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents rtbText As System.Windows.Forms.RichTextBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnReset As System.Windows.Forms.Button
    Friend WithEvents Cancel As System.Windows.Forms.Button
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cmnuChangeFont As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AlignmentToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnuCenter As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnuLeft As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnuRight As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnuBulletsMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnuBulletsOn As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnuBulletsOff As System.Windows.Forms.ToolStripMenuItem
End Class
