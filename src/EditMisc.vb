' Loads every fee in miscFees into the grid as one row sorted by name, and on closing stores the
' form size in EditMiscWidth and EditMiscHeight and in saved settings, which the next load
' reapplies.
Option Explicit On

Public Class EditMisc

    Private Sub EditMisc_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim aryMF(4) As Object
        Dim iMF As Integer

        ' Stored sizes of 100 or less are ignored, so the designer size is kept.
        If (EditMiscWidth > 100) AndAlso (EditMiscHeight > 100) Then
            ' form size settings (optional)
            Me.Width = EditMiscWidth
            Me.Height = EditMiscHeight
        End If

        For Each mf As MiscFee In miscFees
            aryMF(0) = mf.name
            aryMF(1) = mf.fee
            aryMF(2) = mf.hourly
            iMF = mf.mfType
            ' Types below 4 are looked up in MiscFeeTypeString; any other type is shown as
            ' "Normal".
            If iMF < 4 Then
                aryMF(3) = MiscFeeTypeString(iMF)
            Else
                aryMF(3) = "Normal"
            End If
            aryMF(4) = mf.necessary


            ' The array order must match the grid columns: name, fee, hourly, type, necessary.
            dgvMisc.Rows.Add(aryMF)
        Next

        dgvMisc.Sort(dgvMisc.Columns(0), System.ComponentModel.ListSortDirection.Ascending)
    End Sub


    Private Sub EditMisc_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' cache the form size and save it as a setting
        EditMiscWidth = Me.Width
        EditMiscHeight = Me.Height
        SaveSetting("EditMiscWidth", Me.Width.ToString)
        SaveSetting("EditMiscHeight", Me.Height.ToString)
    End Sub

    Private Sub dgvMisc_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles dgvMisc.CellEndEdit
        ' Removes the row error that CellValidating sets once an edit is accepted.
        dgvMisc.Rows(e.RowIndex).ErrorText = Nothing
    End Sub

    Private Sub dgvMisc_CellValidating(sender As Object, e As DataGridViewCellValidatingEventArgs) Handles dgvMisc.CellValidating
        ' Only the fee column is checked; an entry such as "abc" cancels validation and keeps the
        ' user in the cell.
        If (e.ColumnIndex = 1 AndAlso e.FormattedValue IsNot "" AndAlso Not IsNumeric(e.FormattedValue)) Then
            dgvMisc.Rows(e.RowIndex).ErrorText = "Fee must be a numeric value"
            e.Cancel = True
        End If

    End Sub

End Class
