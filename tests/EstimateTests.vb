''' <summary>
''' Drives the main window through a priced estimate and checks the cost labels and the shared
''' selection collections. The cases cover what is picked, what the insurance and in-office boxes
''' drop, and what New, Modify, Save and Open do to the estimate. Most tests start from
''' PricedEstimate, whose $5,620 total is the baseline the other cases are measured against. Modal
''' windows opened along the way are answered in turn by an Answers block, whose Messages list keeps
''' each message box's text.
''' </summary>
Public Class EstimateTests
    Inherits WindowTest

    <Fact>
    Public Sub PricingFollowsTheSelection()
        Dim f As mainForm = PricedEstimate()

        ' The module-level collections and the list boxes must agree and keep the order of
        ' selection; Brace arrives through Knee scope's own misc fee list, and Implant is picked
        ' by hand.
        Assert.Equal({"Knee scope", "Hand"}, Names(selectedProcedures))
        Assert.Equal({"Brace", "Implant"}, Names(selectedMiscFees))
        Assert.Equal({"Knee scope", "Hand"}, Names(f.lbProcedures.SelectedItems))
        Assert.Equal({"Brace", "Implant"}, Names(f.lbMisc.SelectedItems))
        ' Hand's surgeon fee is -1 in the database, so picking it asks for hours; the 2 answered
        ' at the rate of 250 give 2 * 250 = 500 and mark it hourly.
        Dim hand As Procedure = selectedProcedures("Hand")
        Assert.Equal({500D, True}, New Object() {hand.surgeonFee, hand.hourly})
        Assert.Equal("3", f.tbHoursAnesthesia.Text)
        ' (1500 + 500) * 0.9; 50 + 120 + 900; 400 + 300 - 400 + 800; 3 * 300 + 150; 1 * 600.
        Assert.Equal({"$1,800", "$1,070", "$1,100", "$1,050", "$600", "$5,620"}, Totals(f))
    End Sub

    <Fact>
    Public Sub InsuranceAndInOfficeDropTheirCosts()
        Dim f As mainForm = PricedEstimate()

        ' Secondary to insurance: no necessary fee, one night less, no fixed anesthesia cost,
        ' secondary OR fees only.
        f.cbInsurance.Checked = True
        ' Traced: misc 120 + 50 without the 900 Implant is 170; OR 400 + 300 is 700; anesthesia 3
        ' * 300 is 900; one night less leaves none, so that label is blank; 1,800 + 170 + 700 +
        ' 900 = 3,570.
        Assert.Equal({"$1,800", "$170", "$700", "$900", "", "$3,570"}, Totals(f))
        ' In office: no OR, night or anesthesia.
        f.cbInsurance.Checked = False
        f.cbInOffice.Checked = True
        Assert.Equal({"$1,800", "$1,070", "", "", "", "$2,870"}, Totals(f))
        ' An hourly misc fee asks for its hours; Cancel leaves it unselected.
        f.cbInOffice.Checked = False
        ' The fee is put in both the shared collection and the list box, so picking it takes the
        ' same hourly path as a fee loaded from the database.
        miscFees.Add(New MiscFee("Nurse", 40, True, miscFeeType.display, False), "Nurse")
        f.lbMisc.Items.Add(miscFees("Nurse"))
        Using New Answers()
            Pick(f.lbMisc, "Nurse")
        End Using
        Assert.False(selectedMiscFees.Contains("Nurse"))
        Assert.Equal({"Brace", "Implant"}, Names(f.lbMisc.SelectedItems))
        Using New Answers(Sub(w)
                              CType(w, MFHourly).tbHours.Text = "1.5"
                              CType(w, MFHourly).btnOK.PerformClick()
                          End Sub)
            Pick(f.lbMisc, "Nurse")
        End Using
        ' 1.5 hours at 40 adds 60 to the 5,620 baseline.
        Assert.Equal("$5,680", f.lblTotal.Text)
    End Sub

    ' /G: the surgical center charges its first hour, less the additional rate, and the
    ' additional rate for each hour of anesthesia, only for a surgery that is not in office.
    <Fact>
    Public Sub SurgicalCenterIsChargedOnlyForASurgery()
        ' With this flag set, the rates' second and third fields price the OR: the 1,000 first
        ' hour less 400, then 400 for each of Knee scope's 2 hours, gives 600 + 800 = 1,400.
        fenlevelCenter = True
        Dim f As mainForm = StartMain(WriteDB("center.db", {}, {"Knee scope|0|0|0|2|0|"}, "250|1000|400|300|150|600"))

        Assert.Equal({"", "", "", "", "", ""}, Totals(f))
        Pick(f.lbProcedures, "Knee scope")
        Assert.Equal("$1,400", f.lblOR.Text)
        f.cbInOffice.Checked = True
        Assert.Equal({"", "", "", "", "", ""}, Totals(f))
    End Sub

    <Fact>
    Public Sub ProcedureFeesLeaveWithTheirProcedure()
        Dim f As mainForm = StartMain(ClinicDB())

        Pick(f.lbProcedures, "Knee scope")
        Assert.Equal({"Brace"}, Names(f.lbMisc.SelectedItems))
        ' Index 0 is Knee scope; unselecting it must also take away the Brace it brought and its
        ' anesthesia hours, which then read "0" rather than blank.
        f.lbProcedures.SetSelected(0, False)
        Assert.Empty(f.lbMisc.SelectedItems)
        Assert.Equal(0, selectedMiscFees.Count)
        Assert.Equal("0", f.tbHoursAnesthesia.Text)
        ' A fee picked by hand stays.
        Pick(f.lbMisc, "Brace")
        ' Brace was selected by hand before Knee scope brought it, so the later deselect leaves
        ' it, and the total is Brace's 120 alone.
        Pick(f.lbProcedures, "Knee scope")
        f.lbProcedures.SetSelected(0, False)
        Assert.Equal({"Brace"}, Names(selectedMiscFees))
        Assert.Equal("$120", f.lblTotal.Text)
    End Sub

    <Fact>
    Public Sub NewEstimateClearsIt()
        Dim f As mainForm = PricedEstimate()
        f.tbPatientName.Text = "Ann Lee"
        f.cbInsurance.Checked = True

        f.mnuNewEstimate.PerformClick()
        Assert.Equal(0, selectedProcedures.Count + selectedMiscFees.Count)
        Assert.Empty(f.lbProcedures.SelectedItems)
        Assert.Empty(f.lbMisc.SelectedItems)
        Assert.Equal(-1, f.lbDiscount.SelectedIndex)
        Assert.False(f.cbInsurance.Checked)
        Assert.Equal({"", "", "", ""}, {f.tbPatientName.Text, f.tbHoursAnesthesia.Text, f.tbAdditionalDesc1.Text, f.tbAdditionalFee1.Text})
        Assert.Equal({"", "", "", "", "", ""}, Totals(f))
        ' Hand's price from the hours answer was kept on the list item itself, so New must put
        ' back the database's -1 on that item.
        Assert.Equal(-1D, CType(f.lbProcedures.Items(1), Procedure).surgeonFee)
    End Sub

    <Fact>
    Public Sub ModifyEstimateTakesTheGridsValuesOnOK()
        Dim f As mainForm = PricedEstimate()
        Dim edit As Action(Of Form) = Sub(w)
                                          Dim m As ModifyEstimate = w
                                          m.dgvProcedures.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells(0).Value) = "Knee scope").Cells(1).Value = "1000"
                                          m.dgvMisc.Rows(0).Cells(1).Value = "100"
                                      End Sub

        Using New Answers(Sub(w)
                              edit(w)
                              CType(w, ModifyEstimate).btnCancel.PerformClick()
                          End Sub)
            f.mnuModifyEstimate.PerformClick()
        End Using
        Assert.Equal("$5,620", f.lblTotal.Text)
        Using New Answers(Sub(w)
                              edit(w)
                              CType(w, ModifyEstimate).btnOK.PerformClick()
                          End Sub)
            ' Traced for the total below: 500 * 0.9 = 450 off, and 5,620 - 450 - 20 = 5,150.
            f.mnuModifyEstimate.PerformClick()
        End Using
        ' 500 off the surgeon's fee, less 10 %, and 20 off Brace.
        Assert.Equal("$5,150", f.lblTotal.Text)
        Assert.Equal(1000D, CType(f.lbProcedures.SelectedItems(0), Procedure).surgeonFee)
        Assert.Equal(100D, CType(f.lbMisc.SelectedItems(0), MiscFee).fee)
    End Sub

    <Fact>
    Public Sub SavedEstimateOpensWithTheSameValues()
        Dim fn As String = IO.Path.Combine(Dir, "ann.est")
        IO.File.Delete(fn)
        Dim f As mainForm = PricedEstimate()
        f.tbPatientName.Text = "Ann Lee"
        f.tbComments.Text = "Call after surgery"
        f.cbInsurance.Checked = True
        Dim before() As String = Totals(f)

        ' The FileName reply types the path into the save dialog's editable combo box and presses
        ' its accept button.
        Using New Answers(Answers.FileName(fn))
            f.mnuSaveEstimate.PerformClick()
        End Using
        f.mnuNewEstimate.PerformClick()
        Using New Answers(Answers.FileName(fn))
            f.mnuOpenEstimate.PerformClick()
        End Using
        Assert.Equal(before, Totals(f))
        Assert.Equal({"Ann Lee", "Call after surgery", "10%", "3", "Supplies", "50"}, _
                     {f.tbPatientName.Text, f.tbComments.Text, f.lbDiscount.Text, f.tbHoursAnesthesia.Text, f.tbAdditionalDesc1.Text, f.tbAdditionalFee1.Text})
        Assert.True(f.cbInsurance.Checked)
        Assert.Equal({"Knee scope", "Hand"}, Names(selectedProcedures))
        Assert.Equal(500D, CType(selectedProcedures("Hand"), Procedure).surgeonFee)
    End Sub

    <Fact>
    Public Sub OpenEstimateRefusesWhatItCannotRead()
        Dim notEstimate As String = IO.Path.Combine(Dir, "note.est")
        Dim gone As String = IO.Path.Combine(Dir, "gone.est")
        IO.File.WriteAllText(notEstimate, "Dear Ann")
        ' The file starts with the header an estimate needs but names a procedure the clinic
        ' database lacks; the message quotes the whole tab-separated line.
        IO.File.WriteAllLines(gone, {"Saved Estimate", "Bo", "0%", "False", "False", "Elbow" & vbTab & "1" & vbTab & "1" & vbTab & "0" & vbTab & "1" & vbTab & "1"})
        StartMain(ClinicDB())

        Using a As New Answers()
            Assert.False(ReadEstimate(notEstimate))
            Assert.False(ReadEstimate(gone))
            Assert.Equal({"File " & notEstimate & " is not a saved estimate.", _
                          "Saved estimate contains procedure Elbow" & vbTab & "1" & vbTab & "1" & vbTab & "0" & vbTab & "1" & vbTab & "1 which no longer exists."}, a.Messages)
        End Using
    End Sub
End Class
