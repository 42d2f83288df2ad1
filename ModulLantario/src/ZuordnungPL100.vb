' Edits the assignment of 25 machine selections to product descriptions, prices and lock flags,
' and prints that assignment or exports it to an Excel sheet. When the control becomes visible it
' takes the CIData of its parent PL100 form and copies the values into parallel arrays indexed 0
' to 24. It then selects the loading mode, whose CheckedChanged handlers build the provider groups
' from a CSV file. Clicking a selection button makes its index the current Wahlnummer and loads
' that entry into the editing controls, and the checkbox, price and provider events write back
' into the arrays. Leaving the frames passes the entry to DataCompare, and leaving the control
' runs DataSave.
Imports C1.C1Excel
Imports BasisModul
Imports FehlerMeldung
Imports FehlerMeldung.Fehler
Imports FehlerArt = FehlerMeldung.Fehler.Art
Imports GarreZo.protokolle
Imports System.IO
Imports System.Drawing.Printing
Imports System.Runtime.InteropServices
Imports Microsoft.VisualBasic.Compatibility

Partial Public Class ZuordnungPL100

    ''' <summary>
    ''' Fonts for the printed page. PrintDocument1_PrintPage creates them at the start of each page
    ''' and disposes them in its Finally block, so between pages they hold no usable font.
    ''' </summary>
    Private printFont As System.Drawing.Font
    Private ÜberschriftFont As System.Drawing.Font
    Private ZwischenüberschriftFont As System.Drawing.Font
    Private ZwischenüberschriftFont1 As System.Drawing.Font
    Private HeaderFont As System.Drawing.Font
    ''' <summary>
    ''' Page counter for printing. BeginPrint resets it to 0 and each PrintPage call increments it
    ''' first, so the first page sees 1.
    ''' </summary>
    Private PrintPage As Integer      'Druckseite

    Private obj As PL100    'obj is the parentform object
    Private m_IData As CIData   'IData object:hold the CIdata of this object form device
    Private ToolTipInfo As New ToolTip()    'Tooltip unter ActiveX-Control im Listing
    Private boolDrucken As Boolean

    ''' <summary>
    ''' DataObj entries taken from m_IData by ZuordnungWerteLesen. The arrays hold one entry per
    ''' selection: index 0 for selection 1 up to index 24 for selection 25, matching the key
    ''' suffixes _1 to _25.
    ''' </summary>
    Private ladebetriebObj As DataObj
    Private SperrzeitenAktiv As DataObj
    ''' <summary>
    ''' Machine slot per selection. An empty or "00" value is replaced by the two-digit selection
    ''' number when read, and Displayanzeige shows the slot on its second line.
    ''' </summary>
    Private WahlZuSchacht(24) As DataObj
    Private Produkttext(24) As DataObj
    Private Artikelnummer(24) As DataObj
    Private Preis(24) As DataObj
    Private Einstellung(24) As DataObj
    Private Variante As DataObj
    Private Nachkommastellen As DataObj
    Private Ländercode As DataObj
    Private Währung As DataObj

    ''' <summary>
    ''' Working copy of each selection's lock settings as a bit set built from the SPF_ constants.
    ''' It is decoded from the binary string in SperrenWahl_n and passed back through DecToBin_str.
    ''' Example: 38 = 32 Or 4 Or 2 means youth protection 16 off, PrePaid and ELoad.
    ''' </summary>
    Private intSperrflags(24) As Integer   'Sperrzeitenflags Flaggen für Bits
    ''' <summary>
    ''' Prices are kept as text. They are converted to Decimal for dupPreis and to Single for
    ''' DeFormatausgabe, so the text must always parse as a number.
    ''' </summary>
    Private WahlPreis(24) As String        ' Preis für die Wahlen
    ''' <summary>
    ''' Display descriptions. An ampersand is kept doubled here so that WinForms controls show it
    ''' literally instead of as a mnemonic; fraWahlbezeichnung_Leave reduces it again before handing
    ''' the text on.
    ''' </summary>
    Private Bezeichnung(24) As String      ' Bezeichnung der Wahlen

    ''' <summary>
    ''' TabIndex of the previously highlighted selection button, stored as a string. It is compared
    ''' with Integer TabIndex values through implicit conversion and stays empty until the first
    ''' click.
    ''' </summary>
    Private LetzterIndex As String     'letzter markierter Anwahlknopf
    ''' <summary>
    ''' Index 0 to 24 of the selection being edited. Every handler that reads or writes the
    ''' per-selection arrays uses it; until a selection button is clicked it keeps its default of 0.
    ''' </summary>
    Private Wahlnummer As Integer      'auf welcher Wahl wird gearbeitet
    Private intNachkommastellen As Integer
    Private strWährung As String
    Private strVariante As String
    Private PreisAusBezeichnung As String       'Preis aus Wahlbezeichnung ermitteln wenn möglich
    Private strladebetrieb As String        ' als welcher Ladebetrieb wird gearbeitet, 1=Transact, 2=Alpyra

    ''' <summary>
    ''' One row per data line of the provider CSV file, with five columns. Column 0 is the group
    ''' caption, each radio button reads the column equal to its own TabIndex, and the Enter handler
    ''' reads column 4 as a Boolean to decide whether ELoad is set.
    ''' </summary>
    Private Providerdaten(,) As String        'Providerdaten ladebetrieb Providerdatei
    ''' <summary>
    ''' ZuordnungWerteLesen sets Jugendschutz16enable, and it decides whether a provider choice adds
    ''' SPF_JS16aus. While Jugendschutz16detect is True, ZuordnungWerteLesen leaves both this flag
    ''' and the checkbox state unchanged.
    ''' </summary>
    Public Jugendschutz16enable As Boolean = False      'Sollte Jugendschutzeinstellung Möglich sein?
    Public Jugendschutz16detect As Boolean = False      'Derzeitig mögliche Anzahl der Vorkommen
    ''' <summary>
    ''' Bit values within intSperrflags. Each constant is a distinct power of two, so the constants
    ''' combine with Or and are tested with And. The click handlers keep Freiverkauf and Sperren
    ''' mutually exclusive.
    ''' </summary>
    Private Const SPF_JS18aus As Integer = 64   'siehe Spezifikation
    Private Const SPF_JS16aus As Integer = 32   'siehe Spezifikation
    Private Const SPF_Freiverkauf As Integer = 8
    Private Const SPF_Prepaid As Integer = 4
    Private Const SPF_ELoad As Integer = 2
    Private Const SPF_Sperren As Integer = 1

    ''' <summary>
    ''' Twenty-five Provider controls created up front and declared WithEvents, so that one Handles
    ''' clause can bind all their Prov1 to Prov3 Enter events. LadeProvider places them into
    ''' CCcontainer by row through ErmittleProvider, which limits the provider file to 25 data rows.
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
    ''' Stores the UI language in the shared CountryCode before the designer builds the controls;
    ''' the tooltip setup in ZuordnungPL100_VisibleChanged branches on this value.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        ' The languages "de" and "en" are mapped whatever the region (e.g. "de-DE"). Any other
        ' name is kept as is and matches neither tooltip branch.
        Dim temp As Globalization.CultureInfo = System.Threading.Thread.CurrentThread.CurrentUICulture
        CountryCode = temp.Name    ' Länderkennung
        If temp.TwoLetterISOLanguageName = "de" Then
            CountryCode = "Deutsch"
        ElseIf temp.TwoLetterISOLanguageName = "en" Then
            CountryCode = "Englisch"
        End If
        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    'Diese Methode wird ausgeführt, wenn das UserControl sichtbar wird bzw. geschlossen wird
    '----------------------------------------------------------------------------------------
    Private Sub ZuordnungPL100_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.VisibleChanged
        ' VisibleChanged fires on both showing and hiding, so all work sits inside the Visible
        ' check. On any exception the error is reported as Schwer and the control disposes itself.
        Try
            Application.DoEvents()
            If Me.Visible = True Then
                InputLog("Start ZuordnungPL100")
                Me.Cursor = Cursors.WaitCursor

                ' Data is loaded only when the hosting form is a PL100; otherwise
                ' ZuordnungWerteLesen is not called and m_IData keeps its previous value.
                If TypeOf Me.ParentForm Is PL100 Then
                    obj = CType(Me.ParentForm, PL100)
                    If Not obj Is Nothing Then
                        m_IData = obj.getDataObj()
                        ZuordnungWerteLesen()
                    End If
                End If

                Dim c As Control
                Dim rb As RadioButton
                ' Clears tooltips left from earlier showings before they are set again for the
                ' current language. With a CountryCode other than Deutsch or Englisch, no tooltips
                ' are set at all.
                ToolTipInfo.RemoveAll()   'Alle Tooltips löschen

                CCcontainer.Enabled = False ' Konfiguration ist erst sichtbar nach der Wahl des Ladebetriebs (Transact/Alphyra)
                'einstellen der Tooltips je nach Sprache
                If CountryCode = "Deutsch" Then
                    For Each c In pnlAnwahl.Controls
                        If TypeOf c Is RadioButton Then
                            rb = CType(c, RadioButton)
                            ' A button's TabIndex is its zero-based selection index, so the
                            ' tooltip shows it plus one. Example: TabIndex 4 gives "Wahl 5".
                            Dim Index As Integer = rb.TabIndex
                            ToolTipInfo.SetToolTip(rb, "Wahl " & CStr(Index + 1))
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
                    'Für Wahlbezeichnung
                    Dim radio As RadioButton
                    ' Tooltips for the choice buttons that sit one level down, inside GroupBoxes
                    ' of fraWahlbezeichnung; each tooltip names the button's own text.
                    For Each c In fraWahlbezeichnung.Controls
                        If TypeOf c Is GroupBox Then
                            For Each d As Control In c.Controls
                                If TypeOf d Is RadioButton Then
                                    radio = CType(d, RadioButton)
                                    ToolTipInfo.SetToolTip(radio, "Die Wahl auf " & radio.Text & " setzen")
                                End If
                            Next
                        End If
                    Next
                ElseIf CountryCode = "Englisch" Then
                    For Each c In pnlAnwahl.Controls
                        If TypeOf c Is RadioButton Then
                            rb = CType(c, RadioButton)
                            Dim Index As Integer = rb.TabIndex
                            ToolTipInfo.SetToolTip(rb, "Selection " & CStr(Index + 1))
                        End If
                    Next
                    ToolTipInfo.SetToolTip(dupPreis, "Price for selection")
                    ToolTipInfo.SetToolTip(chkFreiverkauf, "Set to free vend")
                    ToolTipInfo.SetToolTip(chkPrePaid, "Set to PrePaid")
                    ToolTipInfo.SetToolTip(chkeload, "Set to ELoad")
                    ToolTipInfo.SetToolTip(chkSperren, "Set to locking")
                    ToolTipInfo.SetToolTip(chkJugendschutz16, "Set to disable youth protection")
                    ToolTipInfo.SetToolTip(txtDisplay, "Display text on machine")
                    ToolTipInfo.SetToolTip(lblBezeichnung, "Part description specifying the selection")
                    ToolTipInfo.SetToolTip(cmdweitere, "Further description enter")
                    Dim radio As RadioButton
                    For Each c In fraWahlbezeichnung.Controls
                        If TypeOf c Is GroupBox Then
                            For Each d As Control In c.Controls
                                If TypeOf d Is RadioButton Then
                                    radio = CType(d, RadioButton)
                                    ToolTipInfo.SetToolTip(radio, "Set the selection to " & radio.Text)
                                End If
                            Next
                        End If
                    Next
                End If
                Me.Cursor = Cursors.Default
                ' A loading mode of "2" selects Alphyra, and any other value, including an unset
                ' one, selects Transact. Setting Checked raises the CheckedChanged handlers, which
                ' call LadeProvider and rebuild the provider groups.
                If strladebetrieb = "2" Then
                    optAlphyra.Checked = True

                Else
                    optTransact.Checked = True
                End If
                ' ProjektStart is shared state. While it is True, dupPreis changes do not refresh
                ' the display; it is cleared only after loading and provider setup are done.
                ProjektStart = False
            End If

        Catch ex As Exception
            Meldung(FehlerArt.Schwer, "KeinAutomat", ex.Message, ex.StackTrace)
            Me.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Leaving the control is the point at which pending changes are offered for saving through
    ''' DataSave.
    ''' </summary>
    Public Sub ZuordnungPL100_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Leave
        Try
            InputLog("Ende ZuordnungPL100")
            Application.DoEvents()
            DataSave()

        Catch ex As Exception
            Meldung(FehlerArt.Fehler, "", ex.Message, ex.StackTrace)
        End Try
    End Sub
    'der gewählte Anwahlknopf wird ausgewertet und der Wahlnummer zugeordnet
    Private Sub optAnwahl1_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
                                    Handles optAnwahl9.Click, optAnwahl8.Click, optAnwahl7.Click, optAnwahl6.Click, optAnwahl5.Click, optAnwahl4.Click, optAnwahl25.Click, optAnwahl24.Click, optAnwahl23.Click, optAnwahl22.Click, optAnwahl21.Click, optAnwahl20.Click, optAnwahl2.Click, optAnwahl19.Click, optAnwahl18.Click, optAnwahl17.Click, optAnwahl16.Click, optAnwahl15.Click, optAnwahl14.Click, optAnwahl13.Click, optAnwahl12.Click, optAnwahl11.Click, optAnwahl10.Click, optAnwahl1.Click, optAnwahl3.Click
        Try
            Dim ctl As Control
            Dim ctl1 As Control
            Dim radio As RadioButton
            Dim radio1 As Control
            Dim Wert As Integer
            ' All provider choices are unchecked and the label is cleared before the new
            ' selection's state is loaded, so nothing from the previous selection stays visible.
            RadioButtonsZurücksetzen()
            lblBezeichnung.Text = Nothing
            ' Backcolor des Anwahlknopfes Gelb machen alle anderen grau
            For Each ctl In pnlAnwahl.Controls
                If TypeOf ctl Is RadioButton Then
                    radio = CType(ctl, RadioButton)
                    If Not LetzterIndex = Nothing Then
                        If radio.TabIndex = LetzterIndex Then
                            radio.BackColor = Color.LightGray
                        End If
                    End If
                End If
            Next
            Wert = 1
            ' sender is late-bound. Its TabIndex must be 0 to 24 because it indexes all
            ' per-selection arrays. Example: a button with TabIndex 2 edits selection 3.
            Wahlnummer = CInt(sender.TabIndex)
            LetzterIndex = CStr(Wahlnummer)
            sender.Backcolor = Color.Yellow

            ' The stored price text is converted back to Decimal. This raises
            ' dupPreis_ValueChanged, which writes the value back into WahlPreis for the new
            ' Wahlnummer.
            dupPreis.Value = CType(WahlPreis(Wahlnummer), Decimal)
            ' The provider area becomes usable only here; VisibleChanged disables it, and it stays
            ' disabled until a selection is clicked.
            CCcontainer.Enabled = True
            'Den gewählten Anwahlknopf im Hintergrund Suchen und Checked setzen
            For Each ctl In CCcontainer.Controls
                For Each ctl1 In ctl.Controls
                    If TypeOf ctl1 Is GroupBox Then
                        For Each radio1 In ctl1.Controls
                            If TypeOf radio1 Is RadioButton Then
                                radio = CType(radio1, RadioButton)
                                If radio.Text = Trim(Bezeichnung(Wahlnummer)) Then
                                    radio.Checked = True ' Den Radiobutton in der Konfiguration auf an
                                Else
                                    radio.Checked = False
                                End If
                            End If
                        Next
                    End If
                Next
            Next
            lblBezeichnung.Text = Bezeichnung(Wahlnummer)
            ' Each checkbox mirrors one bit, and a nonzero And result counts as True. Example:
            ' flags 12 (8 Or 4) tick Freiverkauf and PrePaid and clear the other boxes. Setting
            ' Checked from code does not raise the Click handlers, so intSperrflags stays
            ' unchanged here.
            If intSperrflags(Wahlnummer) And SPF_Freiverkauf Then
                chkFreiverkauf.Checked = True
            Else
                chkFreiverkauf.Checked = False
            End If
            If intSperrflags(Wahlnummer) And SPF_Sperren Then
                chkSperren.Checked = True
            Else
                chkSperren.Checked = False
            End If
            If intSperrflags(Wahlnummer) And SPF_JS16aus Then
                chkJugendschutz16.Checked = True
            Else
                chkJugendschutz16.Checked = False
            End If
            If intSperrflags(Wahlnummer) And SPF_Prepaid Then
                chkPrePaid.Checked = True
            Else
                chkPrePaid.Checked = False
            End If
            If intSperrflags(Wahlnummer) And SPF_ELoad Then
                chkeload.Checked = True
            Else
                chkeload.Checked = False
            End If
            Displayanzeige()
        Catch ex As Exception
            Meldung(FehlerArt.Fehler, "", ex.Message, ex.StackTrace)
        End Try
    End Sub
    ''' <summary>
    ''' The Click handlers change only the bit of their own checkbox. They run after Checked has
    ''' toggled, so they read the new state.
    ''' </summary>
    Private Sub chkFreiverkauf_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkFreiverkauf.Click
        Try
            Application.DoEvents()
            If chkFreiverkauf.Checked Then
                ' Setting Freiverkauf also clears Sperren, both in the flags and on screen.
                ' Example: flags 1 become (1 Or 8) And Not 1 = 8.
                intSperrflags(Wahlnummer) = (intSperrflags(Wahlnummer) Or SPF_Freiverkauf) And Not SPF_Sperren
                chkSperren.Checked = False
            Else
                intSperrflags(Wahlnummer) = intSperrflags(Wahlnummer) And Not SPF_Freiverkauf
            End If
        Catch ex As Exception
            Meldung(FehlerArt.Fehler, "", ex.Message, ex.StackTrace)
        End Try
    End Sub
    Private Sub chkSperren_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSperren.Click
        Try
            Application.DoEvents()
            If chkSperren.Checked Then
                ' Counterpart of chkFreiverkauf_Click. Example: flags 8 become (8 Or 1) And Not 8
                ' = 1.
                intSperrflags(Wahlnummer) = (intSperrflags(Wahlnummer) Or SPF_Sperren) And Not SPF_Freiverkauf
                chkFreiverkauf.Checked = False
            Else
                intSperrflags(Wahlnummer) = intSperrflags(Wahlnummer) And Not SPF_Sperren
            End If
        Catch ex As Exception
            Meldung(FehlerArt.Fehler, "", ex.Message, ex.StackTrace)
        End Try
    End Sub
    Private Sub chkJugendschutz16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkJugendschutz16.Click
        Try
            Application.DoEvents()
            If chkJugendschutz16.Checked Then
                intSperrflags(Wahlnummer) = intSperrflags(Wahlnummer) Or SPF_JS16aus
            Else
                intSperrflags(Wahlnummer) = intSperrflags(Wahlnummer) And Not SPF_JS16aus
            End If
        Catch ex As Exception
            Meldung(FehlerArt.Fehler, "", ex.Message, ex.StackTrace)
        End Try
    End Sub
    Private Sub chkPrepaid_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPrePaid.Click
        Try
            Application.DoEvents()
            If chkPrePaid.Checked Then
                intSperrflags(Wahlnummer) = intSperrflags(Wahlnummer) Or SPF_Prepaid
            Else
                intSperrflags(Wahlnummer) = intSperrflags(Wahlnummer) And Not SPF_Prepaid
            End If
        Catch ex As Exception
            Meldung(FehlerArt.Fehler, "", ex.Message, ex.StackTrace)
        End Try
    End Sub
    Private Sub chkEload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkeload.Click
        Try
            Application.DoEvents()
            If chkeload.Checked Then
                intSperrflags(Wahlnummer) = intSperrflags(Wahlnummer) Or SPF_ELoad
            Else
                intSperrflags(Wahlnummer) = intSperrflags(Wahlnummer) And Not SPF_ELoad
            End If
        Catch ex As Exception
            Meldung(FehlerArt.Fehler, "", ex.Message, ex.StackTrace)
        End Try
    End Sub
    ''' <summary>
    ''' Leaving the settings frame converts the current selection's flags to the binary string form
    ''' that ZuordnungWerteLesen decoded with Bin_strToDec. That string goes to DataCompare together
    ''' with the matching SperrenWahl DataObj.
    ''' </summary>
    Private Sub fraEinstellung_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles fraEinstellung.Leave
        Try
            DataCompare(Einstellung(Wahlnummer), DecToBin_str(intSperrflags(Wahlnummer)))
        Catch ex As Exception
            Meldung(FehlerArt.Fehler, "", ex.Message, ex.StackTrace)
        End Try
    End Sub
    ''' <summary>
    ''' Keeps WahlPreis in step with the spin box for the current selection. The display refresh is
    ''' skipped while ProjektStart is True.
    ''' </summary>
    Private Sub dupPreis_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dupPreis.ValueChanged
        Try
            Application.DoEvents()
            WahlPreis(Wahlnummer) = CStr(dupPreis.Value)
            If Not ProjektStart Then
                Displayanzeige()
            End If
        Catch ex As Exception
            Meldung(FehlerArt.Fehler, "", ex.Message, ex.StackTrace)
        End Try
    End Sub
    ''' <summary>
    ''' Same update as dupPreis_ValueChanged, run again when focus leaves the box.
    ''' </summary>
    Private Sub dupPreis_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles dupPreis.Leave
        Try
            Application.DoEvents()
            WahlPreis(Wahlnummer) = CStr(dupPreis.Value)
            If Not ProjektStart Then
                Displayanzeige()
            End If
        Catch ex As Exception
            Meldung(FehlerArt.Fehler, "", ex.Message, ex.StackTrace)
        End Try
    End Sub
    Private Sub fraPreis_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles fraPreis.Leave
        Try
            ' The stored price text is converted to Single and formatted by DeFormatausgabe with
            ' the configured number of decimal places before it is handed to DataCompare.
            DataCompare(Preis(Wahlnummer), DeFormatausgabe(CSng(WahlPreis(Wahlnummer)), intNachkommastellen))
        Catch ex As Exception
            Meldung(FehlerArt.Fehler, "", ex.Message, ex.StackTrace)
        End Try
    End Sub
    '--------------------------------------------------------------------------------------------------------------------
    'Bezeichnung Unterklassen zugeordnet
    Private Sub lblBezeichnung_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblBezeichnung.TextChanged
        ' Renames whichever selection button is checked to "n)       text", the same pattern
        ' ZuordnungWerteLesen uses, so the list shows a new description at once. Example: a
        ' checked button with TabIndex 0 and the text "Cola" shows "1)       Cola".
        Try
            Application.DoEvents()
            Dim ctl As Control
            Dim radio As RadioButton
            For Each ctl In pnlAnwahl.Controls

                If TypeOf ctl Is RadioButton Then
                    radio = CType(ctl, RadioButton)
                    If radio.Checked Then
                        radio.Text = CStr(radio.TabIndex + 1) & ")       " & lblBezeichnung.Text
                    End If
                End If
            Next
        Catch ex As Exception
            Meldung(FehlerArt.Fehler, "", ex.Message, ex.StackTrace)
        End Try
    End Sub
    Private Sub fraWahlbezeichnung_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles fraWahlbezeichnung.Leave
        Try
            ' In Visual Basic an empty string also equals Nothing, so both become a single space.
            ' This keeps the string calls below from running on Nothing.
            If Bezeichnung(Wahlnummer) = Nothing Then
                Bezeichnung(Wahlnummer) = " "
            End If
            Dim strProdukt As String = Bezeichnung(Wahlnummer)
            ' The doubled ampersand exists only for display in WinForms controls, so it is reduced
            ' to one before the text is handed on.
            If Not strProdukt.IndexOf("&&") = -1 Then
                strProdukt = strProdukt.Replace("&&", "&")
            End If
            ' PadRight pads the text to at least 16 characters and does not cut longer text. All
            ' three values of the selection go to DataCompare together when this frame is left.
            DataCompare(Produkttext(Wahlnummer), strProdukt.PadRight(16))
            DataCompare(Preis(Wahlnummer), DeFormatausgabe(CSng(WahlPreis(Wahlnummer)), intNachkommastellen))
            DataCompare(Einstellung(Wahlnummer), DecToBin_str(intSperrflags(Wahlnummer)))
        Catch ex As Exception
            Meldung(FehlerArt.Fehler, "", ex.Message, ex.StackTrace)
        End Try
    End Sub
    Private Sub cmdweitere_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdweitere.Click
        Try
            Dim NewBezeichnung As String
            Dim posAndersand As Integer
            ' InputBox returns an empty string on Cancel; in that case only the label is refreshed
            ' with the existing description.
            NewBezeichnung = InputBox("Neue Bezeichnung für die Wahl" & CStr(Wahlnummer + 1) & " eingeben:", "Eingabe der Wahlbezeichnung", "")
            If Not NewBezeichnung = "" Then
                ' A typed-in description generally matches no provider choice, so all choices are
                ' unchecked.
                RadioButtonsZurücksetzen()
                Bezeichnung(Wahlnummer) = NewBezeichnung
                ' Only the first ampersand is doubled. Example: "A&B&C" becomes "A&&B&C".
                If Not Bezeichnung(Wahlnummer).IndexOf("&"c) = -1 Then
                    posAndersand = Bezeichnung(Wahlnummer).IndexOf("&"c)
                    Bezeichnung(Wahlnummer) = Bezeichnung(Wahlnummer).Insert(posAndersand, "&")
                End If
            End If
            lblBezeichnung.Text = Bezeichnung(Wahlnummer)
        Catch ex As Exception
            Meldung(FehlerArt.Fehler, "", ex.Message, ex.StackTrace)
        End Try
    End Sub
    ''' <summary>
    ''' CheckedChanged fires both when a button becomes checked and when it is cleared. This handler
    ''' therefore loads the Alphyra file on any change of this button's state.
    ''' </summary>
    Private Sub optAlphyra_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optAlphyra.CheckedChanged
        Try
            LadeProvider(2)

        Catch ex As Exception
            Meldung(FehlerArt.Fehler, "", ex.Message, ex.StackTrace)
        End Try
    End Sub
    ''' <summary>
    ''' Loads the Transact file on any change of this button's state, in the same way.
    ''' </summary>
    Private Sub optTransact_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optTransact.CheckedChanged
        Try
            LadeProvider(1)

        Catch ex As Exception
            Meldung(FehlerArt.Fehler, "", ex.Message, ex.StackTrace)
        End Try

    End Sub
    ''' <summary>
    ''' Resetting the page counter here means every print job of this PrintDocument starts again at
    ''' page 1.
    ''' </summary>
    Private Sub PrintDocument1_BeginPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles PrintDocument1.BeginPrint
        Try
            Application.DoEvents()
            PrintPage = 0
        Catch ex As Exception
            Meldung(FehlerArt.Fehler, "DruckFehler", ex.Message, ex.StackTrace)
        End Try
    End Sub
    'Dies ist die grundlegende Drucksteuerung
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        ' Lays out a single page: a title, a heading row, and 25 rows placed 15 units apart. The
        ' columns sit at the left margin and at 75, 300 and 400 units to its right. Example: with
        ' a top margin of 100, the title is drawn at 25, the headings at 55 and selection 1 at 70.
        Try
            Dim x1 As Single        'Anfang Dateneingabe x
            Dim x2 As Single = 0    ' x-Linker Rand Hauptfeld
            Dim y2 As Single = 0
            Dim y As Integer = 0    ' Vorschubzähler
            Dim x As Single
            Dim y1 As Single
            Dim xRand As Single
            Dim z As Integer        ' allgemeiner Zähler
            x1 = e.MarginBounds.Left
            y1 = e.MarginBounds.Top - 75
            x = x1 + 210
            xRand = e.MarginBounds.Left + 50
            Application.DoEvents()
            boolDrucken = True
            y2 = y1
            printFont = New Font("Arial", 10)
            ÜberschriftFont = New Font("Arial", 12, FontStyle.Bold Or FontStyle.Underline)
            ZwischenüberschriftFont = New Font("Arial", 10, FontStyle.Bold Or FontStyle.Underline)
            ZwischenüberschriftFont1 = New Font("Arial", 10, FontStyle.Bold)
            HeaderFont = New Font("Arial", 10, FontStyle.Bold)
            PrintPage += 1
            ' Only page 1 has content, and HasMorePages is set to False, so each job ends after
            ' one page.
            Select Case PrintPage
                Case 1
                    e.Graphics.DrawString(MyResourcetext("ZuordnungHeader"), ÜberschriftFont, Brushes.Black, xRand, y2, New StringFormat())
                    y2 += 30
                    e.Graphics.DrawString(MyResourcetext("ZuordnungExcel1"), HeaderFont, Brushes.Black, x1, y2, New StringFormat())
                    e.Graphics.DrawString(Me.fraWahlbezeichnung.Text.Trim(), HeaderFont, Brushes.Black, x1 + 75, y2, New StringFormat())
                    e.Graphics.DrawString(fraPreis.Text.Trim(), HeaderFont, Brushes.Black, x1 + 300, y2, New StringFormat())
                    e.Graphics.DrawString(fraEinstellung.Text.Trim(), HeaderFont, Brushes.Black, x1 + 400, y2, New StringFormat())
                    y2 += 15
                    For z = 0 To 24
                        e.Graphics.DrawString(CStr(z + 1), printFont, Brushes.Black, x1, y2, New StringFormat())
                        e.Graphics.DrawString(Bezeichnung(z), printFont, Brushes.Black, x1 + 75, y2, New StringFormat())
                        ' Each row shows the number, the description, the price text followed by
                        ' the currency, and the flags as a binary string.
                        e.Graphics.DrawString(CStr(WahlPreis(z) & " " & strWährung), printFont, Brushes.Black, x1 + 300, y2, New StringFormat())
                        e.Graphics.DrawString(DecToBin_str(intSperrflags(z)), printFont, Brushes.Black, x1 + 400, y2, New StringFormat())
                        y2 += 15
                    Next
                    e.HasMorePages = False
            End Select
            boolDrucken = False
        Catch ex As Exception
            Meldung(FehlerArt.Fehler, "DruckFehler", ex.Message, ex.StackTrace)
        Finally
            ' The fonts are disposed on every page, whether or not drawing succeeded, because the
            ' next call creates them again.
            If Not printFont Is Nothing Then printFont.Dispose()
            If Not ÜberschriftFont Is Nothing Then ÜberschriftFont.Dispose()
            If Not ZwischenüberschriftFont Is Nothing Then ZwischenüberschriftFont.Dispose()
            If Not ZwischenüberschriftFont1 Is Nothing Then ZwischenüberschriftFont1.Dispose()
            If Not HeaderFont Is Nothing Then HeaderFont.Dispose()
        End Try
    End Sub
    'Bekommt ein Automat neue Einstellungen sollten diese auf einer Exceldatei als Anhang zur Schlüsselmatrix gehen
    '--------------------------------------------------------------------------------------------------
    Public Sub ExportOnExcel()
        ' Declared outside Try so the Catch block can close the progress window if it was created.
        Dim statusAnzeige As Status = Nothing
        Try
            Dim YPos As Integer = 2
            statusAnzeige = New Status
            Dim book As New C1XLBook()
            ' Cell styles for the book. sS1 is used for the title, sS4 for the headings, and sS6,
            ' which has thin borders, for the data rows.
            Dim sS1 As New XLStyle(book)
            sS1.Font = New Font("Arial", 12, FontStyle.Bold Or FontStyle.Underline)
            sS1.ForeColor = Color.Brown
            Dim sS2 As New XLStyle(book)
            sS2.Font = New Font("Arial", 11, FontStyle.Bold Or FontStyle.Underline)
            sS2.ForeColor = Color.Blue
            Dim sS3 As New XLStyle(book)
            sS3.Font = New Font("Arial", 10, FontStyle.Bold Or FontStyle.Underline)
            sS3.ForeColor = Color.Black
            Dim sS4 As New XLStyle(book)
            sS4.Font = New Font("Arial", 10, FontStyle.Bold)
            sS4.ForeColor = Color.Black
            Dim sS5 As New XLStyle(book)
            sS5.Font = New Font("Arial", 10, FontStyle.Regular)
            sS5.ForeColor = Color.Black
            Dim sS6 As New XLStyle(book)
            sS6.Font = New Font("Arial", 10, FontStyle.Regular)
            sS6.ForeColor = Color.Black
            sS6.SetBorderStyle(XLLineStyleEnum.Thin)
            book.Clear()
            'Speicherpfad einstellen
            SaveFileDialog1.Filter = "Exceldatei (*.xls)|*.xls|All files (*.*)|*.*"
            SaveFileDialog1.FilterIndex = 1
            SaveFileDialog1.OverwritePrompt = True
            SaveFileDialog1.RestoreDirectory = False
            SaveFileDialog1.InitialDirectory = ExcelpfadKonfiguration
            ' Nothing is written unless the dialog returns OK; cancelling shows no message.
            If SaveFileDialog1.ShowDialog() = DialogResult.OK Then
                statusAnzeige.Show()
                Dim File As New System.IO.FileInfo(SaveFileDialog1.FileName)
                Dim MyDateiName As String = SaveFileDialog1.FileName
                ' The chosen folder is stored in the shared ExcelpfadKonfiguration and persisted
                ' with SaveSetting, so the next export dialog opens there.
                ExcelpfadKonfiguration = File.DirectoryName
                SaveSetting("AppExcel", "SectionExcel", "KeyExcelKonfiguration", ExcelpfadKonfiguration)
                Dim sheet As XLSheet = book.Sheets(0)
                sheet.Name = "Tabelle1"
                ' Progress adds up to 100: 10 here, 3 for each of the 25 rows (75), and 15 after
                ' the loop.
                statusAnzeige.prgStatus.Value += 10
                Application.DoEvents()
                ' Die Spaltenbreite manuell einstellen
                Dim i As Integer = 0
                Dim col As XLColumn = sheet.Columns(4) ' Länge der Spalten Breite an die größte eintragung künstlich anpassen
                Dim column As XLColumn
                ' Widths are set by position for the first four columns only; later columns keep
                ' their default width.
                For Each column In sheet.Columns
                    Select Case i
                        Case 0
                            column.Width = 1400
                        Case 1
                            column.Width = 2200
                        Case 2
                            column.Width = 1400
                        Case 3
                            column.Width = 1800
                    End Select
                    i += 1
                Next

                With sheet
                    ' The title goes in row 0, the column headings in row 2, and the data in rows
                    ' 3 to 27, one row per selection.
                    .Item(0, 0).SetValue(MyResourcetext("ZuordnungHeader"), sS1)
                    .Item(YPos, 0).SetValue(MyResourcetext("ZuordnungExcel1"), sS4)
                    .Item(YPos, 1).SetValue(Me.fraWahlbezeichnung.Text.Trim(), sS4)
                    .Item(YPos, 2).SetValue(fraPreis.Text.Trim(), sS4)
                    .Item(YPos, 3).SetValue(Me.fraEinstellung.Text.Trim(), sS4)
                    Dim j As Integer
                    For j = 0 To 24
                        YPos += 1
                        statusAnzeige.prgStatus.Value += 3
                        ' The first column receives j + 31, giving 31 for the first selection and
                        ' 55 for the last; the printed page numbers the same rows 1 to 25.
                        .Item(YPos, 0).SetValue(Convert.ToString(j + 31), sS6)
                        .Item(YPos, 1).SetValue(Bezeichnung(j), sS6)
                        .Item(YPos, 2).SetValue(WahlPreis(j) & " " & strWährung, sS6)
                        .Item(YPos, 3).SetValue(DecToBin_str(intSperrflags(j)), sS6)
                    Next
                    statusAnzeige.prgStatus.Value += 15
                    Application.DoEvents()
                End With
                ' The overwrite was already confirmed in the dialog, so an existing file is
                ' removed before book.Save writes the new one.
                If System.IO.File.Exists(MyDateiName) Then
                    System.IO.File.Delete(MyDateiName)
                End If
                book.Save(MyDateiName)
                statusAnzeige.Close()
                MyMsg(MyResourcetext("Excelnachricht"), vbInformation)
            End If
        Catch ex As Exception
            If Not statusAnzeige Is Nothing Then statusAnzeige.Close()
            Meldung(FehlerArt.Fehler, "ExcelSchreibFehler", ex.Message, ex.StackTrace)
        End Try
    End Sub
    ''' <summary>
    ''' Must run after m_IData is set. Nachkommastellen and Waehrung drive price formatting and
    ''' Ladebetrieb sets the loading mode. For each selection n, the keys WahlBez_n, WahlPreis_n,
    ''' SperrenWahl_n and WahlSchacht_n fill the working arrays. Any exception is reported as
    ''' Schwer, and the selections after the failing one stay unread.
    ''' </summary>
    Public Sub ZuordnungWerteLesen()
        Try
            'Hilfsmittel
            Dim c As Control
            Dim rb As RadioButton
            Dim i As Integer
            Dim Index As Integer
            Dim k As Integer
            Dim strtemp As String
            Index = 0
            '--------------Lesen der Variablen-------------------------------------------------------------
            Nachkommastellen = m_IData.Item("Nachkommastellen")
            Währung = m_IData.Item("Waehrung")
            ladebetriebObj = m_IData.Item("Ladebetrieb")
            intNachkommastellen = CInt(Nachkommastellen.m_strValue)
            strWährung = ConvertWährung(Währung.m_strValue)
            strladebetrieb = ladebetriebObj.m_strValue
            ' Rudimentres Suchen ob der Ladebetrieb festgelegt wurde
            If Not IsNothing(strladebetrieb) Then
                If strladebetrieb.IndexOf("UNKNOWN") = -1 Then
                    If Not strladebetrieb.LastIndexOf("/") = -1 Then
                        strladebetrieb = strladebetrieb.Substring(strladebetrieb.LastIndexOf("/") - 1, 1)
                    End If
                End If
            End If
            ' Zeichnen der temporären Anzeigen
            Label2.Text = strWährung
            ' The spin box takes its decimal places and its step size from the configured
            ' Nachkommastellen, so it shows and steps prices at that precision.
            dupPreis.DecimalPlaces = intNachkommastellen
            dupPreis.Increment = PreisincrementGalravan(intNachkommastellen)
            Application.DoEvents()
            SperrzeitenAktiv = m_IData.Item("Sperrzeiten0")
            For i = 0 To 24
                Produkttext(i) = m_IData.Item("WahlBez_" & CStr(i + 1))
                Preis(i) = m_IData.Item("WahlPreis_" & CStr(i + 1))
                Einstellung(i) = m_IData.Item("SperrenWahl_" & CStr(i + 1))
                WahlZuSchacht(i) = m_IData.Item("WahlSchacht_" & CStr(i + 1))
                ' Flags are decoded from the binary string, and the price text is converted to
                ' Single and formatted with the configured decimals. A non-numeric price or flag
                ' string throws and ends the loop.
                intSperrflags(i) = CInt(Bin_strToDec(Einstellung(i).m_strValue))
                WahlPreis(i) = Formatausgabe(CSng(Preis(i).m_strValue), intNachkommastellen)
                Bezeichnung(i) = Produkttext(i).m_strValue
                ' The default slot is the two-digit selection number, e.g. "07" for index 6. An
                ' empty or "00" slot receives it in both value fields and has m_bChangeValue set.
                strtemp = String.Format("{0:00}", Int(i + 1))
                If WahlZuSchacht(i).m_strValue = Nothing Or WahlZuSchacht(i).m_strValue = "00" Then
                    WahlZuSchacht(i).m_strValue = strtemp
                    WahlZuSchacht(i).m_strChangedValue = strtemp
                    WahlZuSchacht(i).m_bChangeValue = True
                End If
                ' Counts the selections whose flag string is eight characters long; Index is
                ' reused here as that counter.
                If Not Einstellung(i).m_strValue = Nothing Then
                    If Einstellung(i).m_strValue.Trim.Length = 8 Then ' Da alle Jugendschutz nach hinten angefügt werden kann hier so geprüft werden (Zeichenlänge)
                        Index += 1
                    End If
                End If
            Next
            ' Bestimmen ob eine Jugendschutzeinstellung 16 möglich ist.
            If Not Jugendschutz16detect Then
                If Index >= 4 Or ModusExpert = True Then
                    Jugendschutz16enable = True
                    chkJugendschutz16.Enabled = True
                Else
                    Jugendschutz16enable = False
                    chkJugendschutz16.Enabled = False
                End If
            End If

            ' A Sperrzeiten0 value of "0" disables the whole settings frame, so its checkboxes
            ' cannot be used.
            If SperrzeitenAktiv.m_strValue = "0" Then
                fraEinstellung.Enabled = False
            Else
                fraEinstellung.Enabled = True
            End If

            '----------------- setzen der Anzeigebezeichnung und des Tooltips
            For Each c In pnlAnwahl.Controls
                If TypeOf c Is RadioButton Then
                    rb = CType(c, RadioButton)
                    If Not Bezeichnung(rb.TabIndex) = Nothing Then
                        If Not Bezeichnung(rb.TabIndex).IndexOf("&"c) = -1 Then
                            k = Bezeichnung(rb.TabIndex).IndexOf("&"c)
                            Bezeichnung(rb.TabIndex) = Bezeichnung(rb.TabIndex).Insert(k, "&")
                        End If
                    End If
                    rb.Text = CStr((rb.TabIndex + 1)) & ")       " & Bezeichnung(rb.TabIndex)
                End If
            Next

            '-----------------------------------------------------------------
        Catch ex As Exception
            Meldung(FehlerArt.Schwer, "", ex.Message, ex.StackTrace)
        End Try
    End Sub
    'Anzeigefeld änderung
    Public Sub Displayanzeige()
        ' Builds a two-line preview: the selection number and the price with currency on the first
        ' line, and the slot on the second.
        Try
            Dim strtemp As String = Nothing
            Dim strAnzeige(1) As String
            Application.DoEvents()
            ' Example: Wahlnummer 4 gives "Wahl 05", and a price of 1.5 with two default decimals
            ' gives "1.50", right-aligned in at least four characters with the culture's decimal
            ' separator.
            strAnzeige(0) = "Wahl " & String.Format("{0:D2}", Wahlnummer + 1) & _
            "                                     " & String.Format("{0,4:F}", dupPreis.Value) & " " & strWährung
            ' The slot value is a string, and a format such as D2 has no effect on strings, so it
            ' appears exactly as stored.
            strAnzeige(1) = "zuSchacht: " & String.Format("{0:D2}", WahlZuSchacht(Wahlnummer).m_strValue)
            txtDisplay.Lines = strAnzeige
        Catch ex As Exception
            Meldung(FehlerArt.Schwer, "", ex.Message, ex.StackTrace)
        End Try
    End Sub
    ''' <summary>
    ''' When changes are pending, the user is asked through Datenänderung. Yes applies them with
    ''' SetÄnderungen and any other answer discards them; ResetÄnderung then runs in both cases.
    ''' </summary>
    Public Sub DataSave()
        Try
            Dim result As MsgBoxResult
            Application.DoEvents()
            If ÄnderungVorhanden(m_IData) Then
                result = Datenänderung()
                If result = MsgBoxResult.Yes Then
                    SetÄnderungen(m_IData)      ' Datenänderungen?
                Else
                    ResetÄnderung(m_IData)
                End If
                ResetÄnderung(m_IData)
            End If
        Catch ex As Exception
            Meldung(FehlerArt.Schwer, "", ex.Message, ex.StackTrace)
        End Try

    End Sub
    ' Setzen der Anwahlradiobuttons zurück
    '--------------------------------------------------------------------------------------------------
    Public Sub RadioButtonsZurücksetzen()
        ' Walks three levels: each Provider control, its GroupBoxes, and their radio buttons. It
        ' unchecks every choice and is called before a new choice is set, so only one choice is
        ' checked across all groups.
        Dim ctl As Control
        Dim ctlchild As Control
        Dim ctlchildren As Control
        Dim radio As RadioButton
        For Each ctl In CCcontainer.Controls
            For Each ctlchild In ctl.Controls
                If TypeOf ctlchild Is GroupBox Then
                    For Each ctlchildren In ctlchild.Controls
                        If TypeOf ctlchildren Is RadioButton Then
                            radio = CType(ctlchildren, RadioButton)
                            radio.Checked = False
                        End If
                    Next
                End If
            Next
        Next
    End Sub

    'Bezeichnung an erster Position ist der Hinweis auf den gedrückten Anwahlknopf
    '--------------------------------------------------------------------------------------------------
    Public Function BezeichnungAuswerten() As Short
        ' Returns the TabIndex of the GroupBox that holds a checked provider choice; LadeProvider
        ' set that TabIndex to the provider's row in Providerdaten. If several are checked, the
        ' last one found wins. If none is checked or an exception occurs, the result is 0, which
        ' points at the first row.
        Try
            Dim ctl As Control
            Dim ctlchild As Control
            Dim ctlchildren As Control
            Dim radio As RadioButton
            Dim Buchstabe As Short
            For Each ctl In CCcontainer.Controls
                For Each ctlchild In ctl.Controls
                    If TypeOf ctlchild Is GroupBox Then
                        For Each ctlchildren In ctlchild.Controls
                            If TypeOf ctlchildren Is RadioButton Then
                                radio = CType(ctlchildren, RadioButton)
                                If radio.Checked Then
                                    Buchstabe = CShort(ctlchild.TabIndex)
                                End If
                            End If
                        Next
                    End If
                Next
            Next
            Return Buchstabe
        Catch ex As Exception
            Meldung(FehlerArt.Fehler, "", ex.Message, ex.StackTrace)
        End Try
    End Function
    Public Sub LadeProvider(ByVal Ladebetrieb As Short)
        ' Rebuilds the provider area from TransactProv.csv for mode 1, or from AlphyraProv.csv
        ' otherwise, both in the Base folder. The first line is skipped as a header. Each
        ' following line becomes one row of Providerdaten and one Provider control, stacked 45
        ' units apart. A missing file or a short line throws and is reported, leaving the area
        ' partly built.
        Try
            Dim Datenrow As String
            Dim MyCarriageLines() As String
            Dim MyProvider() As String
            Dim c, c1, c2 As Control
            Dim ProviderBox As GroupBox
            Dim y As Integer
            Dim rb As RadioButton
            Dim j, i, MyMaxArraycarriageReturn As Integer
            Dim ProviderPfad As String
            Dim neuProvider As Provider
            ' Removing the previous controls first means a change of mode replaces the groups
            ' rather than adding to them; the same 25 instances are added again.
            CCcontainer.Controls.Clear()
            'Einlesen der Textdatei in Abhängigkeit von Alphyra / Transact
            If Ladebetrieb = 1 Then
                ProviderPfad = Base & "\TransactProv.csv"
            Else
                ProviderPfad = Base & "\AlphyraProv.csv"
            End If
            ' The file is read with the system's default ANSI code page.
            Dim MyStreamReader As StreamReader = New StreamReader(ProviderPfad, System.Text.Encoding.Default)
            Datenrow = MyStreamReader.ReadLine
            Datenrow = MyStreamReader.ReadToEnd
            MyStreamReader.Close()

            'Auseinandernehmen des Datensatzes nach Zeilen geordnet (per CarriageReturn)
            MyCarriageLines = Datenrow.Trim().Split(Chr(10))
            MyMaxArraycarriageReturn = MyCarriageLines.Length - 1
            ' Example: four data lines give Providerdaten(3, 4), which is four rows of five
            ' fields.
            ReDim Providerdaten(MyMaxArraycarriageReturn, 4)
            y = 0
            'Einfügen in die Steuerung und Auswertung für weiteres auseinandernehmen nach Provider
            For i = 0 To MyMaxArraycarriageReturn
                ' The new instance is replaced at once by one of the WithEvents fields, so the
                ' Enter events of the placed control reach optProvider1_Enter.
                neuProvider = New Provider()
                neuProvider = ErmittleProvider(i)
                With neuProvider
                    .Location = New Point(4, y)
                    .Height = 44
                    .Width = 372
                    ' This TabIndex is the value BezeichnungAuswerten returns, and it selects the
                    ' caption row below.
                    .fraProvider.TabIndex = i
                    CCcontainer.Controls.Add(neuProvider)
                End With
                y = y + 45
                'Auseinandernehmen des Datenrows nach einzelnen Providerdaten
                MyProvider = MyCarriageLines(i).Split(Chr(59))
                ' Each row must supply at least five ';'-separated fields for the copy below.
                If Not IsNothing(MyProvider(0)) Then
                    For j = 0 To 4
                        Providerdaten(i, j) = MyProvider(j).Trim()
                    Next
                End If
            Next

            For Each c In CCcontainer.Controls
                For Each c1 In c.Controls
                    If TypeOf c1 Is GroupBox Then
                        ProviderBox = CType(c1, GroupBox)

                        y = Providerdaten.GetLength(0) - 1
                        ' The group caption comes from column 0 of the row named by the group's
                        ' TabIndex.
                        If Not IsNothing(Providerdaten(ProviderBox.TabIndex, 0)) Then
                            ProviderBox.Text = Providerdaten(ProviderBox.TabIndex, 0)
                        End If
                        For Each c2 In c1.Controls
                            If TypeOf c2 Is RadioButton Then
                                rb = CType(c2, RadioButton)
                                ' Each radio shows the field whose column equals its own TabIndex,
                                ' in the row given by the enclosing Provider control's TabIndex.
                                ' An empty field hides the button, and ampersands are doubled so
                                ' they show literally.
                                If Not Providerdaten(c.TabIndex, c2.TabIndex) = String.Empty Then
                                    rb.Visible = True
                                    rb.Text = Providerdaten(c.TabIndex, c2.TabIndex).ToString()
                                    If Not rb.Text.IndexOf("&") = -1 Then
                                        rb.Text = rb.Text.Replace("&", "&&")
                                    End If
                                Else
                                    rb.Visible = False
                                End If
                            End If
                        Next
                    End If
                Next
            Next
        Catch ex As Exception
            Meldung(FehlerArt.Fehler, "", ex.Message, ex.StackTrace)
        End Try
    End Sub
    Private Function ErmittleProvider(ByVal Index As Integer) As Provider
        ' Maps a row index of 0 to 24 to the matching pre-created Provider field; any other index
        ' returns Nothing.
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
            Meldung(FehlerArt.Fehler, "", ex.Message, ex.StackTrace)
            Return Nothing
        End Try

    End Function
    ' Button wird ausgewählt==================> Change -enter und lostfocus
    Private Sub optProvider1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
            newProvider1.Prov3_Enter, newProvider1.Prov2_Enter, newProvider1.Prov1_Enter, _
            newProvider2.Prov3_Enter, newProvider2.Prov2_Enter, newProvider2.Prov1_Enter, _
            newProvider3.Prov3_Enter, newProvider3.Prov2_Enter, newProvider3.Prov1_Enter, _
            newProvider4.Prov3_Enter, newProvider4.Prov2_Enter, newProvider4.Prov1_Enter, _
            newProvider5.Prov3_Enter, newProvider5.Prov2_Enter, newProvider5.Prov1_Enter, _
            newProvider6.Prov3_Enter, newProvider6.Prov2_Enter, newProvider6.Prov1_Enter, _
            newProvider7.Prov3_Enter, newProvider7.Prov2_Enter, newProvider7.Prov1_Enter, _
            newProvider8.Prov3_Enter, newProvider8.Prov2_Enter, newProvider8.Prov1_Enter, _
            newProvider9.Prov3_Enter, newProvider9.Prov2_Enter, newProvider9.Prov1_Enter, _
            newProvider10.Prov3_Enter, newProvider10.Prov2_Enter, newProvider10.Prov1_Enter, _
            newProvider11.Prov3_Enter, newProvider11.Prov2_Enter, newProvider11.Prov1_Enter, _
            newProvider12.Prov3_Enter, newProvider12.Prov2_Enter, newProvider12.Prov1_Enter, _
            newProvider13.Prov3_Enter, newProvider13.Prov2_Enter, newProvider13.Prov1_Enter, _
            newProvider14.Prov3_Enter, newProvider14.Prov2_Enter, newProvider14.Prov1_Enter, _
            newProvider15.Prov3_Enter, newProvider15.Prov2_Enter, newProvider15.Prov1_Enter, _
            newProvider16.Prov3_Enter, newProvider16.Prov2_Enter, newProvider16.Prov1_Enter, _
            newProvider17.Prov3_Enter, newProvider17.Prov2_Enter, newProvider17.Prov1_Enter, _
            newProvider18.Prov3_Enter, newProvider18.Prov2_Enter, newProvider18.Prov1_Enter, _
            newProvider19.Prov3_Enter, newProvider19.Prov2_Enter, newProvider19.Prov1_Enter, _
            newProvider20.Prov3_Enter, newProvider20.Prov2_Enter, newProvider20.Prov1_Enter, _
            newProvider21.Prov3_Enter, newProvider21.Prov2_Enter, newProvider21.Prov1_Enter, _
            newProvider22.Prov3_Enter, newProvider22.Prov2_Enter, newProvider22.Prov1_Enter, _
            newProvider23.Prov3_Enter, newProvider23.Prov2_Enter, newProvider23.Prov1_Enter, _
            newProvider24.Prov3_Enter, newProvider24.Prov2_Enter, newProvider24.Prov1_Enter, _
            newProvider25.Prov3_Enter, newProvider25.Prov2_Enter, newProvider25.Prov1_Enter

        ' Runs when a provider choice gets focus and is not yet checked. That choice becomes the
        ' only checked one, and its text becomes the selection's description. Flags and price are
        ' then set from the provider row, overwriting whatever the selection had.
        Try
            If sender.checked = False Then
                RadioButtonsZurücksetzen()
                sender.checked = True
                Bezeichnung(Wahlnummer) = sender.Text
                Dim sperre As Integer
                Dim GetrenntePosition As Boolean
                ' Example: with youth protection 16 enabled and column 4 of the row true, the
                ' flags become 32 Or 4 Or 2 = 38; with it disabled and column 4 false, they become
                ' 4.
                If Jugendschutz16enable = True Then
                    sperre = SPF_JS16aus
                    GetrenntePosition = True
                Else
                    sperre = 0
                    GetrenntePosition = False
                End If
                ' The row is found through BezeichnungAuswerten, which finds the choice checked a
                ' few lines earlier. Column 4 is converted implicitly to Boolean, so it must read
                ' as a number or as True/False; otherwise the conversion throws and the error is
                ' reported.
                Dim y As Short = BezeichnungAuswerten()
                If Providerdaten(y, 4) Then
                    ' Setting Checked from code does not raise the Click handlers, so
                    ' intSperrflags is assigned directly below.
                    chkFreiverkauf.Checked = False
                    chkPrePaid.Checked = True
                    chkeload.Checked = True
                    chkSperren.Checked = False
                    chkJugendschutz16.Checked = GetrenntePosition
                    intSperrflags(Wahlnummer) = sperre Or SPF_Prepaid Or SPF_ELoad
                Else
                    chkFreiverkauf.Checked = False
                    chkPrePaid.Checked = True
                    chkeload.Checked = False
                    chkSperren.Checked = False
                    chkJugendschutz16.Checked = GetrenntePosition
                    intSperrflags(Wahlnummer) = sperre Or SPF_Prepaid

                End If
                ' Changing the label raises lblBezeichnung_TextChanged, which renames the checked
                ' selection button.
                lblBezeichnung.Text = sender.Text
                ' The price is taken from the last two characters when they are numeric, else from
                ' the last one, else it is 10. Example: "Card 15" gives 15, "Card 5" gives " 5",
                ' which IsNumeric and the Decimal conversion accept as 5, and "Card" gives 10. The
                ' text needs at least two characters for the first Substring.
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
                ' Setting the spin box raises dupPreis_ValueChanged. It stores CStr of the Decimal
                ' in WahlPreis, replacing the raw text assigned just before, and refreshes the
                ' display.
                dupPreis.Value = CType(PreisAusBezeichnung, Decimal)
            End If
        Catch ex As Exception
            Meldung(FehlerArt.Fehler, "", ex.Message, ex.StackTrace)
        End Try
    End Sub
End Class
