' Lets the user edit the cost database and save it. Each Edit button opens a sub-dialog; on OK the
' global procedure list, misc fee list or fixed and hourly rates are rebuilt from its contents,
' and DBModified is set. Save writes to the current database and Save As writes to a new file,
' then closes the form with OK. On close, if the stream writer is set and the form was not
' cancelled, an increased update level is written at the start of the stream. Option Compare Text
' makes the "=" string tests below ignore case.
Option Compare Text

Public Class EditDB
    Private fs As System.IO.FileStream = Nothing
    Private sw As System.IO.StreamWriter = Nothing

    Private Sub EditDB_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' A Cancel result skips the level bump, but the underlying file stream is still closed
        ' below.
        If (Not sw Is Nothing) AndAlso (DialogResult <> Windows.Forms.DialogResult.Cancel) Then
            ' The level goes at the very start of the stream, over what was there before. For
            ' example, a level of 4 is written as 5.
            sw.BaseStream.Seek(0, IO.SeekOrigin.Begin)
            dbUpdateLevel += 1
            sw.WriteLine(dbUpdateLevel)
            sw.Close()
        End If
        If (Not fs Is Nothing) Then
            fs.Close()
        End If
    End Sub

    Private Sub btnEditProc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditProc.Click
        Dim editProc As New EditProcedures
        Dim r As Windows.Forms.DataGridViewRow
        Dim myProc As Procedure

        ' The estimate keeps the objects it already selected, so a rebuilt list does not reach it.
        If selectedProcedures.Count > 0 OrElse selectedMiscFees.Count > 0 Then
            MsgBox("Changes to the database will not be reflected in the current estimate.")
        End If

        ' A saved size is reused only when both sides are at least 100, so a tiny or unset size
        ' leaves the designer size in place.
        If (EditProcWidth >= 100) AndAlso (EditProcHeight >= 100) Then
            editProc.Width = EditProcWidth
            editProc.Height = EditProcHeight
        End If
        If editProc.ShowDialog() = DialogResult.OK Then
            theForm.lbProcedures.Items.Clear()
            ' The old collection and list box are replaced in full, so a row deleted in the grid
            ' disappears from both.
            procedures = New Collection
            For Each r In editProc.dgvProcedures.Rows
                If r.Cells(0).Value IsNot Nothing AndAlso r.Cells(0).Value IsNot "" Then
                    ' A "*" in column 1 or 4 becomes -1 before the numeric check, so the row still
                    ' passes. For example, a row ("X", "*", 10, 20, "*", 2) gives a Procedure with
                    ' -1 in both of those fields.
                    If CType(r.Cells(1).Value, String) = "*" Then r.Cells(1).Value = -1
                    If CType(r.Cells(4).Value, String) = "*" Then r.Cells(4).Value = -1
                    ' Columns 1 to 5 must all be numeric; column 6 is taken as text with no check.
                    For i As Integer = 1 To 5
                        If Not IsNumeric(r.Cells(i).Value) Then
                            MsgBox("Not all values for " & r.Cells(0).Value.ToString() & " are numeric.  Row ignored.")
                            ' The jump skips the rest of this row only; the loop goes on with the
                            ' next row.
                            GoTo processing_done
                        End If
                    Next
                    myProc = New Procedure(CType(r.Cells(0).Value, String), CType(r.Cells(1).Value, Decimal), CType(r.Cells(2).Value, Decimal), CType(r.Cells(3).Value, Decimal), CType(r.Cells(4).Value, Decimal), CType(r.Cells(5).Value, Integer), CType(r.Cells(6).Value, String), False)
                    ' The first row with a given name wins, and each later one is reported and
                    ' dropped.
                    If procedures.Contains(myProc.name) Then
                        MsgBox("Each procedure must have a unique name.  " & myProc.name & " is not unique, ignored.")
                    Else
                        procedures.Add(myProc, myProc.name)
                        theForm.lbProcedures.Items.Add(myProc)
                    End If
                End If
