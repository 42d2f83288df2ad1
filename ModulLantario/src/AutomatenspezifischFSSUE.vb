' Shows and edits the machine-specific values of a read-out data set that belongs to the parent
' FSSUE or FK form. These values are general data, machine identity and phone numbers, country and
' currency, a weekly cooling window with temperature limits, and for three machine types a grid of
' 32 control flags. Each time the control becomes visible it fetches the data store from its
' parent and fills every control through AutomatenspezifischWerteLesen. Per-control Leave and
' change handlers then hand edited text back to the matching DataObj through DataCompare, and
' leaving the whole page runs DataSave. The displayed values can also be printed as one page or
' written to an Excel workbook, and every handler assumes a load has already filled the shared
' fields.
Imports System.Runtime.InteropServices
Imports System.Globalization
Imports System.Resources
Imports System.Threading
Imports FehlerMeldung

Partial Public Class AutomatenspezifischFSSUE
    ' Kopfdrucken
    Private printFont As Font
    ''' <summary>
    ''' These fonts and printFont above are disposed and recreated at the start of every page in
    ''' PrintDocument1_PrintPage, so they live from one printed page until the next.
    ''' </summary>
    Private ÜberschriftFont As Font
    Private ZwischenüberschriftFont As Font
    Private ZwischenüberschriftFont1 As Font
    Private HeaderFont As Font
    ''' <summary>
    ''' Page counter of the current print job: PrintDocument1_BeginPrint resets it to 0, and each
    ''' PrintPage event increments it before choosing what to draw, so the first page sees 1.
    ''' </summary>
    Private PrintPage As Integer

    ''' <summary>
    ''' Data store of the read-out file, taken from the parent form each time the control becomes
    ''' visible. Every DataObj field below is looked up from it by key, and DataSave and the flag
    ''' handler pass it on to the change helpers.
    ''' </summary>
    Private m_IData As BasisModul.CIData
    ''' <summary>
    ''' Parent form cast to its concrete type; which of obj and obj1 is assigned on a given display
    ''' depends on whether the parent is an FSSUE or an FK form.
    ''' </summary>
    Private obj As FSSUE
    Private obj1 As FK
    ''' <summary>
    ''' Each DataObj below is fetched from m_IData by a fixed key in AutomatenspezifischWerteLesen
    ''' and then passed by the Leave and change handlers together with the new control text; until
    ''' the first load they are Nothing.
    ''' </summary>
    Private Automatentyp As BasisModul.DataObj
    Private Version As BasisModul.DataObj
    Private Nachkommastellen As BasisModul.DataObj
    Private AutomatenNr As BasisModul.DataObj
    Private Variante As BasisModul.DataObj
    Private CodeA As BasisModul.DataObj
    Private CodeB As BasisModul.DataObj
    Private Ländercode As BasisModul.DataObj
    Private Währung As BasisModul.DataObj
    Private Telefonnummer As BasisModul.DataObj
    Private TelefonnummerRZ As BasisModul.DataObj
    Private TelefonnummerT1 As BasisModul.DataObj
    Private Displayzeilen As BasisModul.DataObj
    Private KühlungVonTag As BasisModul.DataObj
    Private KühlungVonStd As BasisModul.DataObj
    Private KühlungVonMin As BasisModul.DataObj
    Private KühlungBisTag As BasisModul.DataObj
    Private KühlungBisStd As BasisModul.DataObj
    Private KühlungBisMin As BasisModul.DataObj
    Private MinTemperatur As BasisModul.DataObj
    Private MaxTemperatur As BasisModul.DataObj
    ''' <summary>
    ''' Upper bound 31 gives 32 entries, one per flag row of dgvE60Opt with the same index, so grid
    ''' row i writes back to KontrollFlags(i), which was loaded from "Control Flag i". Entries are
    ''' filled only when the machine type shows the flag grid.
    ''' </summary>
    Private KontrollFlags As BasisModul.DataObj() = New BasisModul.DataObj(31) {}

    ''' <summary>
    ''' Numeric country code parsed from the Laendercode value; LändercodeToString turns it into the
    ''' text shown in cboLändercode, and StringToLändercode turns the text back on Leave.
    ''' </summary>
    Private LändercodeVMC As Integer
    Private Länderstring As String     ' Anzuzeigender Länderstring
    ''' <summary>
    ''' Raw weekday numbers as stored in the data, counted from 1, so "1" selects combo index 0.
    ''' They also build the resource key "AllgemeinTag" plus this number, which gives the weekday
    ''' text in print and Excel output.
    ''' </summary>
    Private strKühlungVonTag As String
    Private strKühlungBisTag As String

    ' --------------------------------
    ' Tooltip Objekt für die Anzeige
    ' von Informationen
    ' --------------------------------
    Private ToolTipInfo As ToolTip = New ToolTip

    ''' <summary>
    ''' CountryCode is fixed here from the UI culture of the creating thread, before
    ''' InitializeComponent. The visibility and load code later compare it with "Deutsch" and
    ''' "Englisch" to pick tooltip, country and weekday lists.
    ''' </summary>
    Sub New()
        'Thread mit CultureInfo
        Dim ThreadCulture As CultureInfo = Thread.CurrentThread.CurrentUICulture
        ' German and English cultures, neutral or specific such as "de-DE", are mapped by their
        ' language. Any other culture name is kept as it is, and the German and English branches
        ' for tooltips, countries and weekdays all stay skipped.
        CountryCode = ThreadCulture.Name
        If ThreadCulture.TwoLetterISOLanguageName = "de" Then
            CountryCode = "Deutsch"
        ElseIf ThreadCulture.TwoLetterISOLanguageName = "en" Then
            CountryCode = "Englisch"
        End If
        InitializeComponent()
    End Sub

    ' --------------------------------------------------------------------
    ' Methode: AutomatenspezifischFSSUE_VisibleChanged
    ' Datum: 22.08.2006
    ' --------------------------------------------------------------------
    Private Sub AutomatenspezifischFSSUE_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        ' Runs when the page is shown and when it is hidden; only the show branch does work, so
        ' hiding leaves data and controls as they are. Any exception is reported as a warning with
        ' the "KeinAutomat" key and skips the remaining steps, including the tooltips.
        Try
            ' Processes queued window messages, such as paint, before the load starts.
            Application.DoEvents()

            If Me.Visible = True Then
                ' After logging the start, the data store is picked by parent form type. An FSSUE
                ' or FK parent supplies it through getDataObj and the controls are filled at once.
                ' With any other parent, m_IData keeps what it held before and no values are read,
                ' though the tooltips below are still set.
                InputLog("Start AutomatenspezifischFSSUE")

                ' Setzt für jede neu ausgelesene Datei den Datenspeicher
                ' neu, somit gehören auch lokal geänderte Daten dieser
                ' Seite in die Datei geschrieben

                If TypeOf Me.ParentForm Is FSSUE Then
                    obj = CType(Me.ParentForm, FSSUE)
                    If obj IsNot Nothing Then
                        ' Taken afresh on every show, so a newly read file replaces the store
                        ' before AutomatenspezifischWerteLesen reads from it; the read has to
                        ' follow this assignment because every lookup goes through m_IData.
                        m_IData = obj.getDataObj()
                        Application.DoEvents()
                        AutomatenspezifischWerteLesen()
                    End If

                ElseIf TypeOf Me.ParentForm Is FK Then
                    obj1 = CType(Me.ParentForm, FK)
                    If obj1 IsNot Nothing Then
                        m_IData = obj1.getDataObj()
                        Application.DoEvents()
                        AutomatenspezifischWerteLesen()
                    End If

                End If

                ' Mousesymbol Sanduhr einschalten
                Me.Cursor = Cursors.WaitCursor

                ' Tooltip texts exist only for the two mapped languages; for any other culture
                ' name the controls get no tooltips. The wait cursor is switched on and off only
                ' around this block, after the values were already read.
                If CountryCode = "Deutsch" Then
                    ToolTipInfo.SetToolTip(txtAutomatentyp, "Typ des ausgelesenen Automaten")
                    ToolTipInfo.SetToolTip(txtVersion, "Version des ausgelesenen Automaten")
                    ToolTipInfo.SetToolTip(txtNachkommastellen, "Nachkommastellen des ausgelesenen Automaten")
                    ToolTipInfo.SetToolTip(txtAutomatenNr, "Automatennummer des ausgelesenen Automaten")
                    ToolTipInfo.SetToolTip(txtVariante, "Variante des ausgelesenen Automaten")
                    ToolTipInfo.SetToolTip(txtCodeA, "CodeA des ausgelesenen Automaten")
                    ToolTipInfo.SetToolTip(txtCodeB, "CodeB des ausgelesenen Automaten")
                    ToolTipInfo.SetToolTip(txtTelefonnummer, "Servicetelefonnummer für den Störungsfall")
                    ToolTipInfo.SetToolTip(txtTelefonnummerRZ, "Telefonnummer bei der sich der ausgelesene Automat im Fehlerfall meldet")
                    ToolTipInfo.SetToolTip(cboLändercode, "Ländercode auf den der ausgelesene Automat eingestellt ist")
                    ToolTipInfo.SetToolTip(cboWährung, "Währung auf die der ausgelesene Automat eingestellt ist")
                ElseIf CountryCode = "Englisch" Then
                    ToolTipInfo.SetToolTip(txtAutomatentyp, "Type of machine being read out")
                    ToolTipInfo.SetToolTip(txtVersion, "Version of machine being read out")
                    ToolTipInfo.SetToolTip(txtNachkommastellen, "Digits after comma of machine being read out")
                    ToolTipInfo.SetToolTip(txtAutomatenNr, "Machine number of machine being read out")
                    ToolTipInfo.SetToolTip(txtVariante, "Variant of machine beeing read out")
                    ToolTipInfo.SetToolTip(txtCodeA, "CodeA of machine beeing read out")
                    ToolTipInfo.SetToolTip(txtCodeB, "CodeB of machine beeing read out")
                    ToolTipInfo.SetToolTip(txtTelefonnummer, "Service phone number for emergencies")
                    ToolTipInfo.SetToolTip(txtTelefonnummerRZ, "Phone number machine contacts in case of emergency")
                    ToolTipInfo.SetToolTip(cboLändercode, "Country code of machine being read out")
                    ToolTipInfo.SetToolTip(cboWährung, "Currency of machine being read out")
                End If

                ' Mousesymbol Sanduhr ausschalten
                Me.Cursor = Cursors.Default

            End If
        ' Auf eventuell aufgetretene Fehler reagieren - gerätespezifische Fehlerseite
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Warnung, "KeinAutomat", ex.Message, ex.StackTrace)
        End Try
    End Sub
    ' --------------------------------------------------------------------
    ' Methode: cboLändercode_Leave
    ' Datum: 23.08.2006
    ' --------------------------------------------------------------------
    Private Sub cboLändercode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboLändercode.Leave
        ' The displayed country name is turned back into its numeric code by StringToLändercode,
        ' the reverse of LändercodeToString used on load, and passed on as text. The handler
        ' depends on Ländercode having been fetched by an earlier load; errors are reported
        ' through Fehler.Meldung and the focus change goes ahead.
        Try
            DataCompare(Ländercode, CStr(StringToLändercode(cboLändercode.Text)))

        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Fehler, "", ex.Message, ex.StackTrace)
        End Try
    End Sub
    ' --------------------------------------------------------------------
    ' Methode: cboWährung_Leave
    ' Datum: 23.08.2006
    ' --------------------------------------------------------------------
    Private Sub cboWährung_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboWährung.Leave
        Try
            ' The currency is passed as the visible combo text itself, with no conversion,
            ' matching the load, which writes Währung.m_strValue straight into cboWährung.Text.
            DataCompare(Währung, cboWährung.Text)
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Fehler, "", ex.Message, ex.StackTrace)
        End Try
    End Sub
    ' --------------------------------------------------------------------
    ' Methode: cboKuehlungVonTag_SelectedValueChanged
    ' Datum: 23.08.2006
    ' --------------------------------------------------------------------
    Private Sub cboKuehlungVonTag_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboKuehlungVonTag.SelectedValueChanged
        Try
            ' Converts the 0-based selection back to the 1-based weekday number: index 2 gives
            ' "3", and with no selection index -1 gives "0". strKühlungVonTag is passed along with
            ' the new value. Setting SelectedIndex in AutomatenspezifischWerteLesen can raise this
            ' event too, not only a choice by the user.
            DataCompare(KühlungVonTag, strKühlungVonTag, CStr(cboKuehlungVonTag.SelectedIndex + 1))
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Fehler, "", ex.Message, ex.StackTrace)
        End Try

    End Sub


    ' --------------------------------------------------------------------
    ' Methode: cboKuehlungBisTag_SelectedValueChanged
    ' Datum: 23.08.2006
    ' --------------------------------------------------------------------
    Private Sub cboKuehlungBisTag_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboKuehlungBisTag.SelectedValueChanged
        Try
            ' Same conversion as for the start day: index 6 gives "7", and strKühlungBisTag is
            ' passed as the stored day.
            DataCompare(KühlungBisTag, strKühlungBisTag, CStr(cboKuehlungBisTag.SelectedIndex + 1))
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Fehler, "", ex.Message, ex.StackTrace)
        End Try

    End Sub

    ' --------------------------------------------------------------------
    ' Methode: txtTelefonnummer_Leave
    ' Datum: 23.08.2006
    ' --------------------------------------------------------------------
    Private Sub txtTelefonnummer_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTelefonnummer.Leave
        Try
            ' Wenn die Textbox leer ist, so wird die Nullzeichenkette zugeordnet
            If txtTelefonnummer.Text.Length = 0 Then
                ' A single space rather than an empty string is passed on, matching the load,
                ' which also puts " " into TelefonnummerT1 when it has no value. The box then
                ' shows that space as well.
                txtTelefonnummer.Text = " "
            End If

            DataCompare(Telefonnummer, txtTelefonnummer.Text)
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Fehler, "", ex.Message, ex.StackTrace)
        End Try

    End Sub
    ' --------------------------------------------------------------------
    ' Methode: txtTelefonnummerRZ_Leave
    ' Datum: 23.08.2006
    ' --------------------------------------------------------------------
    Private Sub txtTelefonnummerRZ_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTelefonnummerRZ.Leave
        Try
            ' Wenn die Textbox leer ist, so wird die Nullzeichenkette zugeordnet
            If txtTelefonnummerRZ.Text.Length = 0 Then
                ' Same rule as for the service number: an emptied box becomes " " before its text
                ' is passed on.
                txtTelefonnummerRZ.Text = " "
            End If

            DataCompare(TelefonnummerRZ, txtTelefonnummerRZ.Text)
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Fehler, "", ex.Message, ex.StackTrace)
        End Try

    End Sub
    ' --------------------------------------------------------------------
    ' Methode: txtAutomatenNr_Leave
    ' Datum: 23.08.2006
    ' --------------------------------------------------------------------
    Private Sub txtAutomatenNr_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAutomatenNr.Leave
        Try
            If txtAutomatenNr.Text.Length = 0 Then
                ' An emptied machine number falls back to the fixed text "SIE0", which is then
                ' both shown in the box and passed on as the new value.
                txtAutomatenNr.Text = "SIE0"
            End If

            DataCompare(AutomatenNr, txtAutomatenNr.Text)
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Fehler, "", ex.Message, ex.StackTrace)
        End Try
    End Sub
    ' --------------------------------------------------------------------
    ' Methode: txtVariante_Leave
    ' Datum: 23.08.2006
    ' --------------------------------------------------------------------
    Private Sub txtVariante_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtVariante.Leave
        Try
            ' Variante, CodeA and CodeB pass the box text as it is, untrimmed and with empty text
            ' allowed, unlike the phone numbers and the machine number above.
            DataCompare(Variante, txtVariante.Text)
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Fehler, "", ex.Message, ex.StackTrace)
        End Try

    End Sub
    ' --------------------------------------------------------------------
    ' Methode: txtCodeA_Leave
    ' Datum: 23.08.2006
    ' --------------------------------------------------------------------
    Private Sub txtCodeA_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodeA.Leave
        Try
            DataCompare(CodeA, txtCodeA.Text)
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Fehler, "", ex.Message, ex.StackTrace)
        End Try

    End Sub
    ' --------------------------------------------------------------------
    ' Methode: txtCodeB_Leave
    ' Datum: 23.08.2006
    ' --------------------------------------------------------------------
    Private Sub txtCodeB_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodeB.Leave
        Try
            DataCompare(CodeB, txtCodeB.Text)
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Fehler, "", ex.Message, ex.StackTrace)
        End Try

    End Sub
    ' --------------------------------------------------------------------
    ' Methode: dupKühlungVonStd_Leave
    ' Datum: 23.08.2006
    ' --------------------------------------------------------------------
    Private Sub dupKühlungVonStd_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles dupKühlungVonStd.Leave
        Try
            ' The hour and minute controls pass their Text, so the value handed on is the text the
            ' control shows when focus leaves it. Print and export instead format their Value with
            ' two digits, e.g. 7 as "07".
            DataCompare(KühlungVonStd, dupKühlungVonStd.Text)
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Fehler, "", ex.Message, ex.StackTrace)
        End Try

    End Sub
    ' --------------------------------------------------------------------
    ' Methode: dupKühlungVonMin_Leave
    ' Datum: 23.08.2006
    ' --------------------------------------------------------------------
    Private Sub dupKühlungVonMin_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles dupKühlungVonMin.Leave
        Try
            DataCompare(KühlungVonMin, dupKühlungVonMin.Text)
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Fehler, "", ex.Message, ex.StackTrace)
        End Try

    End Sub
    ' --------------------------------------------------------------------
    ' Methode: dupKühlungBisStd_Leave
    ' Datum: 23.08.2006
    ' --------------------------------------------------------------------
    Private Sub dupKühlungBisStd_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles dupKühlungBisStd.Leave
        Try
            DataCompare(KühlungBisStd, dupKühlungBisStd.Text)
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Fehler, "", ex.Message, ex.StackTrace)
        End Try

    End Sub
    ' --------------------------------------------------------------------
    ' Methode: dupKühlungBisMin_Leave
    ' Datum: 23.08.2006
    ' --------------------------------------------------------------------
    Private Sub dupKühlungBisMin_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles dupKühlungBisMin.Leave
        Try
            DataCompare(KühlungBisMin, dupKühlungBisMin.Text)
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Fehler, "", ex.Message, ex.StackTrace)
        End Try

    End Sub
    ' --------------------------------------------------------------------
    ' Methode: dupMaxTemperatur_Leave
    ' Datum: 23.08.2006
    ' --------------------------------------------------------------------
    Private Sub dupMaxTemperatur_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles dupMaxTemperatur.Leave
        Try
            ' Temperatures are passed as Text as well. On load they are set through Value from a
            ' CDec conversion of the stored text, which uses the current culture's number format.
            DataCompare(MaxTemperatur, dupMaxTemperatur.Text)
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Fehler, "", ex.Message, ex.StackTrace)
        End Try

    End Sub
    ' --------------------------------------------------------------------
    ' Methode: dupMinTemperatur_Leave
    ' Datum: 23.08.2006
    ' --------------------------------------------------------------------
    Private Sub dupMinTemperatur_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles dupMinTemperatur.Leave
        Try
            DataCompare(MinTemperatur, dupMinTemperatur.Text)
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Fehler, "", ex.Message, ex.StackTrace)
        End Try

    End Sub
    ' --------------------------------------------------------------------
    ' Methode: AutomatenspezifischFSSUE_Leave
    ' Datum: 14.07.2006
    ' --------------------------------------------------------------------
    Private Sub AutomatenspezifischFSSUE_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Leave
        ' Leaving the whole page logs its end and runs DataSave, so the change question of
        ' DataSave comes when focus moves off the page, not when the page is hidden.
        Try
            InputLog("Ende AutomatenspezifischFSSUE")
            Application.DoEvents()
            DataSave()
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Fehler, "", ex.Message, ex.StackTrace)
        End Try
    End Sub
    ' --------------------------------------------------------------------
    ' Methode: PrintDocument1_BeginPrint
    ' Datum: 21.08.2006
    ' --------------------------------------------------------------------
    Private Sub PrintDocument1_BeginPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles PrintDocument1.BeginPrint
        Try

            Application.DoEvents()
            ' Restarting the counter for every job makes the first PrintPage event see page 1.
            ' Without it a second print would start at 2, find no matching Case and produce an
            ' empty page.
            PrintPage = 0

        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Fehler, "DruckFehler", ex.Message, ex.StackTrace)
        End Try
    End Sub
    ' --------------------------------------------------------------------
    ' Methode: PrintDocument1_PrintPage
    ' Datum: 21.08.2006
    ' --------------------------------------------------------------------
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        Try
            Dim Kopfdaten As Single = 0
            Dim lineposition As Single = 0
            Dim initialoffsetposition As Integer = 0
            ' Layout in page units from the margin bounds: labels at the left margin, values 210
            ' to the right, times a further 100. With a left margin of 100, labels start at 100,
            ' values at 310 and times at 410. The title starts 75 above the top margin and is
            ' indented 50.
            Dim leftmargin As Single = e.MarginBounds.Left
            Dim topmargin As Single = e.MarginBounds.Top - 75
            Dim printposition As Single = leftmargin + 210
            Dim headerposition As Single = e.MarginBounds.Left + 50

            Application.DoEvents()

            ' Einstellen des Headers

            lineposition = topmargin

            ' Fonts of the previous page are disposed before new ones are made, so each page
            ' releases the five fonts it replaces instead of piling them up.
            If printFont IsNot Nothing Then printFont.Dispose()
            If ÜberschriftFont IsNot Nothing Then ÜberschriftFont.Dispose()
            If ZwischenüberschriftFont IsNot Nothing Then ZwischenüberschriftFont.Dispose()
            If ZwischenüberschriftFont1 IsNot Nothing Then ZwischenüberschriftFont1.Dispose()
            If HeaderFont IsNot Nothing Then HeaderFont.Dispose()
            printFont = New Font("Arial", 10)
            ÜberschriftFont = New Font("Arial", 12, FontStyle.Bold Or FontStyle.Underline)
            ZwischenüberschriftFont = New Font("Arial", 10, FontStyle.Bold Or FontStyle.Underline)
            ZwischenüberschriftFont1 = New Font("Arial", 10, FontStyle.Bold)
            HeaderFont = New Font("Arial", 10, FontStyle.Bold)
            ' Incremented before the Select, so the first page of a job is 1; only Case 1 draws,
            ' so all content is laid out on a single page.
            PrintPage += 1

            ' Der Resourcetext wird in Abhängigkeit der Seitenzahl ausgegeben
            Select Case PrintPage
                Case 1
                    e.Graphics.DrawString(MyResourcetext("AutomatenspezifischHeader") + ":", _
                    ÜberschriftFont, Brushes.Black, headerposition, lineposition, New StringFormat())
                    ' Vertical spacing: 30 after the title, 15 between lines of a group and 20
                    ' before the next group heading.
                    lineposition += 30

                    e.Graphics.DrawString(fraAllgemein.Text.Trim, ZwischenüberschriftFont, Brushes.Black, leftmargin, lineposition, New StringFormat())
                    lineposition += 15

                    ' Each row pairs a trimmed label caption at the left margin with the control's
                    ' current text at printposition, so the printout shows what the page shows,
                    ' edits included.
                    e.Graphics.DrawString(Label14.Text.Trim, printFont, Brushes.Black, leftmargin, lineposition, New StringFormat())
                    e.Graphics.DrawString(txtAutomatentyp.Text, printFont, Brushes.Black, printposition, lineposition, New StringFormat())
                    lineposition += 15

                    e.Graphics.DrawString(Label5.Text.Trim, printFont, Brushes.Black, leftmargin, lineposition, New StringFormat())
                    e.Graphics.DrawString(txtVersion.Text, printFont, Brushes.Black, printposition, lineposition, New StringFormat())
                    lineposition += 15

                    e.Graphics.DrawString(Label8.Text.Trim, printFont, Brushes.Black, leftmargin, lineposition, New StringFormat())
                    e.Graphics.DrawString(txtNachkommastellen.Text, printFont, Brushes.Black, printposition, lineposition, New StringFormat())
                    lineposition += 20

                    e.Graphics.DrawString(fraAutomat.Text.Trim, ZwischenüberschriftFont, Brushes.Black, leftmargin, lineposition, New StringFormat())
                    lineposition += 15

                    e.Graphics.DrawString(Label4.Text.Trim, printFont, Brushes.Black, leftmargin, lineposition, New StringFormat())
                    e.Graphics.DrawString(txtAutomatenNr.Text, printFont, Brushes.Black, printposition, lineposition, New StringFormat())
                    lineposition += 15

                    e.Graphics.DrawString(Label7.Text.Trim, printFont, Brushes.Black, leftmargin, lineposition, New StringFormat())
                    e.Graphics.DrawString(txtVariante.Text, printFont, Brushes.Black, printposition, lineposition, New StringFormat())
                    lineposition += 15

                    e.Graphics.DrawString(Label6.Text.Trim, printFont, Brushes.Black, leftmargin, lineposition, New StringFormat())
                    e.Graphics.DrawString(txtCodeA.Text, printFont, Brushes.Black, printposition, lineposition, New StringFormat())
                    lineposition += 15

                    e.Graphics.DrawString(Label15.Text.Trim, printFont, Brushes.Black, leftmargin, lineposition, New StringFormat())
                    e.Graphics.DrawString(txtCodeB.Text, printFont, Brushes.Black, printposition, lineposition, New StringFormat())
                    lineposition += 15

                    e.Graphics.DrawString(Label9.Text.Trim, printFont, Brushes.Black, leftmargin, lineposition, New StringFormat())
                    e.Graphics.DrawString(txtTelefonnummer.Text, printFont, Brushes.Black, printposition, lineposition, New StringFormat())
                    lineposition += 15

                    e.Graphics.DrawString(Label1.Text.Trim, printFont, Brushes.Black, leftmargin, lineposition, New StringFormat())
                    e.Graphics.DrawString(txtTelefonnummerRZ.Text, printFont, Brushes.Black, printposition, lineposition, New StringFormat())
                    lineposition += 15

                    e.Graphics.DrawString(Label11.Text.Trim, printFont, Brushes.Black, leftmargin, lineposition, New StringFormat())
                    e.Graphics.DrawString(cboLändercode.Text, printFont, Brushes.Black, printposition, lineposition, New StringFormat())
                    lineposition += 15

                    e.Graphics.DrawString(Label10.Text.Trim, printFont, Brushes.Black, leftmargin, lineposition, New StringFormat())
                    e.Graphics.DrawString(cboWährung.Text, printFont, Brushes.Black, printposition, lineposition, New StringFormat())
                    lineposition += 20

                    e.Graphics.DrawString(fraKühlung.Text.Trim, ZwischenüberschriftFont, Brushes.Black, leftmargin, lineposition, New StringFormat())
                    lineposition += 15

                    e.Graphics.DrawString(fraKühlungVon.Text.Trim, printFont, Brushes.Black, leftmargin, lineposition, New StringFormat())
                    ' The weekday text comes from the resource "AllgemeinTag" plus the number held
                    ' in strKühlungVonTag, e.g. "AllgemeinTag3", not from the combo. The time is
                    ' drawn 100 further right with both parts padded to two digits, so 7 and 5
                    ' print as "07:05 Uhr".
                    e.Graphics.DrawString(MyResourcetext("AllgemeinTag" + strKühlungVonTag), printFont, Brushes.Black, printposition, lineposition, New StringFormat())
                    e.Graphics.DrawString(String.Format("{0:00}", dupKühlungVonStd.Value) + ":" + String.Format("{0:00}", dupKühlungVonMin.Value) + " Uhr", printFont, Brushes.Black, printposition + 100, lineposition, New StringFormat())
                    lineposition += 15

                    e.Graphics.DrawString(fraKühlungBis.Text.Trim, printFont, Brushes.Black, leftmargin, lineposition, New StringFormat())
                    e.Graphics.DrawString(MyResourcetext("AllgemeinTag" + strKühlungBisTag), printFont, Brushes.Black, printposition, lineposition, New StringFormat())
                    e.Graphics.DrawString(String.Format("{0:00}", dupKühlungBisStd.Value) + ":" + String.Format("{0:00}", dupKühlungBisMin.Value) + " Uhr", printFont, Brushes.Black, printposition + 100, lineposition, New StringFormat())
                    lineposition += 15

                    e.Graphics.DrawString(Label2.Text.Trim, printFont, Brushes.Black, leftmargin, lineposition, New StringFormat())
                    e.Graphics.DrawString(dupMinTemperatur.Text + " " + Label3.Text, printFont, Brushes.Black, printposition, lineposition, New StringFormat())
                    lineposition += 15

                    e.Graphics.DrawString(Label13.Text.Trim, printFont, Brushes.Black, leftmargin, lineposition, New StringFormat())
                    e.Graphics.DrawString(dupMaxTemperatur.Text + " " + Label12.Text, printFont, Brushes.Black, printposition, lineposition, New StringFormat())
                    lineposition += 20

                    ' Optionsfelder des E60
                    e.Graphics.DrawString(fraE60_Optionen.Text.Trim, ZwischenüberschriftFont, Brushes.Black, leftmargin, lineposition, New StringFormat())

                    ' Expects the grid to hold all 32 flag rows, 0 to 31, with 15 units per line.
                    ' Types without the flag grid print only the heading.
                    If Not hideE60 Then
                    ' Each flag row moves down 15 before drawing, so the 32 rows take 480 units
                    ' below the options heading.
                    For i As Integer = 0 To 31
                        lineposition += 15
                        e.Graphics.DrawString(CStr(dgvE60Opt(0, i).Value.Trim()), printFont, Brushes.Black, leftmargin, lineposition, New StringFormat())
                        ' The value column shows the selected caption followed by the 0 or 1 that
                        ' getE60FlagValue derives from it, e.g. "on (1)" when the set resource is
                        ' missing.
                        e.Graphics.DrawString(CStr(dgvE60Opt(1, i).Value.Trim & " (" & CStr(getE60FlagValue(i)) & ")"), printFont, Brushes.Black, printposition, lineposition, New StringFormat())
                    Next
                    End If

                    ' Set after the content of the single page, so the job ends after page 1.
                    e.HasMorePages = False

            End Select

        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Fehler, "DruckFehler", ex.Message, ex.StackTrace)
        End Try

    End Sub
    ' --------------------------------------------------------------------
    ' Methode: ExportOnExcel
    ' Datum: 05.09.2006
    ' --------------------------------------------------------------------
    Public Sub ExportOnExcel()

        ' Declared outside the Try so that the Catch can close the status form if it was already
        ' created.
        Dim myStatus As Status = Nothing
        Try
            ' Darstellung der Austzugswerte im Progressbar
            myStatus = New Status

            ' The workbook and styles are built before the file dialog; when the dialog is not
            ' confirmed with OK nothing is written and the method ends.
            Dim book As New C1.C1Excel.C1XLBook()

            ' Style1 is used for the title, Style2 for group headings, Style3 and Style4 for bold
            ' captions and Style5 for values.
            Dim Style1 As New C1.C1Excel.XLStyle(book)
            Style1.Font = New Font("Arial", 12, FontStyle.Bold Or FontStyle.Underline)
            Style1.ForeColor = Color.Brown

            Dim Style2 As New C1.C1Excel.XLStyle(book)
            Style2.Font = New Font("Arial", 11, FontStyle.Bold Or FontStyle.Underline)
            Style2.ForeColor = Color.Blue

            Dim Style3 As New C1.C1Excel.XLStyle(book)
            Style3.Font = New Font("Arial", 10, FontStyle.Bold Or FontStyle.Underline)
            Style3.ForeColor = Color.Black

            Dim Style4 As New C1.C1Excel.XLStyle(book)
            Style4.Font = New Font("Arial", 10, FontStyle.Bold)
            Style4.ForeColor = Color.Black

            Dim Style5 As New C1.C1Excel.XLStyle(book)
            Style5.Font = New Font("Arial", 10, FontStyle.Regular)
            Style5.ForeColor = Color.Black

            Dim Style6 As New C1.C1Excel.XLStyle(book)
            Style6.Font = New Font("Arial", 10, FontStyle.Regular)
            Style6.ForeColor = Color.Black
            Style6.SetBorderStyle(C1.C1Excel.XLLineStyleEnum.Thin)

            book.Clear()

            ' The dialog starts in ExcelpfadKonfiguration. With OverwritePrompt the user confirms
            ' before an existing file is chosen, and that confirmation is what the later
            ' File.Delete relies on.
            SaveFileDialog1.Filter = "Exceldatei (*.xls)|*.xls|All files (*.*)|*.*"
            SaveFileDialog1.FilterIndex = 1
            SaveFileDialog1.OverwritePrompt = True
            SaveFileDialog1.RestoreDirectory = False
            SaveFileDialog1.InitialDirectory = ExcelpfadKonfiguration

            If SaveFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then

                myStatus.Show()

                Dim f As New System.IO.FileInfo(SaveFileDialog1.FileName)
                Dim str As String = SaveFileDialog1.FileName

                ' The chosen folder becomes the new start folder and is stored with SaveSetting
                ' under AppExcel, SectionExcel and KeyExcelKonfiguration, so later exports open
                ' there.
                ExcelpfadKonfiguration = f.DirectoryName
                SaveSetting("AppExcel", "SectionExcel", "KeyExcelKonfiguration", ExcelpfadKonfiguration)

                Dim sheet As C1.C1Excel.XLSheet = book.Sheets(0)
                sheet.Name = "Tabelle1"
                Application.DoEvents()

                Dim z As Integer = 0
                Dim col As C1.C1Excel.XLColumn = sheet.Columns(0 + 4)
                ' Only the first four columns enumerated get widths: the caption column the widest
                ' at 4347, then 2600 for values and 2150 for the next two; any further column
                ' keeps its default width.
                For Each column As C1.C1Excel.XLColumn In sheet.Columns
                    Select Case z
                        Case 0
                            column.Width = 4347
                        Case 1
                            column.Width = 2600
                        Case 2
                            column.Width = 2150
                        Case 3
                            column.Width = 2150
                    End Select
                    z += 1
                Next

                ' The status bar advances by 10 at each step as the blocks of the sheet are
                ' written.
                myStatus.prgStatus.Value = myStatus.prgStatus.Value + 10

                'Titel
                sheet(0, 0).SetValue(MyResourcetext("AutomatenspezifischHeader"), Style1)

                'Allgemein
                sheet(2, 0).SetValue(fraAllgemein.Text.Trim, Style2)
                ' Rows mirror the printed layout, with column 0 holding the caption and column 1
                ' the trimmed value. One empty row lies between groups: title in row 0, group
                ' headings in rows 2, 7, 17 and 23.
                sheet(3, 0).SetValue(Label14.Text.Trim, Style4)
                sheet(3, 1).SetValue(txtAutomatentyp.Text.Trim, Style5)
                myStatus.prgStatus.Value = myStatus.prgStatus.Value + 10
                sheet(4, 0).SetValue(Label5.Text.Trim, Style4)
                sheet(4, 1).SetValue(txtVersion.Text.Trim, Style5)
                sheet(5, 0).SetValue(Label8.Text.Trim, Style4)
                sheet(5, 1).SetValue(txtNachkommastellen.Text.Trim, Style5)

                'Automat
                myStatus.prgStatus.Value = myStatus.prgStatus.Value + 10
                sheet(7, 0).SetValue(fraAutomat.Text.Trim, Style2)
                sheet(8, 0).SetValue(Label4.Text.Trim, Style4)
                sheet(8, 1).SetValue(txtAutomatenNr.Text.Trim, Style5)
                sheet(9, 0).SetValue(Label7.Text.Trim, Style4)
                sheet(9, 1).SetValue(txtVariante.Text.Trim, Style5)
                myStatus.prgStatus.Value = myStatus.prgStatus.Value + 10
                sheet(10, 0).SetValue(Label6.Text.Trim, Style4)
                sheet(10, 1).SetValue(txtCodeA.Text.Trim, Style5)
                sheet(11, 0).SetValue(Label15.Text.Trim, Style4)
                sheet(11, 1).SetValue(txtCodeB.Text.Trim, Style5)
                sheet(12, 0).SetValue(Label9.Text.Trim, Style4)
                sheet(12, 1).SetValue(txtTelefonnummer.Text.Trim, Style5)
                myStatus.prgStatus.Value = myStatus.prgStatus.Value + 10
                sheet(13, 0).SetValue(Label1.Text.Trim, Style4)
                sheet(13, 1).SetValue(txtTelefonnummerRZ.Text.Trim, Style5)
                sheet(14, 0).SetValue(Label11.Text.Trim, Style4)
                sheet(14, 1).SetValue(cboLändercode.Text.Trim, Style5)
                sheet(15, 0).SetValue(Label10.Text.Trim, Style4)
                sheet(15, 1).SetValue(cboWährung.Text.Trim, Style5)

                'Kühlung
                myStatus.prgStatus.Value = myStatus.prgStatus.Value + 10
                sheet(17, 0).SetValue(fraKühlung.Text.Trim, Style2)
                sheet(18, 0).SetValue(fraKühlungVon.Text.Trim, Style3)
                ' The second SetValue on cell (18, 0) replaces the first, so the cell ends with
                ' Style4 like the other captions.
                sheet(18, 0).SetValue(fraKühlungVon.Text.Trim, Style4)
                ' Weekday and time share one cell here, e.g. the resolved day name followed by
                ' "07:05 Uhr", where the printout uses two drawn positions.
                sheet(18, 1).SetValue(MyResourcetext("AllgemeinTag" + strKühlungVonTag) + " " + String.Format("{0:00}", dupKühlungVonStd.Value) + ":" + String.Format("{0:00}", dupKühlungVonMin.Value) + " Uhr", Style5)
                myStatus.prgStatus.Value = myStatus.prgStatus.Value + 10
                sheet(19, 0).SetValue(fraKühlungBis.Text.Trim, Style4)
                sheet(19, 1).SetValue(MyResourcetext("AllgemeinTag" + strKühlungBisTag) + " " + String.Format("{0:00}", dupKühlungBisStd.Value) + ":" + String.Format("{0:00}", dupKühlungBisMin.Value) + " Uhr", Style5)
                sheet(20, 0).SetValue(Label2.Text.Trim, Style4)
                sheet(20, 1).SetValue(dupMinTemperatur.Text.Trim + " " + Label3.Text, Style5)
                sheet(21, 0).SetValue(Label13.Text.Trim, Style4)
                sheet(21, 1).SetValue(dupMaxTemperatur.Text.Trim + " " + Label12.Text, Style5)

                ' Optionsfelder des E60
                myStatus.prgStatus.Value = myStatus.prgStatus.Value + 10
                sheet(23, 0).SetValue(fraE60_Optionen.Text.Trim, Style2)
                ' Without the flag grid only the heading is written. Otherwise flag i goes to row
                ' 24 + i, so rows 24 to 55, with the plain cell text and without the 0 or 1 suffix
                ' of the printout.
                If Not hideE60 Then
                For i As Integer = 0 To 31
                    sheet(i + 24, 0).SetValue(dgvE60Opt(0, i).Value.Trim, Style4)
                    sheet(i + 24, 1).SetValue(dgvE60Opt(1, i).Value.Trim, Style5)
                Next
                End If

                ' Progressbar erhöhen
                myStatus.prgStatus.Value = myStatus.prgStatus.Value + 10
                Application.DoEvents()

                ' An existing file at the chosen path is deleted before saving, after the dialog
                ' already had the user confirm the overwrite.
                If System.IO.File.Exists(str) Then
                    System.IO.File.Delete(str)
                End If
                ' Die Datei wird endgültig gespeichert
                book.Save(str)

                ' Das Darstellungsform zur Anzeige der Statusleiste wieder ausblenden
                myStatus.Close()

                ' Progressbar erhöhen
                myStatus.prgStatus.Value = myStatus.prgStatus.Value + 10

                ' The success message appears only after book.Save returned. An exception anywhere
                ' above closes the status form and reports the "ExcelFehler" key instead.
                MyMsg(MyResourcetext("Excelnachricht"), MsgBoxStyle.Information)
            End If

            ' Auf eventuell aufgetretene Fehler reagieren
        Catch ex As Exception
            If myStatus IsNot Nothing Then myStatus.Close()
            Fehler.Meldung(Fehler.Art.Fehler, "ExcelFehler", ex.Message, ex.StackTrace)
        End Try
    End Sub
    ' --------------------------------------------------------------------
    ' Methode: AutomatenspezifischWerteLesen
    ' Beschreibung: Lesen der Daten seitens C++(.dll)-Modul
    ' Datum: 21.08.2006
    ' --------------------------------------------------------------------
    Public Sub AutomatenspezifischWerteLesen()
        ' One Try covers the whole load, so the first failing lookup or conversion stops every
        ' later field from being filled and is reported once through Fehler.Meldung. Examples are
        ' a non-numeric Laendercode or a weekday outside the list.
        Try
            Application.DoEvents()

            ' Ländercombobox
            With cboLändercode
                ' The country list depends on the culture mapping; for any other culture the combo
                ' keeps the items it already had.
                If CountryCode = "Deutsch" Then
                    .Items.Clear()
                    .Items.AddRange(DEcountryliste)
                ElseIf CountryCode = "Englisch" Then
                    .Items.Clear()
                    .Items.AddRange(ENcountryliste)
                End If
            End With

            'Währungscombobox
            With cboWährung
                ' Currency items are the same for every culture.
                .Items.Clear()
                .Items.AddRange(Währungen)
            End With

            ' Allgemein
            Automatentyp = m_IData("Automatentyp")
            Version = m_IData("Version")
            Nachkommastellen = m_IData("Nachkommastellen")

            txtAutomatentyp.Text = Trim(Automatentyp.m_strValue)
            txtVersion.Text = Trim(Version.m_strValue)
            txtNachkommastellen.Text = Trim(Nachkommastellen.m_strValue)

            ' Automat
            AutomatenNr = m_IData("AutomatenNr")
            Variante = m_IData("Variante")
            CodeA = m_IData("CODEA")
            CodeB = m_IData("CODEB")
            Ländercode = m_IData("Laendercode")
            Währung = m_IData("Waehrung")
            Telefonnummer = m_IData("Telefonnummer")
            TelefonnummerT1 = m_IData("TelefonnummerT1")
            ' In Visual Basic a String compared with Nothing is equal when it is empty too, so a
            ' missing or empty TelefonnummerT1 becomes " ". TelefonnummerRZ then falls back to it:
            ' with RZ empty and T1 "0123" the RZ box shows "0123", and with both empty it shows
            ' the trimmed space, i.e. nothing.
            If TelefonnummerT1.m_strValue = Nothing Then
                TelefonnummerT1.m_strValue = " "
            End If
            TelefonnummerRZ = m_IData("TelefonnummerRZ")
            If TelefonnummerRZ.m_strValue = Nothing Then
                TelefonnummerRZ.m_strValue = TelefonnummerT1.m_strValue
            End If

            txtAutomatenNr.Text = Trim(AutomatenNr.m_strValue)
            txtVariante.Text = Trim(Variante.m_strValue)
            txtCodeA.Text = Trim(CodeA.m_strValue)
            txtCodeB.Text = Trim(CodeB.m_strValue)
            txtTelefonnummer.Text = Trim(Telefonnummer.m_strValue)
            txtTelefonnummerRZ.Text = Trim(TelefonnummerRZ.m_strValue)
            ' Convert.ToInt32 turns Nothing into 0 and throws on non-numeric text, which ends the
            ' load here. When LändercodeToString returns an empty string the combo text is not
            ' set.
            LändercodeVMC = Convert.ToInt32(Ländercode.m_strValue)
            Länderstring = LändercodeToString(LändercodeVMC)
            If Länderstring <> String.Empty Then
                cboLändercode.Text = Länderstring.Trim
            End If
            cboWährung.Text = Trim(Währung.m_strValue)

            KühlungVonTag = m_IData("KuehlungvonTag")
            KühlungVonStd = m_IData("KuehlungvonStd")
            KühlungVonMin = m_IData("KuehlungvonMin")
            KühlungBisTag = m_IData("KuehlungbisTag")
            KühlungBisStd = m_IData("KuehlungbisStd")
            KühlungBisMin = m_IData("KuehlungbisMin")
            MinTemperatur = m_IData("MinTemperatur")
            MaxTemperatur = m_IData("MaxTemperatur")


            ' Der Wochentag wird in einen Integerwert umgewandelt
            strKühlungVonTag = KühlungVonTag.m_strValue

            If CountryCode = "Deutsch" Then
                cboKuehlungVonTag.Items.Clear()
                cboKuehlungVonTag.Items.AddRange(DEwochentage)
            ElseIf CountryCode = "Englisch" Then
                cboKuehlungVonTag.Items.Clear()
                cboKuehlungVonTag.Items.AddRange(ENwochentage)
            End If

            ' The stored weekday counts from 1: "1" selects index 0 and "7" index 6. A number
            ' outside the list's range makes SelectedIndex throw, which ends the load. For a
            ' culture without a mapped list the combo keeps its earlier items.
            cboKuehlungVonTag.SelectedIndex = CInt(CDbl(strKühlungVonTag) - 1)
            ' Hours and minutes are written through Text, the temperatures below through Value.
            dupKühlungVonStd.Text = KühlungVonStd.m_strValue
            dupKühlungVonMin.Text = KühlungVonMin.m_strValue


            strKühlungBisTag = KühlungBisTag.m_strValue

            If CountryCode = "Deutsch" Then
                cboKuehlungBisTag.Items.Clear()
                cboKuehlungBisTag.Items.AddRange(DEwochentage)
            ElseIf CountryCode = "Englisch" Then
                cboKuehlungBisTag.Items.Clear()
                cboKuehlungBisTag.Items.AddRange(ENwochentage)
            End If

            cboKuehlungBisTag.SelectedIndex = CInt(CDbl(strKühlungBisTag) - 1)
            dupKühlungBisStd.Text = KühlungBisStd.m_strValue
            dupKühlungBisMin.Text = KühlungBisMin.m_strValue

            dupMinTemperatur.Value = CDec(MinTemperatur.m_strValue)
            dupMaxTemperatur.Value = CDec(MaxTemperatur.m_strValue)

            ' Only the three type names listed here show the flag grid. For every other type the
            ' options frame is hidden, and hideE60 makes print and export skip the flag rows,
            ' while KontrollFlags keeps its earlier contents.
            If m_IData.m_typ.Name <> "FS/SUE/Robimat/Robimat XL" And m_IData.m_typ.Name <> "FS/SUE-LM" And m_IData.m_typ.Name <> "FK" Then
                hideE60 = True
                fraE60_Optionen.Visible = False
            Else
                hideE60 = False
                ' Rows are rebuilt from scratch on every load, so row i always matches
                ' KontrollFlags(i) and "Control Flag i".
                dgvE60Opt.Rows.Clear()
                Dim c As DataGridViewRow
                Dim strClear, strSet As String
                Dim celText As DataGridViewTextBoxCell
                Dim celCombo As DataGridViewRadioButtonElements.DataGridViewRadioButtonCell


                For i As Integer = 0 To 31
                    KontrollFlags(i) = m_IData("Control Flag " & CStr(i))

                    dgvE60Opt.Rows.Add()
                    c = dgvE60Opt.Rows.Item(i)
                    celText = CType(c.Cells.Item(0), DataGridViewTextBoxCell)
                    celCombo = CType(c.Cells.Item(1), DataGridViewRadioButtonElements.DataGridViewRadioButtonCell)
                    c.Height = 35


                    celText.Value = KontrollFlags(i).m_strName
                    ' Captions for the two states come from the per-flag resources
                    ' "E60Flag_<i>_clear" and "E60Flag_<i>_set", falling back to "off" and "on".
                    ' getE60FlagValue builds the same set key, so the text stored here is what it
                    ' later reads as 1.
                    strClear = MyResourcetext("E60Flag_" + CStr(i) + "_clear")
                    strSet = MyResourcetext("E60Flag_" + CStr(i) + "_set")
                    If strClear Is Nothing Then
                        strClear = "off"
                    End If
                    If strSet Is Nothing Then
                        strSet = "on"
                    End If
                    celCombo.Items.Add(strClear)
                    celCombo.Items.Add(strSet)
                    ' Any non-zero stored value selects the set caption: "0" shows the clear
                    ' caption, and "1" or "2" the set caption. Non-numeric text throws in CDbl and
                    ' ends the load.
                    If CDbl(KontrollFlags(i).m_strValue) = 0 Then
                        celCombo.Value = strClear
                    Else

                        celCombo.Value = strSet
                    End If
                Next

                ' Remembers the state of row 20 as loaded, so dgvE60Opt_CellEndEdit can tell a
                ' real change of that flag from an edit that leaves it unchanged.
                momentaneEVA = CStr(dgvE60Opt(1, E61FLAG_ROW).Value)
            End If

            ' Auf eventuell aufgetretene Fehler reagieren
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Fehler, "", ex.Message, ex.StackTrace)
        End Try
    End Sub
    ' --------------------------------------------------------------------
    ' Methode: DataSave
    ' Datum: 21.08.2006
    ' --------------------------------------------------------------------
    Public Sub DataSave()
        Dim result As MsgBoxResult
        Dim I As Long

        Try
            Dim resources As New ComponentModel.ComponentResourceManager(GetType(AutomatenspezifischFSSUE))
            I = 0
            Application.DoEvents()
            ' Wenn Daten geändert wurden
            If ÄnderungVorhanden(m_IData) Then

                ' The question is asked only when ÄnderungVorhanden reports changes in m_IData; a
                ' Yes answer goes to SetÄnderungen, any other answer to ResetÄnderung.
                result = Datenänderung()

                If result = MsgBoxResult.Yes Then
                    SetÄnderungen(m_IData)
                Else
                    ResetÄnderung(m_IData)
                End If

                ' ResetÄnderung runs on the store after either branch. ProduktSelection is then
                ' set to 255 whether or not there were changes, unless an exception came first.
                ResetÄnderung(m_IData)

            End If

            'Damit keine alten Orginaldaten von Automaten übernommen werden dürfen!
            ProduktSelection = 255


        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Warnung, "", ex.Message, ex.StackTrace)

        End Try

    End Sub

    ''' <summary>
    ''' Ends the edit as soon as a cell in column 1 becomes dirty, so picking an option commits at
    ''' once and raises CellEndEdit without waiting for the user to leave the cell. sender is used
    ''' late-bound as the grid.
    ''' </summary>
    Private Sub dgvE60Opt_CellDirtyChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvE60Opt.CurrentCellDirtyStateChanged
        Try
            If dgvE60Opt.IsCurrentCellDirty And sender.CurrentCellAddress.X = 1 Then
                sender.EndEdit()
            End If
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Fehler, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Grid row of flag 20, the flag that switches the store between the EVA levels "6.1" and
    ''' "5.0".
    ''' </summary>
    Private Const E61FLAG_ROW As Integer = 20

    Private Sub dgvE60Opt_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvE60Opt.CellEndEdit
        Try
            Dim resources As New ComponentModel.ComponentResourceManager(GetType(AutomatenspezifischFSSUE))
            'Control Flags
            If e.ColumnIndex = 1 Then
                ' Only column 1, the state column, is passed on: the flag becomes "1" or "0"
                ' through getE60FlagValue, e.g. picking the set caption in row 3 passes "1" for
                ' KontrollFlags(3).
                DataCompare(KontrollFlags(e.RowIndex), CStr(getE60FlagValue(e.RowIndex)))

                '(E6.1 Flagschalter)
                If e.RowIndex = E61FLAG_ROW And dgvE60Opt(1, E61FLAG_ROW).Value <> momentaneEVA Then
                    ' momentaneEVA is updated first, so a repeated end-edit with the same value
                    ' does not switch again. The flag then sets the EVA level: set gives mach_EVA
                    ' "6.1" with DTSVersion "6" and DTSRevision "1", and clear gives "5.0", "5"
                    ' and "0".
                    momentaneEVA = CStr(dgvE60Opt(1, E61FLAG_ROW).Value)
                    Dim dtsVersion, dtsRevision As BasisModul.DataObj
                    dtsVersion = m_IData("DTSVersion")
                    dtsRevision = m_IData("DTSRevision")

                    If getE60FlagValue(e.RowIndex) = 1 Then
                        m_IData.mach_EVA = "6.1"
                        dtsVersion.m_strValue = "6"
                        dtsRevision.m_strValue = "1"
                    Else
                        m_IData.mach_EVA = "5.0"
                        dtsVersion.m_strValue = "5"
                        dtsRevision.m_strValue = "0"
                    End If

                    ' DataSave runs its change question now, before RebuildObjList is called on
                    ' the store with the new EVA values already in place.
                    DataSave()
                    m_IData.RebuildObjList()
                End If

            End If
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Fehler, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Returns 1 only when the cell text equals this flag's "_set" resource text, or "on" if that
    ''' resource is missing. Any other text, including an empty cell, gives 0. After a caught error
    ''' the function ends without Return, so it yields the Integer default 0.
    ''' </summary>
    Private Function getE60FlagValue(ByVal Flagnummer As Integer) As Integer
        Try
            Dim value As String = CStr(dgvE60Opt(1, Flagnummer).Value)


            ' Built with the same key and the same "on" fallback as in
            ' AutomatenspezifischWerteLesen; if the two ever differed, every flag would read as 0.
            Dim tx_on As String = MyResourcetext("E60Flag_" + CStr(Flagnummer) + "_set")
            If tx_on Is Nothing Then
                tx_on = "on"
            End If
            If value = tx_on Then
                Return 1
            Else
                Return 0
            End If
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Fehler, "", ex.Message, ex.StackTrace)
        End Try
    End Function


    Dim boolStart As Boolean
    ''' <summary>
    ''' Decided on each load in AutomatenspezifischWerteLesen and read by printing and export;
    ''' before the first load it is False.
    ''' </summary>
    Private hideE60 As Boolean
    ''' <summary>
    ''' Caption of row 20 as last loaded or switched; dgvE60Opt_CellEndEdit compares the new cell
    ''' value against it.
    ''' </summary>
    Private momentaneEVA As String
End Class
