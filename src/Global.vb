Option Compare Text
Option Explicit On
Imports Microsoft.Win32
''' <summary>
''' Holds the program's shared state and logic. The cost database is loaded into the procedures and
''' miscFees collections, and the current estimate lives in selectedProcedures and selectedMiscFees.
''' Totals are worked out from these and shown on mainForm. The printing helpers draw on the page
''' event in ev, using the running cursor yPos.
''' </summary>
Module [Global]
    ''' <summary>
    ''' The values 0, 1 and 2 are also the indexes into MiscFeeTypeString. ReadDatabase and
    ''' WriteDatabase store the type as this integer.
    ''' </summary>
    Public Enum miscFeeType
        display = 0
        surgeon
        ORFee
    End Enum
    ''' <summary>
    ''' One row of the cost database. It is a value type, so any instance taken out of a Collection
    ''' or a list box is a copy, and changing it does not change the stored entry. miscFees holds
    ''' the names of MiscFee entries, separated by ChrW(11). hourly is never written to the database
    ''' file, so every procedure loaded by ReadDatabase has it False.
    ''' </summary>
    Public Structure Procedure
        Friend name As String
        Friend surgeonFee As Decimal
        Friend ORPrimary As Decimal
        Friend ORSecondary As Decimal
        Friend anesthesiaHours As Decimal
        Friend overnightStay As Integer
        Friend miscFees As String
        Friend hourly As Boolean
        Friend Sub New(ByVal n As String, ByVal sf As Decimal, ByVal orp As Decimal, ByVal ors As Decimal, _
                ByVal a As Decimal, ByVal ons As Integer, ByVal mf As String, Optional ByVal h As Boolean = False)
            name = n
            surgeonFee = sf
            ORPrimary = orp
            ORSecondary = ors
            anesthesiaHours = a
            overnightStay = ons
            miscFees = mf
            hourly = h
        End Sub
        ''' <summary>
        ''' List boxes hold these structures directly and display them by this text.
        ''' </summary>
        Public Overrides Function ToString() As String
            Return name
        End Function
        Public Overrides Function Equals(ByVal obj As Object) As Boolean
            ' Equality depends on the name alone, and Option Compare Text makes the test
            ' case-insensitive, so "Biopsy" equals "BIOPSY". ReadEstimate relies on this to find a
            ' list box item after its fee fields have been changed. Any argument other than
            ' DBNull.Value is cast to Procedure.
            If obj IsNot DBNull.Value Then
                If name = CType(obj, Procedure).name Then
                    Return True
                Else
                    Return False
                End If
            End If
            Return False
        End Function
    End Structure
    ''' <summary>
    ''' One optional fee from the database. It can be selected with a procedure or on its own. When
    ''' the insurance box is checked, fees whose necessary flag is set drop out of the totals.
    ''' mfType decides which section of a line-item printout the fee appears in.
    ''' </summary>
    Public Structure MiscFee
        Friend name As String
        Friend fee As Decimal
        Friend mfType As miscFeeType
        Friend hourly, necessary, procAdded As Boolean
        Friend Sub New(ByVal n As String, ByVal f As Decimal, ByVal h As Boolean, ByVal t As miscFeeType, _
                ByVal mn As Boolean, Optional ByVal p As Boolean = False)
            name = n
            fee = f
            hourly = h
            mfType = t
            necessary = mn
            procAdded = p
        End Sub
        Public Overrides Function ToString() As String
            Return name
        End Function
        Public Overrides Function Equals(ByVal obj As Object) As Boolean
            ' As with Procedure, equality is a case-insensitive comparison of names. The list box
            ' IndexOf and Contains calls in ReadEstimate depend on it.
            If obj IsNot DBNull.Value Then
                If name = CType(obj, MiscFee).name Then
                    Return True
                Else
                    Return False
                End If
            End If
            Return False
        End Function
    End Structure
    ''' <summary>
    ''' The update check divides the server's integer version by 100 and compares the result with
    ''' this constant. A server value of 60 gives 0.60, which is newer than 0.59.
    ''' </summary>
    Private Const version As Single = 0.59
    ''' <summary>
    ''' Written as the first line of every new or rewritten database. ReadDatabase accepts files
    ''' from version 7 up to this value.
    ''' </summary>
    Private Const dbVersion As Integer = 10
    ''' <summary>
    ''' These three markers separate the sections of a database file. The misc fee marker also ends
    ''' both list sections of a saved estimate file.
    ''' </summary>
    Private Const miscFeeHeader As String = "<Misc Fees>"
    Private Const procedureHeader As String = "<Procedures>"
    Private Const endHeader As String = "<End>"
    ''' <summary>
    ''' The 62-character alphabet used by CheckRegistration. A character's position in this string
    ''' is its numeric value, and sums wrap around at 62.
    ''' </summary>
    Private Const chrString As String = "abcdefghijklmnopqrstuvwxyz0246813579ABCDEFGHIJKLMNOPQRSTUVWXYZ"
    Friend dbUpdateLevel, printEntered As Integer
    Friend PadArray() As Char = chrString.ToCharArray
    ''' <summary>
    ''' CheckRegistration combines only its first 16 characters with the user name.
    ''' </summary>
    Friend secretKey As String = "PLACEHOLDERKEY16"
    Friend secretKeyArray() As Char = secretKey.ToCharArray
    Friend registeredUser As Boolean
    Friend userName As String
    ''' <summary>
    ''' LogStatus and the print routines reach the form through theForm, while the other code uses
    ''' the default instance mainForm.
    ''' </summary>
    Friend theForm As mainForm
    ''' <summary>
    ''' dbName is the path of the database file that CreateDatabase, ReadDatabase and WriteDatabase
    ''' work on. MyGuid is sent with the update check.
    ''' </summary>
    Friend dbName, MyGuid As String
    Friend CheckForUpdatesDays As Integer
    ''' <summary>
    ''' These are default RTF texts for the printed header and the two boilerplate blocks. GetRTF or
    ''' ReadDatabase replaces them.
    ''' </summary>
    Friend headerText As String = "{\rtf1\ansi\ansicpg1252\deff0\deflang1033{\fonttbl{\f0\fnil\fcharset0 Arial;}}\viewkind4\uc1\pard\qc\fs28 Header Text\fs24\par}"
    Friend preBoilerText As String = "{\rtf1\ansi\ansicpg1252\deff0\deflang1033{\fonttbl{\f0\fnil\fcharset0 Arial;}}\viewkind4\uc1\pard\fs24 Pre Boilerplate\par}"
    Friend postBoilerText As String = "{\rtf1\ansi\ansicpg1252\deff0\deflang1033{\fonttbl{\f0\fnil\fcharset0 Arial;}}\viewkind4\uc1\pard\fs24 Post Boilerplate\par}"
    ''' <summary>
    ''' The margins are stored in the database as one comma-separated line. CreateDatabase treats
    ''' all four being zero as "never set".
    ''' </summary>
    Friend leftMargin, rightMargin, topMargin, bottomMargin As Integer
    ''' <summary>
    ''' When fenlevelCenter is set, OR costs come from the surgical center rates instead of each
    ''' procedure's ORPrimary and ORSecondary.
    ''' </summary>
    Friend DBModified, formLoaded, inLBChange, fenlevelCenter As Boolean
    ''' <summary>
    ''' The second line of a version 8+ database. WriteDatabase compares the file's value with this
    ''' one to detect a save by another instance, then increments it.
    ''' </summary>
    Friend updateLevel As Integer
    Friend RegistryRoot As RegistryKey
    Friend Const ORLabel As String = "OR"
    Friend Const AnesthesiaLabel As String = "Anesthesia"
    ''' <summary>
    ''' Eighty underscores, drawn as the rule between sections of a line-item printout.
    ''' </summary>
    Friend sepString As String = New String("_"c, 80)
    Friend printFont As New Font("Arial", 14)
    ''' <summary>
    ''' Built once, when the module initializes, two points larger than printFont. ReadDatabase
    ''' replaces printFont but does not rebuild boldFont.
    ''' </summary>
    Friend boldFont As New Font(printFont.FontFamily, printFont.Size + 2, FontStyle.Bold)
    Friend printHourlyBilling As Boolean
    Friend lastDir As String
    Friend EditProcHeight, EditProcWidth, EditMiscHeight, EditMiscWidth As Integer
    ''' <summary>
    ''' hoursOfAnesthesia is the estimate's anesthesia time. PriceIt and all three print layouts
    ''' multiply it by anesthesiaHourlyRate.
    ''' </summary>
    Friend anesthesiaHourlyRate, anesthesiaFixedCost, hoursOfAnesthesia, procHoursOfAnesthesia, anesthesiaProrate As Decimal
    Friend overnightRate As Decimal
    Friend SMTPServer, FromAddress As String
    ''' <summary>
    ''' SendEmail attaches the file named by PDFFileName, so that file must exist before mail is
    ''' sent.
    ''' </summary>
    Friend PDFPrinter, PDFFileName As String
    Friend surgeonHourlyRate, surgicalCenter1st, surgicalCenterAddl As Decimal
    Friend loadingAnesthesia As Boolean
    ''' <summary>
    ''' Position i names miscFeeType value i. MFTypeNameToType searches this array.
    ''' </summary>
    Friend MiscFeeTypeString() As String = {"Display", "Surgeon", ORLabel}
    Friend dbSub As Integer
    Friend printState As Integer
    ''' <summary>
    ''' Both pairs of collections are keyed by name. The selected pair holds copies whose fees may
    ''' differ from the database entries, for example after ReadEstimate.
    ''' </summary>
    Friend selectedProcedures As New Collection, selectedMiscFees As New Collection
    Friend procedures As New Collection, miscFees As New Collection
    ''' <summary>
    ''' PriceIt fills these five totals. PrintDetailed reads ORCost, AnesthesiaCost and
    ''' overnightStay instead of recomputing them.
    ''' </summary>
    Friend procedureCost, ORCost, AnesthesiaCost, overnightStay, MiscCost As Decimal
    ''' <summary>
    ''' Every Write helper draws at yPos on ev.Graphics and then moves yPos down. ev must therefore
    ''' hold the current page event before any print layout or CalcNumOfLines runs.
    ''' </summary>
    Friend yPos As Single
    Friend ev As Printing.PrintPageEventArgs
    ''' <summary>
    ''' encPassword holds the password in FixString form. SendEmail applies FixString again to get
    ''' it back.
    ''' </summary>
    Friend mailUsername, encPassword As String
    Public Structure dateFormat
        Friend displayString As String
        Friend formatString As String
        Friend Sub New(ByVal d As String, ByVal f As String)
            displayString = d
            formatString = f
        End Sub
        Public Overrides Function ToString() As String
            Return displayString
        End Function
    End Structure
    ''' <summary>
    ''' Each entry pairs a sample shown to the user with the .NET custom format string that produces
    ''' it.
    ''' </summary>
    Friend dateformats() As dateFormat = {New dateFormat("6/26/1951", "M/d/yyyy"), _
                                          New dateFormat("Monday 6/26/1951", "dddd M/d/yyyy"), _
                                          New dateFormat("June 26, 1951", "MMMM d, yyyy"), _
                                          New dateFormat("Monday June 26, 1951", "dddd MMMM d, yyyy"), _
                                          New dateFormat("26/6/1951", "d/M/yyyy"), _
                                          New dateFormat("Monday 26/6/1951", "dddd d/M/yyyy")}
    Friend defaultPrintFormat, defaultDateFormat As String
    Public Structure printFormat
        Friend displayString As String
        Friend fnc As PrintFnc
        Friend Sub New(ByVal d As String, ByVal f As PrintFnc)
            displayString = d
            fnc = f
        End Sub
        Public Overrides Function ToString() As String
            Return displayString
        End Function
    End Structure
    ''' <summary>
    ''' The shared signature of the three print layouts. lineheight is the gap added between blocks.
    ''' </summary>
    Friend Delegate Sub PrintFnc(ByVal lineheight As Single)
    ''' <summary>
    ''' ReadDatabase replaces this with the entry whose displayString matches the database's stored
    ''' default print format.
    ''' </summary>
    Friend printFunction As PrintFnc = AddressOf PrintRollup
    Friend printFunctions() As printFormat = {New printFormat("Procedure Rollup", AddressOf PrintRollup), _
                                              New printFormat("Line item", AddressOf PrintLineItem), _
                                              New printFormat("Detailed", AddressOf PrintDetailed)}
    ''' <summary>
    ''' Linear search of PadArray. It returns -1 when the character is not in the alphabet.
    ''' </summary>
    Friend Function CharToIndex(ByVal ch As Char) As Integer
        For i As Integer = 0 To PadArray.Length - 1
            If PadArray(i) = ch Then
                Return i
            End If
        Next
        Return -1
    End Function
    ''' <summary>
    ''' The user name, without spaces, is doubled until it has at least 16 characters and then cut
    ''' to 16, so "abc" becomes "abcabcabcabcabca". For each of the 16 positions, the alphabet index
    ''' of the name character is added to that of the secret key character, and 62 is subtracted
    ''' once if the sum reaches 62. The result must equal the index of the key character at that
    ''' position, with dashes removed. For example, indexes 50 and 20 give 70, then 8. An empty name
    ''' or key returns False before the doubling loop runs.
    ''' </summary>
    Friend Function CheckRegistration(ByVal userName As String, ByVal regKey As String) As Boolean
        Dim sb As New System.Text.StringBuilder()
        If userName = "" OrElse regKey = "" Then
            Return False
        End If
        userName = userName.Replace(" ", "")
        Do While userName.Length < 16
            userName += userName
        Loop
        userName = userName.Substring(0, 16)
        Dim uArray() As Char = userName.ToCharArray
        regKey = regKey.Replace("-", "")
        Dim rKeyArray() As Char = regKey.ToCharArray
        For i As Integer = 0 To 15
            Dim checkValue As Integer
            ' A name character outside the alphabet is treated as 'z', index 25.
            If CharToIndex(uArray(i)) = -1 Then
                uArray(i) = "z"c
            End If
            checkValue = CharToIndex(uArray(i)) + CharToIndex(secretKeyArray(i))
            If checkValue >= PadArray.Length Then
                checkValue -= PadArray.Length
            End If
            If checkValue <> CharToIndex(rKeyArray(i)) Then
                Return False
            End If
        Next
        ' Success sets the global flag. A failed check leaves it as it was.
        registeredUser = True
        Return True
    End Function
    ''' <summary>
    ''' Starts a new, empty database at dbName, with update level 0 and the current settings. It
    ''' clears the in-memory collections and list boxes first. The lines are written in the order
    ''' ReadDatabase reads them for version 10.
    ''' </summary>
    Friend Function CreateDatabase() As Boolean
        Dim sw As System.IO.StreamWriter = Nothing

        procedures = New Collection
        miscFees = New Collection
        mainForm.lbProcedures.Items.Clear()
        mainForm.lbMisc.Items.Clear()
        Try
            sw = New System.IO.StreamWriter(dbName)
            sw.WriteLine(dbVersion)
            sw.WriteLine(CDec(0))
            ' No database read yet: the new one gets the printer's default margins.
            If leftMargin = 0 AndAlso rightMargin = 0 AndAlso topMargin = 0 AndAlso bottomMargin = 0 Then
                DefaultMargins()
            End If
            WriteDBSettings(sw)
            ' The three markers with nothing between them give ReadDatabase two empty lists.
            sw.WriteLine(miscFeeHeader)
            sw.WriteLine(procedureHeader)
            sw.WriteLine(endHeader)
        Catch ex As Exception
            MsgBox("Error creating " & dbName & ".  Error = " & ex.Message)
            Return False
        Finally
            If sw IsNot Nothing Then
                sw.Close()
            End If
        End Try
        Return True
    End Function
    ' The printer's default margins, for a database that gives none.
    Friend Sub DefaultMargins()
        ' A new PrintDocument carries the default printer's page settings. Its margins are in
        ' hundredths of an inch.
        Dim dp As New Printing.PrintDocument
        topMargin = dp.DefaultPageSettings.Margins.Top
        bottomMargin = dp.DefaultPageSettings.Margins.Bottom
        leftMargin = dp.DefaultPageSettings.Margins.Left
        rightMargin = dp.DefaultPageSettings.Margins.Right
    End Sub
    ''' <summary>
    ''' Reads an RTF string from the registry and assigns it to a throwaway RichTextBox only to test
    ''' it. field changes only when the value is non-empty and the RichTextBox accepts it; otherwise
    ''' the caller's value stays.
    ''' </summary>
    Friend Sub GetRTF(ByRef field As String, ByVal key As String)
        Dim rtf As New RichTextBox
        Dim v As String = GetSetting(key)

        If v <> "" Then
            Try
                rtf.Rtf = v
            Catch ex As Exception
                Exit Sub
            End Try
            field = v
        End If
    End Sub
    ''' <summary>
    ''' Reads one line into field. A non-numeric line, or end of file (Nothing), throws
    ''' ApplicationException, which ReadDatabase reports as "not a valid cost database".
    ''' </summary>
    Friend Sub GetNumericValue(ByRef field As Decimal, ByVal sr As IO.StreamReader)
        Dim value As String = sr.ReadLine
        If Not IsNumeric(value) Then
            Throw New ApplicationException("Bad Numeric Value")
        End If
        field = CDec(value)
    End Sub
    ''' <summary>
    ''' The comparison is case-insensitive under Option Compare Text. A name with no match falls out
    ''' of the loop, and the function returns miscFeeType's default value, display (0).
    ''' </summary>
    Friend Function MFTypeNameToType(ByVal s As String) As miscFeeType
        For i As Integer = 0 To MiscFeeTypeString.Length - 1
            If s = MiscFeeTypeString(i) Then
                Return CType(i, miscFeeType)
            End If
        Next
    End Function
    ''' <summary>
    ''' Always ends the directory with a backslash. "C:\data\costs.db" gives "C:\data\", while a
    ''' file in the root gives "C:\" unchanged.
    ''' </summary>
    Friend Function MyGetDirectoryName(ByVal s As String) As String
        Dim tstr As String = System.IO.Path.GetDirectoryName(s)

        If tstr.Substring(tstr.Length - 1, 1) = "\" Then
            Return tstr
        Else
            Return tstr & "\"
        End If
    End Function
    ' Memory only XOR encoding, the passwords are still ready in Windows memory
    ' in the clear.  But nothing that is simple should get you past that.
    Friend Function FixString(ByVal s As String) As String
        If s Is Nothing Then Return ""
        Dim c() As Char = s.ToCharArray
        ' Shifts each character's code by 128, down if it is above 128 and up otherwise. Running
        ' the result through again restores the text, so 'A' (65) goes to Chr(193) and back to 65.
        For i As Integer = 0 To c.Length - 1
            If Asc(c(i)) > 128 Then
                c(i) = Chr(Asc(c(i)) - 128)
            Else
                c(i) = Chr(Asc(c(i)) + 128)
            End If
        Next
        Return New String(c)
    End Function
    ''' <summary>
    ''' Loads dbName into the globals, collections and list boxes. The file is read in this order:
    ''' the version (7 to dbVersion), the update level (from version 8), the print format, the
    ''' margins (from version 10), the date format, the font name and size, the three RTF texts, the
    ''' rates, then the misc fee lines up to the procedures marker and the procedure lines up to the
    ''' end marker. The collections are emptied first, so a failed read leaves no database loaded.
    ''' Unregistered users are refused any file with nonzero fees. Returns True only when every step
    ''' succeeds.
    ''' </summary>
    Friend Function ReadDatabase() As Boolean
        Dim sr As IO.StreamReader = Nothing
        Dim tstr, verMsg As String
        Dim dbVer As Integer

        If dbName Is Nothing Then
            MsgBox("Please open or create a cost database.")
            Return False
        ElseIf Not IO.File.Exists(dbName) Then
            MsgBox(dbName & " does not exist.  Please open or create a cost database.")
            Return False
        End If
        verMsg = dbName & " is not a valid cost database, please open or create one."
        Dim pf As printFormat
        procedures = New Collection
        miscFees = New Collection
        mainForm.lbProcedures.Items.Clear()
        mainForm.lbMisc.Items.Clear()
        Try
            sr = New IO.StreamReader(dbName)
            tstr = sr.ReadLine
            If Not IsNumeric(tstr) Then
                MsgBox(verMsg)
                Return False
            End If
            dbVer = CInt(tstr)
            ' Versions below 7 and versions newer than this program are both refused before
            ' anything else is read.
            If dbVer > dbVersion OrElse dbVer < 7 Then
                If dbVer > dbVersion Then
                    MsgBox("A newer version of PatientEstimator has modified the database.  " & _
                           "Please update this version of PatientEstimator.")
                Else
                    MsgBox("Can not convert database version " & tstr & " to version " & CStr(dbVersion))
                End If
                Return False
            End If
            ' A version 7 file has no update level line, so updateLevel keeps its previous value.
            If dbVer >= 8 Then
                tstr = sr.ReadLine
                If IsNumeric(tstr) Then
                    updateLevel = CInt(tstr)
                Else
                    MsgBox(verMsg)
                    Return False
                End If
            End If
            Dim d As Decimal
            Dim ss() As String
            defaultPrintFormat = sr.ReadLine
            ' When no layout's name matches the stored text, printFunction stays as it was.
            For Each pf In printFunctions
                If pf.displayString = defaultPrintFormat Then
                    printFunction = pf.fnc
                    Exit For
                End If
            Next
            ' -1 marks "no margins read". It survives when the file is older than version 10, when
            ' the line is blank, or when the line is rejected, and then DefaultMargins supplies
            ' all four values.
            topMargin = -1
            If dbVer > 9 Then
                tstr = sr.ReadLine
                If tstr <> "" Then
                    ss = tstr.Split(","c)
                    ' The line must be four numbers in the order left, right, top, bottom, such as
                    ' "100,100,100,100". Any other shape jumps past the assignments, so topMargin
                    ' stays -1.
                    If ss.Length <> 4 Then GoTo err
                    If Not IsNumeric(ss(0)) Then GoTo err
                    If Not IsNumeric(ss(1)) Then GoTo err
                    If Not IsNumeric(ss(2)) Then GoTo err
                    If Not IsNumeric(ss(3)) Then GoTo err
                    GoTo good