processing_done:
            Next
            DBModified = True
        End If
    End Sub

    Private Sub btnEditMisc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditMisc.Click
        Dim editMisc As New EditMisc
        Dim r As DataGridViewRow
        Dim f As MiscFee
        If selectedProcedures.Count > 0 OrElse selectedMiscFees.Count > 0 Then
            MsgBox("Changes to the database will not be reflected in the current estimate.")
        End If
        ' The width must be at least 1000 here, not 100 as in the procedure editor.
        If (EditMiscWidth >= 1000) AndAlso (EditMiscHeight >= 100) Then
            editMisc.Width = EditMiscWidth
            editMisc.Height = EditMiscHeight
        End If
        If editMisc.ShowDialog() = DialogResult.OK Then
            miscFees = New Collection
            For Each r In editMisc.dgvMisc.Rows
                ' Rows with no description or no fee value are skipped without a message.
                If r.Cells(0).Value IsNot Nothing AndAlso r.Cells(0).Value IsNot "" AndAlso r.Cells(1).Value IsNot Nothing Then
                    If IsNumeric(r.Cells(1).Value) Then
                        ' Descriptions are the collection keys, so a repeat is reported and the
                        ' first entry is kept.
                        If miscFees.Contains(r.Cells(0).Value.ToString()) Then
                            MsgBox("Each fee description must be unique.  Second " & r.Cells(0).Value.ToString() & " ignored.")
                        Else
                            miscFees.Add(New MiscFee(CType(r.Cells(0).Value, String), CType(r.Cells(1).Value, Decimal), CType(r.Cells(2).Value, Boolean), MFTypeNameToType(CType(r.Cells(3).Value, String)), CType(r.Cells(4).Value, Boolean), False), CType(r.Cells(0).Value, String))
                        End If
                    Else
                        MsgBox("Fee for " & r.Cells(0).Value.ToString() & " is not numeric.  Row ignored.")
                    End If
                End If
            Next
            DBModified = True
        End If

        ' The list box is refilled even when the dialog was cancelled, so it always shows the
        ' current collection.
        theForm.lbMisc.Items.Clear()
        For Each f In miscFees
            theForm.lbMisc.Items.Add(f)
        Next
    End Sub

    Private Sub btnEditHourly_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditHourly.Click
        Dim editFH As New EditFixedHourly()

        If selectedProcedures.Count > 0 OrElse selectedMiscFees.Count > 0 Then
            MsgBox("Changes to the database will not be reflected in the current estimate.")
        End If
        If editFH.ShowDialog = DialogResult.OK Then
            ' Each rate is checked on its own. An emptied box sets the rate to 0; a rejected value
            ' keeps its old rate while the other fields are still applied.
            If (editFH.tbRate.Text = "") OrElse IsNumeric(editFH.tbRate.Text) Then
                anesthesiaHourlyRate = If(editFH.tbRate.Text = "", 0D, CType(editFH.tbRate.Text, Decimal))
                ' DBModified is set whenever a field is accepted, even if its value did not
                ' change.
                DBModified = True
            Else
                MsgBox("Anesthesia Hourly Rate must be numeric.")
            End If

            If (editFH.tbSurgeonHourly.Text = "") OrElse IsNumeric(editFH.tbSurgeonHourly.Text) Then
                surgeonHourlyRate = If(editFH.tbSurgeonHourly.Text = "", 0D, CType(editFH.tbSurgeonHourly.Text, Decimal))
                DBModified = True
            Else
                MsgBox("Surgeon Hourly Rate must be numeric.")
            End If

            If (editFH.tbSurgicalCenter1st.Text = "") OrElse IsNumeric(editFH.tbSurgicalCenter1st.Text) Then
                surgicalCenter1st = If(editFH.tbSurgicalCenter1st.Text = "", 0D, CType(editFH.tbSurgicalCenter1st.Text, Decimal))
                DBModified = True
            Else
                MsgBox("Surgical Center rate must be numeric.")
            End If

            If (editFH.tbSurgicalCenterAddl.Text = "") OrElse IsNumeric(editFH.tbSurgicalCenterAddl.Text) Then
                surgicalCenterAddl = If(editFH.tbSurgicalCenterAddl.Text = "", 0D, CType(editFH.tbSurgicalCenterAddl.Text, Decimal))
                DBModified = True
            Else
                MsgBox("Surgical Center rate must be numeric.")
            End If

            If (editFH.tbAnesthesiaFixedCost.Text = "") OrElse IsNumeric(editFH.tbAnesthesiaFixedCost.Text) Then
                anesthesiaFixedCost = If(editFH.tbAnesthesiaFixedCost.Text = "", 0D, CType(editFH.tbAnesthesiaFixedCost.Text, Decimal))
                DBModified = True
            Else
                MsgBox("Anesthesia fixed cost must be numeric.")
            End If

            If (editFH.tbOvernight.Text = "") OrElse IsNumeric(editFH.tbOvernight.Text) Then
                overnightRate = If(editFH.tbOvernight.Text = "", 0D, CType(editFH.tbOvernight.Text, Decimal))
                DBModified = True
            Else
                MsgBox("Overnight rate must be numeric.")
            End If
        End If
    End Sub

    Private Sub btnSaveAs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveAs.Click
        ' An open dialog serves as the save dialog. With CheckFileExists off, a new file name can
        ' be typed; with Multiselect on, only FileName is used.
        Dim ofd As New OpenFileDialog
        ofd.AddExtension = True
        ofd.Multiselect = True
        ofd.DefaultExt = "db"
        ofd.CheckFileExists = False
        If lastDir = "" Then
            ofd.InitialDirectory = System.Environment.CurrentDirectory
        Else
            ofd.InitialDirectory = lastDir
        End If
        ofd.Filter = "Cost database (*.db)|*.db|All Files (*.*)|*.*"
        ofd.Title = "Save Cost Database As ..."
        If ofd.ShowDialog() = DialogResult.OK Then
            ' An existing file is deleted before writing. Declining, or failing to delete, leaves
            ' the current database and the form as they were.
            If System.IO.File.Exists(ofd.FileName) Then
                If MsgBox("File " & System.IO.Path.GetFileName(ofd.FileName) & " exists.  Overwrite it?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    Try
                        System.IO.File.Delete(ofd.FileName)
                    Catch ex As Exception
                        MsgBox("Could not delete " & ofd.FileName & ".  New database not created.")
                        Exit Sub
                    End Try
                Else
                    MsgBox("Database not saved.")
                    Exit Sub
                End If
            End If
            ' The last folder is saved even if the write below fails.
            SaveSetting("LastDir", System.IO.Path.GetDirectoryName(ofd.FileName))
            Dim oldName As String = dbName
            ' WriteDatabase writes to dbName, so the new name must be in place before the call.
            dbName = ofd.FileName
            ' The new file has no update level to compare yet, so the level check is skipped. A
            ' failed write keeps the dialog open on the old database.
            If Not WriteDatabase(True, True) Then
                dbName = oldName
                Exit Sub
            End If
            ' The new name is stored as the default database only after a successful write.
            SaveSetting("DBName", ofd.FileName)
            Me.Text = "Patient Evaluator " & System.IO.Path.GetFileNameWithoutExtension(dbName)
            ' Closing with OK lets FormClosed write the increased update level.
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' Saves to the current file without closing the form. After a failed write, ReadDatabase
        ' is called before the user goes on editing.
        If Not WriteDatabase(False, False) Then
            ReadDatabase()
        End If
    End Sub
End Class
