''' <summary>
''' What the tests share: a cost database file of their own, the main window started as the
''' program starts it, and answers for the modal windows that a job opens.
''' </summary>
Public MustInherit Class WindowTest
    Implements IDisposable

    Protected ReadOnly Dir As String = IO.Path.Combine(IO.Path.GetTempPath(), "daldania-tests")
    Protected Shared ReadOnly LastCheck As String = DateTime.Now.ToString

    ' Closes, and so fails the test on, a modal window that the test does not answer itself.
    Private ReadOnly unanswered As New Answers()

    ' Every test starts unregistered, with no unsaved change and no setting left by another.
    Protected Sub New()
        IO.Directory.CreateDirectory(Dir)
        registeredUser = False
        userName = Nothing
        DBModified = False
        formLoaded = False
        fenlevelCenter = False
        selectedProcedures = New Collection
        selectedMiscFees = New Collection
        For Each name As String In {"DBName", "UserName", "RegKey", "SMTPServer", "PDFPrinter", "PDFFileName", _
                                    "MailUsername", "MailPassword", "FromAddress"}
            SaveSetting(name, "")
        Next
        SaveSetting("lastCheck", LastCheck)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        DBModified = False
        For Each f As Form In Application.OpenForms.Cast(Of Form).Reverse.ToList
            f.Close()
        Next
        unanswered.Dispose()
        Assert.Equal(New String() {}, unanswered.Messages.Concat(unanswered.Windows))
    End Sub

    ''' <summary>
    ''' Writes a version 10 cost database. Fields are joined by "|": a misc fee is name, fee,
    ''' hourly, type, necessary; a procedure is name, surgeon's fee, OR primary, OR secondary,
    ''' hours of anesthesia, nights, misc fees (joined by ";"). Rates: surgeon, center 1st,
    ''' center additional, anesthesia hourly, anesthesia fixed, night.
    ''' </summary>
    Protected Function WriteDB(ByVal name As String, ByVal misc() As String, ByVal procs() As String, _
                               Optional ByVal rates As String = "250|0|0|300|150|600", _
                               Optional ByVal margins As String = "50,50,50,50", Optional ByVal version As String = "10") As String
        Dim fn As String = IO.Path.Combine(Dir, name)
        Dim lines As New List(Of String) From {version, "0", "Procedure Rollup", margins, "M/d/yyyy", "Arial", "12", _
            "{\rtf1\ansi\deff0{\fonttbl{\f0\fnil Arial;}}\pard\qc Dr. Example Surgery\par}", _
            "{\rtf1\ansi\deff0{\fonttbl{\f0\fnil Arial;}}\pard Your estimate follows.\par}", _
            "{\rtf1\ansi\deff0{\fonttbl{\f0\fnil Arial;}}\pard Thank you.\par}"}
        lines.AddRange(rates.Split("|"c))
        lines.Add("<Misc Fees>")
        lines.AddRange(misc.Select(Function(s) s.Replace("|", ChrW(12))))
        lines.Add("<Procedures>")
        lines.AddRange(procs.Select(Function(s) s.Replace("|", ChrW(12)).Replace(";", ChrW(11))))
        lines.Add("<End>")
        IO.File.WriteAllLines(fn, lines)
        Return fn
    End Function

    ' The clinic of the issues: fees need a registered user, so the test registers first.
    Protected Function ClinicDB() As String
        registeredUser = True
        Return WriteDB("clinic.db", {"Brace|120|False|0|False", "Implant|900|False|0|True"}, _
                       {"Knee scope|1500|800|400|2|1|Brace", "Hand|-1|300|300|1|0|"})
    End Function

    ' Knee scope (1500, OR 800 / 400, 2 h, 1 night, Brace) and Hand ("*" at 2 h of 250 = 500,
    ' OR 300 / 300, 1 h), Implant 900 (necessary), 10 % off, Supplies 50.
    Protected Function PricedEstimate() As mainForm
        Dim f As mainForm = StartMain(ClinicDB())

        Using a As New Answers(Sub(w)
                                   Dim h As MFHourly = w
                                   h.tbHours.Text = "abc"
                                   h.btnOK.PerformClick()
                                   h.tbHours.Text = "2"
                                   h.btnOK.PerformClick()
                               End Sub, Nothing)
            Pick(f.lbProcedures, "Knee scope", "Hand")
            Assert.Equal({"Number of hours must be numeric."}, a.Messages)
        End Using
        Pick(f.lbMisc, "Implant")
        f.lbDiscount.SelectedIndex = 2
        f.tbAdditionalDesc1.Text = "Supplies"
        f.tbAdditionalFee1.Text = "50"
        Return f
    End Function

    Protected Shared Function Totals(ByVal f As mainForm) As String()
        Return {f.lblProcedures.Text, f.lblMisc.Text, f.lblOR.Text, f.lblAnethesia.Text, f.lblOvernight.Text, f.lblTotal.Text}
    End Function

    ' Starts the main window as the program does, on the database db.
    Protected Function StartMain(ByVal db As String) As mainForm
        Dim f As mainForm = My.MyProject.Forms.mainForm

        SaveSetting("DBName", db)
        f.Show()
        Return f
    End Function

    Protected Shared Function Names(ByVal items As IEnumerable) As String()
        Return items.Cast(Of Object).Select(Function(o) o.ToString).ToArray
    End Function

    ' Runs a program and gives back what it printed.
    Protected Shared Function Run(ByVal program As String, ByVal args As String) As String
        Dim p As Process = Process.Start(New ProcessStartInfo(program, args) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Dim output As String = p.StandardOutput.ReadToEnd
        p.WaitForExit()
        Return output
    End Function

    ' Runs a print job and gives back the text of the PDF that the PDF printer makes of it, the
    ' pages parted by form feeds.
    Protected Shared Function Printed(ByVal job As Action) As String
        Dim pdfDir As String = IO.Path.Combine(Environment.GetEnvironmentVariable("HOME"), "PDF")
        IO.Directory.CreateDirectory(pdfDir)
        Dim before As New HashSet(Of String)(IO.Directory.GetFiles(pdfDir))
        job()
        For i As Integer = 1 To 300
            Threading.Thread.Sleep(200)
            Dim made As String = IO.Directory.GetFiles(pdfDir, "*.pdf").FirstOrDefault(Function(p) Not before.Contains(p))
            ' A PDF still being written has no trailer yet, and pdftotext gives nothing.
            Dim text As String = If(made Is Nothing, "", Run("pdftotext", "-layout """ & made & """ -"))
            If text.Trim <> "" Then Return text
        Next
        Throw New TimeoutException("The PDF printer made no file.")
    End Function

    ' Selects the list items named, as a click on each does.
    Protected Shared Sub Pick(ByVal lb As ListBox, ByVal ParamArray names() As String)
        For Each n As String In names
            lb.SetSelected(Array.IndexOf(WindowTest.Names(lb.Items), n), True)
        Next
    End Sub
End Class

''' <summary>
''' Answers the modal windows that open while it lives, in turn: each reply gets the window;
''' a window whose reply is Nothing, or that has none left, is closed. Message boxes' texts are kept in Messages.
''' </summary>
Friend Class Answers
    Implements IDisposable

    Friend ReadOnly Messages As New List(Of String)
    Friend ReadOnly Windows As New List(Of String)
    Private ReadOnly replies As New Queue(Of Action(Of Form))
    Private ReadOnly seen As New HashSet(Of Form)
    Private WithEvents timer As New Timer With {.Interval = 50}
    ' The newest Answers answers; the one before it takes over again when it is disposed.
    Private Shared active As Answers
    Private ReadOnly previous As Answers

    Friend Sub New(ByVal ParamArray replies() As Action(Of Form))
        For Each r As Action(Of Form) In replies
            Me.replies.Enqueue(r)
        Next
        previous = active
        active = Me
        timer.Start()
    End Sub

    Private Sub timer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles timer.Tick
        Dim f As Form = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(o) o.Modal AndAlso o.Visible)
        If active IsNot Me OrElse f Is Nothing OrElse seen.Contains(f) Then Return
        seen.Add(f)
        Windows.Add(f.GetType.Name)
        Dim text = f.GetType.GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        If text IsNot Nothing Then Messages.Add(CStr(text.GetValue(f)))
        Dim reply As Action(Of Form) = If(replies.Count > 0, replies.Dequeue(), Nothing)
        ' The reply runs from the message loop, so a window it opens does not stop this timer.
        f.BeginInvoke(If(reply, Sub(w As Form) w.Close()), f)
    End Sub

    ' The windows answered are disposed here: under Mono a form left to its finalizer after the
    ' window that owns it has closed throws on the finalizer thread and ends the test run.
    Public Sub Dispose() Implements IDisposable.Dispose
        timer.Stop()
        active = previous
        For Each f As Form In seen
            f.Dispose()
        Next
    End Sub

    ' Replies: a message box's OK or Yes, a file dialog's name, a form's button.
    Friend Shared ReadOnly OK As Action(Of Form) = Sub(f) f.DialogResult = DialogResult.OK
    Friend Shared ReadOnly Yes As Action(Of Form) = Sub(f) f.DialogResult = DialogResult.Yes
    Friend Shared ReadOnly No As Action(Of Form) = Sub(f) f.DialogResult = DialogResult.No

    Friend Shared Function FileName(ByVal path As String) As Action(Of Form)
        Return Sub(f)
                   AllControls(f).OfType(Of ComboBox).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = path
                   CType(f.AcceptButton, Button).PerformClick()
               End Sub
    End Function

    Friend Shared Function AllControls(ByVal c As Control) As IEnumerable(Of Control)
        Return c.Controls.Cast(Of Control).SelectMany(Function(k) {k}.Concat(AllControls(k)))
    End Function
End Class
