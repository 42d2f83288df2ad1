' Checks the dosing settings of one motor group on this control and reacts to implausible values.
' Plausibilitätsprüfung runs a small state machine held in the shared field TestStatus. In the OK
' state it runs the Test_* functions in a fixed priority and switches to the first check that
' fails. That check's state marks the affected inputs red, warns once and returns, and it goes
' back to OK once the value is valid again. Speed violations go to DZWarnings, which clamps the
' speed in both the control and Display_Drehzahl. The checks read per-slot arrays in groups of
' three (mixer, valve, product slots, matching the DrehzahlMixer, DrehzahlVentil and
' DrehzahlProdukt controls); Test_LZ, Test_WZ and Test_WZLZ return -1 when the setting is
' plausible and 0 when it is not.
Option Strict Off
Option Explicit On
Partial Public Class DosierungHeiss
	Inherits System.Windows.Forms.UserControl
	
    ''' <summary>
    ''' GMBDflg = True suppresses the message boxes and leaves the TSFlag_* guards unset, so a later
    ''' call with False still warns. Motor -1 skips all checks. TestStatus keeps its value between
    ''' calls, so each call begins with whichever check failed last time.
    ''' </summary>
    Public Sub Plausibilitätsprüfung(ByVal GMBDflg As Boolean, ByVal Motor As Integer)
        Try
            ' The switch only disables the checks; colors, flags and TestStatus are left as they
            ' are.
            If boolPlausibilitätsprüfung = False Then
                Exit Sub
            End If

            ' Processes pending UI messages before the values are read, so handlers that run now
            ' can still change the Display_* arrays.
            Application.DoEvents()

            If Motor <> -1 Then
                ' The loop ends only through Exit Do. A failing state exits after warning. A
                ' passing state resets to OK and loops, which reruns the whole chain, so the next
                ' problem in the same group is found in the same call.
                Do
                    ' Product types 0, 16 and 32 follow the Sielector rules in the tests, and for
                    ' them motors below 5 are not checked at all. For example, Motor 4 leaves at
                    ' once, while Motor 5 (the group starting at slot 3) is checked.
                    If (Display_ProduktTyp = 0 Or Display_ProduktTyp = 16 Or Display_ProduktTyp = 32) And Motor < 5 Then
                        Exit Do
                    End If
                    Select Case TestStatus
                        Case TS_Def.OK
                            ' The order of this ElseIf chain sets the priority: only the first
                            ' failing check is recorded, and speed problems always come before
                            ' timing problems.
                            If (Test_DZ(Motor) <> DZ_Def.OK) Then
                                TestStatus = TS_Def.DZ
                            ElseIf Test_WZLZ(Motor) <> -1 Then
                                TestStatus = TS_Def.WZLZ
                            ElseIf Test_WZ(Motor) <> -1 Then
                                TestStatus = TS_Def.WZ
                            ElseIf Test_LZ(Motor) <> -1 Then
                                TestStatus = TS_Def.LZ
                            ElseIf Test_ZuwahlWZLZ(Motor) <> -1 Then
                                TestStatus = TS_Def.Zuwahl_WZLZ
                            ElseIf Test_BrewZuwahlMax(Motor) <> -1 Then
                                TestStatus = TS_Def.ZuwahlBrew_Max
                            ElseIf Test_Preinfusion(Motor) <> -1 Then
                                TestStatus = TS_Def.Preinfusion
                            Else
                                ' TSFlag_Warning is cleared only when every check passes and the
                                ' call is not silent.
                                If GMBDflg = False Then TSFlag_Warning = False
                                Exit Do
                            End If

                        Case TS_Def.DZ
                            ' DZ does not exit the loop. After DZWarnings clamps the value,
                            ' TestStatus returns to OK and the loop runs Test_DZ again, so a
                            ' second speed violation in the group is also corrected. DZWarnings
                            ' shows its message even when GMBDflg is True.
                            Dim rtc As DZ_Def = Test_DZ(Motor)
                            If rtc <> DZ_Def.OK Then
                                DZWarnings(rtc, Motor)
                            End If
                            TestStatus = TS_Def.OK

                        Case TS_Def.WZLZ
                            If Test_WZLZ(Motor) <> -1 Then
                                ' All four timing inputs are marked because this rule compares the
                                ' sum of product wait and run time with the sum of valve wait and
                                ' run time.
                                dupProduktmotorwartezeit.BackColor = Color.Red
                                dupProduktmotorlaufzeit.BackColor = Color.Red
                                dupVentilwartezeit.BackColor = Color.Red
                                dupVentillaufzeit.BackColor = Color.Red
                                ' The guard makes the message appear only once while the condition
                                ' persists. It is cleared in the Else branch when the rule holds
                                ' again.
                                If TSFlag_WZLZ = False Then
                                    If GMBDflg = False Then
                                        ' Only "Deutsch" and "Englisch" produce a message. For any
                                        ' other CountryCode the flags are still set, so the
                                        ' warning counts as given.
                                        If CountryCode = "Deutsch" Then
                                            MyMsg("Die Summe von Produktwartezeit und Produktlaufzeit darf nicht grösser als die Summe von Ventilwartzeit und Ventillaufzeit sein!", MsgBoxStyle.Critical, "Vorsicht: Unmögliche Einstellung")
                                        ElseIf CountryCode = "Englisch" Then
                                            MyMsg("The sum of product waiting time and product running time may not be larger than the sum of valve waiting time and valve running time!", MsgBoxStyle.Critical)
                                        End If
                                        TSFlag_WZLZ = True
                                        TSFlag_Warning = True
                                    End If
                                End If
                                ' TestStatus stays at WZLZ, so the next call re-tests this rule
                                ' first instead of the full chain.
                                Exit Do
                            Else
                                dupProduktmotorwartezeit.BackColor = Color.White
                                dupProduktmotorlaufzeit.BackColor = Color.White
                                dupVentilwartezeit.BackColor = Color.White
                                dupVentillaufzeit.BackColor = Color.White
                                ' Clearing the guard lets the message appear again if the rule is
                                ' broken later.
                                TSFlag_WZLZ = False
                                TestStatus = TS_Def.OK
                            End If

                        Case TS_Def.LZ
                            ' Test_LZ looks at slot Motor + 2 directly, not at the group computed
                            ' from Motor.
                            If Test_LZ(Motor) <> -1 Then
                                dupProduktmotorlaufzeit.BackColor = Color.Red
                                If TSFlag_LZ = False Then
                                    If GMBDflg = False Then
                                        If CountryCode = "Deutsch" Then
                                            MyMsg("Die Produktlaufzeit darf nicht kleiner als 1,5 Sekunden sein!", MsgBoxStyle.Critical, "Vorsicht: Unmögliche Einstellung")
                                        ElseIf CountryCode = "Englisch" Then
                                            MyMsg("The product running time can not be smaller than 1,5 seconds!", MsgBoxStyle.Critical)
                                        End If
                                        TSFlag_LZ = True
                                        TSFlag_Warning = True
                                    End If
                                End If
                                Exit Do
                            Else
                                dupProduktmotorlaufzeit.BackColor = Color.White
                                TSFlag_LZ = False
                                TestStatus = TS_Def.OK
                            End If

                        Case TS_Def.WZ
                            If Test_WZ(Motor) <> -1 Then
                                dupProduktmotorwartezeit.BackColor = Color.Red
                                dupVentilwartezeit.BackColor = Color.Red
                                If TSFlag_WZ = False Then
                                    If GMBDflg = False Then
                                        If CountryCode = "Deutsch" Then
                                            MyMsg("Die Produktwartezeit darf nicht kleiner als die Ventilwartezeit sein!", MsgBoxStyle.Critical, "Vorsicht: Unmögliche Einstellung")
                                        ElseIf CountryCode = "Englisch" Then
                                            MyMsg("The product waiting time may not be smaller than the valve waiting time!", MsgBoxStyle.Critical)
                                        End If
                                        TSFlag_WZ = True
                                        TSFlag_Warning = True
                                    End If
                                End If
                                Exit Do
                            Else
                                dupProduktmotorwartezeit.BackColor = Color.White
                                dupVentilwartezeit.BackColor = Color.White
                                TSFlag_WZ = False
                                TestStatus = TS_Def.OK
                            End If

                        Case TS_Def.Zuwahl_WZLZ
                            ' Only the valve run-time input is marked here. The rule is otherwise
                            ' handled the same way as the timing checks above.
                            If Test_ZuwahlWZLZ(Motor) <> -1 Then
                                dupVentillaufzeit.BackColor = Color.Red
                                If TSFlag_ZuwahlWZLZ = False Then
                                    If GMBDflg = False Then
                                        If CountryCode = "Deutsch" Then
                                            ' The name in the message is taken from slot Motor +
                                            ' 2; for example, Motor 3 uses MotorNames(5).
                                            MyMsg("Zu der Laufzeit des Wassers von " & MotorNames(Motor + 2).mName & strZuwahl & " sollte stets das Wasser einer Nicht-Zuwahl laufen.", MsgBoxStyle.Critical)
                                        ElseIf CountryCode = "Englisch" Then
                                            MyMsg("At run-time water of the by-election " & MotorNames(Motor + 2).mName & strZuwahl & " should always run the water of a non--by-election.", MsgBoxStyle.Critical)
                                        End If
                                        TSFlag_ZuwahlWZLZ = True
                                        TSFlag_Warning = True
                                    End If
                                End If
                                Exit Do
                            Else
                                dupVentillaufzeit.BackColor = Color.White
                                TSFlag_ZuwahlWZLZ = False
                                TestStatus = TS_Def.OK
                            End If
                        Case TS_Def.ZuwahlBrew_Max
                            ' This case and the Preinfusion case below follow the same pattern:
                            ' mark the valve run time, warn once per guard flag, and stay in this
                            ' state until the check passes.
                            If Test_BrewZuwahlMax(Motor) <> -1 Then
                                dupVentillaufzeit.BackColor = Color.Red
                                If TSFlag_BrewZuwahlMax = False Then
                                    If GMBDflg = False Then
                                        If CountryCode = "Deutsch" Then
                                            MyMsg("Bei Brühprodukten sollte die Laufzeit des Wassers der Zuwahlen nicht größer als 4 Sekunden sein.", MsgBoxStyle.Critical)
                                        ElseIf CountryCode = "Englisch" Then
                                            MyMsg("For brewed products the running time of the water of the by-elections should not be longer than 4 seconds.", MsgBoxStyle.Critical)
                                        End If
                                        TSFlag_BrewZuwahlMax = True
                                        TSFlag_Warning = True
                                    End If
                                End If
                                Exit Do
                            Else
                                dupVentillaufzeit.BackColor = Color.White
                                TSFlag_BrewZuwahlMax = False
                                TestStatus = TS_Def.OK
                            End If
                        Case TS_Def.Preinfusion
                            If Test_Preinfusion(Motor) <> -1 Then
                                dupVentillaufzeit.BackColor = Color.Red
                                If TSFlag_Preinfusion = False Then
                                    If GMBDflg = False Then
                                        If CountryCode = "Deutsch" Then
                                            MyMsg("Bei Brühprodukten sollte die Laufzeit der Preinfusion nicht größer als 5 Sekunden sein.", MsgBoxStyle.Critical)
                                        ElseIf CountryCode = "Englisch" Then
                                            MyMsg("For brewed products the running time from Preinfusion should not be longer than 5 seconds.", MsgBoxStyle.Critical)
                                        End If
                                        TSFlag_Preinfusion = True
                                        TSFlag_Warning = True
                                    End If
                                End If
                                Exit Do
                            Else
                                dupVentillaufzeit.BackColor = Color.White
                                TSFlag_Preinfusion = False
                                TestStatus = TS_Def.OK
                            End If
                        ' An unknown TestStatus leaves the loop without changing the status or any
                        ' colors.
                        Case Else
                            Exit Do
                    End Select
                Loop While True
            End If


        Catch ex As Exception
            ' Errors are reported and the method returns. TestStatus and the flags keep whatever
            ' values were reached before the error.
            FehlerMeldung.Fehler.Meldung(FehlerMeldung.Fehler.Art.Programm_Fehler, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Corrects the speed violation reported by Test_DZ. It warns, writes the limit into the
    ''' control's Value and into Display_Drehzahl at the offending slot (di mixer, di + 1 valve, di
    ''' + 2 product), and replaces the red set by Test_DZ with a grey background. It then focuses
    ''' the control. Motor -1 does nothing.
    ''' </summary>
    Private Sub DZWarnings(ByVal state As DZ_Def, ByVal Motor As Integer)
        Dim di, mLimit As Integer

        Try
            Application.DoEvents()
            If Motor <> -1 Then
                ' This rounds Motor down to the first slot of its group of three; for example,
                ' Motor 7 gives di 6 and slots 6, 7, 8.
                di = (Motor \ 3) * 3
                Select Case state
                    Case DZ_Def.MixerLT
                        If CountryCode = "Deutsch" Then
                            MyMsg("Die Drehzahl darf nicht kleiner als 50% sein, diese wird jetzt automatisch angepasst!", MsgBoxStyle.Critical)
                        ElseIf CountryCode = "Englisch" Then
                            MyMsg("The rotating speed should not be lower than 50% it will be accommodated automatically!", MsgBoxStyle.Critical)
                        End If
                        ' The mixer's lower limit of 50 is the same fixed bound that Test_DZ
                        ' checks for the groups at slots 0 and 3.
                        mLimit = 50
                        DrehzahlMixer.AnzeigeBackColor = Color.FromArgb(BZ_VORBRUEH, BZ_VORBRUEH, BZ_VORBRUEH)
                        DrehzahlMixer.Value = mLimit
                        Me.Display_Drehzahl(di) = mLimit
                        DrehzahlMixer.Focus()

                    Case DZ_Def.MixerGT
                        If CountryCode = "Deutsch" Then
                            MyMsg("Die Drehzahl des Mixermotors darf nicht größer als " & CStr(MixerdrehzahlEnde) & "% sein, diese wird jetzt automatisch angepasst!", MsgBoxStyle.Critical)
                        ElseIf CountryCode = "Englisch" Then
                            MyMsg("The rotating speed of the mixer motor should not be higher than " & CStr(MixerdrehzahlEnde) & "% it will be accommodated automatically!", MsgBoxStyle.Critical)
                        End If
                        mLimit = MixerdrehzahlEnde
                        DrehzahlMixer.AnzeigeBackColor = Color.FromArgb(BZ_VORBRUEH, BZ_VORBRUEH, BZ_VORBRUEH)
                        DrehzahlMixer.Value = mLimit
                        ' The upper-limit cases also lower the control's Maximum, so the value
                        ' cannot be raised past the limit again through the control.
                        DrehzahlMixer.Maximum = mLimit
                        Me.Display_Drehzahl(di) = mLimit
                        DrehzahlMixer.Focus()

                    Case DZ_Def.VentilLT
                        If CountryCode = "Deutsch" Then
                            MyMsg("Die Drehzahl des Ventils darf nicht kleiner als 60% sein, diese wird jetzt automatisch angepasst!", MsgBoxStyle.Critical)
                        ElseIf CountryCode = "Englisch" Then
                            MyMsg("The rotating speed of the valve should not be lower than 60%, it will be accommodated automatically!", MsgBoxStyle.Critical)
                        End If
                        ' The valve and product lower limits use the same constants as Test_DZ, so
                        ' the clamped value passes the re-check that Plausibilitätsprüfung runs
                        ' next.
                        mLimit = BZ_VORBRUEH
                        DrehzahlVentil.AnzeigeBackColor = Color.FromArgb(BZ_VORBRUEH, BZ_VORBRUEH, BZ_VORBRUEH)
                        DrehzahlVentil.Value = mLimit
                        Me.Display_Drehzahl(di + 1) = mLimit
                        DrehzahlVentil.Focus()

                    Case DZ_Def.VentilGT
                        If CountryCode = "Deutsch" Then
                            MyMsg("Die Drehzahl des Ventils darf nicht größer als 100% sein, diese wird jetzt automatisch angepasst!", MsgBoxStyle.Critical)
                        ElseIf CountryCode = "Englisch" Then
                            MyMsg("The rotating speed of the valve should not be higher than 100%, it will be accommodated automatically!", MsgBoxStyle.Critical)
                        End If
                        mLimit = 100
                        DrehzahlVentil.AnzeigeBackColor = Color.FromArgb(BZ_VORBRUEH, BZ_VORBRUEH, BZ_VORBRUEH)
                        DrehzahlVentil.Value = mLimit
                        Me.Display_Drehzahl(di + 1) = mLimit
                        DrehzahlVentil.Maximum = mLimit
                        DrehzahlVentil.Focus()

                    Case DZ_Def.ProductLT
                        If CountryCode = "Deutsch" Then
                            MyMsg("Die Drehzahl des Produktmotors darf nicht kleiner als 29% sein, diese wird jetzt automatisch angepasst!", MsgBoxStyle.Critical)
                        ElseIf CountryCode = "Englisch" Then
                            MyMsg("The rotating speed of the product motor should not be lower than 29%, it will be accommodated automatically!", MsgBoxStyle.Critical)
                        End If
                        mLimit = WV_MILCH
                        DrehzahlProdukt.AnzeigeBackColor = Color.FromArgb(BZ_VORBRUEH, BZ_VORBRUEH, BZ_VORBRUEH)
                        DrehzahlProdukt.Value = mLimit
                        Me.Display_Drehzahl(di + 2) = mLimit
                        DrehzahlProdukt.Focus()

                    Case DZ_Def.ProductGT
                        If CountryCode = "Deutsch" Then
                            MyMsg("Die Drehzahl des Produktmotors darf nicht größer als 100% sein, diese wird jetzt automatisch angepasst!", MsgBoxStyle.Critical)
                        ElseIf CountryCode = "Englisch" Then
                            MyMsg("The rotating speed of the product motor should not be higher than 100%, it will be accommodated automatically!", MsgBoxStyle.Critical)
                        End If
                        mLimit = 100
                        DrehzahlProdukt.AnzeigeBackColor = Color.FromArgb(BZ_VORBRUEH, BZ_VORBRUEH, BZ_VORBRUEH)
                        DrehzahlProdukt.Value = mLimit
                        Me.Display_Drehzahl(di + 2) = mLimit
                        DrehzahlProdukt.Maximum = mLimit
                        ' Both extra speed controls take the product control's new maximum.
                        DrehzahlExtra1.Maximum = DrehzahlProdukt.Maximum
                        DrehzahlExtra2.Maximum = DrehzahlProdukt.Maximum
                        DrehzahlProdukt.Focus()

                End Select
            End If
        Catch ex As Exception
            FehlerMeldung.Fehler.Meldung(FehlerMeldung.Fehler.Art.Programm_Fehler, "", ex.Message, ex.StackTrace)
        End Try

    End Sub

    ''' <summary>
    ''' Returns the DZ_Def (as Integer) of the first speed limit violated in Motor's group, or OK if
    ''' there is none, and colors that control red. If an exception is caught, the function ends
    ''' without Return and yields 0.
    ''' </summary>
    Public Function Test_DZ(ByVal Motor As Integer) As Integer

        Dim DZTest As DZ_Def
        Dim di As Integer

        Try
            DZTest = DZ_Def.OK
            Application.DoEvents()
            If Motor <> -1 Then
                di = (Motor \ 3) * 3
                ' Any product type other than 0, 16 and 32 takes this branch, marked
                ' 'Brühmaschine.
                If Display_ProduktTyp <> 0 And Display_ProduktTyp <> 16 And Display_ProduktTyp <> 32 Then
                    'Brühmaschine
                    If Display_Motornummer(di + 2) <> WV_DUMMY Then
                        ' The brew checks run only when the group's product slot is not WV_DUMMY.
                        ' Each bound is applied only to a non-dummy slot. Because the checks are
                        ' an ElseIf chain, at most one violation is reported per call, in the
                        ' order mixer, valve low, valve high, product low, product high.
                        If Display_Motornummer(di) <> WV_DUMMY And Display_Drehzahl(di) > MixerdrehzahlEnde Then
                            DZTest = DZ_Def.MixerGT
                            DrehzahlMixer.AnzeigeBackColor = Color.Red
                        ElseIf Display_Motornummer(di + 1) <> WV_DUMMY And Display_Drehzahl(di + 1) < BZ_VORBRUEH Then
                            DZTest = DZ_Def.VentilLT
                            DrehzahlVentil.AnzeigeBackColor = Color.Red
                        ElseIf Display_Motornummer(di + 1) <> WV_DUMMY And Display_Drehzahl(di + 1) > 100 Then
                            DZTest = DZ_Def.VentilGT
                            DrehzahlVentil.AnzeigeBackColor = Color.Red
                        ElseIf Display_Motornummer(di + 2) <> WV_DUMMY And Display_Drehzahl(di + 2) < WV_MILCH Then
                            DZTest = DZ_Def.ProductLT
                            DrehzahlProdukt.AnzeigeBackColor = Color.Red
                        ElseIf Display_Motornummer(di + 2) <> WV_DUMMY And Display_Drehzahl(di + 2) > 100 Then
                            DZTest = DZ_Def.ProductGT
                            DrehzahlProdukt.AnzeigeBackColor = Color.Red
                        End If
                    End If
                Else
                    'Sielector
                    If MixerdrehzahlEnde = 0 Then
                        ' MixerdrehzahlEnde is read from the ini file only while it is 0 and then
                        ' kept for later calls. The brew branch uses the field as it stands.
                        MixerdrehzahlEnde = CInt(Convert.ToInt64(ReadIniFile("Sielector", "MaxMixerDrehzahl")))
                    End If

                    ' Groups at slots 0 and 3 get only the fixed lower mixer bound of 50, and no
                    ' WV_DUMMY test is made for it.
                    If di = 0 Or di = 3 Then
                        If Display_Drehzahl(di) < 50 Then
                            DZTest = DZ_Def.MixerLT
                            DrehzahlMixer.AnzeigeBackColor = Color.Red
                        End If
                    End If
                    ' This chain runs after the MixerLT test and can overwrite its result. For
                    ' example, di 3 with mixer 40 and product speed above 100 returns ProductGT.
                    ' Mixer and valve bounds apply only from di 6 upward; product bounds apply
                    ' from di 3 upward.
                    If di >= 6 And Display_Motornummer(di) <> WV_DUMMY And Display_Drehzahl(di) > MixerdrehzahlEnde Then
                        DZTest = DZ_Def.MixerGT
                        DrehzahlMixer.AnzeigeBackColor = Color.Red
                    ElseIf di >= 6 And Display_Motornummer(di + 1) <> WV_DUMMY And Display_Drehzahl(di + 1) < BZ_VORBRUEH Then
                        DZTest = DZ_Def.VentilLT
                        DrehzahlVentil.AnzeigeBackColor = Color.Red
                    ElseIf di >= 6 And Display_Motornummer(di + 1) <> WV_DUMMY And Display_Drehzahl(di + 1) > 100 Then
                        DZTest = DZ_Def.VentilGT
                        DrehzahlVentil.AnzeigeBackColor = Color.Red
                    ElseIf di >= 3 And Display_Motornummer(di + 2) <> WV_DUMMY And Display_Drehzahl(di + 2) < WV_MILCH Then
                        DZTest = DZ_Def.ProductLT
                        DrehzahlProdukt.AnzeigeBackColor = Color.Red
                    ElseIf di >= 3 And Display_Motornummer(di + 2) <> WV_DUMMY And Display_Drehzahl(di + 2) > 100 Then
                        DZTest = DZ_Def.ProductGT
                        DrehzahlProdukt.AnzeigeBackColor = Color.Red
                    End If
                End If
            End If
            Return DZTest
        Catch ex As Exception
            FehlerMeldung.Fehler.Meldung(FehlerMeldung.Fehler.Art.Programm_Fehler, "", ex.Message, ex.StackTrace)
        End Try
    End Function

    ''' <summary>
    ''' Reports 0 when the product slot Motor + 2 is in use and its run time is below 15, and -1
    ''' otherwise; the message in Plausibilitätsprüfung speaks of 1,5 seconds. For example, Motor 3
    ''' checks slot 5, and Motor -1 gives slot 1, which the di &gt;= 2 test skips. If an exception
    ''' is caught, the function yields 0, which callers comparing with -1 read as a failed check.
    ''' </summary>
    Public Function Test_LZ(ByVal Motor As Integer) As Integer
        Try
            Dim Test As Integer = -1
            Application.DoEvents()
            Dim di As Integer = Motor + 2
            If di >= 2 Then
                If Display_Motornummer(di) <> WV_DUMMY Then
                    If Display_Laufzeit(di) < 15 Then Return 0
                End If
            End If
            Return Test
        Catch ex As Exception
            FehlerMeldung.Fehler.Meldung(FehlerMeldung.Fehler.Art.Programm_Fehler, "", ex.Message, ex.StackTrace)
        End Try
    End Function

    ''' <summary>
    ''' Reports 0 when a valve wait time is greater than the product wait time it is compared with,
    ''' and -1 otherwise. The group is derived from Motor as in Test_DZ.
    ''' </summary>
    Public Function Test_WZ(ByVal Motor As Integer) As Integer
        Dim Test, di, outMotor As Integer
        Try
            Test = -1
            Application.DoEvents()
            di = (Motor \ 3) * 3
            ' For brew types, the valve and product of the same group are compared, but only when
            ' both slots are in use.
            If Display_ProduktTyp <> 0 And Display_ProduktTyp <> 16 And Display_ProduktTyp <> 32 Then
                'Brühmaschine
                'ProduktMotorWZ muß größer als VentilMotorWZ sein
                If Display_Motornummer(di + 1) <> WV_DUMMY And Display_Motornummer(di + 2) <> WV_DUMMY Then
                    If Display_Wartezeit(di + 1) > Display_Wartezeit(di + 2) Then Return 0
                End If
            Else
                ' For Sielector types, the product wait at slot 5 (group 3) is compared with the
                ' valve wait of a group chosen by CalcBrewer_PositionZuwahl1. A result of -1 or 6
                ' skips the check, and no WV_DUMMY test is made on this path.
                If di = 3 Then
                    outMotor = CalcBrewer_PositionZuwahl1()
                    If outMotor <> -1 And outMotor <> 6 Then
                        'ProduktMotorWZ muß größer als VentilMotorWZ sein
                        If outMotor = 8 Then
                            outMotor = 6
                            If Display_Wartezeit(outMotor + 1) > Display_Wartezeit(di + 2) Then
                                Return 0
                            End If
                        Else
                            outMotor = outMotor * 3
                            If Display_Motornummer(outMotor + 2) <> MTP_WEISSER And Display_Motornummer(outMotor + 2) <> MTP_TOPPING Then outMotor = 6
                            If Display_Wartezeit(outMotor + 1) > Display_Wartezeit(di + 2) Then
                                Return 0
                            End If
                        End If
                    End If
                Else
                    'ProduktMotorWZ muß größer als VentilMotorWZ sein
                    If di >= 6 Then
                        If Display_Motornummer(di + 1) <> WV_DUMMY And Display_Motornummer(di + 2) <> WV_DUMMY Then
                            If Display_Wartezeit(di + 1) > Display_Wartezeit(di + 2) Then
                                Return 0
                            End If
                        End If
                    End If
                End If
            End If

            Return Test
        Catch ex As Exception
            FehlerMeldung.Fehler.Meldung(FehlerMeldung.Fehler.Art.Programm_Fehler, "", ex.Message, ex.StackTrace)
        End Try
    End Function

    ''' <summary>
    ''' Reports 0 when the valve finishes before the product does, that is, when valve wait + valve
    ''' run × Faktor &lt; product wait + product run, and -1 otherwise. With a flowmeter, only the
    ''' valve run time is scaled by 1.787. For example, valve 10 + 20 and product 10 + 25: without a
    ''' flowmeter 30 &lt; 35 fails; with one, 10 + 35.74 = 45.74 passes.
    ''' </summary>
    Public Function Test_WZLZ(ByVal Motor As Integer) As Integer
        Dim Test, di, outMotor As Integer
        Dim Faktor As Double

        Try
            Test = -1
            Application.DoEvents()
            di = (Motor \ 3) * 3
            Faktor = 1
            If MitFlowmeter Then Faktor = 1.787
            If Display_ProduktTyp <> 0 And Display_ProduktTyp <> 16 And Display_ProduktTyp <> 32 Then
                'Brühmaschine
                'ProduktMotorWZ muß größer als VentilMotorWZ sein
                If Display_Motornummer(di + 1) <> WV_DUMMY And Display_Motornummer(di + 2) <> WV_DUMMY Then
                    If Display_Wartezeit(di + 1) + Display_Laufzeit(di + 1) * Faktor < Display_Wartezeit(di + 2) + Display_Laufzeit(di + 2) Then Return 0
                End If
            ElseIf di = 3 Then
                outMotor = CalcBrewer_PositionZuwahl1()
                If outMotor <> -1 And outMotor <> 6 Then
                    If outMotor = 8 Then
                        outMotor = 6
                        ' In this case the flowmeter factor is applied to the valve run time as well.
                        If Display_Wartezeit(outMotor + 1) + Display_Laufzeit(outMotor + 1) * Faktor < Display_Wartezeit(di + 2) + Display_Laufzeit(di + 2) Then
                            Return 0
                        End If
                    Else
                        outMotor = outMotor * 3
                        If Display_Motornummer(outMotor + 2) <> MTP_WEISSER And Display_Motornummer(outMotor + 2) <> MTP_TOPPING Then outMotor = 6
                        If Display_Wartezeit(outMotor + 1) + Display_Laufzeit(outMotor + 1) * Faktor < Display_Wartezeit(di + 2) + Display_Laufzeit(di + 2) Then
                            Return 0
                        End If
                    End If
                End If
            Else
                'ProduktMotorWZ muß größer als VentilMotorWZ sein
                If di >= 6 Then
                    If Display_Motornummer(di + 1) <> WV_DUMMY And Display_Motornummer(di + 2) <> WV_DUMMY Then
                        If Display_Wartezeit(di + 1) + Display_Laufzeit(di + 1) * Faktor < Display_Wartezeit(di + 2) + Display_Laufzeit(di + 2) Then Return 0
                    End If
                End If
            End If

            Return Test
        Catch ex As Exception
            FehlerMeldung.Fehler.Meldung(FehlerMeldung.Fehler.Art.Programm_Fehler, "", ex.Message, ex.StackTrace)
        End Try
    End Function

End Class
