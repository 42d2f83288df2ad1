''' <summary>
''' Provides program-wide helpers and shared constants: it looks up resource strings and fills in a
''' "%s" placeholder, writes Windows event-log entries, pads numbers with leading zeros, computes a
''' checksum over a string, and keeps a daily error log file. Each helper except WriteErrorLog
''' catches its own exceptions and passes them to WriteErrorLog with a message box. Where such a
''' helper returns a value, it then yields Nothing or 0, so callers must handle that result. The
''' text helpers create a new ResourceManager on "GarreZo.MyResource" on every call and keep no
''' cached state.
''' </summary>
Module mod_Declare

#Region "Konstanten"
    Public Const MYVERSION As String = "1.0.0.8"
    Public Const MYDATE As String = "04.08.2014"


    Public Enum mycountrycode
        COUNTRY_GER = 0
        COUNTRY_ENG = 1
    End Enum

    ''' <summary>
    ''' Shared country setting, German unless changed at run time; nothing in this module reads it.
    ''' </summary>
    Public CountryCode As mycountrycode = mycountrycode.COUNTRY_GER


#End Region

    ''' <summary>
    ''' Logs the resource text under key Anzeige to the Windows event log with the given entry type,
    ''' with every "%s" in that text replaced by EinfügeText.
    ''' </summary>
    Public Sub setLog(ByVal Anzeige As String, ByVal EinfügeText As String, ByVal LogType As System.Diagnostics.EventLogEntryType)

        Try
            Dim myresource = New System.Resources.ResourceManager("GarreZo.MyResource", Reflection.Assembly.GetExecutingAssembly)

            Dim str As String
            str = myresource.GetString(Anzeige)

            If Not str.IndexOf("%s") = -1 Then
                str = str.Replace("%s", EinfügeText)
            End If

            ' Registering the source under its custom log has to happen before the first
            ' WriteEntry; if registration or writing fails, the error goes to WriteErrorLog.
            If Not System.Diagnostics.EventLog.SourceExists("Prog_GarreZo") Then
                System.Diagnostics.EventLog.CreateEventSource("Prog_GarreZo", "LantarioLog")
            End If

            Dim MyLog As New System.Diagnostics.EventLog
            MyLog.Source = "Prog_GarreZo"
            MyLog.WriteEntry(str, LogType)


        Catch ex As Exception
            WriteErrorLog(ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' Pads Text on the left with "0" up to Laenge characters, for example "42" with 5 gives
    ''' "00042".
    ''' </summary>
    Function FormatString(ByVal Text As String, ByVal Laenge As Integer) As String

        Dim index As Integer

        Try
            FormatString = Text
            ' If Text already has Laenge characters or more, the loop does not run and Text comes
            ' back unchanged, not shortened.
            For index = 0 To (Laenge - Text.Length - 1)
                FormatString = "0" & FormatString
            Next index

        Catch ex As Exception
            WriteErrorLog(ex, True)
            FormatString = vbNullString
        End Try

    End Function


    ''' <summary>
    ''' Checksum over the first bufLen characters of Buffer, starting from 0, so bufLen 0 returns 0;
    ''' a bufLen longer than Buffer throws inside, is logged, and returns 0.
    ''' </summary>
    Public Function calccrc(ByVal bufLen As Integer, ByVal Buffer As String) As Integer
        Dim i As Integer
        Dim crc As Integer
        Dim carryFlag As Boolean

        Try
            crc = 0

            For x As Integer = 0 To bufLen - 1
                crc = crc Xor Convert.ToInt32(Asc(Buffer.Substring(x, 1)))
                ' Eight right shifts per character; whenever the bit shifted out is 1, &HA001 is
                ' XORed in. For a single character with code 1, the eight steps produce &HA001,
                ' &HF001, &HD801, &HCC01, &HC601, &HC301, &HC181 and finally &HC0C1.
                For i = 8 To 1 Step -1
                    carryFlag = (crc And &H1) <> 0
                    crc = crc >> 1
                    If carryFlag Then
                        crc = crc Xor &HA001
                    End If
                Next
            Next

            Return (crc)

        Catch ex As Exception
            WriteErrorLog(ex, True)
            Return (0)
        End Try
    End Function


    ''' <summary>
    ''' Appends one line (time, source location, type and method, message, MYVERSION) to
    ''' LogError\Errorlog_yyMMdd.log under the application folder and can show a message box; it
    ''' always returns Nothing.
    ''' </summary>
    Function WriteErrorLog(ByVal myex As Exception, ByVal messagebox As Boolean) As String

        Dim Modulename As String
        Dim filename As String
        Dim heute As String
        Dim detailedmessage As String

        Dim ExecutingDirectory As String = AppDomain.CurrentDomain.BaseDirectory
        Dim Seite As String = String.Empty

        detailedmessage = myex.StackTrace
        Dim message As String = myex.Message
        Dim helpobj As Object
        Dim helpstr As String
        Dim site As System.Reflection.MethodBase = myex.TargetSite
        Dim methodenname As String = site.Name
        Dim typename As String = site.ReflectedType.FullName

        Modulename = typename & " - " & methodenname

        ' Keeps the stack-trace text from the line marker on, minus its first three characters,
        ' covering both English ("line") and German ("Zeile") traces.
        If Not detailedmessage.IndexOf("vb:line") = -1 Then
            Seite = detailedmessage.Substring(detailedmessage.IndexOf("vb:line")).Substring(3)
        ElseIf Not detailedmessage.IndexOf("vb:Zeile") = -1 Then
            Seite = detailedmessage.Substring(detailedmessage.IndexOf("vb:Zeile")).Substring(3)
        End If

        ' The text after "at " up to the first "(" becomes the method part of the location.
        Dim position As Integer = detailedmessage.IndexOf("at Modul")

        helpobj = detailedmessage.Remove(0, position + 3)
        position = helpobj.IndexOf("(")
        helpstr = helpobj.Remove(position, helpobj.Length - position)

        helpstr = Trim(helpstr) & " in " & Seite

        heute = Format(Today, "yyMMdd")
        Dim filepath As String = ExecutingDirectory & "\LogError\"

        If Not System.IO.Directory.Exists(filepath) Then
            System.IO.Directory.CreateDirectory(filepath)
        End If

        filename = filepath & "Errorlog_" & heute & ".log"
        Dim sw As IO.StreamWriter = IO.File.AppendText(filename)

        sw.WriteLine("{0}   {1}   {2}   {3}   {4}", System.DateTime.Now, helpstr, Modulename, message, MYVERSION)

        sw.Close()

        ' Cleans up the log folder: any file in it created more than 10 calendar days before today
        ' is deleted, including files not written by this method.
        Dim aryFile = System.IO.Directory.GetFiles(filepath)
        Dim creationtime As Date

        For index As Integer = 0 To aryFile.Length - 1
            creationtime = System.IO.File.GetCreationTime(aryFile(index))
            If DateAndTime.DateDiff(DateInterval.Day, creationtime, Today) > 10 Then
                System.IO.File.Delete(aryFile(index))
            End If
        Next

        ' The message box text is German regardless of CountryCode.
        If messagebox Then
            MsgBox("Es ist ein Fehler in '" & helpstr & "' mit der Fehlermeldung: '" & message & " im Modul " & Modulename & "' aufgetreten", vbCritical + vbOKOnly)
        End If

        Return (Nothing)

    End Function

#Region "Resourcetext"
    ''' <summary>
    ''' Returns the resource text under key Anzeige, or vbNullString after logging if the lookup
    ''' throws.
    ''' </summary>
    Public Function MyResourcetext(ByVal Anzeige As String) As String

        Try
            Dim myresource = New System.Resources.ResourceManager("GarreZo.MyResource", Reflection.Assembly.GetExecutingAssembly)

            Dim str As String
            str = myresource.GetString(Anzeige)

            Return str

        Catch ex As Exception
            WriteErrorLog(ex, True)
            Return vbNullString
        End Try

    End Function

    ''' <summary>
    ''' Same lookup, but every "%s" in the text is replaced by EinfügeText.
    ''' </summary>
    Public Function MyResourcetext(ByVal Anzeige As String, ByVal EinfügeText As String) As String
        Try
            Dim myresource = New System.Resources.ResourceManager("GarreZo.MyResource", Reflection.Assembly.GetExecutingAssembly)

            Dim str As String
            str = myresource.GetString(Anzeige)

            If Not str.IndexOf("%s") = -1 Then
                str = str.Replace("%s", EinfügeText)
            End If

            Return str

        Catch ex As Exception
            WriteErrorLog(ex, True)
            Return vbNullString
        End Try
    End Function
#End Region

#Region "Befehls- und Menükonstanten"
    ''' <summary>
    ''' Each GB_ value is a single bit, so several can be combined with Or and tested with And.
    ''' </summary>
    Public Const GB_CALLBACK As Integer = &H80
    Public Const GB_DEXCALL As Integer = &H40
    Public Const GB_PUTDEX As Integer = &H20
    Public Const GB_PUTBLOCK As Integer = &H10
    Public Const GB_ERASEALL As Integer = &H8
    Public Const GB_GETCARD As Integer = &H4
    Public Const GB_GETGK As Integer = &H2
    Public Const GB_GETDEX As Integer = &H1
    ''' <summary>
    ''' MENU_ values are successive powers of two, from 1 to 16384, usable together as one bit mask.
    ''' </summary>
    Public Const MENU_E As Integer = 1
    Public Const MENU_L As Integer = 2
    Public Const MENU_T As Integer = 4
    Public Const MENU_C As Integer = 8
    Public Const MENU_I As Integer = 16
    Public Const MENU_S As Integer = 32
    Public Const MENU_A As Integer = 64
    Public Const MENU_H As Integer = 128
    Public Const MENU_P As Integer = 256
    Public Const MENU_F As Integer = 512
    Public Const MENU_U As Integer = 1024
    Public Const MENU_G As Integer = 2048
    Public Const MENU_K As Integer = 4096
    Public Const MENU_J As Integer = 8192
    Public Const MENU_D As Integer = 16384
    Public Const JS_GELDKARTE As Integer = &H3F
    Public Const JS_FÜHRERSCHEIN As Integer = &H3E
    Public Const JS_GELDKARTEALT As Integer = &H1F
#End Region

End Module
