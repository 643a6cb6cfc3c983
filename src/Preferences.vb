' Lets the user view and edit the program's print, mail and PDF settings. On load it copies the
' current global settings into the controls and into the Friend fields newFont, rtbHeader,
' rtbPreBoiler and rtbPostBoiler. The font and text-edit buttons change only those fields, never
' the globals, and OK validates the input before the dialog may close. Option Compare Text makes
' every "=" and "<>" string comparison here ignore case.
Option Compare Text

Public Class Preferences

    Friend newFont As Font
    Friend rtbHeader, rtbPreBoiler, rtbPostBoiler As String

    Private Sub OK_Button_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OK_Button.Click
        ' Because comparison ignores case, "DATA.MDB" is rejected when dbName is "data.mdb".
        If tbPDFFilename.Text = dbName Then
            MsgBox("You cannot set the PDF Filename value to be the same as your database.")
            tbPDFFilename.Text = ""
            ' Setting DialogResult to None keeps the dialog open so the user can correct the
            ' value.
            Me.DialogResult = Windows.Forms.DialogResult.None
        End If
        ' AndAlso stops at the first bad box, and a single message covers all four margins.
        If Not (CheckMargin(tbBottom) AndAlso CheckMargin(tbLeft) AndAlso _
                CheckMargin(tbTop) AndAlso CheckMargin(tbRight)) Then
            MsgBox("All margins must be numeric.")
            Me.DialogResult = Windows.Forms.DialogResult.None
        End If
        ' This check only warns; it does not reset DialogResult, so the dialog still closes.
        If tbUsername.Text = "" OrElse tbPassword.Text = "" Then
            MsgBox("You must enter a username and password if your ISP requires authentication to send emails.  Until you set these, sending email might not work.")
        End If

    End Sub

    Private Sub Preferences_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

        Dim pf As printFormat
        Dim pdfPrinterIndex As Integer
        Dim PDFPrinterToSet As Integer = -1
        'Load current setting
        Dim i As Integer
        ' Seeding newFont with the current font means cancelling the font dialog leaves it
        ' unchanged.
        newFont = printFont
        btnChooseFont.Font = printFont
        tbBottom.Text = bottomMargin.ToString
        tbLeft.Text = leftMargin.ToString
        tbRight.Text = rightMargin.ToString
        tbTop.Text = topMargin.ToString
        tbUsername.Text = mailUsername
        tbPassword.Text = FixString(encPassword)

        ' If no entry matches the default, nothing is selected; if several match, the last one is
        ' selected.
        For Each df As dateFormat In dateformats
            i = lbDateFormat.Items.Add(df)
            If df.formatString = defaultDateFormat Then
                lbDateFormat.SelectedIndex = i
            End If
        Next
        For Each pf In printFunctions
            i = lbPrintFormat.Items.Add(pf)
            If pf.fnc.Equals(printFunction) Then
                lbPrintFormat.SelectedIndex = i
            End If
        Next
        ' Edits go into these copies, so the globals stay untouched until other code reads the
        ' fields.
        rtbHeader = headerText
        rtbPreBoiler = preBoilerText
        rtbPostBoiler = postBoilerText
        If SMTPServer IsNot Nothing Then
            tbSMTP.Text = SMTPServer
        End If
        If PDFFileName <> "" Then
            tbPDFFilename.Text = PDFFileName
        End If
        'Load available PDF printers
        Dim prnS As System.Drawing.Printing.PrinterSettings.StringCollection = _
            System.Drawing.Printing.PrinterSettings.InstalledPrinters
        For i = 0 To prnS.Count - 1
            ' String.Contains is ordinal and case-sensitive, unlike the "=" test below, so "pdf"
            ' in lower case is not matched.
            If prnS.Item(i).Contains("PDF") Then
                pdfPrinterIndex = i
            End If
            If prnS.Item(i) = PDFPrinter Then
                PDFPrinterToSet = i
            End If
            ' The loop never exits early, so every installed printer is listed whatever matches.
            cmbPrinters.Items.Add(prnS.Item(i))
        Next
        ' The saved PDFPrinter wins if it is installed. Otherwise the last printer whose name
        ' contains "PDF" is chosen, or index 0 if none does, or none when no printer is installed.
        If PDFPrinterToSet <> -1 Then
            cmbPrinters.SelectedIndex = PDFPrinterToSet
        Else
            cmbPrinters.SelectedIndex = Math.Min(pdfPrinterIndex, cmbPrinters.Items.Count - 1)
        End If
    End Sub


    Private Sub btnChooseFont_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnChooseFont.Click
        Dim fontbox As New FontDialog
        fontbox.Font = newFont
        If fontbox.ShowDialog = Windows.Forms.DialogResult.OK Then
            newFont = fontbox.Font
            btnChooseFont.Font = newFont
        End If
    End Sub

    Private Sub btnEditHeader_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnEditHeader.Click
        'Display text edit window
        Dim rtb As New PrintText(headerText)
        ' The box is then set from the pending field, so a second edit in one session starts from
        ' the first edit's result rather than the saved global.
        rtb.rtbText.Rtf = rtbHeader
        If rtb.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' Only OK keeps the edit; any other result leaves the field as it was.
            rtbHeader = rtb.rtbText.Rtf
        End If


    End Sub

    Private Sub btnPreBoiler_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnPreBoiler.Click
        'Display text edit window
        Dim rtb As New PrintText(preBoilerText)
        ' The pre-boiler text follows the same pending-field rule as the header.
        rtb.rtbText.Rtf = rtbPreBoiler
        If rtb.ShowDialog = Windows.Forms.DialogResult.OK Then
            rtbPreBoiler = rtb.rtbText.Rtf
        End If

    End Sub

    Private Sub btnPostBoiler_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnPostBoiler.Click
        'Display text edit window
        Dim rtb As New PrintText(postBoilerText)
        ' The post-boiler text follows the same pending-field rule as the header.
        rtb.rtbText.Rtf = rtbPostBoiler
        If rtb.ShowDialog = Windows.Forms.DialogResult.OK Then
            rtbPostBoiler = rtb.rtbText.Rtf
        End If
    End Sub

    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        Dim fdlg As OpenFileDialog

        fdlg = New OpenFileDialog
        fdlg.Title = "Select PDF file name."
        ' Turning this off lets the user type the name of a file that does not exist yet.
        fdlg.CheckFileExists = False
        If (fdlg.ShowDialog = Windows.Forms.DialogResult.OK) Then
            tbPDFFilename.Text = fdlg.FileName
        End If
    End Sub


    ''' <summary>
    ''' An empty box passes. Otherwise this returns False for non-numeric text, or for a value
    ''' above 300, which is 3 inches in hundredths.
    ''' </summary>
    Private Function CheckMargin(ByVal tb As TextBox) As Boolean
        ' AndAlso skips the tests for empty text, and OrElse calls CDec only when the text is
        ' numeric, so "abc" returns False without an exception. "301" fails, while "2.5" and "-5"
        ' pass.
        If (tb.Text <> "") AndAlso (Not IsNumeric(tb.Text) _
                OrElse CDec(tb.Text) > 300) Then
            Return False
        End If
        Return True
    End Function

    Private Sub cbShowPassword_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cbShowPassword.CheckedChanged
        ' Characters are masked whenever the box is unchecked.
        If cbShowPassword.Checked = False Then
            tbPassword.UseSystemPasswordChar = True
        Else
            tbPassword.UseSystemPasswordChar = False
        End If
    End Sub
End Class