err:
                    MsgBox("Invalid value for margins, defaults used: " & tstr)
                    GoTo cont
good:
                    leftMargin = CInt(ss(0))
                    rightMargin = CInt(ss(1))
                    topMargin = CInt(ss(2))
                    bottomMargin = CInt(ss(3))
                End If
            End If
cont:
            If topMargin = -1 Then
                DefaultMargins()
            End If
            defaultDateFormat = sr.ReadLine
            Dim fontName As String = sr.ReadLine
            Dim size As Single
            tstr = sr.ReadLine
            If IsNumeric(tstr) Then
                ' CInt rounds the stored size, and a half rounds to even, so "10.5" becomes 10. A
                ' non-numeric size falls back to the form's own font.
                size = CInt(tstr)
                printFont = New Font(fontName, size)
            Else
                printFont = mainForm.Font
            End If
            headerText = sr.ReadLine
            ' ChrW(12) is the line separator WriteDBSettings puts in place of CRLF and LF, so each
            ' text can occupy a single file line.
            headerText = headerText.Replace(ChrW(12), vbCrLf)
            preBoilerText = sr.ReadLine
            preBoilerText = preBoilerText.Replace(ChrW(12), vbCrLf)
            postBoilerText = sr.ReadLine
            postBoilerText = postBoilerText.Replace(ChrW(12), vbCrLf)
            GetNumericValue(surgeonHourlyRate, sr)
            ' Version 9 files hold one extra number here. It is read into d and discarded.
            If dbVer = 9 Then
                GetNumericValue(d, sr)
            End If
            If dbVer > 9 Then
                GetNumericValue(surgicalCenter1st, sr)
                GetNumericValue(surgicalCenterAddl, sr)
            End If
            ' Missing surgical center rates only produce a warning; loading continues.
            If fenlevelCenter Then
                If surgicalCenter1st = 0 OrElse surgicalCenterAddl = 0 Then
                    MsgBox("/G option was specified, but Surgical Center fees have not been set.  " & _
                                "Please set in Edit Database->Edit Fixed and Hourly")
                End If
            End If
            GetNumericValue(anesthesiaHourlyRate, sr)
            GetNumericValue(anesthesiaFixedCost, sr)
            GetNumericValue(overnightRate, sr)
            tstr = sr.ReadLine
            If tstr <> miscFeeHeader Then
                MsgBox(verMsg)
                Return False
            End If
            tstr = sr.ReadLine
            ' Each misc fee line is name, fee, hourly, type number and necessary, separated by
            ' ChrW(12). Malformed lines are reported and skipped. A repeated name makes
            ' Collection.Add throw, which the general handler below reports, ending the read.
            Do While tstr IsNot Nothing AndAlso tstr <> procedureHeader
                ss = tstr.Split(ChrW(12))
                If ss.Length = 5 AndAlso IsNumeric(ss(1)) Then
                    miscFees.Add(New MiscFee(ss(0), CDec(ss(1)), CBool(ss(2)), CType(CInt(ss(3)), _
                            miscFeeType), CBool(ss(4))), ss(0))
                Else
                    MsgBox("Invalid misc fee, ignored.  Line = " & tstr)
                End If
                tstr = sr.ReadLine
            Loop
            ' Reaching end of file before the procedures marker makes the file invalid.
            If tstr = Nothing Then
                MsgBox(verMsg)
                Return False
            End If
            tstr = sr.ReadLine
            ' Each procedure line is name, surgeon fee, OR primary, OR secondary, anesthesia
            ' hours, nights and misc fee names. Lines without seven fields, or with a non-numeric
            ' value among fields 1 to 5, are reported and skipped.
            Do While tstr IsNot Nothing AndAlso tstr <> endHeader
                ss = tstr.Split(ChrW(12))
                If ss.Length = 7 AndAlso IsNumeric(ss(1)) AndAlso IsNumeric(ss(2)) AndAlso _
                        IsNumeric(ss(3)) AndAlso IsNumeric(ss(4)) AndAlso IsNumeric(ss(5)) Then
                    procedures.Add(New Procedure(ss(0), CDec(ss(1)), CDec(ss(2)), CDec(ss(3)), _
                                                 CDec(ss(4)), CInt(ss(5)), ss(6)), ss(0))
                Else
                    MsgBox("Invalid procedure, ignored.  Line = " & tstr)
                End If
                tstr = sr.ReadLine
            Loop
            If tstr Is Nothing Then
                MsgBox(verMsg)
                Return False
            End If
        Catch ex As ApplicationException
            MsgBox(verMsg)
            Return False
        Catch ex As Exception
            MsgBox("Could not read the Cost database, error = " & ex.Message)
            Return False
        Finally
            If sr IsNot Nothing Then
                sr.Close()
            End If
        End Try

        Dim p As Procedure
        ' Unregistered use is limited to databases whose surgeon fees and misc fees are all zero.
        ' The first nonzero fee stops filling the list boxes and returns False.
        For Each p In procedures
            If Not registeredUser AndAlso p.surgeonFee <> 0 Then
                MsgBox("Non registered users cannot open modified databases.")
                Return False
            End If
            mainForm.lbProcedures.Items.Add(p)
        Next
        Dim mf As MiscFee
        For Each mf In miscFees
            If Not registeredUser AndAlso mf.fee <> 0 Then
                MsgBox("Non registered users cannot open modified databases.")
                Return False
            End If
            mainForm.lbMisc.Items.Add(mf)
        Next
        If registeredUser Then
            mainForm.Text = "Registered user: " & userName & ", Database: " & System.IO.Path.GetFileNameWithoutExtension(dbName)
        Else
            mainForm.Text = "Unregistered user, printing and saving database disabled."
        End If
        Return True
    End Function
    ' Writes what a version 10 database holds between its update level and its misc fees: the
    ' print settings, the three texts and the rates. Each text stays on one line; Mono's RTF
    ' breaks lines with a bare LF as well as CRLF.
    Friend Sub WriteDBSettings(ByVal sw As IO.StreamWriter)
        Dim tstr As String

        ' An empty format or date format is written as the first layout's name and as "dddd
        ' M/d/yyyy".
        If defaultPrintFormat = "" Then
            sw.WriteLine("Procedure Rollup")
        Else
            sw.WriteLine(defaultPrintFormat)
        End If
        ' Written in the order ReadDatabase reads it: left, right, top, bottom.
        sw.WriteLine(leftMargin & "," & rightMargin & "," & topMargin & "," & bottomMargin)
        If defaultDateFormat = "" Then
            sw.WriteLine("dddd M/d/yyyy")
        Else
            sw.WriteLine(defaultDateFormat)
        End If
        sw.WriteLine(printFont.FontFamily.Name)
        sw.WriteLine(printFont.Size)
        ' CRLF is replaced before bare LF so that each line break becomes exactly one ChrW(12).
        ' Thus "a" CRLF "b" becomes "a", ChrW(12), "b", not two separators.
        tstr = headerText.Replace(vbCrLf, ChrW(12)).Replace(vbLf, ChrW(12))
        sw.WriteLine(tstr)
        tstr = preBoilerText.Replace(vbCrLf, ChrW(12)).Replace(vbLf, ChrW(12))
        sw.WriteLine(tstr)
        tstr = postBoilerText.Replace(vbCrLf, ChrW(12)).Replace(vbLf, ChrW(12))
        sw.WriteLine(tstr)
        sw.WriteLine(surgeonHourlyRate)
        sw.WriteLine(surgicalCenter1st)
        sw.WriteLine(surgicalCenterAddl)
        sw.WriteLine(anesthesiaHourlyRate)
        sw.WriteLine(anesthesiaFixedCost)
        sw.WriteLine(overnightRate)
    End Sub
    ''' <summary>
    ''' Rewrites dbName from the in-memory database, and does nothing for unregistered users. Unless
    ''' skipLevelCheck is set, it first re-reads the file's second line. For a version 8+ file, or
    ''' always when Force is set, that line must equal updateLevel. For example, if this instance
    ''' loaded level 5 and another saved level 6, nothing is written and False is returned. The new
    ''' file carries the incremented level.
    ''' </summary>
    Friend Function WriteDatabase(ByVal Force As Boolean, Optional skipLevelCheck As Boolean = False) As Boolean
        Dim retry As Boolean
        Dim sw As System.IO.StreamWriter = Nothing
        Dim sr As IO.StreamReader = Nothing
        Dim tstr As String

        If Not registeredUser Then Return False
        ' Each pass ends with Exit While or a Return, and a failed open is retried once after one
        ' second. A missing file therefore fails both passes, so a new file needs skipLevelCheck
        ' or CreateDatabase.
        While Not (skipLevelCheck)
            Try
                sr = New IO.StreamReader(dbName)
                tstr = sr.ReadLine()
                If (Force OrElse (IsNumeric(tstr) AndAlso CInt(tstr) >= 8)) Then
                    tstr = sr.ReadLine
                    If Not IsNumeric(tstr) Then
                        MsgBox(dbName & " has been corrupted.  Database changes have not been saved.")
                        Return False
                    ElseIf CInt(tstr) <> updateLevel Then
                        MsgBox("Another copy of PatientEstimator has modified the database. Your changes have not been saved " & _
                               "and your data has been refreshed.  Please make your changes again.")
                        Return False
                    End If
                End If
                Exit While
            Catch ex As Exception
                If retry = True Then
                    MsgBox("Could not open " & dbName & " for writing.  Database changes were not saved.  Error = " & ex.Message & ex.StackTrace)
                    Return False
                Else
                    retry = True
                    System.Threading.Thread.Sleep(1000)
                End If
            Finally
                If sr IsNot Nothing Then sr.Close()
            End Try
        End While

        Try
            sw = New IO.StreamWriter(dbName)
            sw.WriteLine(dbVersion)
            ' The level is raised before it is written, so the next check by this instance expects
            ' the value now in the file.
            updateLevel += 1
            sw.WriteLine(updateLevel)
            WriteDBSettings(sw)
            sw.WriteLine(miscFeeHeader)
            Dim mf As MiscFee
            For Each mf In miscFees
                ' Same field order and ChrW(12) separator that ReadDatabase expects. Booleans are
                ' written as "True" or "False", and the type as its integer.
                sw.WriteLine(mf.name & ChrW(12) & mf.fee & ChrW(12) & mf.hourly & ChrW(12) & CInt(mf.mfType) & ChrW(12) & _
                             mf.necessary)
            Next
            sw.WriteLine(procedureHeader)
            Dim p As Procedure
            For Each p In procedures
                sw.WriteLine(p.name & ChrW(12) & p.surgeonFee & ChrW(12) & p.ORPrimary & ChrW(12) & p.ORSecondary & ChrW(12) & _
                             p.anesthesiaHours & ChrW(12) & p.overnightStay & ChrW(12) & p.miscFees)
            Next
            sw.WriteLine(endHeader)
        Catch ex As Exception
            MsgBox("Error writing out " & dbName & ".  Error = " & ex.Message)
            Return False
        Finally
            If sw IsNot Nothing Then
                sw.Close()
            End If
        End Try
        ' DBModified is cleared only after the whole file has been written.
        DBModified = False

        Return True
    End Function
    ''' <summary>
    ''' Restores an estimate written by WriteEstimate. The file holds a title line, the patient
    ''' name, the discount text, the insurance and in-office flags, tab-separated procedure lines up
    ''' to the misc fee marker, misc fee lines up to a second marker, then the comments, the
    ''' anesthesia hours and two description/fee pairs. The estimate is reset through the form's
    ''' new-estimate handler first. Any unknown name, malformed line or early end of file stops the
    ''' load with a message and returns False.
    ''' </summary>
    Public Function ReadEstimate(ByVal fn As String) As Boolean
        Dim tstr As String
        Dim sr As IO.StreamReader

        If Not IO.File.Exists(fn) Then
            MsgBox("Saved Estimate " & fn & " does not exist.")
            Return False
        End If
        Try
            sr = New IO.StreamReader(fn)
        Catch ex As Exception
            MsgBox("Could not open saved estimate " & fn & ".")
            Return False
        End Try

        Const delim As Char = ChrW(9)
        Dim ss() As String
        mainForm.mnuNewEstimate_Click(Nothing, Nothing)
        ' Held True while list box items and selections change. The Finally block clears it even
        ' when reading fails.
        inLBChange = True
        Try
            tstr = sr.ReadLine
            If tstr <> "Saved Estimate" Then
                MsgBox("File " & fn & " is not a saved estimate.")
                Return False
            End If
            mainForm.tbPatientName.Text = sr.ReadLine()
            mainForm.lbDiscount.SelectedItem = sr.ReadLine
            tstr = sr.ReadLine()
            If tstr = "True" Then
                mainForm.cbInsurance.Checked = True
            End If
            tstr = sr.ReadLine
            If tstr = "True" Then
                mainForm.cbInOffice.Checked = True
            End If
            tstr = sr.ReadLine
            Dim p As Procedure
            Dim i As Integer
            Do While tstr IsNot Nothing AndAlso tstr <> miscFeeHeader
                ss = tstr.Split(delim)
                If ss.Length <> 6 Then
                    MsgBox("Procedure " & ss(0) & " invalid.")
                    Return False
                End If
                If procedures.Contains(ss(0)) Then
                    ' p is an unboxed copy, so the saved fees change only the copy. That copy goes
                    ' into selectedProcedures and replaces the list box item that Equals finds by
                    ' name, while the entry in procedures keeps the database values.
                    p = procedures(ss(0))
                    For i = 1 To 5
                        If Not IsNumeric(ss(i)) Then
                            MsgBox("Invalid format for procedure " & ss(0) & ".")
                            Return False
                        End If
                    Next
                    ' A saved estimate orders the fields OR primary, OR secondary, nights,
                    ' anesthesia hours, surgeon fee, unlike the database. This order matches
                    ' WriteEstimate.
                    p.ORPrimary = CDec(ss(1))
                    p.ORSecondary = CDec(ss(2))
                    p.overnightStay = CInt(ss(3))
                    p.anesthesiaHours = CDec(ss(4))
                    p.surgeonFee = CDec(ss(5))
                    p.hourly = False
                    selectedProcedures.Add(p, p.name)
                    mainForm.lbProcedures.Items(mainForm.lbProcedures.Items.IndexOf(p)) = p
                    mainForm.lbProcedures.SelectedItems.Add(p)
                Else
                    MsgBox("Saved estimate contains procedure " & tstr & " which no longer exists.")
                    Return False
                End If
                tstr = sr.ReadLine
            Loop
            If tstr Is Nothing Then
                MsgBox("Corrupt saved estimate file.  Ignored.")
                Return False
            End If
            tstr = sr.ReadLine
            Dim mf As MiscFee
            ' The second loop ends at the same misc fee marker that WriteEstimate writes again
            ' after the fee lines.
            Do While tstr IsNot Nothing AndAlso tstr <> miscFeeHeader
                ss = tstr.Split(delim)
                If ss.Length <> 2 OrElse Not IsNumeric(ss(1)) Then
                    MsgBox("Saved estimate contains misc fee " & ss(0) & " which is not valid.")
                    Return False
                End If
                If miscFees.Contains(ss(0)) Then
                    mf = miscFees(ss(0))
                    ' A fee that is already selected in the list box is left as it is: its saved
                    ' amount is not applied and it is not added to selectedMiscFees a second time.
                    If Not mainForm.lbMisc.SelectedItems.Contains(mf) Then
                        i = mainForm.lbMisc.Items.IndexOf(mf)
                        mf.fee = CDec(ss(1))
                        mf.hourly = False
                        mainForm.lbMisc.Items(i) = mf
                        mainForm.lbMisc.SelectedItems.Add(mf)
                        selectedMiscFees.Add(mf, mf.name)
                    End If
                Else
                    MsgBox("Saved estimate contains misc fee " & tstr & "which no longer exists.")
                    Return False
                End If
                tstr = sr.ReadLine
            Loop
            If tstr Is Nothing Then
                MsgBox("Corrupt saved estimate file.  Ignored.")
                Return False
            End If
            mainForm.tbComments.Text = sr.ReadLine
            mainForm.tbHoursAnesthesia.Text = sr.ReadLine
            mainForm.tbAdditionalDesc1.Text = sr.ReadLine
            mainForm.tbAdditionalFee1.Text = sr.ReadLine
            mainForm.tbAdditionalDesc2.Text = sr.ReadLine
            mainForm.tbAdditionalFee2.Text = sr.ReadLine
            Return True
        Catch ex As Exception
            MsgBox("Failed reading saved estimate " & fn & ".  Error = " & ex.Message & ex.StackTrace)
            Return False
        Finally
            inLBChange = False
            If sr IsNot Nothing Then
                sr.Close()
            End If
        End Try
    End Function
    ''' <summary>
    ''' Saves the form's current estimate as a tab-separated file in the layout ReadEstimate reads.
    ''' An existing file is replaced only after the user confirms, and is deleted first. Errors are
    ''' shown in a message box; nothing is returned.
    ''' </summary>
    Public Sub WriteEstimate(ByVal fn As String)
        Dim delim As String = ChrW(9)
        Dim sw As IO.StreamWriter
        Try
            If IO.File.Exists(fn) Then
                If MsgBox("File " & fn & " already exists, overwrite?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                    Exit Sub
                Else
                    Try
                        IO.File.Delete(fn)
                    Catch ex As Exception
                        MsgBox("Coot delete file " & fn & ".  Error = " & ex.Message)
                        Exit Sub
                    End Try
                End If
            End If
            sw = New IO.StreamWriter(fn)
        Catch ex As Exception
            MsgBox("Could not create file " & fn & ".  Error = " & ex.Message)
            Exit Sub
        End Try
        Try
            sw.WriteLine("Saved Estimate")
            sw.WriteLine(mainForm.tbPatientName.Text)
            If mainForm.lbDiscount.SelectedIndex = -1 Then
                ' With no discount selected, "0%" is written in place of a selection.
                sw.WriteLine("0%")
            Else
                sw.WriteLine(mainForm.lbDiscount.SelectedItem)
            End If
            If mainForm.cbInsurance.Checked Then
                sw.WriteLine("True")
            Else
                sw.WriteLine("False")
            End If
            If mainForm.cbInOffice.Checked Then
                sw.WriteLine("True")
            Else
                sw.WriteLine("False")
            End If
            Dim p As Procedure
            For Each p In mainForm.lbProcedures.SelectedItems
                sw.WriteLine(p.name & delim & p.ORPrimary & delim & p.ORSecondary & delim & p.overnightStay & _
                             delim & p.anesthesiaHours & delim & p.surgeonFee)
            Next
            ' The marker written here ends the procedure lines. The second copy below ends the
            ' misc fee lines, and ReadEstimate uses it to stop its misc fee loop.
            sw.WriteLine(miscFeeHeader)
            Dim mf As MiscFee
            For Each mf In mainForm.lbMisc.SelectedItems
                sw.WriteLine(mf.name & delim & mf.fee)
            Next
            sw.WriteLine(miscFeeHeader)
            sw.WriteLine(mainForm.tbComments.Text)
            sw.WriteLine(mainForm.tbHoursAnesthesia.Text)
            sw.WriteLine(mainForm.tbAdditionalDesc1.Text)
            sw.WriteLine(mainForm.tbAdditionalFee1.Text)
            sw.WriteLine(mainForm.tbAdditionalDesc2.Text)
            sw.WriteLine(mainForm.tbAdditionalFee2.Text)
        Catch ex As Exception
            MsgBox("Error writing saved estimate.  Error = " & ex.Message & ex.StackTrace)
        Finally
            If sw IsNot Nothing Then sw.Close()
        End Try
    End Sub
    ''' <summary>
    ''' value changes only when the registry holds a non-empty value, so the caller's default
    ''' survives a missing setting.
    ''' </summary>
    Friend Sub GetConfig(ByVal key As String, ByRef value As String)
        Dim val As String

        val = GetSetting(key)
        If val IsNot Nothing AndAlso val <> "" Then
            value = val
        End If
    End Sub
    Friend Sub EnableMenus(ByVal b As Boolean)
        mainForm.mnuEditDB.Enabled = b
        ' For registered users every printing, preview and email item follows b. For unregistered
        ' users printing and email stay off whatever b is, and only preview follows it.
        If registeredUser Then
            mainForm.mnuPrintMenu.Enabled = b
            mainForm.mnuPrintDBMenu.Enabled = b
            mainForm.mnuPrintDetailed.Enabled = b
            mainForm.mnuPrintPreview.Enabled = b
            mainForm.mnuPrintDetailedMenu.Enabled = b
            ' A user who registers while the program runs gets back what the branch below turned off.
            mainForm.mnuPrint.Enabled = b
            mainForm.mnuQuickPrint.Enabled = b
            mainForm.mnuPrintDB.Enabled = b
            mainForm.mnuQuickPrintDB.Enabled = b
            mainForm.mnuQuickPrintDetailed.Enabled = b
            mainForm.mnuEmail.Enabled = b
        Else
            mainForm.mnuPrint.Enabled = False
            mainForm.mnuQuickPrint.Enabled = False
            mainForm.mnuPrintDB.Enabled = False
            mainForm.mnuQuickPrintDB.Enabled = False
            mainForm.mnuPrintDetailed.Enabled = False
            mainForm.mnuQuickPrintDetailed.Enabled = False
            mainForm.mnuEmail.Enabled = False
            mainForm.mnuPrintPreview.Enabled = b
        End If
    End Sub
    Friend Sub LogError(ByVal s As String)
        MsgBox(s)
    End Sub
    Friend Sub LogStatus(ByVal s As String)
        theForm.StatusStripLabel.Text = s
    End Sub
    ''' <summary>
    ''' Sends the PDF named by PDFFileName through the SMTP server in SMTPServer. Credentials are
    ''' added only when both a user name and an encoded password are set, and the password is
    ''' decoded with FixString. The message is disposed by Using. Failures are shown through
    ''' LogError, including the inner exception's message when there is one.
    ''' </summary>
    Friend Sub SendEmail(ByVal FromAddress As String, ByVal ToAddress As String, ByVal Subject As String, ByVal Body As String)
        Dim a As System.Net.Mail.Attachment
        Dim c As New System.Net.Mail.SmtpClient(SMTPServer)

        Try
            If mailUsername <> "" AndAlso encPassword <> "" Then
                c.Credentials = New System.Net.NetworkCredential(mailUsername, FixString(encPassword))
            End If
            Using d As New System.Net.Mail.MailMessage(FromAddress, ToAddress)
                d.Body = Body
                d.Subject = Subject
                a = New System.Net.Mail.Attachment(PDFFileName)
                d.Attachments.Add(a)
                c.Send(d)
            End Using
        Catch ex As Exception
            If ex.InnerException IsNot Nothing Then
                LogError("SendEmail failed: " & ex.Message & vbCrLf & ex.InnerException.Message)
            Else
                LogError("SendEmail failed: " & ex.Message)
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Creates an id on first use and stores it under "GUID", so later calls return the same value.
    ''' </summary>
    Friend Function GetGUID() As String
        Dim guidValue As String = GetSetting("GUID")

        If guidValue = "" Then
            guidValue = System.Guid.NewGuid().ToString
            SaveSetting("GUID", guidValue)
        End If
        Return guidValue
    End Function
    ''' <summary>
    ''' Asks the update server for its current version. Unless force is set, it skips when the last
    ''' check was today or fewer than CheckForUpdatesDays days ago. An unparsable stored date is
    ''' reported and stops the check. A newer version opens the CheckForUpdates dialog with the
    ''' server's RTF text, and answering Yes runs InstallUpdates. The time is saved as "lastCheck"
    ''' only after a check completes without error.
    ''' </summary>
    Friend Sub LookForUpdates(ByVal force As Boolean)
        Dim regBase, regEnd As Integer

        Dim datestr As String = GetSetting("lastCheck")
        Dim lastCheck, nextCheck As DateTime
        If datestr <> "" Then
            If DateTime.TryParse(datestr, lastCheck) Then
                If Not force AndAlso DateTime.Compare(Today.Date, lastCheck.Date) = 0 Then
                    Return
                End If
                nextCheck = lastCheck.AddDays(CheckForUpdatesDays)
                If Not force AndAlso DateTime.Compare(nextCheck, Date.Now) > 0 Then
                    Return
                End If
            Else
                LogError("Bad value for lastCheck in registry: " & datestr)
                Return
            End If
        End If
        Try
            Dim Result, verstr As String
            Dim newVersion As Integer
            Dim versionf As Single
            Result = Nothing
            Dim objRequest As System.Net.WebRequest = _
                System.Net.WebRequest.Create("http://www.updates.example/downloads/PatientEstimator.php?user=" + MyGuid + _
                          "&version=" + CStr(version) + "&action=PatientEstimatorCheckVersion")
            Dim objResponse As System.Net.WebResponse = objRequest.GetResponse
            Dim reader As New System.IO.StreamReader(objResponse.GetResponseStream())
            Result = reader.ReadToEnd.Trim
            ' An open response holds one of the host's two connections, and InstallUpdates needs one.
            objResponse.Close()
            regBase = Result.IndexOf("<Version>")
            If regBase <> -1 Then
                regEnd = Result.IndexOf("</Version>")
                If regEnd <> -1 AndAlso regEnd > regBase Then
                    ' The value between the tags: 9 is the length of "<Version>".
                    ' "<Version>60</Version>" yields "60". A missing or non-numeric tag leaves
                    ' newVersion at 0, which is never newer.
                    verstr = Result.Substring(regBase + 9, regEnd - (regBase + 9))
                    If IsNumeric(verstr) Then
                        newVersion = CInt(verstr)
                    End If
                End If
            End If
            regBase = Result.IndexOf("<RTF>")
            If regBase <> -1 Then
                regEnd = Result.IndexOf("</RTF>")
                If regEnd <> -1 AndAlso regEnd > regBase Then
                    ' 5 is the length of "<RTF>". Without both tags, Result stays the whole
                    ' response.
                    Result = Result.Substring(regBase + 5, regEnd - (regBase + 5))
                End If
            End If
            versionf = CSng(newVersion / 100)
            If versionf > version Then
                Dim f As New CheckForUpdates
                f.lblVersion.Text = f.lblVersion.Text + versionf.ToString("N2")
                If Result IsNot Nothing Then
                    f.rtfText.Rtf = Result
                End If
                If f.ShowDialog = Windows.Forms.DialogResult.Yes Then
                    InstallUpdates()
                End If
            Else
                LogStatus("Version " & version.ToString("N2") & " is current")
            End If
            SaveSetting("lastCheck", DateTime.Now.ToString)
        Catch ex As Exception
            LogError("Error checking for updates: " & ex.Message & ex.StackTrace)
        End Try
    End Sub
    ''' <summary>
    ''' Downloads the installer into the user's Documents folder, starts it and closes the main
    ''' form. An existing copy is deleted first, and any failure to delete, create or download stops
    ''' with a message before anything is run.
    ''' </summary>
    Friend Sub InstallUpdates()
        Dim MyFile As String, bw As IO.BinaryWriter
        Dim outFile As System.IO.FileStream
        Dim installer As New Process
        Dim MyPath As String
        Dim webr As System.Net.WebRequest
        Dim webp As System.Net.WebResponse
        Dim bytes(4095) As Byte
        Dim br As IO.BinaryReader

        MyPath = My.Computer.FileSystem.SpecialDirectories.MyDocuments
        If MyPath.Substring(MyPath.Length - 1, 1) <> "\" Then MyPath += "\"
        MyFile = "PEInstall.msi"
        If IO.File.Exists(MyPath + MyFile) Then
            Try
                IO.File.Delete(MyPath + MyFile)
            Catch ex As Exception
                MsgBox("Error deleting " & MyFile & ": " & ex.Message & ex.StackTrace)
                Exit Sub
            End Try
        End If
        Try
            outFile = New IO.FileStream(MyPath & MyFile, IO.FileMode.Create)
            bw = New IO.BinaryWriter(outFile)
        Catch ex As Exception
            MsgBox("Error creating " & MyFile & ": " & ex.Message & ex.StackTrace)
            Exit Sub
        End Try
        Try
            webr = System.Net.WebRequest.Create("http://www.updates.example/downloads/PEInstall.exe")
            webr.Method = "GET"
            webp = webr.GetResponse
            br = New IO.BinaryReader(webp.GetResponseStream)
            ' ReadBytes returns fewer than 4096 bytes only at the end of the stream. A 10000-byte
            ' download writes two full blocks (8192 bytes) in the loop and the remaining 1808
            ' bytes after it.
            bytes = br.ReadBytes(4096)
            Do While bytes.Length = 4096
                bw.Write(bytes, 0, 4096)
                bytes = br.ReadBytes(4096)
            Loop
            If bytes.Length <> 0 Then
                bw.Write(bytes, 0, bytes.Length)
            End If
            bw.Close()
            br.Close()
        Catch ex As Exception
            bw.Close()
            If webp IsNot Nothing Then webp.Close()
            MsgBox("Error downloading PEInstall.exe: " & ex.Message & ex.StackTrace)
            Exit Sub
        End Try
        installer.StartInfo.FileName = MyPath + MyFile
        installer.StartInfo.CreateNoWindow = False
        installer.Start()
        mainForm.Close()
    End Sub
    ''' <summary>
    ''' Cleans each procedure's misc fee list. Names not in miscFees, empty entries and repeats
    ''' (compared case-insensitively, like Collection keys) are dropped, and the first-seen order is
    ''' kept. For example, A, B, A and an unknown X become A ChrW(11) B. The rebuilt copies replace
    ''' the procedures collection, and the database is marked modified.
    ''' </summary>
    Friend Sub FixDB()
        Dim NewProcedures As New Collection
        Dim miscCollection As New Collection
        Dim p As Procedure
        Dim tstr As String
        Dim sb As System.Text.StringBuilder

        For Each p In procedures
            miscCollection = New Collection
            sb = New System.Text.StringBuilder
            Dim sfs() As String = Split(p.miscFees, ChrW(11))
            For Each tstr In sfs
                If tstr <> "" Then
                    If miscFees.Contains(tstr) AndAlso Not miscCollection.Contains(tstr) Then
                        miscCollection.Add(tstr, tstr)
                    End If
                End If
            Next
            For Each tstr In miscCollection
                sb.Append(tstr & ChrW(11))
            Next
            ' Drops the trailing ChrW(11) added after the last name.
            If sb.Length > 1 Then
                sb.Remove(sb.Length - 1, 1)
            End If
            p.miscFees = sb.ToString
            NewProcedures.Add(p, p.name)
        Next
        procedures = NewProcedures
        DBModified = True
    End Sub
    ''' <summary>
    ''' Estimates the printed lines in s. Each LF-separated part counts its measured width divided
    ''' by the margin width, rounded by CInt, plus one. A part 1500 units wide with a margin width
    ''' of 650 gives 2.31, so 2 + 1 = 3 lines, and an empty part counts 1.
    ''' </summary>
    Friend Function CalcNumOfLines(ByVal s As String) As Integer
        Dim Lines As Integer
        Dim ss() As String

        ss = s.Split(vbLf)
        For Each s In ss
            Dim sizef As Drawing.SizeF = ev.Graphics.MeasureString(s, printFont)
            Lines += CInt(sizef.Width / ev.MarginBounds.Width) + 1
        Next
        Return Lines
    End Function
    ''' <summary>
    ''' Prints the names of the selected procedures and display-type misc fees, then one total. The
    ''' discount comes from the list index: index 2 gives a factor of 0.90, applied to surgeon fees
    ''' only. Outside the office, the total adds OR, overnight and anesthesia costs. Any text in the
    ''' additional-fee descriptions adds those fees.
    ''' </summary>
    Friend Sub PrintRollup(ByVal lineheight As Single)
        Dim mainleftMargin As Single
        Dim p, ors As Procedure
        Dim total, discount As Decimal
        Dim nights As Integer
        Dim mf As MiscFee

        mainleftMargin = ev.MarginBounds.Left
        If mainForm.lbDiscount.SelectedIndex <> -1 Then
            discount = 1 - CDec(mainForm.lbDiscount.SelectedIndex) * 0.05D
        Else
            discount = 1
        End If
        If discount <> 1 Then
            WriteString(mainForm.lbDiscount.SelectedItem.ToString + " Discount Applied to Doctor's Fee", _
                        printFont, mainleftMargin, True, 1)
            yPos += lineheight
        End If
        If Not mainForm.cbInOffice.Checked Then
            ' Surgical center pricing adds the first-procedure surcharge once. Each procedure then
            ' adds the additional rate times its hours, taken as surgeon fee divided by
            ' surgeonHourlyRate.
            If fenlevelCenter AndAlso selectedProcedures.Count > 0 Then
                total += surgicalCenter1st - surgicalCenterAddl
            End If
            For Each p In selectedProcedures
                If fenlevelCenter Then
                    total += surgicalCenterAddl * (p.surgeonFee / surgeonHourlyRate)
                Else
                    ' Every procedure adds its secondary OR fee, and ors tracks the one with the
                    ' highest primary fee. Without insurance that one is raised to its primary fee
                    ' below. With A (1000 primary, 600 secondary) and B (800 primary, 500
                    ' secondary) this gives 600 + 500 + 400 = 1500.
                    total += p.ORSecondary
                    If p.ORPrimary > ors.ORPrimary Then
                        ors = p
                    End If
                End If
            Next
            If Not mainForm.cbInsurance.Checked AndAlso Not fenlevelCenter Then
                total += ors.ORPrimary - ors.ORSecondary
            End If
        End If
        For Each p In selectedProcedures
            total += p.surgeonFee * discount
            WriteString(p.name, printFont, mainleftMargin, True, 1)
        Next
        For Each mf In selectedMiscFees
            ' Necessary fees are left out of the total when insurance is checked, but display-type
            ' names are still printed.
            If Not mainForm.cbInsurance.Checked OrElse Not mf.necessary Then
                total += mf.fee
            End If
            If mf.mfType = miscFeeType.display Then
                WriteString(mf.name, printFont, mainleftMargin, True, 1)
            End If
        Next
        If Not mainForm.cbInOffice.Checked Then
            For Each p In selectedProcedures
                If p.overnightStay > nights Then
                    nights = p.overnightStay
                End If
            Next
            ' Only the longest stay counts, and insurance covers one night of it: three nights
            ' bill three uninsured or two insured.
            If nights <> 0 Then
                If Not mainForm.cbInsurance.Checked Then
                    total += nights * overnightRate
                Else
                    total += (nights - 1) * overnightRate
                End If
                If nights = 1 Then
                    WriteString("One night hospital stay", printFont, mainleftMargin, True, 1)
                Else
                    WriteString(CStr(nights) & " nights hospital stay", printFont, mainleftMargin, True, 1)
                End If
            End If
            If hoursOfAnesthesia <> 0 Then
                total += hoursOfAnesthesia * anesthesiaHourlyRate
                ' The fixed anesthesia cost is added only without insurance.
                If Not mainForm.cbInsurance.Checked Then
                    total += anesthesiaFixedCost
                End If
            End If
        End If
        If mainForm.tbAdditionalDesc1.Text <> "" Then
            total += GetAdditional(1)
        End If
        If mainForm.tbAdditionalDesc2.Text <> "" Then
            total += GetAdditional(2)
        End If
        yPos += lineheight

        If Not mainForm.cbInsurance.Checked Then
            WriteFee("Total", total, mainleftMargin, boldFont)
        Else
            WriteFee("Total, Secondary to Insurance Covered Procedure", total, mainleftMargin, boldFont)
        End If
        yPos += lineheight

        If mainForm.tbComments.Text <> "" Then
            WriteString(mainForm.tbComments.Text, printFont, mainleftMargin, True, CalcNumOfLines(theForm.tbComments.Text))
        End If
    End Sub
    ''' <summary>
    ''' Prints an itemized estimate in sections, separated by rules. The first section holds surgeon
    ''' fees, with the discount, plus surgeon-type misc fees. Display-type fees are listed one per
    ''' line, as are OR-type fees when the procedure is in the office. Outside the office, a surgery
    ''' center fee combines OR costs, nights and OR-type fees, followed by anesthesia. The
    ''' additional fees come last. SurgeonsPay adds up every printed amount for the final total.
    ''' </summary>
    Friend Sub PrintLineItem(ByVal lineheight As Single)
        Dim mainleftMargin As Single
        Dim p, ors As Procedure
        Dim total, discount As Decimal
        Dim nights As Integer
        Dim mf As MiscFee
        Dim c As System.Drawing.RectangleF

        mainleftMargin = ev.MarginBounds.Left
        If theForm.lbDiscount.SelectedIndex <> -1 Then
            discount = 1 - CDec(theForm.lbDiscount.SelectedIndex) * 0.05D
        Else
            discount = 1
        End If
        If discount <> 1 Then
            WriteString("Procedure(s) and Dr.'s fees with " + theForm.lbDiscount.SelectedItem.ToString + " adjustment", printFont, mainleftMargin, True, 1)
            yPos += lineheight
        Else
            WriteString("Procedure(s) and Dr.'s fees", printFont, mainleftMargin, True, 1)
            yPos += lineheight
        End If
        For Each mf In selectedMiscFees
            If Not theForm.cbInsurance.Checked OrElse Not mf.necessary Then
                If mf.mfType = miscFeeType.surgeon Then
                    total += mf.fee
                End If
            End If
        Next
        For Each p In selectedProcedures
            total += p.surgeonFee * discount
            WriteString(p.name, printFont, mainleftMargin + 10, True, 1)
        Next
        ' Moves back one line so the surgeon fee total prints beside the last procedure name, or
        ' beside the heading when no procedure is selected.
        yPos -= lineheight
        WriteFee("", total, 500, printFont)
        Dim SurgeonsPay As Decimal = total
        For Each mf In selectedMiscFees
            If mf.mfType = miscFeeType.display OrElse (theForm.cbInOffice.Checked AndAlso _
                                                       mf.mfType = miscFeeType.ORFee) Then
                If Not theForm.cbInsurance.Checked OrElse Not mf.necessary Then
                    WriteFee(mf.name, mf.fee, mainleftMargin + 10, printFont)
                    SurgeonsPay += mf.fee
                Else
                    ' An insured, necessary fee is still listed, at zero.
                    WriteFee(mf.name, 0, mainleftMargin + 10, printFont)
                End If
            End If
        Next
        If Not theForm.cbInOffice.Checked Then
            c = New Drawing.RectangleF(ev.MarginBounds.Left, yPos, ev.MarginBounds.Width, lineheight)
            ev.Graphics.DrawString(sepString, printFont, Brushes.Black, c)
            yPos += lineheight
            yPos += lineheight
            For Each p In selectedProcedures
                If p.overnightStay > nights Then
                    nights = p.overnightStay
                End If
            Next

            If Not theForm.cbInsurance.Checked Then
                total = nights * overnightRate
            Else
                ' Math.Max keeps the charge at zero when an insured estimate has no nights.
                total = Math.Max(nights - 1, 0) * overnightRate
            End If

            If fenlevelCenter AndAlso selectedProcedures.Count > 0 Then
                total += surgicalCenter1st - surgicalCenterAddl
            End If
            For Each p In selectedProcedures
                If fenlevelCenter Then
                    total += surgicalCenterAddl * (p.surgeonFee / surgeonHourlyRate)
                Else
                    total += p.ORSecondary
                    If p.ORPrimary > ors.ORPrimary Then
                        ors = p
                    End If
                End If
            Next
            If Not theForm.cbInsurance.Checked AndAlso Not fenlevelCenter Then
                total += ors.ORPrimary - ors.ORSecondary
            End If

            For Each mf In selectedMiscFees
                If mf.mfType = miscFeeType.ORFee Then
                    If Not theForm.cbInsurance.Checked OrElse Not mf.necessary Then
                        total += mf.fee
                    End If
                End If
            Next
            ' LF is False, so the following WriteFee puts the amount on the same line as this
            ' label.
            WriteString("Outpatient Surgery Center fee", printFont, mainleftMargin, False, 1)
            WriteFee("", total, mainleftMargin + 10, printFont)
            SurgeonsPay += total
            If hoursOfAnesthesia <> 0 Then
                c = New Drawing.RectangleF(ev.MarginBounds.Left, yPos, ev.MarginBounds.Width, lineheight)
                ev.Graphics.DrawString(sepString, printFont, Brushes.Black, c)
                yPos += lineheight
                yPos += lineheight
                If Not theForm.cbInsurance.Checked Then
                    total = anesthesiaFixedCost
                Else
                    total = 0
                End If
                total += hoursOfAnesthesia * anesthesiaHourlyRate
                WriteString("Anesthesia Fee - Estimated time " & theForm.tbHoursAnesthesia.Text & " hrs", printFont, mainleftMargin, False, 1)
                WriteFee("", total, mainleftMargin + 10, printFont)
                SurgeonsPay += total
            End If
        End If
        c = New Drawing.RectangleF(ev.MarginBounds.Left, yPos, ev.MarginBounds.Width, lineheight)
        ev.Graphics.DrawString(sepString, printFont, Brushes.Black, c)
        yPos += lineheight
        yPos += lineheight
        Dim r As Decimal
        If theForm.tbAdditionalDesc1.Text <> "" AndAlso theForm.tbAdditionalFee1.Text <> "" Then
            r = GetAdditional(1)
            WriteFee(theForm.tbAdditionalDesc1.Text, r, mainleftMargin, printFont)
            SurgeonsPay += r
        End If
        If theForm.tbAdditionalDesc2.Text <> "" AndAlso theForm.tbAdditionalFee2.Text <> "" Then
            r = GetAdditional(2)
            WriteFee(theForm.tbAdditionalDesc2.Text, r, mainleftMargin, printFont)
            SurgeonsPay += r
        End If
        ' The sum is converted to Boolean, so the rule is drawn only when the two fees do not add
        ' to zero. Fees of 50 and -50 print no rule.
        If GetAdditional(1) + GetAdditional(2) Then
            c = New Drawing.RectangleF(ev.MarginBounds.Left, yPos, ev.MarginBounds.Width, lineheight)
            ev.Graphics.DrawString(sepString, printFont, Brushes.Black, c)
            yPos += lineheight
            yPos += lineheight
        End If
        WriteFee("Total", SurgeonsPay, mainleftMargin, boldFont)
        yPos += lineheight
        If theForm.tbComments.Text <> "" Then
            WriteString(theForm.tbComments.Text, printFont, mainleftMargin, True, CalcNumOfLines(theForm.tbComments.Text))
        End If
    End Sub
    ''' <summary>
    ''' Prints each cost group with its own lines and subtotal. Procedure and misc totals are summed
    ''' here. The OR total, anesthesia total and overnight amount are taken from ORCost,
    ''' AnesthesiaCost and overnightStay, so PriceIt must have run for the current selection. Note
    ''' that the printed night line uses overnightRate directly.
    ''' </summary>
    Friend Sub PrintDetailed(ByVal lineheight As Single)
        Dim r As Decimal
        Dim discount As Decimal = 1
        Dim mainleftMargin As Single
        Dim p, ors As Procedure
        Dim total As Decimal
        Dim maxonds As Integer
        Dim mf As MiscFee
        Dim t As Decimal
        Dim miscTotal As Decimal
        Dim sizef As Drawing.SizeF
        Dim lines As Integer

        mainleftMargin = ev.MarginBounds.Left
        t = 0
        ors.name = ""
        If selectedProcedures.Count Then
            WriteString("Procedures", printFont, mainleftMargin, True, 1)
            For Each p In selectedProcedures
                If p.hourly Then
                    t = p.surgeonFee / surgeonHourlyRate
                    WriteFee(p.name & " @" & CStr(t) & " hours", p.surgeonFee, mainleftMargin + 10, printFont)
                Else
                    WriteFee(p.name, p.surgeonFee, mainleftMargin + 10, printFont)
                End If
                total += p.surgeonFee
                If Not theForm.cbInOffice.Checked Then
                    If p.ORPrimary > ors.ORPrimary Then ors = p
                    If p.overnightStay > maxonds Then
                        maxonds = p.overnightStay
                    End If
                End If
            Next
        End If
        If theForm.cbInsurance.Checked Then
            If maxonds > 0 Then
                ' With insurance, one night of the longest stay is not charged.
                maxonds -= 1
            End If
        End If
        If total Then
            If theForm.lbDiscount.SelectedIndex <> -1 Then
                ' discount now holds an amount, not a factor. A total of 2000 at index 2 gives
                ' 200, which is printed and subtracted.
                discount = total * CDec(theForm.lbDiscount.SelectedIndex * 0.05)
                WriteFee("Discount @ " + theForm.lbDiscount.SelectedItem.ToString, discount, mainleftMargin + 10, printFont)
                total -= discount
            End If
            WriteFee("Procedures total", total, mainleftMargin, printFont)
            yPos += lineheight
        End If
        r = GetAdditional(1) + GetAdditional(2)
        ' The section appears when any misc fee is selected or the two additional fees sum to
        ' nonzero.
        If selectedMiscFees.Count OrElse r Then
            WriteString("Miscellaneous Fees", printFont, mainleftMargin, True, 1)
            For Each mf In selectedMiscFees
                If theForm.cbInsurance.Checked AndAlso mf.necessary Then
                    If mf.name IsNot Nothing Then
                        WriteFee(mf.name, 0, mainleftMargin + 10, printFont)
                    End If
                ElseIf mf.name IsNot Nothing Then
                    WriteFee(mf.name, mf.fee, mainleftMargin + 10, printFont)
                    miscTotal += mf.fee
                End If
            Next
            If r Then
                If theForm.tbAdditionalDesc1.Text Is Nothing OrElse theForm.tbAdditionalDesc1.Text = "" Then
                    WriteFee("Additional Fee", GetAdditional(1), mainleftMargin + 10, printFont)
                Else
                    WriteFee(theForm.tbAdditionalDesc1.Text, GetAdditional(1), mainleftMargin, printFont)
                End If
                If theForm.tbAdditionalDesc2.Text Is Nothing OrElse theForm.tbAdditionalDesc2.Text = "" Then
                    WriteFee("Additional Fee", GetAdditional(2), mainleftMargin + 10, printFont)
                Else
                    WriteFee(theForm.tbAdditionalDesc2.Text, GetAdditional(2), mainleftMargin, printFont)
                End If
                miscTotal += r
            End If
            WriteFee("Misc Fees total", miscTotal, mainleftMargin, printFont)
            yPos += lineheight
        End If
        If Not theForm.cbInOffice.Checked Then
            If ORCost <> 0 Then
                WriteString("OR Fees", printFont, mainleftMargin, True, 1)
                If Not theForm.cbInsurance.Checked Then
                    If fenlevelCenter Then
                        WriteFee("Hourly Surgical Center Cost", ORCost, mainleftMargin + 10, printFont)
                    Else
                        WriteFee(ors.name, ors.ORPrimary, mainleftMargin + 10, printFont)
                        For Each p In selectedProcedures
                            If p.name <> ors.name Then
                                WriteFee(p.name, p.ORSecondary, mainleftMargin + 10, printFont)
                            End If
                        Next
                    End If
                Else
                    For Each p In selectedProcedures
                        If fenlevelCenter Then
                            WriteFee("Hourly Surgical Center Cost", surgicalCenter1st + ((t - 1) * surgicalCenterAddl), mainleftMargin + 10, printFont)
                        Else
                            WriteFee(p.name, p.ORSecondary, mainleftMargin + 10, printFont)
                        End If
                    Next
                End If
                WriteFee("OR Total", ORCost, mainleftMargin, printFont)
                yPos += lineheight
            End If
            If maxonds Then
                If maxonds = 1 Then
                    WriteFee("1 night @ " + overnightRate.ToString("$##,##0") + " per night", maxonds * overnightRate, mainleftMargin, printFont)
                Else
                    WriteFee(CStr(maxonds) & " nights @ " & overnightRate.ToString("$##,##0") & " per night", maxonds * overnightRate, mainleftMargin, printFont)
                End If
                yPos += lineheight
            End If
            If hoursOfAnesthesia <> 0 Then
                WriteString(AnesthesiaLabel, printFont, mainleftMargin, True, 1)
                WriteFee("Hourly Rate", anesthesiaHourlyRate, mainleftMargin + 10, printFont)
                If Not theForm.cbInsurance.Checked Then
                    WriteHours("Hours", hoursOfAnesthesia, mainleftMargin + 10, printFont)
                    WriteFee("Fixed Cost", anesthesiaFixedCost, mainleftMargin + 10, printFont)
                Else
                    WriteHours("Hours", hoursOfAnesthesia, mainleftMargin + 10, printFont)
                End If
                WriteFee("Anesthesia Total", AnesthesiaCost, mainleftMargin, printFont)
                yPos += lineheight
            End If
        End If
        ' total already holds the discounted procedure total. The other groups are added to it
        ' here.
        total += AnesthesiaCost + ORCost + miscTotal + overnightStay
        WriteFee("Total Estimate", total, mainleftMargin, printFont)
        If theForm.tbComments.Text <> "" Then
            ' Unlike CalcNumOfLines, the line count comes from the width of the whole comment,
            ' ignoring its line breaks.
            sizef = ev.Graphics.MeasureString(theForm.tbComments.Text, printFont)
            lines = CInt(sizef.Width / ev.MarginBounds.Width) + 1
            WriteString(theForm.tbComments.Text, printFont, mainleftMargin, True, lines)
        End If
    End Sub
    ''' <summary>
    ''' The x position that centers an item of the given width between left and right. Center(550,
    ''' 400, 50) gives (150 - 50) / 2 + 400 = 450.
    ''' </summary>
    Friend Function Center(ByVal right As Integer, ByVal left As Integer, ByVal width As Single) As Single
        Return ((right - left) - width) / 2 + left
    End Function
    ''' <summary>
    ''' Draws one database table row. The name is at lm, and the surgeon fee, OR primary, OR
    ''' secondary, anesthesia hours and nights are centered in fixed columns. A negative surgeon fee
    ''' or negative hours prints as "*". The procedure's misc fee names follow, comma-separated and
    ''' wrapped, on lines indented 20 units.
    ''' </summary>
    Friend Sub WriteProcedure(ByVal p As Procedure, ByVal lm As Single, ByVal f As Font, Optional ByVal width As Single = 0)
        Dim ss() As String
        Dim s As String = Nothing
        Dim i As Integer
        Dim sb As New Text.StringBuilder
        Dim height, x As Single
        Dim c As Drawing.RectangleF
        Dim sizef As Drawing.SizeF

        If width = 0 Then
            width = ev.MarginBounds.Right - ev.MarginBounds.Left
        End If
        height = f.GetHeight(ev.Graphics)
        c = New Drawing.RectangleF(lm, yPos, width, height)
        ev.Graphics.DrawString(p.name, f, Brushes.Black, c)

        Dim centerstr As String
        If p.surgeonFee < 0 Then
            centerstr = "*"
        Else
            centerstr = p.surgeonFee.ToString("$##,####")
        End If
        x = Center(550, 400, ev.Graphics.MeasureString(centerstr, f).Width)
        ev.Graphics.DrawString(centerstr, f, Brushes.Black, x, yPos)
        centerstr = p.ORPrimary.ToString("$##,####")
        x = Center(650, 550, ev.Graphics.MeasureString(centerstr, f).Width)
        ev.Graphics.DrawString(centerstr, f, Brushes.Black, x, yPos)
        centerstr = p.ORSecondary.ToString("$##,####")
        x = Center(775, 650, ev.Graphics.MeasureString(centerstr, f).Width)
        ev.Graphics.DrawString(centerstr, f, Brushes.Black, x, yPos)
        If p.anesthesiaHours < 0 Then
            centerstr = "*"
        Else
            centerstr = p.anesthesiaHours.ToString("##.00")
        End If
        x = Center(900, 775, ev.Graphics.MeasureString(centerstr, f).Width)
        ev.Graphics.DrawString(centerstr, f, Brushes.Black, x, yPos)
        centerstr = p.overnightStay.ToString("##")
        x = Center(950, 900, ev.Graphics.MeasureString(centerstr, f).Width)
        ev.Graphics.DrawString(centerstr, f, Brushes.Black, x, yPos)
        yPos += height

        If p.miscFees <> "" Then
            width = ev.MarginBounds.Right - lm - 20
            c = New Drawing.RectangleF(lm + 20, yPos, width, height)
            ss = p.miscFees.Split(ChrW(11))
            For i = 0 To ss.Length - 1
                sb.Append(ss(i))
                sizef = ev.Graphics.MeasureString(sb.ToString, f)
                ' s holds the names that fit, each followed by ", ". When adding the next name
                ' overflows the width, s is drawn and a new line starts with that name.
                If sizef.Width > width Then
                    ev.Graphics.DrawString(s, f, Brushes.Black, c)
                    yPos += height
                    c = New Drawing.RectangleF(lm + 20, yPos, width, height)
                    sb = New Text.StringBuilder
                    sb.Append(ss(i))
                    s = sb.ToString & ", "
                    sb.Append(", ")
                Else
                    s = sb.ToString & ", "
                    sb.Append(", ")
                End If
            Next
            ' Removes the final ", " and draws the last, possibly only, line.
            If sb.Length > 2 Then
                sb.Remove(sb.Length - 2, 2)
                ev.Graphics.DrawString(sb.ToString, f, Brushes.Black, c)
                yPos += height
            End If
        End If
    End Sub
    ''' <summary>
    ''' The label is drawn at lm and the amount is right-aligned to end at x = 700, with no
    ''' decimals, so 1234.4 prints "$1,234". yPos then moves down one line of font f.
    ''' </summary>
    Friend Sub WriteFee(ByVal s As String, ByVal d As Decimal, ByVal lm As Single, ByVal f As Font)
        Dim sf As String = d.ToString("$##,##0")
        Dim lineheight As Single = f.GetHeight(ev.Graphics)
        Dim moneystart As Single = 700 - ev.Graphics.MeasureString(sf, f).Width
        ev.Graphics.DrawString(s, f, Brushes.Black, lm, yPos)
        ev.Graphics.DrawString(sf, f, Brushes.Black, moneystart, yPos)
        yPos += lineheight
    End Sub
    ''' <summary>
    ''' Like WriteFee, but it prints two decimals, so 2.5 gives "2.50". It draws with printFont
    ''' while spacing by f's height.
    ''' </summary>
    Friend Sub WriteHours(ByVal s As String, ByVal d As Decimal, ByVal lm As Single, ByVal f As Font)
        Dim sf As String = d.ToString("##.00")
        Dim lineheight As Single = f.GetHeight(ev.Graphics)
        Dim moneystart As Single = 700 - ev.Graphics.MeasureString(sf, printFont).Width
        ev.Graphics.DrawString(s, printFont, Brushes.Black, lm, yPos)
        ev.Graphics.DrawString(sf, printFont, Brushes.Black, moneystart, yPos)
        yPos += lineheight
    End Sub
    ''' <summary>
    ''' Draws s in a box reaching to the right margin, numLines lines tall, so longer text wraps
    ''' inside it. With LF False, yPos stays put and the next item lands on the same line.
    ''' </summary>
    Friend Sub WriteString(ByVal s As String, ByVal f As Font, ByVal lm As Single, _
                           Optional ByVal LF As Boolean = True, Optional ByVal numLines As Integer = 1)
        Dim lineheight As Single = f.GetHeight(ev.Graphics) * numLines
        Dim c As New Drawing.RectangleF(lm, yPos, ev.MarginBounds.Right - lm, lineheight)
        ev.Graphics.DrawString(s, printFont, Brushes.Black, c)
        If LF Then
            yPos += lineheight
        End If
    End Sub
    Friend Sub WriteStringCentered(ByVal s As String, ByVal f As Font, Optional ByVal LF As Boolean = True)
        Dim sf As Drawing.SizeF
        Dim lineheight As Single = f.GetHeight(ev.Graphics)
        Dim x As Integer

        sf = ev.Graphics.MeasureString(s, f)
        ' Centers across the full page width, not the margins.
        x = (ev.PageBounds.Right - ev.PageBounds.Left - sf.Width) / 2
        ev.Graphics.DrawString(s, f, Brushes.Black, x, yPos)
        yPos += lineheight
    End Sub
    ''' <summary>
    ''' Returns the amount in the first or second additional-fee box. An empty or non-numeric box
    ''' gives 0. Any other argument is reported and also gives 0, the function's default.
    ''' </summary>
    Friend Function GetAdditional(ByVal fee As Integer) As Decimal
        If fee > 2 OrElse fee < 1 Then
            LogError("Bad parm to GetAdditional: " & CStr(fee))
            Exit Function
        Else
            If fee = 1 Then
                If mainForm.tbAdditionalFee1.Text <> "" AndAlso IsNumeric(mainForm.tbAdditionalFee1.Text) Then
                    Return CDec(mainForm.tbAdditionalFee1.Text)
                End If
            ElseIf fee = 2 Then
                If mainForm.tbAdditionalFee2.Text <> "" AndAlso IsNumeric(mainForm.tbAdditionalFee2.Text) Then
                    Return CDec(mainForm.tbAdditionalFee2.Text)
                End If
            Else
                Return 0
            End If
        End If
    End Function
    ''' <summary>
    ''' Recomputes the five cost totals from the current selection and shows them on the form's
    ''' labels. A zero total shows as blank. Nothing happens until formLoaded is set. The OR and
    ''' night rules follow PrintRollup, except that surgical center pricing multiplies the
    ''' additional rate by each procedure's anesthesiaHours.
    ''' </summary>
    Friend Sub PriceIt()
        Dim p, ors, longestStay As Procedure
        Dim mf As MiscFee

        If formLoaded Then
            ORCost = 0
            procedureCost = 0
            AnesthesiaCost = 0
            overnightStay = 0
            MiscCost = GetAdditional(1) + GetAdditional(2)
            If fenlevelCenter AndAlso selectedProcedures.Count > 0 AndAlso Not mainForm.cbInOffice.Checked Then
                ORCost = surgicalCenter1st - surgicalCenterAddl
            End If
            For Each p In selectedProcedures
                procedureCost += p.surgeonFee
                If Not mainForm.cbInOffice.Checked Then
                    If fenlevelCenter Then
                        ORCost += surgicalCenterAddl * p.anesthesiaHours
                    Else
                        ORCost += p.ORSecondary
                        If p.ORPrimary > ors.ORPrimary Then
                            ors = p
                        End If
                    End If
                    If p.overnightStay > longestStay.overnightStay Then
                        longestStay = p
                    End If
                End If
            Next
            If mainForm.lbDiscount.SelectedIndex <> -1 Then
                ' The discount reduces the surgeon fees only: index 3 multiplies them by 0.85.
                procedureCost *= CDec(1 - ((mainForm.lbDiscount.SelectedIndex) * 0.05))
            End If
            For Each mf In selectedMiscFees
                If Not mainForm.cbInsurance.Checked OrElse Not mf.necessary Then
                    MiscCost += mf.fee
                End If
            Next
            If Not mainForm.cbInOffice.Checked Then
                If mainForm.cbInsurance.Checked AndAlso longestStay.overnightStay > 0 Then
                    ' longestStay is a copy, so removing the insured night here does not change
                    ' the procedure in selectedProcedures.
                    longestStay.overnightStay -= 1
                End If
                If Not mainForm.cbInsurance.Checked Then
                    ' Swaps the highest-primary procedure's secondary fee for its primary fee.
                    ' Insured estimates keep all secondary fees.
                    ORCost = ORCost - ors.ORSecondary + ors.ORPrimary
                    If hoursOfAnesthesia <> 0 Then
                        AnesthesiaCost = (anesthesiaHourlyRate * hoursOfAnesthesia) + anesthesiaFixedCost
                    End If
                Else
                    If hoursOfAnesthesia <> 0 Then
                        AnesthesiaCost = anesthesiaHourlyRate * hoursOfAnesthesia
                    End If
                End If
                overnightStay = longestStay.overnightStay * overnightRate
            End If
            If procedureCost = 0 Then
                mainForm.lblProcedures.Text = ""
            Else
                mainForm.lblProcedures.Text = procedureCost.ToString("$##,###")
            End If
            If MiscCost = 0 Then
                mainForm.lblMisc.Text = ""
            Else
                mainForm.lblMisc.Text = MiscCost.ToString("$##,###")
            End If
            If ORCost = 0 Then
                mainForm.lblOR.Text = ""
            Else
                mainForm.lblOR.Text = ORCost.ToString("$##,###")
            End If
            If AnesthesiaCost = 0 Then
                mainForm.lblAnethesia.Text = ""
            Else
                mainForm.lblAnethesia.Text = AnesthesiaCost.ToString("$##,###")
            End If
            If overnightStay = 0 Then
                mainForm.lblOvernight.Text = ""
            Else
                mainForm.lblOvernight.Text = overnightStay.ToString("$##,###")
            End If
            If procedureCost + MiscCost + ORCost + AnesthesiaCost + overnightStay = 0 Then
                mainForm.lblTotal.Text = ""
            Else
                mainForm.lblTotal.Text = (procedureCost + MiscCost + ORCost + overnightStay + AnesthesiaCost).ToString("$##,###")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Returns RegistryRoot when it is set. Otherwise it opens the program's key under the current
    ''' user for writing, then the same key under the local machine, and creates it under the
    ''' current user if neither exists. The result is not stored in RegistryRoot, so every call
    ''' repeats this search while RegistryRoot is Nothing.
    ''' </summary>
    Friend Function CheckRegistryRoot() As RegistryKey
        Dim HKeyUser As RegistryKey
        If RegistryRoot Is Nothing Then
            HKeyUser = Registry.CurrentUser
            HKeyUser = HKeyUser.OpenSubKey("Software\GarteBex\PatientEstimator\", True)
            If HKeyUser Is Nothing Then
                HKeyUser = Registry.LocalMachine
                HKeyUser = HKeyUser.OpenSubKey("Software\GarteBex\PatientEstimator\", True)
                If HKeyUser Is Nothing Then
                    HKeyUser = Registry.CurrentUser.CreateSubKey("Software\GarteBex\PatientEstimator\", _
                                                         RegistryKeyPermissionCheck.ReadWriteSubTree)
                End If
            End If
            Return HKeyUser
        End If
        Return RegistryRoot
    End Function
    Friend Function GetSetting(ByVal valuename As String) As String
        Dim RegKey As RegistryKey, RetValue As String
        RegKey = CheckRegistryRoot()
        ' A missing value returns the empty string passed as the default.
        RetValue = RegKey.GetValue(valuename, "")
        Return RetValue
    End Function
    ''' <summary>
    ''' Returns one row per value under the key: column 0 holds the name, column 1 the value.
    ''' </summary>
    Friend Function GetAllSettings() As String(,)
        Dim s As String
        Dim RegKey As RegistryKey = CheckRegistryRoot()
        Dim names() As String = RegKey.GetValueNames
        Dim settings(names.Length - 1, 1) As String
        Dim x As Integer
        For Each s In names
            settings(x, 0) = s
            settings(x, 1) = RegKey.GetValue(s)
            x += 1
        Next
        Return settings
    End Function
    Friend Sub SaveSetting(ByVal valuename As String, ByVal value As String)
        Dim RegKey As RegistryKey

        ' Nothing is turned into an empty string, because RegistryKey.SetValue rejects a null
        ' value.
        If value Is Nothing Then
            value = ""
        End If
        RegKey = CheckRegistryRoot()
        RegKey.SetValue(valuename, value)
    End Sub
    Friend Sub DeleteSetting(ByVal valuename As String)
        Dim RegKey As RegistryKey

        RegKey = CheckRegistryRoot()
        ' This overload of DeleteValue throws ArgumentException when the value does not exist.
        RegKey.DeleteValue(valuename)
    End Sub
End Module
