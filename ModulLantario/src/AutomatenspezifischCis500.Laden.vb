' Drives the machine-specific settings page while it sits inside a Cis500 form. On Load it fills
' the two sensor checklists according to machine type and language, and it decides whether the E60
' options frame is shown, possibly after offering to rewrite an older record's identifier. Each
' time the page becomes visible it fetches the data object from the parent form again, reads its
' values, lays out the frames for the current MachTyp and sets tooltips in the active language.
' Leaving the whole control calls DataSave, while the Leave and SelectedValueChanged handlers of
' single fields hand the edited text to DataCompare along with the matching stored item. Every
' handler catches its exceptions and reports them through Meldung instead of letting them escape.
Option Explicit On

Imports FehlerMeldung
Imports FehlerMeldung.Fehler


Partial Public Class AutomatenspezifischCis500
    Inherits UserControl


#Region "Events"

    ''' <summary>
    ''' aufgerufen, wenn das Formular geladen wird
    ''' </summary>
    ''' <param name="sender">Das auslösende Element</param>
    ''' <param name="e">Ereignisparameter</param>
    Private Sub AutomatenspezifischCis500_Load(ByVal sender As Object,
                          ByVal e As System.EventArgs) Handles MyBase.Load
        ' Load does nothing unless the control is visible and hosted in a Cis500 form, so in any
        ' other case the checklists keep whatever items they already held.
        Try
            If Me.Visible Then
                If TypeOf Me.ParentForm Is Cis500 Then
                    ' Every machine type except MT_SiCu gets five Sensoren1 entries and three or
                    ' four Sensoren2 entries, while the MT_SiCu branch below gets three and two.
                    ' In each branch the German and English arrays have the same length, so the
                    ' checklist holds the same number of items in either language.
                    If MachTyp <> MACHTYPE_DEF.MT_SiCu Then
                        ' Any CountryCode other than exactly "Deutsch" falls through to the
                        ' English texts here, whereas the tooltips in VisibleChanged need the
                        ' exact value "Englisch".
                        If CountryCode = "Deutsch" Then
                            Sensoren1 = New String() {"Feuchtesensor", "Münzanzeige",
                                                       "Lichtschranke", "Ausgabeverschliessung",
                                                       "Satzsensor"}
                            ' Only these five types get the extra canister entry in second place
                            ' of the length count. For example, MT_CVT_KP yields four items in
                            ' clbSensoren2 and MT_premio650 yields three. Or evaluates every
                            ' comparison without short-circuiting, which does no harm with plain
                            ' enum tests.
                            If (MachTyp = MACHTYPE_DEF.MT_CVS) Or
                                (MachTyp = MACHTYPE_DEF.MT_CVS_TS01) Or
                                (MachTyp = MACHTYPE_DEF.MT_CVT) Or
                                (MachTyp = MACHTYPE_DEF.MT_CVT_KP) Or
                                (MachTyp = MACHTYPE_DEF.MT_HPE) Then
                                Sensoren2 = New String() {"Tropfschale", "Leerkennung", "Heizung", "Kanisterbetrieb"}
                            Else
                                Sensoren2 = New String() {"Tropfschale", "Leerkennung", "Heizung"}
                            End If
                        Else
                            Sensoren1 = New String() {"Dampness sensor", "Coin display",
                                                       "Light bar", "Delivery unit locking", "Grout sensor"}
                            ' This is the same type set as in the German branch, so both languages
                            ' give the same item count for a given machine type.
                            If (MachTyp = MACHTYPE_DEF.MT_CVS) Or
                                (MachTyp = MACHTYPE_DEF.MT_CVS_TS01) Or
                                (MachTyp = MACHTYPE_DEF.MT_CVT) Or
                                (MachTyp = MACHTYPE_DEF.MT_CVT_KP) Or
                                (MachTyp = MACHTYPE_DEF.MT_HPE) Then
                                Sensoren2 = New String() {"Drip tray", "Empty detection", "Heater", "Canister operation"}
                            Else
                                Sensoren2 = New String() {"Drip tray", "Empty detection", "Heater"}
                            End If
                        End If
                    Else
                        ' The MT_SiCu lists leave out the last two Sensoren1 entries and the drip
                        ' tray entry from Sensoren2.
                        If CountryCode = "Deutsch" Then
                            Sensoren1 = New String() {"Feuchtesensor", "Münzanzeige", "Lichtschranke"}
                            Sensoren2 = New String() {"Leerkennung", "Heizung"}
                        Else
                            Sensoren1 = New String() {"Dampness sensor", "Coin display", "Light bar"}
                            Sensoren2 = New String() {"Empty detection", "Heater"}
                        End If
                    End If

                    ' Clearing before AddRange keeps a repeated Load from appending a second copy
                    ' of the entries to the checklists.
                    clbSensoren1.Items.Clear()              'Sensoren1 initialisieren
                    clbSensoren1.Items.AddRange(Sensoren1)
                    clbSensoren2.Items.Clear()              'Sensoren2 initialisieren
                    clbSensoren2.Items.AddRange(Sensoren2)

                    ' The TypeOf test above guarantees the cast succeeds, so the Nothing check
                    ' below only guards against ParentForm changing in between.
                    obj = CType(Me.ParentForm, Cis500)
                    If Not obj Is Nothing Then
                        ' m_IData is refreshed from the parent form here and again in
                        ' VisibleChanged, so both handlers work on whatever getDataObj currently
                        ' returns.
                        m_IData = obj.getDataObj()

                        ' The test looks for the substring "HG2540" anywhere in the identifier.
                        ' Records that contain it go through the conversion decision below, and
                        ' all others go through the DataTyp/EvaState rules in the Else branch.
                        If m_IData.m_Identifier.IndexOf("HG2540") <> -1 Then
                            ' For NEWDATA or RECEIVED records carrying "HG2540", the options frame
                            ' is hidden and the user is not asked anything.
                            If (DataTyp = Data_Type.NEWDATA) Or (DataTyp = Data_Type.RECEIVED) Then
                                'nur bei ausgelesenen Daten ansehen !!!
                                'nur für Dateien ab Eva6.1
                                fraE60_Optionen.Visible = False
                            Else
                                'Nur bei ausgelesenen Daten arbeiten !!!
                                'nur für Dateien bis Eva5.0
                                Dim strHelp As String = String.Empty

                                ' The prompt text follows the same "Deutsch"-or-anything-else rule
                                ' as the sensor lists.
                                If CountryCode = "Deutsch" Then
                                    strHelp = "Wollen Sie einen vorhandenen Datensatz auf Eva6.1 konvertieren?" & vbNewLine &
                                               "Nur möglich für M32-Steuerung!"
                                Else
                                    strHelp = "Do you want to convert an existing data record on Eva6.1" & vbNewLine &
                                               "Only possible for M32-vmc!"
                                End If

                                ' On Yes, every "HG2540" in the identifier is replaced by
                                ' "HGM32_". Both strings are six characters long, so the
                                ' identifier keeps its length. After the replacement the
                                ' identifier no longer contains "HG2540", so this prompt is not
                                ' reached again for that identifier.
                                If MsgBox(strHelp, MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                                    'Optionen E60 anzeigen und Identifier ändern
                                    m_IData.m_Identifier = m_IData.m_Identifier.Replace("HG2540", "HGM32_")
                                    fraE60_Optionen.Visible = True
                                Else
                                    ' On No, the identifier stays unchanged and the frame is
                                    ' hidden, so the same question comes up on the next Load.
                                    fraE60_Optionen.Visible = False
                                End If
                            End If
                        Else
                            ' Identifiers without "HG2540" never see the prompt. Only received Eva
                            ' 5.0 data can hide the frame here; every other combination shows it.
                            If DataTyp = Data_Type.RECEIVED Then
                                ' For received Eva 5.0 data the frame follows the availability
                                ' flag of the data item named "Control Flag 0" (the string
                                ' concatenation with 0 produces that name).
                                If EvaState = newEvaState.Eva5_0 Then
                                    'Optionen bei Eva 5.0 prüfen
                                    If Not IsNothing(m_IData.Item("Control Flag " & 0)) Then
                                        ' If no item by that name exists, the frame keeps whatever
                                        ' visibility it had before, because no branch sets it in
                                        ' that case.
                                        fraE60_Optionen.Visible = m_IData.Item("Control Flag " & 0).m_bAvailable
                                    End If
                                Else
                                    fraE60_Optionen.Visible = True
                                End If
                            Else
                                fraE60_Optionen.Visible = True
                            End If
                        End If
                    End If
                End If
            End If

        Catch ein_Fehler As Exception
            ' Any exception aborts the rest of Load, for example after the checklists are filled
            ' but before the frame visibility is set. It is reported as a warning under the key
            ' "KeinAutomat".
            Meldung(Fehler.Art.Warnung, "KeinAutomat", ein_Fehler.Message, ein_Fehler.StackTrace)
        End Try
    End Sub


    ''' <summary>
    ''' aufgerufen, wenn das Formular neu geladen wird.
    ''' </summary>
    ''' <param name="sender">Das auslösende Element</param>
    ''' <param name="e">Ereignisparameter</param>
    Private Sub AutomatenspezifischCis500Neu_VisibleChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Me.VisibleChanged

        ' VisibleChanged fires both when the page is shown and when it is hidden; only the shown
        ' case does any work.
        Try
            ' DoEvents lets queued window messages be processed before the data is fetched, so
            ' other handlers may run at this point before this one continues.
            Application.DoEvents()

            If Me.Visible Then

                ' If the parent is not a Cis500, the data reading and layout below are skipped,
                ' but the tooltips after this block are still set.
                If TypeOf Me.ParentForm Is Cis500 Then
                    obj = CType(Me.ParentForm, Cis500)

                    If Not obj Is Nothing Then
                        m_IData = obj.getDataObj()

                        Application.DoEvents()
                        ' CisTyp receives the freshly fetched data object and the values are read
                        ' before any MachTyp test below. The layout therefore reflects the data
                        ' current at this moment, not the data as it was on Load.
                        CisTyp(m_IData)
                        AutomatenspezifischWerteLesen()

                        ' The section visibility is reset here to a common default before the
                        ' Select Case below. Each machine type then only switches what differs
                        ' from it. Without the reset, a type shown earlier would leave its frames
                        ' visible or hidden. fraZusatz is not part of this
                        ' reset and depends on the Case branches alone.
                        fraKaltzirkulation.Visible = False
                        fraBecherwerk.Visible = True
                        pnlVentil.Visible = False
                        fraTemp2.Visible = False
                        Label43.Visible = False
                        Label28.Visible = True
                        fraWarmzirkulation.Visible = True
                        pnlHeizung1.Visible = True
                        pnlHeizung2.Visible = False
                        fraSpülen.Visible = True
                        cboZusatz.Visible = False

                        ' The option frame's bottom edge stays at 491 in both layouts (297+194 and
                        ' 260+231). Only its top moves, by the 37 pixels the automat frame grows
                        ' for MT_EXT (283-246), and the 14-pixel offset between the automat
                        ' frame's height and the option frame's top is the same in both cases.
                        If MachTyp = MACHTYPE_DEF.MT_EXT Then
                            'MT_EXT
                            fraAutomat.Size = New Size(fraAutomat.Width, 283)
                            fraE60_Optionen.Location = New Point(fraE60_Optionen.Location.X, 297)
                            fraE60_Optionen.Size = New Size(fraE60_Optionen.Width, 194)
                        Else

                            fraAutomat.Size = New Size(fraAutomat.Width, 246)
                            fraE60_Optionen.Location = New Point(fraE60_Optionen.Location.X, 260)
                            fraE60_Optionen.Size = New Size(fraE60_Optionen.Width, 231)
                        End If
                        ' Each case changes only what differs from the defaults set above.
                        ' fraZusatz is assigned in every case except MT_Classe_NickelFree, where
                        ' it keeps the value it already had.
                        Select Case MachTyp
                            ' MT_Classe is the only type that shows the cold-circulation frame.
                            Case MACHTYPE_DEF.MT_Classe
                                fraZusatz.Visible = False
                                fraKaltzirkulation.Visible = True
                            ' MT_premio650 is the only type that shows the valve panel.
                            Case MACHTYPE_DEF.MT_premio650
                                fraZusatz.Visible = False
                                pnlVentil.Visible = True
                            Case MACHTYPE_DEF.MT_premio950
                                ' MT_premio950 and MT_CVS get identical settings: the second
                                ' heater panel, the second temperature frame and the additional
                                ' frame.
                                pnlHeizung2.Visible = True
                                fraZusatz.Visible = True
                                fraTemp2.Visible = True
                            Case MACHTYPE_DEF.MT_CVS
                                pnlHeizung2.Visible = True
                                fraZusatz.Visible = True
                                fraTemp2.Visible = True
                            ' This swaps Label43 in for Label28 and hides the warm-circulation and
                            ' rinse frames. MT_Schokodrink, MT_Cafe_Fresh and MT_BaristaT repeat
                            ' the same four lines.
                            Case MACHTYPE_DEF.MT_Classe_Demo
                                fraZusatz.Visible = True
                                Label43.Visible = True
                                Label28.Visible = False
                                fraWarmzirkulation.Visible = False
                                fraSpülen.Visible = False
                            Case MACHTYPE_DEF.MT_Schokodrink
                                fraZusatz.Visible = False
                                Label43.Visible = True
                                Label28.Visible = False
                                fraWarmzirkulation.Visible = False
                                fraSpülen.Visible = False
                            Case MACHTYPE_DEF.MT_Cafe_Fresh
                                ' MT_Cafe_Fresh additionally hides the cup-mechanism frame, which
                                ' only it, MT_BaristaT and MT_HPE do.
                                fraBecherwerk.Visible = False
                                fraZusatz.Visible = False
                                Label43.Visible = True
                                Label28.Visible = False
                                fraWarmzirkulation.Visible = False
                                fraSpülen.Visible = False
                            Case MACHTYPE_DEF.MT_Cafe_N
                                fraZusatz.Visible = True
                            Case MACHTYPE_DEF.MT_Wasser
                                fraZusatz.Visible = True
                                ' For MT_Wasser the first heater panel is hidden, and because the
                                ' reset keeps pnlHeizung2 hidden, no heater panel is shown at all.
                                pnlHeizung1.Visible = False
                            Case MACHTYPE_DEF.MT_premio350_450
                                fraZusatz.Visible = True
                                ' MT_premio350_450 hides both the first heater panel and the rinse
                                ' frame, so again no heater panel appears.
                                pnlHeizung1.Visible = False
                                fraSpülen.Visible = False
                            Case MACHTYPE_DEF.MT_Classe_NickelFree
                                ' Only the rinse frame is hidden here; fraZusatz is left
                                ' unassigned, as noted above.
                                fraSpülen.Visible = False
                            Case MACHTYPE_DEF.MT_BaristaT
                                fraBecherwerk.Visible = False
                                fraZusatz.Visible = False
                                Label43.Visible = True
                                Label28.Visible = False
                                fraWarmzirkulation.Visible = False
                                fraSpülen.Visible = False

                                ' cboZusatz is visible only for MT_BaristaT, because the reset
                                ' hides it for every other type.
                                cboZusatz.Visible = True

                                ' StartsWith is case-sensitive here: a value of "BARISTA T"
                                ' disables the box, while "Barista T" leaves it enabled. Enabled
                                ' is set in both branches, so no earlier state carries over.
                                If Variante.m_strValue.StartsWith("BARISTA") Then
                                    cboZusatz.Enabled = False
                                Else
                                    cboZusatz.Enabled = True
                                End If

                            ' MT_HPE keeps the default heater, circulation and rinse frames and
                            ' hides only the additional and cup-mechanism frames.
                            Case MACHTYPE_DEF.MT_HPE
                                fraZusatz.Visible = False
                                fraBecherwerk.Visible = False


                            ' Any type not listed above gets only the reset defaults plus a hidden
                            ' additional frame.
                            Case Else
                                fraZusatz.Visible = False
                        End Select

                    End If
                End If

                ' The wait cursor covers the tooltip assignments and is switched back to the
                ' default after them.
                Me.Cursor = Cursors.WaitCursor

                ' Tooltips are set only for "Deutsch" or "Englisch"; any other CountryCode leaves
                ' the tooltips that were already assigned unchanged.
                If CountryCode = "Deutsch" Then
                    ToolTipInfo.SetToolTip(cboTempBoiler1, "Eingestellte Temperatur von Boiler 1")
                    ToolTipInfo.SetToolTip(cboTemperaturerhöhung, "Eingestellte Temperaturerhöhung im Standbybetrieb")
                    ToolTipInfo.SetToolTip(cboTempBoiler2, "Eingestellte Temperatur von Boiler 2")
                    ToolTipInfo.SetToolTip(cboTemperaturerhöhung2, "Eingestellte Temperaturerhöhung im Standbybetrieb")
                    ToolTipInfo.SetToolTip(dupHeizzeitVonStd, "Heizzeit von Stunden")
                    ToolTipInfo.SetToolTip(dupHeizzeitVonMin, "Heizzeit von Minuten")
                    ToolTipInfo.SetToolTip(dupHeizzeitBisStd, "Heizzeit bis Stunden")
                    ToolTipInfo.SetToolTip(dupHeizzeitBisMin, "Heizzeit bis Minuten")
                    ToolTipInfo.SetToolTip(chkMontag, "Montag als Heiztag erlauben oder nicht erlauben")
                    ToolTipInfo.SetToolTip(chkDienstag, "Dienstag als Heiztag erlauben oder nicht erlauben")
                    ToolTipInfo.SetToolTip(chkMittwoch, "Mittwoch als Heiztag erlauben oder nicht erlauben")
                    ToolTipInfo.SetToolTip(chkDonnerstag, "Donnerstag als Heiztag erlauben oder nicht erlauben")
                    ToolTipInfo.SetToolTip(chkFreitag, "Freitag als Heiztag erlauben oder nicht erlauben")
                    ToolTipInfo.SetToolTip(chkSamstag, "Samstag als Heiztag erlauben oder nicht erlauben")
                    ToolTipInfo.SetToolTip(chkSonntag, "Sonntag als Heiztag erlauben oder nicht erlauben")
                    ToolTipInfo.SetToolTip(cboZirkulation, "Zirkulation des ausgelesenen Kaffeeautomaten")
                    ToolTipInfo.SetToolTip(cboZirkulationVorVerkauf, "Eingestellte Zirkulationszeit vor dem Verkauf")
                    ToolTipInfo.SetToolTip(cboZirkulationKalt, "Zirkulationsperiode des ausgelesenen Kaffeeautomaten mit Cooloption")
                    ToolTipInfo.SetToolTip(cboZirkulationDauer, "Zirkulationsdauer des ausgelesenen Kaffeeautomaten mit Cooloption")
                    ToolTipInfo.SetToolTip(clbSensoren1, "Einstellungen an den Sensoren vornehmen")
                    ToolTipInfo.SetToolTip(clbSensoren2, "Einstellungen an den Sensoren vornehmen")
                    ToolTipInfo.SetToolTip(clbSondereinstellungenA, "Sondereinstellungen vornehmen")
                    ToolTipInfo.SetToolTip(clbSondereinstellungenB, "Sondereinstellungen B vornehmen")
                    ToolTipInfo.SetToolTip(clbSondereinstellungenC, "Sondereinstellungen C vornehmen")
                    ToolTipInfo.SetToolTip(clbSondereinstellungenD, "Sondereinstellungen D vornehmen")
                    ToolTipInfo.SetToolTip(clbSondereinstellungenE, "Sondereinstellungen E vornehmen")
                    ToolTipInfo.SetToolTip(clbSondereinstellungenF, "Sondereinstellungen F vornehmen")
                    ToolTipInfo.SetToolTip(clbSondereinstellungenG, "Sondereinstellungen G vornehmen")
                    ToolTipInfo.SetToolTip(clbSondereinstellungenH, "Sondereinstellungen H vornehmen")
                    ToolTipInfo.SetToolTip(clbZusatz, "Zusatzeinstellungen vornehmen")
                    ToolTipInfo.SetToolTip(chkSpülen, "Spülen aktiv oder nicht aktiv")
                    ToolTipInfo.SetToolTip(dupSpülzyklus, "Zyklus nach wieviel Stunden der Automat spülen soll")
                    ToolTipInfo.SetToolTip(chkFiltermeldung, "Filtermeldung aktiv oder nicht aktiv")
                    ToolTipInfo.SetToolTip(dupFilterzähler, "Nach wieviel Filtern soll die Filtermeldung kommen")
                    ToolTipInfo.SetToolTip(dupLüfterdrehzahlVerkauf, "Eingestellte Lüfterdrehzahl beim Verkauf")
                    ToolTipInfo.SetToolTip(dupLüfterdrehzahlStandby, "Eingestellte Lüfterdrehzahl beim Standbybetrieb")
                    ToolTipInfo.SetToolTip(dupLüfternachLaufzeit, "Nachlaufzeit des Lüfters in Sekunden")
                    ToolTipInfo.SetToolTip(txtAutomatenNr, "Automatennummer des ausgelesenen Kaffeeautomaten")
                    ToolTipInfo.SetToolTip(cboVariante, "Variante des ausgelesenen Kaffeeautomaten")
                    ToolTipInfo.SetToolTip(txtCodeA, "CodeA des ausgelesenen Kaffeeautomaten")
                    ToolTipInfo.SetToolTip(txtCodeB, "CodeB des ausgelesenen Kaffeeautomaten")
                    ToolTipInfo.SetToolTip(txtTelefonnummer, "Servicetelefonnummer für den Störungsfall")
                    ToolTipInfo.SetToolTip(txtTelefonnummerRZ, "Telefonnummer bei der sich der ausgelesene Kaffeeautomat im Fehlerfall meldet")
                    ToolTipInfo.SetToolTip(cboLändercode, "Ländercode auf den der ausgelesene Kaffeeautomat eingestellt ist")
                    ToolTipInfo.SetToolTip(cboWährung, "Währung auf die der ausgelesene Kaffeeautomat eingestellt ist")
                    ToolTipInfo.SetToolTip(chkBecherzwang, "Verkauf mit Becherzwang einstellen")
                    ToolTipInfo.SetToolTip(optKeinBecherwerk, "Es wird kein Becherwerk im Automaten verwendet")
                    ToolTipInfo.SetToolTip(optAltesBecherwerk, "Es wird das Componenti Becherwerk verwendet")
                    ToolTipInfo.SetToolTip(optNeuesBecherwerk, "Es wird das neue Lantario Becherwerk verwendet")
                ElseIf CountryCode = "Englisch" Then
                    ToolTipInfo.SetToolTip(cboTempBoiler1, "Set temperature of boiler 1")
                    ToolTipInfo.SetToolTip(cboTemperaturerhöhung, "Set temperature increase during stand-by operation")
                    ToolTipInfo.SetToolTip(cboTempBoiler2, "Set temperature of boiler 2")
                    ToolTipInfo.SetToolTip(cboTemperaturerhöhung2, "Set temperature increase during stand-by operation")
                    ToolTipInfo.SetToolTip(dupHeizzeitVonStd, "Heating time from hours")
                    ToolTipInfo.SetToolTip(dupHeizzeitVonMin, "Heating time from minutes")
                    ToolTipInfo.SetToolTip(dupHeizzeitBisStd, "Heating time until hours")
                    ToolTipInfo.SetToolTip(dupHeizzeitBisMin, "Heating time until minutes")
                    ToolTipInfo.SetToolTip(chkMontag, "Allow or do not allow Monday as heating day")
                    ToolTipInfo.SetToolTip(chkDienstag, "Allow or do not allow Tuesday as heating day")
                    ToolTipInfo.SetToolTip(chkMittwoch, "Allow or do not allow Wesnesday as heating day")
                    ToolTipInfo.SetToolTip(chkDonnerstag, "Allow or do not allow Thursday as heating day")
                    ToolTipInfo.SetToolTip(chkFreitag, "Allow or do not allow Friday as heating day")
                    ToolTipInfo.SetToolTip(chkSamstag, "Allow or do not allow Saturday as heating day")
                    ToolTipInfo.SetToolTip(chkSonntag, "Allow or do not allow Sunday as heating day")
                    ToolTipInfo.SetToolTip(cboZirkulation, "Circulation of coffee machine beeing read out")
                    ToolTipInfo.SetToolTip(cboZirkulationVorVerkauf, "Setting circulationtime before vend")
                    ToolTipInfo.SetToolTip(cboZirkulationKalt, "Periode of circulation of the read out coffee vending machine with cooling option")
                    ToolTipInfo.SetToolTip(cboZirkulationDauer, "Circulation time of the read out coffee vending machine with cooling option")
                    ToolTipInfo.SetToolTip(clbSensoren1, "Make adjustments at the sensor")
                    ToolTipInfo.SetToolTip(clbSensoren2, "Make adjustments at the sensor")
                    ToolTipInfo.SetToolTip(clbSondereinstellungenA, "Make special adjustments A")
                    ToolTipInfo.SetToolTip(clbSondereinstellungenB, "Make special adjustments B")
                    ToolTipInfo.SetToolTip(clbSondereinstellungenC, "Make special adjustments C")
                    ToolTipInfo.SetToolTip(clbSondereinstellungenD, "Make special adjustments D")
                    ToolTipInfo.SetToolTip(clbSondereinstellungenE, "Make special adjustments E")
                    ToolTipInfo.SetToolTip(clbSondereinstellungenF, "Make special adjustments F")
                    ToolTipInfo.SetToolTip(clbSondereinstellungenG, "Make special adjustments G")
                    ToolTipInfo.SetToolTip(clbSondereinstellungenH, "Make special adjustments H")
                    ToolTipInfo.SetToolTip(clbZusatz, "Make addition adjustments")
                    ToolTipInfo.SetToolTip(chkSpülen, "With or without rinse")
                    ToolTipInfo.SetToolTip(dupSpülzyklus, "After how many hours rinse cycle of machine")
                    ToolTipInfo.SetToolTip(chkFiltermeldung, "With or without filter display")
                    ToolTipInfo.SetToolTip(dupFilterzähler, "After how many filters show filter display")
                    ToolTipInfo.SetToolTip(dupLüfterdrehzahlVerkauf, "Ventilator torque set during vends")
                    ToolTipInfo.SetToolTip(dupLüfterdrehzahlStandby, "Ventilator torque set during stand-by operation")
                    ToolTipInfo.SetToolTip(dupLüfternachLaufzeit, "Run-off time of ventilator in seconds")
                    ToolTipInfo.SetToolTip(txtAutomatenNr, "Machine number of coffee machine being read out")
                    ToolTipInfo.SetToolTip(cboVariante, "Variant of coffee machine being read out")
                    ToolTipInfo.SetToolTip(txtCodeA, "CodeA of coffee machine being read out")
                    ToolTipInfo.SetToolTip(txtCodeB, "CodeB of coffee machine being read out")
                    ToolTipInfo.SetToolTip(txtTelefonnummer, "Service phone number for emergencies")
                    ToolTipInfo.SetToolTip(txtTelefonnummerRZ, "Phone number coffee machine contacts in case of malfunction")
                    ToolTipInfo.SetToolTip(cboLändercode, "Country code of coffee machine being read out")
                    ToolTipInfo.SetToolTip(cboWährung, "Currency of coffee machine being read out")
                    ToolTipInfo.SetToolTip(chkBecherzwang, "Vend with cup is necessary")
                    ToolTipInfo.SetToolTip(optKeinBecherwerk, "No cup container is in use")
                    ToolTipInfo.SetToolTip(optAltesBecherwerk, "The componenti cup container is in use")
                    ToolTipInfo.SetToolTip(optNeuesBecherwerk, "The new lantario cup container is in use")
                End If

                Me.Cursor = Cursors.Default

            End If

        Catch ein_Fehler As Exception
            ' Errors during showing are reported as warnings under "KeinAutomat", just like in
            ' Load.
            Meldung(Fehler.Art.Warnung, "KeinAutomat", ein_Fehler.Message, ein_Fehler.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' aufgerufen, wenn die direkten Eingabemöglichkeiten verlassen werden.
    ''' </summary>
    ''' <param name="sender">Das auslösende Element</param>
    ''' <param name="e">Ereignisparameter</param>
    Private Sub AutomatenspezifischCis500_Leave(ByVal sender As Object,
                         ByVal e As System.EventArgs) Handles Me.Leave
        Try
            ' Pending messages are processed first, so queued events can run before DataSave
            ' writes the page's values. Failures here are reported as errors rather than warnings.
            Application.DoEvents()
            DataSave()

        Catch ein_Fehler As Exception
            Meldung(Fehler.Art.Fehler, "", ein_Fehler.Message, ein_Fehler.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' aufgerufen, wenn der Ländercode verändert wurde
    ''' </summary>
    ''' <param name="sender">Das auslösende Element</param>
    ''' <param name="e">Ereignisparameter</param>
    Private Sub cboLändercode_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboLändercode.SelectedValueChanged
        Try
            ' This handler fires on every selection change, not only when focus leaves, and it
            ' converts the displayed text with StringToLändercode before comparing it to the
            ' stored country code.
            DataCompare(Ländercode, StringToLändercode(cboLändercode.Text))

        Catch ein_Fehler As Exception
            Meldung(Fehler.Art.Fehler, "", ein_Fehler.Message, ein_Fehler.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' aufgerufen, wenn die Währung verändert wurde
    ''' </summary>
    ''' <param name="sender">Das auslösende Element</param>
    ''' <param name="e">Ereignisparameter</param>
    Private Sub cboWährung_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboWährung.Leave
        Try
            ' The currency text is compared on Leave exactly as typed, without the trimming that
            ' the phone and variant fields apply.
            DataCompare(Währung, cboWährung.Text)

        Catch ein_Fehler As Exception
            Meldung(Fehler.Art.Fehler, "", ein_Fehler.Message, ein_Fehler.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' aufgerufen, wenn "Telefonnummer" verändert wurde
    ''' </summary>
    ''' <param name="sender">Das auslösende Element</param>
    ''' <param name="e">Ereignisparameter</param>
    Private Sub txtTelefonnummer_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTelefonnummer.Leave
        Try
            ' Trimming keeps leading or trailing blanks from counting as a change against the
            ' stored phone number.
            DataCompare(Telefonnummer, txtTelefonnummer.Text.Trim)
        Catch ein_Fehler As Exception
            Meldung(Fehler.Art.Fehler, "", ein_Fehler.Message, ein_Fehler.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' aufgerufen, wenn "Telefonnummer-RZ" verändert wurde
    ''' </summary>
    ''' <param name="sender">Das auslösende Element</param>
    ''' <param name="e">Ereignisparameter</param>
    Private Sub txtTelefonnummerRZ_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTelefonnummerRZ.Leave
        Try
            ' This field follows the same trim-then-compare rule as the service phone number.
            DataCompare(TelefonnummerRZ, txtTelefonnummerRZ.Text.Trim)
        Catch ein_Fehler As Exception
            Meldung(Fehler.Art.Fehler, "", ein_Fehler.Message, ein_Fehler.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' aufgerufen, wenn die Automatennummer verändert wurde
    ''' </summary>
    ''' <param name="sender">Das auslösende Element</param>
    ''' <param name="e">Ereignisparameter</param>
    Private Sub txtAutomatenNr_Leave(ByVal sender As Object,
                         ByVal e As System.EventArgs) Handles txtAutomatenNr.Leave
        Try
            ' The number always ends up starting with "SIE": an empty box becomes "SIE0", and "
            ' 123 " becomes "SIE123". A box holding only spaces trims to "SIE", and "sie5" becomes
            ' "SIEsie5" because the prefix test is case-sensitive.
            If txtAutomatenNr.Text = "" Then
                txtAutomatenNr.Text = "SIE0"
            ElseIf txtAutomatenNr.Text.StartsWith("SIE") = False Then
                txtAutomatenNr.Text = "SIE" & txtAutomatenNr.Text.Trim
            Else
                txtAutomatenNr.Text = txtAutomatenNr.Text.Trim
            End If

            ' The normalized text is written back into the box before the comparison, so the user
            ' sees exactly what was compared.
            DataCompare(AutomatenNr, txtAutomatenNr.Text)
        Catch ein_Fehler As Exception
            Meldung(Fehler.Art.Fehler, "", ein_Fehler.Message, ein_Fehler.StackTrace)
        End Try

    End Sub

    ''' <summary>
    ''' Variante is the same item whose m_strValue decides in VisibleChanged whether cboZusatz is
    ''' enabled for MT_BaristaT.
    ''' </summary>
    Private Sub cboVariante_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboVariante.Leave
        Try
            ' Surrounding blanks are trimmed before the comparison, just like in the phone number
            ' fields.
            DataCompare(Variante, cboVariante.Text.Trim)
        Catch ein_Fehler As Exception
            Meldung(Fehler.Art.Fehler, "", ein_Fehler.Message, ein_Fehler.StackTrace)
        End Try
    End Sub

#End Region

End Class
