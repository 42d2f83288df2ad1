' Fills this machine settings page from the value objects that m_IData returns for named keys.
' First it rebuilds every choice list. Then it copies each object's m_strValue into combo boxes,
' spin controls, check boxes, checked list boxes and a grid. MachTyp decides which extra keys are
' read and which list positions are used. Packed numbers (heating days, Zusatz,
' Sondereinstellungen, control flags) are split into separate check marks. Option Strict Off is
' what lets integer bit tests act as conditions and numbers be assigned to Text. Any exception
' ends the load and is reported, and controls filled up to that point keep their new values.
Option Strict Off
Option Explicit On

Imports System.Diagnostics.CodeAnalysis
Imports FehlerMeldung
Imports C1.C1Excel
Imports System.Resources
Imports System.ComponentModel

Partial Public Class AutomatenspezifischCis500
    Inherits System.Windows.Forms.UserControl


    ''' <summary>
    ''' Besides filling the controls, this stores every value object it fetches in a class field
    ''' (TempBoiler1, Spülzeit, KontrollFlags and so on). It also sets m_bChangeValue on
    ''' SpülenAnzahl when that value has to be clamped.
    ''' </summary>
    Public Sub AutomatenspezifischWerteLesen()

        Try
            Dim i As Integer
            ' Lets pending window messages run before the lists are cleared and refilled.
            Application.DoEvents()
            ' The variant list is rebuilt from the type's VariantenList texts so that the stored
            ' Variante text set further down can match an entry.
            cboVariante.Items.Clear()
            For i = 0 To m_IData.m_typ.VariantenList.Count - 1
                cboVariante.Items.Add(m_IData.m_typ.VariantenList(i).text)
            Next

            With cboLändercode
                ' Only "Deutsch" and "Englisch" reload the country list; any other CountryCode
                ' leaves the existing items in place.
                If CountryCode = "Deutsch" Then
                    .Items.Clear()
                    .Items.AddRange(DEcountryliste)
                ElseIf CountryCode = "Englisch" Then
                    .Items.Clear()
                    .Items.AddRange(ENcountryliste)
                End If
            End With

            With cboWährung
                .Items.Clear()
                .Items.AddRange(Währungen)
            End With

            With cboTempBoiler1
                .Items.Clear()
                ' Boiler 1 offers 70 to 98 and boiler 2 offers 70 to 100; the stored values are
                ' assigned later as Text.
                For i = 70 To 98
                    .Items.Add(i)
                Next
            End With

            With cboTempBoiler2
                .Items.Clear()
                For i = 70 To 100
                    .Items.Add(i)
                Next
            End With

            With cboTemperaturerhöhung
                .Items.Clear()
                For i = 0 To 12
                    .Items.Add(i)
                Next
            End With

            With cboTemperaturerhöhung2
                .Items.Clear()
                For i = 0 To 20
                    .Items.Add(i)
                Next
            End With

            With cboZirkulation
                .Items.Clear()
                For i = 0 To 30
                    .Items.Add(i)
                Next
            End With

            With cboZirkulationVorVerkauf
                .Items.Clear()
                For i = 0 To 10
                    .Items.Add(i)
                Next
            End With

            With cboZirkulationKalt
                .Items.Clear()
                ' Offers 0 to 600 in steps of 10, which is 61 entries, to match the stored cold
                ' circulation period multiplied by 10 further down.
                For i = 0 To 600 Step 10
                    .Items.Add(i)
                Next
            End With

            With cboZirkulationDauer
                .Items.Clear()
                For i = 0 To 60
                    .Items.Add(i)
                Next
            End With

            With cboVentilanzahl
                .Items.Clear()
                ' Valve count choices run from 1 to 5; the stored value is only read for MT_EXT
                ' machines.
                For i = 1 To 5
                    .Items.Add(i)
                Next
            End With

            ' Each m_IData("key") lookup returns a value object whose m_strValue holds the stored
            ' setting as text; Trim drops padding before display.
            TempBoiler1 = m_IData("Boilertemperatur1")
            TempErhöhung = m_IData("TempErhoehung")
            HeizzeitVonStd = m_IData("HeizzeitvonStd")
            HeizzeitVonMin = m_IData("HeizzeitvonMin")
            HeizzeitBisStd = m_IData("HeizzeitbisStd")
            HeizzeitBisMin = m_IData("HeizzeitbisMin")
            Heiztage = m_IData("Heiztage")
            Heizung1Standby = m_IData("StandbyHeizung1")
            cboTempBoiler1.Text = Trim(TempBoiler1.m_strValue)
            cboTemperaturerhöhung.Text = Trim(TempErhöhung.m_strValue)

            ' Only the two CVS types have a second boiler, so its temperature, increase and
            ' standby values are read and shown just for them.
            If MachTyp = MACHTYPE_DEF.MT_CVS Or MachTyp = MACHTYPE_DEF.MT_CVS_TS01 Then

                TempBoiler2 = m_IData("Boilertemperatur2")
                TempErhöhung2 = m_IData("TempErhoehung2")
                cboTempBoiler2.Text = TempBoiler2.m_strValue
                cboTemperaturerhöhung2.Text = Trim(TempErhöhung2.m_strValue)

                Heizung2Standby = m_IData("StandbyHeizung2")
                ' Convert.ToInt32 throws on a non-numeric string, which jumps to the Catch and
                ' leaves every later control unfilled.
                dupHeizung2.Value = System.Convert.ToInt32(Heizung2Standby.m_strValue)

            End If

            dupHeizzeitVonStd.Text = Trim(HeizzeitVonStd.m_strValue)
            dupHeizzeitVonMin.Text = Trim(HeizzeitVonMin.m_strValue)
            dupHeizzeitBisStd.Text = Trim(HeizzeitBisStd.m_strValue)
            dupHeizzeitBisMin.Text = Trim(HeizzeitBisMin.m_strValue)
            ' All day check boxes in the frame are cleared first so that no day keeps a mark from
            ' an earlier load.
            For Each aufenthalt As Control In fraHeiztage.Controls
                If TypeOf (aufenthalt) Is CheckBox Then
                    Dim aufenthalt2 As CheckBox = DirectCast(aufenthalt, CheckBox)
                    aufenthalt2.Checked = False
                End If
            Next
            ' The heating-day byte must be 0 to 255, or Convert.ToByte throws. The conversion
            ' result is read as a number and padded with zeros to seven digits. Padding never
            ' truncates, so a longer result would shift the positions read below.
            HeiztageBitfeld = String.Format("{0:0000000}", Convert.ToInt64(mod_Declare.Byte2Bin(Convert.ToByte(Heiztage.m_strValue))))
            ' Each digit is turned into a Boolean, 0 giving false and any other digit giving true.
            ' Position 6 maps to Sunday and position 0 to Monday, so "1000001" checks Monday and
            ' Sunday.
            chkSonntag.Checked = Convert.ToBoolean(Convert.ToInt16(HeiztageBitfeld.Substring(6, 1)))
            chkSamstag.Checked = Convert.ToBoolean(Convert.ToInt16(HeiztageBitfeld.Substring(5, 1)))
            chkFreitag.Checked = Convert.ToBoolean(Convert.ToInt16(HeiztageBitfeld.Substring(4, 1)))
            chkDonnerstag.Checked = Convert.ToBoolean(Convert.ToInt16(HeiztageBitfeld.Substring(3, 1)))
            chkMittwoch.Checked = Convert.ToBoolean(Convert.ToInt16(HeiztageBitfeld.Substring(2, 1)))
            chkDienstag.Checked = Convert.ToBoolean(Convert.ToInt16(HeiztageBitfeld.Substring(1, 1)))
            chkMontag.Checked = Convert.ToBoolean(Convert.ToInt16(HeiztageBitfeld.Substring(0, 1)))
            dupHeizung1.Value = System.Convert.ToInt32(Heizung1Standby.m_strValue)

            AutomatenNr = m_IData("AutomatenNr")
            Variante = m_IData("Variante")
            Zusatz = m_IData("Zusatz")

            'CHPHI-1379
            Try
                ' A missing or non-numeric Zusatz becomes 0, so every Zusatz bit tested below
                ' reads as clear instead of aborting the load.
                intZusatz = Convert.ToInt32(Zusatz.m_strValue)
            Catch
                intZusatz = 0
            End Try

            CodeA = m_IData("CODEA")
            CodeB = m_IData("CODEB")
            Ländercode = m_IData("Laendercode")
            Währung = m_IData("Waehrung")
            Telefonnummer = m_IData("Telefonnummer")
            TelefonnummerRZ = m_IData("TelefonnummerRZ")


            txtAutomatenNr.Text = Trim(AutomatenNr.m_strValue)
            cboVariante.Text = Trim(Variante.m_strValue)
            If MachTyp = MACHTYPE_DEF.MT_HPE Then
                ' On HPE machines bit &H10 of Zusatz selects the label: 18 (&H12) shows "Duo" and
                ' 2 shows "Mono". The Integer result of And works as a condition only because
                ' strict typing is off.
                If (intZusatz And &H10) Then
                    cboZusatz.Text = "Duo"
                Else
                    cboZusatz.Text = "Mono"
                End If
            End If

            txtCodeA.Text = Trim(CodeA.m_strValue)
            txtCodeB.Text = Trim(CodeB.m_strValue)
            txtTelefonnummer.Text = Trim(Telefonnummer.m_strValue)
            txtTelefonnummerRZ.Text = Trim(TelefonnummerRZ.m_strValue)
            LändercodeVMC = Convert.ToInt32(Ländercode.m_strValue)

            ' The numeric country code is turned into display text; an empty result leaves
            ' whatever text the country combo already shows.
            Länderstring = mod_Declare.LändercodeToString(LändercodeVMC)
            If Länderstring <> String.Empty Then
                cboLändercode.Text = Länderstring.Trim
            End If

            cboWährung.Text = Trim(Währung.m_strValue)

            If (MachTyp = MACHTYPE_DEF.MT_EXT) Then
                Ventilanzahl = m_IData("Anzahl Ventile")
                cboVentilanzahl.Text = Trim(Ventilanzahl.m_strValue)
            End If


            Spülzeit = m_IData("Spuelzeit")
            MaxVerkäufe = m_IData("MaxVerkaeufe")
            MaxPortionen = m_IData("MaxPortionen")
            Feuchtesensor = m_IData("Feuchtesensor")
            Satzsensor = m_IData("Satzsensor")
            Tropfschale = m_IData("Tropfschale")
            StandardPortionen = m_IData("StandardPortionen")
            MitLeerkennung = m_IData("MitLeererkennung")
            MitMünzanzeige = m_IData("MitMuenzanzeige")
            MitSpülen = m_IData("MitSpuelen")
            SpülenAnzahl = m_IData("MitSpuelenAnzahl")
            MitZirkulation = m_IData("MitZirkulation")
            ZirkulationVorVerkauf = m_IData("ZirkulationVorVerkauf")

            If MachTyp = MACHTYPE_DEF.MT_COOL Then
                ZirkulationsperiodeKalt = m_IData("Zirkulationsperiode_kalt")
                ZirkulationsdauerKalt = m_IData("Zirkulationsdauer_kalt")
                ' The stored cold circulation period is multiplied by 10 to fit the 0 to 600 list,
                ' so 6 shows as 60. Comparing a String with Nothing treats Nothing as an empty
                ' string, so an empty value skips this, as does zero, and the combo text is left
                ' as it was.
                If ZirkulationsperiodeKalt.m_strValue <> Nothing AndAlso CDbl(ZirkulationsperiodeKalt.m_strValue) <> 0 Then cboZirkulationKalt.Text = CDbl(ZirkulationsperiodeKalt.m_strValue) * 10
                ' The duration is copied unscaled; its list runs from 0 to 60.
                cboZirkulationDauer.Text = ZirkulationsdauerKalt.m_strValue
            End If


            Heizung = m_IData("HeizungEin")
            MitLichtschranke = m_IData("MitLichtschranke")
            MitAusgabeverschliessung = m_IData("Ausgabeverschliessung")
            MitBecherwerk = m_IData("MitBecherwerk")
            Becherzwang = m_IData("Becherzwang")

            Reinigungszwang = m_IData("Reinigungszwang")

            MitFiltermeldung = m_IData("MitFiltermeldung")
            Filterzähler = m_IData("Filterzaehler")
            FilterzählerRück = m_IData("FilterzaehlerRueck")
            Servicezähler = m_IData("Serivcezaehler")
            ServicezählerRück = m_IData("SerivcezaehlerRueck")

            SondereinstellungenA = m_IData("SondereinstellungenA")
            SondereinstellungenB = m_IData("SondereinstellungenB")
            SondereinstellungenC = m_IData("SondereinstellungenC")
            SondereinstellungenD = m_IData("SondereinstellungenD")
            SondereinstellungenE = m_IData("SondereinstellungenE")
            SondereinstellungenF = m_IData("SondereinstellungenF")
            SondereinstellungenG = m_IData("SondereinstellungenG")
            SondereinstellungenH = m_IData("SondereinstellungenH")
            SondereinstellungenM = m_IData("SondereinstellungenM")


            '--Lüfterdrehzahl- Lüfterdrehzahlstandby

            LüfterdrehzahlVerkauf = m_IData("LuefterDZVerkauf")
            LüfterdrehzahlStandby = m_IData("LuefterDZStandby")
            Lüfternachlaufzeit = m_IData("LuefterNachlaufzeit")

            ' From here the fetched values are written into their controls; any failed numeric
            ' conversion ends the load in the Catch.
            dupSpülzeit.Value = System.Convert.ToInt32(Spülzeit.m_strValue)

            ' ClearSelected only removes the highlight and leaves check marks alone, so each
            ' position is set explicitly. Positions 0 to 2 are set for every machine, and
            ' positions 3 and 4 are skipped on MT_SiCu.
            clbSensoren1.ClearSelected()
            clbSensoren1.SetItemChecked(0, boolSetItemChecked(Feuchtesensor.m_strValue))
            clbSensoren1.SetItemChecked(1, boolSetItemChecked(MitMünzanzeige.m_strValue))
            clbSensoren1.SetItemChecked(2, boolSetItemChecked(MitLichtschranke.m_strValue))
            If Not (MachTyp = MACHTYPE_DEF.MT_SiCu) Then
                clbSensoren1.SetItemChecked(3, boolSetItemChecked(MitAusgabeverschliessung.m_strValue))
                clbSensoren1.SetItemChecked(4, boolSetItemChecked(Satzsensor.m_strValue))
            End If

            clbSensoren2.ClearSelected()

            ' No shifts the positions in the second list because MT_SiCu has no drip tray entry.
            ' Other machines use drip tray 0, empty detection 1, heating 2 and canister 3; SiCu
            ' starts empty detection at 0 and heating at 1.
            Dim No As Byte = 0
            If Not (MachTyp = MACHTYPE_DEF.MT_SiCu) Then
                clbSensoren2.SetItemChecked(No, boolSetItemChecked(Tropfschale.m_strValue))
                No += 1
            End If

            clbSensoren2.SetItemChecked(No, boolSetItemChecked(MitLeerkennung.m_strValue))
            clbSensoren2.SetItemChecked(No + 1, boolSetItemChecked(Heizung.m_strValue))

            ' Canister mode is read and shown only for the CVS, CVT and HPE types listed here,
            ' always one position after heating.
            If MachTyp = MACHTYPE_DEF.MT_CVS Or MachTyp = MACHTYPE_DEF.MT_CVS_TS01 Or MachTyp = MACHTYPE_DEF.MT_CVT Or MachTyp = MACHTYPE_DEF.MT_CVT_KP Or MachTyp = MACHTYPE_DEF.MT_HPE Then
                Kanisterbetrieb = m_IData("MitKanisterbetrieb")
                clbSensoren2.SetItemChecked(No + 2, boolSetItemChecked(Kanisterbetrieb.m_strValue))
            End If

            If Not (MachTyp = MACHTYPE_DEF.MT_SiCu) Then
                ' The cup mechanism radio buttons are set only when Becherzwang exists, even
                ' though they come from MitBecherwerk. The values 0, 1 and 2 pick none, old or
                ' new; any other value leaves the radio buttons as they were.
                If Not IsNothing(Becherzwang) Then
                    chkBecherzwang.Checked = Convert.ToBoolean(Convert.ToInt16(Becherzwang.m_strValue))
                    If Not IsNothing(MitBecherwerk) Then
                        If MitBecherwerk.m_strValue = 0 Then
                            optKeinBecherwerk.Checked = True
                        ElseIf MitBecherwerk.m_strValue = 1 Then
                            optAltesBecherwerk.Checked = True
                        ElseIf MitBecherwerk.m_strValue = 2 Then
                            optNeuesBecherwerk.Checked = True
                        End If
                    End If
                End If
            End If

            chkSpülen.Checked = Convert.ToBoolean(Convert.ToInt16(MitSpülen.m_strValue))
            ' The rinse count is clamped to 0 to 6, and the value object is flagged as changed so
            ' the corrected figure differs from the stored one. For example, -1 shows 0 and 9
            ' shows 6, while 4 is shown unchanged and not flagged.
            If Convert.ToInt32(SpülenAnzahl.m_strValue) < 0 Then
                SpülenAnzahl.m_bChangeValue = True
                dupSpülzyklus.Value = 0
            ElseIf Convert.ToInt32(SpülenAnzahl.m_strValue) > 6 Then
                SpülenAnzahl.m_bChangeValue = True
                dupSpülzyklus.Value = 6
            Else
                dupSpülzyklus.Value = Convert.ToInt32(SpülenAnzahl.m_strValue)
            End If
            ' The cycle spinner is enabled only while rinsing is on. The filter counters and the
            ' maximum sales count below follow their own check boxes in the same way.
            dupSpülzyklus.Enabled = chkSpülen.Checked

            ' Circulation values go straight into Text without Trim; their lists hold 0 to 30 and
            ' 0 to 10.
            cboZirkulation.Text = MitZirkulation.m_strValue
            cboZirkulationVorVerkauf.Text = ZirkulationVorVerkauf.m_strValue

            chkFiltermeldung.Checked = Convert.ToBoolean(Convert.ToInt16(MitFiltermeldung.m_strValue))
            dupFilterzähler.Value = System.Convert.ToInt32(Filterzähler.m_strValue)
            dupFilterRück.Value = System.Convert.ToInt32(FilterzählerRück.m_strValue)
            dupFilterzähler.Enabled = chkFiltermeldung.Checked
            dupFilterRück.Enabled = chkFiltermeldung.Checked


            dupServicezähler.Value = System.Convert.ToInt32(Servicezähler.m_strValue)
            dupServiceRück.Value = System.Convert.ToInt32(ServicezählerRück.m_strValue)

            chkReinigungszwang.Checked = Convert.ToBoolean(Convert.ToInt16(Reinigungszwang.m_strValue))

            dupMaxVerkäufe.Value = System.Convert.ToInt64(MaxVerkäufe.m_strValue)
            dupMaxVerkäufe.Enabled = chkReinigungszwang.Checked

            dupMaxPortionen.Value = System.Convert.ToInt32(MaxPortionen.m_strValue)

            dupLüfterdrehzahlVerkauf.Value = System.Convert.ToInt64(LüfterdrehzahlVerkauf.m_strValue)
            dupLüfterdrehzahlStandby.Value = System.Convert.ToInt64(LüfterdrehzahlStandby.m_strValue)
            dupLüfternachLaufzeit.Value = System.Convert.ToInt64(Lüfternachlaufzeit.m_strValue)



            ' The special-settings blocks A to M get tab indexes 1 to 9 in order, each followed by
            ' the same bit-to-item decoding.
            clbSondereinstellungenA.ClearSelected()
            strSondereinstellungenA = SondereinstellungenA.m_strValue
            sonderEinstellungA.TabIndex = 1
            For i = 0 To clbSondereinstellungenA.Items.Count - 1 'bei 8 Bit
                ' Item i is checked when bit i of the stored number is set. For example, 5 checks
                ' items 0 and 2. ClearSelected only removes the selection and leaves check marks
                ' as they are, so this loop sets or clears every mark. A non-numeric value makes CLng
                ' throw and ends the whole load.
                If CLng(strSondereinstellungenA) And CLng(2 ^ i) Then
                    clbSondereinstellungenA.SetItemChecked(i, True)
                Else
                    clbSondereinstellungenA.SetItemChecked(i, False)
                End If
            Next

            ' Same decoding as block A: item i follows bit i of the stored number.
            clbSondereinstellungenB.ClearSelected()
            strSondereinstellungenB = SondereinstellungenB.m_strValue
            sonderEinstellungB.TabIndex = 2
            For i = 0 To clbSondereinstellungenB.Items.Count - 1 'bei 8 Bit
                If CLng(strSondereinstellungenB) And CLng(2 ^ i) Then
                    clbSondereinstellungenB.SetItemChecked(i, True)
                Else
                    clbSondereinstellungenB.SetItemChecked(i, False)
                End If
            Next

            ' Same decoding for block C; the item count of the list sets how many bits are read.
            clbSondereinstellungenC.ClearSelected()
            strSondereinstellungenC = SondereinstellungenC.m_strValue
            sonderEinstellungC.TabIndex = 3
            For i = 0 To clbSondereinstellungenC.Items.Count - 1 'bei 8 Bit
                If CLng(strSondereinstellungenC) And CLng(2 ^ i) Then
                    clbSondereinstellungenC.SetItemChecked(i, True)
                Else
                    clbSondereinstellungenC.SetItemChecked(i, False)
                End If
            Next

            ' Same decoding for block D.
            clbSondereinstellungenD.ClearSelected()
            strSondereinstellungenD = SondereinstellungenD.m_strValue
            sonderEinstellungD.TabIndex = 4
            For i = 0 To clbSondereinstellungenD.Items.Count - 1 'bei 8 Bit
                If CLng(strSondereinstellungenD) And CLng(2 ^ i) Then
                    clbSondereinstellungenD.SetItemChecked(i, True)
                Else
                    clbSondereinstellungenD.SetItemChecked(i, False)
                End If
            Next

            ' Same decoding for block E.
            clbSondereinstellungenE.ClearSelected()
            strSondereinstellungenE = SondereinstellungenE.m_strValue
            sonderEinstellungE.TabIndex = 5
            For i = 0 To clbSondereinstellungenE.Items.Count - 1 'bei 8 Bit
                If CLng(strSondereinstellungenE) And CLng(2 ^ i) Then
                    clbSondereinstellungenE.SetItemChecked(i, True)
                Else
                    clbSondereinstellungenE.SetItemChecked(i, False)
                End If
            Next

            ' Same decoding for block F.
            clbSondereinstellungenF.ClearSelected()
            strSondereinstellungenF = SondereinstellungenF.m_strValue
            sonderEinstellungF.TabIndex = 6
            For i = 0 To clbSondereinstellungenF.Items.Count - 1 'bei 8 Bit
                If CLng(strSondereinstellungenF) And CLng(2 ^ i) Then
                    clbSondereinstellungenF.SetItemChecked(i, True)
                Else
                    clbSondereinstellungenF.SetItemChecked(i, False)
                End If
            Next

            ' Same decoding for block G. Blocks A to G have no Nothing check, so a missing object
            ' there ends the load in the Catch.
            clbSondereinstellungenG.ClearSelected()
            strSondereinstellungenG = SondereinstellungenG.m_strValue
            sonderEinstellungG.TabIndex = 7
            For i = 0 To clbSondereinstellungenG.Items.Count - 1 'bei 8 Bit
                If CLng(strSondereinstellungenG) And CLng(2 ^ i) Then
                    clbSondereinstellungenG.SetItemChecked(i, True)
                Else
                    clbSondereinstellungenG.SetItemChecked(i, False)
                End If
            Next

            ' When the lookup gives Nothing for H, its list is left exactly as it was, marks
            ' included.
            If Not IsNothing(SondereinstellungenH) Then 'bei E43 gibt es diesen Wert nicht
                clbSondereinstellungenH.ClearSelected()
                strSondereinstellungenH = SondereinstellungenH.m_strValue
                sonderEinstellungH.TabIndex = 8
                For i = 0 To clbSondereinstellungenH.Items.Count - 1 'bei 8 Bit
                    If CLng(strSondereinstellungenH) And CLng(2 ^ i) Then
                        clbSondereinstellungenH.SetItemChecked(i, True)
                    Else
                        clbSondereinstellungenH.SetItemChecked(i, False)
                    End If
                Next
            End If

            ' Block M follows the same rule as H: no value object means no change to its list.
            If Not IsNothing(SondereinstellungenM) Then 'bei E43 gibt es diesen Wert nicht
                clbSondereinstellungenM.ClearSelected()
                strSondereinstellungenM = SondereinstellungenM.m_strValue
                sonderEinstellungM.TabIndex = 9
                For i = 0 To clbSondereinstellungenM.Items.Count - 1 'bei 8 Bit
                    If CLng(strSondereinstellungenM) And CLng(2 ^ i) Then
                        clbSondereinstellungenM.SetItemChecked(i, True)
                    Else
                        clbSondereinstellungenM.SetItemChecked(i, False)
                    End If
                Next
            End If

            ' For these five types, Zusatz bits &H2, &H4 and &H8 map to items 0, 1 and 2. For
            ' example, 6 checks items 0 and 1 and clears item 2. Bit &H10 is read only for HPE
            ' further up.
            If MachTyp = MACHTYPE_DEF.MT_CFS Or MachTyp = MACHTYPE_DEF.MT_CFT Or MachTyp = MACHTYPE_DEF.MT_CVS Or MachTyp = MACHTYPE_DEF.MT_CVS_TS01 Or MachTyp = MACHTYPE_DEF.MT_CVT Then
                clbZusatz.ClearSelected()
                If (intZusatz And &H2) Then
                    clbZusatz.SetItemChecked(0, True)
                Else
                    clbZusatz.SetItemChecked(0, False)
                End If

                If (intZusatz And &H4) Then
                    clbZusatz.SetItemChecked(1, True)
                Else
                    clbZusatz.SetItemChecked(1, False)
                End If

                If (intZusatz And &H8) Then
                    clbZusatz.SetItemChecked(2, True)
                Else
                    clbZusatz.SetItemChecked(2, False)
                End If
            End If

            ' The control flag grid is filled only while its frame is visible; otherwise
            ' KontrollFlags is not loaded at all.
            If fraE60_Optionen.Visible Then

                dgvE60Opt.Rows.Clear()
                ' Rows were cleared just before, so Rows(i) is always the row added in this pass.
                ' The 32 flags are read under the keys "Control Flag 0" to "Control Flag 31".
                For i = 0 To 31
                    KontrollFlags(i) = m_IData("Control Flag " & CStr(i))
                    dgvE60Opt.Rows.Add()

                    Dim row As DataGridViewRow = dgvE60Opt.Rows(i)
                    Dim Titel As DataGridViewTextBoxCell = DirectCast(row.Cells(0), DataGridViewTextBoxCell)
                    ' DirectCast requires column 0 to hold text cells and column 1 to hold radio
                    ' button cells, or the load ends in the Catch.
                    Dim Wert As DataGridViewRadioButtonElements.DataGridViewRadioButtonCell = DirectCast(row.Cells(1), DataGridViewRadioButtonElements.DataGridViewRadioButtonCell)

                    row.Height = 35
                    Titel.Value = KontrollFlags(i).m_strName

                    Dim W1 As String = Nothing
                    Dim W2 As String = Nothing

                    ' Flags named with "Frei" or "Unused" get the shared default labels. Every
                    ' other flag uses resource keys built from its index, so flag 5 reads
                    ' "E60Flag_5_clear" and "E60Flag_5_set". Row E61FLAG_ROW on type "HG" uses the
                    ' "_clear_HG" key for its clear label.
                    If (KontrollFlags(i).m_strName.IndexOf("Frei") <> -1) Or (KontrollFlags(i).m_strName.IndexOf("Unused") <> -1) Then
                        W1 = mod_Declare.MyResourcetext("E60Flag_default_clear")
                        W2 = mod_Declare.MyResourcetext("E60Flag_default_set")
                    Else
                        If (i = E61FLAG_ROW) Then
                            If m_IData.m_typ.Typ = "HG" Then
                                W1 = mod_Declare.MyResourcetext("E60Flag_" & CStr(i) & "_clear_HG")
                            Else
                                W1 = mod_Declare.MyResourcetext("E60Flag_" & CStr(i) & "_clear")
                            End If
                        Else
                            W1 = mod_Declare.MyResourcetext("E60Flag_" & CStr(i) & "_clear")
                        End If
                        W2 = mod_Declare.MyResourcetext("E60Flag_" & CStr(i) & "_set")
                    End If

                    ' When a resource lookup yields Nothing, the plain labels "off" and "on" are
                    ' used so each row still has two choices.
                    If IsNothing(W1) Then W1 = "off"
                    If IsNothing(W2) Then W2 = "on"

                    Wert.ReadOnly = KontrollFlags(i).m_bReadOnly

                    Wert.Items.Add(W1)
                    Wert.Items.Add(W2)

                    ' A stored 0 selects the clear label, and any other number selects the set
                    ' label. A non-numeric value makes CDbl throw and stops the grid part way
                    ' through.
                    If CDbl(KontrollFlags(i).m_strValue) = 0 Then
                        Wert.Value = W1
                    Else
                        Wert.Value = W2
                    End If
                Next
                ' Keeps the label currently shown in row E61FLAG_ROW after the grid is filled.
                momentaneEVA = CStr(dgvE60Opt(1, E61FLAG_ROW).Value)
            End If

        Catch ex As Exception
            ' Any failure is handed to Fehler.Meldung with its message and stack trace; nothing is
            ' rolled back, so fields and controls set before the failure keep their new values.
            Fehler.Meldung(Fehler.Art.Exception, "", ex.Message, ex.StackTrace)
        End Try

    End Sub

End Class
