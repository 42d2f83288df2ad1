' Edits the settings of 19 vending selections, numbered 31 to 49, and keeps them in parallel
' arrays indexed 0 to 18 (selection number minus 31). When the control becomes visible, it gets a
' keyed data object from its SCPL parent form and fills the arrays through ZuordnungWerteLesen. It
' then checks one of two loading-mode options, and that option builds the provider groups from a
' CSV file through LadeProvider. Clicking a selection button loads that entry into the price box,
' the flag checkboxes and the description label. The edit handlers write to the array slot given
' by the shared Wahlnummer, so a selection should be clicked before editing; otherwise edits go to
' slot 0. Leaving the price, settings or description frame passes the values to DataCompare, and
' leaving the whole control calls DataSave, which asks whether to keep the changes; printing and
' Excel export render the same arrays.
Option Strict Off
Option Explicit On

Imports BasisModul
Imports C1.C1Excel
Imports FehlerMeldung
Imports System.IO


Partial Public Class ZuordnungPL_Kombi

  '***Variablendefinition für Druck ***'
    Dim printFont As Font
    ''' <summary>
    ''' The print fonts are created anew for every page in PrintDocument1_PrintPage and disposed in
    ''' its Finally block, so they are only valid while a page is being drawn.
    ''' </summary>
    Dim ÜberschriftFont As Font
    Dim ZwischenüberschriftFont As Font
    Dim ZwischenüberschriftFont1 As Font
    Dim HeaderFont As Font
    ''' <summary>
    ''' Page counter for the current print job. BeginPrint resets it to 0 and each PrintPage call
    ''' increments it, so the first page is 1.
    ''' </summary>
    Dim PrintPage As Integer

    ''' <summary>
    ''' Parent form, set only when the parent is an SCPL; it supplies the data object via
    ''' getDataObj.
    ''' </summary>
    Dim obj As SCPL
    '***Ende Variablendefinition für Druck ***'

    '***Variablendefinition für Daten ***'
    Private m_IData As CIData
    '***Ende Variablendefinition für Daten ***'

    Dim ToolTipInfo As New ToolTip
    ''' <summary>
    ''' True only while a page is being rendered; it is set at the start of PrintPage and cleared
    ''' after drawing.
    ''' </summary>
    Dim boolDrucken As Boolean
    Dim ladebetriebObj As DataObj

    ''' <summary>
    ''' Entry "Sperrzeiten0"; the value "0" disables the settings frame in ZuordnungWerteLesen.
    ''' </summary>
    Dim SperrzeitenAktiv As DataObj

    ''' <summary>
    ''' Array bounds of 18 give 19 elements, 0..18, one for each selection 31..49. The target shaft
    ''' is read and defaulted here but is only shown, never edited, in this control.
    ''' </summary>
    Dim WahlZuSchacht(18) As DataObj
    ''' <summary>
    ''' DataObj entries kept so that the leave handlers can pass new values for the same keys to
    ''' DataCompare.
    ''' </summary>
    Dim Produkttext(18) As DataObj
    Dim Preis(18) As DataObj
    Dim Einstellung(18) As DataObj
    Dim Variante As DataObj
    Dim Nachkommastellen As DataObj
    Dim Ländercode As DataObj
    Dim Währung As DataObj

    ''' <summary>
    ''' Holds each selection's flag value as a decimal string. It is read from a binary string at
    ''' load, converted with CLng before every bit operation, and turned back into binary only when
    ''' stored or shown.
    ''' </summary>
    Dim intSperrflags(18) As String
    ''' <summary>
    ''' Price per selection as a formatted string; it is filled by Formatausgabe at load and by CStr
    ''' of the spin box value afterwards.
    ''' </summary>
    Dim WahlPreis(18) As String
    ''' <summary>
    ''' Description per selection with an ampersand doubled, so WinForms controls show a literal
    ''' '&amp;' instead of an underlined mnemonic; fraWahlbezeichnung_Leave collapses "&amp;&amp;"
    ''' back to "&amp;" before storing.
    ''' </summary>
    Dim Bezeichnung(18) As String
    ''' <summary>
    ''' TabIndex of the previously highlighted selection button, kept as a string; it is compared
    ''' with TabIndex through implicit conversion so the old button's colour can be reset.
    ''' </summary>
    Dim LetzterIndex As String
    ''' <summary>
    ''' Index 0..18 of the current selection, taken from the clicked button's TabIndex; it starts at
    ''' 0 and every edit handler writes to this slot.
    ''' </summary>
    Dim Wahlnummer As Integer
    Dim intNachkommastellen As Integer
    Dim strWährung As String
    Dim strVariante As String

    ''' <summary>
    ''' Reduced in ZuordnungWerteLesen to the single character before the last '/'; the value "2"
    ''' selects the second provider option when the control is shown.
    ''' </summary>
    Dim strladebetrieb As String
    ''' <summary>
    ''' Price text taken from the end of a provider description in the provider Enter handler.
    ''' </summary>
    Dim PreisAusBezeichnung As String
    ''' <summary>
    ''' One row per CSV data line and five columns: 0 is the group caption, the column matching a
    ''' radio button's TabIndex is its text, and 4 is read as a Boolean that decides whether the
    ''' ELoad bit is set.
    ''' </summary>
    Dim Providerdaten(,) As String
    ''' <summary>
    ''' Decides whether the age-16 checkbox can be used; because Jugendschutz16detect is set after
    ''' the first decision, the value is fixed after the first read.
    ''' </summary>
    Public Jugendschutz16enable As Boolean = False
    Public Jugendschutz16detect As Boolean = False

    '' vendingflags (sperren)
    Const SPF_JS18aus = 64
    Const SPF_JS16aus = 32
    ''' <summary>
    ''' The Freiverkauf and Sperren click handlers clear each other's bit, so at most one of bits 8
    ''' and 1 is set through this control.
    ''' </summary>
    Const SPF_Freiverkauf = 8            '' auf freiverkauf setzen
    Const SPF_Prepaid = 4                '' Vorbezahlung erforderlich
    Const SPF_ELoad = 2                  '' ELoad, nur in Verbindung mit Prepaid !
    Const SPF_Sperren = 1                '' gesperrt

    ''' <summary>
    ''' Twenty-five provider controls are created in advance and declared WithEvents, so one handler
    ''' can list the Enter events of all of them. ErmittleProvider maps CSV row 0..24 to them, which
    ''' limits the list to 25 rows.
    ''' </summary>
    Private WithEvents newProvider1 As New Provider
    Private WithEvents newProvider2 As New Provider
    Private WithEvents newProvider3 As New Provider
    Private WithEvents newProvider4 As New Provider
    Private WithEvents newProvider5 As New Provider
    Private WithEvents newProvider6 As New Provider
    Private WithEvents newProvider7 As New Provider
    Private WithEvents newProvider8 As New Provider
    Private WithEvents newProvider9 As New Provider
    Private WithEvents newProvider10 As New Provider
    Private WithEvents newProvider11 As New Provider
    Private WithEvents newProvider12 As New Provider
    Private WithEvents newProvider13 As New Provider
    Private WithEvents newProvider14 As New Provider
    Private WithEvents newProvider15 As New Provider
    Private WithEvents newProvider16 As New Provider
    Private WithEvents newProvider17 As New Provider
    Private WithEvents newProvider18 As New Provider
    Private WithEvents newProvider19 As New Provider
    Private WithEvents newProvider20 As New Provider
    Private WithEvents newProvider21 As New Provider
    Private WithEvents newProvider22 As New Provider
    Private WithEvents newProvider23 As New Provider
    Private WithEvents newProvider24 As New Provider
    Private WithEvents newProvider25 As New Provider

    ''' <summary>
    ''' The languages "de" and "en" are mapped whatever the region (e.g. "de-DE"). Any other
    ''' culture matches neither, and then no tooltips are set.
    ''' </summary>
    Public Sub New()
        ' The UI culture picks the tooltip language below.
        Dim myculture As System.Globalization.CultureInfo
        myculture = System.Threading.Thread.CurrentThread.CurrentUICulture
        ' The full culture name is the fallback, so for example "fr-FR" stays "fr-FR" and matches
        ' neither tooltip branch.
        CountryCode = myculture.Name

        If myculture.TwoLetterISOLanguageName = "de" Then
            CountryCode = "Deutsch"
        ElseIf myculture.TwoLetterISOLanguageName = "en" Then
            CountryCode = "Englisch"
        End If

        ' Dieser Aufruf ist fuer den Windows Form-Designer erforderlich.
        InitializeComponent()
    End Sub

