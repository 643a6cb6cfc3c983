Option Compare Text

''' <summary>
''' The main window: the cost database's procedures and misc fees, the estimate's inputs and its
''' totals, and the menus that print, save and email the estimate and keep the database.
''' </summary>
Public Class mainForm
    ' Set while the estimate prints in the Detailed format whatever the chosen one.
    Private printDetailedFormat As Boolean

    ''' <summary>
    ''' Order matters here. theForm is set first, then the settings are read into the globals and
    ''' registration is checked. Only after that is the database read, the menus set by whether that
    ''' read succeeded, and the first price worked out. Under Option Compare Text the "/G" test also
    ''' matches "/g", and any other argument is ignored.
    ''' </summary>
    Private Sub mainForm_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Dim regKey As String = ""
        Dim arg As String

        theForm = Me
        For Each arg In My.Application.CommandLineArgs
            If arg = "/G" Then fenlevelCenter = True
        Next
        GetConfig("DBName", dbName)
        GetConfig("LastDir", lastDir)
        ' Val gives 0 for a setting that is missing or not a number, so a window size that was
        ' never stored reads as 0.
        EditProcWidth = Val(GetSetting("EditProcWidth"))
        EditProcHeight = Val(GetSetting("EditProcHeight"))
        EditMiscWidth = Val(GetSetting("EditMiscWidth"))
        EditMiscHeight = Val(GetSetting("EditMiscHeight"))
        GetConfig("SMTPServer", SMTPServer)
        GetConfig("FromAddress", FromAddress)
        GetConfig("PDFPrinter", PDFPrinter)
        GetConfig("PDFFileName", PDFFileName)
        GetConfig("MailUsername", mailUsername)
        GetConfig("MailPassword", encPassword)
        CheckForUpdatesDays = Val(GetSetting("CheckForUpdatesDays"))
        GetConfig("UserName", userName)
        GetConfig("RegKey", regKey)
        MyGuid = GetGUID()
        ' The result is not used here; mnuRegister_Click is where a mismatch is reported.
        CheckRegistration(userName, regKey)
        EnableMenus(ReadDatabase())
        ' Set once the database has been read, just before the first PriceIt.
        formLoaded = True
        PriceIt()
        ' Passes False, where the Check For Updates menu passes True.
        LookForUpdates(False)
    End Sub

    Private Sub mainForm_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        ' AndAlso asks only when DBModified is set. The close goes ahead whatever the answer, and
        ' No leaves the changes unsaved; ClosingWithChangesAsksToSave checks both answers.
        If DBModified AndAlso MsgBox("The cost database has been changed.  Save the changes?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            WriteDatabase(False)
        End If
    End Sub

    Private Sub mnuExit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuExit.Click
        Close()
    End Sub

#Region "Pricing on screen"
    ' Keeps selectedProcedures in step with the list: a procedure leaves with the misc fees it
    ' brought, and comes with its own.
    Private Sub lbProcedures_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles lbProcedures.SelectedIndexChanged
        Dim p As Procedure
        Dim mf As MiscFee

        ' This handler selects and deselects entries itself (through ReplaceItem, RemoveMiscFee
        ' and AddProcedure), which raises this event and lbMisc's again. inLBChange makes those
        ' nested calls return at once, and it is cleared before PriceIt.
        If inLBChange Then Exit Sub
        inLBChange = True
        ' Walks a copy, since Remove changes selectedProcedures during the loop.
        For Each p In New ArrayList(selectedProcedures)
            If Not lbProcedures.SelectedItems.Contains(p) Then
                selectedProcedures.Remove(p.name)
                ' The list entry goes back to the database's procedure, which drops an hourly fee
                ' worked out in AddProcedure. A procedure no longer in the database keeps its
                ' entry as it is.
                If procedures.Contains(p.name) Then ReplaceItem(lbProcedures, procedures(p.name))
                AddAnesthesia(p, -1)
                For Each mf In New ArrayList(selectedMiscFees)
                    ' Removes only fees this procedure brought in (procAdded), not ones picked by
                    ' hand. The ChrW(11) on both sides makes the match a whole name. For a fee
                    ' list of "Knee brace", ChrW(11) & "brace" & ChrW(11) is not found, even
                    ' though InStr under Option Compare Text ignores case.
                    If mf.procAdded AndAlso InStr(ChrW(11) & p.miscFees & ChrW(11), ChrW(11) & mf.name & ChrW(11)) > 0 Then
                        RemoveMiscFee(mf)
                    End If
                Next
            End If
        Next
        ' Walks a copy, since AddProcedure can deselect an entry when its hours are cancelled.
        ' Only procedures not yet in selectedProcedures are added, so one already priced keeps its
        ' hours.
        For Each p In New ArrayList(lbProcedures.SelectedItems)
            If Not selectedProcedures.Contains(p.name) Then AddProcedure(p)
        Next
        inLBChange = False
        PriceIt()
    End Sub

    Private Sub lbMisc_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles lbMisc.SelectedIndexChanged
        Dim mf As MiscFee

        If inLBChange Then Exit Sub
        inLBChange = True
        ' Walks a copy for the same reason. Any deselected fee goes, whether a procedure or the
        ' user brought it in.
        For Each mf In New ArrayList(selectedMiscFees)
            If Not lbMisc.SelectedItems.Contains(mf) Then RemoveMiscFee(mf)
        Next
        For Each mf In New ArrayList(lbMisc.SelectedItems)
            ' Fees picked here are marked as not brought by a procedure, so deselecting a
            ' procedure leaves them selected.
            If Not selectedMiscFees.Contains(mf.name) Then AddMiscFee(mf, False)
        Next
        inLBChange = False
        PriceIt()
    End Sub

    ' An hourly ("*") surgeon's fee becomes hours times the surgeon's rate; Cancel leaves the
    ' procedure unselected.
    Private Sub AddProcedure(ByVal p As Procedure)
        Dim hours As Decimal
        Dim name As String

        ' A surgeonFee of -1 marks the hourly case. Afterwards p holds the worked fee and hourly
        ' is set, so the list shows the priced entry. For 2.5 hours at a surgeonHourlyRate of 250,
        ' the fee becomes 625.
        If p.surgeonFee = -1 Then
            If Not AskHours(p.name, hours) Then
                ' Runs inside the handler's inLBChange guard, so this deselect does not come back
                ' into lbProcedures_SelectedIndexChanged.
                lbProcedures.SetSelected(lbProcedures.Items.IndexOf(p), False)
                Exit Sub
            End If
            p.surgeonFee = hours * surgeonHourlyRate
            p.hourly = True
            ReplaceItem(lbProcedures, p)
        End If
        ' Keyed by name. The caller checks Contains first, because Collection.Add throws on a
        ' duplicate key.
        selectedProcedures.Add(p, p.name)
        AddAnesthesia(p, 1)
        If p.miscFees <> "" Then
            ' The fee names are separated by ChrW(11). A name not in the database is skipped. A
            ' fee already selected is not added again, so it keeps its procAdded mark and its
            ' hours.
            For Each name In p.miscFees.Split(ChrW(11))
                If miscFees.Contains(name) AndAlso Not selectedMiscFees.Contains(name) Then
                    AddMiscFee(miscFees(name), True)
                End If
            Next
        End If
    End Sub

    ' An hourly misc fee becomes hours times its fee; Cancel leaves it unselected.
    Private Sub AddMiscFee(ByVal mf As MiscFee, ByVal procAdded As Boolean)
        Dim hours As Decimal
        Dim i As Integer = lbMisc.Items.IndexOf(mf)

        If mf.hourly Then
            If Not AskHours(mf.name, hours) Then
                lbMisc.SetSelected(i, False)
                Exit Sub
            End If
            ' Overwrites the fee with the total, so a fee of 80 over 1.5 hours becomes 120.
            ' RemoveMiscFee later puts the database's entry back in the list.
            mf.fee = hours * mf.fee
        End If
        mf.procAdded = procAdded
        selectedMiscFees.Add(mf, mf.name)
        ' Putting mf back in its slot shows the worked fee. Selecting it keeps the list in step
        ' with selectedMiscFees when a procedure added the fee.
        lbMisc.Items(i) = mf
        lbMisc.SetSelected(i, True)
    End Sub

    Private Sub RemoveMiscFee(ByVal mf As MiscFee)
        Dim i As Integer = lbMisc.Items.IndexOf(mf)

        ' Removed by key. The list entry then returns to the database's fee, undoing hours applied
        ' in AddMiscFee.
        selectedMiscFees.Remove(mf.name)
        ' A fee already gone from the list is only dropped from the selection.
        If i <> -1 Then
            lbMisc.Items(i) = miscFees(mf.name)
            lbMisc.SetSelected(i, False)
        End If
    End Sub

    ' Puts item in the place of the list entry of the same name, keeping its selection.
    Private Sub ReplaceItem(ByVal lb As ListBox, ByVal item As Object)
        ' IndexOf finds the entry through the item's equality test, and -1 leaves the list as it
        ' is. The entry's selection is read before the swap and set again after it.
        Dim i As Integer = lb.Items.IndexOf(item)
        Dim selected As Boolean

        If i <> -1 Then
            selected = lb.GetSelected(i)
            lb.Items(i) = item
            lb.SetSelected(i, selected)
        End If
    End Sub

    Private Function AskHours(ByVal name As String, ByRef hours As Decimal) As Boolean
        Using f As New MFHourly
            f.lblMF.Text = name
            ' Returning inside Using still disposes the dialog, so it is disposed on both paths.
            If f.ShowDialog() <> DialogResult.OK Then Return False
            hours = CDec(f.tbHours.Text)
        End Using
        Return True
    End Function

    ' Adds (sign 1) or takes away (sign -1) a procedure's hours of anesthesia; -1 hours are set
    ' by hand and add nothing.
    Private Sub AddAnesthesia(ByVal p As Procedure, ByVal sign As Integer)
        ' Only hours above 0 count, so 0 and the hand-set -1 change nothing. With the box at "3"
        ' and a 2-hour procedure taken away, it becomes "1". Setting Text fires
        ' tbHoursAnesthesia_TextChanged, which reprices.
        If p.anesthesiaHours > 0 Then
            tbHoursAnesthesia.Text = CStr(Val(tbHoursAnesthesia.Text) + sign * p.anesthesiaHours)
        End If
    End Sub

    Private Sub tbHoursAnesthesia_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles tbHoursAnesthesia.TextChanged
        ' Val reads the leading number: "2.5" gives 2.5, and an empty or non-numeric box gives 0.
        hoursOfAnesthesia = Val(tbHoursAnesthesia.Text)
        PriceIt()
    End Sub

    ''' <summary>
    ''' Every other input of the estimate reprices at once.
    ''' </summary>
    Private Sub Estimate_Changed(ByVal sender As Object, ByVal e As EventArgs) Handles lbDiscount.SelectedIndexChanged, _
            cbInsurance.CheckedChanged, cbInOffice.CheckedChanged, tbAdditionalFee1.TextChanged, tbAdditionalFee2.TextChanged
        PriceIt()
    End Sub
#End Region

#Region "Estimate"
    Friend Sub mnuNewEstimate_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuNewEstimate.Click
        Dim tb As TextBox

        ' inLBChange keeps the lists' handlers out while the lists are refilled. The empty
        ' collections are made first, so no old selection survives. Clearing the anesthesia box
        ' still reprices through that box's own handler.
        inLBChange = True
        selectedProcedures = New Collection
        selectedMiscFees = New Collection
        ' The lists get the database's own entries again, so hourly fees worked out earlier are
        ' gone.
        FillLists()
        For Each tb In New TextBox() {tbPatientName, tbComments, tbHoursAnesthesia, tbAdditionalDesc1, tbAdditionalFee1, _
                                      tbAdditionalDesc2, tbAdditionalFee2}
            tb.Text = ""
        Next
        cbInsurance.Checked = False
        cbInOffice.Checked = False
        ' Setting -1 clears the discount choice.
        lbDiscount.SelectedIndex = -1
        inLBChange = False
        PriceIt()
    End Sub

    ' Fills the two lists anew from the database's procedures and misc fees.
    Private Sub FillLists()
        Dim p As Procedure
        Dim mf As MiscFee

        lbProcedures.Items.Clear()
        For Each p In procedures
            lbProcedures.Items.Add(p)
        Next
        lbMisc.Items.Clear()
        For Each mf In miscFees
            lbMisc.Items.Add(mf)
        Next
    End Sub

    Private Sub mnuOpenEstimate_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuOpenEstimate.Click
        Dim ofd As New OpenFileDialog

        ofd.Title = "Open Saved Estimate"
        If ofd.ShowDialog() = DialogResult.OK Then
            ' ReadEstimate fills the window, and PriceIt then works out the totals from it.
            ReadEstimate(ofd.FileName)
            PriceIt()
        End If
    End Sub

    Private Sub mnuSaveEstimate_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuSaveEstimate.Click
        Dim sfd As New SaveFileDialog

        ' WriteEstimate asks itself before it overwrites a file.
        sfd.OverwritePrompt = False
        sfd.Title = "Save Estimate"
        If sfd.ShowDialog() = DialogResult.OK Then
            WriteEstimate(sfd.FileName)
        End If
    End Sub

    ' On OK the grids' values become the estimate's, in the selected lists and their list items.
    Private Sub mnuModifyEstimate_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuModifyEstimate.Click
        Dim r As DataGridViewRow
        Dim p As Procedure
        Dim mf As MiscFee
        Dim newSelection As New Collection

        ' Each selected procedure takes the values of the grid row whose first cell holds its
        ' name, compared without case under Option Compare Text. Cells 1 to 5 are surgeon fee, OR
        ' primary, OR secondary, anesthesia hours and nights. A procedure without a row keeps its
        ' values.
        Using f As New ModifyEstimate
            If f.ShowDialog() <> DialogResult.OK Then Exit Sub
            ' Set after the dialog has closed, so ReplaceItem's reselecting does not run the list
            ' handlers.
            inLBChange = True
            For Each p In selectedProcedures
                For Each r In f.dgvProcedures.Rows
                    If CStr(r.Cells(0).Value) = p.name Then
                        p.surgeonFee = CDec(r.Cells(1).Value)
                        p.ORPrimary = CDec(r.Cells(2).Value)
                        p.ORSecondary = CDec(r.Cells(3).Value)
                        p.anesthesiaHours = CDec(r.Cells(4).Value)
                        p.overnightStay = CInt(r.Cells(5).Value)
                    End If
                Next
                ' The edited p goes into a new collection that replaces the old one. The selection
                ' therefore holds the edited values whether the loop variable is the stored object
                ' or a copy.
                newSelection.Add(p, p.name)
                ReplaceItem(lbProcedures, p)
            Next
            selectedProcedures = newSelection
            newSelection = New Collection
            For Each mf In selectedMiscFees
                For Each r In f.dgvMisc.Rows
                    ' Cell 1 holds the fee.
                    If CStr(r.Cells(0).Value) = mf.name Then mf.fee = CDec(r.Cells(1).Value)
                Next
                newSelection.Add(mf, mf.name)
                ReplaceItem(lbMisc, mf)
            Next
            selectedMiscFees = newSelection
            inLBChange = False
        End Using
        PriceIt()
    End Sub
#End Region

#Region "Database"
    Private Sub mnuNewDB_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuNewDB.Click
        ' A new database uses a Save dialog, and the file is created before it is read.
        ChooseDatabase(New SaveFileDialog, True)
    End Sub

    Private Sub mnuOpenDB_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuOpenDB.Click
        ChooseDatabase(New OpenFileDialog, False)
    End Sub

    ' Asks for a cost database, creates it when create is set, reads it and remembers it.
    Private Sub ChooseDatabase(ByVal fd As FileDialog, ByVal create As Boolean)
        Dim ok As Boolean

        ' The default extension and the filter apply to both the Open and the Save dialog.
        fd.DefaultExt = "db"
        fd.Filter = "Cost database (*.db)|*.db|All Files (*.*)|*.*"
        fd.InitialDirectory = lastDir
        If fd.ShowDialog() <> DialogResult.OK Then Exit Sub
        dbName = fd.FileName
        ' A failed create stops before the selections are cleared or anything is read.
        If create AndAlso Not CreateDatabase() Then Exit Sub
        ' The selections belong to the old database, so they are emptied before the new one is
        ' read.
        selectedProcedures = New Collection
        selectedMiscFees = New Collection
        ok = ReadDatabase()
        EnableMenus(ok)
        ' The database and its folder are remembered only when the read succeeded. A failed read
        ' leaves Edit Database disabled, as OpenDatabaseListsItsItemsOrSaysItIsNone checks.
        If ok Then
            lastDir = IO.Path.GetDirectoryName(dbName)
            SaveSetting("DBName", dbName)
            SaveSetting("LastDir", lastDir)
        End If
        PriceIt()
    End Sub

    Private Sub mnuEditDB_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuEditDB.Click
        Using f As New EditDB
            f.ShowDialog()
        End Using
        ' Prices may have changed in the editor, so the estimate is worked out again.
        PriceIt()
    End Sub

    Private Sub mnuFixDB_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuFixDB.Click
        FixDB()
    End Sub
#End Region

#Region "Preferences"
    ' On OK the dialog's values become the program's; the database keeps what WriteDatabase
    ' writes, the settings the rest.
    Private Sub mnuPreferences_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuPreferences.Click
        Dim pf As printFormat

        Using f As New Preferences
            If f.ShowDialog() <> DialogResult.OK Then Exit Sub
            ' The bold font is the print font two points larger, so 10 pt gives 12 pt bold. The
            ' margins come from Val, so a non-numeric box gives 0.
            printFont = f.newFont
            boldFont = New Font(printFont.FontFamily, printFont.Size + 2, FontStyle.Bold)
            leftMargin = Val(f.tbLeft.Text)
            rightMargin = Val(f.tbRight.Text)
            topMargin = Val(f.tbTop.Text)
            bottomMargin = Val(f.tbBottom.Text)
            ' An index of -1 (nothing chosen) keeps the current date format, and below the current
            ' print format.
            If f.lbDateFormat.SelectedIndex <> -1 Then
                defaultDateFormat = CType(f.lbDateFormat.SelectedItem, dateFormat).formatString
            End If
            If f.lbPrintFormat.SelectedIndex <> -1 Then
                pf = f.lbPrintFormat.SelectedItem
                ' printFunction is the routine pdEstimate_PrintPage calls for the body when
                ' printDetailedFormat is not set.
                printFunction = pf.fnc
                defaultPrintFormat = pf.displayString
            End If
            headerText = f.rtbHeader
            preBoilerText = f.rtbPreBoiler
            postBoilerText = f.rtbPostBoiler
            SMTPServer = f.tbSMTP.Text
            PDFPrinter = f.cmbPrinters.Text
            PDFFileName = f.tbPDFFilename.Text
            mailUsername = f.tbUsername.Text
            ' encPassword holds FixString's result, and that result is what the settings keep.
            encPassword = FixString(f.tbPassword.Text)
            SaveSetting("SMTPServer", SMTPServer)
            SaveSetting("PDFPrinter", PDFPrinter)
            SaveSetting("PDFFileName", PDFFileName)
            SaveSetting("MailUsername", mailUsername)
            SaveSetting("MailPassword", encPassword)
            ' The database is written only when one is named.
            If dbName <> "" Then WriteDatabase(False)
        End Using
    End Sub
#End Region

#Region "Printing"
    ' Mono's printer graphics place text in points whatever the page unit, and draw no text in a
    ' layout rectangle unless the unit is points. On a printer there the page is drawn in points
    ' scaled from hundredths of an inch, with the print fonts enlarged as much as the scale
    ' shrinks them; these are the fonts to give back when the job ends.
    Private monoPrintFonts() As Font

    Private Sub pd_BeginPrint(ByVal sender As Object, ByVal e As Printing.PrintEventArgs) Handles pdEstimate.BeginPrint, pdDatabase.BeginPrint
        Dim doc As Printing.PrintDocument = sender

        ' The margins from Preferences, in hundredths of an inch, apply to every page.
        doc.DefaultPageSettings.Margins = New Printing.Margins(leftMargin, rightMargin, topMargin, bottomMargin)
        ' The database's columns reach past a portrait page.
        doc.DefaultPageSettings.Landscape = doc Is pdDatabase
        ' Each job starts over from the first procedure, and pdDatabase_PrintPage moves on from
        ' these values.
        printState = 0
        dbSub = 0
        ' The Mono.Runtime type exists only under Mono. A preview is left alone, so only a real
        ' print gets the scaled fonts. Dividing by 0.72 makes a 10 pt font 13.89 pt, which the
        ' 0.72 scale in StartPage draws back at 10 pt.
        If Type.GetType("Mono.Runtime") IsNot Nothing AndAlso Not doc.PrintController.IsPreview Then
            monoPrintFonts = {printFont, boldFont}
            printFont = New Font(printFont.FontFamily, printFont.Size / 0.72F, printFont.Style)
            boldFont = New Font(boldFont.FontFamily, boldFont.Size / 0.72F, boldFont.Style)
        End If
    End Sub

    Private Sub pd_EndPrint(ByVal sender As Object, ByVal e As Printing.PrintEventArgs) Handles pdEstimate.EndPrint, pdDatabase.EndPrint
        ' Set only when BeginPrint saved the fonts, so after a preview nothing is restored.
        If monoPrintFonts IsNot Nothing Then
            printFont = monoPrintFonts(0)
            boldFont = monoPrintFonts(1)
            monoPrintFonts = Nothing
        End If
    End Sub

    ' Hands the page to the Write functions, from its top margin.
    Private Sub StartPage(ByVal e As Printing.PrintPageEventArgs)
        ' ev is the page the Write functions draw on.
        ev = e
        yPos = e.MarginBounds.Top
        ' Points scaled by 0.72 make one unit 0.72 pt. At 72 points to the inch that is 1/100
        ' inch, so every position given in hundredths of an inch still lands in place.
        If monoPrintFonts IsNot Nothing Then
            e.Graphics.PageUnit = GraphicsUnit.Point
            e.Graphics.ScaleTransform(0.72F, 0.72F)
        End If
    End Sub

    Private Sub pdEstimate_PrintPage(ByVal sender As Object, ByVal e As Printing.PrintPageEventArgs) Handles pdEstimate.PrintPage
        Dim lineheight As Single
        Dim s As String

        StartPage(e)
        ' The height of one print-font line, used for the blank gaps between the parts.
        lineheight = printFont.GetHeight(e.Graphics)
        ' The header's plain text is centred line by line, split at line feeds.
        For Each s In PlainText(headerText).Split(vbLf)
            WriteStringCentered(s, printFont)
        Next
        yPos += lineheight
        WriteString(Today.ToString(defaultDateFormat), printFont, e.MarginBounds.Left)
        WriteString(tbPatientName.Text, printFont, e.MarginBounds.Left)
        yPos += lineheight
        WriteText(preBoilerText)
        yPos += lineheight
        ' Set by the Detailed menus, which pass over the chosen format's printFunction.
        If printDetailedFormat Then
            PrintDetailed(lineheight)
        Else
            printFunction(lineheight)
        End If
        yPos += lineheight
        ' HasMorePages is never set, so the estimate is a single page.
        WriteText(postBoilerText)
    End Sub

    ' Prints every procedure under the headings of its columns, then the misc fees; printState
    ' and dbSub say where the next page goes on.
    Private Sub pdDatabase_PrintPage(ByVal sender As Object, ByVal e As Printing.PrintPageEventArgs) Handles pdDatabase.PrintPage
        Dim lineheight As Single
        Dim headings() As String = {"Surgeon", "OR Prim.", "OR Sec.", "Hours", "Nights"}
        ' These are x positions in hundredths of an inch. The name runs from the left margin to
        ' 400, and heading i is placed by Center between columns(i) and columns(i+1); "Surgeon",
        ' for example, sits between 400 and 550.
        Dim columns() As Integer = {400, 550, 650, 775, 900, 950}
        Dim mf As MiscFee

        StartPage(e)
        lineheight = printFont.GetHeight(e.Graphics)
        ' State 0 prints procedures, with the headings again on each page it covers. State 1
        ' prints the misc fees, and state 2 ends the job.
        If printState = 0 Then
            e.Graphics.DrawString("Procedure", printFont, Brushes.Black, e.MarginBounds.Left, yPos)
            For i As Integer = 0 To 4
                e.Graphics.DrawString(headings(i), printFont, Brushes.Black, _
                    Center(columns(i + 1), columns(i), e.Graphics.MeasureString(headings(i), printFont).Width), yPos)
            Next
            yPos += 2 * lineheight
            ' dbSub is the 1-based index of the last procedure printed, and it is bumped before
            ' use. A procedure is printed only while two lines still fit above the bottom margin;
            ' the rest go to the next page.
            Do While dbSub < procedures.Count AndAlso yPos + 2 * lineheight < e.MarginBounds.Bottom
                dbSub += 1
                WriteProcedure(procedures(dbSub), e.MarginBounds.Left, printFont, columns(0) - e.MarginBounds.Left)
            Loop
            ' With no procedures this is true at once, and the misc fees start on the first page.
            If dbSub = procedures.Count Then
                printState = 1
                dbSub = 0
                yPos += lineheight
            End If
        End If
        ' The misc fees start on this page only if two lines still fit; otherwise they start on
        ' the next one.
        If printState = 1 AndAlso yPos + 2 * lineheight < e.MarginBounds.Bottom Then
            ' The heading prints only before the first fee, not on continued pages.
            If dbSub = 0 Then WriteString("Misc Fees", printFont, e.MarginBounds.Left)
            ' Each fee takes one line, so one line of room is enough here.
            Do While dbSub < miscFees.Count AndAlso yPos + lineheight < e.MarginBounds.Bottom
                dbSub += 1
                mf = miscFees(dbSub)
                WriteFee(mf.name, mf.fee, e.MarginBounds.Left, printFont)
            Loop
            If dbSub = miscFees.Count Then printState = 2
        End If
        ' Another page is asked for until both parts are done.
        e.HasMorePages = printState < 2
    End Sub

    ' The RTF texts print as their plain text.
    Private Function PlainText(ByVal rtf As String) As String
        Dim rtb As New RichTextBox

        rtb.Rtf = rtf
        Return rtb.Text
    End Function

    Private Sub WriteText(ByVal rtf As String)
        Dim s As String = PlainText(rtf)

        ' An empty text prints nothing and takes no line.
        If s <> "" Then WriteString(s, printFont, ev.MarginBounds.Left, True, CalcNumOfLines(s))
    End Sub

    ' Prints doc, through the print dialog first when ask is set, else on the default printer.
    Private Sub PrintIt(ByVal doc As Printing.PrintDocument, ByVal ask As Boolean, Optional ByVal detailed As Boolean = False)
        Dim pd As New PrintDialog

        ' Stored before the dialog, because PrintPage reads it during the print.
        printDetailedFormat = detailed
        If ask Then
            ' The print dialog works on the document's own settings, so the printer chosen there
            ' applies.
            pd.Document = doc
            If pd.ShowDialog() <> DialogResult.OK Then Exit Sub
        Else
            ' Fresh settings mean the default printer, and they drop any printer or print-to-file
            ' left on the document.
            doc.PrinterSettings = New Printing.PrinterSettings
        End If
        doc.Print()
    End Sub

    Private Sub mnuPrint_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuPrint.Click
        PrintIt(pdEstimate, True)
    End Sub

    Private Sub mnuQuickPrint_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuQuickPrint.Click
        PrintIt(pdEstimate, False)
    End Sub

    Private Sub mnuPrintDetailed_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuPrintDetailed.Click
        PrintIt(pdEstimate, True, True)
    End Sub

    Private Sub mnuQuickPrintDetailed_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuQuickPrintDetailed.Click
        PrintIt(pdEstimate, False, True)
    End Sub

    Private Sub mnuPrintDB_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuPrintDB.Click
        PrintIt(pdDatabase, True)
    End Sub

    Private Sub mnuQuickPrintDB_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuQuickPrintDB.Click
        PrintIt(pdDatabase, False)
    End Sub

    Private Sub mnuPrintPreview_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuPrintPreview.Click
        Dim controller As Printing.PrintController = pdEstimate.PrintController

        ' The preview always shows the chosen format, never Detailed.
        printDetailedFormat = False
        Using ppd As New PrintPreviewDialog
            ppd.Document = pdEstimate
            ppd.ShowDialog()
        End Using
        ' Mono's preview leaves its own controller on the document, and a print would go to it.
        pdEstimate.PrintController = controller
    End Sub
#End Region

#Region "Email, Register, Updates"
    ' Prints the estimate to the PDF printer into the PDF file and sends that file.
    Private Sub mnuEmail_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuEmail.Click
        Using f As New Email
            If f.ShowDialog() <> DialogResult.OK Then Exit Sub
            ' The sender's address is kept for the next email.
            FromAddress = f.tbFromAddress.Text
            SaveSetting("FromAddress", FromAddress)
            ' The emailed PDF uses the chosen format.
            printDetailedFormat = False
            pdEstimate.PrinterSettings.PrinterName = PDFPrinter
            pdEstimate.PrinterSettings.PrintToFile = True
            pdEstimate.PrinterSettings.PrintFileName = PDFFileName
            pdEstimate.Print()
            ' Fresh settings, so later prints go to the default printer rather than to the file.
            pdEstimate.PrinterSettings = New Printing.PrinterSettings
            SendEmail(FromAddress, f.tbToAddress.Text, f.tbSubject.Text, f.tbMessage.Text)
        End Using
    End Sub

    Private Sub mnuRegister_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuRegister.Click
        Using f As New Register
            If f.ShowDialog() <> DialogResult.OK Then Exit Sub
            ' Only a matching name and key are saved. The title then shows the user and the
            ' database's file name without its extension.
            If CheckRegistration(f.tbUserName.Text, f.tbRegistrationKey.Text) Then
                userName = f.tbUserName.Text
                SaveSetting("UserName", userName)
                SaveSetting("RegKey", f.tbRegistrationKey.Text)
                Text = "Registered user: " & userName & ", Database: " & IO.Path.GetFileNameWithoutExtension(dbName)
                ' Passes the current state of Edit Database, so the menus are set again without
                ' changing whether a database counts as open.
                EnableMenus(mnuEditDB.Enabled)
            Else
                MsgBox("The name and registration key do not match.  Please check them and try again.")
            End If
        End Using
    End Sub

    Private Sub mnuCheckForUpdates_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuCheckForUpdates.Click
        LookForUpdates(True)
    End Sub
#End Region
End Class
