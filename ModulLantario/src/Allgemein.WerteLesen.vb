' Fills the selection lists on the general settings page and loads the current parameters from
' m_IData into its controls, saves or discards pending changes when the page is left, and toggles
' between the PC clock and the stored controller date. AllgemeinWerteLesen first builds the static
' list contents, then reads only when the control sits on a form. It stores each parameter object
' in a shared variable, whether Beleuchtung, Vend, Token1 or the coin arrays. Later handlers such
' as chkSystemdatum_CheckedChanged and the DataCompare calls work on those same objects, so
' AllgemeinWerteLesen must have run before them.
Imports BR.ValueObjects
Imports BasisModul.Language

Imports ModulLantario.LantarioInterface
Imports ModulLantario.mod_Declare

Partial Public Class Allgemein
    Inherits System.Windows.Forms.UserControl

    '*********************************************************
    'Sub     : AllgemeinWerteLesen
    'Funktion: Daten aus Geräte lesen und am Bildschirm anzeigen
    '*********************************************************
    Public Sub AllgemeinWerteLesen()
        Dim intCount As Integer
        Dim bIsAvailable As Boolean
        Dim ctl As Control
        Dim strBeschriftung As String
        Dim optBeleuchtungVon, optBeleuchtungBis As RadioButton
        Dim bSetStart As Boolean
        Dim bSetStartGWS As Boolean
        Dim strText As String

        ' Any exception in the steps below is reported as an Information message and ends the
        ' method at that point, so controls after the failing step keep their previous contents.
        Try
            ' Lets pending window messages run so the page can repaint before the parameter reads
            ' start.
            Application.DoEvents()

            'Combobox Beleuchtung füllen
            With cboBeleuchtung
                ' Lighting entries depend on both the language and the hosting form type. If the
                ' language is neither "Deutsch" nor "Englisch", or the form is none of the listed
                ' types, the existing items stay untouched.
                If mod_Declare.CountryCode = "Deutsch" Then
                    If TypeOf Me.ParentForm Is Cis500 Then
                        .Items.Clear()
                        .Items.Add("0 (aus)")
                        .Items.Add("1 (ein)")
                        .Items.Add("2 (Zeit)")
                    ElseIf TypeOf Me.ParentForm Is SC20 Then
                        ' SC20, PL100 and SCPL get four entries (0–3), the other forms three. A
                        ' stored lighting value of 3 can therefore only be selected on the
                        ' four-entry forms, and an index past the list end throws and is caught
                        ' below.
                        .Items.Clear()
                        .Items.Add("0 (aus)")
                        .Items.Add("1 (ein)")
                        .Items.Add("2 (Zeit ohne Ausgabebeleuchtung)")
                        .Items.Add("3 (Zeit mit Ausgabebeleuchtung)")
                    ElseIf TypeOf Me.ParentForm Is FSSUE Then
                        .Items.Clear()
                        .Items.Add("0 (aus)")
                        .Items.Add("1 (ein)")
                        .Items.Add("2 (Zeit)")
                    ElseIf TypeOf Me.ParentForm Is FK Then
                        .Items.Clear()
                        .Items.Add("0 (aus)")
                        .Items.Add("1 (ein)")
                        .Items.Add("2 (Zeit)")
                    ElseIf TypeOf Me.ParentForm Is PL100 Then
                        .Items.Clear()
                        .Items.Add("0 (aus)")
                        .Items.Add("1 (ein)")
                        .Items.Add("2 (Zeit ohne Ausgabebeleuchtung)")
                        .Items.Add("3 (Zeit mit Ausgabebeleuchtung)")
                    ElseIf TypeOf Me.ParentForm Is SCPL Then
                        .Items.Clear()
                        .Items.Add("0 (aus)")
                        .Items.Add("1 (ein)")
                        .Items.Add("2 (Zeit ohne Ausgabebeleuchtung)")
                        .Items.Add("3 (Zeit mit Ausgabebeleuchtung)")
                    End If
                ElseIf mod_Declare.CountryCode = "Englisch" Then
                    If TypeOf Me.ParentForm Is Cis500 Then
                        .Items.Clear()
                        .Items.Add("0 (off)")
                        .Items.Add("1 (on)")
                        .Items.Add("2 (time)")
                    ElseIf TypeOf Me.ParentForm Is SC20 Then
                        .Items.Clear()
                        .Items.Add("0 (off)")
                        .Items.Add("1 (on)")
                        .Items.Add("2 (time without distribution lighting)")
                        .Items.Add("3 (time with distribution lighting)")
                    ElseIf TypeOf Me.ParentForm Is FSSUE Then
                        .Items.Clear()
                        .Items.Add("0 (off)")
                        .Items.Add("1 (on)")
                        .Items.Add("2 (time)")
                    ElseIf TypeOf Me.ParentForm Is FK Then
                        .Items.Clear()
                        .Items.Add("0 (off)")
                        .Items.Add("1 (on)")
                        .Items.Add("2 (time)")
                    ElseIf TypeOf Me.ParentForm Is PL100 Then
                        .Items.Clear()
                        .Items.Add("0 (off)")
                        .Items.Add("1 (on)")
                        .Items.Add("2 (time without distribution lighting)")
                        .Items.Add("3 (time with distribution lighting)")
                    ElseIf TypeOf Me.ParentForm Is SCPL Then
                        .Items.Clear()
                        .Items.Add("0 (off)")
                        .Items.Add("1 (on)")
                        .Items.Add("2 (time without distribution lighting)")
                        .Items.Add("3 (time with distribution lighting)")
                    End If
                End If
            End With

            'Vorwahlzeit füllen
            With cboVorwahlzeit
                ' Entry n holds the integer n, so later setting Text to the stored preselection
                ' time, e.g. "12", matches the entry at index 12.
                .Items.Clear()
                For intCount = 0 To 99
                    .Items.Add(intCount)
                Next
            End With

            'Tubenleermeldung füllen
            With cboTubenleermeldung
                ' List position matters: the stored empty-tube setting n selects index n − 1, so
                ' value 1 shows the first formula and value 13 the last.
                .Items.Clear()
                .Items.Add("A o(B & (C & D))")
                .Items.Add("A & B & (C & D)")
                .Items.Add("A & B")
                .Items.Add("A &(B o (C & D))")
                .Items.Add("A")
                .Items.Add("A o B")
                .Items.Add("A o B o (C & D)")
                .Items.Add("A & (C & D)")
                .Items.Add("A o (C & D)")
                .Items.Add("B & (C & D)")
                .Items.Add("B")
                .Items.Add("B o (C & D)")
                .Items.Add("C & D")
            End With

            ' Parameters are only read when the control is hosted on a form; before that, only the
            ' fixed list contents above are prepared.
            If Me.ParentForm IsNot Nothing Then
                'globale Variablen definieren
                Währung = m_IData("Waehrung")
                Nachkommastellen = m_IData("Nachkommastellen")
                ' The stored decimal-place count is taken over as an integer. It then sets
                ' DecimalPlaces on every money field and is passed to each formatting call below.
                intNachkommastellen = Nachkommastellen.m_strValue
                strWährung = ConvertWährung(Währung.m_strValue)
                Label77.Text = strWährung
                Label78.Text = strWährung
                Label80.Text = strWährung
                Label82.Text = strWährung
                Label84.Text = strWährung

                'Parameter von CVC lesen
                Beleuchtung = m_IData("Beleuchtung0")
                BeleuchtungVonTag = m_IData("BeleuchtungVonTag")
                BeleuchtungVonStd = m_IData("BeleuchtungVonStd")
                BeleuchtungVonMin = m_IData("BeleuchtungVonMin")
                BeleuchtungBisTag = m_IData("BeleuchtungBisTag")
                BeleuchtungBisStd = m_IData("BeleuchtungBisStd")
                BeleuchtungBisMin = m_IData("BeleuchtungBisMin")

                'Beleuchtung anzeigen
                cboBeleuchtung.SelectedIndex = Beleuchtung.m_strValue

                'Beleuchtungstage an GUI anzeigen
                strBeleuchtungVonTag = BeleuchtungVonTag.m_strValue
                ' Each start-day radio button stands for the day whose number is its TabIndex plus
                ' one. A stored day "3" therefore checks the button with TabIndex 2.
                For Each ctl In fraBeleuchtungVon.Controls
                    If TypeOf ctl Is RadioButton Then
                        optBeleuchtungVon = CType(ctl, RadioButton)
                        ' A non-numeric day string makes Convert.ToInt16 throw, which ends the
                        ' whole read through the outer Catch.
                        If optBeleuchtungVon.TabIndex = Convert.ToInt16(strBeleuchtungVonTag) - 1 Then
                            optBeleuchtungVon.Checked = True
                        End If
                    End If
                Next

                dupBeleuchtungVonStd.Text = BeleuchtungVonStd.m_strValue
                dupBeleuchtungVonMin.Text = BeleuchtungVonMin.m_strValue

                strBeleuchtungBisTag = BeleuchtungBisTag.m_strValue
                For Each ctl In fraBeleuchtungBis.Controls
                    If TypeOf ctl Is RadioButton Then
                        optBeleuchtungBis = CType(ctl, RadioButton)
                        If optBeleuchtungBis.TabIndex = Convert.ToInt16(strBeleuchtungBisTag) - 1 Then
                            optBeleuchtungBis.Checked = True
                        End If
                    End If
                Next

                dupBeleuchtungBisStd.Text = BeleuchtungBisStd.m_strValue
                dupBeleuchtungBisMin.Text = BeleuchtungBisMin.m_strValue

                'Kaufzwang lesen
                Vend = m_IData("Kaufzwang")
                ' The single stored purchase mode encodes two option groups: 0 = single + return,
                ' 1 = multi + return, 2 = single + forced purchase, 3 = multi + forced purchase.
                ' Verkaufsart below performs the reverse mapping. Any other value leaves both
                ' groups as they were.
                If Vend.m_strValue = 0 Then
                    optSingle.Checked = True
                    optRückgabe.Checked = True
                ElseIf Vend.m_strValue = 1 Then
                    optMulti.Checked = True
                    optRückgabe.Checked = True
                ElseIf Vend.m_strValue = 2 Then
                    optSingle.Checked = True
                    optKaufzwang.Checked = True
                ElseIf Vend.m_strValue = 3 Then
                    optMulti.Checked = True
                    optKaufzwang.Checked = True
                End If

                'Parameter von CVC lesen
                Kommunikation = m_IData("KreditsystemMDB")
                Vorwahlzeit = m_IData("Vorwahlzeit")
                Token1 = m_IData("Token1")
                Token2 = m_IData("Token2")
                Token3 = m_IData("Token3")

                'Kommunikation anzeigen
                cboKreditsystem.SelectedIndex = Kommunikation.m_strValue
                ' The preselection time is shown through Text rather than SelectedIndex, so a
                ' value outside 0–99 still appears in the box without matching an entry.
                cboVorwahlzeit.Text = Vorwahlzeit.m_strValue

                'Token steht in ST nicht geschrieben
                If Token1.m_strValue.IndexOf(".") <> -1 Then Token1.m_strValue = Token1.m_strValue.Replace(".", "0")
                If Token2.m_strValue.IndexOf(".") <> -1 Then Token2.m_strValue = Token2.m_strValue.Replace(".", "0")
                If Token3.m_strValue.IndexOf(".") <> -1 Then Token3.m_strValue = Token3.m_strValue.Replace(".", "0")

                ' DecimalPlaces is set before Value so the field displays the amount with the
                ' configured precision. A Value outside the control's Minimum/Maximum range makes
                ' NumericUpDown throw.
                numToken1.DecimalPlaces = intNachkommastellen
                numToken2.DecimalPlaces = intNachkommastellen
                numToken3.DecimalPlaces = intNachkommastellen
                numToken1.Value = Formatausgabe(Token1.m_strValue, intNachkommastellen)
                numToken2.Value = Formatausgabe(Token2.m_strValue, intNachkommastellen)
                numToken3.Value = Formatausgabe(Token3.m_strValue, intNachkommastellen)

                'Autokonfiguration
                Autokonfig = m_IData("Autokonfig")

                'maxAnnahme & maxRückgabe
                MaxAnnahme = m_IData("maxAnnahme")
                MaxRückgabe = m_IData("maxRueckgabe")

                'Tubenleermeldung
                Tubenleermeldung = m_IData("Tubenleermeldung")

                ' Only the exact string "1" checks automatic configuration; every other value,
                ' including an empty one, clears it.
                If Autokonfig.m_strValue = "1" Then
                    chkAutoKonfig.Checked = True
                Else
                    chkAutoKonfig.Checked = False
                End If

                'Wert steht in ST nicht geschrieben
                If MaxAnnahme.m_strValue.IndexOf(".") <> -1 Then MaxAnnahme.m_strValue = MaxAnnahme.m_strValue.Replace(".", "0")
                If MaxRückgabe.m_strValue.IndexOf(".") <> -1 Then MaxRückgabe.m_strValue = MaxRückgabe.m_strValue.Replace(".", "0")

                numMaxAnnahme.DecimalPlaces = intNachkommastellen
                numMaxAnnahme.Value = Formatausgabe(MaxAnnahme.m_strValue, intNachkommastellen)

                numMaxRückgabe.DecimalPlaces = intNachkommastellen
                numMaxRückgabe.Value = Formatausgabe(MaxRückgabe.m_strValue, intNachkommastellen)

                ' Values up to 13 select entry value − 1, e.g. 5 selects "A"; 14 or above leaves
                ' the previous selection.
                If Tubenleermeldung.m_strValue < 14 Then
                    cboTubenleermeldung.SelectedIndex = Tubenleermeldung.m_strValue - 1
                End If

                'Münzparameter lesen
                For intCount = 1 To 16
                    'Münzparameter Wertigkeit MitWechseln/ohne Wechseln
                    Münzwertigkeit(intCount - 1) = m_IData("Muenzwertigkeit_" & intCount)
                    'isToken
                    MünzeIsToken(intCount - 1) = m_IData("Muenztoken_" & intCount)
                    'Münzsperrung GWS mit und ohne Wechsel
                    MünzenSperrenGWSMit(intCount - 1) = m_IData("Muenzsperrung_" & intCount)
                    'Münzsperrung Wechsel mit und ohne GWS
                    MünzenSperrenGWSOhne(intCount - 1) = m_IData("MuenzsperrungWechsel_" & intCount)
                    'Münze zu Tube
                    MünzeZuTube(intCount - 1) = m_IData("MuenzTube_" & intCount)
                Next

                ' Reads the 14 lock flags per change mode under keys "Muenze1m".."Muenze14m" and
                ' "Muenze1o".."Muenze14o".
                For intCount = 1 To 14
                    MünzenSperrenMit(intCount - 1) = m_IData("Muenze" & intCount & "m")
                    MünzenSperrenOhne(intCount - 1) = m_IData("Muenze" & intCount & "o")
                Next
                'Münzwert
                For intCount = 0 To 19
                    ' Keys "Muenze_1" to "Muenze_20" fill indices 0 to 19, so index i holds coin i
                    ' + 1.
                    Münzwert(intCount) = m_IData("Muenze_" & intCount + 1)
                Next

                'Texte für Anzeige bereitstellen
                strBeschriftung = "Münze "
                ' Any language other than "Deutsch" gets the English prefix here, unlike the
                ' lighting list, which handles only two languages.
                If mod_Declare.CountryCode <> "Deutsch" Then
                    strBeschriftung = "Coin "
                End If

                clbMitWechsel.Items.Clear()
                clbOhneWechsel.Items.Clear()

                ' The layout is chosen from the first lock entry. If it is missing or not
                ' available, the 14-coin layout is used; otherwise the 16-coin layout with tube
                ' numbers is used.
                bIsAvailable = True

                ' Checked for Nothing first because reading m_bAvailable on a missing entry would
                ' throw.
                If MünzenSperrenGWSMit(0) Is Nothing Then
                    bIsAvailable = False
                Else
                    bIsAvailable = MünzenSperrenGWSMit(0).m_bAvailable
                End If

                If bIsAvailable = False Then
                    ' 14-coin layout: each coin adds exactly one item to each list, so item index
                    ' i always corresponds to coin i + 1.
                    For intCount = 0 To 13
                        'Münzsperrung mit Wechsel
                        bSetStart = False
                        If MünzenSperrenMit(intCount).m_strValue <> 0 Then
                            bSetStart = True
                        End If
                        ' In Visual Basic, comparing a string with Nothing also matches an empty
                        ' string, so a coin without a value gets a plain label and is always added
                        ' unchecked.
                        If Münzwert(intCount).m_strValue <> Nothing Then
                            ' The {0,-2} format left-aligns the coin number in two characters,
                            ' giving labels such as "Münze 3    (value)" and "Münze 12   (value)".
                            ' The item is checked when the lock flag is non-zero.
                            clbMitWechsel.Items.Add(strBeschriftung & String.Format("{0,-2}", (intCount + 1)) & "   (" & FormatausgabeWährung(Münzwert(intCount).m_strValue, intNachkommastellen, strWährung) & ")", bSetStart)
                        Else
                            clbMitWechsel.Items.Add(strBeschriftung & String.Format("{0,-2}", (intCount + 1)), False)
                        End If

                        'Münzsperrung ohne Wechsel
                        bSetStart = False
                        If MünzenSperrenOhne(intCount).m_strValue <> 0 Then
                            bSetStart = True
                        End If
                        If Münzwert(intCount).m_strValue <> Nothing Then
                            clbOhneWechsel.Items.Add(strBeschriftung & String.Format("{0,-2}", (intCount + 1)) & "   (" & FormatausgabeWährung(Münzwert(intCount).m_strValue, intNachkommastellen, strWährung) & ")", bSetStart)
                        Else
                            clbOhneWechsel.Items.Add(strBeschriftung & String.Format("{0,-2}", (intCount + 1)), False)
                        End If
                    Next
                Else
                    ' 16-coin layout: the labels use the coin's own value and tube assignment, and
                    ' token coins are labelled "Token".
                    For intCount = 0 To 15
                        bSetStartGWS = False
                        'CashControl
                        strText = String.Empty
                        ' Coins whose entry is not available are skipped in both lists, so here
                        ' list position no longer equals coin number minus one once a coin has
                        ' been left out.
                        If MünzenSperrenGWSMit(intCount).m_bAvailable Then
                            'Münzsperrung mit Wechsel
                            If MünzenSperrenGWSMit(intCount).m_strValue <> 0 Then
                                bSetStartGWS = True
                            End If
                            ' The prefix is recomputed for every coin because a token earlier in
                            ' the loop would otherwise carry "Token " over to later coins.
                            If MünzeIsToken(intCount).m_strValue = 1 Then
                                strBeschriftung = "Token "
                            ElseIf mod_Declare.CountryCode = "Deutsch" Then
                                strBeschriftung = "Münze "
                            Else
                                strBeschriftung = "Coin "
                            End If
                            ' The tube text sits between the coin number and the value, e.g. "Coin
                            ' 4   T:2     (value)".
                            strText = String.Format("  T:{0}  ", MünzeZuTube(intCount).m_strValue)
                            If Münzwertigkeit(intCount).m_strValue <> Nothing Then
                                clbMitWechsel.Items.Add(strBeschriftung & String.Format("{0,-2}", (intCount + 1)) & strText & "   (" & FormatausgabeWährung(Münzwertigkeit(intCount).m_strValue, intNachkommastellen, strWährung) & ")", bSetStartGWS)
                            Else
                                clbMitWechsel.Items.Add(strBeschriftung & String.Format("{0,-2}", (intCount + 1)), False)
                            End If

                            'Münzsperrung ohne Wechsel
                            bSetStartGWS = False
                            If MünzenSperrenGWSOhne(intCount).m_strValue <> 0 Then
                                bSetStartGWS = True
                            End If
                            If Münzwertigkeit(intCount).m_strValue <> Nothing Then
                                clbOhneWechsel.Items.Add(strBeschriftung & String.Format("{0,-2}", (intCount + 1)) & strText & "   (" & FormatausgabeWährung(Münzwertigkeit(intCount).m_strValue, intNachkommastellen, strWährung) & ")", bSetStartGWS)
                            Else
                                clbOhneWechsel.Items.Add(strBeschriftung & String.Format("{0,-2}", (intCount + 1)), False)
                            End If
                        End If
                    Next intCount
                End If

                ' Only this machine type shows the coin-sorting panel and tab; for every other
                ' type the tab page is removed and both panels are hidden.
                If MachTyp = MACHTYPE_DEF.MT_CVS_TS01 Then
                    cboMünzsortierung.Items.Clear()
                    pnlMünzsortierung.Visible = True
                    If mod_Declare.CountryCode = "Deutsch" Then
                        ' The sorter list is filled only for German or English. The stored index
                        ' that follows must lie within that list, or the assignment throws.
                        cboMünzsortierung.Items.AddRange(destrMuenzsortierer)
                    ElseIf mod_Declare.CountryCode = "Englisch" Then
                        cboMünzsortierung.Items.AddRange(enstrMuenzsortierer)
                    End If
                    'Münzsortierer
                    Muenzsortierer = m_IData("Muenzsortierung")
                    'Anzeige der Auswahl der Münzsortierung
                    cboMünzsortierung.SelectedIndex = Muenzsortierer.m_strValue
                Else
                    tabMünzen.TabPages.Remove(tabSortierer)
                    pnlMünzsortierung.Visible = False
                    pnlSortiereinstellung.Visible = False
                End If

                ' Processes pending messages again between the coin section and the audit section.
                Application.DoEvents()

                'Uhrzeit und Datum für Audit lesen
                Auditstunden = m_IData("AudituhrzeitStd")
                Auditminuten = m_IData("AudituhrzeitMin")

                ' An audit hour of "99" means offline, and 0–23 means online. The click handlers
                ' run before the option buttons are checked so that their side effects apply to
                ' the loaded state.
                If Auditstunden.m_strValue = "99" Then
                    'Auditball offline
                    optOffline_Click(optOffline, New System.EventArgs)
                    optOffline.Checked = True
                ElseIf Auditstunden.m_strValue >= 0 And Auditstunden.m_strValue < 24 Then
                    'Auditball online
                    optOnline_Click(optOnline, New System.EventArgs)
                    optOnline.Checked = True
                Else
                    If mod_Declare.CountryCode = "Deutsch" Then
                        MyMsg("Es liegt ein ungültige Angabe für die Audituhrzeit vor, die Auditstunden werden jetzt automatisch auf '99' gestellt", MsgBoxStyle.Critical)
                    ElseIf mod_Declare.CountryCode = "Englisch" Then
                        MyMsg("Es liegt ein ungültige Angabe für die Audituhrzeit vor, die Auditstunden werden jetzt automatisch auf '99' gestellt", MsgBoxStyle.Critical)
                    End If

                    ' DataCompare receives the object while it still holds the invalid hour; only
                    ' afterwards is m_strValue itself set to "99".
                    DataCompare(Auditstunden, "99")

                    Auditstunden.m_strValue = "99"
                    'Auditball offline
                    optOffline_Click(optOffline, New System.EventArgs)
                    optOffline.Checked = True
                End If
                ' The hour box always receives a value from the valid set here, because invalid
                ' hours were replaced by "99" above.
                dupAuditstunden.Value = Auditstunden.m_strValue

                ' Minutes outside 0–59 are shown as 0 and passed to DataCompare as "0"; unlike the
                ' hours, m_strValue itself is left unchanged.
                If Auditminuten.m_strValue >= 0 And Auditminuten.m_strValue < 60 Then
                    dupAuditminuten.Value = Auditminuten.m_strValue
                Else
                    If mod_Declare.CountryCode = "Deutsch" Then
                        MyMsg("Es liegt ein ungültige Angabe für die Audituhrzeit vor, die Auditminuten werden jetzt automatisch auf '0' gestellt", MsgBoxStyle.Critical)
                    ElseIf mod_Declare.CountryCode = "Englisch" Then
                        MyMsg("Es liegt ein ungültige Angabe für die Audituhrzeit vor, die Auditminuten werden jetzt automatisch auf '0' gestellt", MsgBoxStyle.Critical)
                    End If

                    dupAuditminuten.Value = 0
                    DataCompare(Auditminuten, "0")
                End If

                ' The controller date and time are kept as strings as well, because
                ' chkSystemdatum_CheckedChanged restores the display from them when the PC clock
                ' option is cleared.
                Steuerungsdatum = m_IData("Datum")
                Steuerungsuhrzeit = m_IData("Uhrzeit")
                strSteuerungsdatum = Steuerungsdatum.m_strValue
                strSteuerungsuhrzeit = Steuerungsuhrzeit.m_strValue
                DatumUhrzeitAnzeigen(strSteuerungsdatum, strSteuerungsuhrzeit)
            End If

        Catch ex As Exception
            ' Failures during reading are reported with severity Information, while DataSave
            ' reports its failures as Warnung.
            FehlerMeldung.Fehler.Meldung(FehlerMeldung.Fehler.Art.Information, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    '#########################################################
    ' DataSave
    '#########################################################
    Public Sub DataSave()
        ' Asks the user through Datenänderung whether pending changes in m_IData should be
        ' written. Yes applies them with SetÄnderungen; any other answer discards them.
        Dim objResult As MsgBoxResult
        Try
            Application.DoEvents()

            'neue Werte anzeigen, wenn Änderungen vorhanden
            If ÄnderungVorhanden(m_IData) Then
                objResult = Datenänderung()
                If objResult = MsgBoxResult.Yes Then
                    SetÄnderungen(m_IData)
                Else
                    ResetÄnderung(m_IData)
                End If
                ' Runs after either branch, so the change markers are always cleared once the user
                ' has answered.
                ResetÄnderung(m_IData)
            End If

            ProduktSelection = &HFF 'OnLeaving gesetzt sonst zweimal Change

        Catch ex As Exception
            FehlerMeldung.Fehler.Meldung(FehlerMeldung.Fehler.Art.Warnung, "",
                ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Reverse of the purchase-mode decoding in AllgemeinWerteLesen, e.g. singlevend = False and
    ''' Rückgabe = False give 3. The four branches cover every combination of the two flags.
    ''' </summary>
    Private Function Verkaufsart(ByVal singlevend As Boolean, ByVal Rückgabe As Boolean) As Integer
        If singlevend And Rückgabe Then
            Return 0
        ElseIf Not singlevend And Rückgabe Then
            Return 1
        ElseIf singlevend And Not Rückgabe Then
            Return 2
        ElseIf Not singlevend And Not Rückgabe Then
            Return 3
        End If
    End Function

    Private Sub chkSystemdatum_CheckedChanged(sender As Object, e As EventArgs) Handles chkSystemdatum.CheckedChanged
        Try
            ' When checked, the PC clock replaces the controller date and time. The fields become
            ' writable, and DataCompare is given the new strings.
            If chkSystemdatum.Checked Then
                txtDatum.Text = String.Format("{0:d}", Now) & "      " & String.Format("{0:t}", Now)
                ' The date is packed as two-digit year, month and day: (year − 2000) × 10000 +
                ' month × 100 + day, zero-padded to six digits. The time is hour × 100 + minute
                ' padded to four digits, e.g. 9:05 gives 905 and then "0905".
                strSteuerungsdatum = String.Format("{0:000000}", (Now.Year - 2000) * 10000 + Now.Month * 100 + Now.Day)
                strSteuerungsuhrzeit = String.Format("{0:0000}", Now.Hour * 100 + Now.Minute)
                Steuerungsdatum.m_bReadOnly = False
                Steuerungsuhrzeit.m_bReadOnly = False
                DataCompare(Steuerungsdatum, strSteuerungsdatum)
                DataCompare(Steuerungsuhrzeit, strSteuerungsuhrzeit)

            Else
                ' Unchecking makes both fields read-only again and redisplays the values held in
                ' the parameter objects instead of the PC clock.
                Steuerungsdatum.m_bReadOnly = True
                Steuerungsuhrzeit.m_bReadOnly = True
                DatumUhrzeitAnzeigen(Steuerungsdatum.m_strValue, Steuerungsuhrzeit.m_strValue)
            End If

        Catch ex As Exception
            FehlerMeldung.Fehler.Meldung(FehlerMeldung.Fehler.Art.Information, "", ex.Message, ex.StackTrace)
        End Try
    End Sub
End Class
