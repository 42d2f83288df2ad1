' A Windows Forms user control that shows the machine-specific settings from its parent form's
' data object, lets the user edit them, and prints or exports them. Each time it becomes visible
' it takes m_IData from a PL100 or SCPL parent, and AutomatenspezifischWerteLesen copies the named
' entries into the boxes. Tooltips are then set in German or English. On Leave, each edited field
' passes its text to DataCompare together with the DataObj fetched during reading, so reading must
' come first. When focus leaves the whole control, DataSave asks about detected changes.
' PrintDocument1 and ExportOnExcel output the same label/value pairs.
Imports FehlerMeldung

Partial Public Class AutomatenspezifischPL100
    Inherits System.Windows.Forms.UserControl
    ' Deklaration der globalen Variablen zum Drucken

    Dim printFont, ÜberschriftFont, ZwischenüberschriftFont, ZwischenüberschriftFont1, HeaderFont As System.Drawing.Font
    ''' <summary>
    ''' Page counter of the running print job: BeginPrint sets it to 0 and PrintPage increments it
    ''' before choosing what to draw, so the first call sees 1. The font fields above are created
    ''' together on the first PrintPage call and kept for later jobs.
    ''' </summary>
    Dim PrintPage As Integer

    ''' <summary>
    ''' Data object of the parent form, fetched again each time the control is shown; every DataObj
    ''' field below is looked up from it, and DataSave checks it for changes.
    ''' </summary>
    Private m_IData As BasisModul.CIData
    ''' <summary>
    ''' Parent form references; only the one matching the parent's actual type is assigned, and it
    ''' is used just to fetch the data object.
    ''' </summary>
    Private obj As PL100
    Private obj1 As SCPL

    ''' <summary>
    ''' Entries taken from m_IData by key in AutomatenspezifischWerteLesen; the Leave handlers pass
    ''' these same objects to DataCompare, so they must be read before the user edits anything.
    ''' </summary>
    Dim Automatentyp, _
        Version, _
        Nachkommastellen, _
        AutomatenNr, _
        Variante, _
        CodeA, _
        CodeB, _
        Ländercode, _
        Währung, _
        Telefonnummer, _
        TelefonnummerT1, _
        TelefonnummerRZ, _
        Displayzeilen, _
        Firma, _
        ServiceRufnummer, _
        Standort, _
        StandortPLZ, _
        StandortStrasse, _
        StandortZusatz, _
        FirmaStrasse, _
        FirmaPLZOrt As BasisModul.DataObj
    ''' <summary>
    ''' Company postcode and town, split from the single FirmaPLZOrt entry; being fields, they keep
    ''' their last values from one read to the next.
    ''' </summary>
    Dim FirmaPLZ, FirmaOrt As String
    ''' <summary>
    ''' Numeric country code as stored in the data object; Länderstring holds the display name
    ''' derived from it.
    ''' </summary>
    Dim LändercodeVMC As Integer
    Dim Länderstring As String
    ''' <summary>
    ''' One tooltip component for all fields; its texts are reassigned at every showing, so they
    ''' follow the current CountryCode.
    ''' </summary>
    Private ToolTipInfo As New System.Windows.Forms.ToolTip
    Dim boolStart As Boolean

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Runs on every change of visibility but works only when the control is being shown; hiding it
    ''' does nothing here. Because it runs again at each showing, the boxes are reloaded from the
    ''' parent's current data object whenever the page reappears.
    ''' </summary>
    Private Sub AutomatenspezifischPL100_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        Try
            Application.DoEvents()
            If Me.Visible Then
                InputLog("Start AutomatenspezifischPL100")

                ' The control can sit on a PL100 or an SCPL form; with any other parent m_IData is
                ' not set and nothing is read, though the tooltips are still applied.
                If TypeOf Me.ParentForm Is PL100 Then
                    obj = CType(Me.ParentForm, PL100)

                    If Not obj Is Nothing Then
                        m_IData = obj.getDataObj

                        Application.DoEvents()

                        AutomatenspezifischWerteLesen()

                    End If
                ElseIf TypeOf Me.ParentForm Is SCPL Then
                    obj1 = CType(Me.ParentForm, SCPL)

                    If Not obj1 Is Nothing Then
                        m_IData = obj1.getDataObj

                        Application.DoEvents()

                        AutomatenspezifischWerteLesen()

                    End If

                End If
                Me.Cursor = Cursors.WaitCursor
                ' Tooltip language follows CountryCode; for any value other than these two
                ' strings, tooltips from an earlier showing remain as they were.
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
                    ToolTipInfo.SetToolTip(txtFirma, "Betreiber des Automaten")
                    ToolTipInfo.SetToolTip(txtServicetelefonnummer, "Telefonnummer für den Servicefall")
                    ToolTipInfo.SetToolTip(txtStandort, "Standort des Automaten")
                    ToolTipInfo.SetToolTip(txtStandortPLZ, "Postleitzahl des Automatenstandorts")
                    ToolTipInfo.SetToolTip(txtStandortStrasse, "Strasse des Automatenstandorts")
                    ToolTipInfo.SetToolTip(txtStandortZusatz, "Zusatz für den Automatenstandort")
                    ToolTipInfo.SetToolTip(txtFirmaOrt, "Standort des Firmensitzes")
                    ToolTipInfo.SetToolTip(txtFirmaPLZ, "Postleitzahl des Firmensitzes")
                    ToolTipInfo.SetToolTip(txtFirmaStrasse, "Strasse des Firmensitzes")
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
                    ToolTipInfo.SetToolTip(txtFirma, "Owner of the vending machine")
                    ToolTipInfo.SetToolTip(txtServicetelefonnummer, "Phone no. for service cases")
                    ToolTipInfo.SetToolTip(txtStandort, "Location of this vending machine")
                    ToolTipInfo.SetToolTip(txtStandortPLZ, "Location postcode of the vending machine")
                    ToolTipInfo.SetToolTip(txtStandortStrasse, "Location street of the vending machine")
                    ToolTipInfo.SetToolTip(txtStandortZusatz, "Addition for the location of the vending machine")
                    ToolTipInfo.SetToolTip(txtFirmaOrt, "Location of the company")
                    ToolTipInfo.SetToolTip(txtFirmaPLZ, "Postcode of the company")
                    ToolTipInfo.SetToolTip(txtFirmaStrasse, "Street of the company")
                End If
                Me.Cursor = Cursors.Default
            End If

        Catch ex As Exception
            ' Exceptions are shown as a warning with message and stack trace and are not rethrown.
            Fehler.Meldung(Fehler.Art.Warnung, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Fires when focus moves out of the whole control. WinForms raises Leave from the focused
    ''' field outward, so that field's own DataCompare has already run by the time DataSave looks
    ''' for changes.
    ''' </summary>
    Private Sub AutomatenspezifischCis500_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Leave
        Try
            InputLog("Ende AutomatenspezifischPL100")
            Application.DoEvents()

            DataSave()

        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Warnung, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    Private Sub cboLändercode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboLändercode.Leave
        Try
            ' The combo shows a country name, while the data object holds the numeric code that
            ' AutomatenspezifischWerteLesen converted with Convert.ToInt32, so the text goes
            ' through StringToLändercode before the comparison.
            DataCompare(Ländercode, StringToLändercode(cboLändercode.Text))

        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Warnung, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    Private Sub cboWährung_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboWährung.Leave
        Try
            ' The currency is passed exactly as shown; it was loaded into the combo from the data
            ' object with only a Trim.
            DataCompare(Währung, cboWährung.Text)

        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Warnung, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    Private Sub txtTelefonnummer_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTelefonnummer.Leave
        Try
            ' An emptied field is passed on as a single space instead of an empty string. The box
            ' keeps that space too, so a printout shows it, while the export trims it away.
            If txtTelefonnummer.Text.Length = 0 Then txtTelefonnummer.Text = " "

            DataCompare(Telefonnummer, txtTelefonnummer.Text)

        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Warnung, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    Private Sub txtTelefonnummerRZ_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTelefonnummerRZ.Leave
        Try
            ' Same single-space rule. AutomatenspezifischWerteLesen likewise leaves a space in
            ' TelefonnummerRZ when both it and TelefonnummerT1 were empty.
            If txtTelefonnummerRZ.Text.Length = 0 Then txtTelefonnummerRZ.Text = " "

            DataCompare(TelefonnummerRZ, txtTelefonnummerRZ.Text)

        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Warnung, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    Private Sub txtAutomatenNr_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAutomatenNr.Leave
        Try
            ' An empty machine number is replaced by the fixed default SIE0 before comparing, so
            ' this field never hands an empty value to DataCompare.
            If txtAutomatenNr.Text.Length = 0 Then txtAutomatenNr.Text = "SIE0"

            DataCompare(AutomatenNr, txtAutomatenNr.Text)

        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Warnung, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    Private Sub txtVariante_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtVariante.Leave
        Try
            ' Variant, CodeA and CodeB have no empty-text substitution: whatever the box holds,
            ' including an empty string, goes to DataCompare as it is.
            DataCompare(Variante, txtVariante.Text)

        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Warnung, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    Private Sub txtCodeA_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodeA.Leave
        Try
            DataCompare(CodeA, txtCodeA.Text)

        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Warnung, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    Private Sub txtCodeB_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodeB.Leave
        Try
            DataCompare(CodeB, txtCodeB.Text)

        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Warnung, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    Private Sub txtFirma_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFirma.Leave
        Try
            ' Empty company name becomes a single space, like the phone and location fields.
            If txtFirma.Text.Length = 0 Then txtFirma.Text = " "

            DataCompare(Firma, txtFirma.Text)

        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Warnung, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    Private Sub txtFirmaStrasse_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFirmaStrasse.Leave
        Try
            If txtFirmaStrasse.Text.Length = 0 Then txtFirmaStrasse.Text = " "

            DataCompare(FirmaStrasse, txtFirmaStrasse.Text)

        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Warnung, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    Private Sub txtFirmaPLZ_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFirmaPLZ.Leave
        Try
            ' Postcode and town share the single entry FirmaPLZOrt, joined with one space. Both
            ' boxes' Leave handlers send the whole joined value, so editing either one updates it.
            ' Example: PLZ 12345 and Ort Neu Stadt give 12345 Neu Stadt, which
            ' AutomatenspezifischWerteLesen splits back at the first blank. With both boxes empty
            ' the value sent is a single space.
            DataCompare(FirmaPLZOrt, txtFirmaPLZ.Text & " " & txtFirmaOrt.Text)

        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Warnung, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    Private Sub txtFirmaOrt_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFirmaOrt.Leave
        Try
            ' Builds the same joined value as txtFirmaPLZ_Leave; the two handlers and the split in
            ' AutomatenspezifischWerteLesen must agree on this format.
            DataCompare(FirmaPLZOrt, txtFirmaPLZ.Text & " " & txtFirmaOrt.Text)

        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Warnung, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    Private Sub txtServicetelefonnummer_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtServicetelefonnummer.Leave
        Try
            ' Single-space rule again; on reading, a stored 0 or empty value leaves this box
            ' untouched.
            If txtServicetelefonnummer.Text.Length = 0 Then txtServicetelefonnummer.Text = " "

            DataCompare(ServiceRufnummer, txtServicetelefonnummer.Text)

        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Warnung, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    Private Sub txtStandort_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtStandort.Leave
        Try
            ' The location fields follow the same single-space rule before the comparison.
            If txtStandort.Text.Length = 0 Then txtStandort.Text = " "

            DataCompare(Standort, txtStandort.Text)

        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Warnung, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    Private Sub txtStandortPLZ_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtStandortPLZ.Leave
        Try
            If txtStandortPLZ.Text.Length = 0 Then txtStandortPLZ.Text = " "

            DataCompare(StandortPLZ, txtStandortPLZ.Text)

        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Warnung, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    Private Sub txtStandortStrasse_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtStandortStrasse.Leave
        Try
            If txtStandortStrasse.Text.Length = 0 Then txtStandortStrasse.Text = " "

            DataCompare(StandortStrasse, txtStandortStrasse.Text)

        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Warnung, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    Private Sub txtStandortZusatz_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtStandortZusatz.Leave
        Try
            If txtStandortZusatz.Text.Length = 0 Then txtStandortZusatz.Text = " "

            DataCompare(StandortZusatz, txtStandortZusatz.Text)

        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Warnung, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Resets the page counter at the start of every print job, so a second printout, or a preview
    ''' followed by printing, starts again on page one.
    ''' </summary>
    Private Sub PrintDocument1_BeginPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles PrintDocument1.BeginPrint
        Try
            Application.DoEvents()
            PrintPage = 0
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Warnung, "DruckFehler", ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Draws the whole report on page one. Each row puts the trimmed label text at the left margin
    ''' and the control's current text at Einrückung, then moves y down. Values come straight from
    ''' the boxes, so edits not yet saved are printed as well.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        'Ausdruck mit der Entsprechenden Seitenzahl
        Dim x As Single = 0
        Dim y As Single = 0
        Dim count As Integer = 0
        Dim leftMargin As Single = e.MarginBounds.Left
        ' Starts 75 units above the top margin; with margins of 100, the title is drawn at y = 25.
        Dim topMargin As Single = e.MarginBounds.Top - 75
        ' The value column sits 210 units right of the labels. With a left margin of 100, labels
        ' start at 100, values at 310 and the title at linkeMargin 150.
        Dim Einrückung As Single = leftMargin + 210
        Dim linkeMargin As Single = e.MarginBounds.Left + 50

        Try
            Application.DoEvents()
            y = topMargin
            ' Fonts are built only once and then reused from the fields by later pages and jobs.
            If printFont Is Nothing Then
                printFont = New System.Drawing.Font("Arial", 10)
                ÜberschriftFont = New System.Drawing.Font("Arial", 12, FontStyle.Bold Or FontStyle.Underline)
                ZwischenüberschriftFont = New System.Drawing.Font("Arial", 10, FontStyle.Underline Or FontStyle.Bold)
                ZwischenüberschriftFont1 = New System.Drawing.Font("Arial", 10, FontStyle.Bold)
                HeaderFont = New System.Drawing.Font("Arial", 10, FontStyle.Bold)
            End If

            'Weiterblättern
            PrintPage += 1
            ' Only page 1 has content; any later call draws nothing.
            Select Case PrintPage 'Fall für 1 Seite
                Case 1
                    ' Report title from the resource texts; two steps of 30 leave 60 units before
                    ' the first section.
                    e.Graphics.DrawString(MyResourcetext("AutomatenspezifischHeader") & ":", ÜberschriftFont, System.Drawing.Brushes.Black, linkeMargin, y, New StringFormat)  ' Überschrift "Automatenspezifisches"
                    y += 30

                    y += 30

                    ' Section headings reuse the captions of the group boxes shown on the form.
                    e.Graphics.DrawString(fraAllgemein.Text.Trim, ZwischenüberschriftFont, System.Drawing.Brushes.Black, leftMargin, y, New StringFormat)  ' Überschrift "Allgemein"
                    y += 15

                    ' Rows advance 15 units each; the last row of a section advances 20, which
                    ' leaves a small gap before the next heading.
                    e.Graphics.DrawString(Label14.Text.Trim, printFont, System.Drawing.Brushes.Black, leftMargin, y, New StringFormat)  ' Automatentyp
                    e.Graphics.DrawString(txtAutomatentyp.Text, printFont, System.Drawing.Brushes.Black, Einrückung, y, New StringFormat)  ' Automatentyp
                    y += 15

                    e.Graphics.DrawString(Label5.Text.Trim, printFont, System.Drawing.Brushes.Black, leftMargin, y, New StringFormat)  ' Version
                    e.Graphics.DrawString(txtVersion.Text, printFont, System.Drawing.Brushes.Black, Einrückung, y, New StringFormat)  ' Version
                    y += 15

                    e.Graphics.DrawString(Label8.Text.Trim, printFont, System.Drawing.Brushes.Black, leftMargin, y, New StringFormat)  ' Nachkommastellen
                    e.Graphics.DrawString(txtNachkommastellen.Text, printFont, System.Drawing.Brushes.Black, Einrückung, y, New StringFormat)  ' Nachkommastellen
                    y += 20

                    e.Graphics.DrawString(fraAutomat.Text.Trim, ZwischenüberschriftFont, System.Drawing.Brushes.Black, leftMargin, y, New StringFormat)  ' Überschrift "Automat"
                    y += 15

                    e.Graphics.DrawString(Label4.Text.Trim, printFont, System.Drawing.Brushes.Black, leftMargin, y, New StringFormat)  ' AutomatenNr
                    e.Graphics.DrawString(txtAutomatenNr.Text, printFont, System.Drawing.Brushes.Black, Einrückung, y, New StringFormat)  ' AutomatenNr
                    y += 15

                    e.Graphics.DrawString(Label7.Text.Trim, printFont, System.Drawing.Brushes.Black, leftMargin, y, New StringFormat)  ' Variante
                    e.Graphics.DrawString(txtVariante.Text, printFont, System.Drawing.Brushes.Black, Einrückung, y, New StringFormat)  ' Variante
                    y += 15

                    e.Graphics.DrawString(Label6.Text.Trim, printFont, System.Drawing.Brushes.Black, leftMargin, y, New StringFormat)  ' Codes
                    e.Graphics.DrawString(txtCodeA.Text, printFont, System.Drawing.Brushes.Black, Einrückung, y, New StringFormat)  ' Codes
                    y += 15

                    e.Graphics.DrawString(Label15.Text.Trim, printFont, System.Drawing.Brushes.Black, leftMargin, y, New StringFormat)  ' Codes
                    e.Graphics.DrawString(txtCodeB.Text, printFont, System.Drawing.Brushes.Black, Einrückung, y, New StringFormat)  ' Codes
                    y += 15

                    e.Graphics.DrawString(Label9.Text.Trim, printFont, System.Drawing.Brushes.Black, leftMargin, y, New StringFormat)  ' Telefonnummer
                    e.Graphics.DrawString(txtTelefonnummer.Text, printFont, System.Drawing.Brushes.Black, Einrückung, y, New StringFormat)  ' Telefonnummer
                    y += 15

                    e.Graphics.DrawString(Label1.Text.Trim, printFont, System.Drawing.Brushes.Black, leftMargin, y, New StringFormat)  ' TelefonnummerRZ
                    e.Graphics.DrawString(txtTelefonnummerRZ.Text, printFont, System.Drawing.Brushes.Black, Einrückung, y, New StringFormat)  ' TelefonnummerRZ
                    y += 15

                    e.Graphics.DrawString(Label11.Text.Trim, printFont, System.Drawing.Brushes.Black, leftMargin, y, New StringFormat)  ' Ländercode
                    ' The combos print their displayed text, so the country appears by name, not
                    ' as the numeric code.
                    e.Graphics.DrawString(cboLändercode.Text, printFont, System.Drawing.Brushes.Black, Einrückung, y, New StringFormat)  ' Ländercode
                    y += 15

                    e.Graphics.DrawString(Label10.Text.Trim, printFont, System.Drawing.Brushes.Black, leftMargin, y, New StringFormat)  ' Währung
                    e.Graphics.DrawString(cboWährung.Text, printFont, System.Drawing.Brushes.Black, Einrückung, y, New StringFormat)  ' Währung
                    y += 20

                    e.Graphics.DrawString(fraDruckerdaten.Text.Trim, ZwischenüberschriftFont, System.Drawing.Brushes.Black, leftMargin, y, New StringFormat)  ' Überschrift "Druckerdaten"
                    y += 15

                    e.Graphics.DrawString(Label3.Text.Trim, printFont, System.Drawing.Brushes.Black, leftMargin, y, New StringFormat)  ' Firma
                    e.Graphics.DrawString(txtFirma.Text, printFont, System.Drawing.Brushes.Black, Einrückung, y, New StringFormat)  ' Firma
                    y += 15

                    e.Graphics.DrawString(Label21.Text.Trim, printFont, System.Drawing.Brushes.Black, leftMargin, y, New StringFormat)  ' Servicetelefonnummer
                    e.Graphics.DrawString(txtServicetelefonnummer.Text, printFont, System.Drawing.Brushes.Black, Einrückung, y, New StringFormat)  ' Servicetelefonnummer
                    y += 15

                    e.Graphics.DrawString(Label12.Text.Trim, printFont, System.Drawing.Brushes.Black, leftMargin, y, New StringFormat)  ' Standort
                    e.Graphics.DrawString(txtStandort.Text, printFont, System.Drawing.Brushes.Black, Einrückung, y, New StringFormat)  ' Standort
                    y += 15

                    e.Graphics.DrawString(Label13.Text.Trim, printFont, System.Drawing.Brushes.Black, leftMargin, y, New StringFormat)  ' StandortPLZ
                    e.Graphics.DrawString(txtStandortPLZ.Text, printFont, System.Drawing.Brushes.Black, Einrückung, y, New StringFormat)  ' StandortPLZ
                    y += 15

                    e.Graphics.DrawString(Label16.Text.Trim, printFont, System.Drawing.Brushes.Black, leftMargin, y, New StringFormat)  ' Standortstrasse
                    e.Graphics.DrawString(txtStandortStrasse.Text, printFont, System.Drawing.Brushes.Black, Einrückung, y, New StringFormat)  ' Standortstrasse
                    y += 15

                    e.Graphics.DrawString(Label17.Text.Trim, printFont, System.Drawing.Brushes.Black, leftMargin, y, New StringFormat)  ' Standortzusatz
                    e.Graphics.DrawString(txtStandortZusatz.Text, printFont, System.Drawing.Brushes.Black, Einrückung, y, New StringFormat)  ' Standortzusatz
                    y += 15

                    ' The company address block prints town, then postcode, then street.
                    e.Graphics.DrawString(Label20.Text.Trim, printFont, System.Drawing.Brushes.Black, leftMargin, y, New StringFormat)  ' FirmaOrt
                    e.Graphics.DrawString(txtFirmaOrt.Text, printFont, System.Drawing.Brushes.Black, Einrückung, y, New StringFormat)  ' FirmaOrt
                    y += 15

                    e.Graphics.DrawString(Label19.Text.Trim, printFont, System.Drawing.Brushes.Black, leftMargin, y, New StringFormat)  ' Firma PLZ
                    e.Graphics.DrawString(txtFirmaPLZ.Text, printFont, System.Drawing.Brushes.Black, Einrückung, y, New StringFormat)  ' Firma PLZ
                    y += 15

                    e.Graphics.DrawString(Label18.Text.Trim, printFont, System.Drawing.Brushes.Black, leftMargin, y, New StringFormat)  ' Firma Strasse
                    e.Graphics.DrawString(txtFirmaStrasse.Text, printFont, System.Drawing.Brushes.Black, Einrückung, y, New StringFormat)  ' Firma Strasse
                    y += 20

                    ' Everything is drawn in this single call, so no further page is requested.
                    e.HasMorePages = False
                Case Else
            End Select

        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Warnung, "DruckFehler", ex.Message, ex.StackTrace)
        End Try

    End Sub

    ''' <summary>
    ''' Writes the same label/value pairs as the printout to the first sheet of a new workbook and
    ''' saves it where the user chooses. The status window's progress bar shows the steps. If the
    ''' dialog is cancelled, nothing is written.
    ''' </summary>
    Public Sub ExportOnExcel()
        ' Declared outside the Try so the Catch can close the status window if it was already
        ' created.
        Dim myStatus As Status = Nothing
        Try

            myStatus = New Status()
            Dim finfo As System.IO.FileInfo

            'excel application der component one wird initialisiert
            Dim MyExcel As New C1.C1Excel.C1XLBook()
            Dim myWorkSheet As C1.C1Excel.XLSheet

            ' Cell styles: headerRowStyle is used for the title, headerRowStyle2 for section
            ' headings, headerRowStyle4 for labels and DataStyle for values.
            Dim headerRowStyle As New C1.C1Excel.XLStyle(MyExcel)
            headerRowStyle.Font = New Font("Arial", 12, FontStyle.Bold Or FontStyle.Underline)
            headerRowStyle.ForeColor = Color.Brown

            Dim headerRowStyle2 As New C1.C1Excel.XLStyle(MyExcel)
            headerRowStyle2.Font = New Font("Arial", 11, FontStyle.Bold Or FontStyle.Underline)
            headerRowStyle2.ForeColor = Color.Blue

            Dim headerRowStyle3 As New C1.C1Excel.XLStyle(MyExcel)
            headerRowStyle3.Font = New Font("Arial", 10, FontStyle.Underline Or FontStyle.Bold)
            headerRowStyle3.ForeColor = Color.Black

            Dim headerRowStyle4 As New C1.C1Excel.XLStyle(MyExcel)
            headerRowStyle4.Font = New Font("Arial", 10, FontStyle.Bold)
            headerRowStyle4.ForeColor = Color.Black

            Dim DataStyle As New C1.C1Excel.XLStyle(MyExcel)
            DataStyle.Font = New Font("Arial", 10, FontStyle.Regular)
            DataStyle.ForeColor = Color.Black

            Dim BlockStyle As New C1.C1Excel.XLStyle(MyExcel)
            BlockStyle.Font = New Font("Arial", 10, FontStyle.Regular)
            BlockStyle.ForeColor = Color.Black
            BlockStyle.SetBorderStyle(C1.C1Excel.XLLineStyleEnum.Thin)

            'muss hier stehen, da sonst unten aufgerufenes Property Font nicht Funktioniert
            MyExcel.Clear()


            SaveFileDialog1.Filter = "Exceldatei (*.xls)|*.xls|All files (*.*)|*.*"
            SaveFileDialog1.FilterIndex = 1
            SaveFileDialog1.OverwritePrompt = True
            SaveFileDialog1.RestoreDirectory = False
            ' The dialog opens in the folder remembered from the previous export.
            SaveFileDialog1.InitialDirectory = ExcelpfadKonfiguration

            If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                'Anzeige des Progress Monitors
                myStatus.Show()

                finfo = New System.IO.FileInfo(SaveFileDialog1.FileName)
                Dim FilePath As String = SaveFileDialog1.FileName

                'Hier werden die xls Einstellungen erstellt
                ExcelpfadKonfiguration = finfo.DirectoryName

                ' The chosen folder becomes the new default and is stored with SaveSetting under
                ' AppExcel/SectionExcel, so the next export starts there even after a restart.
                SaveSetting("AppExcel", "SectionExcel", "KeyExcelKonfiguration", ExcelpfadKonfiguration)

                'Tabellen Einstellungen:
                'Die Dateien werden in die Excel Datei geschrieben
                'Hier wird die erste Exceltabelle ausgewählt
                myWorkSheet = MyExcel.Sheets(0)
                'hier wird der Tabelle ein Name vergeben
                myWorkSheet.Name = "Tabelle1"

                Application.DoEvents()

                Dim intCount As Integer = 0
                Dim tmpColumn As C1.C1Excel.XLColumn 'haupttabelle
                Dim tmpColumn1 As C1.C1Excel.XLColumn
                tmpColumn1 = myWorkSheet.Columns(4)


                ' Only the first four columns receive widths: column 0 holds the labels and is
                ' widest, column 1 the values. Columns from index 4 on keep the default.
                For Each tmpColumn In myWorkSheet.Columns
                    Select Case intCount
                        Case 0
                            tmpColumn.Width = 4347
                        Case 1
                            tmpColumn.Width = 2600
                        Case 2
                            tmpColumn.Width = 2150
                        Case 3
                            tmpColumn.Width = 2150
                    End Select
                    intCount += 1

                Next

                ' The bar advances in ten steps of 10, reaching 100 from a start of 0, with one
                ' step between each group of cells.
                myStatus.prgStatus.Value += 10
                ' Layout: title in row 0 and sections starting at rows 2, 7 and 17, with blank
                ' rows 1, 6 and 16 between them. Labels go to column 0 and values to column 1,
                ' both trimmed, unlike the printout.
                myWorkSheet.Item(0, 0).SetValue(MyResourcetext("AutomatenspezifischHeader"), headerRowStyle)

                myWorkSheet.Item(2, 0).SetValue(fraAllgemein.Text.Trim, headerRowStyle2)
                myWorkSheet.Item(3, 0).SetValue(Label14.Text.Trim, headerRowStyle4)
                myWorkSheet.Item(3, 1).SetValue(txtAutomatentyp.Text.Trim, DataStyle)

                myStatus.prgStatus.Value += 10

                myWorkSheet.Item(4, 0).SetValue(Label5.Text.Trim, headerRowStyle4)
                myWorkSheet.Item(4, 1).SetValue(txtVersion.Text.Trim, DataStyle)
                myWorkSheet.Item(5, 0).SetValue(Label8.Text.Trim, headerRowStyle4)
                myWorkSheet.Item(5, 1).SetValue(txtNachkommastellen.Text.Trim, DataStyle)

                myStatus.prgStatus.Value += 10

                myWorkSheet.Item(7, 0).SetValue(fraAutomat.Text.Trim, headerRowStyle2)
                myWorkSheet.Item(8, 0).SetValue(Label4.Text.Trim, headerRowStyle4)
                myWorkSheet.Item(8, 1).SetValue(txtAutomatenNr.Text.Trim, DataStyle)
                myWorkSheet.Item(9, 0).SetValue(Label7.Text.Trim, headerRowStyle4)

                myStatus.prgStatus.Value += 10

                myWorkSheet.Item(9, 1).SetValue(txtVariante.Text.Trim, DataStyle)
                myWorkSheet.Item(10, 0).SetValue(Label6.Text.Trim, headerRowStyle4)
                myWorkSheet.Item(10, 1).SetValue(txtCodeA.Text.Trim, DataStyle)
                myWorkSheet.Item(11, 0).SetValue(Label15.Text.Trim, headerRowStyle4)

                myStatus.prgStatus.Value += 10

                myWorkSheet.Item(11, 1).SetValue(txtCodeB.Text.Trim, DataStyle)
                myWorkSheet.Item(12, 0).SetValue(Label9.Text.Trim, headerRowStyle4)
                myWorkSheet.Item(12, 1).SetValue(txtTelefonnummer.Text.Trim, DataStyle)
                myWorkSheet.Item(13, 0).SetValue(Label1.Text.Trim, headerRowStyle4)
                myWorkSheet.Item(13, 1).SetValue(txtTelefonnummerRZ.Text.Trim, DataStyle)

                myStatus.prgStatus.Value += 10

                myWorkSheet.Item(14, 0).SetValue(Label11.Text.Trim, headerRowStyle4)
                myWorkSheet.Item(14, 1).SetValue(cboLändercode.Text.Trim, DataStyle)
                myWorkSheet.Item(15, 0).SetValue(Label10.Text.Trim, headerRowStyle4)
                myWorkSheet.Item(15, 1).SetValue(cboWährung.Text.Trim, DataStyle)

                myStatus.prgStatus.Value += 10

                myWorkSheet.Item(17, 0).SetValue(fraDruckerdaten.Text.Trim, headerRowStyle2)
                myWorkSheet.Item(18, 0).SetValue(Label3.Text.Trim, headerRowStyle4)
                myWorkSheet.Item(18, 1).SetValue(txtFirma.Text.Trim, DataStyle)
                myWorkSheet.Item(19, 0).SetValue(Label21.Text.Trim, headerRowStyle4)
                myWorkSheet.Item(19, 1).SetValue(txtServicetelefonnummer.Text.Trim, DataStyle)
                myWorkSheet.Item(20, 0).SetValue(Label12.Text.Trim, headerRowStyle4)
                myWorkSheet.Item(20, 1).SetValue(txtStandort.Text.Trim, DataStyle)
                myWorkSheet.Item(21, 0).SetValue(Label13.Text.Trim, headerRowStyle4)

                myStatus.prgStatus.Value += 10

                myWorkSheet.Item(21, 1).SetValue(txtStandortPLZ.Text.Trim, DataStyle)
                myWorkSheet.Item(22, 0).SetValue(Label16.Text.Trim, headerRowStyle4)
                myWorkSheet.Item(22, 1).SetValue(txtStandortStrasse.Text.Trim, DataStyle)
                myWorkSheet.Item(23, 0).SetValue(Label17.Text.Trim, headerRowStyle4)
                myWorkSheet.Item(23, 1).SetValue(txtStandortZusatz.Text.Trim, DataStyle)
                myWorkSheet.Item(24, 0).SetValue(Label20.Text.Trim, headerRowStyle4)
                myWorkSheet.Item(24, 1).SetValue(txtFirmaOrt.Text.Trim, DataStyle)
                myWorkSheet.Item(25, 0).SetValue(Label19.Text.Trim, headerRowStyle4)
                myWorkSheet.Item(25, 1).SetValue(txtFirmaPLZ.Text.Trim, DataStyle)
                myWorkSheet.Item(26, 0).SetValue(Label18.Text.Trim, headerRowStyle4)
                myWorkSheet.Item(26, 1).SetValue(txtFirmaStrasse.Text.Trim, DataStyle)

                Application.DoEvents()

                myStatus.prgStatus.Value += 10

                ' Any existing file is deleted before saving; the dialog's OverwritePrompt has
                ' already asked the user to confirm.
                If System.IO.File.Exists(FilePath) Then System.IO.File.Delete(FilePath)
                MyExcel.Save(FilePath)

                myStatus.prgStatus.Value += 10
                ' The status window is closed before the confirmation message is shown.
                myStatus.Close()
                MyMsg(MyResourcetext("Excelnachricht"), MsgBoxStyle.Information)

            End If
        Catch ex As Exception
            If Not myStatus Is Nothing Then myStatus.Close()
            Fehler.Meldung(Fehler.Art.Warnung, "ExcelFehler", ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the combo lists, then copies each entry from m_IData into its box with a Trim. The
    ''' DataObj fields set here are the ones the Leave handlers compare against, and m_IData must
    ''' already be set. Any exception ends reading at that point and is reported as KeinAutomat, for
    ''' example a missing value on which Trim is called or a non-numeric country code. Boxes after
    ''' that point keep their earlier contents.
    ''' </summary>
    Public Sub AutomatenspezifischWerteLesen()
        'Inhalte des Automatenspezifischen Blattes einlesen
        Dim indexOfBlank As Integer
        Try
            Application.DoEvents()
            ' The country list is rebuilt in the current language on every call; for any other
            ' CountryCode the old items remain.
            With Me.cboLändercode
                If CountryCode = "Deutsch" Then
                    .Items.Clear()
                    .Items.AddRange(DEcountryliste)
                ElseIf CountryCode = "Englisch" Then
                    .Items.Clear()
                    .Items.AddRange(ENcountryliste)
                End If

            End With
            With Me.cboWährung
                .Items.Clear()
                .Items.AddRange(Währungen)
            End With

            Automatentyp = m_IData("Automatentyp")
            Version = m_IData("Version")
            Nachkommastellen = m_IData("Nachkommastellen")

            ' Automatentyp, Nachkommastellen, AutomatenNr, Variante, CodeA, CodeB and Waehrung are
            ' trimmed without a check, so their values must be present. Version is assigned only
            ' when it is non-empty.
            txtAutomatentyp.Text = Automatentyp.m_strValue.Trim
            ' In VB, a string compared with Nothing treats Nothing as empty, so this test skips
            ' both Nothing and the empty string. The box then keeps its previous text.
            If Version.m_strValue <> Nothing Then txtVersion.Text = Version.m_strValue.Trim
            txtNachkommastellen.Text = Nachkommastellen.m_strValue.Trim

            AutomatenNr = m_IData("AutomatenNr")
            Variante = m_IData("Variante")
            CodeA = m_IData("CODEA")
            CodeB = m_IData("CODEB")

            Ländercode = m_IData("Laendercode")
            Währung = m_IData("Waehrung")
            Telefonnummer = m_IData("Telefonnummer")
            TelefonnummerT1 = m_IData("TelefonnummerT1")
            ' A missing T1 number becomes a single space in the data object itself, not just in a
            ' box.
            If TelefonnummerT1.m_strValue = Nothing Then TelefonnummerT1.m_strValue = " "
            TelefonnummerRZ = m_IData("TelefonnummerRZ")
            ' An empty RZ number falls back to T1. For example, RZ empty and T1 holding 12345 give
            ' RZ 12345. With both empty, RZ becomes a space, which the Trim below turns into an
            ' empty box.
            If TelefonnummerRZ.m_strValue = Nothing Then TelefonnummerRZ.m_strValue = TelefonnummerT1.m_strValue

            txtAutomatenNr.Text = AutomatenNr.m_strValue.Trim
            txtVariante.Text = Variante.m_strValue.Trim
            txtCodeA.Text = CodeA.m_strValue.Trim
            txtCodeB.Text = CodeB.m_strValue.Trim

            If Telefonnummer.m_strValue <> Nothing Then txtTelefonnummer.Text = Telefonnummer.m_strValue.Trim
            If TelefonnummerRZ.m_strValue <> Nothing Then txtTelefonnummerRZ.Text = TelefonnummerRZ.m_strValue.Trim
            ' Convert.ToInt32 yields 0 for Nothing and throws for non-numeric text, which ends in
            ' the Catch below.
            LändercodeVMC = Convert.ToInt32(Ländercode.m_strValue)
            Länderstring = LändercodeToString(LändercodeVMC)
            ' The combo text changes only when LändercodeToString returns a non-empty name;
            ' otherwise the previous text stays.
            If Länderstring <> String.Empty Then cboLändercode.Text = Länderstring.Trim
            cboWährung.Text = Währung.m_strValue.Trim

            Firma = m_IData("Firma")
            ServiceRufnummer = m_IData("Servicetelefonnummer")
            Standort = m_IData("Standort")
            StandortPLZ = m_IData("StandortPLZ")
            StandortStrasse = m_IData("StandortStrasse")
            StandortZusatz = m_IData("StandortZusatz")
            FirmaStrasse = m_IData("FirmaStrasse")
            FirmaPLZOrt = m_IData("FirmaPLZOrt")

            If Firma.m_strValue <> Nothing Then txtFirma.Text = Firma.m_strValue.Trim
            ' For these entries, a stored 0 also counts as unset, so the box keeps what it had.
            ' VB's And evaluates both comparisons, neither of which can throw.
            If ServiceRufnummer.m_strValue <> Nothing And ServiceRufnummer.m_strValue <> "0" Then txtServicetelefonnummer.Text = ServiceRufnummer.m_strValue.Trim
            If Standort.m_strValue <> Nothing And Standort.m_strValue <> "0" Then txtStandort.Text = Standort.m_strValue.Trim
            If StandortPLZ.m_strValue <> Nothing And StandortPLZ.m_strValue <> "0" Then txtStandortPLZ.Text = StandortPLZ.m_strValue.Trim
            If StandortStrasse.m_strValue <> Nothing And StandortStrasse.m_strValue <> "0" Then txtStandortStrasse.Text = StandortStrasse.m_strValue.Trim
            If StandortZusatz.m_strValue <> Nothing And StandortZusatz.m_strValue <> "0" Then txtStandortZusatz.Text = StandortZusatz.m_strValue.Trim
            If FirmaStrasse.m_strValue <> Nothing And FirmaStrasse.m_strValue <> "0" Then txtFirmaStrasse.Text = FirmaStrasse.m_strValue.Trim
            ' Splits at the first blank: 12345 Neu Stadt gives PLZ 12345 and Ort Neu Stadt, and a
            ' lone space gives two empty strings. Without any blank, FirmaPLZ and FirmaOrt are not
            ' updated and keep their earlier values, which the two assignments below then display.
            If FirmaPLZOrt.m_strValue <> Nothing And FirmaPLZOrt.m_strValue <> "0" Then
                indexOfBlank = FirmaPLZOrt.m_strValue.IndexOf(" "c)
                If (indexOfBlank >= 0) Then
                    FirmaPLZ = FirmaPLZOrt.m_strValue.Substring(0, indexOfBlank).Trim
                    FirmaOrt = FirmaPLZOrt.m_strValue.Substring(indexOfBlank).Trim
                End If
            End If
            txtFirmaOrt.Text = FirmaOrt
            txtFirmaPLZ.Text = FirmaPLZ

        Catch ex As Exception
            ' Reported with level ACHTUNG and the KeinAutomat text key instead of as a warning.
            Fehler.Meldung(Fehler.Art.ACHTUNG, "KeinAutomat", ex.Message, ex.StackTrace)
        End Try

    End Sub

    ''' <summary>
    ''' Acts only if ÄnderungVorhanden reports changes on m_IData. It runs when focus leaves the
    ''' control, and being public it can also be called from outside.
    ''' </summary>
    Public Sub DataSave()
        Dim ok As MsgBoxResult

        Try
            Application.DoEvents()
            If ÄnderungVorhanden(m_IData) Then
                ' Datenänderung supplies the user's answer; only Yes leads to SetÄnderungen, and
                ' any other answer goes straight to ResetÄnderung.
                ok = Datenänderung()
                If ok = MsgBoxResult.Yes Then
                    SetÄnderungen(m_IData)
                Else
                    ResetÄnderung(m_IData)
                End If
                ' ResetÄnderung also follows SetÄnderungen, so it runs after every answer.
                ResetÄnderung(m_IData)
            End If

        Catch ex As Exception
            ' Failures are shown with level ACHTUNG and are not rethrown, so leaving the control
            ' goes ahead.
            Fehler.Meldung(Fehler.Art.ACHTUNG, "", ex.Message, ex.StackTrace)
        End Try


    End Sub

End Class
