' Event handlers for the product-motor and valve boxes on the motor tab of this dosing control.
' Each handler keeps the Display_ arrays in step with the numeric boxes. Index Motor+2 holds the
' product motor, Motor+1 the valve and Motor the mixer, and all times and amounts are stored as
' box value times 10. ValueChanged handlers act only while their box has focus, so values written
' by code do not feed back. Leave handlers apply any value that still differs and reset the flags
' that make the valve handlers ask only once per edit whether to change the mixer times too.
' calc_dupProduktmotormenge turns a target amount into speed, run time and extra amounts, using
' either the single calibration factor or the two-point calibration curve.
Imports System.Windows.Forms
Imports System.Drawing
Imports FehlerMeldung
Imports BasisModul
Imports GarreZo

Imports System.Math
Imports C1.C1Excel
Imports Microsoft.Win32

Partial Public Class DosierungHeiss
    Inherits System.Windows.Forms.UserControl

#Region "Deklarationen"

    '********************* Produkt Deklaration *****************************

    '**********************************************************

#End Region

#Region "Motor-Tab"

#Region "Produkt Motor"

    ''' <summary>
    ''' Runs only while the box has focus, so the values that calc_dupProduktmotormenge writes into
    ''' this box do not start a second calculation. The box shows seconds and the array keeps
    ''' tenths, so 2.5 is stored as 25.
    ''' </summary>
    Private Sub dupProduktmotorlaufzeit_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dupProduktmotorlaufzeit.ValueChanged
        Try
            Application.DoEvents()
            If dupProduktmotorlaufzeit.Focused Then
                Display_Laufzeit(Motor + 2) = dupProduktmotorlaufzeit.Value * 10
                calc_dupProduktMotorlaufzeit()
                If Not ModusExpert Then
                    Plausibilitätsprüfung(Gadget_Mousebuttondownflag, Motor)
                End If
            End If
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Programmfehler, , ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Catches a typed value that was not applied while the box had focus, and recalculates only if
    ''' it differs from the stored run time. The check is called with False here instead of the
    ''' mouse-button flag.
    ''' </summary>
    Private Sub dupProduktmotorlaufzeit_leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dupProduktmotorlaufzeit.Leave
        Try
            Application.DoEvents()
            If Display_Laufzeit(Motor + 2) <> dupProduktmotorlaufzeit.Value * 10 Then
                Display_Laufzeit(Motor + 2) = dupProduktmotorlaufzeit.Value * 10
                calc_dupProduktMotorlaufzeit()
                If Not ModusExpert Then
                    Plausibilitätsprüfung(False, Motor)
                End If
            End If
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Programmfehler, , ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Menge is the target amount in stored units, which is the box value times 10. The method
    ''' works out the speed and run time that give this amount and writes them to the arrays and,
    ''' when the settings panel is visible, to the boxes. It then refreshes the extra amounts from
    ''' the new run time.
    ''' </summary>
    Private Sub calc_dupProduktmotormenge(ByVal Menge As Integer)

        Dim i As Integer
        Dim Differenz As Integer
        Dim Steps As Integer
        Dim SekundenMitKommastelle As Double
        Dim PosKurve As Integer
        Dim SekundenMitKommastelle_ganz As Integer

        Try

            ' A position of 1 or more means the motor has a calibration curve, and its 0-based
            ' index is PosKurve - 1. With 0 or less, i stays 0 and the two-point test below fails.
            PosKurve = Get_MotorPosition(Display_Motornummer(Motor + 2))

            i = 0

            If PosKurve > 0 Then
                If Not IsNothing(KalXMenge_Produkt(PosKurve - 1)) Then
                    If PosKurve > 0 And PosKurve <= KalXMenge_Produkt.Length Then
                        i = Convert.ToInt64(KalXMenge_Produkt(PosKurve - 1).m_strValue)
                    End If
                End If
            End If


            ' Without a single calibration factor, and without a two-point curve that has a
            ' nonzero X amount, nothing is recalculated and the arrays keep their old values.
            If Display_Kalibrierfaktor(Motor + 2) <> 0 Or (boolZweipunktKalib And (i <> 0)) Then
                ' A zero target takes the stored amount as a decrease, so it is not treated as
                ' unchanged.
                If Menge <> 0 Then
                    Differenz = Menge - Display_Kalibriermenge(Motor + 2)
                Else
                    Differenz = -Display_Kalibriermenge(Motor + 2)
                End If

                ' An unchanged amount also skips the extra-amount refresh further down.
                If Differenz = 0 Then Exit Sub

                If (Display_ProduktTyp = 0 Or Display_ProduktTyp = 16 Or Display_ProduktTyp = 32) And _
                Display_Motornummer(Motor + 2) = MTP_KAFFEE1 And MachTyp <> MACHTYPE_DEF.MT_CFS And MachTyp <> MACHTYPE_DEF.MT_CFT Then
                    Steps = 100 'Drehzahl bei MWK-Dosierung konstant auf 100
                    ' Uses the box value, so the result is in seconds and compares with the
                    ' run-time box. Box and amount are capped at what the maximum run time gives,
                    ' e.g. 25 s * 100 * 0.19 = 475. With two-point calibration the single factor
                    ' is 0 and the calibration line at speed 100 takes its place.
                    If boolZweipunktKalib And Display_ZweipunktKalib(Motor + 2) Then
                        ' The box value is scaled by 10 into stored units for the curve, and the
                        ' result is divided by 10 to get seconds for the run-time box.
                        SekundenMitKommastelle = Produkt_CalcZweipunktLZ(PosKurve - 1, dupProduktmotormenge.Value * 10, Steps) / 10
                    Else
                        ' Example: box amount 38 with factor 0.19 gives 38 / (100 * 0.19) = 2.0 s.
                        SekundenMitKommastelle = dupProduktmotormenge.Value / (Steps * Round(Display_Kalibrierfaktor(Motor + 2), 3))
                    End If
                    If Motoreinstellungen.Visible Then
                        If SekundenMitKommastelle > dupProduktmotorlaufzeit.Maximum Then
                            If boolZweipunktKalib And Display_ZweipunktKalib(Motor + 2) Then
                                dupProduktmotormenge.Value = Int(Produkt_CalcZweipunktMenge(PosKurve - 1, dupProduktmotorlaufzeit.Maximum * 10, Steps) / 10)
                            Else
                                dupProduktmotormenge.Value = Int((dupProduktmotorlaufzeit.Maximum * Steps) * Round(Display_Kalibrierfaktor(Motor + 2), 3))
                            End If
                            ' Menge follows the capped box value, so the stored amount and run
                            ' time match what is shown and not the amount that was asked for.
                            Menge = dupProduktmotormenge.Value * 10
                        End If
                    End If
                    Display_Kalibriermenge(Motor + 2) = Menge
                    Display_Mengenwert(Motor + 2) = Display_Kalibriermenge(Motor + 2)
                    If boolZweipunktKalib And Display_ZweipunktKalib(Motor + 2) Then
                        Display_Laufzeit(Motor + 2) = Produkt_CalcZweipunktLZ(PosKurve - 1, Menge, Steps)
                    Else
                        ' Example in stored units: Menge 380, factor 0.19 gives 380 / 19 = 20
                        ' tenths, which is 2.0 s.
                        Display_Laufzeit(Motor + 2) = Menge / (Steps * Round(Display_Kalibrierfaktor(Motor + 2), 3))
                    End If

                    If Motoreinstellungen.Visible Then
                        ' The run-time box does not have focus here, so its ValueChanged handler
                        ' leaves this value alone.
                        dupProduktmotorlaufzeit.Value = Display_Laufzeit(Motor + 2) / 10
                    End If
                Else
                    ' In this branch SekundenMitKommastelle holds the speed that would deliver
                    ' Menge in the current run time. For example, Menge 380, run time 20 and
                    ' factor 0.19 give 380 / (20 * 0.19) = 100. A stored run time of 0 gives 28
                    ' instead, which sends the calculation into the low-speed case.
                    If Display_Laufzeit(Motor + 2) <> 0 Then
                        If boolZweipunktKalib And Display_ZweipunktKalib(Motor + 2) Then
                            Dim tmp As Integer
                            tmp = Get_MotorPosition(Display_Motornummer(Motor + 2))
                            SekundenMitKommastelle = Produkt_CalcZweipunktDZ(tmp - 1, Menge, Display_Laufzeit(Motor + 2))
                        Else
                            SekundenMitKommastelle = Menge / (Display_Laufzeit(Motor + 2) * Round(Display_Kalibrierfaktor(Motor + 2), 3))
                        End If
                    Else
                        SekundenMitKommastelle = 28
                    End If

                    ' On an increase, if the motor already runs at WV_MILCH with a run time under
                    ' 10 tenths, the low-speed case is forced so that the calculation starts again
                    ' from WV_MILCH.
                    If Differenz > 0 Then
                        If Display_Drehzahl(Motor + 2) = WV_MILCH And Display_Laufzeit(Motor + 2) < 10 Then
                            SekundenMitKommastelle = 28
                        End If
                    End If

                    ' There are three cases. A speed below 29 is set to WV_MILCH and the run time
                    ' is recalculated. A speed above 100 is set to 100 and the run time is
                    ' recalculated. Any speed in between is rounded and the stored run time is
                    ' kept.
                    If SekundenMitKommastelle < 29 Then
                        Steps = WV_MILCH 'Drehzahl auf WV_MILCH
                        If boolZweipunktKalib And Display_ZweipunktKalib(Motor + 2) Then
                            Dim tmp As Integer
                            tmp = Get_MotorPosition(Display_Motornummer(Motor + 2))
                            SekundenMitKommastelle_ganz = Produkt_CalcZweipunktLZ(tmp - 1, Menge, Steps)
                        Else
                            SekundenMitKommastelle_ganz = Menge / (Steps * Round(Display_Kalibrierfaktor(Motor + 2), 3))
                        End If
                        If Differenz > 0 Then
                            ' If the run time at WV_MILCH is at most MTP_KAFFEE2, an increase
                            ' lengthens the run time. Otherwise the speed is raised one above the
                            ' stored speed.
                            If SekundenMitKommastelle_ganz <= MTP_KAFFEE2 Then
                                ' The run time always ends strictly above the stored one, so even
                                ' a small increase changes something. Example: computed 18, stored
                                ' 20, result 21.
                                While (SekundenMitKommastelle_ganz <= Display_Laufzeit(Motor + 2))
                                    SekundenMitKommastelle_ganz = SekundenMitKommastelle_ganz + 1
                                End While
                            Else
                                While (Steps <= Display_Drehzahl(Motor + 2))
                                    Steps = Steps + 1
                                End While
                            End If
                        ElseIf Differenz < 0 Then
                            ' On a decrease the run time ends strictly below the stored one. With
                            ' a stored run time of 0 this reaches -1, which the clamp further down
                            ' sets back to 0.
                            While (SekundenMitKommastelle_ganz >= Display_Laufzeit(Motor + 2))
                                SekundenMitKommastelle_ganz = SekundenMitKommastelle_ganz - 1
                            End While
                        End If
                    ElseIf SekundenMitKommastelle > 100 Then
                        Steps = 100
                        If boolZweipunktKalib And Display_ZweipunktKalib(Motor + 2) Then
                            Dim tmp As Integer
                            tmp = Get_MotorPosition(Display_Motornummer(Motor + 2))
                            SekundenMitKommastelle_ganz = Produkt_CalcZweipunktLZ(tmp - 1, Menge, Steps)
                        Else
                            SekundenMitKommastelle_ganz = Menge / (Steps * Round(Display_Kalibrierfaktor(Motor + 2), 3))
                        End If
                        If Differenz > 0 Then
                            While (SekundenMitKommastelle_ganz <= Display_Laufzeit(Motor + 2))
                                SekundenMitKommastelle_ganz = SekundenMitKommastelle_ganz + 1
                            End While
                        ElseIf Differenz < 0 Then
                            While (SekundenMitKommastelle_ganz >= Display_Laufzeit(Motor + 2))
                                SekundenMitKommastelle_ganz = SekundenMitKommastelle_ganz - 1
                            End While
                        End If
                    Else
                        ' Math.Round rounds halves to even, so 56.5 becomes 56. The speed then
                        ' moves to one past the stored speed. Example: needed 56, stored 60,
                        ' increase gives 61, and a decrease gives 59.
                        Steps = Round(SekundenMitKommastelle)
                        SekundenMitKommastelle_ganz = Round(Display_Laufzeit(Motor + 2))
                        If Differenz > 0 Then
                            While (Steps <= Display_Drehzahl(Motor + 2))
                                Steps = Steps + 1
                            End While
                        ElseIf Differenz < 0 Then
                            While (Steps >= Display_Drehzahl(Motor + 2))
                                Steps = Steps - 1
                            End While
                        End If
                    End If
                    ' Keeps the final speed within WV_MILCH to 100, whichever case chose it.
                    If Steps < WV_MILCH Then 'Sicherheit Minimaltrift 304 = Kaffee 29
                        Steps = WV_MILCH
                    ElseIf Steps > 100 Then
                        Steps = 100
                    End If

                    If SekundenMitKommastelle_ganz < 0 Then 'Sicherheit Minimaltrift = 0
                        SekundenMitKommastelle_ganz = 0
                    End If

                    ' The box maximum is in seconds, so it is scaled by 10 to compare with the run
                    ' time in tenths.
                    If Motoreinstellungen.Visible Then
                        If SekundenMitKommastelle_ganz > dupProduktmotorlaufzeit.Maximum * 10 Then
                            SekundenMitKommastelle_ganz = dupProduktmotorlaufzeit.Maximum * 10
                        End If
                    End If

                    Display_Drehzahl(Motor + 2) = Steps
                    Display_Laufzeit(Motor + 2) = SekundenMitKommastelle_ganz

                    ' The stored amount is recalculated from the final speed and run time, so it
                    ' shows what the motor actually delivers and may differ from Menge. Example:
                    ' speed 61, 20 tenths, factor 0.19 gives 231.8.
                    If boolZweipunktKalib And Display_ZweipunktKalib(Motor + 2) Then
                        Dim tmp As Integer
                        tmp = Get_MotorPosition(Display_Motornummer(Motor + 2))
                        Display_Kalibriermenge(Motor + 2) = Produkt_CalcZweipunktMenge(tmp - 1, SekundenMitKommastelle_ganz, Steps)
                    Else
                        Display_Kalibriermenge(Motor + 2) = Steps * SekundenMitKommastelle_ganz * Round(Display_Kalibrierfaktor(Motor + 2), 3)
                    End If

                    If Motoreinstellungen.Visible Then
                        DrehzahlProdukt.Value = Steps
                        dupProduktmotorlaufzeit.Value = CType(Display_Laufzeit(Motor + 2) / 10, Decimal)
                        dupProduktmotormenge.Value = Display_Kalibriermenge(Motor + 2) / 10
                    End If

                    ' The amount Leave handler compares against this value to decide whether to
                    ' recalculate.
                    Display_Mengenwert(Motor + 2) = Display_Kalibriermenge(Motor + 2)

                End If

                ' Motor \ 3 is integer division, so one extra-amount slot serves each group of
                ' three motors. For example, Motor 3 uses slot 1.
                If Motoreinstellungen.Visible Then
                    If boolExtraNeu Then
                        If (Display_ProduktTyp = 0 Or Display_ProduktTyp = 16 Or Display_ProduktTyp = 32) And Display_Motornummer(Motor + 2) = MTP_KAFFEE1 And _
                        MachTyp <> MACHTYPE_DEF.MT_CFS And MachTyp <> MACHTYPE_DEF.MT_CFT Then
                            'wird über das ExtraMenge Textfeld errechnet
                        Else
                            ' In this mode the extra time takes the place of the speed: factor *
                            ' extra time * run time. The second extra amount is worked out the
                            ' same way from its own extra time.
                            If boolZweipunktKalib And Display_ZweipunktKalib(Motor + 2) Then
                                Dim tmp As Integer
                                tmp = Get_MotorPosition(Display_Motornummer(Motor + 2))
                                Display_ExtraProduktmenge(Motor \ 3) = Produkt_CalcZweipunktMenge(tmp - 1, Display_Laufzeit(Motor + 2), Display_Extrazeit(Motor \ 3))
                            Else
                                Display_ExtraProduktmenge(Motor \ 3) = Round(Display_Kalibrierfaktor(Motor + 2), 3) * Display_Extrazeit(Motor \ 3) * Display_Laufzeit(Motor + 2)
                            End If
                            dupExtraProduktMenge.Value = CType(Display_ExtraProduktmenge(Motor \ 3) / 10, Decimal)

                            If boolZweipunktKalib And Display_ZweipunktKalib(Motor + 2) Then
                                Dim tmp As Integer
                                tmp = Get_MotorPosition(Display_Motornummer(Motor + 2))
                                Display_ExtraProduktmenge2(Motor \ 3) = Produkt_CalcZweipunktMenge(tmp - 1, Display_Laufzeit(Motor + 2), Display_Extra2Zeit(Motor \ 3))
                            Else
                                Display_ExtraProduktmenge2(Motor \ 3) = Round(Display_Kalibrierfaktor(Motor + 2), 3) * Display_Extra2Zeit(Motor \ 3) * Display_Laufzeit(Motor + 2)
                            End If
                            dupExtraProduktMenge2.Value = CType(Display_ExtraProduktmenge2(Motor \ 3) / 10, Decimal)
                        End If
                    Else
                        If (Display_ProduktTyp = 0 Or Display_ProduktTyp = 16 Or Display_ProduktTyp = 32) And _
                        Display_Motornummer(Motor + 2) = MTP_KAFFEE1 And MachTyp <> MACHTYPE_DEF.MT_CFS And MachTyp <> MACHTYPE_DEF.MT_CFT Then
                            ' For the coffee case the extra time is added to the run time at the
                            ' fixed speed 100 set above.
                            Display_ExtraProduktmenge(Motor \ 3) = Round(Display_Kalibrierfaktor(Motor + 2), 3) * (Display_Extrazeit(Motor \ 3) + Display_Laufzeit(Motor + 2)) * Steps
                            dupExtraProduktMenge.Value = CType(Display_ExtraProduktmenge(Motor \ 3) / 10, Decimal)
                        Else
                            ' For other motors the extra time is added to the final speed, and the
                            ' product motor run time is kept.
                            If boolZweipunktKalib And Display_ZweipunktKalib(Motor + 2) Then
                                Dim tmp As Integer
                                tmp = Get_MotorPosition(Display_Motornummer(Motor + 2))
                                Display_ExtraProduktmenge(Motor \ 3) = Produkt_CalcZweipunktMenge(tmp - 1, Display_Laufzeit(Motor + 2), Steps + Display_Extrazeit(Motor \ 3))
                            Else
                                Display_ExtraProduktmenge(Motor \ 3) = Round(Display_Kalibrierfaktor(Motor + 2), 3) * (Steps + Display_Extrazeit(Motor \ 3)) * Display_Laufzeit(Motor + 2)
                            End If
                            dupExtraProduktMenge.Value = CType(Display_ExtraProduktmenge(Motor \ 3) / 10, Decimal)
                        End If
                    End If
                End If

            End If

        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Programmfehler, , ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Runs only while the box has focus, so the amount that calc_dupProduktmotormenge writes back
    ''' does not call it again.
    ''' </summary>
    Private Sub dupProduktmotormenge_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dupProduktmotormenge.ValueChanged
        Try

            If dupProduktmotormenge.Focused Then

                calc_dupProduktmotormenge(dupProduktmotormenge.Value * 10)

                If Not ModusExpert Then
                    Plausibilitätsprüfung(Gadget_Mousebuttondownflag, Motor)
                End If

            End If


        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Programmfehler, , ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' With no stored calibration amount, the box value is stored as is and speed and run time are
    ''' not recalculated. Otherwise the method recalculates only if the box differs from the last
    ''' value written. The check runs in either case.
    ''' </summary>
    Private Sub dupProduktmotormenge_leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dupProduktmotormenge.Leave
        Try
            Application.DoEvents()
            If Display_Kalibriermenge(Motor + 2) <> 0 Then
                If Display_Mengenwert(Motor + 2) <> dupProduktmotormenge.Value * 10 Then
                    calc_dupProduktmotormenge(dupProduktmotormenge.Value * 10)
                End If
            Else
                Display_Mengenwert(Motor + 2) = dupProduktmotormenge.Value * 10
            End If
            If Not ModusExpert Then
                Plausibilitätsprüfung(Gadget_Mousebuttondownflag, Motor)
            End If
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Programmfehler, , ex.Message, ex.StackTrace)
        End Try
    End Sub

#End Region

#Region "Ventil Motor"

    ''' <summary>
    ''' tmp is the change in tenths. For product types 0, 16 and 32 on the MTP_KAFFEE1 motor it is
    ''' kept at 0, so no question is asked for that case. VB evaluates And before Or, so the
    ''' condition reads (type not 0, 16 or 32) Or (motor not MTP_KAFFEE1).
    ''' </summary>
    Private Sub dupVentilwartezeit_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dupVentilwartezeit.ValueChanged
        Dim tmp As Integer = 0
        Try
            Application.DoEvents()
            If dupVentilwartezeit.Focused Then
                If Display_ProduktTyp <> 0 And Display_ProduktTyp <> 16 And Display_ProduktTyp <> 32 Or _
                Display_Motornummer(Motor + 2) <> MTP_KAFFEE1 Then
                    tmp = (dupVentilwartezeit.Value * 10) - Display_Wartezeit(Motor + 1)
                Else
                    tmp = 0
                End If
                Display_Wartezeit(Motor + 1) = dupVentilwartezeit.Value * 10

                ' The Start flag allows the question only once until the Leave handler sets it
                ' again. Later change events reuse the stored answer.
                If boolWartezeitänderungStart And Not TSFlag_Warning And tmp <> 0 And Display_ProduktTyp = 1 Then   'bei verändern der Laufzeit und die Laufzeit war einer Warnung, nur einmal nachfragen, ob soll verändert werden
                    If dupMixermotorwartezeit.Visible Then
                        Dim Antwort As MsgBoxResult
                        ' The question is shown only for the Deutsch and Englisch country codes.
                        ' For any other code the earlier answer flag is kept.
                        If CountryCode = "Deutsch" Then
                            Antwort = MyMsg("Soll die Produktwartezeit und die Mixerwartezeit im gleichen Step mit verändert werden?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo)
                            If Antwort = MsgBoxResult.Yes Then
                                boolWartezeitänderungDurchführen = True
                            Else
                                boolWartezeitänderungDurchführen = False
                            End If
                        ElseIf CountryCode = "Englisch" Then
                            Antwort = MyMsg("Change the product waiting time and the mixer waiting time in the same step?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo)
                            If Antwort = MsgBoxResult.Yes Then
                                boolWartezeitänderungDurchführen = True
                            Else
                                boolWartezeitänderungDurchführen = False
                            End If
                        End If
                    Else
                        ' With the mixer wait box hidden, no other wait times are changed.
                        boolWartezeitänderungDurchführen = False
                    End If

                    boolWartezeitänderungStart = False
                End If
                ' Each change event moves the mixer and product wait times by one tenth in the
                ' same direction as the valve change, but only while their boxes are within their
                ' minimum and maximum.
                If boolWartezeitänderungDurchführen Then
                    If tmp > 0 Then
                        If dupMixermotorwartezeit.Value < dupMixermotorwartezeit.Maximum Then
                            Display_Wartezeit(Motor) += 1
                            dupMixermotorwartezeit.Value = Display_Wartezeit(Motor) / 10
                        End If
                        If dupProduktmotorwartezeit.Value < dupProduktmotorwartezeit.Maximum Then
                            Display_Wartezeit(Motor + 2) += 1
                            dupProduktmotorwartezeit.Value = Display_Wartezeit(Motor + 2) / 10
                        End If
                    Else
                        If dupMixermotorwartezeit.Value > dupMixermotorwartezeit.Minimum Then
                            Display_Wartezeit(Motor) -= 1
                            dupMixermotorwartezeit.Value = Display_Wartezeit(Motor) / 10
                        End If
                        If dupProduktmotorwartezeit.Value > dupProduktmotorwartezeit.Minimum Then
                            Display_Wartezeit(Motor + 2) -= 1
                            dupProduktmotorwartezeit.Value = Display_Wartezeit(Motor + 2) / 10
                        End If
                    End If
                End If
                calc_watersum(False)

                If Not ModusExpert Then
                End If
            End If
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Programmfehler, , ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Applies a value that differs from the stored one, then resets both flags so the next edit of
    ''' this box asks again.
    ''' </summary>
    Private Sub dupVentilwartezeit_leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dupVentilwartezeit.Leave
        Dim tmp As Integer
        Try
            Application.DoEvents()
            tmp = dupVentilwartezeit.Value * 10
            If Display_Wartezeit(Motor + 1) <> tmp Then
                Display_Wartezeit(Motor + 1) = tmp
                calc_watersum(False)
                If Not ModusExpert Then
                End If
            End If
            boolWartezeitänderungStart = True
            boolWartezeitänderungDurchführen = False
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Programmfehler, , ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' tmp is the change in tenths before the new run time is stored. The amount from
    ''' TeilProdukt_CalcKalibriermenge goes unchanged into both the valve amount box and Mengenwert.
    ''' </summary>
    Private Sub dupVentillaufzeit_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dupVentillaufzeit.ValueChanged
        Dim tmp As Integer = 0

        Dim tmp1 As Integer

        Try
            Application.DoEvents()
            If dupVentillaufzeit.Focused Then
                tmp = dupVentillaufzeit.Value * 10 - Display_Laufzeit(Motor + 1)
                Display_Laufzeit(Motor + 1) = dupVentillaufzeit.Value * 10

                tmp1 = TeilProdukt_CalcKalibriermenge()
                dupVentilMenge.Value = tmp1
                Display_Mengenwert(Motor + 1) = tmp1

                ' This asks once per edit whether the mixer run time should follow. The Start flag
                ' is cleared only when the mixer box is visible and the question path ran.
                If boolLaufzeitänderungStart And Not TSFlag_Warning And tmp <> 0 And Display_ProduktTyp = 1 Then    'bei verändern der Laufzeit und die Laufzeit war einer Warnung, nur einmal nachfragen, ob soll verändert werden
                    If dupMixermotorlaufzeit.Visible Then
                        Dim Antwort As MsgBoxResult
                        If CountryCode = "Deutsch" Then
                            Antwort = MyMsg("Soll die Mixerlaufzeit im gleichen Step mit verändert werden?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo)
                            If Antwort = MsgBoxResult.Yes Then
                                boolLaufzeitänderungDurchführen = True
                            Else
                                boolLaufzeitänderungDurchführen = False
                            End If
                        ElseIf CountryCode = "Englisch" Then
                            Antwort = MyMsg("Change the mixer waiting time in the same step?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo)
                            If Antwort = MsgBoxResult.Yes Then
                                boolLaufzeitänderungDurchführen = True
                            Else
                                boolLaufzeitänderungDurchführen = False
                            End If
                        End If
                        boolLaufzeitänderungStart = False
                    Else
                        boolLaufzeitänderungDurchführen = False
                    End If
                End If
                ' Each change event moves the mixer run time by one tenth, up when the valve run
                ' time rose and down otherwise, within the mixer box limits.
                If boolLaufzeitänderungDurchführen Then
                    If tmp > 0 Then
                        If dupMixermotorlaufzeit.Value < dupMixermotorlaufzeit.Maximum Then
                            Display_Laufzeit(Motor) += 1
                            dupMixermotorlaufzeit.Value = Display_Laufzeit(Motor) / 10
                        End If
                    Else
                        If dupMixermotorlaufzeit.Value > dupMixermotorlaufzeit.Minimum Then
                            Display_Laufzeit(Motor) -= 1
                            dupMixermotorlaufzeit.Value = Display_Laufzeit(Motor) / 10
                        End If
                    End If
                End If
                calc_watersum(False)

                If Not ModusExpert Then
                    Plausibilitätsprüfung(Gadget_Mousebuttondownflag, Motor)
                End If
            End If
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Programmfehler, , ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Applies a value that differs from the stored one, with the same amount update as the change
    ''' handler. It then resets both flags so the next edit asks again.
    ''' </summary>
    Private Sub dupVentillaufzeit_leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dupVentillaufzeit.Leave
        Dim tmp, tmp1 As Integer
        Try
            Application.DoEvents()
            tmp = dupVentillaufzeit.Value * 10
            If Display_Laufzeit(Motor + 1) <> tmp Then
                Display_Laufzeit(Motor + 1) = tmp

                tmp1 = TeilProdukt_CalcKalibriermenge()

                dupVentilMenge.Value = tmp1
                Display_Mengenwert(Motor + 1) = tmp1
                calc_watersum(False)
                If Not ModusExpert Then
                    Plausibilitätsprüfung(Gadget_Mousebuttondownflag, Motor)
                End If
            End If
            boolLaufzeitänderungStart = True
            boolLaufzeitänderungDurchführen = False
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Programmfehler, , ex.Message, ex.StackTrace)
        End Try
    End Sub

#End Region

#End Region

End Class
