''' <summary>
''' Shows the chosen procedures and miscellaneous fees in two editable grids and keeps the numeric
''' columns numeric while the user edits them. On load, one reused object array is filled for each
''' item in selectedProcedures and selectedMiscFees and added as a grid row. The procedures grid is
''' then sorted by name. The CellValidating handlers mark the row with error text and cancel leaving
''' a cell whose text is not numeric. The matching CellEndEdit handlers clear that text once editing
''' ends.
''' </summary>
Public Class ModifyEstimate

    Private Sub ModifyEstimate_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'place the selected procedures into a datagrid view
        Dim thisProcedure As Procedure
        Dim thisMiscFee As MiscFee
        Dim populatorRow() As Object

        ' Seven slots, indices 0 to 6, one per procedure column in grid order.
        ReDim populatorRow(6)
        For Each thisProcedure In selectedProcedures
            populatorRow(0) = thisProcedure.name
            populatorRow(1) = thisProcedure.surgeonFee
            populatorRow(2) = thisProcedure.ORPrimary
            populatorRow(3) = thisProcedure.ORSecondary
            populatorRow(4) = thisProcedure.anesthesiaHours
            populatorRow(5) = thisProcedure.overnightStay
            populatorRow(6) = thisProcedure.miscFees
            dgvProcedures.Rows.Add(populatorRow)
        Next
        ' Sorting runs once, after every procedure row has been added, on column 0, the name.
        dgvProcedures.Sort(dgvProcedures.Columns.Item(0), System.ComponentModel.ListSortDirection.Ascending)

        'place the selected misc fees into a datagrid view
        ReDim Preserve populatorRow(1)
        ' The array was cut to two slots, indices 0 and 1, for a misc row's name and fee.
        For Each thisMiscFee In selectedMiscFees
            populatorRow(0) = thisMiscFee.name
            populatorRow(1) = thisMiscFee.fee
            dgvMisc.Rows.Add(populatorRow)
        Next

    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
       
    End Sub

    Private Sub dgvProcedures_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvProcedures.CellEndEdit
        'clear the error text 
        dgvProcedures.Rows(e.RowIndex).ErrorText = Nothing
    End Sub
    Private Sub dgvMisc_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvMisc.CellEndEdit
        'clear the error text 
        dgvMisc.Rows(e.RowIndex).ErrorText = Nothing

    End Sub

    Private Sub dgvProcedures_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles dgvProcedures.CellValidating
        'check that cell vals are appropriate
        If (e.ColumnIndex > 0 _
            AndAlso e.ColumnIndex < 6 _
            AndAlso e.FormattedValue IsNot "" _
            AndAlso Not IsNumeric(e.FormattedValue) _
        ) Then
            ' Only columns 1 to 5 are checked, so the name in column 0 and the misc fees in column
            ' 6 accept any text.
            dgvProcedures.Rows(e.RowIndex).ErrorText = "Fees and hours of anesthetic must be numeric values."
            ' Cancelling keeps the focus in the cell until the value is numeric or the edit is
            ' undone.
            e.Cancel = True
        End If
    End Sub

     
    Private Sub dgvMisc_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles dgvMisc.CellValidating
        'check that cell vals are appropriate
        If (e.ColumnIndex = 1 _
            AndAlso e.FormattedValue IsNot "" _
            AndAlso Not IsNumeric(e.FormattedValue) _
        ) Then
            ' Only column 1, the fee, is checked; the name column takes any text.
            dgvMisc.Rows(e.RowIndex).ErrorText = "Misc fees must be numeric values."
            e.Cancel = True
        End If
    End Sub
End Class
