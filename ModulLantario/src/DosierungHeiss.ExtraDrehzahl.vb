' Keeps a product motor's extra dosing settings in step with each other. An entered extra time
' becomes an extra amount, and an entered amount becomes a time or a speed again. The conversion
' uses the motor's calibration factor, rounded to three places, or a two-point calibration through
' Produkt_CalcZweipunktMenge and Produkt_CalcZweipunktDZ. The sliders write Motor, Motor + 1 and
' Motor + 2 into the per-motor arrays, while Motor \ 3 indexes the per-group extra arrays. Numeric
' boxes show units but their values are stored as integers times ten. The boxes recalculate on
' Leave, or on ValueChanged while focused, and the sliders store a speed and then refresh the
' amounts that depend on it.
Imports System.Math
Imports FehlerMeldung.Fehler

Partial Public Class DosierungHeiss
    Inherits System.Windows.Forms.UserControl


#Region "Extras"

    ''' <summary>
    ''' Turns the first extra time box into an extra amount. boolExtraNeu picks the model. When it
    ''' is set, the extra time replaces the speed in the formula. When it is clear, the extra time
    ''' is added to the run time (coffee path) or to the speed (other paths). Example with the flag
    ''' clear on a non-coffee motor: factor 0.5, speed 60, extra 2.0 (stored 20) and run time 40
    ''' give 0.5 × (60 + 20) × 40 = 1600, shown as 160.0.
    ''' </summary>
    Private Sub calc_dupExtraProduktZeit()
        Dim motordrehzahl As Integer
        Dim iMotorPos As Integer
        Dim iMotorPos2 As Integer

        Try
            ' Stored before the calibration test, so the time is kept even for an uncalibrated
            ' motor; 2.5 in the box becomes 25.
            Display_Extrazeit(Motor \ 3) = CInt(dupExtraProduktZeit.Value * 10)
            ' A motor counts as calibrated when its factor is non-zero or it is flagged for
            ' two-point calibration; otherwise the extra amount is forced to zero below.
            If Display_Kalibrierfaktor(Motor + 2) <> 0 Or Display_ZweipunktKalib(Motor + 2) = True Then

                ' The coffee case uses a fixed speed of 100 instead of the slider speed. Only
                ' MTP_KAFFEE1 qualifies here, so on the new-model path below, MTP_KAFFEE2 uses the
                ' configured product speed.
                If (Display_ProduktTyp = 0 Or Display_ProduktTyp = 16 Or Display_ProduktTyp = 32) And Display_Motornummer(Motor + 2) = MTP_KAFFEE1 And MachTyp <> MACHTYPE_DEF.MT_CFS And MachTyp <> MACHTYPE_DEF.MT_CFT Then
                    motordrehzahl = 100
                Else
                    motordrehzahl = Display_Drehzahl(Motor + 2)
                End If

                If boolExtraNeu = True Then
                    ' New-model coffee path: amount = factor × speed × extra time. Example: factor
                    ' 0.5, speed 100 and extra 3.0 (30) give 1500, shown as 150.0.
                    If (Display_ProduktTyp = 0 Or Display_ProduktTyp = 16 Or Display_ProduktTyp = 32) And (Display_Motornummer(Motor + 2) = MTP_KAFFEE1 Or Display_Motornummer(Motor + 2) = MTP_KAFFEE2) And MachTyp <> MACHTYPE_DEF.MT_CFS And MachTyp <> MACHTYPE_DEF.MT_CFT Then
                        'pumpe geht an, bevor das ventil aufgeht
                        Display_ExtraProduktmenge(Motor \ 3) = Round(Round(Display_Kalibrierfaktor(Motor + 2), 3) * motordrehzahl * Display_Extrazeit(Motor \ 3))
                    Else
                        ' Two-point calibration needs both the global switch and the per-motor
                        ' flag. Get_MotorPosition is one-based, hence the minus one. In this model
                        ' the extra time is passed where the speed normally goes.
                        If boolZweipunktKalib = True And Display_ZweipunktKalib(Motor + 2) = True Then
                            'mehrpunktkalib
                            iMotorPos = Get_MotorPosition(Display_Motornummer(Motor + 2))
                            Display_ExtraProduktmenge(Motor \ 3) = Produkt_CalcZweipunktMenge(iMotorPos - 1, Display_Laufzeit(Motor + 2), Display_Extrazeit(Motor \ 3))

                        Else
                            Display_ExtraProduktmenge(Motor \ 3) = Round(Round(Display_Kalibrierfaktor(Motor + 2), 3) * Display_Extrazeit(Motor \ 3) * Display_Laufzeit(Motor + 2))
                        End If
                    End If

                Else

                    ' Old-model coffee path: the pump runs at the chosen speed for run time plus
                    ' extra time, so the extra lengthens the run.
                    If (Display_ProduktTyp = 0 Or Display_ProduktTyp = 16 Or Display_ProduktTyp = 32) And Display_Motornummer(Motor + 2) = MTP_KAFFEE1 And MachTyp <> MACHTYPE_DEF.MT_CFS And MachTyp <> MACHTYPE_DEF.MT_CFT Then
                        'pumpe geht an, bevor das ventil aufgeht
                        Display_ExtraProduktmenge(Motor \ 3) = Round(Round(Display_Kalibrierfaktor(Motor + 2), 3) * motordrehzahl * (Display_Laufzeit(Motor + 2) + Display_Extrazeit(Motor \ 3)))
                    Else
                        If boolZweipunktKalib = True And Display_ZweipunktKalib(Motor + 2) = True Then
                            'mehrpunktkalib
                            iMotorPos2 = Get_MotorPosition(Display_Motornummer(Motor + 2))
                            ' This branch is reached only when the coffee test above failed, and
                            ' that is the same test that set motordrehzahl. So motordrehzahl here
                            ' is Display_Drehzahl, and the extra value raises the speed.
                            Display_ExtraProduktmenge(Motor \ 3) = Produkt_CalcZweipunktMenge(iMotorPos2 - 1, Display_Laufzeit(Motor + 2), motordrehzahl + Display_Extrazeit(Motor \ 3))
                        Else
                            Display_ExtraProduktmenge(Motor \ 3) = Round(Round(Display_Kalibrierfaktor(Motor + 2), 3) * (motordrehzahl + Display_Extrazeit(Motor \ 3)) * Display_Laufzeit(Motor + 2))
                        End If
                    End If

                End If
                ' The stored tenths are written back to the amount box in display units, so 1500
                ' becomes 150.0.
                dupExtraProduktMenge.Value = CDec(Display_ExtraProduktmenge(Motor \ 3) / 10)
            Else
                ' With no calibration no amount can be derived, so both the stored value and the
                ' box are cleared.
                Display_ExtraProduktmenge(Motor \ 3) = 0
                dupExtraProduktMenge.Value = 0
            End If


        Catch ex As Exception
            Meldung(Art.Fehler, , ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Runs pending window messages, then recalculates only while the user is on the box. Changes
    ''' made to the value while another control has focus are ignored here; the Leave handler
    ''' handles the final value.
    ''' </summary>
    Private Sub dupExtraProduktZeit_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dupExtraProduktZeit.ValueChanged
        Try
            Application.DoEvents()
            If dupExtraProduktZeit.Focused = False Then Exit Sub
            calc_dupExtraProduktZeit()

        Catch ex As Exception
            Meldung(Art.Fehler, , ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Leave recalculates whether or not the value changed, so the amount always matches the last
    ''' time typed.
    ''' </summary>
    Private Sub dupExtraProduktZeit_leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dupExtraProduktZeit.Leave
        Try
            Application.DoEvents()

            calc_dupExtraProduktZeit()

        Catch ex As Exception
            Meldung(Art.Fehler, , ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Inverse of calc_dupExtraProduktZeit2: the second extra amount is turned back into an extra
    ''' time (coffee paths) or an extra speed (other paths). Out-of-range entries are clamped, and
    ''' the corrected amount is written back to the box.
    ''' </summary>
    Private Sub calc_dupExtraProduktMenge2()
        Dim dZeit As Double
        Dim iMotorPos0 As Integer
        Dim iMotorPos1 As Integer
        Dim iMotorPos2 As Integer
        Dim iMotorPos3 As Integer
        Dim iMotorPos4 As Integer

        Try

            ' An uncalibrated motor leaves every value untouched, including Display_ExtraMenge2.
            If Display_Kalibrierfaktor(Motor + 2) <> 0 Or Display_ZweipunktKalib(Motor + 2) = True Then
                ' The non-coffee paths divide by the run time, so with a run time of zero the
                ' second extra amount is simply reset.
                If Display_Laufzeit(Motor + 2) > 0 Then

                    If boolExtraNeu = True Then

                        ' New-model coffee path: time = amount ÷ (factor × 100), capped at 500
                        ' (shown as 50.0). Example with factor 0.5: entering 300.0 gives 3000 ÷ 50
                        ' = 60, a time of 6.0. Entering 3000.0 gives 600, so the amount is cut to
                        ' 0.5 × 100 × 500 = 25000 and the box shows 2500.0.
                        If (Display_ProduktTyp = 0 Or Display_ProduktTyp = 16 Or Display_ProduktTyp = 32) And (Display_Motornummer(Motor + 2) = MTP_KAFFEE1 Or Display_Motornummer(Motor + 2) = MTP_KAFFEE2) And MachTyp <> MACHTYPE_DEF.MT_CFS And MachTyp <> MACHTYPE_DEF.MT_CFT Then
                            dZeit = CDbl(dupExtraProduktMenge2.Value * 10) / (Round(Display_Kalibrierfaktor(Motor + 2), 3) * 100)
                            If dZeit > 500 Then
                                Display_ExtraProduktmenge2(Motor \ 3) = Round(Round(Display_Kalibrierfaktor(Motor + 2), 3) * 100 * 500)
                                dupExtraProduktMenge2.Value = CDec(Display_ExtraProduktmenge2(Motor \ 3) / 10)
                            Else
                                Display_ExtraProduktmenge2(Motor \ 3) = CInt(10 * dupExtraProduktMenge2.Value)
                            End If
                            ' The time is derived from the stored amount, which may have been
                            ' clamped, so the time box and the amount box agree.
                            Display_Extra2Zeit(Motor \ 3) = Round(Display_ExtraProduktmenge2(Motor \ 3) / (Round(Display_Kalibrierfaktor(Motor + 2), 3) * 100))
                            dupExtraProduktZeit2.Value = CDec(Display_Extra2Zeit(Motor \ 3) / 10)

                        Else
                            If boolZweipunktKalib = True And Display_ZweipunktKalib(Motor + 2) = True Then
                                'mehrpunktkalib
                                iMotorPos0 = Get_MotorPosition(Display_Motornummer(Motor + 2))
                                dZeit = Produkt_CalcZweipunktDZ(iMotorPos0 - 1, CDbl(dupExtraProduktMenge2.Value * 10), Display_Laufzeit(Motor + 2))
                            Else
                                dZeit = CDbl(dupExtraProduktMenge2.Value * 10) / (Round(Display_Kalibrierfaktor(Motor + 2), 3) * Display_Laufzeit(Motor + 2))
                            End If
                            ' On this path the entered amount is kept without a cap. The matching
                            ' speed is amount ÷ (factor × run time); for example factor 0.5, run
                            ' time 40 and amount 100.0 give 1000 ÷ 20 = 50.
                            Display_ExtraProduktmenge2(Motor \ 3) = CInt(10 * dupExtraProduktMenge2.Value)
                            If boolZweipunktKalib = True And Display_ZweipunktKalib(Motor + 2) = True Then
                                iMotorPos1 = Get_MotorPosition(Display_Motornummer(Motor + 2))
                                Display_Extra2Zeit(Motor \ 3) = Produkt_CalcZweipunktDZ(iMotorPos1 - 1, Display_ExtraProduktmenge2(Motor \ 3), Display_Laufzeit(Motor + 2))
                            Else
                                Display_Extra2Zeit(Motor \ 3) = Round(Display_ExtraProduktmenge2(Motor \ 3) / (Round(Display_Kalibrierfaktor(Motor + 2), 3) * Display_Laufzeit(Motor + 2)))
                            End If

                            ' Outside the coffee case the result is a speed, so it goes to the
                            ' DrehzahlExtra2 slider rather than the time box.
                            DrehzahlExtra2.Value = Display_Extra2Zeit(Motor \ 3)
                        End If

                    Else
                        ' Old-model coffee path: extra time = amount ÷ (factor × 100) − run time,
                        ' held between 0 and 500. Example with factor 0.5 and run time 40:
                        ' entering 300.0 gives 60 − 40 = 20, a time of 2.0. Entering 150.0 gives
                        ' −10, which is below the base dose.
                        If (Display_ProduktTyp = 0 Or Display_ProduktTyp = 16 Or Display_ProduktTyp = 32) And Display_Motornummer(Motor + 2) = MTP_KAFFEE1 And MachTyp <> MACHTYPE_DEF.MT_CFS And MachTyp <> MACHTYPE_DEF.MT_CFT Then
                            dZeit = CDbl(dupExtraProduktMenge2.Value * 10) / (Round(Display_Kalibrierfaktor(Motor + 2), 3) * 100) - Display_Laufzeit(Motor + 2)
                            If dZeit < 0 Then
                                ' The amount is raised to the base dose, factor × 100 × run time
                                ' (2000, or 200.0 in the example), which means no extra time.
                                Display_ExtraProduktmenge2(Motor \ 3) = Round(Round(Display_Kalibrierfaktor(Motor + 2), 3) * 100 * (Display_Laufzeit(Motor + 2) + 0))
                                dupExtraProduktMenge2.Value = CDec(Display_ExtraProduktmenge2(Motor \ 3) / 10)
                            Else
                                If dZeit > 500 Then
                                    ' The amount is capped at the dose for run time plus 500.
                                    Display_ExtraProduktmenge2(Motor \ 3) = Round(Round(Display_Kalibrierfaktor(Motor + 2), 3) * 100 * (Display_Laufzeit(Motor + 2) + 500))
                                    dupExtraProduktMenge2.Value = CDec(Display_ExtraProduktmenge2(Motor \ 3) / 10)
                                Else
                                    Display_ExtraProduktmenge2(Motor \ 3) = CInt(10 * dupExtraProduktMenge2.Value)
                                End If
                            End If

                            ' The time is recomputed from the stored amount so it matches any
                            ' clamping above.
                            Display_Extra2Zeit(Motor \ 3) = Round(Display_ExtraProduktmenge2(Motor \ 3) / (Round(Display_Kalibrierfaktor(Motor + 2), 3) * 100) - Display_Laufzeit(Motor + 2))
                            dupExtraProduktZeit2.Value = CDec(Display_Extra2Zeit(Motor \ 3) / 10)

                        Else
                            ' Old-model non-coffee path: extra speed = amount ÷ (factor × run
                            ' time) − product speed. Example with factor 0.5, run time 40 and
                            ' speed 60: entering 160.0 gives 80 − 60 = 20. Entering 100.0 gives
                            ' −10, so the amount is reset to the base dose of 1200 (120.0).
                            If boolZweipunktKalib = True And Display_ZweipunktKalib(Motor + 2) = True Then
                                'mehrpunktkalib
                                iMotorPos2 = Get_MotorPosition(Display_Motornummer(Motor + 2))
                                dZeit = Produkt_CalcZweipunktDZ(iMotorPos2 - 1, CDbl(dupExtraProduktMenge2.Value * 10), Display_Laufzeit(Motor + 2)) - Display_Drehzahl(Motor + 2)
                            Else
                                dZeit = CDbl(dupExtraProduktMenge2.Value * 10) / (Round(Display_Kalibrierfaktor(Motor + 2), 3) * Display_Laufzeit(Motor + 2)) - Display_Drehzahl(Motor + 2)
                            End If
                            If dZeit < 0 Then
                                If boolZweipunktKalib = True And Display_ZweipunktKalib(Motor + 2) = True Then
                                    iMotorPos3 = Get_MotorPosition(Display_Motornummer(Motor + 2))
                                    Display_ExtraProduktmenge2(Motor \ 3) = Produkt_CalcZweipunktMenge(iMotorPos3 - 1, Display_Laufzeit(Motor + 2), Display_Drehzahl(Motor + 2))
                                Else
                                    Display_ExtraProduktmenge2(Motor \ 3) = Round(Round(Display_Kalibrierfaktor(Motor + 2), 3) * (Display_Drehzahl(Motor + 2) + 0) * Display_Laufzeit(Motor + 2))
                                End If
                                dupExtraProduktMenge2.Value = CDec(Display_ExtraProduktmenge2(Motor \ 3) / 10)
                            Else
                                ' Only the lower bound is enforced on this path; larger amounts
                                ' are kept as entered.
                                Display_ExtraProduktmenge2(Motor \ 3) = CInt(10 * dupExtraProduktMenge2.Value)
                            End If

                            If boolZweipunktKalib = True And Display_ZweipunktKalib(Motor + 2) = True Then
                                iMotorPos4 = Get_MotorPosition(Display_Motornummer(Motor + 2))
                                Display_Extra2Zeit(Motor \ 3) = Produkt_CalcZweipunktDZ(iMotorPos4 - 1, Display_ExtraProduktmenge2(Motor \ 3), Display_Laufzeit(Motor + 2)) - Display_Drehzahl(Motor + 2)
                            Else
                                Display_Extra2Zeit(Motor \ 3) = Round(Display_ExtraProduktmenge2(Motor \ 3) / (Round(Display_Kalibrierfaktor(Motor + 2), 3) * Display_Laufzeit(Motor + 2)) - Display_Drehzahl(Motor + 2))
                            End If

                            DrehzahlExtra2.Value = Display_Extra2Zeit(Motor \ 3)
                        End If
                    End If
                Else
                    Display_ExtraProduktmenge2(Motor \ 3) = 0
                    dupExtraProduktMenge2.Value = 0
                End If

                ' The result is mirrored into the per-motor slot, including the zero set when the
                ' run time is zero.
                Display_ExtraMenge2(Motor + 2) = Display_ExtraProduktmenge2(Motor \ 3)

            End If

        Catch ex As Exception
            Meldung(Art.Fehler, , ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Same focus rule as the first extra time box: the recalculation runs only while this box has
    ''' focus.
    ''' </summary>
    Private Sub dupExtraProduktMenge2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dupExtraProduktMenge2.ValueChanged
        Try
            Application.DoEvents()

            If dupExtraProduktMenge2.Focused = False Then Exit Sub

            calc_dupExtraProduktMenge2()

        Catch ex As Exception
            Meldung(Art.Fehler, , ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Leave always recalculates, so the last entered amount is converted and clamped.
    ''' </summary>
    Private Sub dupExtraProduktMenge2_leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dupExtraProduktMenge2.Leave
        Try
            Application.DoEvents()

            calc_dupExtraProduktMenge2()

        Catch ex As Exception
            Meldung(Art.Fehler, , ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Forward calculation for the second extra: time to amount, with the same two models as
    ''' calc_dupExtraProduktZeit. Here the fixed speed of 100 applies to MTP_KAFFEE1 and
    ''' MTP_KAFFEE2. The old-model coffee path still accepts only MTP_KAFFEE1.
    ''' </summary>
    Private Sub calc_dupExtraProduktZeit2()
        Dim motordrehzahl As Integer
        Dim iMotorPos As Integer
        Dim iMotorPos2 As Integer
        Try
            ' Stored in tenths before the calibration test, so 1.5 becomes 15.
            Display_Extra2Zeit(Motor \ 3) = CInt(dupExtraProduktZeit2.Value * 10)
            If Display_Kalibrierfaktor(Motor + 2) <> 0 Or Display_ZweipunktKalib(Motor + 2) = True Then

                If (Display_ProduktTyp = 0 Or Display_ProduktTyp = 16 Or Display_ProduktTyp = 32) And (Display_Motornummer(Motor + 2) = MTP_KAFFEE1 Or Display_Motornummer(Motor + 2) = MTP_KAFFEE2) And MachTyp <> MACHTYPE_DEF.MT_CFS And MachTyp <> MACHTYPE_DEF.MT_CFT Then
                    motordrehzahl = 100
                Else
                    motordrehzahl = Display_Drehzahl(Motor + 2)
                End If

                If boolExtraNeu = True Then
                    ' New-model coffee path: amount = factor × speed × extra time. Example: factor
                    ' 0.5, speed 100 and extra 15 give 750, shown as 75.0.
                    If (Display_ProduktTyp = 0 Or Display_ProduktTyp = 16 Or Display_ProduktTyp = 32) And (Display_Motornummer(Motor + 2) = MTP_KAFFEE1 Or Display_Motornummer(Motor + 2) = MTP_KAFFEE2) And MachTyp <> MACHTYPE_DEF.MT_CFS And MachTyp <> MACHTYPE_DEF.MT_CFT Then
                        'pumpe geht an, bevor das ventil aufgeht
                        Display_ExtraProduktmenge2(Motor \ 3) = Round(Round(Display_Kalibrierfaktor(Motor + 2), 3) * motordrehzahl * Display_Extra2Zeit(Motor \ 3))
                    Else

                        If boolZweipunktKalib = True And Display_ZweipunktKalib(Motor + 2) = True Then
                            'mehrpunktkalib
                            iMotorPos = Get_MotorPosition(Display_Motornummer(Motor + 2))
                            Display_ExtraProduktmenge2(Motor \ 3) = Produkt_CalcZweipunktMenge(iMotorPos - 1, Display_Laufzeit(Motor + 2), Display_Extra2Zeit(Motor \ 3))
                        Else
                            Display_ExtraProduktmenge2(Motor \ 3) = Round(Round(Display_Kalibrierfaktor(Motor + 2), 3) * Display_Extra2Zeit(Motor \ 3) * Display_Laufzeit(Motor + 2))
                        End If

                    End If
                Else
                    ' On the old-model MTP_KAFFEE2 case this test fails, so the branch below uses
                    ' Display_Drehzahl even though motordrehzahl was set to 100.
                    If (Display_ProduktTyp = 0 Or Display_ProduktTyp = 16 Or Display_ProduktTyp = 32) And Display_Motornummer(Motor + 2) = MTP_KAFFEE1 And MachTyp <> MACHTYPE_DEF.MT_CFS And MachTyp <> MACHTYPE_DEF.MT_CFT Then
                        'pumpe geht an, bevor das ventil aufgeht
                        Display_ExtraProduktmenge2(Motor \ 3) = Round(Round(Display_Kalibrierfaktor(Motor + 2), 3) * motordrehzahl * (Display_Laufzeit(Motor + 2) + Display_Extra2Zeit(Motor \ 3)))
                    Else

                        If boolZweipunktKalib = True And Display_ZweipunktKalib(Motor + 2) = True Then
                            'mehrpunktkalib
                            iMotorPos2 = Get_MotorPosition(Display_Motornummer(Motor + 2))
                            ' In the old model the extra value is added to the speed before the
                            ' two-point amount is computed.
                            Display_ExtraProduktmenge2(Motor \ 3) = Produkt_CalcZweipunktMenge(iMotorPos2 - 1, Display_Laufzeit(Motor + 2), Display_Drehzahl(Motor + 2) + Display_Extra2Zeit(Motor \ 3))
                        Else
                            Display_ExtraProduktmenge2(Motor \ 3) = Round(Round(Display_Kalibrierfaktor(Motor + 2), 3) * (Display_Drehzahl(Motor + 2) + Display_Extra2Zeit(Motor \ 3)) * Display_Laufzeit(Motor + 2))
                        End If

                    End If
                End If
                ' The amount is shown in units, so 750 becomes 75.0.
                dupExtraProduktMenge2.Value = CDec(Display_ExtraProduktmenge2(Motor \ 3) / 10)
            Else
                Display_ExtraProduktmenge2(Motor \ 3) = 0
                dupExtraProduktMenge2.Value = 0
            End If


        Catch ex As Exception
            Meldung(Art.Fehler, , ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Only a focused edit triggers the recalculation.
    ''' </summary>
    Private Sub dupExtraProduktZeit2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dupExtraProduktZeit2.ValueChanged
        Try
            Application.DoEvents()
            If dupExtraProduktZeit2.Focused = False Then Exit Sub
            calc_dupExtraProduktZeit2()

        Catch ex As Exception
            Meldung(Art.Fehler, , ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Leave recalculates from the final value.
    ''' </summary>
    Private Sub dupExtraProduktZeit2_leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dupExtraProduktZeit2.Leave
        Try
            Application.DoEvents()

            calc_dupExtraProduktZeit2()

        Catch ex As Exception
            Meldung(Art.Fehler, , ex.Message, ex.StackTrace)
        End Try
    End Sub

#End Region

#Region "Scrollevents"

    Private Sub DrehzahlMixer_ScrollValue(ByVal sender As Object, ByVal e As System.EventArgs) Handles DrehzahlMixer.ScrollValue
        Dim dz As DZ_Def

        Try
            Application.DoEvents()

            ' Outside expert mode, the speed is stored before Test_DZ so the check sees the new
            ' value. Only the mixer results raise a warning here.
            If Not ModusExpert Then
                Display_Drehzahl(Motor) = DrehzahlMixer.Value
                dz = CType(Test_DZ(Motor), DZ_Def)
                If dz = DZ_Def.MixerGT Or dz = DZ_Def.MixerLT Then
                    DZWarnings(dz, Motor)
                End If
            End If


            ' Stored again after the check so that expert mode, which skips the check, also saves
            ' the speed.
            Display_Drehzahl(Motor) = DrehzahlMixer.Value
        Catch ex As Exception
            Meldung(Art.Fehler, , ex.Message, ex.StackTrace)
        End Try
    End Sub

    Private Sub DrehzahlVentil_ScrollValue(ByVal sender As Object, ByVal e As System.EventArgs) Handles DrehzahlVentil.ScrollValue
        Dim dz As DZ_Def

        Try
            Application.DoEvents()

            ' The valve speed is stored in every mode before the check, so Test_DZ sees it.
            Display_Drehzahl(Motor + 1) = DrehzahlVentil.Value
            If Not ModusExpert Then
                dz = CType(Test_DZ(Motor), DZ_Def)
                If dz = DZ_Def.VentilLT Or dz = DZ_Def.VentilGT Then
                    DZWarnings(dz, Motor)
                End If
            End If


            ' Except on MT_SiCu, the valve water amount follows the speed. It is shown in the box,
            ' kept as an integer in Mengenwert, and the water total is then refreshed with
            ' calc_watersum(False).
            If MachTyp <> MACHTYPE_DEF.MT_SiCu Then
                dupVentilMenge.Value = CDec(calc_Water_Instant(Motor + 1))
                Display_Mengenwert(Motor + 1) = CInt(dupVentilMenge.Value)

                calc_watersum(False)
            End If

        Catch ex As Exception
            Meldung(Art.Fehler, , ex.Message, ex.StackTrace)
        End Try
    End Sub

    Private Sub DrehzahlProdukt_ScrollValue(ByVal sender As Object, ByVal e As System.EventArgs) Handles DrehzahlProdukt.ScrollValue
        Dim dz As DZ_Def

        Try
            Application.DoEvents()

            If Not ModusExpert Then
                ' Stored before Test_DZ for the same reason as the mixer; only product limit
                ' results warn here.
                Display_Drehzahl(Motor + 2) = DrehzahlProdukt.Value
                dz = CType(Test_DZ(Motor), DZ_Def)
                If dz = DZ_Def.ProductLT Or dz = DZ_Def.ProductGT Then
                    DZWarnings(dz, Motor)
                End If
            End If

            Display_Drehzahl(Motor + 2) = DrehzahlProdukt.Value
            ' The product amounts depend on the speed, so they are recomputed after every slider
            ' move.
            calc_Produktmotordrehzahl()
        Catch ex As Exception
            Meldung(Art.Fehler, , ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Recomputes the product dose from run time, speed and calibration, and in the old extra model
    ''' also refreshes the first extra amount. There is no Try here: a non-numeric m_strValue makes
    ''' CInt throw, and the exception goes to the caller's handler.
    ''' </summary>
    Private Sub calc_Produktmotordrehzahl()
        Dim iMotorPos As Integer
        Dim iMotorPos2 As Integer
        Dim KalibZiel As Integer

        iMotorPos = Get_MotorPosition(Display_Motornummer(Motor + 2))
        KalibZiel = 0

        ' The calibration target is read only for a one-based position within the array and an
        ' existing entry; otherwise it stays 0.
        If iMotorPos > 0 And iMotorPos <= KalXMenge_Produkt.Length Then
            If Not IsNothing(KalXMenge_Produkt(iMotorPos - 1)) Then
                KalibZiel = CInt(KalXMenge_Produkt(iMotorPos - 1).m_strValue)
            End If
        End If

        ' And binds tighter than Or, so this reads: factor ≠ 0 Or (two-point switch And KalibZiel
        ' ≠ 0).
        If Display_Kalibrierfaktor(Motor + 2) <> 0 Or boolZweipunktKalib = True And KalibZiel <> 0 Then
            If boolZweipunktKalib = True And Display_ZweipunktKalib(Motor + 2) = True Then
                'mehrpunktkalib
                iMotorPos = Get_MotorPosition(Display_Motornummer(Motor + 2))
                Display_Kalibriermenge(Motor + 2) = Produkt_CalcZweipunktMenge(iMotorPos - 1, Display_Laufzeit(Motor + 2), Display_Drehzahl(Motor + 2))
            Else
                ' Plain calibration: run time × speed × factor. For example 40 × 60 × 0.5 = 1200,
                ' shown as 120.0.
                Display_Kalibriermenge(Motor + 2) = Round(Display_Laufzeit(Motor + 2) * Display_Drehzahl(Motor + 2) * Round(Display_Kalibrierfaktor(Motor + 2), 3))
            End If
            Display_Mengenwert(Motor + 2) = Display_Kalibriermenge(Motor + 2)

            ' The stored amounts are updated in every case, but the boxes only while the motor
            ' settings panel is visible.
            If Motoreinstellungen.Visible = True Then
                dupProduktmotormenge.Value = CDec(Display_Kalibriermenge(Motor + 2) / 10)

                ' Only the old model adds the extra value to the speed, so only there does a speed
                ' change alter the first extra amount. This recomputation has no coffee special
                ' case.
                If boolExtraNeu = False Then
                    If boolZweipunktKalib = True And Display_ZweipunktKalib(Motor + 2) = True Then
                        iMotorPos2 = Get_MotorPosition(Display_Motornummer(Motor + 2))
                        Display_ExtraProduktmenge(Motor \ 3) = Produkt_CalcZweipunktMenge(iMotorPos2 - 1, Display_Laufzeit(Motor + 2), Display_Drehzahl(Motor + 2) + Display_Extrazeit(Motor \ 3))
                    Else
                        Display_ExtraProduktmenge(Motor \ 3) = Round(Round(Display_Kalibrierfaktor(Motor + 2), 3) * (Display_Drehzahl(Motor + 2) + Display_Extrazeit(Motor \ 3)) * Display_Laufzeit(Motor + 2))
                    End If
                    dupExtraProduktMenge.Value = CDec(Display_ExtraProduktmenge(Motor \ 3) / 10)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' The slider value is stored as it is, with no factor of ten, unlike the time box.
    ''' </summary>
    Private Sub DrehzahlExtra1_ScrollValue(ByVal sender As Object, ByVal e As System.EventArgs) Handles DrehzahlExtra1.ScrollValue
        Try
            Application.DoEvents()

            Display_Extrazeit(Motor \ 3) = DrehzahlExtra1.Value
            calc_DrehzahlExtra1(True)

        Catch ex As Exception
            Meldung(Art.Fehler, , ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Recomputes the first extra amount with the same two models as calc_dupExtraProduktZeit,
    ''' minus the coffee path. MitEintrag decides whether the amount box is also updated.
    ''' </summary>
    Private Sub calc_DrehzahlExtra1(ByVal MitEintrag As Boolean)
        Dim iMotorPos As Integer
        Dim iMotorPos2 As Integer
        Try
            If Display_Kalibrierfaktor(Motor + 2) <> 0 Or Display_ZweipunktKalib(Motor + 2) = True Then

                If boolExtraNeu = True Then
                    If boolZweipunktKalib = True And Display_ZweipunktKalib(Motor + 2) = True Then
                        'mehrpunktkalib
                        iMotorPos = Get_MotorPosition(Display_Motornummer(Motor + 2))
                        Display_ExtraProduktmenge(Motor \ 3) = Produkt_CalcZweipunktMenge(iMotorPos - 1, Display_Laufzeit(Motor + 2), Display_Extrazeit(Motor \ 3))
                    Else
                        Display_ExtraProduktmenge(Motor \ 3) = Round(Round(Display_Kalibrierfaktor(Motor + 2), 3) * Display_Extrazeit(Motor \ 3) * Display_Laufzeit(Motor + 2))
                    End If
                Else
                    If boolZweipunktKalib = True And Display_ZweipunktKalib(Motor + 2) = True Then
                        'mehrpunktkalib
                        iMotorPos2 = Get_MotorPosition(Display_Motornummer(Motor + 2))
                        Display_ExtraProduktmenge(Motor \ 3) = Produkt_CalcZweipunktMenge(iMotorPos2 - 1, Display_Laufzeit(Motor + 2), Display_Drehzahl(Motor + 2) + Display_Extrazeit(Motor \ 3))
                    Else
                        Display_ExtraProduktmenge(Motor \ 3) = Round(Round(Display_Kalibrierfaktor(Motor + 2), 3) * (Display_Drehzahl(Motor + 2) + Display_Extrazeit(Motor \ 3)) * Display_Laufzeit(Motor + 2))
                    End If
                End If

                ' With MitEintrag False, only the stored amount changes and the box keeps its
                ' value.
                If MitEintrag = True Then dupExtraProduktMenge.Value = CDec(Display_ExtraProduktmenge(Motor \ 3) / 10)
            End If
            ' Outside the calibration test, so an uncalibrated motor copies whatever
            ' Display_ExtraProduktmenge already holds.
            Display_ExtraMenge1(Motor + 2) = Display_ExtraProduktmenge(Motor \ 3)

        Catch ex As Exception
            Meldung(Art.Fehler, , ex.Message, ex.StackTrace)
        End Try
    End Sub

#End Region


End Class
