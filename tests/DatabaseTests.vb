''' <summary>
''' Checks how the program creates, opens, reads, edits, saves, repairs and closes its cost database
''' by driving mainForm's menus and the EditDB dialogs. Each Answers block, scoped by Using, gives
''' the replies to the windows and message boxes that open inside it and records them in Windows and
''' Messages for the asserts. The database lives in shared globals such as dbName, procedures,
''' registeredUser and the margins, which the tests set directly before a read or a write.
''' </summary>
Public Class DatabaseTests
    Inherits WindowTest

    <Fact>
    Public Sub NewDatabaseIsRememberedAndOpensAgain()
        Dim fn As String = IO.Path.Combine(Dir, "new.db")
        ' File.Delete does nothing if the file is absent, so the create always starts from no
        ' file.
        IO.File.Delete(fn)
        Dim f As mainForm
        ' A first run: no database has given margins yet.
        dbName = Nothing : leftMargin = 0 : rightMargin = 0 : topMargin = 0 : bottomMargin = 0
        Using New Answers()
            ' An Answers with no replies covers the start with no database.
            f = StartMain("")
        End Using

        Using a As New Answers(Answers.FileName(fn))
            f.mnuNewDB.PerformClick()
            ' Only the file dialog opens; the database is created and read without any message.
            Assert.Equal({"DialogForm"}, a.Windows)
        End Using
        Assert.Equal(fn, GetSetting("DBName"))
        Assert.Equal(Dir, GetSetting("LastDir"))
        Assert.True(f.mnuEditDB.Enabled)
        Dim m As Printing.Margins = New Printing.PrintDocument().DefaultPageSettings.Margins
        ' The fourth line of a new file holds the margins as left,right,top,bottom. With all four
        ' at 0 beforehand, they are the PrintDocument defaults.
        Assert.Equal(m.Left & "," & m.Right & "," & m.Top & "," & m.Bottom, IO.File.ReadAllLines(fn)(3))
        Assert.True(ReadDatabase())
        ' A new database holds no procedures.
        Assert.Equal(0, procedures.Count)
    End Sub

    <Fact>
    Public Sub OpenDatabaseListsItsItemsOrSaysItIsNone()
        ' A procedure line has seven fields: name, surgeon fee, OR primary, OR secondary,
        ' anesthesia hours, nights and its fee names. The saved line checked in
        ' FixDatabaseDropsRepeatedAndMissingFeesThenSaves has the same layout.
        Dim good As String = WriteDB("open.db", {"Brace|0|False|0|False"}, {"Knee scope|0|0|0|2|1|Brace"})
        Dim bad As String = IO.Path.Combine(Dir, "bad.db")
        IO.File.WriteAllText(bad, "not a database")
        Dim f As mainForm = StartMain(WriteDB("empty.db", {}, {}))

        ' Nothing answers the message that the bad file brings up.
        Using a As New Answers(Answers.FileName(bad), Nothing)
            f.mnuOpenDB.PerformClick()
            Assert.Equal({bad & " is not a valid cost database, please open or create one."}, a.Messages)
        End Using
        ' A failed read leaves Edit Database disabled.
        Assert.False(f.mnuEditDB.Enabled)
        Using New Answers(Answers.FileName(good))
            f.mnuOpenDB.PerformClick()
        End Using
        ' The good file's entries replace the lists, and that file becomes the remembered
        ' database.
        Assert.Equal({"Knee scope"}, Names(f.lbProcedures.Items))
        Assert.Equal({"Brace"}, Names(f.lbMisc.Items))
        Assert.True(f.mnuEditDB.Enabled)
        Assert.Equal(good, GetSetting("DBName"))
    End Sub

    <Fact>
    Public Sub ReadDatabaseRefusesBadFilesAndSkipsBadLines()
        Dim f As mainForm = StartMain(WriteDB("empty.db", {}, {}))
        Using a As New Answers()
            ' A version field that is not a number makes the whole file refused.
            Dim badVersion As String = WriteDB("version.db", {}, {}, version:="ten")
            dbName = badVersion
            Assert.False(ReadDatabase())
            ' A bad margins line is reported and the defaults are used, but the file still reads.
            dbName = WriteDB("margins.db", {"Brace|0|False|0|False"}, {}, margins:="1,2,x,4")
            Assert.True(ReadDatabase())
            Dim defaults As Printing.Margins = New Printing.PrintDocument().DefaultPageSettings.Margins
            Assert.Equal(defaults.Top, topMargin)
            ' A fee with a non-numeric amount and a procedure with only five fields are each
            ' reported and skipped. The valid lines Hand and Implant remain, and Hand's trailing
            ' empty field is an empty fee list, which is allowed.
            dbName = WriteDB("lines.db", {"Brace|x|False|0|False", "Implant|0|False|0|False"}, _
                             {"Knee scope|0|0|0|2", "Hand|0|0|0|1|0|"})
            Assert.True(ReadDatabase())
            Assert.Equal({"Hand"}, Names(f.lbProcedures.Items))
            Assert.Equal({"Implant"}, Names(f.lbMisc.Items))
            ' A file with a 1500 surgeon fee is refused with the non-registered message, where the
            ' files above with zero fees were read.
            dbName = WriteDB("fees.db", {}, {"Knee scope|1500|0|0|2|1|"})
            Assert.False(ReadDatabase())
            ' The messages come in the order of the reads. The fields written with "|" show up in
            ' each line separated by ChrW(12).
            Assert.Equal({badVersion & " is not a valid cost database, please open or create one.", _
                          "Invalid value for margins, defaults used: 1,2,x,4", _
                          "Invalid misc fee, ignored.  Line = Brace" & ChrW(12) & "x" & ChrW(12) & "False" & ChrW(12) & "0" & ChrW(12) & "False", _
                          "Invalid procedure, ignored.  Line = Knee scope" & ChrW(12) & "0" & ChrW(12) & "0" & ChrW(12) & "0" & ChrW(12) & "2", _
                          "Non registered users cannot open modified databases."}, a.Messages)
        End Using
    End Sub

    <Fact>
    Public Sub EditSaveAndSaveAsKeepTheEditedDatabase()
        Dim f As mainForm = StartMain(WriteDB("edit.db", {}, {}))
        ' Needed so the edited file, whose fees are above zero, reads back below.
        registeredUser = True
        Using a As New Answers()
            f.mnuEditDB.PerformClick()
            Assert.Equal({"EditDB"}, a.Windows)
        End Using
        Dim e As New EditDB
        e.Show()
        Using a As New Answers(Sub(w)
                                   Dim g As DataGridView = CType(w, EditProcedures).dgvProcedures
                                   g.Rows.Add("Knee scope", 1500, 800, 400, 2, 1, "Brace")
                                   ' The "*" surgeon fee marks an hourly procedure and is saved as
                                   ' -1, as the read-back checks.
                                   g.Rows.Add("Hand", "*", 300, 300, 1, 0, "")
                                   ' Differs from "Knee scope" only in case, so it counts as the
                                   ' same name and is dropped with a message, while the other two
                                   ' rows are kept.
                                   g.Rows.Add("knee SCOPE", 1, 1, 1, 1, 1, "")
                                   CType(w, EditProcedures).btnOK.PerformClick()
                               End Sub, Nothing)
            e.btnEditProc.PerformClick()
            Assert.Equal({"Each procedure must have a unique name.  knee SCOPE is not unique, ignored."}, a.Messages)
        End Using
        Using New Answers(Sub(w)
                              Dim g As DataGridView = CType(w, EditMisc).dgvMisc
                              g.Rows.Add("Brace", 120, False, "Display", False)
                              g.Rows.Add("Implant", 900, False, "OR", True)
                              CType(w, EditMisc).btnOK.PerformClick()
                          End Sub)
            e.btnEditMisc.PerformClick()
        End Using
        Using New Answers(Sub(w)
                              Dim h As EditFixedHourly = w
                              ' tbRate sets anesthesiaHourlyRate to 300. The surgeon's hourly rate
                              ' is not touched here and reads back as 250.
                              h.tbRate.Text = "300"
                              h.tbAnesthesiaFixedCost.Text = "150"
                              h.btnOK.PerformClick()
                          End Sub)
            e.btnEditHourly.PerformClick()
        End Using
        Assert.Equal({"Knee scope", "Hand"}, Names(f.lbProcedures.Items))
        Assert.Equal({"Brace", "Implant"}, Names(f.lbMisc.Items))
        ' Save writes edit.db.
        e.btnSave.PerformClick()

        Dim copy As String = IO.Path.Combine(Dir, "copy.db")
        IO.File.Delete(copy)
        Using New Answers(Answers.FileName(copy))
            ' Save As writes the copy, which then becomes the remembered database.
            e.btnSaveAs.PerformClick()
        End Using
        For Each fn As String In {IO.Path.Combine(Dir, "edit.db"), copy}
            dbName = fn
            ' Cleared so the values checked come from the file and not from memory.
            procedures = New Collection
            anesthesiaHourlyRate = 0
            Assert.True(ReadDatabase())
            Dim hand As Procedure = procedures("Hand")
            Assert.Equal(-1D, hand.surgeonFee)
            Assert.Equal("Brace", CType(procedures("Knee scope"), Procedure).miscFees)
            Dim implant As MiscFee = miscFees("Implant")
            Assert.Equal({900D, miscFeeType.ORFee, True}, New Object() {implant.fee, implant.mfType, implant.necessary})
            Assert.Equal({300D, 150D, 250D}, {anesthesiaHourlyRate, anesthesiaFixedCost, surgeonHourlyRate})
        Next
        Assert.Equal(copy, GetSetting("DBName"))
    End Sub

    <Fact>
    Public Sub FixedAndHourlyRatesTakeShownEmptiedAndRefusedBoxes()
        StartMain(ClinicDB())
        Dim e As New EditDB
        e.Show()
        Using a As New Answers(Sub(w)
                                   Dim h As EditFixedHourly = w
                                   ' An emptied rate box gives 0. The non-numeric overnight box is
                                   ' refused with one message and leaves overnightRate at 600, and
                                   ' the other rates keep their values.
                                   h.tbRate.Text = ""
                                   h.tbOvernight.Text = "lots"
                                   h.btnOK.PerformClick()
                               End Sub, Nothing)
            e.btnEditHourly.PerformClick()
            Assert.Equal({"Overnight rate must be numeric."}, a.Messages)
        End Using
        Assert.Equal({0D, 250D, 150D, 600D}, {anesthesiaHourlyRate, surgeonHourlyRate, anesthesiaFixedCost, overnightRate})
    End Sub

    <Fact>
    Public Sub FailedSaveKeepsTheFileAndTheChangesUnsaved()
        Dim fn As String = ClinicDB()
        StartMain(fn)
        Dim lines() As String = IO.File.ReadAllLines(fn)
        ' A second line other than the one read makes the save refuse, as if another copy had
        ' written the file.
        lines(1) = "7"
        IO.File.WriteAllLines(fn, lines)
        Using a As New Answers()
            Assert.False(WriteDatabase(False))
            Assert.Single(a.Messages)
            Assert.StartsWith("Another copy of PatientEstimator has modified the database.", a.Messages(0))
        End Using
        ' The refused save leaves the file untouched.
        Assert.Equal(lines, IO.File.ReadAllLines(fn))
        ' A write that fails leaves the changes to be saved on closing.
        DBModified = True
        ' Another stream holding the file and sharing it for reading only makes the write fail
        ' with an error message.
        Using a As New Answers(), held As New IO.FileStream(ClinicDB(), IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.Read)
            Assert.False(WriteDatabase(False))
            Assert.StartsWith("Error writing out ", a.Messages.Single)
        End Using
        ' A failed write keeps DBModified set.
        Assert.True(DBModified)
    End Sub

    <Fact>
    Public Sub FixDatabaseDropsRepeatedAndMissingFeesThenSaves()
        registeredUser = True
        ' The fee list repeats Brace and names Gone, which the database does not hold.
        Dim fn As String = WriteDB("fix.db", {"Brace|120|False|0|False"}, {"Knee scope|1500|800|400|2|1|Brace;Gone;Brace"})
        Dim f As mainForm = StartMain(fn)
        ' A procedure typed into Edit Procedures' grid without a click on its fee list has no fee string.
        procedures.Add(New Procedure("Hand", 0, 0, 0, 0, 0, Nothing, False), "Hand")
        ' The fix keeps only the first Brace, gives Hand an empty fee list and marks the database
        ' changed.
        f.mnuFixDB.PerformClick()
        Assert.Equal("Brace", CType(procedures("Knee scope"), Procedure).miscFees)
        Assert.Equal("", CType(procedures("Hand"), Procedure).miscFees)
        Assert.True(DBModified)
        Assert.True(WriteDatabase(False))
        Assert.Contains("Knee scope" & ChrW(12) & "1500" & ChrW(12) & "800" & ChrW(12) & "400" & ChrW(12) & "2" & ChrW(12) & "1" & ChrW(12) & "Brace", _
                        IO.File.ReadAllLines(fn))
        ' Hand's saved line ends in an empty fee field.
        Assert.Contains("Hand" & ChrW(12) & "0" & ChrW(12) & "0" & ChrW(12) & "0" & ChrW(12) & "0" & ChrW(12) & "0" & ChrW(12), IO.File.ReadAllLines(fn))
    End Sub

    <Fact>
    Public Sub ClosingWithChangesAsksToSave()
        Dim fn As String = ClinicDB()
        Dim before As String = IO.File.ReadAllText(fn)
        Dim f As mainForm = StartMain(fn)
        DBModified = True
        ' No brings up one question, and the file stays as it was.
        Using a As New Answers(Answers.No)
            f.Close()
            Assert.Single(a.Messages)
        End Using
        Assert.Equal(before, IO.File.ReadAllText(fn))

        f = StartMain(fn)
        DBModified = True
        ' Yes writes the database: its second line then reads 1 and DBModified is cleared.
        Using New Answers(Answers.Yes)
            f.Close()
        End Using
        Assert.Equal("1", IO.File.ReadAllLines(fn)(1))
        Assert.False(DBModified)
    End Sub

    ' Under Mono a dialog left to its finalizer after the main window has closed throws there,
    ' so the program disposes a dialog once it has read it, even one that showed a message.
    <Fact>
    Public Sub DialogIsDisposedOnceRead()
        Dim f As mainForm = StartMain(ClinicDB())
        Dim p As Preferences = Nothing

        Using a As New Answers(Sub(w)
                                   p = w
                                   ' An empty user name brings up one message, answered OK, and
                                   ' the dialog must still be disposed after it.
                                   p.tbUsername.Text = ""
                                   p.OK_Button.PerformClick()
                               End Sub, Answers.OK)
            f.mnuPreferences.PerformClick()
            Assert.Single(a.Messages)
            Assert.True(p.IsDisposed)
        End Using
    End Sub
End Class
