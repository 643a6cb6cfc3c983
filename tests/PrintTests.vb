''' <summary>
''' Checks the preferences and print paths. The Preferences dialog must write margins, fonts,
''' formats and mail settings into the program's globals, the database and the settings store, and
''' the rich-text editor must format and reset header text. Each print format is read back through
''' the PDF printer. Printed runs a job and returns the extracted text, so the assertions match page
''' text with regular expressions whose " +" stands for column spacing.
''' </summary>
Public Class PrintTests
    Inherits WindowTest

    <Fact>
    Public Sub PreferencesOKBecomesTheProgramsAndIsKept()
        Dim db As String = ClinicDB()
        Dim f As mainForm = StartMain(db)
        Dim pdf As String = IO.Path.Combine(Dir, "estimate.pdf")

        Using New Answers(Sub(w)
                              Dim p As Preferences = w
                              ' The bold font is expected two points larger than the chosen print
                              ' font, 16 giving 18.
                              p.newFont = New Font("Arial", 16)
                              p.tbLeft.Text = "60"
                              p.tbRight.Text = "70"
                              p.tbTop.Text = "80"
                              p.tbBottom.Text = "90"
                              p.lbDateFormat.SelectedIndex = 2
                              p.lbPrintFormat.SelectedIndex = 1
                              ' The header editor opens as a second modal window and is answered
                              ' by the second reply, before Preferences' OK is pressed.
                              p.btnEditHeader.PerformClick()
                              p.tbSMTP.Text = "127.0.0.1"
                              p.cmbPrinters.Text = "PDF"
                              p.tbPDFFilename.Text = pdf
                              p.tbUsername.Text = "ann"
                              p.tbPassword.Text = "s3cret"
                              p.OK_Button.PerformClick()
                          End Sub, Sub(w)
                                       Dim t As PrintText = w
                                       t.rtbText.Text = "Smith Clinic" & vbLf & "Main Street"
                                       t.btnOK.PerformClick()
                                   End Sub)
            f.mnuPreferences.PerformClick()
        End Using
        Assert.Equal({16.0F, 18.0F}, {printFont.Size, boldFont.Size})
        Assert.Equal({60, 70, 80, 90}, {leftMargin, rightMargin, topMargin, bottomMargin})
        Assert.Equal({"MMMM d, yyyy", "Line item", "PrintLineItem"}, {defaultDateFormat, defaultPrintFormat, printFunction.Method.Name})
        Assert.Equal({"127.0.0.1", "PDF", pdf, "ann", FixString("s3cret")}, _
                     {"SMTPServer", "PDFPrinter", "PDFFileName", "MailUsername", "MailPassword"}.Select(Function(n) GetSetting(n)))

        ' A restart reads back what the database and the settings keep, and Preferences shows it.
        f.Close()
        ' Setting another print function before the restart shows that the line item format is
        ' read back from the database rather than left in memory.
        printFunction = AddressOf PrintRollup
        f = StartMain(db)
        Dim shown() As String = Nothing
        Using New Answers(Sub(w)
                              Dim p As Preferences = w
                              shown = {p.tbLeft.Text, p.tbBottom.Text, p.lbDateFormat.Text, p.lbPrintFormat.Text, p.tbSMTP.Text, _
                                       p.cmbPrinters.Text, p.tbPDFFilename.Text, p.tbUsername.Text, p.tbPassword.Text, p.btnChooseFont.Font.Size.ToString}
                              p.Cancel_Button.PerformClick()
                          End Sub)
            f.mnuPreferences.PerformClick()
        End Using
        Assert.Equal({"60", "90", "June 26, 1951", "Line item", "127.0.0.1", "PDF", pdf, "ann", "s3cret", "16"}, shown)
        ' headerText holds RTF; loading it into a RichTextBox yields the plain lines, with
        ' trailing line feeds trimmed.
        Dim rtb As New RichTextBox With {.Rtf = headerText}
        Assert.Equal("Smith Clinic" & vbLf & "Main Street", rtb.Text.TrimEnd(ChrW(10)))
    End Sub

    <Fact>
    Public Sub PreferencesOKKeepsTheDialogOpenOnABadFileNameOrMargin()
        Dim f As mainForm = StartMain(ClinicDB())
        Dim stillOpen As New List(Of Boolean)

        Using a As New Answers(Sub(w)
                                   Dim p As Preferences = w
                                   p.tbUsername.Text = "ann"
                                   p.tbPassword.Text = "s3cret"
                                   ' A PDF name equal to the open database's name must be refused
                                   ' before any margin is looked at.
                                   p.tbPDFFilename.Text = dbName
                                   p.OK_Button.PerformClick()
                                   stillOpen.Add(p.DialogResult = DialogResult.None)
                                   ' "abc" and "400" are refused with the same numeric message;
                                   ' the empty margin is the one OK that closes the dialog, as the
                                   ' last stillOpen value shows.
                                   For Each margin As String In {"abc", "400", ""}
                                       p.tbLeft.Text = margin
                                       p.OK_Button.PerformClick()
                                       stillOpen.Add(p.DialogResult = DialogResult.None)
                                   Next
                               End Sub)
            f.mnuPreferences.PerformClick()
            Assert.Equal({"You cannot set the PDF Filename value to be the same as your database.", _
                          "All margins must be numeric.", "All margins must be numeric."}, a.Messages)
        End Using
        Assert.Equal({True, True, True, False}, stillOpen)
        Assert.Equal(0, leftMargin)
        Assert.Equal("", PDFFileName)
    End Sub

    <Fact>
    Public Sub PrintTextFormatsAndResetsTheText()
        Dim rtf As String = "{\rtf1\ansi\deff0{\fonttbl{\f0\fnil Arial;}}\pard Pre Boilerplate\par}"
        ' The constructor's text is what Reset restores; loading the same RTF into the box gives
        ' the alignment and bullet commands something to act on.
        Dim t As New PrintText(rtf)
        t.Show()
        t.rtbText.Rtf = rtf
        t.rtbText.SelectAll()
        t.cmnuCenter.PerformClick()
        Assert.Equal(HorizontalAlignment.Center, t.rtbText.SelectionAlignment)
        t.cmnuRight.PerformClick()
        Assert.Equal(HorizontalAlignment.Right, t.rtbText.SelectionAlignment)
        ' Mono's RichTextBox keeps no bullets; the items must not fail.
        t.cmnuBulletsOn.PerformClick()
        t.cmnuBulletsOff.PerformClick()
        Using a As New Answers(Sub(w) CType(w.AcceptButton, Button).PerformClick())
            t.cmnuChangeFont.PerformClick()
            Assert.Equal({"DialogForm"}, a.Windows)
        End Using
        t.rtbText.Text = "changed"
        t.btnReset.PerformClick()
        Assert.Equal("Pre Boilerplate", t.rtbText.Text.Trim)
    End Sub

    <Fact>
    Public Sub PrintingGivesThePageInEachFormat()
        Dim f As mainForm = PricedEstimate()
        f.tbPatientName.Text = "Ann Lee"
        Dim page As String

        ' The full print goes through the print dialog, accepted by its default button; the quick
        ' prints below go straight to the printer.
        page = Printed(Sub()
                           Using New Answers(Sub(w) CType(w.AcceptButton, Button).PerformClick())
                               f.mnuPrint.PerformClick()
                           End Using
                       End Sub)
        ' The date uses the database's M/d/yyyy format, and the other lines come from the three
        ' RTF texts the database holds.
        For Each s As String In {"Dr. Example Surgery", Date.Today.ToString("M/d/yyyy"), "Ann Lee", "Your estimate follows.", _
                                 "10% Discount Applied to Doctor's Fee", "Knee scope", "One night hospital stay", "Thank you."}
            Assert.Contains(s, page)
        Next
        Assert.Matches("Total +\$5,620", page)
        printFunction = AddressOf PrintLineItem
        page = Printed(Sub() f.mnuQuickPrint.PerformClick())
        Assert.Contains("Procedure(s) and Dr.'s fees with 10% adjustment", page)
        ' 1 night 600, OR 400 + 300 - 400 + 800; Implant, a display fee, is listed above.
        Assert.Matches("Outpatient Surgery Center fee +\$1,700", page)
        Assert.Matches("Total +\$5,620", page)
        page = Printed(Sub() f.mnuQuickPrintDetailed.PerformClick())
        ' Hand's 500 is its 2 answered hours at 250; the 10 % discount is taken on the surgeon
        ' fees 1,500 + 500 = 2,000.
        Assert.Matches("Hand @2 hours +\$500", page)
        Assert.Matches("Discount @ 10% +\$200", page)
        Assert.Matches("Total Estimate +\$5,620", page)
        ' Secondary to insurance with no night: one night less is none, not a night taken off.
        f.lbProcedures.SetSelected(0, False)
        f.cbInsurance.Checked = True
        Assert.Matches("Outpatient Surgery Center fee +\$300", Printed(Sub() f.mnuQuickPrint.PerformClick()))
    End Sub

    <Fact>
    Public Sub PreviewDrawsTheSamePageInsideTheMargins()
        Dim f As mainForm = PricedEstimate()
        Dim bounds As New List(Of Rectangle)
        AddHandler f.pdEstimate.PrintPage, Sub(s, e) bounds.Add(e.MarginBounds)

        Using a As New Answers(Sub(w)
                                   ' The preview draws its pages when it is first painted.
                                   For i As Integer = 1 To 250
                                       If bounds.Count > 0 Then Exit For
                                       Application.DoEvents()
                                       Threading.Thread.Sleep(20)
                                   Next
                                   w.Close()
                               End Sub)
            f.mnuPrintPreview.PerformClick()
            Assert.Equal({"PrintPreviewDialog"}, a.Windows)
        End Using
        Assert.Equal(1, bounds.Count)
        Assert.Equal(New Point(50, 50), bounds(0).Location)
        ' The shared yPos must end more than ten print-font lines, measured at 100 dots per inch,
        ' below the top margin, so the page was filled and not just begun.
        Assert.True(yPos > 50 + 10 * printFont.GetHeight(100))
        ' A print after the preview still goes to the printer.
        Assert.Matches("Total +\$5,620", Printed(Sub() f.mnuQuickPrint.PerformClick()))
    End Sub

    <Fact>
    Public Sub PrintDatabaseGoesOnToTheNextPage()
        registeredUser = True
        ' Sixty procedures, with surgeon fees from 100 to 6,000, are too many for one page, and
        ' the misc fee list follows them.
        Dim procs = Enumerable.Range(1, 60).Select(Function(i) "Procedure " & i.ToString("00") & "|" & (100 * i) & "|80|40|1.5|0|")
        Dim f As mainForm = StartMain(WriteDB("long.db", {"Brace|120|False|0|False"}, procs.ToArray))

        ' pdftotext parts pages with form feeds, so splitting on ChrW(12) gives one string per
        ' page.
        Dim pages() As String = Printed(Sub() f.mnuQuickPrintDB.PerformClick()).Split(ChrW(12))
        Assert.Equal(2, pages.Count(Function(p) p.Trim <> ""))
        Assert.Matches("Procedure +Surgeon +OR Prim. +OR Sec. +Hours +Nights", pages(0))
        Assert.Matches("Procedure 01 +\$100 +\$80 +\$40 +1.50", pages(0))
        Assert.Contains("Procedure 60", pages(1))
        Assert.Matches("Brace +\$120", pages(1))
        ' Each of the sixty names turns up somewhere, so none is lost at the page break.
        Assert.Equal(60, Enumerable.Range(1, 60).Count(Function(i) String.Join("", pages).Contains("Procedure " & i.ToString("00"))))
    End Sub
End Class
