' Fills a grid with the global procedures and a list box with the misc fees, and keeps each row's
' fee list in step with the list box selection. Column 6 holds fee names joined by Chr(11).
' Entering a cell selects that row's fees in the list box, and leaving the list box writes the
' selection back to the row. Validation allows blank, numeric or "*" (hourly) values in the fee
' and hour columns. The form size is saved on closing.
Option Compare Text

Public Class EditProcedures

    Private Sub EditProcedures_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim proc As Procedure
        Dim thisRow(6) As Object
        Dim mf As MiscFee

        For Each proc In procedures

            thisRow(0) = proc.name
            ' A value of -1 marks an hourly entry and is shown as "*", which validation accepts in
            ' columns 1 and 4.
            If proc.surgeonFee = -1 Then ' Hourly
                thisRow(1) = "*"
            Else
                thisRow(1) = proc.surgeonFee
            End If
            If proc.anesthesiaHours = -1 Then
                thisRow(4) = "*"
            Else
                thisRow(4) = proc.anesthesiaHours
            End If
            thisRow(2) = proc.ORPrimary
            thisRow(3) = proc.ORSecondary
            thisRow(5) = proc.overnightStay
            thisRow(6) = proc.miscFees

            dgvProcedures.Rows.Add(thisRow)
        Next

        dgvProcedures.Sort(dgvProcedures.Columns(0), System.ComponentModel.ListSortDirection.Ascending)

        For Each mf In miscFees
            lbMisc.Items.Add(mf)
        Next

        ' The handler ignores its arguments, so passing Nothing just selects the first current
        ' row's fees once loading ends.
        dgvProcedures_CellEnter(Nothing, Nothing)
    End Sub


    Private Sub EditProcedures_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The size is kept in the globals for this session and also saved as settings.
        EditProcWidth = Me.Width
        EditProcHeight = Me.Height

        SaveSetting("EditProcWidth", Me.Width.ToString)
        SaveSetting("EditProcHeight", Me.Height.ToString)
    End Sub


    Private Sub dgvProcedures_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvProcedures.CellEndEdit

        dgvProcedures.Rows(e.RowIndex).ErrorText = Nothing
    End Sub

    Private Sub dgvProcedures_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvProcedures.CellEnter
        If dgvProcedures.CurrentRow IsNot Nothing Then
            lbMisc.ClearSelected()
            Dim currentRowFees As String = CStr(dgvProcedures.CurrentRow.Cells(6).Value)
            If currentRowFees IsNot Nothing AndAlso currentRowFees <> "" Then
                ' This uses the same Chr(11) separator that lbMisc_LostFocus writes.
                Dim fees() As String = currentRowFees.Split(Chr(11))
                Dim i As Integer

                For i = 0 To fees.Length - 1
                    ' Names missing from miscFees are skipped, so a stale fee name selects
                    ' nothing.
                    If miscFees.Contains(fees(i)) Then
                        lbMisc.SelectedItems.Add(miscFees.Item(fees(i)))
                    End If
                Next
            End If
        End If
    End Sub

    Private Sub lbMisc_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbMisc.LostFocus
        Dim mf As MiscFee
        Dim feeNames As String = ""

        If dgvProcedures.CurrentRow IsNot Nothing Then

            For Each mf In lbMisc.SelectedItems
                feeNames &= mf.name & Chr(11)
            Next
            ' Removes the trailing separator, so "A" & Chr(11) & "B" & Chr(11) becomes "A" &
            ' Chr(11) & "B".
            If feeNames IsNot Nothing AndAlso feeNames.Length > 1 Then
                feeNames = feeNames.Substring(0, feeNames.Length - 1)
            End If
            ' This runs even when nothing is selected, which stores "" and clears the row's fees.
            dgvProcedures.CurrentRow.Cells(6).Value = feeNames
        End If
    End Sub


    Private Sub dgvProcedures_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles dgvProcedures.CellValidating
        ' Check for null or other non-numeric data
        ' can't figure out how to disallow key entry, so check here
        If e.ColumnIndex > 0 AndAlso e.ColumnIndex < 6 Then

            If CStr(e.FormattedValue) <> "" AndAlso Not IsNumeric(e.FormattedValue) Then
                ' A "*" in column 1 is accepted; unset hourly rates only cause warnings and do not
                ' cancel the edit.
                If e.ColumnIndex = 1 AndAlso CStr(e.FormattedValue) = "*" Then ' this is hourly
                    If surgeonHourlyRate = 0 Then
                        MsgBox("An hourly rate for the surgeon's time has not been set.  Please set via Database->Edit Fixed and Hourly.")
                    End If

                    If fenlevelCenter Then
                        If surgicalCenter1st = 0 OrElse surgicalCenterAddl = 0 Then
                            MsgBox("Hourly rates has not been set for the surgical center, Please set via Database->Edit Fixed and Hourly")
                        End If
                    End If

                Else
                    If e.ColumnIndex = 4 AndAlso CStr(e.FormattedValue) = "*" Then
                        Return
                    End If
                    dgvProcedures.Rows(e.RowIndex).ErrorText = "Fees and hours of anesthetic must be numeric values."
                    ' Cancelling keeps the user in the cell, and CellEndEdit clears the error text
                    ' once the value passes.
                    e.Cancel = True
                End If

            End If
        End If
    End Sub
End Class