#Region "Einstellungen"

    ''' <summary>
    ''' Runs on hide as well as on show; only the Visible = True branch does any work. Each time the
    ''' control is shown, the data is read again and the tooltips and provider list are built again.
    ''' </summary>
    Private Sub ZuordnungPL_Kombi_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged

        Try
            Application.DoEvents()
            If Me.Visible Then

                InputLog("Start ZuordnungPL_Kombi")

                MyBase.Cursor = Cursors.WaitCursor                       ' Mauszeiger  auf Sanduhr,  Anzeige die arbeitet
                ' Data is read only under an SCPL parent; under another parent the arrays stay
                ' empty and the later handlers work on unfilled slots.
                If TypeOf Me.ParentForm Is SCPL Then
                    obj = CType(Me.ParentForm, SCPL)
                    If Not obj Is Nothing Then
                        m_IData = obj.getDataObj()
                        ZuordnungWerteLesen()                       ' Daten suchen, Text übertragen, Preise umrechnen in String und formatieren
                    End If
                End If

                CCcontainer.Enabled = False
                ' Clears the tooltips from the previous showing before they are set again, so
                ' switching language or showing the control again leaves no duplicates.
                ToolTipInfo.RemoveAll()
                If CountryCode = "Deutsch" Then
                    Dim controlobjekt As Control
                    Dim optobjekt As RadioButton
                    Dim index As Integer
                    For Each controlobjekt In pnlAnwahl.Controls
                        If TypeOf controlobjekt Is RadioButton Then
                            optobjekt = CType(controlobjekt, RadioButton)
                            index = optobjekt.TabIndex
                            ' A selection button's TabIndex is its array index, so the number
                            ' shown adds 31; TabIndex 0 shows "Wahl 31" and TabIndex 18 shows
                            ' "Wahl 49".
                            ToolTipInfo.SetToolTip(optobjekt, "Wahl " & index + 31)
                        End If
                    Next
                    ToolTipInfo.SetToolTip(dupPreis, "Preis für die Wahl")
                    ToolTipInfo.SetToolTip(chkFreiverkauf, "Einstellung auf Freiverkauf setzen")
                    ToolTipInfo.SetToolTip(chkPrePaid, "Einstellung auf PrePaid setzen")
                    ToolTipInfo.SetToolTip(chkeload, "Einstellung auf ELoad setzen")
                    ToolTipInfo.SetToolTip(chkSperren, "Einstellung auf Sperren setzen")
                    ToolTipInfo.SetToolTip(chkJugendschutz16, "Einstellung auf Jugendschutz aus setzen")
                    ToolTipInfo.SetToolTip(txtDisplay, "Displayanzeige am Automat")
                    ToolTipInfo.SetToolTip(lblBezeichnung, "Artikelbezeichnung mit der die Wahl hinterlegt ist")
                    ToolTipInfo.SetToolTip(cmdweitere, "Weitere Bezeichnungen eingeben")
                    Dim controlobjekt1 As Control
                    Dim controlobjekt2 As Control
                    Dim myoptiobjekt As RadioButton
                    ' Provider radio buttons sit one level deeper, inside GroupBoxes of the
                    ' description frame; their tooltips use each button's current text.
                    For Each controlobjekt1 In fraWahlbezeichnung.Controls
                        If TypeOf controlobjekt1 Is GroupBox Then
                            For Each controlobjekt2 In controlobjekt1.Controls
                                If TypeOf controlobjekt2 Is RadioButton Then
                                    myoptiobjekt = CType(controlobjekt2, RadioButton)
                                    ToolTipInfo.SetToolTip(myoptiobjekt, "Die Wahl auf " & myoptiobjekt.Text & " setzen")
                                End If
                            Next
                        End If
                    Next
                ElseIf CountryCode = "Englisch" Then
                    Dim controlobjekt As Control
                    Dim optobjekt As RadioButton
                    Dim index As Integer

                    For Each controlobjekt In pnlAnwahl.Controls
                        If TypeOf controlobjekt Is RadioButton Then                         ' RadioButton Toolstrip zuorden
                            optobjekt = CType(controlobjekt, RadioButton)
                            index = optobjekt.TabIndex
                            ToolTipInfo.SetToolTip(optobjekt, "Selection " & index + 31)
                        End If
                    Next
                    ToolTipInfo.SetToolTip(dupPreis, "Price for selection")                     ' Preis
                    ToolTipInfo.SetToolTip(chkFreiverkauf, "Set to free vend")
                    ToolTipInfo.SetToolTip(chkPrePaid, "Set to PrePaid")
                    ToolTipInfo.SetToolTip(chkeload, "Set to ELoad")
                    ToolTipInfo.SetToolTip(chkSperren, "Set to locking")
                    ToolTipInfo.SetToolTip(chkJugendschutz16, "Set to disable youth protection")
                    ToolTipInfo.SetToolTip(txtDisplay, "Display text on machine")
                    ToolTipInfo.SetToolTip(lblBezeichnung, "Part description specifying the selection")
                    ToolTipInfo.SetToolTip(cmdweitere, "Further description enter")
                    Dim controlobjekt1 As Control
                    Dim controlobjekt2 As Control
                    Dim myoptiobjekt As RadioButton
                    For Each controlobjekt1 In fraWahlbezeichnung.Controls
                        If TypeOf controlobjekt1 Is GroupBox Then
                            For Each controlobjekt2 In controlobjekt1.Controls
                                If TypeOf controlobjekt2 Is RadioButton Then
                                    myoptiobjekt = CType(controlobjekt2, RadioButton)
                                    ToolTipInfo.SetToolTip(myoptiobjekt, "Set the selection to " & myoptiobjekt.Text)
                                End If
                            Next
                        End If
                    Next
                End If
                MyBase.Cursor = Cursors.Default                            ' Mauszeiger wieder frei, Anzeige die arbeitet
                ' Setting Checked raises CheckedChanged only when the state actually changes, and
                ' both handlers call LadeProvider on any change, including being unchecked.
                ' Switching options can therefore build the provider list more than once, and when
                ' the option is already checked nothing is reloaded.
                If strladebetrieb = "2" Then
                    optAlphyra.Checked = True
                Else
                    optTransact.Checked = True
                End If

                ' From here on, price changes refresh the machine display text; while ProjektStart
                ' is True, the dupPreis handlers skip Displayanzeige.
                ProjektStart = False
            End If
        Catch ex As Exception
            ' Any failure while showing is reported and the control disposes itself.
            Fehler.Meldung(Fehler.Art.KeinFehler, "KeinAutomat", ex.Message, ex.StackTrace)
            MyBase.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Leaving the control is the point where pending changes are offered for saving.
    ''' </summary>
    Public Sub ZuordnungCis500_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Leave

        Try
            InputLog("Ende ZuordnungPL_Kombi")
            Application.DoEvents()
            DataSave()

        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Programmfehler, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

#End Region

#Region "Anwahl und Preis"

    ''' <summary>
    ''' Shared click handler for the 19 selection buttons. It remembers the clicked index, loads
    ''' that slot's price, description and flags into the editors, and marks the matching provider
    ''' button.
    ''' </summary>
    Private Sub optAnwahl1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                Handles optAnwahl10.Click, optAnwahl11.Click, optAnwahl12.Click, _
                optAnwahl13.Click, optAnwahl14.Click, optAnwahl15.Click, optAnwahl16.Click, _
                optAnwahl17.Click, optAnwahl18.Click, optAnwahl19.Click, optAnwahl2.Click, _
                 optAnwahl3.Click, optAnwahl5.Click, optAnwahl4.Click, _
                optAnwahl6.Click, optAnwahl7.Click, optAnwahl8.Click, optAnwahl9.Click, optAnwahl1.Click

        Try

            ' Unchecks every provider button first, so that only the match found below ends up
            ' checked.
            RadioButtonsZurücksetzen()

            Dim Controlobjekt As Control
            Dim rbtnkopfObjekt As Control
            Dim Gruppe As Control
            Dim Optobjekt As RadioButton
            Dim rbtnkopf As Control
            Dim Index As Integer

            lblBezeichnung.Text = Nothing
            '--- alle nothing und die nummer 
            For Each Controlobjekt In pnlAnwahl.Controls                                    ' Farbe der zuletzt gewählten Wahl zurücksetzen
                If TypeOf Controlobjekt Is RadioButton Then
                    Optobjekt = CType(Controlobjekt, RadioButton)
                    ' LetzterIndex is Nothing before the first click, and then no button has its
                    ' colour reset.
                    If Not LetzterIndex = Nothing Then
                        If Optobjekt.TabIndex = LetzterIndex Then
                            Optobjekt.BackColor = Color.LightGray                                   '         -----------  nicht gewählt
                        End If
                    End If
                End If
            Next

            Index = 1


            ' With Option Strict Off, sender is late-bound, so TabIndex and BackColor are resolved
            ' at run time. The button's TabIndex must lie in 0..18 to index the arrays.
            Wahlnummer = sender.TabIndex
            ' Wahlnummer is set before dupPreis.Value is assigned. That assignment raises
            ' ValueChanged, which writes the price back into WahlPreis(Wahlnummer); in the other
            ' order the new price would land in the previous selection's slot.
            LetzterIndex = Wahlnummer
            sender.Backcolor = Color.Yellow
            dupPreis.Value = WahlPreis(Wahlnummer)

            CCcontainer.Enabled = True
            For Each rbtnkopfObjekt In CCcontainer.Controls
                For Each Gruppe In rbtnkopfObjekt.Controls
                    If TypeOf Gruppe Is GroupBox Then
                        For Each rbtnkopf In Gruppe.Controls
                            If TypeOf rbtnkopf Is RadioButton Then
                                ' Both sides hold doubled ampersands, because Bezeichnung is
                                ' doubled at load and LadeProvider doubles them in button texts,
                                ' so a description such as "A&&B" still matches its button.
                                If CType(rbtnkopf, RadioButton).Text = Trim(Bezeichnung(Wahlnummer)) Then
                                    CType(rbtnkopf, RadioButton).Checked = True
                                Else
                                    CType(rbtnkopf, RadioButton).Checked = False
                                End If
                            End If
                        Next
                    End If
                Next
            Next

            lblBezeichnung.Text = Bezeichnung(Wahlnummer)
            ' Each checkbox mirrors one bit. For example, the flags "6" check PrePaid (4) and
            ' ELoad (2) and uncheck the rest. Setting Checked in code does not raise Click, so the
            ' flag value is not rewritten here.
            If (CLng(intSperrflags(Wahlnummer)) And SPF_Freiverkauf) <> 0 Then           '' freiverkauf
                chkFreiverkauf.Checked = True
            Else
                chkFreiverkauf.Checked = False
            End If

            If (CLng(intSperrflags(Wahlnummer)) And SPF_Sperren) <> 0 Then           '' gesperrt
                chkSperren.Checked = True
            Else
                chkSperren.Checked = False
            End If
            If (CLng(intSperrflags(Wahlnummer)) And SPF_JS16aus) <> 0 Then           '' Jugendschutz 16 aus
                chkJugendschutz16.Checked = True
            Else
                chkJugendschutz16.Checked = False
            End If                  ' SPF_JS16aus
            If (CLng(intSperrflags(Wahlnummer)) And SPF_Prepaid) <> 0 Then           '' prepaid
                chkPrePaid.Checked = True
            Else
                chkPrePaid.Checked = False
            End If

            If (CLng(intSperrflags(Wahlnummer)) And SPF_ELoad) <> 0 Then           '' eload
                chkeload.Checked = True
            Else
                chkeload.Checked = False
            End If
            Displayanzeige()

        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Programmfehler, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Checking free vending sets bit 8 and clears the lock bit 1; for example, flags 1 become (1
    ''' Or 8) And Not 1 = 8. The Long result is stored back as its decimal string.
    ''' </summary>
    Private Sub chkFreiverkauf_Click(sender As Object, e As System.EventArgs) Handles chkFreiverkauf.Click

        Try
            Application.DoEvents()
            If chkFreiverkauf.Checked Then                                                                      ' Freiverkauf setzen, Sperren löschen
                intSperrflags(Wahlnummer) = (CLng(intSperrflags(Wahlnummer)) Or SPF_Freiverkauf) And Not SPF_Sperren
                ' Setting Checked in code raises no Click, so the lock handler does not run; the
                ' lock bit was already cleared above.
                chkSperren.Checked = False
            Else
                ' Unchecking clears only bit 8 and leaves the lock bit as it is.
                intSperrflags(Wahlnummer) = CLng(intSperrflags(Wahlnummer)) And Not SPF_Freiverkauf
            End If

        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Programmfehler, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    Private Sub chkSperren_Click(sender As Object, e As System.EventArgs) Handles chkSperren.Click


        Try
            Application.DoEvents()
            If chkSperren.Checked Then                                          ' Sperren setzen, Freiverkauf löschen
                ' The mirror of the free-vending handler: flags 8 become (8 Or 1) And Not 8 = 1.
                intSperrflags(Wahlnummer) = (CLng(intSperrflags(Wahlnummer)) Or SPF_Sperren) And Not SPF_Freiverkauf      ' Negation UND kehrt herr bit um
                chkFreiverkauf.Checked = False
            Else
                intSperrflags(Wahlnummer) = CLng(intSperrflags(Wahlnummer)) And Not SPF_Sperren
            End If

        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Programmfehler, "", ex.Message, ex.StackTrace)
        End Try
    End Sub


    ''' <summary>
    ''' Toggles bit 32 alone; for example, flags 4 become 36 when checked and 4 again when
    ''' unchecked.
    ''' </summary>
    Private Sub chkJugendschutz16_Click(sender As Object, e As System.EventArgs) Handles chkJugendschutz16.Click

        Try
            Application.DoEvents()
            If chkJugendschutz16.Checked Then
                intSperrflags(Wahlnummer) = CLng(intSperrflags(Wahlnummer)) Or SPF_JS16aus
            Else
                intSperrflags(Wahlnummer) = CLng(intSperrflags(Wahlnummer)) And Not SPF_JS16aus
            End If

        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Programmfehler, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Toggles bit 4 alone; the ELoad bit is left as it is.
    ''' </summary>
    Private Sub chkPrepaid_Click(sender As Object, e As System.EventArgs) Handles chkPrePaid.Click


        Try
            Application.DoEvents()
            If chkPrePaid.Checked Then
                intSperrflags(Wahlnummer) = CLng(intSperrflags(Wahlnummer)) Or SPF_Prepaid
            Else
                intSperrflags(Wahlnummer) = CLng(intSperrflags(Wahlnummer)) And Not SPF_Prepaid
            End If

        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Programmfehler, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Toggles bit 2 alone; for example, flags 4 become 6 when checked.
    ''' </summary>
    Private Sub chkEload_Click(sender As Object, e As System.EventArgs) Handles chkeload.Click

        Try
            Application.DoEvents()
            If chkeload.Checked Then
                intSperrflags(Wahlnummer) = CLng(intSperrflags(Wahlnummer)) Or SPF_ELoad
            Else
                intSperrflags(Wahlnummer) = CLng(intSperrflags(Wahlnummer)) And Not SPF_ELoad
            End If

        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Programmfehler, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' The flag value is turned back into a binary string with DecToBin_str, the counterpart of the
    ''' Bin_strToDec used at load, before it goes to DataCompare.
    ''' </summary>
    Private Sub fraEinstellung_Leave(sender As Object, e As EventArgs) Handles fraEinstellung.Leave
        Try
            DataCompare(Einstellung(Wahlnummer), DecToBin_str(CLng(intSperrflags(Wahlnummer))))
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Programmfehler, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' CStr of the Decimal uses the current culture, so 1.5 becomes "1,5" in a German culture.
    ''' fraPreis_Leave converts this string back with DeFormatausgabe.
    ''' </summary>
    Private Sub dupPreis_ValueChanged(sender As Object, e As System.EventArgs) Handles dupPreis.ValueChanged
        Try
            Application.DoEvents()
            WahlPreis(Wahlnummer) = CStr(dupPreis.Value)
            If ProjektStart = False Then
                Displayanzeige()
            End If
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Programmfehler, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Repeats the ValueChanged work on leaving, so a value typed but not yet committed by the spin
    ''' box is still stored in the current slot.
    ''' </summary>
    Private Sub dupPreis_Leave(sender As Object, e As System.EventArgs) Handles dupPreis.Leave
        Try
            Application.DoEvents()
            WahlPreis(Wahlnummer) = CStr(dupPreis.Value)
            If ProjektStart = False Then
                Displayanzeige()
            End If
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Programmfehler, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Converts the display price to the stored format with the configured number of decimals
    ''' before passing it to DataCompare.
    ''' </summary>
    Private Sub fraPreis_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles fraPreis.Leave
        Try
            DataCompare(Preis(Wahlnummer), DeFormatausgabe(WahlPreis(Wahlnummer), intNachkommastellen))
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Programmfehler, "", ex.Message, ex.StackTrace)
        End Try

    End Sub

    ''' <summary>
    ''' Rewrites the caption of the checked selection button in the same form as
    ''' ZuordnungWerteLesen: TabIndex 2 with the text "Card" shows "33)       Card". Any assignment
    ''' to lblBezeichnung.Text triggers this handler.
    ''' </summary>
    Private Sub lblBezeichnung_TextChanged(sender As Object, e As System.EventArgs) Handles lblBezeichnung.TextChanged

        Try
            Application.DoEvents()
            Dim controlobjekt As Control
            Dim optobjekt As RadioButton
            For Each controlobjekt In pnlAnwahl.Controls
                If TypeOf controlobjekt Is RadioButton Then
                    optobjekt = CType(controlobjekt, RadioButton)
                    If optobjekt.Checked Then
                        optobjekt.Text = CStr((optobjekt.TabIndex + 31)) & ")       " & lblBezeichnung.Text
                    End If
                End If
            Next

        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Programmfehler, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Leaving the description frame passes all three values of the current selection to
    ''' DataCompare, not just the description.
    ''' </summary>
    Private Sub fraWahlbezeichnung_Leave(sender As Object, e As System.EventArgs) Handles fraWahlbezeichnung.Leave
        Try
            ' An empty description is stored as a single space.
            If Bezeichnung(Wahlnummer) = Nothing Then Bezeichnung(Wahlnummer) = " "
            Dim Speichertext As String = Bezeichnung(Wahlnummer)
            ' Reverses the display doubling: "A&&B" is stored as "A&B".
            If Not Bezeichnung(Wahlnummer).IndexOf("&&") = -1 Then
                Speichertext = Bezeichnung(Wahlnummer).Replace("&&", "&")
            End If

            ' PadRight fills to at least 16 characters without cutting longer text; "A&B" becomes
            ' "A&B" followed by 13 spaces.
            DataCompare(Produkttext(Wahlnummer), Speichertext.PadRight(16))
            DataCompare(Preis(Wahlnummer), DeFormatausgabe(WahlPreis(Wahlnummer), intNachkommastellen))
            DataCompare(Einstellung(Wahlnummer), DecToBin_str(CLng(intSperrflags(Wahlnummer))))
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Programmfehler, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    Private Sub cmdweitere_Click(sender As Object, e As System.EventArgs) Handles cmdweitere.Click

        Dim neueBezeichnung As String
        Dim zustzliche_zeile_index As Integer
        Try
            ' + binds tighter than &, so Wahlnummer 0 is shown as "Wahl31" in the prompt.
            neueBezeichnung = InputBox("Neue Bezeichnung für die Wahl" & Wahlnummer + 31 & " eingeben:", "Eingabe der Wahlbezeichnung")

            ' Cancel or an empty entry returns "", so the description stays unchanged; the label
            ' is still assigned below.
            If Not (neueBezeichnung = "") Then                                                    'Textfeld nicht leer 
                RadioButtonsZurücksetzen()
                Bezeichnung(Wahlnummer) = neueBezeichnung
                ' Inserting a second '&' at the position found doubles it for display, so "A&B"
                ' becomes "A&&B", in the same way as at load.
                If Not Bezeichnung(Wahlnummer).IndexOf("&"c) = -1 Then
                    zustzliche_zeile_index = Bezeichnung(Wahlnummer).IndexOf("&"c)
                    Bezeichnung(Wahlnummer) = Bezeichnung(Wahlnummer).Insert(zustzliche_zeile_index, "&")
                End If

            End If
            lblBezeichnung.Text = Bezeichnung(Wahlnummer)

        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Programmfehler, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Loads the provider list of mode 2; since this runs on every change of the option, it also
    ''' runs when the option is being unchecked.
    ''' </summary>
    Private Sub optAlphyra_CheckedChanged(sender As Object, e As System.EventArgs) Handles optAlphyra.CheckedChanged
        Try
            LadeProvider(2)
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Programmfehler, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Loads the provider list of mode 1 whenever this option changes, as with the other option.
    ''' </summary>
    Private Sub optTransact_CheckedChanged(sender As Object, e As System.EventArgs) Handles optTransact.CheckedChanged
        Try
            LadeProvider(1)
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Programmfehler, "", ex.Message, ex.StackTrace)
        End Try
    End Sub
