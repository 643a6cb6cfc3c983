''' <summary>
''' Checks what the main window shows right after start: the lists filled from a good database with
''' the menus an unregistered user gets, the refusal of a file that is not a cost database, and that
''' every form can be shown.
''' </summary>
Public Class StartTests
    Inherits WindowTest

    <Fact>
    Public Sub StartListsTheSavedDatabase()
        ' No registration happens here, so the title warns, and printing and mail stay disabled
        ' while editing and preview remain open.
        Dim f As mainForm = StartMain(WriteDB("start.db", {"Brace|0|False|0|False", "Implant|0|False|0|True"}, _
                                              {"Knee scope|0|0|0|2|1|Brace", "Hand|0|0|0|1|0|"}))

        Assert.Same(f, theForm)
        Assert.Equal({"Knee scope", "Hand"}, Names(f.lbProcedures.Items))
        Assert.Equal({"Brace", "Implant"}, Names(f.lbMisc.Items))
        Assert.Equal("Unregistered user, printing and saving database disabled.", f.Text)
        Assert.True(f.mnuEditDB.Enabled)
        Assert.True(f.mnuPrintPreview.Enabled)
        Assert.False(f.mnuQuickPrint.Enabled)
        Assert.False(f.mnuEmail.Enabled)
    End Sub

    <Fact>
    Public Sub StartOnAFileThatIsNoDatabaseSaysSoAndListsNothing()
        Dim fn As String = IO.Path.Combine(Dir, "notes.txt")
        IO.File.WriteAllText(fn, "shopping list" & vbCrLf & "milk")

        Using a As New Answers()
            ' The message box shown while loading is closed; the lists stay empty and the menus
            ' that need a database are disabled.
            Dim f As mainForm = StartMain(fn)
            Assert.Equal({fn & " is not a valid cost database, please open or create one."}, a.Messages)
            Assert.Empty(f.lbProcedures.Items)
            Assert.Empty(f.lbMisc.Items)
            Assert.False(f.mnuEditDB.Enabled)
            Assert.False(f.mnuPrintPreview.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub EveryFormOpens()
        PDFPrinter = "PDF"
        SMTPServer = "127.0.0.1"
        For Each f As Form In New Form() {New EditDB, New EditFixedHourly, New EditMisc, New EditProcedures, New Email, _
                                          New MFHourly, New ModifyEstimate, New Preferences, New PrintText(headerText), _
                                          New Register, New CheckForUpdates}
            f.Show()
            Assert.True(f.Visible, f.Name)
            f.Close()
        Next
        ' With no printer installed Preferences opens all the same, with none chosen.
        Dim chosen As Integer = 0
        ' The PDF printer queue is removed for this check and put back as the default in the
        ' Finally block, so later tests can still print.
        Run("lpadmin", "-x PDF")
        Try
            Using a As New Answers(Sub(w)
                                       chosen = CType(w, Preferences).cmbPrinters.SelectedIndex
                                       w.Close()
                                   End Sub)
                Call New Preferences().ShowDialog()
                Assert.Equal({"Preferences"}, a.Windows)
            End Using
        Finally
            Run("lpadmin", "-p PDF -E -v cups-pdf:/ -P /usr/share/ppd/cups-pdf/CUPS-PDF_opt.ppd")
            Run("lpadmin", "-d PDF")
        End Try
        ' With no printer installed the list has no selection.
        Assert.Equal(-1, chosen)
    End Sub
End Class
