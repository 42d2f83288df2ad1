' Edits the assignment of 25 vending selections to up to 32 chutes, with a product text, a price
' and a bit-flag setting word for each selection, and can print or export that table to Excel.
' When the control becomes visible, ZuordnungWerteLesen fills parallel arrays (index 0 to 24) from
' the data interface of the parent SCPL form. Clicking a selection radio button sets Wahlnummer,
' and every later checkbox, flag, price and text handler writes into the arrays at that index. The
' Leave handlers of the frames hand the edited values to DataCompare. Leaving the whole control
' runs DataSave, which asks whether to keep or discard the pending changes.
Imports C1.C1Excel

Partial Public Class ZuordnungSC

    'Variablen für Druck
    Dim printFont As Font
    ''' <summary>
    ''' Print fonts are created once, on the first PrintPage call, and then reused for later print
    ''' jobs.
    ''' </summary>
    Dim ÜberschriftFont As Font
    Dim ZwischenüberschriftFont As Font
    Dim ZwischenüberschriftFont1 As Font
    Dim HeaderFont As Font
    ''' <summary>
    ''' Page counter for the current print job; BeginPrint resets it to 0 and PrintPage increments
    ''' it before choosing what to draw.
    ''' </summary>
    Dim PrintPage As Integer

    ''' <summary>
    ''' Parent form, set in VisibleChanged and Schachtausblendung, but only when ParentForm really
    ''' is an SCPL.
    ''' </summary>
    Dim obj As SCPL
    ''' <summary>
    ''' Source of every DataObj in this class; each one is looked up by a string key such as
    ''' "WahlPreis_3".
    ''' </summary>
    Dim m_IData As BasisModul.CIData 'Initialisierung von Schnittstelle
    Dim ToolTipInfo As New ToolTip
    ''' <summary>
    ''' True only while the body of PrintPage runs.
    ''' </summary>
    Dim boolDrucken As Boolean
    ''' <summary>
    ''' Item "Sperrzeiten0"; the value "0" disables the whole setting frame, so the flags cannot be
    ''' edited then.
    ''' </summary>
    Dim SperrzeitenAktiv As BasisModul.DataObj
    ''' <summary>
    ''' The DataObj arrays and the String arrays below all have 25 used slots (0 to 24). Slot i
    ''' belongs to selection i+1 and to the radio button whose TabIndex is i.
    ''' </summary>
    Dim WahlZuSchacht(24) As BasisModul.DataObj
    Dim Produkttext(24) As BasisModul.DataObj
    Dim Preis(24) As BasisModul.DataObj
    Dim Einstellung(24) As BasisModul.DataObj
    Dim Variante As BasisModul.DataObj
    Dim Nachkommastellen As BasisModul.DataObj
    Dim Ländercode As BasisModul.DataObj
    Dim Währung As BasisModul.DataObj
    ''' <summary>
    ''' Current chute list per selection, two digits per chute joined together; for example "0312"
    ''' means chutes 3 and 12, and "00" means no chute.
    ''' </summary>
    Dim Schachtzuordnung(24) As String
    ''' <summary>
    ''' Chute string as first read, passed to DataCompare next to the edited value.
    ''' </summary>
    Dim VergleichSchacht(24) As String
    ''' <summary>
    ''' Flag words kept as decimal text; CLng turns them back into numbers for bit tests. They are
    ''' read with Bin_strToDec and written back with DecToBin_str.
    ''' </summary>
    Dim intSperrFlags(24) As String
    ''' <summary>
    ''' Price per selection as text: formatted by Formatausgabe on load, set from dupPreis.Value
    ''' when edited.
    ''' </summary>
    Dim WahlPreis(24) As String
    Dim Bezeichnung(24) As String
    ''' <summary>
    ''' TabIndex of the previously clicked selection, kept as text; it stays Nothing until the first
    ''' click, and then that radio is turned light gray.
    ''' </summary>
    Dim LetzterIndex As String
    ''' <summary>
    ''' Index (0 to 24) of the selection being edited; it is 0 until a radio button is clicked, so
    ''' edits made before that go to selection 1.
    ''' </summary>
    Dim Wahlnummer As Integer
    Dim intNachkommastellen As Integer
    Dim strWährung As String
    Dim strVariante As String
    ''' <summary>
    ''' Per-chute strings read by Schachtausblendung; VisibleChanged sets all 32 to "01" each time
    ''' the control is shown.
    ''' </summary>
    Dim Schächte(31) As String
    ''' <summary>
    ''' Jugendschutz16detect makes the age-16 checkbox decision in ZuordnungWerteLesen run only once
    ''' per instance; Jugendschutz16enable holds the result.
    ''' </summary>
    Public Jugendschutz16enable As Boolean = False
    Public Jugendschutz16detect As Boolean = False

    ''' <summary>
    ''' Bit masks for the flag word. Freiverkauf and Sperren are kept mutually exclusive by their
    ''' click handlers, JS16aus is toggled by its own checkbox, and the other bits are carried
    ''' through unchanged.
    ''' </summary>
    Private Const SPF_JS18aus As Integer = &H40    '64 Bit 6
    Private Const SPF_JS16aus As Integer = &H20     '32 Bit 5
    Private Const SPF_Freiverkauf As Integer = &H8    '8 Bit 3
    Private Const SPF_Prepaid As Integer = &H4        '4 Bit 2
    Private Const SPF_ELoad As Integer = &H2        '2 Bit 1
    Private Const SPF_Sperren As Integer = &H1      '1 Bit 0

    ''' <summary>
    ''' Chooses the tooltip language from the UI culture of the current thread before the designer
    ''' controls are built.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        Dim getCultureInfo As System.Globalization.CultureInfo = System.Threading.Thread.CurrentThread.CurrentUICulture
        CountryCode = getCultureInfo.Name
        ' The languages "de" and "en" are mapped whatever the region (e.g. "de-DE"). Any other
        ' name stays as it is, and then no tooltips are set in VisibleChanged.
        If getCultureInfo.TwoLetterISOLanguageName = "de" Then
            CountryCode = "Deutsch"
        ElseIf getCultureInfo.TwoLetterISOLanguageName = "en" Then
            CountryCode = "Englisch"
        End If

        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Does work only when the control becomes visible; hiding it also raises this event but skips
    ''' everything. On any exception an error is reported and the control disposes itself.
    ''' </summary>
    Private Sub ZuordnungSC_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.VisibleChanged
        Try
            ' Lets pending window messages run before the data is read.
            Application.DoEvents()
            If Me.Visible = True Then
                InputLog("Start ZuordnungSC")
                Me.Cursor = Cursors.WaitCursor
                If TypeOf (Me.ParentForm) Is SCPL Then
                    obj = Me.ParentForm
                    If Not obj Is Nothing Then
                        m_IData = obj.getDataObj
                        Application.DoEvents()
                        Variante = m_IData.Item("Variante")
                        ' All 32 chute strings are reset to "01" on each show, before
                        ' Schachtausblendung can use them.
                        For z As Integer = 0 To 31
                            Schächte(z) = "01"
                        Next
                        strVariante = Variante.m_strValue
                    End If
                    'Werte aus dem Automatenarray lesen
                    ZuordnungWerteLesen()
                End If

                'ToolTip Info Zuordnung TextBox - Control  
                ToolTipInfo.RemoveAll()
                ' Only "Deutsch" and "Englisch" get tooltips; any other culture name leaves the
                ' controls without them.
                If CountryCode = "Deutsch" Then
                    'Komplette Form nach RadioButtons und CheckBox durchsortieren und passende ToolTipInfos setzen   
                    For Each ctl As Control In pnlAnwahl.Controls
                        If TypeOf (ctl) Is RadioButton Then
                            Dim Chk As RadioButton = CType(ctl, RadioButton) ' cast control to RadioButton
                            Dim y As Integer
                            ' Radio TabIndex is 0-based, so the tooltip shows TabIndex+1, which
                            ' matches the selection number used elsewhere.
                            y = Chk.TabIndex

                            ToolTipInfo.SetToolTip(Chk, "SC-Wahl " & CStr(y + 1))
                        End If
                    Next ctl

                    For Each ctl As Control In fraSchacht.Controls
                        If TypeOf (ctl) Is CheckBox Then
                            Dim Chk1 As CheckBox = CType(ctl, CheckBox) ' cast control back to checkbox
                            Dim y As Integer
                            ' Chute checkbox TabIndex is the chute number itself (1 to 32), so it
                            ' is shown without an offset.
                            y = Chk1.TabIndex

                            ToolTipInfo.SetToolTip(Chk1, "Schacht " & CStr(y))
                        End If
                    Next ctl

                    ToolTipInfo.SetToolTip(dupPreis, "Preis für die Wahl")
                    ToolTipInfo.SetToolTip(chkFreiverkauf, "Einstellung auf Freiverkauf setzen")
                    ToolTipInfo.SetToolTip(chkSperren, "Einstellung auf Sperren setzen")
                    ToolTipInfo.SetToolTip(chkJugendschutz16, "Einstellung auf Jugendschutz aus setzen")
                    ToolTipInfo.SetToolTip(txtDisplay, "Displayanzeige am Automat")
                    ToolTipInfo.SetToolTip(txtBezeichnung, "Artikelbezeichnung mit der die Wahl hinterlegt ist")

                ElseIf CountryCode = "Englisch" Then
                    'Komplette Form nach RadioButtons und CheckBox durchsortieren und passende ToolTipInfos setzen   
                    For Each ctl As Control In pnlAnwahl.Controls
                        If TypeOf (ctl) Is RadioButton Then
                            Dim Chk As RadioButton = CType(ctl, RadioButton) ' cast control to RadioButton
                            Dim y As Integer
                            y = Chk.TabIndex

                            ToolTipInfo.SetToolTip(Chk, "Selection " & CStr(y + 1))
                        End If
                    Next ctl

                    For Each ctl As Control In fraSchacht.Controls
                        If TypeOf (ctl) Is CheckBox Then
                            Dim Chk1 As CheckBox = CType(ctl, CheckBox) ' cast control back to checkbox
                            Dim y As Integer
                            y = Chk1.TabIndex

                            ToolTipInfo.SetToolTip(Chk1, "Chute " & CStr(y))
                        End If
                    Next ctl

                    ToolTipInfo.SetToolTip(dupPreis, "Price for selection")
                    ToolTipInfo.SetToolTip(chkFreiverkauf, "Set to free vend")
                    ToolTipInfo.SetToolTip(chkSperren, "Set to locking")
                    ToolTipInfo.SetToolTip(chkJugendschutz16, "Set to disable youth protection")
                    ToolTipInfo.SetToolTip(txtDisplay, "Display text on machine")
                    ToolTipInfo.SetToolTip(txtBezeichnung, "Part description specifying the selection")

                End If

                ' ProjektStart goes False only after the first full load, so from then on dupPreis
                ' changes also refresh the display text.
                Me.Cursor = Cursors.Default
                ProjektStart = False
            End If

        Catch exp As Exception
            FehlerMeldung.Fehler.Meldung(FehlerMeldung.Fehler.Art.Message, "KeinAutomat", exp.Message, exp.StackTrace)
            Me.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Runs when focus leaves the whole control and offers to save or discard any changes recorded
    ''' so far.
    ''' </summary>
    Public Sub ZuordnungSC_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Leave
        Try
            InputLog("Ende ZuordnungSC")
            Application.DoEvents()
            DataSave()
        Catch exp As Exception
            FehlerMeldung.Fehler.Meldung(FehlerMeldung.Fehler.Art.NurLogPars, "", exp.Message, exp.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Loads one selection into the editor. Wahlnummer must be set before txtBezeichnung.Text and
    ''' dupPreis.Value are assigned, because those assignments raise TextChanged and ValueChanged,
    ''' which write into the arrays at Wahlnummer.
    ''' </summary>
    Private Sub optAnwahl1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optAnwahl1.Click, optAnwahl2.Click, optAnwahl3.Click, optAnwahl4.Click, optAnwahl5.Click, optAnwahl6.Click, optAnwahl7.Click, optAnwahl8.Click, optAnwahl9.Click, optAnwahl10.Click, optAnwahl11.Click, optAnwahl12.Click, optAnwahl13.Click, optAnwahl14.Click, optAnwahl15.Click, optAnwahl16.Click, optAnwahl17.Click, optAnwahl18.Click, optAnwahl19.Click, optAnwahl20.Click, optAnwahl21.Click, optAnwahl22.Click, optAnwahl23.Click, optAnwahl24.Click, optAnwahl25.Click
        Try
            Application.DoEvents()

            'Alle Schacht-CheckBoxen zurücksetzen
            For Each ctl As Control In fraSchacht.Controls
                If TypeOf (ctl) Is CheckBox Then
                    Dim chk As CheckBox = CType(ctl, CheckBox)
                    chk.Enabled = True
                    chk.BackColor = SystemColors.Control
                    chk.Checked = False
                End If
            Next

            For Each ctl As Control In pnlAnwahl.Controls
                If TypeOf (ctl) Is RadioButton Then
                    Dim Chk7 As RadioButton = CType(ctl, RadioButton) ' cast control to RadioButton
                    ' Before the first click LetzterIndex is Nothing, so no radio is grayed.
                    If LetzterIndex <> Nothing Then
                        If Chk7.TabIndex = LetzterIndex Then
                            Chk7.BackColor = Color.LightGray
                        End If
                    End If
                End If
            Next ctl

            Dim i As Integer = 1
            'altes Konzept
            Wahlnummer = (sender.TabIndex)                          'Tabindex ill nur erste Wahl (index = 1) zugeordnet sein
            LetzterIndex = Wahlnummer
            sender.Backcolor = Color.Yellow
            Dim strSchachtZuordnung As String = Schachtzuordnung(Wahlnummer)
            txtBezeichnung.Text = Bezeichnung(Wahlnummer)
            'Sperrflag lesen
            If ((CLng(intSperrFlags(Wahlnummer)) And SPF_Freiverkauf) <> 0) Then
                chkFreiverkauf.Checked = True
            Else
                chkFreiverkauf.Checked = False
            End If

            If ((CLng(intSperrFlags(Wahlnummer)) And SPF_Sperren) <> 0) Then
                chkSperren.Checked = True
            Else
                chkSperren.Checked = False
            End If

            If ((CLng(intSperrFlags(Wahlnummer)) And SPF_JS16aus) <> 0) Then
                chkJugendschutz16.Checked = True
            Else
                chkJugendschutz16.Checked = False
            End If

            ' Number of two-digit groups minus one. For "0312": Len 4, (4-2)/2 = 1, so s(0) and
            ' s(1) are read. For "03": Len 2, d = 0.
            Dim d As Integer
            d = Len(strSchachtZuordnung)
            d = (d - 2) / 2
            Dim s(d) As String
            For n As Integer = 0 To d
                s(n) = Mid(strSchachtZuordnung, i, 2)
                ' A leading zero is dropped, so "03" becomes "3". "00" becomes "0", which no chute
                ' checkbox TabIndex matches, so nothing gets ticked.
                If Mid(s(n), 1, 1) = "0" Then
                    s(n) = Mid(s(n), 2, 1)
                End If
                For Each ctl As Control In fraSchacht.Controls
                    If TypeOf (ctl) Is CheckBox Then
                        Dim Chk1 As CheckBox = CType(ctl, CheckBox)
                        ' Each parsed chute number is compared with the TabIndex of every
                        ' checkbox; a match is ticked and highlighted yellow.
                        Dim x As Integer = Int((s(n)))
                        If x = Chk1.TabIndex Then
                            Chk1.Checked = True
                            Chk1.BackColor = Color.Yellow
                        End If
                    End If
                Next ctl
                i = i + 2
            Next n

            ' Assigning the value raises ValueChanged, which writes the price back into
            ' WahlPreis(Wahlnummer).
            dupPreis.Value = WahlPreis(Wahlnummer)

            Displayanzeige()

        Catch exp As Exception
            FehlerMeldung.Fehler.Meldung(FehlerMeldung.Fehler.Art.NurLogPars, "", exp.Message, exp.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the complete chute string for the current selection from all ticked boxes, instead
    ''' of adding or removing only the clicked one.
    ''' </summary>
    Private Sub chkSchacht1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSchacht1.Click, chkSchacht2.Click, chkSchacht3.Click, chkSchacht4.Click, chkSchacht5.Click, chkSchacht6.Click, chkSchacht7.Click, chkSchacht7.Click, chkSchacht8.Click, chkSchacht9.Click, chkSchacht10.Click, chkSchacht11.Click, chkSchacht12.Click, chkSchacht13.Click, chkSchacht14.Click, chkSchacht15.Click, chkSchacht16.Click, chkSchacht17.Click, chkSchacht18.Click, chkSchacht19.Click, chkSchacht20.Click, chkSchacht21.Click, chkSchacht22.Click, chkSchacht23.Click, chkSchacht24.Click, chkSchacht25.Click, chkSchacht26.Click, chkSchacht27.Click, chkSchacht28.Click, chkSchacht29.Click, chkSchacht30.Click, chkSchacht31.Click, chkSchacht32.Click
        Try
            Application.DoEvents()

            'Nach Checkbox überprüfen
            If sender.Checked = False Then
                sender.Backcolor = SystemColors.Control
            End If

            Dim Schacht As String
            ' Cleared first so that the stored string reflects only the boxes that are ticked now.
            Schachtzuordnung(Wahlnummer) = Nothing
            Dim strSchachtzuordnung As String = ""

            'Schachtzuordnung setzen
            For Each ctl As Control In fraSchacht.Controls
                If TypeOf (ctl) Is CheckBox Then
                    Dim Chk2 As CheckBox = CType(ctl, CheckBox) ' cast control back to checkbox
                    If Chk2.Checked = True Then
                        Schacht = Chk2.TabIndex
                        ' Chute numbers below 10 are padded to two digits, so every chute takes
                        ' exactly two characters; for example 3 becomes "03".
                        If Len(Schacht) = 1 Then
                            Schacht = "0" & Schacht
                        End If
                        Chk2.BackColor = Color.Yellow
                        ' Each chute is put in front of the string, so the result runs in reverse
                        ' order of the Controls collection. If 3 comes before 12 there, the result
                        ' is "1203".
                        strSchachtzuordnung = Schacht & strSchachtzuordnung
                    End If
                End If
            Next ctl

            ' With no box ticked the selection is stored as "00", the value the parsing code and
            ' the radio visibility check treat as unassigned.
            If strSchachtzuordnung = Nothing Then
                strSchachtzuordnung = "00"
            End If

            Schachtzuordnung(Wahlnummer) = strSchachtzuordnung
            ' Hands the data object, the value first read and the new chute string to DataCompare.
            DataCompare(WahlZuSchacht(Wahlnummer), VergleichSchacht(Wahlnummer), Schachtzuordnung(Wahlnummer))

            Displayanzeige()

        Catch exp As Exception
            FehlerMeldung.Fehler.Meldung(FehlerMeldung.Fehler.Art.NurLogPars, "", exp.Message, exp.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Freiverkauf and Sperren exclude each other. Ticking this one sets bit 8 and clears bit 1;
    ''' for example 1 becomes (1 Or 8) And Not 1 = 8. Setting chkSperren.Checked in code does not
    ''' raise its Click event.
    ''' </summary>
    Private Sub chkFreiverkauf_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkFreiverkauf.Click
        Try
            Application.DoEvents()

            ' SPF_Freiverkauf SPF_Sperren löschen alle anderen unverändert lassen
            If chkFreiverkauf.Checked = True Then
                intSperrFlags(Wahlnummer) = ((CLng(intSperrFlags(Wahlnummer)) Or SPF_Freiverkauf) And (Not SPF_Sperren))
                chkSperren.Checked = False
            Else
                intSperrFlags(Wahlnummer) = CLng(intSperrFlags(Wahlnummer)) And Not SPF_Freiverkauf
            End If

        Catch exp As Exception
            FehlerMeldung.Fehler.Meldung(FehlerMeldung.Fehler.Art.NurLogPars, "", exp.Message, exp.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Mirrors chkFreiverkauf_Click: sets bit 1 and clears bit 8; for example 8 becomes (8 Or 1)
    ''' And Not 8 = 1. Unticking clears only bit 1.
    ''' </summary>
    Private Sub chkSperren_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSperren.Click
        Try
            Application.DoEvents()

            ' SPF_Sperren SPF_Freiverkauf löschen alle anderen unverändert lassen
            If chkSperren.Checked = True Then
                intSperrFlags(Wahlnummer) = ((CLng(intSperrFlags(Wahlnummer)) Or SPF_Sperren) And (Not SPF_Freiverkauf))
                chkFreiverkauf.Checked = False
            Else
                intSperrFlags(Wahlnummer) = CLng(intSperrFlags(Wahlnummer)) And Not SPF_Sperren
            End If

        Catch exp As Exception
            FehlerMeldung.Fehler.Meldung(FehlerMeldung.Fehler.Art.NurLogPars, "", exp.Message, exp.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Toggles only bit 32 (JS16aus); for example 8 becomes 40 when ticked and goes back to 8 when
    ''' unticked.
    ''' </summary>
    Private Sub chkJugendschutz16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkJugendschutz16.Click
        Try
            Application.DoEvents()

            ' SPF_JS16aus löschen alle anderen unverändert lassen
            If chkJugendschutz16.Checked = True Then
                intSperrFlags(Wahlnummer) = CLng(intSperrFlags(Wahlnummer)) Or SPF_JS16aus
            Else
                intSperrFlags(Wahlnummer) = CLng(intSperrFlags(Wahlnummer)) And Not SPF_JS16aus
            End If


        Catch exp As Exception
            FehlerMeldung.Fehler.Meldung(FehlerMeldung.Fehler.Art.NurLogPars, "", exp.Message, exp.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Flag edits reach the data object only when focus leaves the setting frame, converted to the
    ''' binary text form they were read in.
    ''' </summary>
    Private Sub fraEinstellung_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles fraEinstellung.Leave
        Try
            DataCompare(Einstellung(Wahlnummer), DecToBin_str(intSperrFlags(Wahlnummer)))
        Catch exp As Exception
            FehlerMeldung.Fehler.Meldung(FehlerMeldung.Fehler.Art.NurLogPars, "", exp.Message, exp.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Keeps WahlPreis in step with every change of the spinner, including changes made in code
    ''' while a selection is loaded.
    ''' </summary>
    Private Sub dupPreis_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dupPreis.ValueChanged
        Try
            Application.DoEvents()

            WahlPreis(Wahlnummer) = dupPreis.Value

            ' While ProjektStart is still True (initial load) the display text is not rebuilt.
            If ProjektStart = False Then
                Displayanzeige()
            End If

        Catch exp As Exception
            FehlerMeldung.Fehler.Meldung(FehlerMeldung.Fehler.Art.NurLogPars, "", exp.Message, exp.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Stores the price again when the spinner loses focus, so a typed value that raised no
    ''' ValueChanged is also kept.
    ''' </summary>
    Private Sub dupPreis_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles dupPreis.Leave
        Try
            Application.DoEvents()

            WahlPreis(Wahlnummer) = dupPreis.Value

            If ProjektStart = False Then
                Displayanzeige()
            End If

        Catch exp As Exception
            FehlerMeldung.Fehler.Meldung(FehlerMeldung.Fehler.Art.NurLogPars, "", exp.Message, exp.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Converts the price text to Single and formats it with DeFormatausgabe and the configured
    ''' decimal places, the reverse of the Formatausgabe call in ZuordnungWerteLesen, before handing
    ''' it to DataCompare.
    ''' </summary>
    Private Sub fraPreis_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles fraPreis.Leave
        Try
            DataCompare(Preis(Wahlnummer), DeFormatausgabe(CSng(WahlPreis(Wahlnummer)), intNachkommastellen))
        Catch exp As Exception
            FehlerMeldung.Fehler.Meldung(FehlerMeldung.Fehler.Art.NurLogPars, "", exp.Message, exp.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' The product text is copied into the array and handed to DataCompare only on Leave, not on
    ''' each keystroke.
    ''' </summary>
    Private Sub txtBezeichnung_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBezeichnung.Leave
        Try
            Bezeichnung(Wahlnummer) = txtBezeichnung.Text
            DataCompare(Produkttext(Wahlnummer), Bezeichnung(Wahlnummer))
        Catch exp As Exception
            FehlerMeldung.Fehler.Meldung(FehlerMeldung.Fehler.Art.NurLogPars, "", exp.Message, exp.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Shows the text as it is typed on the checked radio, in the same "n)       text" form used
    ''' when loading.
    ''' </summary>
    Private Sub txtBezeichnung_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBezeichnung.TextChanged
        Try
            Application.DoEvents()

            For Each ctl As Control In pnlAnwahl.Controls
                If TypeOf (ctl) Is RadioButton Then
                    Dim Chk7 As RadioButton = CType(ctl, RadioButton) ' cast control to RadioButton
                    If Chk7.Checked = True Then
                        Chk7.Text = (Chk7.TabIndex + 1 & ")       " & txtBezeichnung.Text)
                    End If
                End If
            Next

        Catch exp As Exception
            FehlerMeldung.Fehler.Meldung(FehlerMeldung.Fehler.Art.NurLogPars, "", exp.Message, exp.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Resets the page counter so that each print job starts at page 1.
    ''' </summary>
    Private Sub PrintDocument1_BeginPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles PrintDocument1.BeginPrint
        Try
            Application.DoEvents()

            PrintPage = 0
        Catch exp As Exception
            FehlerMeldung.Fehler.Meldung(FehlerMeldung.Fehler.Art.NurLogPars, "DruckFehler", exp.Message, exp.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Draws the whole table on one page: a title, a header row, then one 15-unit row per selection
    ''' whose chute string is not Nothing. Columns start 0, 75, 200, 300 and 400 units right of the
    ''' left margin.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        Try
            Dim ILastPos As Single = 0                      'Y-Position aktuelle Zeile
            Dim dGroenge As Single = 0                      'Y-Groesse einer Druckzeile
            Dim RPosX As Single = e.MarginBounds.Left       'X-Position Beginn Text (Formhoehe)
            ' Drawing starts 75 units above the top margin.
            Dim DPosY As Single = e.MarginBounds.Top - 75   ' Y-Position Text
            Dim MPosX As Single = RPosX + 210               'X-Position Text in Wertspalte  
            Dim lposx As Single = e.MarginBounds.Left + 50  'Inhalt reinkopieren
            Dim i As Integer = 0

            Application.DoEvents()

            boolDrucken = True

            'Druckschriftart-makros
            ILastPos = DPosY

            If printFont Is Nothing Then
                printFont = New System.Drawing.Font("Arial", 10)
                ÜberschriftFont = New System.Drawing.Font("Arial", 12, FontStyle.Bold Or FontStyle.Underline)
                ZwischenüberschriftFont = New System.Drawing.Font("Arial", 10, FontStyle.Bold Or FontStyle.Underline)
                ZwischenüberschriftFont1 = New System.Drawing.Font("Arial", 10, FontStyle.Bold)
                HeaderFont = New System.Drawing.Font("Arial", 10, FontStyle.Bold)
            End If

            PrintPage = PrintPage + 1

            ' Only page 1 has content; HasMorePages is set False there, so the job always has
            ' exactly one page.
            Select Case PrintPage
                Case 1

                    'Print Überschrift: 
                    e.Graphics.DrawString(MyResourcetext("ZuordnungHeader"), ÜberschriftFont, Brushes.Black, lposx, ILastPos, New StringFormat())
                    ILastPos += 30

                    e.Graphics.DrawString(MyResourcetext("ZuordnungExcel1"), HeaderFont, Brushes.Black, RPosX, ILastPos, New StringFormat())
                    e.Graphics.DrawString(fraBezeichnung.Text.Trim, HeaderFont, Brushes.Black, RPosX + 75, ILastPos, New StringFormat())
                    e.Graphics.DrawString(fraSchacht.Text.Trim, HeaderFont, Brushes.Black, RPosX + 200, ILastPos, New StringFormat())
                    e.Graphics.DrawString(fraPreis.Text.Trim, HeaderFont, Brushes.Black, RPosX + 300, ILastPos, New StringFormat())
                    e.Graphics.DrawString(fraEinstellung.Text.Trim, HeaderFont, Brushes.Black, RPosX + 400, ILastPos, New StringFormat())
                    ILastPos += 15

                    Dim n As Integer = 0
                    For n = 0 To 24
                        If Schachtzuordnung(n) <> Nothing Then
                            e.Graphics.DrawString(CStr(n + 1), printFont, Brushes.Black, RPosX, ILastPos, New StringFormat())
                            e.Graphics.DrawString(Bezeichnung(n), printFont, Brushes.Black, RPosX + 75, ILastPos, New StringFormat())
                            e.Graphics.DrawString(Schachtzuordnung(n), printFont, Brushes.Black, RPosX + 200, ILastPos, New StringFormat())
                            e.Graphics.DrawString(WahlPreis(n) & " " & strWährung, printFont, Brushes.Black, RPosX + 300, ILastPos, New StringFormat())
                            ' The flag word is printed in its binary text form, as it is stored.
                            e.Graphics.DrawString(DecToBin_str(intSperrFlags(n)), printFont, Brushes.Black, RPosX + 400, ILastPos, New StringFormat())
                            ILastPos += 15
                        End If
                    Next

                    'ePrint One Page, then stop
                    e.HasMorePages = False

            End Select

            boolDrucken = False

        Catch exp As Exception
            FehlerMeldung.Fehler.Meldung(FehlerMeldung.Fehler.Art.NurLogPars, "DruckFehler", exp.Message, exp.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Writes the same table as the printout to an .xls file that the user chooses. A Status window
    ''' shows progress: 10 at start, 3 for each of the 25 selections, then 15, so it reaches
    ''' 10+75+15 = 100.
    ''' </summary>
    Public Sub ExportOnExcel() 'Für Ausgabe Excel-Tabelle 

        Dim MeldungStatus As Status = Nothing
        Try

            'Declare Variables
            Dim Zeile As Integer = 2              'Deklaration: Zeilenzähler f.d.Verkaufsdaten 
            MeldungStatus = New Status
            Dim book As New C1XLBook

            'Style-Eigenschaften belegen (Format der Formularwerte) !!!!!
            Dim styleÜberschrift As New XLStyle(book)                     'Ausgabeformat für die Ü-schrift.
            styleÜberschrift.Font = New Font("Arial", 12, FontStyle.Bold Or FontStyle.Underline)
            styleÜberschrift.ForeColor = Color.Brown

            Dim styleZIÜberschrift As New XLStyle(book)                   'Ausgabeformat für die Zwi-Überschrift. 
            styleZIÜberschrift.Font = New Font("Arial", 11, FontStyle.Bold Or FontStyle.Underline)
            styleZIÜberschrift.ForeColor = Color.Blue

            Dim styleZUÜberschrift As New XLStyle(book)                   'Ausgabeformat für die Zwi-Überschrift. 
            styleZUÜberschrift.Font = New Font("Arial", 10, FontStyle.Bold Or FontStyle.Underline)
            styleZUÜberschrift.ForeColor = Color.Black

            Dim styleHeader As New XLStyle(book)                          'Ausgabeformat für die Überschriften in der Tabelle. 
            styleHeader.Font = New Font("Arial", 10, FontStyle.Bold)
            styleHeader.ForeColor = Color.Black

            Dim styleInhalt As New XLStyle(book)                          'Ausgabeformat für den Inhalt
            styleInhalt.Font = New Font("Arial", 10, FontStyle.Regular)
            styleInhalt.ForeColor = Color.Black

            Dim styleInhalt1 As New XLStyle(book)                         'Ausgabeformat für den Inhalt - Rand oben, unten für die Tabelle. 
            styleInhalt1.Font = New Font("Arial", 10, FontStyle.Regular)  '(entspr. zum Datensatz)
            styleInhalt1.ForeColor = Color.Black
            styleInhalt1.SetBorderStyle(XLLineStyleEnum.Thin)

            'Inhalt löschen
            book.Clear()

            SaveFileDialog1.Filter = "Exceldatei (*.xls)|*.xls|All files (*.*)|*.*"
            SaveFileDialog1.FilterIndex = 1
            SaveFileDialog1.OverwritePrompt = True
            SaveFileDialog1.RestoreDirectory = False
            SaveFileDialog1.InitialDirectory = ExcelpfadKonfiguration

            ' Nothing is built or saved if the dialog is cancelled; the status window is shown
            ' only after OK.
            If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then

                'Create a FileInfo object from the path so we can extract just the directory and name
                MeldungStatus.Show()

                Dim fi As New IO.FileInfo(SaveFileDialog1.FileName)

                Dim strName As String = SaveFileDialog1.FileName

                ' Remembers the chosen folder for the next export, both in the variable and in the
                ' VB application settings.
                ExcelpfadKonfiguration = fi.DirectoryName
                SaveSetting("AppExcel", "SectionExcel", "KeyExcelKonfiguration", ExcelpfadKonfiguration)

                Dim sheet As XLSheet = book.Sheets(0)
                sheet.Name = "Tabelle1"

                'Zeile 1: Überschrift
                MeldungStatus.prgStatus.Value = MeldungStatus.prgStatus.Value + 10
                Application.DoEvents()

                Dim c As Integer = 0
                Dim col As XLColumn = sheet.Columns(4)
                For Each col In sheet.Columns
                    ' Only the first five columns get widths, one per table column.
                    Select Case c
                        Case 0
                            col.Width = 1400
                        Case 1
                            col.Width = 2000
                        Case 2
                            col.Width = 1500
                        Case 3
                            col.Width = 1400
                        Case 4
                            col.Width = 1800
                    End Select
                    c = c + 1
                Next col

                sheet(0, 0).SetValue(MyResourcetext("ZuordnungHeader"), styleÜberschrift)
                sheet(Zeile, 0).SetValue(MyResourcetext("ZuordnungExcel1"), styleHeader)
                sheet(Zeile, 1).SetValue(fraBezeichnung.Text.Trim, styleHeader)
                sheet(Zeile, 2).SetValue(fraSchacht.Text.Trim, styleHeader)
                sheet(Zeile, 3).SetValue(fraPreis.Text.Trim, styleHeader)
                sheet(Zeile, 4).SetValue(fraEinstellung.Text.Trim, styleHeader)

                Dim n As Integer = 0
                For n = 0 To 24
                    MeldungStatus.prgStatus.Value = MeldungStatus.prgStatus.Value + 3
                    If Schachtzuordnung(n) <> Nothing Then
                        Zeile = Zeile + 1
                        sheet(Zeile, 0).SetValue(Convert.ToString(n + 1), styleInhalt1)
                        sheet(Zeile, 1).SetValue(CStr(Bezeichnung(n)), styleInhalt1)
                        sheet(Zeile, 2).SetValue(Schachtzuordnung(n), styleInhalt1)
                        sheet(Zeile, 3).SetValue(WahlPreis(n) & " " & strWährung, styleInhalt1)
                        sheet(Zeile, 4).SetValue(DecToBin_str(intSperrFlags(n)), styleInhalt1)
                    End If
                Next

                MeldungStatus.prgStatus.Value = MeldungStatus.prgStatus.Value + 15

                Application.DoEvents()
                ' An existing file is deleted before saving; OverwritePrompt has already asked the
                ' user to confirm this.
                If (IO.File.Exists(strName) = True) Then
                    IO.File.Delete(strName)
                End If
                book.Save(strName)
                MeldungStatus.Close()
                MyMsg(MyResourcetext("Excelnachricht"), MsgBoxStyle.Information)

            End If

        Catch exp As Exception
            FehlerMeldung.Fehler.Meldung(FehlerMeldung.Fehler.Art.NurLogPars, "ExcelSchreibFehler", exp.Message, exp.StackTrace)
            ' The status window may already be open when an error happens, so it is closed here if
            ' it was created.
            If MeldungStatus IsNot Nothing Then MeldungStatus.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Loads all values from m_IData into the arrays and configures the form; m_IData must be set
    ''' before this is called.
    ''' </summary>
    Public Sub ZuordnungWerteLesen()                     'Zuordnungswerte lesen
        Try
            Dim variLoop As Integer = 0
            Nachkommastellen = m_IData.Item("Nachkommastellen")
            Währung = m_IData.Item("Waehrung")
            ' The number of decimal places drives both the spinner format and its step size.
            intNachkommastellen = CStr(Nachkommastellen.m_strValue)
            strWährung = ConvertWährung(Währung.m_strValue)
            Label2.Text = strWährung

            dupPreis.DecimalPlaces = intNachkommastellen
            dupPreis.Increment = PreisincrementGalravan(intNachkommastellen)

            Application.DoEvents()
            SperrzeitenAktiv = m_IData.Item("Sperrzeiten0")
            'Wahl_Schacht Wahlnummer
            For i As Integer = 0 To 24
                WahlZuSchacht(i) = m_IData.Item("WahlSchacht_" & (i + 1))
                Produkttext(i) = m_IData.Item("WahlBez_" & (i + 1))
                Preis(i) = m_IData.Item("WahlPreis_" & (i + 1))
                Einstellung(i) = m_IData.Item("SperrenWahl_" & (i + 1))
                Schachtzuordnung(i) = WahlZuSchacht(i).m_strValue
                ' The chute string is copied twice: one copy is edited, the other stays as the
                ' comparison value for DataCompare.
                VergleichSchacht(i) = WahlZuSchacht(i).m_strValue
                intSperrFlags(i) = Bin_strToDec(Einstellung(i).m_strValue)
                WahlPreis(i) = Formatausgabe(Preis(i).m_strValue, intNachkommastellen)
                Bezeichnung(i) = Produkttext(i).m_strValue
                If Einstellung(i).m_strValue <> Nothing Then
                    ' Counts the setting words that are exactly 8 characters long after trimming.
                    If Einstellung(i).m_strValue.Trim.Length = 8 Then variLoop = variLoop + 1
                End If
            Next
            If Jugendschutz16detect = False Then
                ' The age-16 checkbox is enabled if at least 4 of the 25 setting words have 8
                ' characters, or in expert mode; this is decided only on the first load.
                If (variLoop >= 4) Or ModusExpert = True Then
                    Jugendschutz16enable = True
                    chkJugendschutz16.Enabled = True 'zum Testen
                Else
                    Jugendschutz16enable = False
                    chkJugendschutz16.Enabled = False
                End If
                Jugendschutz16detect = True
            End If
            ' Only the exact value "0" disables the setting frame; any other value, including
            ' empty, enables it.
            If SperrzeitenAktiv.m_strValue = "0" Then
                fraEinstellung.Enabled = False
            Else
                fraEinstellung.Enabled = True
            End If

            For Each ctl As Control In pnlAnwahl.Controls
                If TypeOf (ctl) Is RadioButton Then
                    Dim Chk7 As RadioButton = CType(ctl, RadioButton) ' cast control to RadioButton
                    ' The radio TabIndex doubles as the array index, so it must be 0 to 24.
                    Chk7.Text = (Chk7.TabIndex + 1 & ")       " & Bezeichnung(Chk7.TabIndex))
                    ' A radio is made visible only if selection 1 has a chute string and its own
                    ' string is neither empty nor "00"; this code never hides a radio.
                    If WahlZuSchacht(0).m_strValue <> Nothing Then
                        If WahlZuSchacht(Chk7.TabIndex).m_strValue = Nothing Or WahlZuSchacht(Chk7.TabIndex).m_strValue = "00" Then
                        Else
                            Chk7.Visible = True
                        End If
                    End If
                End If
            Next ctl

        Catch exp As Exception
            FehlerMeldung.Fehler.Meldung(FehlerMeldung.Fehler.Art.Message, "", exp.Message, exp.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Writes a two-line preview of the machine display: "Wahl n" with the price and currency, then
    ''' the chutes joined with " + ".
    ''' </summary>
    Public Sub Displayanzeige()
        Try
            Dim Zusatz(1) As String
            Dim Schachtliste As String = Nothing
            Dim SchachtlisteTmp As String

            Application.DoEvents()

            Dim wert As Integer
            ' Number of two-digit chute groups. For "0312": wert = 2, giving "03", then "12", so
            ' the list is "03 + 12". For "00" it gives "00". A Nothing string gives wert = 0 and
            ' an empty list.
            wert = Len(Schachtzuordnung(Wahlnummer)) / 2
            SchachtlisteTmp = Schachtzuordnung(Wahlnummer)

            For i As Integer = 1 To wert
                If Schachtliste = Nothing Then
                    Schachtliste = Mid(SchachtlisteTmp, 1, 2)
                Else
                    Schachtliste = Schachtliste & " + " & Mid(SchachtlisteTmp, 1, 2)
                End If
                ' Cuts off the group just used, as long as more than one group remains.
                If Len(SchachtlisteTmp) > 3 Then
                    SchachtlisteTmp = Mid(SchachtlisteTmp, 3)
                End If
            Next

            ' For two-digit selection numbers the padding is two spaces shorter, so the price
            ' stays in the same column; "{0,4:F}" right-aligns the price to at least 4 characters
            ' with fixed decimals.
            If Wahlnummer + 1 < 10 Then
                Zusatz(0) = "Wahl " & Wahlnummer + 1 & "                                       " & String.Format("{0,4:F}", dupPreis.Value) & " " & strWährung
                Zusatz(1) = "zuSchacht: " & Schachtliste
                txtDisplay.Lines = Zusatz
            Else
                Zusatz(0) = "Wahl " & Wahlnummer + 1 & "                                     " & String.Format("{0,4:F}", dupPreis.Value) & " " & strWährung
                Zusatz(1) = "zuSchacht: " & Schachtliste
                txtDisplay.Lines = Zusatz
            End If

        Catch exp As Exception
            FehlerMeldung.Fehler.Meldung(FehlerMeldung.Fehler.Art.Message, "", exp.Message, exp.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' If m_IData reports changes, asks the user. Yes applies them with SetÄnderungen, any other
    ''' answer discards them, and in both cases ResetÄnderung is called afterwards.
    ''' </summary>
    Public Sub DataSave()
        Try
            Dim Reply As MsgBoxResult
            Application.DoEvents()
            If ÄnderungVorhanden(m_IData) = True Then
                Reply = Datenänderung()
                If Reply = MsgBoxResult.Yes Then
                    SetÄnderungen(m_IData)
                Else
                    ResetÄnderung(m_IData)
                End If
                ResetÄnderung(m_IData)
            End If
        Catch exp As Exception
            FehlerMeldung.Fehler.Meldung(FehlerMeldung.Fehler.Art.Message, "", exp.Message, exp.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Hides the chute checkboxes whose number appears in no entry of Schächte, unless expert mode
    ''' is on. Runs only when the control is visible, its parent is an SCPL and a variant has been
    ''' read.
    ''' </summary>
    Public Sub Schachtausblendung()
        Try
            Dim laenge As Integer
            Dim x As Integer
            Dim schacht As String
            Dim SchachtTmp As String
            Dim i As Integer
            Dim aktiv(31) As String 'Vorgabe von Variante und ggf. weiteren Faktoren
            Dim z As Integer

            If Me.Visible = True Then
                If TypeOf (Me.ParentForm) Is SCPL Then
                    obj = Me.ParentForm
                    If Not obj Is Nothing And strVariante <> Nothing Then
                        ' aktiv holds "0" or "1" as text; comparing it with 1 converts it back to
                        ' a number.
                        For i = 0 To 31
                            aktiv(i) = 0
                        Next

                        For x = 0 To 31
                            z = 1
                            schacht = Schächte(x)
                            laenge = Len(schacht)
                            ' Same group count as in optAnwahl1_Click; "01" gives 0, so one group
                            ' is read.
                            laenge = (laenge - 2) / 2
                            Dim s(laenge) As String

                            For i = 0 To laenge
                                ' Each two-digit group is parsed as a number; a chute n from 1 to
                                ' 32 marks aktiv(n-1), and any other value is ignored.
                                s(i) = CStr(Convert.ToInt32(Mid(schacht, z, 2)))
                                If s(i) - 1 >= 0 And s(i) - 1 <= 31 Then aktiv(Convert.ToInt32(s(i) - 1)) = 1
                                z = z + 2
                            Next

                        Next

                        'Falls Wahl einem Schacht nicht zugeordnet ist.
                        For Each ctl As Control In fraSchacht.Controls
                            If TypeOf (ctl) Is CheckBox Then
                                Dim chk As CheckBox = CType(ctl, CheckBox)
                                If ModusExpert = False Then
                                    ' Checkbox TabIndex must be 1 to 32 to index aktiv. With every
                                    ' entry at "01", as VisibleChanged sets them, only chute 1
                                    ' stays visible outside expert mode.
                                    If aktiv(chk.TabIndex - 1) = 1 Then
                                        chk.Visible = True
                                    Else
                                        chk.Visible = False
                                    End If
                                Else
                                    chk.Visible = True
                                End If
                            End If
                        Next

                    End If
                End If
            End If
        Catch exp As Exception
            FehlerMeldung.Fehler.Meldung(FehlerMeldung.Fehler.Art.NurLogPars, "", exp.Message, exp.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Makes all 25 selection radios visible and refreshes their texts, whether or not a chute is
    ''' assigned to them.
    ''' </summary>
    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        Try
            For Each ctl As Control In pnlAnwahl.Controls
                If TypeOf (ctl) Is RadioButton Then
                    Dim Chk7 As RadioButton = CType(ctl, RadioButton) ' cast control to RadioButton
                    Chk7.Text = (Chk7.TabIndex + 1 & ")       " & Bezeichnung(Chk7.TabIndex))
                    Chk7.Visible = True
                End If
            Next ctl

            Application.DoEvents()

        Catch exp As Exception
            FehlerMeldung.Fehler.Meldung(FehlerMeldung.Fehler.Art.NurLogPars, "", exp.Message, exp.StackTrace)
        End Try

    End Sub

End Class