#End Region

#Region "DRUCKEN"

    ''' <summary>
    ''' Resets the page counter so each print job starts its Select Case at page 1.
    ''' </summary>
    Private Sub PrintDocument1_BeginPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles PrintDocument1.BeginPrint

        Try
            Application.DoEvents()
            PrintPage = 0

        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Programmfehler, "DruckFehler", ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Draws the whole table on one page. The header row is followed by one row per selection, 15
    ''' units apart, so the 19 rows take 285 units below the header; the columns are placed at +0,
    ''' +75, +300 and +400 from the left margin.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage

        Dim x As Single
        Dim index As Integer
        Dim startX As Single
        Dim startY As Single
        Dim OffsetX As Single
        Dim OffsetY As Single
        Dim TabX As Single
        Try

            OffsetY = 0
            OffsetX = 0
            index = 0
            startX = e.MarginBounds.Left
            ' The first line is placed 75 units above the top margin.
            startY = e.MarginBounds.Top - 75
            x = startX + 210
            TabX = e.MarginBounds.Left + 50

            Application.DoEvents()
            boolDrucken = True

            OffsetY = startY

            printFont = New Font("Arial", 10)
            ÜberschriftFont = New Font("Arial", 12, FontStyle.Bold Or FontStyle.Underline)
            ZwischenüberschriftFont = New Font("Arial", 10, FontStyle.Bold Or FontStyle.Underline)
            ZwischenüberschriftFont1 = New Font("Arial", 10, FontStyle.Bold)
            HeaderFont = New Font("Arial", 10, FontStyle.Bold)

            ' Only case 1 draws, and HasMorePages is set to False there, so a job has exactly one
            ' page.
            PrintPage = PrintPage + 1
            Select Case PrintPage
                Case 1

                    e.Graphics.DrawString(MyResourcetext("ZuordnungHeader"), ÜberschriftFont, Brushes.Black, TabX, OffsetY, New StringFormat)       '- Überschrift   y
                    OffsetY += 30
                    e.Graphics.DrawString(MyResourcetext("ZuordnungExcel1"), HeaderFont, Brushes.Black, startX, OffsetY, New StringFormat)       '- Überschrift   y
                    e.Graphics.DrawString(fraWahlbezeichnung.Text.Trim, HeaderFont, Brushes.Black, startX + 75, OffsetY, New StringFormat)         '- Überschrift   y
                    e.Graphics.DrawString(fraPreis.Text.Trim, HeaderFont, Brushes.Black, startX + 300, OffsetY, New StringFormat)         '- Überschrift   y
                    e.Graphics.DrawString(fraEinstellung.Text.Trim, HeaderFont, Brushes.Black, startX + 400, OffsetY, New StringFormat)       '- Überschrift   y
                    OffsetY += 15
                    For index = 0 To 18

                        e.Graphics.DrawString(CStr(index + 31), printFont, Brushes.Black, startX, OffsetY, New StringFormat)              ' Wahlnummer
                        e.Graphics.DrawString(Bezeichnung(index), printFont, Brushes.Black, startX + 75, OffsetY, New StringFormat)            ' Wahlbezeichnung
                        e.Graphics.DrawString(WahlPreis(index) & " " & strWährung, printFont, Brushes.Black, startX + 300, OffsetY, New StringFormat)            ' Preis
                        ' The flags are printed in their binary form, the same as the stored
                        ' setting.
                        e.Graphics.DrawString(DecToBin_str(CLng(intSperrflags(index))), printFont, Brushes.Black, startX + 400, OffsetY, New StringFormat)            ' Einstellung
                        OffsetY = OffsetY + 15

                    Next
                    e.HasMorePages = False

            End Select

            boolDrucken = False

        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Programmfehler, "DruckFehler", ex.Message, ex.StackTrace)
        Finally
            If Not printFont Is Nothing Then printFont.Dispose()
            If Not ÜberschriftFont Is Nothing Then ÜberschriftFont.Dispose()
            If Not ZwischenüberschriftFont Is Nothing Then ZwischenüberschriftFont.Dispose()
            If Not ZwischenüberschriftFont1 Is Nothing Then ZwischenüberschriftFont1.Dispose()
            If Not HeaderFont Is Nothing Then HeaderFont.Dispose()
        End Try

    End Sub

#End Region


#Region "Export ach Excel"

    ''' <summary>
    ''' Writes the same table as the printout to an .xls file, using a title row 0, a header row 2
    ''' and data rows 3 to 21. The chosen directory is remembered for the next export.
    ''' </summary>
    Public Sub ExportOnExcel()
        Dim Row As Integer
        Dim Status1 As Status
        Dim index As Integer
        Dim Book As C1XLBook
        Dim style_Text As XLStyle
        Dim style_Überschrift As XLStyle
        Dim style_Zwischenüberschrift As XLStyle
        Dim style_Zwischenüberschrift1 As XLStyle
        Dim style_Text1 As XLStyle
        Dim style_Farbe As XLStyle
        Dim c As XLColumn
        Dim sheet As XLSheet
        Dim myFileInfo As FileInfo
        Dim Dateiname As String
        Dim col As XLColumn
        Try
            Row = 2
            Status1 = New Status
            Book = New C1XLBook
            style_Überschrift = New XLStyle(Book)
            'Fontfarbe und Typ und Größe für die überschriftenmitgegebener Größe
            style_Überschrift.Font = New Font("Arial", 12, FontStyle.Bold Or FontStyle.Underline)
            style_Überschrift.ForeColor = Color.Brown

            style_Zwischenüberschrift = New XLStyle(Book)
            style_Zwischenüberschrift.Font = New Font("Arial", 11, FontStyle.Bold Or FontStyle.Underline)
            style_Zwischenüberschrift.ForeColor = Color.Blue

            style_Zwischenüberschrift1 = New XLStyle(Book)
            style_Zwischenüberschrift1.Font = New Font("Arial", 10, FontStyle.Bold Or FontStyle.Underline)
            style_Zwischenüberschrift1.ForeColor = Color.Black

            style_Text1 = New XLStyle(Book)
            style_Text1.Font = New Font("Arial", 10, FontStyle.Bold)
            style_Text1.ForeColor = Color.Black

            style_Text = New XLStyle(Book)
            style_Text.Font = New Font("Arial", 10, FontStyle.Regular)
            style_Text.ForeColor = Color.Black

            style_Farbe = New XLStyle(Book)
            style_Farbe.Font = New Font("Arial", 10, FontStyle.Regular)
            style_Farbe.ForeColor = Color.Black
            style_Farbe.SetBorderStyle(XLLineStyleEnum.Thin)

            ' The styles created above reference this book, so they still apply after Clear.
            Book.Clear()                                    ' alles löschen

            SaveFileDialog1.Filter = "Exceldatei (*.xls)|*.xls|All files (*.*)|*.*"
            SaveFileDialog1.FilterIndex = 1
            SaveFileDialog1.OverwritePrompt = True
            ' With RestoreDirectory False the dialog starts from ExcelpfadKonfiguration, which is
            ' updated after each successful choice.
            SaveFileDialog1.RestoreDirectory = False                    'erster Start aus Programmverzeichnis, danach immer aus dem letzten verzeichnis
            SaveFileDialog1.InitialDirectory = ExcelpfadKonfiguration

            If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then

                Status1.Show()
                myFileInfo = New FileInfo(SaveFileDialog1.FileName)                                    ' zugriff auf pfad, verzeichnis und name
                Dateiname = SaveFileDialog1.FileName                                                  ' Pfad und Name abspeichern

                ExcelpfadKonfiguration = myFileInfo.DirectoryName                                    ' Verzeichnis letzten Speicherort merken
                ' SaveSetting keeps the directory under the Visual Basic application settings for
                ' "AppExcel", so it survives a restart.
                SaveSetting("AppExcel", "SectionExcel", "KeyExcelKonfiguration", ExcelpfadKonfiguration)
                sheet = Book.Sheets(0)
                sheet.Name = "Tabelle1"
                Status1.prgStatus.Value += 10
                Application.DoEvents()
                index = 0
                c = sheet.Columns(4)
                ' Widths are set only for the first four columns; any further column keeps its
                ' default width.
                For Each col In sheet.Columns
                    Select Case index
                        Case 0
                            col.Width = 1400
                        Case 1
                            col.Width = 2200
                        Case 2
                            col.Width = 1400
                        Case 3
                            col.Width = 1800
                    End Select
                    index += 1
                Next

                sheet(0, 0).SetValue(MyResourcetext("ZuordnungHeader"), style_Überschrift)
                sheet(Row, 0).SetValue(MyResourcetext("ZuordnungExcel1"), style_Text1)          ' Überschriften
                sheet(Row, 1).SetValue(fraWahlbezeichnung.Text.Trim, style_Text1)
                sheet(Row, 2).SetValue(fraPreis.Text.Trim, style_Text1)
                sheet(Row, 3).SetValue(fraEinstellung.Text.Trim, style_Text1)
                For index = 0 To 18
                    Row = Row + 1
                    ' The progress bar grows by 10 at the start, 4 per row (76 in total) and 14 at
                    ' the end, 100 altogether.
                    Status1.prgStatus.Value += 4
                    sheet(Row, 0).SetValue(Convert.ToString(index + 31), style_Farbe)
                    sheet(Row, 1).SetValue(Bezeichnung(index), style_Farbe)
                    sheet(Row, 2).SetValue(WahlPreis(index) & " " & strWährung, style_Farbe)
                    sheet(Row, 3).SetValue(DecToBin_str(CLng(intSperrflags(index))), style_Farbe)

                Next

                Status1.prgStatus.Value += 14
                Application.DoEvents()

                ' The existing file is deleted before Book.Save writes the new one; the dialog has
                ' already asked about overwriting.
                If File.Exists(Dateiname) Then
                    System.IO.File.Delete(Dateiname)
                End If
                Book.Save(Dateiname)
                Status1.Close()
                MyMsg(MyResourcetext("Excelnachricht"), MsgBoxStyle.Information)
            End If
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Programmfehler, "ExcelSchreibFehler", ex.Message, ex.StackTrace)
            ' Closes the progress window, which may already be open when the failure occurs.
            If Not Status1 Is Nothing Then Status1.Close()
        End Try
    End Sub

#End Region

#Region "Daten für alle Formen lesen"
    ' -----------------------------------------------------------------------------------
    ' --- Global: nur für Formen, nicht für Reports
    ' -----------------------------------------------------------------------------------
    '----------------------------------------
    ' Zuordnung lesen Werte aufbereiten
    '----------------------------------------
    Public Sub ZuordnungWerteLesen()
        Dim zähler As Integer
        Dim Text1 As String
        Dim Nummer As Integer
        Dim controlobjekt As Control
        Dim optobjekt As RadioButton
        Dim index As Integer
        Try
            zähler = 0
            ' The "Nachkommastellen", "Waehrung" and "Ladebetrieb" entries come from the data
            ' object; the number of decimals must convert with CInt.
            Nachkommastellen = m_IData("Nachkommastellen")
            Währung = m_IData("Waehrung")
            ladebetriebObj = m_IData("Ladebetrieb")
            intNachkommastellen = CInt(Nachkommastellen.m_strValue)
            strWährung = ConvertWährung(Währung.m_strValue)
            strladebetrieb = ladebetriebObj.m_strValue
            ' A value containing "UNKNOWN" is kept whole and so never equals "2", which selects
            ' the first option. Otherwise the single character before the last '/' is kept; for
            ' example "AB1/CD" yields "1".
            If Not IsNothing(strladebetrieb) Then
                If strladebetrieb.IndexOf("UNKNOWN") = -1 Then
                    strladebetrieb = strladebetrieb.Substring(strladebetrieb.LastIndexOf("/") - 1, 1)         '/AN
                End If
            End If

            Label2.Text = strWährung

            ' The spin box's decimals and step follow the configured decimals, so the prices in
            ' WahlPreis and the control stay consistent.
            dupPreis.DecimalPlaces = intNachkommastellen                            'Komma bekommt es vom Rechner
            dupPreis.Increment = PreisincrementGalravan(intNachkommastellen)
            Application.DoEvents()

            SperrzeitenAktiv = m_IData("Sperrzeiten0")

            ' Index 0..18 maps to the key suffix 31..49, so index 0 reads "WahlBez_31",
            ' "WahlPreis_31", "SperrenWahl_31" and "WahlSchacht_31".
            For index = 0 To 18
                Produkttext(index) = m_IData("WahlBez_" & CStr(index + 31))
                Preis(index) = m_IData("WahlPreis_" & CStr(index + 31))
                Einstellung(index) = m_IData("SperrenWahl_" & CStr(index + 31))
                WahlZuSchacht(index) = m_IData("WahlSchacht_" & CStr(index + 31))
                ' The setting is stored in binary form; here it is kept as a decimal string, which
                ' the click handlers then convert with CLng.
                intSperrflags(index) = CStr(Bin_strToDec(Einstellung(index).m_strValue))
                ' The stored price is read with CSng, which follows the current culture, and then
                ' reformatted with the configured number of decimals.
                WahlPreis(index) = Formatausgabe(CSng(Preis(index).m_strValue), intNachkommastellen)         ' umwandeln in Preisausgabe, mit DE Decimal
                Bezeichnung(index) = Produkttext(index).m_strValue

                ' Default shaft text with two digits, "31" to "49".
                Text1 = String.Format("{0:00}", Int(index + 31))
                ' An empty shaft entry gets the selection's own number and is marked as changed
                ' through m_bChangeValue, so the default is part of the next save.
                If WahlZuSchacht(index).m_strValue = Nothing Then
                    WahlZuSchacht(index).m_strValue = Text1
                    WahlZuSchacht(index).m_strChangedValue = Text1
                    WahlZuSchacht(index).m_bChangeValue = True
                End If

                ' Counts settings stored as exactly 8 binary characters.
                If Einstellung(index).m_strValue <> Nothing Then
                    If Einstellung(index).m_strValue.Trim.Length = 8 Then                ' 8 bit eingestellt wegen Jugendschutz 16?, 
                        zähler = zähler + 1
                    End If
                End If
            Next

            ' Decided only on the first read. The age-16 checkbox is enabled when at least 4
            ' selections hold 8-character settings or expert mode is on, and the decision then
            ' stays fixed for later showings.
            If Jugendschutz16detect = False Then
                If zähler >= 4 Or ModusExpert Then
                    Jugendschutz16enable = True
                    chkJugendschutz16.Enabled = True
                Else
                    Jugendschutz16enable = False
                    chkJugendschutz16.Enabled = False
                End If
                Jugendschutz16detect = True
            End If

            ' "0" disables the whole settings frame; any other value, including an empty one,
            ' enables it.
            If SperrzeitenAktiv.m_strValue = "0" Then                               ' keine Sperrzeiten abgesetzt, nur auf dem Zweien und nicht automat??
                fraEinstellung.Enabled = False
            Else
                fraEinstellung.Enabled = True
            End If

            For Each controlobjekt In pnlAnwahl.Controls
                If TypeOf controlobjekt Is RadioButton Then
                    optobjekt = CType(controlobjekt, RadioButton)
                    ' Doubles an ampersand in each description so the button and label show it
                    ' literally; fraWahlbezeichnung_Leave collapses it again before storing.
                    If Not Bezeichnung(optobjekt.TabIndex) = Nothing Then
                        If Not Bezeichnung(optobjekt.TabIndex).IndexOf("&"c) = -1 Then
                            Nummer = Bezeichnung(optobjekt.TabIndex).IndexOf("&"c)
                            Bezeichnung(optobjekt.TabIndex) = Bezeichnung(optobjekt.TabIndex).Insert(Nummer, "&")
                        End If
                    End If
                    ' Caption format "31)       text", the same one lblBezeichnung_TextChanged
                    ' uses later.
                    optobjekt.Text = CStr((optobjekt.TabIndex + 31)) & ")       " & Bezeichnung(optobjekt.TabIndex)
                End If
            Next
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.KeinFehler, "", ex.Message, ex.StackTrace)
        End Try

    End Sub

#End Region

#Region "Displayanzeige"

    ''' <summary>
    ''' Builds the two lines of machine display text for the current selection from its number, the
    ''' spin box price and its target shaft.
    ''' </summary>
    Public Sub Displayanzeige()             ' Anwahlbereich links

        Dim Text(1) As String
        Try
            Application.DoEvents()

            Text(0) = "Wahl " & String.Format("{0:D2}", (Wahlnummer + 31)) & "                                     " & String.Format("{0,4:F}", dupPreis.Value) & " " & strWährung
            ' The shaft value is a string, so the D2 specifier has no effect; the two digits come
            ' from the stored value, such as the default "31" set in ZuordnungWerteLesen.
            Text(1) = "zuSchacht: " & String.Format("{0:D2}", WahlZuSchacht(Wahlnummer).m_strValue)
            txtDisplay.Lines = Text

        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.KeinFehler, "", ex.Message, ex.StackTrace)
        End Try

    End Sub
#End Region

#Region "Daten werden am Ende der Maske nach Änderung gefragt"
    '-- Nur das Öffnen einer anderen Maske möglich, oder verlassen der MAske      --
    '-- innerhalb der Maske oder in andere Maske keine Nachfrage                  --
    '----------------------------------------------------------------
    '   gibt es Änderungen, dann zeiSrWrite
    '----------------------------------------------------------------

    Public Sub DataSave()
        ' Asks only when ÄnderungVorhanden reports changes. A Yes answer commits them with
        ' SetÄnderungen; any other answer goes to ResetÄnderung, which is also called after the
        ' commit.
        Dim merker As MsgBoxResult
        Try
            Application.DoEvents()

            If ÄnderungVorhanden(m_IData) Then
                merker = Datenänderung()
                If merker = MsgBoxResult.Yes Then
                    SetÄnderungen(m_IData)
                Else
                    ResetÄnderung(m_IData)
                End If
                ResetÄnderung(m_IData)
            End If
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.KeinFehler, "", ex.Message, ex.StackTrace)
        End Try

    End Sub

#End Region

#Region "RadioButtonsZurücksetzen"

    Public Sub RadioButtonsZurücksetzen()
        Dim rbtnkopfObjekt As Control
        Dim Gruppe As Control
        Dim rbtnkopf As Control
        Dim Optobjekt As RadioButton

        ' Walks three levels, provider control, then GroupBox, then RadioButton, and unchecks
        ' every provider button so that only one can be checked afterwards.
        For Each rbtnkopfObjekt In CCcontainer.Controls
            For Each Gruppe In rbtnkopfObjekt.Controls
                If TypeOf Gruppe Is GroupBox Then
                    For Each rbtnkopf In Gruppe.Controls
                        If TypeOf rbtnkopf Is RadioButton Then
                            Optobjekt = CType(rbtnkopf, RadioButton)
                            Optobjekt.Checked = False
                        End If
                    Next

                End If
            Next
        Next

    End Sub

#End Region

#Region "Wahl zu Schacht zwischen 31 und  49"

    ''' <summary>
    ''' Returns the TabIndex of the GroupBox that holds the checked provider button, which
    ''' LadeProvider set to its CSV row. It returns 0 when no button is checked, and the last match
    ''' if more than one is checked.
    ''' </summary>
    Public Function BezeichnungAuswerten() As Short

        Dim rbtnkopfObjekt As Control
        Dim Gruppe As Control
        Dim rbtnkopf As Control
        Dim Optobjekt As RadioButton
        Dim nummer As Short
        Try
            For Each rbtnkopfObjekt In CCcontainer.Controls
                For Each Gruppe In rbtnkopfObjekt.Controls
                    If TypeOf Gruppe Is GroupBox Then
                        For Each rbtnkopf In Gruppe.Controls
                            If TypeOf rbtnkopf Is RadioButton Then
                                Optobjekt = CType(rbtnkopf, RadioButton)
                                If Optobjekt.Checked Then
                                    nummer = CShort(Gruppe.TabIndex)
                                End If
                            End If
                        Next

                    End If
                Next
            Next

            Return nummer

        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Programmfehler, "", ex.Message, ex.StackTrace)
        End Try
    End Function

