' Rebuilds, for the DosierungHeiss control, the three consecutive motor entries of one slot (first
' motor, valve, product motor at slot*3, slot*3+1 and slot*3+2) when a replacement motor group is
' picked, and lets the user edit those entries directly. The selection handler copies motor data
' from MotorBase via MotorGroupBase into the shared MotorNames, ErsatzmotorNames and Display_*
' arrays, adjusts slot 2 depending on slot 1, then recalculates names, permissions, calibration
' quantities and water sum and redraws. Motor holds the first entry of the shown slot, so Motor\3
' is its slot number, and the numeric-box handlers store their values scaled by ten.
' calc_dupProduktMotorlaufzeit derives the product motor's dosed quantity and the extra quantities
' from calibration data, run time and speed. Each handler reports exceptions as a warning through
' Fehler.Meldung instead of letting them escape.
Imports ModulLantario.MotorGruppenKonstanten
Imports ModulLantario.MotorenKonstanten
Imports ModulLantario.JalralixKonstanten
Imports ModulLantario.JalralixFunktionsKonstanten
Imports BaseModul
Imports BaseModul.BaseMain
Imports ModulLantario.mod_Console_Serial
Imports ModulLantario.mod_Console_Komm
Imports ModulLantario.mod_DA_Functions
Imports ModulLantario.mod_Group_Functions
Imports ModulLantario.mod_Console_Komm_Menu
Imports ModulLantario.mod_DA_GroupSiebtraeger
Imports FehlerMeldung

