Option Compare Text

Public Class Email

    ''' <summary>
    ''' Displays the From Address in the Email dialog, if there is one.
    ''' Stops emailing if PDF Printer or SMTP Server have not been configured, otherwise setup will continue.
    ''' </summary>
    Private Sub Email_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If FromAddress IsNot Nothing Then
            tbFromAddress.Text = FromAddress
        End If

        If (PDFPrinter = "" OrElse SMTPServer = "") Then
            MsgBox("Please set your PDF Printer and SMTP Server in Preferences before emailing.")
            ' Setting DialogResult during Load closes a modal dialog, so the caller gets Cancel.
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Prevent the send operation if there are blank fields
    ''' </summary>
    Private Sub btnSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSend.Click
        ' btnSend's DialogResult is OK, so the dialog closes after this handler unless reset
        ' below; a field holding only spaces counts as filled.
        If (tbToAddress.Text = "" OrElse tbSubject.Text = "") Then
            MsgBox("Please fill out all fields.")
            Me.DialogResult = Windows.Forms.DialogResult.None 'Send button does not close the form
        End If
    End Sub
End Class
