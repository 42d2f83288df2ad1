' Converts the quantities typed into the hot-dosing control's numeric fields into valve run times,
' prebrew times and extra-product values, and writes them into the shared Display_ arrays indexed
' from Motor. calc_dupVentilmenge picks a rule from MachTyp and Display_ProduktTyp, mostly scaling
' the current run time by requested over calibrated quantity, and calc_dupVordosierlaufzeit is its
' inverse for the prebrew field. calc_dupExtraProduktMenge derives the extra quantity and its
' extra time or speed, clamping out-of-range input and writing the clamped value back into the
' field. The handlers call these on Enter, on leaving a field, or on value changes while the field
' has focus, and after a quantity change the plausibility check runs unless ModusExpert is set.
' Every routine reports exceptions through Fehler.Meldung instead of passing them on.
Imports FehlerMeldung

Partial Public Class DosierungHeiss
    Inherits System.Windows.Forms.UserControl
#Region " declarations "

#End Region

#Region " Subs "
    ''' <summary>
    ''' Turns the requested quantity into a run time for the valve at Display_Laufzeit(Motor + 1),
    ''' held in tenths of the unit shown in dupVentillaufzeit. Where a calibration applies, the
    ''' current run time is scaled by requested over calibrated quantity: run time 40, calibration
    ''' 80 and request 100 give 100 / 80 * 40 = 50, shown as 5.0. Afterwards the quantity is stored
    ''' in Display_Mengenwert and calc_watersum refreshes the total.
    ''' </summary>
    Private Sub calc_dupVentilmenge(ByVal Ventilmenge As Integer)
        Dim tmp_Kalib, Kalibliter As Integer
        Dim i, Comp As Integer
        Dim DZ1Raststufe As Integer
        Try
            ' CVT, CVT_KP, HBU and HPE machines choose by valve: whitener (when its flag is
            ' allowed) and milk are scaled by calibration, steam is left alone, and any other
            ' valve gets half the quantity as run time.
            If MachTyp = MACHTYPE_DEF.MT_CVT Or MachTyp = MACHTYPE_DEF.MT_CVT_KP Or MachTyp = MACHTYPE_DEF.MT_HBU Or MachTyp = MACHTYPE_DEF.MT_HPE Then
                If (Display_Zuwahlerlaubnis And HGF_ADDFRISCH) And Display_Motornummer(Motor + 1) = WV_WEISSER Then
                    DZ1Raststufe = Kalibrierrechnung(Display_Motornummer(1), Display_Motornummer(Motor + 1), Display_Drehzahl(Motor + 1), Display_Laufzeit(Motor + 1) / 10)
                    Kalibliter = Ventilmenge
                    If DZ1Raststufe = 0 Then
                        ' Without a calibration value these valves fall back to a fixed run time
                        ' of 2.
                        Display_Laufzeit(Motor + 1) = 2
                    Else
                        Display_Laufzeit(Motor + 1) = ((Kalibliter / DZ1Raststufe) * Display_Laufzeit(Motor + 1))
                    End If
                ElseIf Display_Motornummer(Motor + 1) = WV_MILCH Then 'Milch
                    DZ1Raststufe = Kalibrierrechnung(Display_Motornummer(1), Display_Motornummer(Motor + 1), Display_Drehzahl(Motor + 1), Display_Laufzeit(Motor + 1) / 10)
                    Kalibliter = Ventilmenge
                    If DZ1Raststufe = 0 Then
                        Display_Laufzeit(Motor + 1) = 2
                    Else
                        Display_Laufzeit(Motor + 1) = ((Kalibliter / DZ1Raststufe) * Display_Laufzeit(Motor + 1))
                    End If
                ElseIf Display_Motornummer(Motor + 1) = WV_DAMPF Then
                    ' Leaves before the quantity is stored and before calc_watersum runs, so
                    ' nothing changes here for the steam valve.
                    Return
                Else
                    ' Halving rule, e.g. quantity 100 gives run time 50, shown as 5.0.
                    Display_Laufzeit(Motor + 1) = Ventilmenge / 2
                End If
                dupVentillaufzeit.Value = CDec(Display_Laufzeit(Motor + 1) / 10)
            ElseIf Display_ProduktTyp = 1 Then 'Wasser
                tmp_Kalib = Kalibrierrechnung(Display_Motornummer(1), Display_Motornummer(Motor + 1), Display_Drehzahl(Motor + 1), Display_Laufzeit(Motor + 1) / 10)
                Kalibliter = Ventilmenge
                ' Water only changes the run time when both values are non-zero; otherwise run
                ' time and display stay, though the quantity is still stored below.
                If tmp_Kalib <> 0 And Kalibliter <> 0 Then
                    Display_Laufzeit(Motor + 1) = ((Kalibliter / tmp_Kalib) * Display_Laufzeit(Motor + 1))
                    dupVentillaufzeit.Value = CDec(Display_Laufzeit(Motor + 1) / 10)
                End If
            ElseIf Display_ProduktTyp = 0 Or Display_ProduktTyp = 16 Or Display_ProduktTyp = 32 Then 'wenn Kaffee
                ' On CVS machines the first coffee valve takes half the quantity; other valves,
                ' except Motor 3 and dummy valves, are scaled and fall back to half the quantity
                ' without calibration.
                If MachTyp = MACHTYPE_DEF.MT_CVS Or MachTyp = MACHTYPE_DEF.MT_CVS_TS01 Then
                    If Display_Motornummer(Motor + 1) = WV_KAFFEE1 Then
                        Display_Laufzeit(Motor + 1) = Ventilmenge / 2
                    ElseIf Motor <> 3 And Display_Motornummer(Motor + 1) <> WV_DUMMY Then
                        DZ1Raststufe = Kalibrierrechnung(Display_Motornummer(1), Display_Motornummer(Motor + 1), Display_Drehzahl(Motor + 1), Display_Laufzeit(Motor + 1) / 10)
                        Kalibliter = Ventilmenge
                        If DZ1Raststufe <> 0 Then
                            Display_Laufzeit(Motor + 1) = ((Kalibliter / DZ1Raststufe) * Display_Laufzeit(Motor + 1))
                        Else
                            Display_Laufzeit(Motor + 1) = Kalibliter / 2
                        End If
                    End If
                ElseIf MachTyp = MACHTYPE_DEF.MT_CFS Or MachTyp = MACHTYPE_DEF.MT_CFT Then 'MT_CFS, MT_CFT
                    ' Motor 0 on CFS and CFT is the prebrew valve: its quantity sets
                    ' dupVordosierlaufzeit rather than a valve run time.
                    If Motor = 0 Then
                        ' The offset is held as an unsigned byte string. Values up to 127 are used
                        ' as they are, and others are shifted down by 256, e.g. 250 gives -6.
                        If CDbl(HeissYAchse.m_strValue) <= 127 Then
                            Comp = HeissYAchse.m_strValue
                        Else
                            Comp = CDbl(HeissYAchse.m_strValue) - 256
                        End If
                        ' Builds the divisor i. Example: offset 250 gives Comp -6; with HeissNorm
                        ' 194 and DZ_Norm 2, Fix(200 / 2) - 6 = 94, and quantity 47 then gives 47
                        ' * 9 / 94 = 4.5, stored as 45.
                        i = Fix(((CDbl(HeissNorm.m_strValue) - Comp) * 1) / DZ_Norm)
                        i = i + Comp
                        Kalibliter = Ventilmenge
                        ' If i is zero the division has no finite result and CDec throws; the
                        ' Catch below reports it.
                        dupVordosierlaufzeit.Value = CDec((Kalibliter * 9) / i)
                        Display_Vordosierlaufzeit = CInt(dupVordosierlaufzeit.Value * 10)
                        Display_Vordosierwassermenge = Ventilmenge
                        ' Ventilmenge is a ByVal copy, so zeroing it only makes the
                        ' Display_Mengenwert write at the end store 0 for the prebrew valve; its
                        ' amount lives in Display_Vordosierwassermenge.
                        Ventilmenge = 0
                    End If
                    ' Without a calibration value the run time stays and only the quantity is
                    ' stored, as for water products.
                    If Motor = WASSER2INDEX Or Motor = WASSER4INDEX Then
                        DZ1Raststufe = Kalibrierrechnung(Display_Motornummer(1), Display_Motornummer(Motor + 1), Display_Drehzahl(Motor + 1), Display_Laufzeit(Motor + 1) / 10)
                        Kalibliter = Ventilmenge
                        If DZ1Raststufe <> 0 Then Display_Laufzeit(Motor + 1) = ((Kalibliter / DZ1Raststufe) * Display_Laufzeit(Motor + 1))
                    ElseIf Motor = WASSER3INDEX Then
                        DZ1Raststufe = Kalibrierrechnung(Display_Motornummer(1), Display_Motornummer(Motor + 1), Display_Drehzahl(Motor + 1), Display_Laufzeit(Motor + 1) / 10)
                        Kalibliter = Ventilmenge
                        If DZ1Raststufe <> 0 Then Display_Laufzeit(Motor + 1) = ((Kalibliter / DZ1Raststufe) * Display_Laufzeit(Motor + 1))
                    End If
                End If
                ' Valves whose run time was left untouched above, such as CVS Motor 3 or dummy
                ' valves, are only redisplayed.
                dupVentillaufzeit.Value = CDec(Display_Laufzeit(Motor + 1) / 10)
            ElseIf Display_ProduktTyp = 2 Then 'wenn kaltes Wasser
                ' Cold water uses its own calibration, which does not take the valve number.
                ' Without a calibration value the run time stays.
                DZ1Raststufe = Kalibrierrechnung_cool(Display_Motornummer(1), Display_Drehzahl(Motor + 1), Display_Laufzeit(Motor + 1) / 10)
                Kalibliter = Ventilmenge
                If DZ1Raststufe <> 0 Then Display_Laufzeit(Motor + 1) = ((Kalibliter / DZ1Raststufe) * Display_Laufzeit(Motor + 1))
                dupVentillaufzeit.Value = CDec(Display_Laufzeit(Motor + 1) / 10)
            End If
            ' Reached by every product branch, including product types that changed no run time;
            ' only the steam return skips this and calc_watersum.
            Display_Mengenwert(Motor + 1) = Ventilmenge

            calc_watersum(False)
        Catch ex As System.Exception
            Fehler.Meldung(0, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Inverse of the prebrew branch of calc_dupVentilmenge: it rebuilds the same divisor i and
    ''' turns the prebrew time back into a quantity, i * time / 9. With i = 94 and
    ''' Display_Vordosierlaufzeit 45, 94 * 4.5 / 9 = 47.
    ''' </summary>
    Private Sub calc_dupVordosierlaufzeit()
        Try
            Dim Comp, i As Integer
            If CDbl(HeissYAchse.m_strValue) <= 127 Then
                Comp = HeissYAchse.m_strValue
            Else
                Comp = CDbl(HeissYAchse.m_strValue) - 256
            End If
            i = Fix(((CDbl(HeissNorm.m_strValue) - Comp) * 1) / DZ_Norm)
            i = i + Comp
            ' Assigning to the Integer i rounds the result to a whole quantity.
            i = i * (Display_Vordosierlaufzeit / 10) / 9
            ' dupVentilMenge is not focused here, so its ValueChanged handler skips the
            ' recalculation, though its HPE part still runs.
            dupVentilMenge.Value = i
            Display_Vordosierwassermenge = CDbl(dupVentilMenge.Value)
        Catch ex As System.Exception
            Fehler.Meldung(0, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Recalculates only while the user edits the focused field; values written by code, such as
    ''' from calc_dupVordosierlaufzeit, do not trigger calc_dupVentilmenge.
    ''' </summary>
    Private Sub dupVentilmenge_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dupVentilMenge.ValueChanged
        Try
            Dim tmp_KalibIndex As Integer

            If dupVentilMenge.Focused Then
                Call calc_dupVentilmenge(CInt(dupVentilMenge.Value))
                If Not ModusExpert Then
                    Call Plausibilitätsprüfung(Gadget_Mousebuttondownflag, Motor)
                End If
                ' Stores the quantity again after the plausibility check, also for the steam valve
                ' whose calculation returned early; the CFS and CFT prebrew valve keeps its amount
                ' in Display_Vordosierwassermenge instead.
                If Motor = 0 And (MachTyp = MACHTYPE_DEF.MT_CFS Or MachTyp = MACHTYPE_DEF.MT_CFT) Then
                    Display_Vordosierwassermenge = CDbl(dupVentilMenge.Value)
                Else
                    Display_Mengenwert(Motor + 1) = CInt(dupVentilMenge.Value)
                End If
            End If

            ' Outside the focus check, so it runs on every change: for HPE valves other than the
            ' first coffee valve, at position 5 or less, Wasserlaufzeit1 shows the quantity over
            ' the stored water run time in tenths, e.g. "025" is 2.5 and quantity 100 gives 40.
            If MachTyp = MACHTYPE_DEF.MT_HPE Then
                If Display_Motornummer(Motor + 1) <> WV_KAFFEE1 Then
                    tmp_KalibIndex = Get_MotorPosition(Display_Motornummer(Motor + 1))
                    If (tmp_KalibIndex <= 5) Then
                        If Not IsNothing(Ventilwasserlaufzeit) Then
                            ' In Visual Basic comparing a string with Nothing also matches an
                            ' empty string, so empty entries are skipped as well.
                            If Not Ventilwasserlaufzeit(tmp_KalibIndex).m_strValue = Nothing Then
                                ' A zero entry would divide by zero, so the result is set to 0
                                ' instead.
                                If Not Ventilwasserlaufzeit(tmp_KalibIndex).m_strValue = "000" Then
                                    Wasserlaufzeit1.Value = ((Display_Mengenwert(Motor + 1)) / (CDbl(Ventilwasserlaufzeit(tmp_KalibIndex).m_strValue) / 10))
                                Else
                                    Wasserlaufzeit1.Value = 0
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        Catch ex As System.Exception
            Fehler.Meldung(0, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    Private Sub dupVentilmenge_leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles dupVentilMenge.Leave
        Try
            ' Processes pending window messages before the field's value is read.
            System.Windows.Forms.Application.DoEvents()
            ' For coffee whose next valve is the first coffee motor, and on CVT, CVT_KP, HBU and
            ' HPE machines, recalculation is skipped when the run time already equals half the
            ' quantity; other valves recalculate only with a calibration factor and when the
            ' stored calibration quantity differs from quantity * 10.
            If ((Display_ProduktTyp = 0 Or Display_ProduktTyp = 16 Or Display_ProduktTyp = 32) And Display_Motornummer(Motor + 2) = MTP_KAFFEE1) _
                  Or MachTyp = MACHTYPE_DEF.MT_CVT Or MachTyp = MACHTYPE_DEF.MT_CVT_KP Or MachTyp = MACHTYPE_DEF.MT_HBU Or MachTyp = MACHTYPE_DEF.MT_HPE Then
                'wenn für Kaffeemotor2 Laufzeit ungleich Halbkaffeemenge
                If Display_Laufzeit(Motor + 1) <> CDbl(dupVentilMenge.Value / 2) Then
                    Call calc_dupVentilmenge(CInt(dupVentilMenge.Value))
                    If Not ModusExpert Then
                        Call Plausibilitätsprüfung(Gadget_Mousebuttondownflag, Motor)
                    End If
                End If
            Else
                If Display_Kalibrierfaktor(Motor + 1) <> 0 Then
                    If Display_Kalibriermenge(Motor + 1) <> dupVentilMenge.Value * 10 Then
                        Call calc_dupVentilmenge(CInt(dupVentilMenge.Value))
                        If Not ModusExpert Then
                            Call Plausibilitätsprüfung(Gadget_Mousebuttondownflag, Motor)
                        End If
                    End If
                End If
            End If
            ' Stores the quantity even when no recalculation was needed.
            If Motor = 0 And (MachTyp = MACHTYPE_DEF.MT_CFS Or MachTyp = MACHTYPE_DEF.MT_CFT) Then
                Display_Vordosierwassermenge = CDbl(dupVentilMenge.Value)
            Else
                Display_Mengenwert(Motor + 1) = CInt(dupVentilMenge.Value)
            End If

        Catch ex As System.Exception
            Fehler.Meldung(0, "", ex.Message, ex.StackTrace)
        End Try
    End Sub
    ''' <summary>
    ''' Enter commits the quantity without the focus check used by ValueChanged.
    ''' </summary>
    Private Sub dupVentilMenge_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dupVentilMenge.KeyPress
        Try
            If e.KeyChar = Chr(13) Then
                Call calc_dupVentilmenge(CInt(dupVentilMenge.Value))
                If Not ModusExpert Then
                    Call Plausibilitätsprüfung(Gadget_Mousebuttondownflag, Motor)
                End If
            End If
        Catch ex As System.Exception
            Fehler.Meldung(0, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    Private Sub dupVordosierlaufzeit_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dupVordosierlaufzeit.ValueChanged
        Try
            If dupVordosierlaufzeit.Focused Then
                ' Stores the prebrew time in tenths (4.5 becomes 45) before
                ' calc_dupVordosierlaufzeit reads it, so this order matters.
                Display_Vordosierlaufzeit = CInt(dupVordosierlaufzeit.Value * 10)
                Call calc_dupVordosierlaufzeit()
                Call calc_watersum(False)
            End If
        Catch ex As System.Exception
            Fehler.Meldung(0, "", ex.Message, ex.StackTrace)
        End Try
    End Sub
    ''' <summary>
    ''' Same steps as the value-change handler, triggered by Enter without a focus check.
    ''' </summary>
    Private Sub dupVordosierlaufzeit_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dupVordosierlaufzeit.KeyPress
        Try
            If e.KeyChar = Chr(13) Then
                Display_Vordosierlaufzeit = CInt(dupVordosierlaufzeit.Value * 10)
                Call calc_dupVordosierlaufzeit()
                Call calc_watersum(False)
            End If
        Catch ex As System.Exception
            Fehler.Meldung(0, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Works on the valve at Motor + 2 and on extra-product slot Motor \ 3, so Motor 0 to 2 share
    ''' slot 0 and 3 to 5 share slot 1. Nothing happens unless that valve has a calibration factor
    ''' or two-point calibration; quantities are kept at ten times the field value.
    ''' </summary>
    Private Sub calc_dupExtraProduktMenge()
        Dim dblpos As Double
        Dim tmp_KalibIndex As Integer
        Try
            If (Display_Kalibrierfaktor(Motor + 2) <> 0) Or Display_ZweipunktKalib(Motor + 2) Then
                If Display_Laufzeit(Motor + 2) > 0 Then
                    ' boolExtraNeu selects absolute values; otherwise the extra time or speed is
                    ' the part above the valve's own run time or speed.
                    If boolExtraNeu Then
                        If ((Display_ProduktTyp = 0 Or Display_ProduktTyp = 16 Or Display_ProduktTyp = 32) And (Display_Motornummer(Motor + 2) = MTP_KAFFEE1 Or Display_Motornummer(Motor + 2) = MTP_KAFFEE2)) And MachTyp <> MACHTYPE_DEF.MT_CFS And MachTyp <> MACHTYPE_DEF.MT_CFT Then

                            ' Coffee motors outside CFS and CFT use a time at factor * 100 per
                            ' unit: factor 0.8 and field 50 give 500 / 80 = 6.25, within 500, so
                            ' 500 is stored and the extra time CInt(6.25) = 6 shows as 0.6.
                            dblpos = CDbl(dupExtraProduktMenge.Value * 10) / (Math.Round(Display_Kalibrierfaktor(Motor + 2), 3) * 100)

                            ' Above 500 the quantity is cut to factor * 100 * 500 and written back
                            ' into the field.
                            If dblpos > 500 Then
                                Display_ExtraProduktmenge((Motor) \ 3) = CInt(Math.Round(Display_Kalibrierfaktor(Motor + 2), 3) * 100 * 500)
                                Display_ExtraProduktmenge((Motor) \ 3) = CInt(Math.Round(Display_Kalibrierfaktor(Motor + 2), 3) * 100 * 500)
                                dupExtraProduktMenge.Value = CDec(Display_ExtraProduktmenge((Motor) \ 3) / 10)
                            Else
                                Display_ExtraProduktmenge((Motor) \ 3) = 10 * dupExtraProduktMenge.Value
                            End If

                            Display_Extrazeit((Motor) \ 3) = CInt(Display_ExtraProduktmenge((Motor) \ 3) / (Math.Round(Display_Kalibrierfaktor(Motor + 2), 3) * 100))
                            dupExtraProduktZeit.Value = CDec(Display_Extrazeit((Motor) \ 3) / 10)
                        Else
                            ' Other valves compute a speed: with two-point calibration through
                            ' Produkt_CalcZweipunktDZ at one less than the position from
                            ' Get_MotorPosition, otherwise quantity / (factor * run time).
                            If (boolZweipunktKalib And Display_ZweipunktKalib(Motor + 2)) Then
                                tmp_KalibIndex = Get_MotorPosition(Display_Motornummer(Motor + 2))
                                dblpos = Produkt_CalcZweipunktDZ(tmp_KalibIndex - 1, CDbl(dupExtraProduktMenge.Value * 10), Display_Laufzeit(Motor + 2))
                            Else
                                dblpos = CDbl(dupExtraProduktMenge.Value * 10) / (Math.Round(Display_Kalibrierfaktor(Motor + 2), 3) * Display_Laufzeit(Motor + 2))
                            End If
                            Display_ExtraProduktmenge((Motor) \ 3) = 10 * dupExtraProduktMenge.Value
                            If (boolZweipunktKalib And Display_ZweipunktKalib(Motor + 2)) Then
                                tmp_KalibIndex = Get_MotorPosition(Display_Motornummer(Motor + 2))
                                Display_Extrazeit((Motor) \ 3) = Produkt_CalcZweipunktDZ(tmp_KalibIndex - 1, Display_ExtraProduktmenge((Motor) \ 3), Display_Laufzeit(Motor + 2))
                            Else
                                Display_Extrazeit((Motor) \ 3) = CInt(Display_ExtraProduktmenge((Motor) \ 3) / (Math.Round(Display_Kalibrierfaktor(Motor + 2), 3) * Display_Laufzeit(Motor + 2)))
                            End If
                            ' The speed result goes to DrehzahlExtra1, not to dupExtraProduktZeit.
                            DrehzahlExtra1.Value = Display_Extrazeit((Motor) \ 3)
                        End If
                    Else
                        If ((Display_ProduktTyp = 0) Or (Display_ProduktTyp = 16) Or (Display_ProduktTyp = 32)) And (Display_Motornummer(Motor + 2) = MTP_KAFFEE1 Or Display_Motornummer(Motor + 2) = MTP_KAFFEE2) And MachTyp <> MACHTYPE_DEF.MT_CFS And MachTyp <> MACHTYPE_DEF.MT_CFT Then
                            ' Here dblpos is the time beyond the valve's own run time. With factor
                            ' 0.8 and run time 40, field 20 gives 200 / 80 - 40 < 0, so the
                            ' quantity rises to 80 * 40 = 3200, field 320, and the extra time is
                            ' 0; above 500 it is capped at run time + 500.
                            dblpos = CDbl(dupExtraProduktMenge.Value * 10) / (Math.Round(Display_Kalibrierfaktor(Motor + 2), 3) * 100) - Display_Laufzeit(Motor + 2)
                            If dblpos < 0 Then
                                Display_ExtraProduktmenge((Motor) \ 3) = CInt(Math.Round(Display_Kalibrierfaktor(Motor + 2), 3) * 100 * (Display_Laufzeit(Motor + 2) + 0))
                                dupExtraProduktMenge.Value = CDec(Display_ExtraProduktmenge((Motor) \ 3) / 10)
                            ElseIf dblpos > 500 Then
                                Display_ExtraProduktmenge((Motor) \ 3) = CInt(Math.Round(Display_Kalibrierfaktor(Motor + 2), 3) * 100 * (Display_Laufzeit(Motor + 2) + 500))
                                dupExtraProduktMenge.Value = CDec(Display_ExtraProduktmenge((Motor) \ 3) / 10)
                            Else
                                Display_ExtraProduktmenge((Motor) \ 3) = 10 * dupExtraProduktMenge.Value
                            End If
                            Display_Extrazeit((Motor) \ 3) = CInt(Display_ExtraProduktmenge((Motor) \ 3) / (Math.Round(Display_Kalibrierfaktor(Motor + 2), 3) * 100) - Display_Laufzeit(Motor + 2))
                            dupExtraProduktZeit.Value = CDec(Display_Extrazeit((Motor) \ 3) / 10)
                        Else
                            If (boolZweipunktKalib And Display_ZweipunktKalib(Motor + 2)) Then
                                tmp_KalibIndex = Get_MotorPosition(Display_Motornummer(Motor + 2))
                                ' dblpos is the speed above the valve's own speed; a negative
                                ' value resets the quantity to what that speed yields, and this
                                ' path has no upper cap.
                                dblpos = Produkt_CalcZweipunktDZ(tmp_KalibIndex - 1, CDbl(dupExtraProduktMenge.Value * 10), Display_Laufzeit(Motor + 2)) - Display_Drehzahl(Motor + 2)
                            Else
                                dblpos = CDbl(dupExtraProduktMenge.Value * 10) / (Math.Round(Display_Kalibrierfaktor(Motor + 2), 3) * Display_Laufzeit(Motor + 2)) - Display_Drehzahl(Motor + 2)
                            End If
                            If dblpos < 0 Then
                                If (boolZweipunktKalib And Display_ZweipunktKalib(Motor + 2)) Then
                                    tmp_KalibIndex = Get_MotorPosition(Display_Motornummer(Motor + 2))
                                    Display_ExtraProduktmenge((Motor) \ 3) = CInt(Produkt_CalcZweipunktMenge(tmp_KalibIndex - 1, Display_Laufzeit(Motor + 2), Display_Drehzahl(Motor + 2)))
                                Else
                                    Display_ExtraProduktmenge((Motor) \ 3) = CInt(Math.Round(Display_Kalibrierfaktor(Motor + 2), 3) * (Display_Drehzahl(Motor + 2) + 0) * Display_Laufzeit(Motor + 2))
                                End If
                                dupExtraProduktMenge.Value = CDec(Display_ExtraProduktmenge((Motor) \ 3) / 10)

                            Else
                                Display_ExtraProduktmenge((Motor) \ 3) = 10 * dupExtraProduktMenge.Value
                            End If
                            If (boolZweipunktKalib And Display_ZweipunktKalib(Motor + 2)) Then
                                tmp_KalibIndex = Get_MotorPosition(Display_Motornummer(Motor + 2))
                                ' Reads the field value, which the clamp above has already
                                ' rewritten.
                                Display_Extrazeit((Motor) \ 3) = Produkt_CalcZweipunktDZ(tmp_KalibIndex - 1, CDbl(dupExtraProduktMenge.Value * 10), Display_Laufzeit(Motor + 2)) - Display_Drehzahl(Motor + 2)
                            Else
                                Display_Extrazeit((Motor) \ 3) = CInt(Display_ExtraProduktmenge((Motor) \ 3) / (Math.Round(Display_Kalibrierfaktor(Motor + 2), 3) * Display_Laufzeit(Motor + 2)) - Display_Drehzahl(Motor + 2))
                            End If
                            DrehzahlExtra1.Value = Display_Extrazeit((Motor) \ 3)
                        End If
                    End If
                Else
                    ' Without a run time no extra quantity can be reached, so slot and field are
                    ' both cleared.
                    Display_ExtraProduktmenge((Motor) \ 3) = 0
                    dupExtraProduktMenge.Value = 0
                End If
                ' Copies the slot's result into the per-valve array in both cases.
                Display_ExtraMenge1(Motor + 2) = Display_ExtraProduktmenge((Motor) \ 3)
            End If
        Catch ex As System.Exception
            Fehler.Meldung(0, "", ex.Message, ex.StackTrace)
        End Try
    End Sub
    ''' <summary>
    ''' Writing a clamped value back from calc_dupExtraProduktMenge raises this event again while
    ''' the field has focus, so the calculation runs once more on the clamped value.
    ''' </summary>
    Private Sub dupExtraProduktMenge_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dupExtraProduktMenge.ValueChanged
        Try
            System.Windows.Forms.Application.DoEvents()
            If dupExtraProduktMenge.Focused Then
                Call calc_dupExtraProduktMenge()
            End If
        Catch ex As System.Exception
            Fehler.Meldung(0, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    Private Sub dupExtraProduktMenge_leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles dupExtraProduktMenge.Leave
        Try
            System.Windows.Forms.Application.DoEvents()
            ' Leaving the field recalculates without a focus check, covering changes the value
            ' handler skipped.
            Call calc_dupExtraProduktMenge()
        Catch ex As System.Exception
            Fehler.Meldung(0, "", ex.Message, ex.StackTrace)
        End Try
    End Sub
#End Region
End Class