#End Region

#Region "Provider laden"
    ''' <summary>
    ''' Builds the provider list from a CSV file under Base: mode 1 reads the first file and any
    ''' other value the second. The header line is skipped and each following line becomes one
    ''' provider group; its fields go into Providerdaten and then into the group caption and button
    ''' texts.
    ''' </summary>
    Public Sub LadeProvider(ByVal Ladebetrieb As Short)

        Dim strLine As String
        Dim rbtnkopfObjekt As Control
        Dim Gruppe As Control
        Dim RadBtn As Control

        Dim strfields() As String
        Dim dateninhalt() As String
        Dim Anzahlzeilen As Integer
        Dim Datei As StreamReader
        Dim Spalte As Integer
        Dim Zeile As Integer

        Dim fileName As String
        Dim aProvider As Provider
        Dim Auszutauschen As Integer

        Dim GroupboxObjekt As GroupBox
        Dim RadioBtn As RadioButton
        Dim AnzahlRadiobtn As Integer

        Try
            ' Removes the groups of the previous load; the same 25 instances are added again
            ' below.
            CCcontainer.Controls.Clear()
            If Ladebetrieb = 1 Then
                fileName = Base & "\TransactProv.csv"
            Else
                fileName = Base & "\AlphyraProv.csv"
            End If
            '--- Kopfdatei Lesen und die Werte herausfinden
            Datei = New IO.StreamReader(fileName, System.Text.Encoding.Default)
            strLine = Datei.ReadLine() ' Lese Kopfzeile
            ' Reads the rest after the header in one piece, using the system's default ANSI
            ' encoding.
            strLine = Datei.ReadToEnd                                                   ' gesamte Datei
            Datei.Close()

            ' Splits on LF only; the CR left by CRLF line ends is removed by the Trim applied to
            ' each field below. The outer Trim drops a trailing line break, so no empty last row
            ' is created.
            strfields = strLine.Trim.Split(vbLf)                                        ' jede Zeile
            ' Anzahlzeilen is the last row index, so 3 data lines give rows 0..2 and a 3 by 5
            ' Providerdaten array.
            Anzahlzeilen = strfields.Length - 1
            ReDim Providerdaten(Anzahlzeilen, 4)

            Zeile = 0
            For Auszutauschen = 0 To Anzahlzeilen

                aProvider = New Provider                                                ' neue Group mit Provider erzeugen
                ' The new instance is replaced at once by the prebuilt control for this row; rows
                ' beyond 24 get Nothing, and then the layout below throws and loading ends in the
                ' Catch.
                aProvider = ErmittleProvider(Auszutauschen)

                With aProvider
                    ' The groups are stacked 45 units apart: row 0 at y 0, row 1 at 45, row 2 at
                    ' 90.
                    .Location = New Point(4, Zeile)
                    .Height = 44
                    .Width = 372
                    ' The inner group's TabIndex carries the row number; BezeichnungAuswerten and
                    ' the caption lookup below read it back.
                    .fraProvider.TabIndex = Auszutauschen
                    CCcontainer.Controls.Add(aProvider)                                 ' Control zufügen
                End With

                Zeile += 45
                ' Each row must have at least five ';'-separated fields; a shorter row throws when
                ' it is copied, and loading stops in the Catch.
                dateninhalt = strfields(Auszutauschen).Split(";")                       ' jede Zeile in Felder zerlegen
                If Not IsNothing(dateninhalt(0)) Then
                    For Spalte = 0 To 4                                                 ' Die Inhalte entgegen nehmen
                        Providerdaten(Auszutauschen, Spalte) = dateninhalt(Spalte).Trim
                    Next
                End If
            Next

            For Each rbtnkopfObjekt In CCcontainer.Controls                                         ' Überschrift und Zuordnung prüfen
                For Each Gruppe In rbtnkopfObjekt.Controls
                    If TypeOf Gruppe Is GroupBox Then
                        GroupboxObjekt = CType(Gruppe, GroupBox)
                        AnzahlRadiobtn = Providerdaten.GetLength(0) - 1

                        If Not Providerdaten(GroupboxObjekt.TabIndex, 0) Is Nothing Then
                            GroupboxObjekt.Text = Providerdaten(GroupboxObjekt.TabIndex, 0)
                        End If

                        For Each RadBtn In Gruppe.Controls
                            If TypeOf RadBtn Is RadioButton Then
                                RadioBtn = CType(RadBtn, RadioButton)
                                ' In VB a Nothing string equals String.Empty, so both missing and
                                ' empty fields hide the button. The field is chosen by the
                                ' button's TabIndex as column.
                                If Not Providerdaten(rbtnkopfObjekt.TabIndex, RadioBtn.TabIndex) = String.Empty Then
                                    RadioBtn.Visible = True                                                                         ' anzeigen
                                    RadioBtn.Text = Providerdaten(rbtnkopfObjekt.TabIndex, RadioBtn.TabIndex).ToString             ' Text einlesen
                                    ' A literal '&' from the file is doubled so the button shows
                                    ' it instead of an underlined mnemonic; the click handler
                                    ' compares against these doubled texts.
                                    If Not RadioBtn.Text.IndexOf("&") = -1 Then                                                      ' enthält&
                                        RadioBtn.Text = RadioBtn.Text.Replace("&", "&&")
                                    End If

                                Else
                                    RadioBtn.Visible = False                                                                         '   nicht anzeigen
                                End If
                            End If
                        Next
                    End If
                Next
            Next

        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Programmfehler, "", ex.Message, ex.StackTrace)
        End Try


    End Sub

    ''' <summary>
    ''' Maps CSV row 0..24 to the prebuilt provider controls 1..25 and returns Nothing for any other
    ''' index.
    ''' </summary>
    Private Function ErmittleProvider(ByVal Index As Integer) As Provider
        Try

            Select Case Index
                Case 0
                    Return newProvider1
                Case 1
                    Return newProvider2
                Case 2
                    Return newProvider3
                Case 3
                    Return newProvider4
                Case 4
                    Return newProvider5
                Case 5
                    Return newProvider6
                Case 6
                    Return newProvider7
                Case 7
                    Return newProvider8
                Case 8
                    Return newProvider9
                Case 9
                    Return newProvider10
                Case 10
                    Return newProvider11
                Case 11
                    Return newProvider12
                Case 12
                    Return newProvider13
                Case 13
                    Return newProvider14
                Case 14
                    Return newProvider15
                Case 15
                    Return newProvider16
                Case 16
                    Return newProvider17
                Case 17
                    Return newProvider18
                Case 18
                    Return newProvider19
                Case 19
                    Return newProvider20
                Case 20
                    Return newProvider21
                Case 21
                    Return newProvider22
                Case 22
                    Return newProvider23
                Case 23
                    Return newProvider24
                Case 24
                    Return newProvider25
                Case Else
                    Return Nothing
            End Select
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Programmfehler, "", ex.Message, ex.StackTrace)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Runs when any provider button is entered. It assigns that provider's text to the current
    ''' selection, overwrites the selection's flags and takes a price from the end of the text.
    ''' Nothing happens if the button is already checked.
    ''' </summary>
    Private Sub optProvider1_Enter(sender As Object, e As System.EventArgs) _
            Handles newProvider1.Prov1_Enter, newProvider2.Prov1_Enter, newProvider3.Prov1_Enter, newProvider4.Prov1_Enter, newProvider5.Prov1_Enter, newProvider6.Prov1_Enter, newProvider7.Prov1_Enter, newProvider8.Prov1_Enter,
                    newProvider9.Prov1_Enter, newProvider10.Prov1_Enter, newProvider11.Prov1_Enter, newProvider12.Prov1_Enter, newProvider13.Prov1_Enter, newProvider14.Prov1_Enter, newProvider15.Prov1_Enter, newProvider16.Prov1_Enter,
                    newProvider17.Prov1_Enter, newProvider18.Prov1_Enter, newProvider19.Prov1_Enter, newProvider20.Prov1_Enter, newProvider21.Prov1_Enter, newProvider22.Prov1_Enter, newProvider23.Prov1_Enter, newProvider24.Prov1_Enter,
                    newProvider1.Prov2_Enter, newProvider2.Prov2_Enter, newProvider3.Prov2_Enter, newProvider4.Prov2_Enter, newProvider5.Prov2_Enter, newProvider6.Prov2_Enter, newProvider7.Prov2_Enter, newProvider8.Prov2_Enter,
                    newProvider9.Prov2_Enter, newProvider10.Prov2_Enter, newProvider11.Prov2_Enter, newProvider12.Prov2_Enter, newProvider13.Prov2_Enter, newProvider14.Prov2_Enter, newProvider15.Prov2_Enter, newProvider16.Prov2_Enter,
                    newProvider17.Prov2_Enter, newProvider18.Prov2_Enter, newProvider19.Prov2_Enter, newProvider20.Prov2_Enter, newProvider21.Prov2_Enter, newProvider22.Prov2_Enter, newProvider23.Prov2_Enter, newProvider24.Prov2_Enter,
                    newProvider1.Prov3_Enter, newProvider2.Prov3_Enter, newProvider3.Prov3_Enter, newProvider4.Prov3_Enter, newProvider5.Prov3_Enter, newProvider6.Prov3_Enter, newProvider7.Prov3_Enter, newProvider8.Prov3_Enter,
                    newProvider9.Prov3_Enter, newProvider10.Prov3_Enter, newProvider11.Prov3_Enter, newProvider12.Prov3_Enter, newProvider13.Prov3_Enter, newProvider14.Prov3_Enter, newProvider15.Prov3_Enter, newProvider16.Prov3_Enter,
                    newProvider17.Prov3_Enter, newProvider18.Prov3_Enter, newProvider19.Prov3_Enter, newProvider20.Prov3_Enter, newProvider21.Prov3_Enter, newProvider22.Prov3_Enter, newProvider23.Prov3_Enter, newProvider24.Prov3_Enter,
                    newProvider25.Prov1_Enter, newProvider25.Prov2_Enter, newProvider25.Prov3_Enter


        Dim JsAktiv As Boolean
        Dim SperrwertJs16 As Integer
        Dim Parent As Short

        Try

            ' sender is late-bound, so checked and Text are resolved at run time on the
            ' RadioButton that raised the event.
            If sender.checked = False Then
                RadioButtonsZurücksetzen()
                sender.checked = True
                Bezeichnung(Wahlnummer) = sender.Text
                ' The age-16 bit is included only when the checkbox was enabled at load.
                If Jugendschutz16enable = True Then
                    SperrwertJs16 = SPF_JS16aus
                    JsAktiv = True
                Else
                    SperrwertJs16 = 0
                    JsAktiv = False
                End If

                ' The group's CSV row decides the flags. Column 4 is converted from a string to a
                ' Boolean, so "True" or "1" gives True and "False" or "0" gives False.
                Parent = BezeichnungAuswerten()
                If Providerdaten(Parent, 4) Then
                    chkFreiverkauf.Checked = False
                    chkPrePaid.Checked = True
                    chkeload.Checked = True
                    chkSperren.Checked = False
                    chkJugendschutz16.Checked = JsAktiv
                    ' For example, with age-16 enabled the value is 32 Or 4 Or 2 = 38, and without
                    ' it 4 Or 2 = 6. Any free-vending or lock bit set before is dropped.
                    intSperrflags(Wahlnummer) = SperrwertJs16 Or SPF_Prepaid Or SPF_ELoad
                Else
                    chkFreiverkauf.Checked = False
                    chkPrePaid.Checked = True
                    chkeload.Checked = False
                    chkSperren.Checked = False
                    chkJugendschutz16.Checked = JsAktiv
                    ' Prepaid only: 36 with age-16 enabled, 4 without it.
                    intSperrflags(Wahlnummer) = SperrwertJs16 Or SPF_Prepaid
                End If

                ' Assigning the label raises lblBezeichnung_TextChanged, which rewrites the
                ' checked selection button's caption.
                lblBezeichnung.Text = sender.Text
                ' Takes the price from the end of the description: the last two characters if
                ' numeric ("Card 15" gives 15), else the last one, else 10. IsNumeric accepts a
                ' leading space, so "Card 5" yields " 5", which becomes 5.
                If IsNumeric(Bezeichnung(Wahlnummer).Substring(Bezeichnung(Wahlnummer).Length - 2)) Then
                    PreisAusBezeichnung = Bezeichnung(Wahlnummer).Substring(Bezeichnung(Wahlnummer).Length - 2)
                Else
                    If IsNumeric(Bezeichnung(Wahlnummer).Substring(Bezeichnung(Wahlnummer).Length - 1)) Then
                        PreisAusBezeichnung = Bezeichnung(Wahlnummer).Substring(Bezeichnung(Wahlnummer).Length - 1)
                    Else
                        PreisAusBezeichnung = "10"
                    End If
                End If

                WahlPreis(Wahlnummer) = PreisAusBezeichnung
                ' The assignment raises ValueChanged, which stores CStr of the value in the same
                ' slot again and refreshes the display. A value outside the spin box's
                ' Minimum..Maximum throws and is reported by the Catch.
                dupPreis.Value = CDec(PreisAusBezeichnung)

            End If
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Programmfehler, "", ex.Message, ex.StackTrace)
        End Try
    End Sub
#End Region

End Class
