<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class mainForm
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
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuNewEstimate = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuOpenEstimate = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSaveEstimate = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuModifyEstimate = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPrintMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPrint = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuQuickPrint = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPrintDetailedMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPrintDetailed = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuQuickPrintDetailed = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPrintPreview = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEmail = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDatabase = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuNewDB = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuOpenDB = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEditDB = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFixDB = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPrintDBMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPrintDB = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuQuickPrintDB = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTools = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPreferences = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRegister = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCheckForUpdates = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.StatusStripLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.tbPatientName = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lbProcedures = New System.Windows.Forms.ListBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lbMisc = New System.Windows.Forms.ListBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lbDiscount = New System.Windows.Forms.ListBox()
        Me.cbInsurance = New System.Windows.Forms.CheckBox()
        Me.cbInOffice = New System.Windows.Forms.CheckBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.tbHoursAnesthesia = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.tbAdditionalDesc1 = New System.Windows.Forms.TextBox()
        Me.tbAdditionalFee1 = New System.Windows.Forms.TextBox()
        Me.tbAdditionalDesc2 = New System.Windows.Forms.TextBox()
        Me.tbAdditionalFee2 = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.tbComments = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lblProcedures = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.lblMisc = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.lblOR = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.lblAnethesia = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.lblOvernight = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.lblTotal = New System.Windows.Forms.Label()
        Me.pdEstimate = New System.Drawing.Printing.PrintDocument()
        Me.pdDatabase = New System.Drawing.Printing.PrintDocument()
        Me.MenuStrip1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuDatabase, Me.mnuTools, Me.mnuHelp})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(820, 24)
        Me.MenuStrip1.TabIndex = 0
        '
        'mnuFile
        '
        Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuNewEstimate, Me.mnuOpenEstimate, Me.mnuSaveEstimate, Me.mnuModifyEstimate, Me.mnuPrintMenu, Me.mnuPrintDetailedMenu, Me.mnuPrintPreview, Me.mnuEmail, Me.mnuExit})
        Me.mnuFile.Name = "mnuFile"
        Me.mnuFile.Text = "&File"
        '
        'mnuNewEstimate
        '
        Me.mnuNewEstimate.Name = "mnuNewEstimate"
        Me.mnuNewEstimate.Text = "&New Estimate"
        '
        'mnuOpenEstimate
        '
        Me.mnuOpenEstimate.Name = "mnuOpenEstimate"
        Me.mnuOpenEstimate.Text = "&Open Estimate..."
        '
        'mnuSaveEstimate
        '
        Me.mnuSaveEstimate.Name = "mnuSaveEstimate"
        Me.mnuSaveEstimate.Text = "&Save Estimate..."
        '
        'mnuModifyEstimate
        '
        Me.mnuModifyEstimate.Name = "mnuModifyEstimate"
        Me.mnuModifyEstimate.Text = "&Modify Estimate..."
        '
        'mnuPrintMenu
        '
        Me.mnuPrintMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuPrint, Me.mnuQuickPrint})
        Me.mnuPrintMenu.Name = "mnuPrintMenu"
        Me.mnuPrintMenu.Text = "&Print"
        '
        'mnuPrint
        '
        Me.mnuPrint.Name = "mnuPrint"
        Me.mnuPrint.Text = "&Print..."
        '
        'mnuQuickPrint
        '
        Me.mnuQuickPrint.Name = "mnuQuickPrint"
        Me.mnuQuickPrint.Text = "&Quick Print"
        '
        'mnuPrintDetailedMenu
        '
        Me.mnuPrintDetailedMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuPrintDetailed, Me.mnuQuickPrintDetailed})
        Me.mnuPrintDetailedMenu.Name = "mnuPrintDetailedMenu"
        Me.mnuPrintDetailedMenu.Text = "Print &Detailed"
        '
        'mnuPrintDetailed
        '
        Me.mnuPrintDetailed.Name = "mnuPrintDetailed"
        Me.mnuPrintDetailed.Text = "&Print Detailed..."
        '
        'mnuQuickPrintDetailed
        '
        Me.mnuQuickPrintDetailed.Name = "mnuQuickPrintDetailed"
        Me.mnuQuickPrintDetailed.Text = "&Quick Print Detailed"
        '
        'mnuPrintPreview
        '
        Me.mnuPrintPreview.Name = "mnuPrintPreview"
        Me.mnuPrintPreview.Text = "Print Pre&view..."
        '
        'mnuEmail
        '
        Me.mnuEmail.Name = "mnuEmail"
        Me.mnuEmail.Text = "&Email..."
        '
        'mnuExit
        '
        Me.mnuExit.Name = "mnuExit"
        Me.mnuExit.Text = "E&xit"
        '
        'mnuDatabase
        '
        Me.mnuDatabase.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuNewDB, Me.mnuOpenDB, Me.mnuEditDB, Me.mnuFixDB, Me.mnuPrintDBMenu})
        Me.mnuDatabase.Name = "mnuDatabase"
        Me.mnuDatabase.Text = "&Database"
        '
        'mnuNewDB
        '
        Me.mnuNewDB.Name = "mnuNewDB"
        Me.mnuNewDB.Text = "&New Database..."
        '
        'mnuOpenDB
        '
        Me.mnuOpenDB.Name = "mnuOpenDB"
        Me.mnuOpenDB.Text = "&Open Database..."
        '
        'mnuEditDB
        '
        Me.mnuEditDB.Name = "mnuEditDB"
        Me.mnuEditDB.Text = "&Edit Database..."
        '
        'mnuFixDB
        '
        Me.mnuFixDB.Name = "mnuFixDB"
        Me.mnuFixDB.Text = "&Fix Database"
        '
        'mnuPrintDBMenu
        '
        Me.mnuPrintDBMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuPrintDB, Me.mnuQuickPrintDB})
        Me.mnuPrintDBMenu.Name = "mnuPrintDBMenu"
        Me.mnuPrintDBMenu.Text = "&Print Database"
        '
        'mnuPrintDB
        '
        Me.mnuPrintDB.Name = "mnuPrintDB"
        Me.mnuPrintDB.Text = "&Print Database..."
        '
        'mnuQuickPrintDB
        '
        Me.mnuQuickPrintDB.Name = "mnuQuickPrintDB"
        Me.mnuQuickPrintDB.Text = "&Quick Print Database"
        '
        'mnuTools
        '
        Me.mnuTools.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuPreferences})
        Me.mnuTools.Name = "mnuTools"
        Me.mnuTools.Text = "&Tools"
        '
        'mnuPreferences
        '
        Me.mnuPreferences.Name = "mnuPreferences"
        Me.mnuPreferences.Text = "&Preferences..."
        '
        'mnuHelp
        '
        Me.mnuHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuRegister, Me.mnuCheckForUpdates})
        Me.mnuHelp.Name = "mnuHelp"
        Me.mnuHelp.Text = "&Help"
        '
        'mnuRegister
        '
        Me.mnuRegister.Name = "mnuRegister"
        Me.mnuRegister.Text = "&Register..."
        '
        'mnuCheckForUpdates
        '
        Me.mnuCheckForUpdates.Name = "mnuCheckForUpdates"
        Me.mnuCheckForUpdates.Text = "&Check for Updates"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StatusStripLabel})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 502)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(820, 22)
        Me.StatusStrip1.TabIndex = 1
        '
        'StatusStripLabel
        '
        Me.StatusStripLabel.Name = "StatusStripLabel"
        Me.StatusStripLabel.Size = New System.Drawing.Size(0, 17)
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 36)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(90, 16)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Patient Name"
        '
        'tbPatientName
        '
        Me.tbPatientName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbPatientName.Location = New System.Drawing.Point(110, 33)
        Me.tbPatientName.Name = "tbPatientName"
        Me.tbPatientName.Size = New System.Drawing.Size(300, 22)
        Me.tbPatientName.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(12, 64)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(72, 16)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Procedures"
        '
        'lbProcedures
        '
        Me.lbProcedures.IntegralHeight = False
        Me.lbProcedures.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.lbProcedures.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbProcedures.Location = New System.Drawing.Point(12, 82)
        Me.lbProcedures.Name = "lbProcedures"
        Me.lbProcedures.Size = New System.Drawing.Size(300, 244)
        Me.lbProcedures.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(324, 64)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(66, 16)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Misc Fees"
        '
        'lbMisc
        '
        Me.lbMisc.IntegralHeight = False
        Me.lbMisc.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.lbMisc.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbMisc.Location = New System.Drawing.Point(324, 82)
        Me.lbMisc.Name = "lbMisc"
        Me.lbMisc.Size = New System.Drawing.Size(250, 244)
        Me.lbMisc.TabIndex = 7
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(586, 64)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(60, 16)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Discount"
        '
        'lbDiscount
        '
        Me.lbDiscount.IntegralHeight = False
        Me.lbDiscount.Items.AddRange(New Object() {"0%", "5%", "10%", "15%", "20%", "25%", "30%", "35%", "40%", "45%", "50%"})
        Me.lbDiscount.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbDiscount.Location = New System.Drawing.Point(586, 82)
        Me.lbDiscount.Name = "lbDiscount"
        Me.lbDiscount.Size = New System.Drawing.Size(70, 190)
        Me.lbDiscount.TabIndex = 9
        '
        'cbInsurance
        '
        Me.cbInsurance.AutoSize = True
        Me.cbInsurance.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbInsurance.Location = New System.Drawing.Point(12, 340)
        Me.cbInsurance.Name = "cbInsurance"
        Me.cbInsurance.Size = New System.Drawing.Size(300, 20)
        Me.cbInsurance.TabIndex = 10
        Me.cbInsurance.Text = "Secondary to insurance covered procedure"
        Me.cbInsurance.UseVisualStyleBackColor = True
        '
        'cbInOffice
        '
        Me.cbInOffice.AutoSize = True
        Me.cbInOffice.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbInOffice.Location = New System.Drawing.Point(12, 364)
        Me.cbInOffice.Name = "cbInOffice"
        Me.cbInOffice.Size = New System.Drawing.Size(150, 20)
        Me.cbInOffice.TabIndex = 11
        Me.cbInOffice.Text = "In office procedure"
        Me.cbInOffice.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(12, 393)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(125, 16)
        Me.Label5.TabIndex = 12
        Me.Label5.Text = "Hours of anesthesia"
        '
        'tbHoursAnesthesia
        '
        Me.tbHoursAnesthesia.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbHoursAnesthesia.Location = New System.Drawing.Point(150, 390)
        Me.tbHoursAnesthesia.Name = "tbHoursAnesthesia"
        Me.tbHoursAnesthesia.Size = New System.Drawing.Size(60, 22)
        Me.tbHoursAnesthesia.TabIndex = 13
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(12, 420)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(103, 16)
        Me.Label6.TabIndex = 14
        Me.Label6.Text = "Additional fees"
        '
        'tbAdditionalDesc1
        '
        Me.tbAdditionalDesc1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbAdditionalDesc1.Location = New System.Drawing.Point(12, 440)
        Me.tbAdditionalDesc1.Name = "tbAdditionalDesc1"
        Me.tbAdditionalDesc1.Size = New System.Drawing.Size(220, 22)
        Me.tbAdditionalDesc1.TabIndex = 15
        '
        'tbAdditionalFee1
        '
        Me.tbAdditionalFee1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbAdditionalFee1.Location = New System.Drawing.Point(240, 440)
        Me.tbAdditionalFee1.Name = "tbAdditionalFee1"
        Me.tbAdditionalFee1.Size = New System.Drawing.Size(72, 22)
        Me.tbAdditionalFee1.TabIndex = 16
        '
        'tbAdditionalDesc2
        '
        Me.tbAdditionalDesc2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbAdditionalDesc2.Location = New System.Drawing.Point(12, 468)
        Me.tbAdditionalDesc2.Name = "tbAdditionalDesc2"
        Me.tbAdditionalDesc2.Size = New System.Drawing.Size(220, 22)
        Me.tbAdditionalDesc2.TabIndex = 17
        '
        'tbAdditionalFee2
        '
        Me.tbAdditionalFee2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbAdditionalFee2.Location = New System.Drawing.Point(240, 468)
        Me.tbAdditionalFee2.Name = "tbAdditionalFee2"
        Me.tbAdditionalFee2.Size = New System.Drawing.Size(72, 22)
        Me.tbAdditionalFee2.TabIndex = 18
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(324, 340)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(71, 16)
        Me.Label7.TabIndex = 19
        Me.Label7.Text = "Comments"
        '
        'tbComments
        '
        Me.tbComments.Multiline = True
        Me.tbComments.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.tbComments.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbComments.Location = New System.Drawing.Point(324, 358)
        Me.tbComments.Name = "tbComments"
        Me.tbComments.Size = New System.Drawing.Size(250, 132)
        Me.tbComments.TabIndex = 20
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(586, 340)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(100, 18)
        Me.Label8.TabIndex = 21
        Me.Label8.Text = "Surgeon's fees"
        '
        'lblProcedures
        '
        Me.lblProcedures.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblProcedures.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProcedures.Location = New System.Drawing.Point(690, 340)
        Me.lblProcedures.Name = "lblProcedures"
        Me.lblProcedures.Size = New System.Drawing.Size(110, 18)
        Me.lblProcedures.TabIndex = 22
        Me.lblProcedures.Text = ""
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(586, 364)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(100, 18)
        Me.Label9.TabIndex = 23
        Me.Label9.Text = "Misc fees"
        '
        'lblMisc
        '
        Me.lblMisc.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblMisc.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMisc.Location = New System.Drawing.Point(690, 364)
        Me.lblMisc.Name = "lblMisc"
        Me.lblMisc.Size = New System.Drawing.Size(110, 18)
        Me.lblMisc.TabIndex = 24
        Me.lblMisc.Text = ""
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(586, 388)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(100, 18)
        Me.Label10.TabIndex = 25
        Me.Label10.Text = "OR"
        '
        'lblOR
        '
        Me.lblOR.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblOR.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOR.Location = New System.Drawing.Point(690, 388)
        Me.lblOR.Name = "lblOR"
        Me.lblOR.Size = New System.Drawing.Size(110, 18)
        Me.lblOR.TabIndex = 26
        Me.lblOR.Text = ""
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(586, 412)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(100, 18)
        Me.Label11.TabIndex = 27
        Me.Label11.Text = "Anesthesia"
        '
        'lblAnethesia
        '
        Me.lblAnethesia.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblAnethesia.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAnethesia.Location = New System.Drawing.Point(690, 412)
        Me.lblAnethesia.Name = "lblAnethesia"
        Me.lblAnethesia.Size = New System.Drawing.Size(110, 18)
        Me.lblAnethesia.TabIndex = 28
        Me.lblAnethesia.Text = ""
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(586, 436)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(100, 18)
        Me.Label12.TabIndex = 29
        Me.Label12.Text = "Overnight stay"
        '
        'lblOvernight
        '
        Me.lblOvernight.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblOvernight.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOvernight.Location = New System.Drawing.Point(690, 436)
        Me.lblOvernight.Name = "lblOvernight"
        Me.lblOvernight.Size = New System.Drawing.Size(110, 18)
        Me.lblOvernight.TabIndex = 30
        Me.lblOvernight.Text = ""
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(586, 470)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(100, 18)
        Me.Label13.TabIndex = 31
        Me.Label13.Text = "Total"
        '
        'lblTotal
        '
        Me.lblTotal.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotal.Location = New System.Drawing.Point(690, 470)
        Me.lblTotal.Name = "lblTotal"
        Me.lblTotal.Size = New System.Drawing.Size(110, 18)
        Me.lblTotal.TabIndex = 32
        Me.lblTotal.Text = ""
        '
        'mainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(820, 524)
        Me.Controls.Add(Me.lblTotal)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.lblOvernight)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.lblAnethesia)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.lblOR)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.lblMisc)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.lblProcedures)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.tbComments)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.tbAdditionalFee2)
        Me.Controls.Add(Me.tbAdditionalDesc2)
        Me.Controls.Add(Me.tbAdditionalFee1)
        Me.Controls.Add(Me.tbAdditionalDesc1)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.tbHoursAnesthesia)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.cbInOffice)
        Me.Controls.Add(Me.cbInsurance)
        Me.Controls.Add(Me.lbDiscount)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.lbMisc)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lbProcedures)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.tbPatientName)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "mainForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Patient Estimator"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuNewEstimate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOpenEstimate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSaveEstimate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuModifyEstimate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPrintMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPrint As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuQuickPrint As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPrintDetailedMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPrintDetailed As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuQuickPrintDetailed As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPrintPreview As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEmail As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDatabase As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuNewDB As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOpenDB As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEditDB As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFixDB As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPrintDBMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPrintDB As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuQuickPrintDB As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTools As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPreferences As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuRegister As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCheckForUpdates As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents StatusStripLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tbPatientName As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lbProcedures As System.Windows.Forms.ListBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lbMisc As System.Windows.Forms.ListBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lbDiscount As System.Windows.Forms.ListBox
    Friend WithEvents cbInsurance As System.Windows.Forms.CheckBox
    Friend WithEvents cbInOffice As System.Windows.Forms.CheckBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents tbHoursAnesthesia As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents tbAdditionalDesc1 As System.Windows.Forms.TextBox
    Friend WithEvents tbAdditionalFee1 As System.Windows.Forms.TextBox
    Friend WithEvents tbAdditionalDesc2 As System.Windows.Forms.TextBox
    Friend WithEvents tbAdditionalFee2 As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents tbComments As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lblProcedures As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents lblMisc As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents lblOR As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents lblAnethesia As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents lblOvernight As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents lblTotal As System.Windows.Forms.Label
    Friend WithEvents pdEstimate As System.Drawing.Printing.PrintDocument
    Friend WithEvents pdDatabase As System.Drawing.Printing.PrintDocument
End Class
