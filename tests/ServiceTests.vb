''' <summary>
''' Exercises the parts of the program that talk to other processes: mailing the printed estimate
''' through a local SMTP server, checking a registration key, and asking an update server for a
''' newer version. Serve starts each server as a child process and returns only once its port
''' accepts a connection. StopServer ends it in a Finally block, so a failing assertion does not
''' leave the port taken for the next test.
''' </summary>
Public Class ServiceTests
    Inherits WindowTest

    ' Starts a server of the test's own and waits until it takes connections on its port.
    Private Shared Function Serve(ByVal port As Integer, ByVal program As String, ByVal args As String) As Process
        Dim p As Process = Process.Start(New ProcessStartInfo(program, args) With {.UseShellExecute = False})
        ' Tries a connection every 100 ms, up to 100 times, about 10 seconds; a refused connection
        ' throws SocketException and the loop waits again.
        For i As Integer = 1 To 100
            Try
                Using New Net.Sockets.TcpClient("127.0.0.1", port)
                End Using
                Return p
            Catch ex As Net.Sockets.SocketException
                Threading.Thread.Sleep(100)
            End Try
        Next
        p.Kill()
        Throw New TimeoutException(program & " " & args)
    End Function

    Private Shared Sub StopServer(ByVal p As Process)
        p.Kill()
        ' Waiting for the exit frees the port before the next test starts another server on it.
        p.WaitForExit()
    End Sub

    <Fact>
    Public Sub EmailSendsThePrintedEstimate()
        Dim mailDir As String = IO.Path.Combine(Dir, "mail")
        ' The maildir is cleared so that only this send's message file is there afterwards.
        If IO.Directory.Exists(mailDir) Then IO.Directory.Delete(mailDir, True)
        Dim server As Process = Serve(25, "/usr/bin/python3", "-m aiosmtpd -n -l 127.0.0.1:25 -c aiosmtpd.handlers.Mailbox " & mailDir)
        Try
            Dim f As mainForm = PricedEstimate()
            SMTPServer = "127.0.0.1"
            PDFPrinter = "PDF"
            PDFFileName = IO.Path.Combine(Dir, "estimate.pdf")
            mailUsername = "ann"
            encPassword = FixString("s3cret")
            Using New Answers(Sub(w)
                                  Dim m As Email = w
                                  m.tbFromAddress.Text = "desk@clinic.example"
                                  m.tbToAddress.Text = "a@b.example"
                                  m.tbSubject.Text = "Your estimate"
                                  m.tbMessage.Text = "Please find your estimate attached."
                                  m.btnSend.PerformClick()
                              End Sub)
                f.mnuEmail.PerformClick()
            End Using
            ' Single fails the test unless exactly one message reached the new folder.
            Dim message As String = IO.File.ReadAllText(IO.Directory.GetFiles(IO.Path.Combine(mailDir, "new")).Single)
            For Each s As String In {"From: desk@clinic.example", "To: a@b.example", "Subject: Your estimate", _
                                     "Please find your estimate attached.", "name=estimate.pdf", "JSFQUy1BZG9iZS"}
                Assert.Contains(s, message)
            Next
            ' The attached PDF is also read as text, to show it holds the estimate's total.
            Assert.Contains("$5,620", Run("ps2ascii", PDFFileName))
            Assert.Equal("desk@clinic.example", GetSetting("FromAddress"))
        Finally
            StopServer(server)
        End Try
    End Sub

    <Fact>
    Public Sub EmailChecksItsFields()
        Dim f As mainForm = PricedEstimate()
        SMTPServer = "127.0.0.1"
        ' With no PDF printer the mail window is not opened at all; only the message box appears.
        PDFPrinter = ""
        Using a As New Answers()
            f.mnuEmail.PerformClick()
            Assert.Equal({"Please set your PDF Printer and SMTP Server in Preferences before emailing."}, a.Messages)
        End Using
        PDFPrinter = "PDF"
        Dim stayed As Boolean
        Using a As New Answers(Sub(w)
                                   Dim m As Email = w
                                   m.tbSubject.Text = "Your estimate"
                                   m.btnSend.PerformClick()
                                   ' Only the subject is filled, so Send must refuse and the
                                   ' window must stay open until Cancel.
                                   stayed = m.Visible AndAlso m.DialogResult = DialogResult.None
                                   m.btnCancel.PerformClick()
                               End Sub)
            f.mnuEmail.PerformClick()
            Assert.Equal({"Please fill out all fields."}, a.Messages)
        End Using
        Assert.True(stayed)
    End Sub

    <Fact>
    Public Sub RegisterRefusesAKeyThatDoesNotFitTheName()
        Dim f As mainForm = StartMain(WriteDB("empty.db", {}, {}))
        Dim title As String = f.Text

        Using a As New Answers(Sub(w)
                                   Dim r As Register = w
                                   r.tbUserName.Text = "Jane Doe"
                                   ' The key does not fit the name, so nothing about the
                                   ' registration may change: title, flag, menus and saved user
                                   ' name.
                                   r.tbRegistrationKey.Text = "ABCD-EFGH-IJKL-MNOP"
                                   r.btnOK.PerformClick()
                               End Sub)
            f.mnuRegister.PerformClick()
            Assert.Equal({"The name and registration key do not match.  Please check them and try again."}, a.Messages)
        End Using
        Assert.Equal(title, f.Text)
        Assert.False(registeredUser)
        Assert.False(f.mnuQuickPrint.Enabled)
        Assert.Equal("", GetSetting("UserName"))
        ' An empty name, an empty key and the key in lower case are each refused as well.
        Assert.False(CheckRegistration("", "ABCD-EFGH-IJKL-MNOP"))
        Assert.False(CheckRegistration("Jane Doe", ""))
        Assert.False(CheckRegistration("Jane Doe", "abcd-efgh-ijkl-mnop"))
        Assert.False(registeredUser)
    End Sub

    ' The update server's stand-in, on the port that test.sh's http_proxy names.
    Private Function UpdateServer(ByVal version As String) As Process
        Dim notes As String = IO.Path.Combine(Dir, "notes.rtf")
        IO.File.WriteAllText(notes, "{\rtf1\ansi Faster printing\par}")
        ' The installer is a few arbitrary bytes, compared byte for byte after the download.
        IO.File.WriteAllBytes(IO.Path.Combine(Dir, "installer.bin"), {77, 90, 0, 1, 2, 255})
        ' The stub script is found relative to the test assembly's folder and is given the port,
        ' the version to offer, the notes file and the installer.
        Return Serve(8765, "python3", String.Join(" ", {IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../stubs/update-server.py"), "8765", version, notes, IO.Path.Combine(Dir, "installer.bin")}))
    End Function

    <Fact>
    Public Sub CheckForUpdatesShowsANewerVersionAndDownloadsIt()
        Dim f As mainForm = StartMain(WriteDB("empty.db", {}, {}))
        ' The file is deleted first, so the bytes checked below come from this download.
        Dim installer As String = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), "PEInstall.msi")
        IO.File.Delete(installer)
        Dim shown() As String = Nothing
        Dim server As Process = UpdateServer("60")
        Try
            ' Starting the downloaded Windows installer fails here, and LookForUpdates says so.
            Using New Answers(Sub(w)
                                  Dim c As CheckForUpdates = w
                                  shown = {c.lblVersion.Text, c.rtfText.Text.Trim}
                                  c.btnYes.PerformClick()
                              End Sub)
                f.mnuCheckForUpdates.PerformClick()
            End Using
        Finally
            StopServer(server)
        End Try
        ' The offered version 60 is shown as 0.60, beside the plain text of the notes.
        Assert.Equal({"A new version is available: 0.60", "Faster printing"}, shown)
        Assert.Equal(New Byte() {77, 90, 0, 1, 2, 255}, IO.File.ReadAllBytes(installer))
    End Sub

    <Fact>
    Public Sub CheckForUpdatesSaysWhenTheVersionIsCurrentOrTheServerIsAway()
        Dim f As mainForm = StartMain(WriteDB("empty.db", {}, {}))
        Dim server As Process = UpdateServer("59")
        Try
            f.mnuCheckForUpdates.PerformClick()
        Finally
            StopServer(server)
        End Try
        ' A current version is reported only on the status line; a window opened here would be
        ' closed by the base class's own Answers and fail the test when it is disposed.
        Assert.Equal("Version 0.59 is current", f.StatusStripLabel.Text)
        ' The server is stopped by now, so the check fails and says so in a single message box.
        Using a As New Answers()
            f.mnuCheckForUpdates.PerformClick()
            Assert.StartsWith("Error checking for updates: ", a.Messages.Single)
        End Using
    End Sub
End Class