Partial Public Class DosierungHeiss
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Runs when the user commits a choice in cboErsatzMotor; the chosen entry's motor group feeds
    ''' all three entries of the slot selected in cboMotorgruppe, e.g. slot 2 rewrites entries 6, 7
    ''' and 8.
    ''' </summary>
    Private Sub cboErsatzMotor_SelectedChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboErsatzMotor.SelectionChangeCommitted
        Dim lSubindex, lVentilIndex As Integer
        Dim MotorGroup, MotorId, iTemp1, iTemp2, iTemp3 As Integer
        Dim bWartezeit As Boolean
        Dim iTemp5 As Integer
        Dim boolLantarioMittel As Boolean
        Dim boolWarteZeitNeuberechnen As Boolean

        Try
            Application.DoEvents()
            ' Both a replacement and a target slot must be selected, otherwise nothing is changed.
            If cboErsatzMotor.SelectedIndex = -1 Then Exit Sub
            If cboMotorgruppe.SelectedIndex = -1 Then Exit Sub

            'Merke den aktuellen Index inder Motorgruppe
            lSubindex = cboMotorgruppe.SelectedIndex
            'Merke die aktuelle Motorgruppe nach Auswahl in der ComboBox für den Mixer
            MotorGroup = Ersatzmotor(cboErsatzMotor.SelectedIndex).mMotorGroupId
            ' 255 marks "no motor for the first entry"; the copy below runs only when a branch
            ' replaced it, so otherwise the first entry keeps its old values.
            MotorId = 255
            lVentilIndex = lSubindex * 3
            boolWarteZeitNeuberechnen = False

            '2.Ventil darf Bruher haben
            If Display_ProduktTyp = _
                0 Or _
                Display_ProduktTyp = 16 Or _
                Display_ProduktTyp = 32 Then

                ' For CFS and CFT machines with product type 0, 16 or 32 no branch sets MotorId,
                ' so their first entry stays unchanged.
                If (MachTyp <> MACHTYPE_DEF.MT_CFS) And _
                    (MachTyp <> MACHTYPE_DEF.MT_CFT) Then
                    ' Slot 1 gets a fixed post-press brewer entry with speed 80 and zero waiting
                    ' and run times; slot 0 takes the group's brewer and higher slots the group's
                    ' mixer.
                    If lSubindex = 1 Then
                        MotorNames(lVentilIndex).mName = "Brüher NachPress"
                        MotorNames(lVentilIndex).mNumber = MTP_Brüher1
                        Display_Motornummer(lVentilIndex) = MTP_Brüher1
                        Display_Wartezeit(lVentilIndex) = 0
                        Display_Laufzeit(lVentilIndex) = 0
                        Display_Drehzahl(lVentilIndex) = 80
                        Display_Bezeichnung(lVentilIndex) = BZ_NACHPRESS
                        ErsatzmotorNames(lVentilIndex, 1) = "(Brüher NachPress)"
                    ElseIf lSubindex = 0 Then
                        MotorId = MotorGroupBase(MotorGroup).mBruherId
                    Else
                        MotorId = MotorGroupBase(MotorGroup).mMixerId
                    End If
                End If
            Else
                MotorId = MotorGroupBase(MotorGroup).mMixerId
            End If

            ' Copies name, number, times, speed and designation of the chosen first motor; the
            ' parenthesised name is what the replacement list shows.
            If MotorId <> 255 Then
                MotorNames(lVentilIndex).mName = MotorBase(MotorId).mName
                MotorNames(lVentilIndex).mNumber = MotorBase(MotorId).mNumber
                Display_Motornummer(lVentilIndex) = MotorBase(MotorId).mNumber
                Display_Wartezeit(lVentilIndex) = MotorBase(MotorId).mWarteZeit
                Display_Laufzeit(lVentilIndex) = MotorBase(MotorId).mLaufZeit
                Display_Drehzahl(lVentilIndex) = MotorBase(MotorId).mDrehzahl
                Display_Bezeichnung(lVentilIndex) = MotorBase(MotorId).mBezeichnung
                ErsatzmotorNames(lVentilIndex, 1) = "(" & MotorBase(MotorId).mName & ")"
                ' A dummy motor doses nothing, so its quantity and both calibration values are
                ' cleared.
                If MotorBase(MotorId).mNumber = WV_DUMMY Then
                    Display_Mengenwert(lVentilIndex) = 0
                    Display_Kalibrierfaktor(lVentilIndex) = 0
                    Display_Kalibriermenge(lVentilIndex) = 0
                End If
            End If

            '2.Ventil
            If Display_ProduktTyp = 2 Then
                ' Product type 2 takes the group's cold valve, every other type the normal valve.
                MotorId = MotorGroupBase(MotorGroup).mKaltVentilId
            Else
                MotorId = MotorGroupBase(MotorGroup).mVentilId
            End If
            ' Second entry of the slot, e.g. slot 1 gives index 4.
            lVentilIndex = lSubindex * 3 + 1

            'Für Espressomaschine Preinfusiondosierraum mit Wasser fluten
            If ((MachTyp = MACHTYPE_DEF.MT_CVS) Or (MachTyp = MACHTYPE_DEF.MT_CVS_TS01) Or _
            (MachTyp = MACHTYPE_DEF.MT_CVT) Or (MachTyp = MACHTYPE_DEF.MT_CVT_KP) Or (MachTyp = MACHTYPE_DEF.MT_HBU) Or _
            (MachTyp = MACHTYPE_DEF.MT_HPE)) And (Display_ProduktTyp = 0 Or _
            Display_ProduktTyp = 16 Or Display_ProduktTyp = 32) And _
            lVentilIndex = 4 Then
                ' Preinfusion applies only to slot 1 on the listed machine types; it is set up
                ' once while the valve frame is still hidden, and when the frame is already
                ' visible entry 4 keeps its numbers and times.
                If fraVentil.Visible = False Then
                    fraVentil.Visible = True
                    MotorNames(lVentilIndex).mName = "Preinfusion"
                    MotorNames(lVentilIndex).mNumber = WV_KAFFEE1
                    Display_Motornummer(lVentilIndex) = WV_KAFFEE1
                    Display_Wartezeit(lVentilIndex) = 0
                    Display_Laufzeit(lVentilIndex) = 0
                End If
            Else
                MotorNames(lVentilIndex).mName = MotorBase(MotorId).mName
                MotorNames(lVentilIndex).mNumber = MotorBase(MotorId).mNumber
                Display_Motornummer(lVentilIndex) = MotorBase(MotorId).mNumber
                Display_Wartezeit(lVentilIndex) = MotorBase(MotorId).mWarteZeit
                Display_Laufzeit(lVentilIndex) = MotorBase(MotorId).mLaufZeit
                Display_Drehzahl(lVentilIndex) = MotorBase(MotorId).mDrehzahl
                ' Only the valve of slot 0 (index 1) keeps its own speed; the others are zeroed
                ' here and may be refilled below.
                If lVentilIndex <> 1 Then Display_Drehzahl(lVentilIndex) = 0 'keine Drehzahl bei DV

                If Display_ProduktTyp = 0 Or _
                    Display_ProduktTyp = 16 Or _
                    Display_ProduktTyp = 32 Then
                    If MachTyp = MACHTYPE_DEF.MT_CFS Or MachTyp = MACHTYPE_DEF.MT_CFT Then
                        ' Takes the first non-zero speed found at MTP_KAFFEE2 and every third
                        ' entry after it; if none is found the value set above stays.
                        For iTemp5 = MTP_KAFFEE2 To AnzMotoren Step 3
                            If Not (Display_Drehzahl(iTemp5) = 0) Then
                                Display_Drehzahl(lVentilIndex) = Display_Drehzahl(iTemp5)
                                Exit For
                            End If
                        Next iTemp5
                    Else
                        ' Indices 7, 10, 13 … are the valve entries of slot 2 onward; the first
                        ' non-zero speed among them is copied, otherwise the value set above
                        ' stays.
                        For iTemp5 = 7 To AnzMotoren Step 3
                            If Not (Display_Drehzahl(iTemp5) = 0) Then
                                Display_Drehzahl(lVentilIndex) = Display_Drehzahl(iTemp5)
                                Exit For
                            End If
                        Next iTemp5
                    End If
                Else
                    ' Other product types reuse the speed of slot 0's valve.
                    Display_Drehzahl(lVentilIndex) = Display_Drehzahl(1)
                End If
            End If
            ' Runs for the preinfusion case too, so designation and list name always come from the
            ' group valve.
            Display_Bezeichnung(lVentilIndex) = MotorBase(MotorId).mBezeichnung
            ErsatzmotorNames(lVentilIndex, 1) = "(" & MotorBase(MotorId).mName & ")"
            If MotorBase(MotorId).mNumber = WV_DUMMY Then
                Display_Mengenwert(lVentilIndex) = 0
                Display_Kalibrierfaktor(lVentilIndex) = 0
                Display_Kalibriermenge(lVentilIndex) = 0
            Else
                ' A real valve gets its quantity recalculated and the valve quantity box shows the
                ' new value.
                Display_Mengenwert(lVentilIndex) = TeilProdukt_CalcKalibriermenge()
                dupVentilMenge.Value = Display_Mengenwert(lVentilIndex)
            End If

            MotorId = MotorGroupBase(MotorGroup).mMotorId
            'Logikname aktualisieren
            lVentilIndex = lSubindex * 3 + 2
            MotorNames(lVentilIndex).mName = MotorBase(MotorId).mName
            MotorNames(lVentilIndex).mNumber = MotorBase(MotorId).mNumber
            ' The dry sugar group shows TZ_Motor as its number instead of the motor's own number.
            If MotorGroup <> MGB_TrockenzuckerID Then
                Display_Motornummer(lVentilIndex) = MotorBase(MotorId).mNumber
            Else
                Display_Motornummer(lVentilIndex) = TZ_Motor
            End If
            Display_Wartezeit(lVentilIndex) = MotorBase(MotorId).mWarteZeit
            Display_Laufzeit(lVentilIndex) = MotorBase(MotorId).mLaufZeit
            Display_Drehzahl(lVentilIndex) = MotorBase(MotorId).mDrehzahl
            Display_Bezeichnung(lVentilIndex) = MotorBase(MotorId).mBezeichnung
            ErsatzmotorNames(lVentilIndex, 1) = "(" & MotorBase(MotorId).mName & ")"


            ' Same dummy rule as for the first two entries.
            If MotorBase(MotorId).mNumber = WV_DUMMY Then
                Display_Mengenwert(lVentilIndex) = 0
                Display_Kalibrierfaktor(lVentilIndex) = 0
                Display_Kalibriermenge(lVentilIndex) = 0
            End If
            ' For product types 0, 16 and 32 outside CFS/CFT, slot 2's first motor and valve
            ' (entries 6 and 7) follow from the product motors of slot 1 (entry 5) and slot 2
            ' (entry 8).
            If (Display_ProduktTyp = 0 Or Display_ProduktTyp = 16 Or _
            Display_ProduktTyp = 32) And _
                (MachTyp <> MACHTYPE_DEF.MT_CFS) And (MachTyp <> MACHTYPE_DEF.MT_CFT) Then
                ' iTemp2 is the first entry of slot 1 and iTemp1 that of slot 2.
                iTemp2 = 3 : iTemp1 = 6
                If Not Display_Motornummer(iTemp2 + 2) = WV_DUMMY Then
                    ' When both slots have real product motors slot 2 is left as it is; only a
                    ' dummy product motor in slot 2 leads to the filling below.
                    If Not Display_Motornummer(iTemp1 + 2) = WV_DUMMY Then
                    Else
                        ' Unless slot 1 is dry sugar, slot 2's mixer and valve are filled from the
                        ' whitener group.
                        If Not Display_Bezeichnung(iTemp2 + 2) = BZ_TROCKENZUCKER Then
                            bWartezeit = False
                            ' Checks the product motors of slots 3 to 5 (entries 11, 14 and 17)
                            ' for a whitener or topping motor.
                            For iTemp5 = 3 To 5
                                If Not Display_Motornummer(iTemp5 * 3 + 2) = WV_DUMMY Then
                                    If Display_Motornummer(iTemp5 * 3 + 2) = MTP_WEISSER Or Display_Motornummer(iTemp5 * 3 + 2) = MTP_TOPPING Then
                                        bWartezeit = True
                                        Exit For
                                    End If
                                End If
                            Next
                            ' With whitener or topping in slots 3 to 5, slot 2 gets the whitener
                            ' mixer with its times but only the dummy valve's number, name and
                            ' designation.
                            If bWartezeit = True Then
                                iTemp3 = MotorGroupBase(MGB_WeisserID).mMixerId
                                MotorNames(iTemp1).mName = MotorBase(iTemp3).mName
                                MotorNames(iTemp1).mNumber = MotorBase(iTemp3).mNumber
                                Display_Motornummer(iTemp1) = MotorBase(iTemp3).mNumber
                                Display_Wartezeit(iTemp1) = MotorBase(iTemp3).mWarteZeit
                                Display_Laufzeit(iTemp1) = MotorBase(iTemp3).mLaufZeit
                                Display_Drehzahl(iTemp1) = MotorBase(iTemp3).mDrehzahl
                                Display_Bezeichnung(iTemp1) = MotorBase(iTemp3).mBezeichnung
                                ErsatzmotorNames(iTemp1, 1) = "(" & MotorBase(iTemp3).mName & ")"
                                '2.Produktmotor
                                iTemp3 = MotorGroupBase(MGB_DummyID).mVentilId
                                MotorNames(iTemp1 + 1).mName = MotorBase(iTemp3).mName
                                MotorNames(iTemp1 + 1).mNumber = MotorBase(iTemp3).mNumber
                                Display_Motornummer(iTemp1 + 1) = MotorBase(iTemp3).mNumber
                                Display_Bezeichnung(iTemp1 + 1) = MotorBase(iTemp3).mBezeichnung
                                ErsatzmotorNames(iTemp1 + 1, 1) = "(" & MotorBase(iTemp3).mName & ")"
                            Else
                                ' The flag is cleared just before its test, so this block runs
                                ' whenever no whitener or topping was found and gives slot 2 the
                                ' whitener mixer and valve with their times.
                                boolLantarioMittel = False
                                '2008-04-18 Mixer nur für Topping und dolce Gusto, ohne weisses Mittel
                                If boolLantarioMittel = False Then
                                    iTemp3 = MotorGroupBase(MGB_WeisserID).mMixerId
                                    MotorNames(iTemp1).mName = MotorBase(iTemp3).mName
                                    MotorNames(iTemp1).mNumber = MotorBase(iTemp3).mNumber
                                    Display_Motornummer(iTemp1) = MotorBase(iTemp3).mNumber
                                    Display_Wartezeit(iTemp1) = MotorBase(iTemp3).mWarteZeit
                                    Display_Laufzeit(iTemp1) = MotorBase(iTemp3).mLaufZeit
                                    Display_Drehzahl(iTemp1) = MotorBase(iTemp3).mDrehzahl
                                    Display_Bezeichnung(iTemp1) = MotorBase(iTemp3).mBezeichnung
                                    ErsatzmotorNames(iTemp1, 1) = "(" & MotorBase(iTemp3).mName & ")"
                                    '2.Produktventil
                                    iTemp3 = MotorGroupBase(MGB_WeisserID).mVentilId
                                    MotorNames(iTemp1 + 1).mName = MotorBase(iTemp3).mName
                                    MotorNames(iTemp1 + 1).mNumber = MotorBase(iTemp3).mNumber
                                    Display_Motornummer(iTemp1 + 1) = MotorBase(iTemp3).mNumber
                                    Display_Wartezeit(iTemp1 + 1) = MotorBase(iTemp3).mWarteZeit
                                    Display_Laufzeit(iTemp1 + 1) = MotorBase(iTemp3).mLaufZeit
                                    Display_Drehzahl(iTemp1 + 1) = MotorBase(iTemp3).mDrehzahl
                                    Display_Bezeichnung(iTemp1 + 1) = MotorBase(iTemp3).mBezeichnung
                                    ErsatzmotorNames(iTemp1 + 1, 1) = "(" & MotorBase(iTemp3).mName & ")"
                                End If
                            End If
                        Else
                            ' Dry sugar in slot 1 gives slot 2 the dummy group's mixer and valve;
                            ' only number, name and designation are written, times and speeds
                            ' stay.
                            iTemp3 = MotorGroupBase(MGB_DummyID).mMixerId
                            MotorNames(iTemp1).mName = MotorBase(iTemp3).mName
                            MotorNames(iTemp1).mNumber = MotorBase(iTemp3).mNumber
                            Display_Motornummer(iTemp1) = MotorBase(iTemp3).mNumber
                            Display_Bezeichnung(iTemp1) = MotorBase(iTemp3).mBezeichnung
                            ErsatzmotorNames(iTemp1, 1) = "(" & MotorBase(iTemp3).mName & ")"
                            '2.Produktventil
                            iTemp3 = MotorGroupBase(MGB_DummyID).mVentilId
                            MotorNames(iTemp1 + 1).mName = MotorBase(iTemp3).mName
                            MotorNames(iTemp1 + 1).mNumber = MotorBase(iTemp3).mNumber
                            Display_Motornummer(iTemp1 + 1) = MotorBase(iTemp3).mNumber
                            Display_Bezeichnung(iTemp1 + 1) = MotorBase(iTemp3).mBezeichnung
                            ErsatzmotorNames(iTemp1 + 1, 1) = "(" & MotorBase(iTemp3).mName & ")"
                        End If
                    End If
                Else
                    ' Slot 1 is empty here; if slot 2 still has a product motor only the
                    ' designations are cleared, otherwise its mixer and valve also become dummy.
                    If Not Display_Motornummer(iTemp1 + 2) = WV_DUMMY Then
                        'Displaybezeichnung für Toppingleer löschen
                        Display_Bezeichnung(iTemp1) = 0
                        Display_Bezeichnung(iTemp1 + 1) = 0
                    Else
                        Display_Motornummer(iTemp1) = WV_DUMMY
                        Display_Bezeichnung(iTemp1) = 0
                        Display_Motornummer(iTemp1 + 1) = WV_DUMMY
                        Display_Bezeichnung(iTemp1 + 1) = 0
                    End If
                End If
            End If
            'Listenauswahl eintragen
            cboMotorgruppe.Items(lSubindex) = cboErsatzMotor.Text
            cboMotorgruppe.Text = cboErsatzMotor.Text

            ' Order matters: names are rebuilt from the updated arrays before permissions,
            ' calibration quantities and water sum are derived from them, and only then is the
            ' slot redrawn.
            Build_MotorNames()
            Produkt_CalcZuwahlerlaubnis(0)
            Produkt_CalcKalibriermenge(Produktnummer)
            calc_watersum(False)
            Display_Motorgruppe(lSubindex * 3)
            Me.Refresh()

        Catch ex As Exception
            ' Any failure in the chain above is only reported as a warning; entries written before
            ' it stay changed.
            Call Fehler.Meldung(Fehler.Art.WARNUNG, "", ex.Message, ex.StackTrace)
        End Try

    End Sub

    ''' <summary>
    ''' Clears the replacement box when focus leaves, so the next visit starts without a preselected
    ''' text.
    ''' </summary>
    Private Sub cboErsatzmotor_leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboErsatzMotor.Leave
        Try
            Application.DoEvents()

            cboErsatzMotor.Text = Nothing

        Catch ex As Exception
            Call Fehler.Meldung(Fehler.Art.WARNUNG, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Shared by three buttons; the button's TabIndex 1, 2 or 3 selects entry Motor, Motor+1 or
    ''' Motor+2 of the shown slot.
    ''' </summary>
    Private Sub cmdErsetzenMixer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdErsetzenProdukt.Click, cmdErsetzenVentil.Click, cmdErsetzenMixer.Click

        Dim strName As String
        Dim strEingabe As String, lMotorNr As Integer

        Try
            Application.DoEvents()

            ' TabIndex is read through late binding on the untyped sender.
            If sender.TabIndex = 1 Then

                strEingabe = InputBox("Die Motornummer ist " & Display_Motornummer(Motor) & "! Bitte die neue eingeben:", "Ersetzen der Motornummer!")
                ' InputBox gives an empty string on cancel, and in Visual Basic that equals
                ' Nothing, so cancel or empty input leaves the entry untouched.
                If Not strEingabe = Nothing Then
                    ' Non-numeric input throws here and ends in the warning below before anything
                    ' is written.
                    lMotorNr = Convert.ToInt64(strEingabe)
                    Display_Motornummer(Motor) = lMotorNr
                    strName = Get_Motorname(lMotorNr)
                    ErsatzmotorNames(Motor, 1) = "(" & strName & ")"
                    MotorNames(Motor).mName = strName
                    MotorNames(Motor).mNumber = lMotorNr
                    ' The name comes from Get_Motorname for the typed number, and the whole slot
                    ' is redrawn from its first entry.
                    Display_Motorgruppe(Motor)
                End If
            ElseIf sender.TabIndex = 2 Then

                strEingabe = InputBox("Die Motornummer ist " & Display_Motornummer(Motor + 1) & "! Bitte die neue eingeben:", "Ersetzen der Motornummer!")
                If Not strEingabe = Nothing Then
                    lMotorNr = Convert.ToInt64(strEingabe)
                    Display_Motornummer(Motor + 1) = lMotorNr
                    strName = Get_Motorname(lMotorNr)
                    ErsatzmotorNames(Motor + 1, 1) = "(" & strName & ")"
                    MotorNames(Motor + 1).mName = strName
                    MotorNames(Motor + 1).mNumber = lMotorNr
                    Display_Motorgruppe(Motor)
                End If
            ElseIf sender.TabIndex = 3 Then

                strEingabe = InputBox("Die Motornummer ist " & Display_Motornummer(Motor + 2) & "! Bitte die neue eingeben:", "Ersetzen der Motornummer!")
                If Not strEingabe = Nothing Then
                    lMotorNr = Convert.ToInt64(strEingabe)
                    Display_Motornummer(Motor + 2) = lMotorNr
                    strName = Get_Motorname(lMotorNr)
                    ErsatzmotorNames(Motor + 2, 1) = "(" & strName & ")"
                    MotorNames(Motor + 2).mName = strName
                    MotorNames(Motor + 2).mNumber = lMotorNr
                    Display_Motorgruppe(Motor)
                End If
            End If

        Catch ex As Exception
            Call Fehler.Meldung(Fehler.Art.WARNUNG, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Writes the first motor's waiting time while the user changes the box; programmatic updates
    ''' of an unfocused box are ignored.
    ''' </summary>
    Private Sub dupMixermotorwartezeit_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dupMixermotorwartezeit.ValueChanged
        Try
            Application.DoEvents()

            If dupMixermotorwartezeit.Focused = False Then
            Else
                ' Stored in tenths, e.g. 2.5 in the box becomes 25.
                Display_Wartezeit(Motor) = dupMixermotorwartezeit.Value * 10
            End If


        Catch ex As Exception
            Call Fehler.Meldung(Fehler.Art.WARNUNG, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' On leaving the box the shown value is written back if it differs, catching changes made
    ''' without focus.
    ''' </summary>
    Private Sub dupMixermotorwartezeit_leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles dupMixermotorwartezeit.Leave
        Dim lTempWZ As Integer

        Try
            Application.DoEvents()

            lTempWZ = dupMixermotorwartezeit.Value * 10
            If Not (Display_Wartezeit(Motor) = lTempWZ) Then
                Display_Wartezeit(Motor) = lTempWZ
                If Not ModusExpert Then

                End If
            End If

        Catch ex As Exception
            Call Fehler.Meldung(Fehler.Art.WARNUNG, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern for the first motor's run time, stored in tenths.
    ''' </summary>
    Private Sub dupMixermotorlaufzeit_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dupMixermotorlaufzeit.ValueChanged

        Try
            Application.DoEvents()
            If dupMixermotorlaufzeit.Focused Then
                Display_Laufzeit(Motor) = dupMixermotorlaufzeit.Value * 10
                ' Outside expert mode each change is checked for plausibility, passing the current
                ' mouse-button flag.
                If Not ModusExpert Then Plausibilitätsprüfung(Gadget_Mousebuttondownflag, Motor)
            End If

        Catch ex As Exception
            Call Fehler.Meldung(Fehler.Art.WARNUNG, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Leave counterpart of the run-time box; it writes back only on a difference and checks
    ''' plausibility with the mouse flag false.
    ''' </summary>
    Private Sub dupMixermotorlaufzeit_leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles dupMixermotorlaufzeit.Leave
        Dim lTempLZ As Integer

        Try
            Application.DoEvents()

            'dieser code wird nur aktiv durch die bedienung UND indirekt bei jedem lost_focus
            lTempLZ = dupMixermotorlaufzeit.Value * 10
            If Not Display_Laufzeit(Motor) = lTempLZ Then
                Display_Laufzeit(Motor) = lTempLZ
                If Not ModusExpert Then Plausibilitätsprüfung(False, Motor)
            End If

        Catch ex As Exception
            Call Fehler.Meldung(Fehler.Art.WARNUNG, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Product motor waiting time, stored in tenths at entry Motor+2.
    ''' </summary>
    Private Sub dupProduktmotorwartezeit_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dupProduktmotorwartezeit.ValueChanged

        Try
            Application.DoEvents()
            If dupProduktmotorwartezeit.Focused Then
                Display_Wartezeit(Motor + 2) = dupProduktmotorwartezeit.Value * 10
                If Not ModusExpert Then
                End If
            End If


        Catch ex As Exception
            Call Fehler.Meldung(Fehler.Art.WARNUNG, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Writes the product motor's waiting time back on leave when it differs from the box.
    ''' </summary>
    Private Sub dupProduktmotorwartezeit_leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles dupProduktmotorwartezeit.Leave
        Dim lTempWZ As Integer

        Try
            Application.DoEvents()

            lTempWZ = dupProduktmotorwartezeit.Value * 10
            If Not (Display_Wartezeit(Motor + 2) = lTempWZ) Then
                Display_Wartezeit(Motor + 2) = lTempWZ

                If Not ModusExpert Then
                End If
            End If

        Catch ex As Exception
            Call Fehler.Meldung(Fehler.Art.WARNUNG, "", ex.Message, ex.StackTrace)
        End Try
    End Sub


    ''' <summary>
    ''' Recalculates the product motor's dose and, when the settings panel is visible, the extra
    ''' quantities of the shown slot.
    ''' </summary>
    Private Sub calc_dupProduktMotorlaufzeit()

        Dim iTemp1, lPosIndex, lMenge, lPosition As Integer

        Try
            ' Get_MotorPosition is 1-based; position p reads KalXMenge_Produkt(p-1), and positions
            ' outside 1 to Length leave lMenge at 0.
            lPosition = Get_MotorPosition(Display_Motornummer(Motor + 2))
            lMenge = 0
            If lPosition > 0 And lPosition <= KalXMenge_Produkt.Length Then
                If Not IsNothing(KalXMenge_Produkt(lPosition - 1)) Then
                    lMenge = Convert.ToInt64(KalXMenge_Produkt(lPosition - 1).m_strValue)
                End If
            End If

            ' Nothing is recalculated unless there is a calibration factor or two-point
            ' calibration is active with a stored quantity.
            If Not (Display_Kalibrierfaktor(Motor + 2) = 0) Or (boolZweipunktKalib And Not lMenge = 0) Then

                'langsamere drehzahl für pumpen
                If (Display_ProduktTyp = 0 Or Display_ProduktTyp = 16 Or Display_ProduktTyp = 32) And Display_Motornummer(Motor + 2) = MTP_KAFFEE1 And Not (MachTyp = MACHTYPE_DEF.MT_CFS) And Not (MachTyp = MACHTYPE_DEF.MT_CFT) Then
                    ' Coffee pumps on non-CFS/CFT machines are calculated at speed 100 instead of
                    ' the motor's own speed.
                    iTemp1 = 100
                Else
                    iTemp1 = Display_Drehzahl(Motor + 2)
                End If
                lPosIndex = CInt(Motor / 3)
                ' Two-point calibration uses the stored curve at the motor's position; otherwise
                ' factor × run time × speed, e.g. 0.0123 × 50 × 80 = 49.2, stored as 49.
                If boolZweipunktKalib And Display_ZweipunktKalib(Motor + 2) Then
                    lPosition = Get_MotorPosition(Display_Motornummer(Motor + 2))
                    Display_Kalibriermenge(Motor + 2) = CInt(Produkt_CalcZweipunktMenge(lPosition - 1, Display_Laufzeit(Motor + 2), iTemp1))
                Else
                    Display_Kalibriermenge(Motor + 2) = CInt(Math.Round(Display_Kalibrierfaktor(Motor + 2), 4) * Display_Laufzeit(Motor + 2) * iTemp1)
                End If

                ' The quantity box shows tenths, so 49 appears as 4.9.
                If Motoreinstellungen.Visible = True Then dupProduktmotormenge.Value = Display_Kalibriermenge(Motor + 2) / 10 'only flexible
                Display_Mengenwert(Motor + 2) = Display_Kalibriermenge(Motor + 2)

                ' Extra quantities are only refreshed while the settings panel is visible; they
                ' are indexed by slot Motor\3.
                If Motoreinstellungen.Visible = True Then
                    ' With boolExtraNeu coffee pumps get no extra quantity; other motors use
                    ' factor (3 decimals) × extra time × run time, e.g. 0.012 × 20 × 50 = 12.
                    If boolExtraNeu Then
                        'langsamere drehzahl für pumpen
                        If (Display_ProduktTyp = 0 Or Display_ProduktTyp = 16 Or Display_ProduktTyp = 32) And Display_Motornummer(Motor + 2) = MTP_KAFFEE1 And Not (MachTyp = MACHTYPE_DEF.MT_CFS) And Not (MachTyp = MACHTYPE_DEF.MT_CFT) Then

                        Else

                            ' In the two-point call the extra time takes the place of the speed
                            ' argument.
                            If boolZweipunktKalib And Display_ZweipunktKalib(Motor + 2) Then
                                lPosition = Get_MotorPosition(Display_Motornummer(Motor + 2))
                                Display_ExtraProduktmenge(Motor \ 3) = CInt(Produkt_CalcZweipunktMenge(lPosition - 1, Display_Laufzeit(Motor + 2), Display_Extrazeit(Motor \ 3)))
                            Else
                                Display_ExtraProduktmenge(Motor \ 3) = CInt(Math.Round(Display_Kalibrierfaktor(Motor + 2), 3) * Display_Extrazeit(Motor \ 3) * Display_Laufzeit(Motor + 2))
                            End If
                            dupExtraProduktMenge.Value = Display_ExtraProduktmenge(Motor \ 3) / 10

                            ' The second extra quantity uses Display_Extra2Zeit the same way.
                            If boolZweipunktKalib And Display_ZweipunktKalib(Motor + 2) Then
                                lPosition = Get_MotorPosition(Display_Motornummer(Motor + 2))
                                Display_ExtraProduktmenge2(Motor \ 3) = CInt(Produkt_CalcZweipunktMenge(lPosition - 1, Display_Laufzeit(Motor + 2), Display_Extra2Zeit(Motor \ 3)))
                            Else
                                Display_ExtraProduktmenge2(Motor \ 3) = CInt(Math.Round(Display_Kalibrierfaktor(Motor + 2), 3) * Display_Extra2Zeit(Motor \ 3) * Display_Laufzeit(Motor + 2))
                            End If
                            dupExtraProduktMenge2.Value = Display_ExtraProduktmenge2(Motor \ 3) / 10
                        End If

                    Else

                        ' Without boolExtraNeu a coffee pump doses for extra time plus run time at
                        ' its speed, e.g. 0.012 × (20 + 50) × 100 = 84.
                        If (Display_ProduktTyp = 0 Or Display_ProduktTyp = 16 Or Display_ProduktTyp = 32) And Display_Motornummer(Motor + 2) = MTP_KAFFEE1 And Not (MachTyp = MACHTYPE_DEF.MT_CFS) And Not (MachTyp = MACHTYPE_DEF.MT_CFT) Then
                            'Zeit, die noch nachläuft (letzte Zeit, die der Brüherdruck offen ist, ist kleiner als Kalibriermenge
                            Display_ExtraProduktmenge(Motor \ 3) = CInt(Math.Round(Display_Kalibrierfaktor(Motor + 2), 3) * (Display_Extrazeit(Motor \ 3) + Display_Laufzeit(Motor + 2)) * iTemp1)
                            dupExtraProduktMenge.Value = Display_ExtraProduktmenge(Motor \ 3) / 10
                        Else
                            If boolZweipunktKalib And Display_ZweipunktKalib(Motor + 2) Then
                                lPosition = Get_MotorPosition(Display_Motornummer(Motor + 2))
                                Display_ExtraProduktmenge(Motor \ 3) = CInt(Produkt_CalcZweipunktMenge(lPosition - 1, Display_Laufzeit(Motor + 2), Display_Extrazeit(Motor \ 3)))
                            Else
                                ' Otherwise speed and extra time are added and multiplied by the
                                ' run time, e.g. 0.012 × (80 + 20) × 50 = 60, shown as 6.0.
                                Display_ExtraProduktmenge(Motor \ 3) = CInt(Math.Round(Display_Kalibrierfaktor(Motor + 2), 3) * (iTemp1 + Display_Extrazeit(Motor \ 3)) * Display_Laufzeit(Motor + 2))
                            End If
                            dupExtraProduktMenge.Value = Display_ExtraProduktmenge(Motor \ 3) / 10
                        End If
                    End If
                End If
            End If

        Catch ex As Exception
            ' Errors such as a non-numeric stored quantity only raise a warning; values written
            ' before the failure remain.
            Call Fehler.Meldung(Fehler.Art.WARNUNG, "", ex.Message, ex.StackTrace)
        End Try

    End Sub


End Class
