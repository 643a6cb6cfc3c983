' Checks on OK that the hours box holds a number; otherwise it warns and resets DialogResult to
' None so the form stays open.
Option Compare Text
Public Class MFHourly

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        If tbHours.Text = "" OrElse Not IsNumeric(tbHours.Text) Then
            MsgBox("Number of hours must be numeric.")
            DialogResult = System.Windows.Forms.DialogResult.None
        End If

    End Sub
End Class
