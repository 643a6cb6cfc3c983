''' <summary>
''' Fills the form's six text boxes with the anesthesia, surgeon, surgical-center, fixed-cost and
''' overnight rates as whole-dollar currency text when the form loads.
''' </summary>
Public Class EditFixedHourly

    ''' <summary>
    ''' Runs on each load, so the boxes show the rate values as they stand then; nothing here writes
    ''' edits back.
    ''' </summary>
    Private Sub EditFixedHourly_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Format drops cents and rounds, so 1234.6 shows as "$1,235".
        tbRate.Text = anesthesiaHourlyRate.ToString("$#,##0")
        tbSurgeonHourly.Text = surgeonHourlyRate.ToString("$#,##0")
        tbSurgicalCenter1st.Text = surgicalCenter1st.ToString("$#,##0")
        tbSurgicalCenterAddl.Text = surgicalCenterAddl.ToString("$#,##0")
        ' "$##,##0" displays the same as "$#,##0".
        tbAnesthesiaFixedCost.Text = anesthesiaFixedCost.ToString("$##,##0")
        tbOvernight.Text = overnightRate.ToString("$##,##0")
    End Sub

End Class
