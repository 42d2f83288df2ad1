' Turns edits on the machine-settings control into calls to DataCompare, pairing each control with
' one setting object and passing its current value as a string. Most text, combo and numeric boxes
' hand over their value when focus leaves them, while check boxes and checked lists report on each
' change. Two values are built up in class fields before they are compared: intZusatz collects
' option bits from cboZusatz and clbZusatz, and HeiztageBitfeld holds one character per heating
' day until a day box loses focus. Some handlers also enable dependent inputs or snap numeric
' values to steps. Every handler catches any exception and passes its message and stack trace to
' Fehler.Meldung with the ResumeNext kind, so a failing input does not stop the form.
Imports FehlerMeldung
Partial Public Class AutomatenspezifischCis500
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' The variant choice only matters when MachTyp is MT_HPE. A variant whose text starts with
    ''' "BARISTA" (case-sensitive) disables cboZusatz, and any other variant enables it. For other
    ''' machine types the enabled state of cboZusatz is left as it was.
    ''' </summary>
    Private Sub cboVariante_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboVariante.SelectedIndexChanged
        Try
            If MachTyp = MACHTYPE_DEF.MT_HPE Then
                If cboVariante.Text.StartsWith("BARISTA") Then
                    cboZusatz.Enabled = False
                Else
                    cboZusatz.Enabled = True
                End If
            End If

        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.ResumeNext, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    Private Sub cboZusatz_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboZusatz.Leave
        Try
            ' The first combo entry sets bit 0x10 of intZusatz. Any other entry clears that bit,
            ' and so does an empty selection (-1). The AND mask keeps every other bit, so bits set
            ' from clbZusatz survive. Example: intZusatz 6 with index 0 chosen becomes 6 Or 16 =
            ' 22.
            If cboZusatz.SelectedIndex = 0 Then
                intZusatz = intZusatz Or &H10
            Else
                intZusatz = intZusatz And &HFFFFFFEF
            End If
            ' The combined bit field is sent as a decimal string, so the other option bits go
            ' along with bit 0x10.
            DataCompare(Zusatz, Convert.ToString(intZusatz))                                    '07.04.2016
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.ResumeNext, "", ex.Message, ex.StackTrace)
        End Try
    End Sub
    Private Sub txtCodeA_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodeA.Leave
        Try
            ' Unlike the combo handlers, the two code boxes pass their text trimmed of leading and
            ' trailing spaces.
            DataCompare(CodeA, txtCodeA.Text.Trim)
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.ResumeNext, "", ex.Message, ex.StackTrace)
        End Try
    End Sub
    Private Sub txtCodeB_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodeB.Leave
        Try
            DataCompare(CodeB, txtCodeB.Text.Trim)
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.ResumeNext, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    Private Sub cboVentilanzahl_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboVentilanzahl.Leave
        Try
            ' Combo boxes pass whatever text they hold, without conversion or range checks.
            DataCompare(Ventilanzahl, cboVentilanzahl.Text)
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.ResumeNext, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    Private Sub cboZirkulation_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboZirkulation.Leave
        Try
            DataCompare(MitZirkulation, cboZirkulation.Text)
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.ResumeNext, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    Private Sub cboZirkulationVorVerkauf_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboZirkulationVorVerkauf.Leave
        Try
            DataCompare(ZirkulationVorVerkauf, cboZirkulationVorVerkauf.Text)
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.ResumeNext, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    Private Sub cboZirkulationKalt_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboZirkulationKalt.Leave
        Try
            ' The displayed number is divided by ten before it is compared, so the setting gets a
            ' tenth of what the list shows; "30" is passed as 3. Non-numeric text makes the
            ' division throw, which ends in the Catch.
            DataCompare(ZirkulationsperiodeKalt, cboZirkulationKalt.Text / 10)
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.ResumeNext, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    Private Sub cboZirkulationDauer_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboZirkulationDauer.Leave
        Try
            DataCompare(ZirkulationsdauerKalt, cboZirkulationDauer.Text)
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.ResumeNext, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Each item of clbSensoren1 is tied by its position to one setting, so reordering the list
    ''' items changes which setting is written. The checked state of the selected item becomes "1"
    ''' or "0" through Convert.ToInt16 of the Boolean.
    ''' </summary>
    Private Sub clbSensoren1_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles clbSensoren1.SelectedValueChanged
        Try
            Dim index As Integer = clbSensoren1.SelectedIndex
            ' SelectedIndex is -1 when no item is selected, and there is then no setting to map.
            If index = -1 Then Exit Sub
            Dim value As String = Convert.ToString(Convert.ToInt16(clbSensoren1.GetItemChecked(index)))

            Select Case index
                Case 0
                    DataCompare(Feuchtesensor, value)
                Case 1
                    DataCompare(MitMünzanzeige, value)
                Case 2
                    DataCompare(MitLichtschranke, value)                                        '08.04.2016
                Case 3
                    DataCompare(MitAusgabeverschliessung, value)
                Case 4
                    DataCompare(Satzsensor, value)
            End Select

        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.ResumeNext, "", ex.Message, ex.StackTrace)
        End Try
    End Sub
    Private Sub clbSensoren2_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles clbSensoren2.SelectedValueChanged
        Try
            Dim index As Integer = clbSensoren2.SelectedIndex
            If index = -1 Then Exit Sub
            Dim value As String = Convert.ToString(Convert.ToInt16(clbSensoren2.GetItemChecked(index)))

            ' The list layout depends on whether a Tropfschale setting exists. With it,
            ' Tropfschale sits at index 0 and the other three items follow; without it,
            ' MitLeerkennung moves up to index 0. Example: index 1 writes MitLeerkennung in the
            ' first case and Heizung in the second.
            If Not IsNothing(Tropfschale) Then
                Select Case index
                    Case 0
                        DataCompare(Tropfschale, value)
                    Case 1
                        DataCompare(MitLeerkennung, value)
                    Case 2
                        DataCompare(Heizung, value)
                    Case 3
                        DataCompare(Kanisterbetrieb, value)
                End Select

            Else
                Select Case index
                    Case 0
                        DataCompare(MitLeerkennung, value)
                    Case 1
                        DataCompare(Heizung, value)
                    Case 2
                        DataCompare(Kanisterbetrieb, value)
                End Select
            End If

        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.ResumeNext, "", ex.Message, ex.StackTrace)
        End Try
    End Sub
    ''' <summary>
    ''' Items 0, 1 and 2 of clbZusatz own bits 0x2, 0x4 and 0x8 of intZusatz, while bit 0x10 belongs
    ''' to cboZusatz. Both handlers share one number, and each one touches only its own bits.
    ''' </summary>
    Private Sub clbZusatz_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles clbZusatz.SelectedValueChanged
        Try
            Dim index As Integer = clbZusatz.SelectedIndex
            If index = -1 Then Exit Sub
            Dim value As String = Convert.ToString(Convert.ToInt16(clbZusatz.GetItemChecked(index)))
            Select Case index
                Case 0 '08.04.2016
                    ' value is the string "1" or "0", which Visual Basic converts to True or False
                    ' for the If.
                    If value Then                                                               '27.05.2016
                        intZusatz = intZusatz Or &H2                                            '23.05.2016
                    Else
                        intZusatz = intZusatz And &HFFFFFFFD
                    End If
                ' Example: with intZusatz at 2, checking item 1 gives 2 Or 4 = 6, and unchecking
                ' it again gives 6 And the mask = 2.
                Case 1
                    If value Then
                        intZusatz = intZusatz Or &H4
                    Else
                        intZusatz = intZusatz And &HFFFFFFFB
                    End If
                Case 2
                    If value Then
                        intZusatz = intZusatz Or &H8
                    Else
                        intZusatz = intZusatz And &HFFFFFFF7
                    End If
            End Select
            ' The whole combined number is sent, not only the bit that changed. b_ZusatzChanged
            ' then copies the change flag that Zusatz carries after the compare.
            DataCompare(Zusatz, Convert.ToString(intZusatz))
            b_ZusatzChanged = Zusatz.m_bChangeValue                                         '19.05.2016

        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.ResumeNext, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    Private Sub chkSpülen_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSpülen.CheckedChanged
        Try
            DataCompare(MitSpülen, Convert.ToString(Convert.ToInt16(chkSpülen.Checked)))
            ' Rinse cycle count and rinse time can only be edited while rinsing is checked; the
            ' rinsing setting itself is sent as "1" or "0".
            dupSpülzyklus.Enabled = chkSpülen.Checked
            dupSpülzeit.Enabled = chkSpülen.Checked
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.ResumeNext, "", ex.Message, ex.StackTrace)
        End Try
    End Sub
    Private Sub dupSpülzyklus_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles dupSpülzyklus.Leave
        Try
            ' NumericUpDown values are passed through Convert.ToString of their Decimal Value, so
            ' a whole number such as 5 goes out as "5".
            DataCompare(SpülenAnzahl, Convert.ToString(dupSpülzyklus.Value))                              '10.04.2014
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.ResumeNext, "", ex.Message, ex.StackTrace)
        End Try
    End Sub
    Private Sub dupSpülzeit_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles dupSpülzeit.Leave
        Try
            DataCompare(Spülzeit, Convert.ToString(dupSpülzeit.Value))
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.ResumeNext, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    Private Sub dupLüfterdrehzahlVerkauf_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles dupLüfterdrehzahlVerkauf.Leave
        Try
            DataCompare(LüfterdrehzahlVerkauf, Convert.ToString(dupLüfterdrehzahlVerkauf.Value))
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.ResumeNext, "", ex.Message, ex.StackTrace)
        End Try
    End Sub
    Private Sub dupLüfterdrehzahlStandby_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles dupLüfterdrehzahlStandby.Leave
        Try
            DataCompare(LüfterdrehzahlStandby, Convert.ToString(dupLüfterdrehzahlStandby.Value))
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.ResumeNext, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Keeps the standby fan speed out of the values strictly between 0 and 50 by stepping over
    ''' them in the direction of travel. The code treats a displayed Text below the new Value as an
    ''' upward step. Example: stepping from 0 to 1 jumps to 50, and stepping from 50 down to 49
    ''' drops to 0. Setting Value here raises ValueChanged again, but 50 and 0 fail the inner
    ''' checks, so it settles after one more call. The setting itself is only compared on Leave.
    ''' </summary>
    Private Sub dupLüfterdrehzahlStandby_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dupLüfterdrehzahlStandby.ValueChanged
        Try
            If CDbl(dupLüfterdrehzahlStandby.Text) < Convert.ToDouble(dupLüfterdrehzahlStandby.Value) Then
                If dupLüfterdrehzahlStandby.Value > 0 And dupLüfterdrehzahlStandby.Value < 50 Then
                    dupLüfterdrehzahlStandby.Value = 50
                End If
            Else
                If dupLüfterdrehzahlStandby.Value > 0 And dupLüfterdrehzahlStandby.Value < 50 Then
                    dupLüfterdrehzahlStandby.Value = 0
                End If
            End If
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.ResumeNext, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    Private Sub dupLüfternachlaufzeit_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles dupLüfternachLaufzeit.Leave
        Try
            DataCompare(Lüfternachlaufzeit, Convert.ToString(dupLüfternachLaufzeit.Value))
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.ResumeNext, "", ex.Message, ex.StackTrace)
        End Try
    End Sub
    Private Sub dupHeizung1_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles dupHeizung1.Leave
        Try
            DataCompare(Heizung1Standby, Convert.ToString(dupHeizung1.Value))
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.ResumeNext, "", ex.Message, ex.StackTrace)
        End Try
    End Sub
    Private Sub dupHeizung2_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles dupHeizung2.Leave
        Try
            DataCompare(Heizung2Standby, Convert.ToString(dupHeizung2.Value))
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.ResumeNext, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    Private Sub dupMaxPortionen_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles dupMaxPortionen.Leave
        Try
            DataCompare(MaxPortionen, Convert.ToString(dupMaxPortionen.Value))
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.ResumeNext, "", ex.Message, ex.StackTrace)
        End Try
    End Sub
    Private Sub chkReinigungszwang_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkReinigungszwang.CheckedChanged
        Try
            DataCompare(Reinigungszwang, Convert.ToString(Convert.ToInt16(chkReinigungszwang.Checked)))
            ' Maximum sales can only be edited while chkReinigungszwang is checked.
            dupMaxVerkäufe.Enabled = chkReinigungszwang.Checked
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.ResumeNext, "", ex.Message, ex.StackTrace)
        End Try
    End Sub
    Private Sub dupMaxVerkäufe_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles dupMaxVerkäufe.Leave
        Try
            DataCompare(MaxVerkäufe, Convert.ToString(dupMaxVerkäufe.Value))
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.ResumeNext, "", ex.Message, ex.StackTrace)
        End Try
    End Sub
    Private Sub dupServiceRück_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles dupServiceRück.Leave
        Try
            DataCompare(ServicezählerRück, Convert.ToString(dupServiceRück.Value))
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.ResumeNext, "", ex.Message, ex.StackTrace)
        End Try
    End Sub
    Private Sub dupServiceRück_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dupServiceRück.MouseDown
        Try
            ' A left click while the shown value differs from the stored m_strValue rounds the
            ' value to the nearest multiple of 1000. Example: 12345 / 1000 = 12.345,
            ' Convert.ToInt32 gives 12, so the result is 12000. Convert.ToInt32 rounds halves to
            ' the even number, so 2500 becomes 2000 and 3500 becomes 4000. Once the value matches
            ' the stored one, clicks leave it alone.
            If e.Button = MouseButtons.Left And dupServiceRück.Value <> ServicezählerRück.m_strValue Then
                Dim Z As Integer = Convert.ToInt32(dupServiceRück.Value / 1000)
                dupServiceRück.Value = Z * 1000
            End If
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.ResumeNext, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    Private Sub dupServicezähler_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles dupServicezähler.Leave
        Try
            DataCompare(Servicezähler, Convert.ToString(dupServicezähler.Value))
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.ResumeNext, "", ex.Message, ex.StackTrace)
        End Try
    End Sub
    Private Sub dupServicezähler_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dupServicezähler.MouseDown
        Try
            ' Uses the same 1000-step rounding as the reset counter, but checked against the
            ' stored Servicezähler value.
            If e.Button = MouseButtons.Left And dupServicezähler.Value <> Servicezähler.m_strValue Then
                Dim Z As Integer = Convert.ToInt32(dupServicezähler.Value / 1000)
                dupServicezähler.Value = Z * 1000
            End If
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.ResumeNext, "", ex.Message, ex.StackTrace)
        End Try
    End Sub
    Private Sub chkFiltermeldung_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkFiltermeldung.CheckedChanged
        Try
            DataCompare(MitFiltermeldung, Convert.ToString(Convert.ToInt16(chkFiltermeldung.Checked)))
            ' The filter counter and its reset value can only be edited while the filter message
            ' is checked.
            dupFilterzähler.Enabled = chkFiltermeldung.Checked
            dupFilterRück.Enabled = chkFiltermeldung.Checked
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.ResumeNext, "", ex.Message, ex.StackTrace)
        End Try
    End Sub
    Private Sub dupFilterzähler_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles dupFilterzähler.Leave
        Try
            DataCompare(Filterzähler, Convert.ToString(dupFilterzähler.Value))
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.ResumeNext, "", ex.Message, ex.StackTrace)
        End Try
    End Sub
    Private Sub dupFilterzähler_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dupFilterzähler.MouseDown
        Try
            ' Filter counters round to steps of 100 instead of 1000. Example: 1249 gives 12.49,
            ' which rounds to 12, so 1200; 1251 gives 12.51, which rounds to 13, so 1300.
            If e.Button = MouseButtons.Left And dupFilterzähler.Value <> Filterzähler.m_strValue Then
                Dim Z As Integer = Convert.ToInt32(dupFilterzähler.Value / 100)
                dupFilterzähler.Value = Z * 100
            End If
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.ResumeNext, "", ex.Message, ex.StackTrace)
        End Try
    End Sub
    Private Sub dupFilterRück_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles dupFilterRück.Leave
        Try
            DataCompare(FilterzählerRück, Convert.ToString(dupFilterRück.Value))
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.ResumeNext, "", ex.Message, ex.StackTrace)
        End Try
    End Sub
    Private Sub dupFilterRück_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dupFilterRück.MouseDown
        Try
            ' Uses the same 100-step rounding, compared with the stored FilterzählerRück value.
            If e.Button = MouseButtons.Left And dupFilterRück.Value <> FilterzählerRück.m_strValue Then
                Dim Z As Integer = Convert.ToInt32(dupFilterRück.Value / 100)
                dupFilterRück.Value = Z * 100
            End If
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.ResumeNext, "", ex.Message, ex.StackTrace)
        End Try
    End Sub


    ''' <summary>
    ''' One handler serves all seven day boxes. sender is an Object, so checked and tabindex are
    ''' resolved at run time. Each box's TabIndex is used as its character position in
    ''' HeiztageBitfeld, and Remove plus Insert replace that one character with "1" or "0". Changing
    ''' a box's tab order therefore changes which day character it writes, and a TabIndex beyond the
    ''' string length throws into the Catch.
    ''' </summary>
    Private Sub chkMontag_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkMontag.CheckedChanged, chkDienstag.CheckedChanged, chkMittwoch.CheckedChanged, chkDonnerstag.CheckedChanged, chkFreitag.CheckedChanged, chkSamstag.CheckedChanged, chkSonntag.CheckedChanged
        Try
            If sender.checked = True Then
                ' Only the string changes here; the setting is compared later, when a day box
                ' loses focus.
                HeiztageBitfeld = HeiztageBitfeld.Remove(sender.tabindex, 1).Insert(sender.tabindex, "1")
            Else
                HeiztageBitfeld = HeiztageBitfeld.Remove(sender.tabindex, 1).Insert(sender.tabindex, "0")
            End If
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.ResumeNext, "", ex.Message, ex.StackTrace)
        End Try
    End Sub
    Private Sub chkMontag_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkMontag.Leave, chkDienstag.Leave, chkMittwoch.Leave, chkDonnerstag.Leave, chkFreitag.Leave, chkSamstag.Leave, chkSonntag.Leave
        Try
            ' The whole day string is converted each time, so all seven days are sent together
            ' whichever box was left.
            DataCompare(Heiztage, Convert.ToString(Bin2Byte(HeiztageBitfeld)))                  '09.06.2016    Tageswerte als Dezimalzahl
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.ResumeNext, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    Private Sub cboTempBoiler1_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTempBoiler1.Leave
        Try
            ' Temperatures are passed as the combo text unchanged, without the division by ten
            ' used for the cold circulation period.
            DataCompare(TempBoiler1, cboTempBoiler1.Text)
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.ResumeNext, "", ex.Message, ex.StackTrace)
        End Try
    End Sub
    Private Sub cboTemperaturerhöhung_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTemperaturerhöhung.Leave
        Try
            DataCompare(TempErhöhung, cboTemperaturerhöhung.Text)
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.ResumeNext, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    Private Sub cboTempBoiler2_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboTempBoiler2.Leave
        Try
            DataCompare(TempBoiler2, cboTempBoiler2.Text)
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.ResumeNext, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    Private Sub cboTemperaturerhöhung2_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboTemperaturerhöhung2.Leave
        Try
            DataCompare(TempErhöhung2, cboTemperaturerhöhung2.Text)
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.ResumeNext, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    Private Sub dupHeizzeitVonStd_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles dupHeizzeitVonStd.Leave
        Try
            ' The heating time fields pass their Text rather than their Value, unlike the other
            ' numeric boxes, so the value sent is what the box displays.
            DataCompare(HeizzeitVonStd, dupHeizzeitVonStd.Text)
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.ResumeNext, "", ex.Message, ex.StackTrace)
        End Try
    End Sub
    Private Sub dupHeizzeitVonMin_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles dupHeizzeitVonMin.Leave
        Try
            DataCompare(HeizzeitVonMin, dupHeizzeitVonMin.Text)
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.ResumeNext, "", ex.Message, ex.StackTrace)
        End Try
    End Sub
    Private Sub dupHeizzeitBisStd_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles dupHeizzeitBisStd.Leave
        Try
            DataCompare(HeizzeitBisStd, dupHeizzeitBisStd.Text)
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.ResumeNext, "", ex.Message, ex.StackTrace)
        End Try
    End Sub
End Class
