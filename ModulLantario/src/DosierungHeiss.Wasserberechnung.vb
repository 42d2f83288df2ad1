' Computes a product's total water quantity from per-motor wait times, run times, speeds and motor
' types held in the Display_ arrays, and keeps the stored total and the screen in step with it.
' calc_watersum picks a formula by product type and machine type, and several branches call
' calc_Water_Instant. That function measures on a 0.01 time grid how long at least one
' water-drawing motor runs and converts the time with Kalibrierrechnung. The result goes to
' Display_Gesamtwassermenge, the Gesamtwassermenge field and tbWatersum, with a confirmation
' prompt first if Wassercheck is set. init_calcintervals and calcintervals reset and merge
' per-group start/end intervals, and calcMengenwerte fills the Mengenwert fields from main-shaft
' product data.
Imports BasisModul
Imports BasisModul.ModulKonstanten
Imports BasisModul.Funktionen


Partial Public Class DosierungHeiss
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Wassercheck True allows a comparison with a nonzero stored total and a prompt before it is
    ''' replaced. Any exception is reported through Fehler.Meldung, and totals not yet assigned stay
    ''' as they were.
    ''' </summary>
    Private Sub calc_watersum(ByVal Wassercheck As Boolean)
        Try
            Dim Gesamtzeit As Double
            Dim Produkt_Wasser As Integer
            Dim merker As Integer
            Dim i, j As Integer
            Dim anz_dopp As Integer
            Dim DZ_wasser(,) As Integer
            Dim dTemp As Double

            ' merker stays 0 when no branch below matches, for example a product type other than
            ' 0, 1, 2, 16 or 32, and that 0 is then stored as the total.
            merker = 0

            ReDim DZ_wasser(AnzMotorgruppen, 1)

            'Berechnung der Wassermenge abhängig vom Maschinentyp
            If Display_ProduktTyp = 1 Then  'Bei Low Fat muß die Wassermenge über Instantwater ermittelt werden
                If (MitKaltwasser Or MitCarbonKaltwasser) And ((Display_Motornummer(1) = WV_KALTVENTIL) Or (Display_Motornummer(1) = WV_KALT2)) Then
                    merker = calc_Water_Instant()
                ElseIf (mod_Declare.MachTyp = MACHTYPE_DEF.MT_CVT) Or (mod_Declare.MachTyp = MACHTYPE_DEF.MT_CVT_KP) Or (mod_Declare.MachTyp = MACHTYPE_DEF.MT_HBU) Or (mod_Declare.MachTyp = MACHTYPE_DEF.MT_HPE) Then
                    Dim so1, sogr As Integer
                    Dim soinc As Double
                    'Umfunktionierung für Heissdosierung
                    so1 = 0
                    ' sogr starts at 1 and steps by 3, so it visits the first motor of each triple
                    ' (1, 4, 7, ...) while so1 walks the groups.
                    sogr = 1
                    Dim MGroup(AnzMotorgruppen) As Integer  'Prüft Ob beide Motoren aus einer Motorgruppe
                    Dim sogrenze(AnzMotorgruppen) As Double
                    Dim m_Gruppen(AnzMotorgruppen) As Double
                    ' With milk on motor 1, the stored total is taken over unchanged as the
                    ' result.
                    If Display_Motornummer(1) = WV_MILCH Then
                        merker = Display_Gesamtwassermenge
                    Else
                        'neue maximale Motorgruppenwerte ermitteln
                        For so1 = 0 To AnzMotorgruppen
                            ' sogrenze holds, per sequence slot, the largest wait plus run time of
                            ' its water motors, so groups with the same Display_SeqIndex share one
                            ' limit.
                            If (Display_Wartezeit(sogr) + Display_Laufzeit(sogr) > sogrenze(Display_SeqIndex(so1))) And (Display_Motornummer(sogr) <> WV_DUMMY) And (Display_Motornummer(sogr) <> WV_MILCH) And (Display_Motornummer(sogr) <> WV_DAMPF) Then   ' Milch und Dampf hat seine eigene Wassermenge
                                sogrenze(Display_SeqIndex(so1)) = Display_Wartezeit(sogr) + Display_Laufzeit(sogr)
                            End If
                            sogr = sogr + 3
                        Next
                        For i = 0 To AnzMotorgruppen
                            ' Each 0.01 step where at least one motor of the group is active adds
                            ' 0.01 once (Exit For), so overlapping motors are not counted twice. A
                            ' motor counts as active from half its wait time on: wait 2 and run 1
                            ' are active for soinc in (1, 2].
                            For soinc = 0 To sogrenze(i) Step 0.01   ' Berechnung %-Werte
                                For sogr = 1 To AnzMotoren - 1 Step 3
                                    ' (sogr - 1) / 3 maps motors 1, 4, 7 to groups 0, 1, 2.
                                    If Display_SeqIndex(CInt((sogr - 1) / 3)) = i Then
                                        If soinc > Display_Wartezeit(sogr) / 2 And soinc <= Display_Wartezeit(sogr) / 2 + Display_Laufzeit(sogr) And (Display_Motornummer(sogr) <> WV_DUMMY) And (Display_Motornummer(sogr) <> WV_MILCH) And (Display_Motornummer(sogr) <> WV_DAMPF) Then
                                            m_Gruppen(i) += 0.01
                                            Exit For
                                        End If
                                    End If
                                Next
                            Next
                        Next
                        For i = 0 To AnzMotorgruppen
                            ' The group sums are added as Double and rounded to a whole number
                            ' once, after the doubling below.
                            dTemp += m_Gruppen(i)
                        Next
                        ' The Double-to-Integer assignment rounds half to even, so a group sum of
                        ' 1.25 doubles to 2.5 and is stored as 2.
                        merker = dTemp * 2
                    End If
                Else
                    merker = calc_Water_Instant()
                End If
            ElseIf (Display_ProduktTyp = 0) Or (Display_ProduktTyp = 16) Or (Display_ProduktTyp = 32) Then
                If (mod_Declare.MachTyp = MACHTYPE_DEF.MT_CVT) Or (mod_Declare.MachTyp = MACHTYPE_DEF.MT_HBU) Then
                    ' Only the first motor of each triple counts here, with no check of motor type
                    ' or wait time.
                    For i = 1 To AnzMotoren - 1 Step 3
                        ' The run times are added as Double and rounded once after doubling. Run
                        ' times 1.2 and 2.0 give 3.2, then 6 after doubling.
                        dTemp += (Display_Laufzeit(i))
                    Next
                    merker = dTemp * 2
                ElseIf (mod_Declare.MachTyp = MACHTYPE_DEF.MT_CVT_KP) Or (mod_Declare.MachTyp = MACHTYPE_DEF.MT_HPE) Then
                    Dim soinc As Double
                    Dim so1, so2, so3, sogr As Integer
                    's.22104 - Umfunktionierung für CVT-KP
                    so1 = 0
                    ' so2 is the first group and so3 its first motor. By default group 0 and motor
                    ' 1 are skipped and the scan starts at motor 4; Pia_SiamonieSmart starts at
                    ' group 0 and motor 1.
                    so2 = 1
                    so3 = 4
                    If PiaTyp = Piacere_Typen.Pia_SiamonieSmart Then
                        so3 = 1
                        so2 = 0
                    End If

                    Dim MGroup(AnzMotorgruppen) As Integer  'Prüft Ob beide Motoren aus einer Motorgruppe
                    Dim sogrenze(AnzMotorgruppen) As Double
                    Dim m_Gruppen(AnzMotorgruppen) As Double
                    'neue maximale Motorgruppenwerte ermitteln
                    For so1 = so2 To AnzMotorgruppen
                        If (Display_Motornummer(so3) <> WV_DUMMY) And (Display_Motornummer(so3) <> WV_MILCH) And (Display_Motornummer(so3) <> WV_DAMPF) Then   ' Milch und Dampf hat seine eigene Wassermenge
                            If Display_Wartezeit(so3) + Display_Laufzeit(so3) > sogrenze(Display_SeqIndex(so1)) And (Display_Motornummer(so3) <> WV_DUMMY) Then
                                sogrenze(Display_SeqIndex(so1)) = Display_Wartezeit(so3) + Display_Laufzeit(so3)
                            End If
                        End If
                        so3 = so3 + 3
                    Next

                    ' s.22104 - Umfunktionierung für CVT-KP
                    sogr = 7
                    ' sogr is the first motor of the time scan: 7 by default and 1 for
                    ' Pia_SiamonieSmart. Motors 1 and 4 are added separately after the scan.
                    If PiaTyp = Piacere_Typen.Pia_SiamonieSmart Then
                        sogr = 1
                    End If


                    For i = 0 To AnzMotorgruppen
                        For soinc = 0 To sogrenze(i) Step 0.01   ' Berechnung %-Werte
                            ' s.22104 - Umfunktionierung für CVT-KP
                            For so3 = sogr To AnzMotoren - 1 Step 3
                                ' CInt(True) is -1, so the And keeps the HGF_ADDFRISCH bit of
                                ' Display_Zuwahlerlaubnis only when the motor is WV_WEISSER. A
                                ' nonzero result leaves the motor out of the scan.
                                If (Display_Zuwahlerlaubnis And HGF_ADDFRISCH And CInt(Display_Motornummer(so3) = WV_WEISSER)) Then
                                Else
                                    ' Motor is not changed inside these loops, so every pass
                                    ' writes the same Display_Zuwahl entry: 5 for cocoa, 3 for
                                    ' topping, 4 for milk, otherwise 0.
                                    If Display_Motornummer(Motor + 2) = MTP_KAKAO Then
                                        Display_Zuwahl(Motor + 1) = 5
                                    ElseIf Display_Motornummer(Motor + 2) = MTP_TOPPING Then
                                        Display_Zuwahl(Motor + 1) = 3
                                    ElseIf Display_Motornummer(Motor + 1) = WV_MILCH Then
                                        Display_Zuwahl(Motor + 1) = 4
                                    Else
                                        Display_Zuwahl(Motor + 1) = 0
                                    End If
                                    If (Display_Motornummer(so3) <> WV_DUMMY) And (Display_Motornummer(so3) <> WV_MILCH) And (Display_Motornummer(so3) <> WV_DAMPF) Then   ' Milch und Dampf hat seine eigene Wassermenge
                                        If Display_SeqIndex(CInt((so3 - 1) / 3)) = i Then
                                            If soinc > Display_Wartezeit(so3) / 2 And soinc <= Display_Wartezeit(so3) / 2 + Display_Laufzeit(so3) And (Display_Motornummer(so3) <> WV_DUMMY) Then
                                                m_Gruppen(i) += 0.01
                                                Exit For
                                            End If
                                        End If
                                    End If

                                End If
                            Next
                        Next
                        ' Rounding to two places removes the drift from adding 0.01 many times as
                        ' Double.
                        m_Gruppen(i) = Math.Round(m_Gruppen(i), 2)
                    Next
                    ' Without Pia_SiamonieSmart, the run times of motors 1 and 4, which the scan
                    ' above skipped, are added directly.
                    If PiaTyp <> Piacere_Typen.Pia_SiamonieSmart Then
                        dTemp = Display_Laufzeit(1)
                        dTemp += Display_Laufzeit(4)
                    End If

                    For i = 0 To AnzMotorgruppen
                        dTemp += m_Gruppen(i)
                    Next
                    ' As in the other branches, the time sum is doubled and rounded half to even
                    ' on assignment.
                    merker = dTemp * 2
                ElseIf (mod_Declare.MachTyp = MACHTYPE_DEF.MT_CFS) Or (mod_Declare.MachTyp = MACHTYPE_DEF.MT_CFT) Then
                    Dim Norm As Integer
                    Dim lotr As Integer
                    Dim freigabe As Integer
                    Dim kalibriertemp As Integer

                    ' Nur Wasser aus DOP + Zuwahlen (Milch, Kakao, Topping, Wasser)
                    ' Vordosierung wird bei Zulauf gesteuert, d.h. die Prod.Menge darf nicht in die Wasser-Berechn. einfließen
                    ' Vordoseriung über Drehzahlen steuern (vergl. 22300 09.07.2012)
                    ' s.09 NICHT vergessen! Wasser "HeissNorm" ist ein InterfaceKennung und somit für "MT.CFS + MT.CFT" in Projektabhängig!!!!
                    kalibriertemp = Kalibrierrechnung(Display_Motornummer(MTP_UNI), Display_Motornummer(MTP_UNI), Display_Drehzahl(MTP_UNI), Display_Laufzeit(MTP_UNI) / 10)
                    ' Instant water is added to the calibrated value of the MTP_UNI run time
                    ' (divided by 10) from the line above.
                    Produkt_Wasser = calc_Water_Instant()
                    freigabe = 0
                    ' The Y-axis value is read as a signed byte: up to 127 it is used as is,
                    ' otherwise 256 is subtracted, e.g. 200 gives -56.
                    If CDbl(HeissYAchse.m_strValue) <= &H7F Then
                        Norm = CInt(HeissYAchse.m_strValue)
                    Else
                        Norm = CInt(CDbl(HeissYAchse.m_strValue) - &H100)
                    End If

                    ' The distance of HeissNorm from Norm is divided by DZ_Norm, truncated toward
                    ' zero by Fix, then Norm is added back and the result scaled by
                    ' Display_Vordosierlaufzeit / 10 / 9. For example, HeissNorm 100, Norm 10,
                    ' DZ_Norm 3 and Vordosierlaufzeit 90 give Fix(30) = 30, then 40, then 40 * 9 /
                    ' 9 = 40. A DZ_Norm of 0 makes the quotient infinite, the Integer assignment
                    ' throws, and the Catch reports it.
                    lotr = Fix((CDbl(HeissNorm.m_strValue) - Norm) * 1 / DZ_Norm)
                    lotr += Norm
                    lotr = lotr * (Display_Vordosierlaufzeit / 10) / 9
                    merker = kalibriertemp + Produkt_Wasser + lotr

                ElseIf (mod_Declare.MachTyp = MACHTYPE_DEF.MT_CVS) Or (mod_Declare.MachTyp = MACHTYPE_DEF.MT_CVS_TS01) Then
                    Dim t_wasser As Integer
                    Dim t_milch As Integer
                    Dim w_summe As Integer
                    ' Run times of motors 1 and 4 are doubled and added to the instant water.
                    t_wasser = Display_Laufzeit(1) * 2
                    t_milch = Display_Laufzeit(4) * 2
                    w_summe = calc_Water_Instant()
                    merker = t_wasser + t_milch + w_summe

                End If
            ElseIf Display_ProduktTyp = 2 Then
                'Cool
                merker = calc_Water_Instant()
            End If

            ' For MT_SiCu nothing is stored or shown: the total, the field and the text box all
            ' keep their values.
            If mod_Declare.MachTyp <> MACHTYPE_DEF.MT_SiCu Then
                If Wassercheck And (Display_Gesamtwassermenge <> 0) Then
                    Dim dDifferenz As Double
                    Dim sMsg As String

                    ' dDifferenz is merker minus the stored total. For example, 104 against 100
                    ' gives 4 and warns, 103 gives 3 and does not, and 200 against 100 gives 100.
                    dDifferenz = CDbl(merker) - CDbl(Display_Gesamtwassermenge)
                    ' Differences of up to 3 either way are taken over without asking.
                    If dDifferenz > 3 Or dDifferenz < -3 Then

                        If mod_Declare.CountryCode = "Deutsch" Then
                            sMsg = "Berechnete Wassermenge stimmt nicht mit der tatsächlichen überein, soll diese jetzt übernommen werden?"
                        Else
                            sMsg = "Calculated water quantity is differently, should we confirm it?"
                        End If

                        ' A True answer stores the computed value. A False answer puts the stored
                        ' total back into merker, so the text box shows the stored value too.
                        If FehlerMeldung.Fehler.sMeldung(FehlerMeldung.Fehler.Art.Warung, sMsg) Then
                            Display_Gesamtwassermenge = merker
                        Else
                            merker = Display_Gesamtwassermenge
                        End If

                        ' The total is passed as three digits, for example 45 as "045".
                        mod_Declare.DataCompare(Gesamtwassermenge, String.Format("{0:000}", Display_Gesamtwassermenge))
                    Else
                        Display_Gesamtwassermenge = merker
                        mod_Declare.DataCompare(Gesamtwassermenge, String.Format("{0:000}", Display_Gesamtwassermenge))
                    End If
                Else
                    ' A stored total of 0 is set directly on the field's m_strValue instead of
                    ' going through DataCompare.
                    If Display_Gesamtwassermenge = 0 Then
                        Display_Gesamtwassermenge = merker
                        Gesamtwassermenge.m_strValue = String.Format("{0:000}", Display_Gesamtwassermenge)
                    Else
                        Display_Gesamtwassermenge = merker
                        mod_Declare.DataCompare(Gesamtwassermenge, String.Format("{0:000}", Display_Gesamtwassermenge))
                    End If
                End If
                ' The text box uses "{0:0}" without padding, while the field value is padded to
                ' three digits.
                Me.tbWatersum.Text = String.Format("{0:0}", merker)
            End If

        Catch ex As Exception
            Call FehlerMeldung.Fehler.Meldung(FehlerMeldung.Fehler.Art.Laufzeit, "", ex.Message, ex.StackTrace)

        End Try
    End Sub
    ''' <summary>
    ''' Sets both columns of rows 0 to AnzMotorgruppen to -1, the mark for an empty interval that
    ''' calcintervals leaves alone.
    ''' </summary>
    Public Sub init_calcintervals(ByRef wzlz(,) As Integer)
        Dim j As Integer

        For j = 0 To AnzMotorgruppen
            wzlz(j, 0) = -1
            wzlz(j, 1) = -1
        Next

    End Sub
    ''' <summary>
    ''' Column 0 is a start and column 1 an end. Each row j is merged into every later row it
    ''' overlaps or lies inside, and is then cleared to -1. For example, [2,5] and [4,8] pass the
    ''' first test, row 1 becomes [2,8] and row 0 becomes [-1,-1].
    ''' </summary>
    Public Sub calcintervals(ByRef wzlz(,) As Integer)
        Dim wz, lz As Integer
        Dim j, k, i As Integer

        For j = 0 To AnzMotorgruppen
            wz = wzlz(j, 0)
            lz = wzlz(j, 1)
            k = 0
            ' The upper bound is fixed at 5, so the array needs at least six rows whatever
            ' AnzMotorgruppen is.
            For i = j + 1 To 5
                If (lz >= wzlz(i, 0)) And (lz <= wzlz(i, 1)) And (wz <= wzlz(i, 0)) Then
                    wzlz(i, 0) = wz
                    k = 1
                End If

                ' The later row's end is pushed out when j starts inside it and ends after it.
                If (wz >= wzlz(i, 0)) And (wz <= wzlz(i, 1)) And (lz >= wzlz(i, 1)) Then
                    wzlz(i, 1) = lz
                    k = 1
                End If

                ' If j contains the later row, the later row takes j's bounds.
                If (wz <= wzlz(i, 0)) And (lz >= wzlz(i, 1)) Then
                    wzlz(i, 0) = wz
                    wzlz(i, 1) = lz
                    k = 1
                End If
                ' If j lies inside the later row, nothing changes there, but j is still cleared.
                If (wz >= wzlz(i, 0)) And (lz <= wzlz(i, 1)) Then
                    k = 1
                End If
            Next
            ' k is an Integer used as a condition, so 1 means true.
            If k Then
                wzlz(j, 0) = -1
                wzlz(j, 1) = -1
            End If
        Next

    End Sub
    ''' <summary>
    ''' The local i is 0 at this point, so Mengenwert(0) is loaded from m_IData("Mengenwert_15_1").
    ''' String comparison treats an empty string as equal to Nothing, so an empty value also starts
    ''' the fill.
    ''' </summary>
    Public Sub calcMengenwerte()
        Dim i, j, k As Integer
        'Mengenwerte können so nur in "DosierungHeiss" bearbeitet werden (einzige Ausnahme ist "Parallaxe")
        Try

            Mengenwert(i) = m_IData("Mengenwert_15_1")

            If Mengenwert(i).m_strValue = Nothing Then
                ' Shafts run from 15 to AnzahlMainSchächte - 1. If that is below 15, the loop does
                ' nothing.
                k = newKurzbezeichner.AnzahlMainSchächte - 1

                'Mengenwerte = Mainschächte
                For j = 15 To k
                    ' Each pass loads one shaft's product values into Display_Mengenwert and
                    ' writes them into the same Mengenwert entries, so the values of the last
                    ' shaft read remain.
                    Call Produkt_Wertelesen(j, False)
                    For i = 0 To AnzMotoren
                        ' Writing "000" for a zero value makes the test below compare 0 with 0, so
                        ' it is not written again.
                        If Display_Mengenwert(i) = 0 Then
                            Mengenwert(i).m_strValue = "000"
                            Mengenwert(i).m_strChangedValue = "000"
                            Mengenwert(i).m_bChangeValue = True
                        End If

                        'Testen ob Wert nicht überschrieben wurde
                        If Convert.ToInt64(Mengenwert(i).m_strValue) <> Display_Mengenwert(i) Then
                            Mengenwert(i).m_strValue = String.Format("{0:000}", Display_Mengenwert(i))
                            Mengenwert(i).m_strChangedValue = String.Format("{0:000}", Display_Mengenwert(i))
                            Mengenwert(i).m_bChangeValue = True
                        End If
                    Next
                Next

            End If

        Catch ex As Exception

            Call FehlerMeldung.Fehler.Meldung(FehlerMeldung.Fehler.Art.Laufzeit, "", ex.Message, ex.StackTrace)
        End Try
    End Sub
    ''' <summary>
    ''' Returns the water amount as a rounded Integer, or 0 after an exception. Start_Motor is 1 for
    ''' types 1 and 2, MTP_KAFFEE2 for type 0, and otherwise keeps its default 0.
    ''' </summary>
    Private Function calc_Water_Instant(ByVal Produkttyp As Integer, ByVal Motornummer() As Integer, ByVal WZ() As Integer, ByVal LZ() As Double, ByVal DZ() As Integer) As Integer
        Dim i As Integer
        Dim k As Double
        Dim start As Integer
        Dim s_wasser, k_wasser, m_wasser, t_wasser, u_wasser, v_wasser, uni_wasser As Double
        Dim j As Double
        Dim Start_Motor As Integer
        Try
            s_wasser = 0.0
            If Produkttyp = 1 Then
                Start_Motor = 1
            ElseIf Produkttyp = 2 Then
                Start_Motor = 1
            ElseIf Produkttyp = 0 Then
                Start_Motor = MTP_KAFFEE2
            End If

            ' For CFS and CFT two motors are scanned up to the later end. Each step inside either
            ' window adds 0.01 once. For example, windows (1,3] and (2,4] give about 3.0, which is
            ' passed as 0.3.
            If Produkttyp = 0 And (mod_Declare.MachTyp = MACHTYPE_DEF.MT_CFS Or mod_Declare.MachTyp = MACHTYPE_DEF.MT_CFT) Then
                k = WZ(MTP_KAFFEE2) + LZ(MTP_KAFFEE2)   ' Kaffee 2
                If WZ(16) + LZ(16) > k Then k = WZ(16) + LZ(16)
                start = 0
                For j = 0 To k Step 0.01
                    If j > WZ(MTP_KAFFEE2) And j <= WZ(MTP_KAFFEE2) + LZ(MTP_KAFFEE2) Then  ' Kaffee 2
                        ' start takes the speed of the first motor found active and is used for
                        ' the whole time, even when a motor with another speed runs later.
                        If start = 0 Then start = DZ(MTP_KAFFEE2)
                        m_wasser += 0.01
                    ElseIf j > WZ(16) And j <= WZ(16) + LZ(16) Then   ' Kakao
                        If start = 0 Then start = DZ(16)
                        m_wasser += 0.01
                    End If
                Next

                If m_wasser > 0 Then
                    s_wasser = Kalibrierrechnung(Display_Motornummer(1), Display_Motornummer(1), start, m_wasser / 10)
                End If
            ElseIf Produkttyp = 0 And (mod_Declare.MachTyp = MACHTYPE_DEF.MT_CVS Or mod_Declare.MachTyp = MACHTYPE_DEF.MT_CVS_TS01) Then
                's.17508 - Nur Wasser aus Zuwahlen (Milch, Kakao, Topping, Wasser) wird gezählt - keine Kaffee-Mengte berechnen!
                t_wasser = Kalibrierrechnung(Motornummer(1), Motornummer(1), DZ(MTP_KAFFEE2), LZ(MTP_KAFFEE2) / 10)
                ' Each of the three motors is calibrated with its own speed and time, so
                ' overlapping run times count fully here, unlike in the scans.
                u_wasser = Kalibrierrechnung(Motornummer(1), Motornummer(1), DZ(MTP_UNI), LZ(MTP_UNI) / 10)
                v_wasser = Kalibrierrechnung(Motornummer(1), Motornummer(1), DZ(16), LZ(16) / 10)
                s_wasser = t_wasser + u_wasser + v_wasser
            ElseIf Produkttyp = 0 And (mod_Declare.MachTyp = MACHTYPE_DEF.MT_CVT Or mod_Declare.MachTyp = MACHTYPE_DEF.MT_CVT_KP Or mod_Declare.MachTyp = MACHTYPE_DEF.MT_HBU Or mod_Declare.MachTyp = MACHTYPE_DEF.MT_HPE) Then
                uni_wasser = 0.0
                k_wasser = 0.0
                ' The empty Then branch means a motor is left out if it is WV_WEISSER with
                ' HGF_ADDFRISCH allowed, or milk, or steam. Otherwise its water is calibrated.
                If ((Display_Zuwahlerlaubnis And HGF_ADDFRISCH And CInt(Motornummer(MTP_UNI) = WV_WEISSER)) Or CInt(Motornummer(MTP_UNI) = WV_MILCH) Or CInt(Motornummer(MTP_UNI) = WV_DAMPF)) Then
                Else
                    uni_wasser = Kalibrierrechnung(Motornummer(1), Motornummer(1), DZ(MTP_UNI), LZ(MTP_UNI) / 10)
                End If
                If ((Display_Zuwahlerlaubnis And HGF_ADDFRISCH And CInt(Motornummer(MTP_KAFFEE2) = WV_WEISSER)) Or CInt(Motornummer(MTP_KAFFEE2) = WV_MILCH) Or CInt(Motornummer(MTP_KAFFEE2) = WV_DAMPF)) Then
                Else
                    ' k is 0 here, so when the first motor is excluded, only the second motor can
                    ' set the scan limit.
                    k = WZ(MTP_KAFFEE2) + LZ(MTP_KAFFEE2)   ' Kaffee 2
                End If
                If WZ(16) + LZ(16) > k Then
                    If ((Display_Zuwahlerlaubnis And HGF_ADDFRISCH And CInt(Motornummer(16) = WV_WEISSER)) Or CInt(Motornummer(16) = WV_MILCH) Or CInt(Motornummer(16) = WV_DAMPF)) Then
                    Else
                        k = WZ(16) + LZ(16)
                    End If
                End If
                start = 0
                For j = 0 To k Step 0.01
                    ' The exclusion is checked again inside the scan, so an excluded motor adds no
                    ' time even when the other motor's window stretches k over it.
                    If j > WZ(MTP_KAFFEE2) And j <= WZ(MTP_KAFFEE2) + LZ(MTP_KAFFEE2) And (((Display_Zuwahlerlaubnis And HGF_ADDFRISCH And CInt(Motornummer(MTP_KAFFEE2) = WV_WEISSER)) Or CInt(Motornummer(MTP_KAFFEE2) = WV_MILCH) Or CInt(Motornummer(MTP_KAFFEE2) = WV_DAMPF)) = 0) Then  ' Kaffee 2
                        If start = 0 Then start = DZ(MTP_KAFFEE2)
                        m_wasser += 0.01
                    ElseIf j > WZ(16) And j <= WZ(16) + LZ(16) And (((Display_Zuwahlerlaubnis And HGF_ADDFRISCH And CInt(Motornummer(16) = WV_WEISSER)) Or CInt(Motornummer(16) = WV_MILCH) Or CInt(Motornummer(16) = WV_DAMPF)) = 0) Then   ' Kakao
                        If start = 0 Then start = DZ(16)
                        m_wasser += 0.01
                    End If
                Next

                If m_wasser > 0 Then
                    k_wasser = Kalibrierrechnung(Motornummer(1), Motornummer(1), start, m_wasser / 10)
                End If

                s_wasser = k_wasser + uni_wasser
            Else
                ' k becomes the latest end among water motors from Start_Motor on, every third
                ' index.
                For i = Start_Motor To AnzMotoren - 1 Step 3
                    If (WZ(i) + LZ(i)) > k And (Motornummer(i) <> WV_DUMMY) And (Motornummer(i) <> WV_MILCH) And (Motornummer(i) <> WV_DAMPF) Then
                        k = WZ(i) + LZ(i)
                    End If
                Next

                start = 0
                ' Here a window starts at the full wait time (j > WZ), not at half of it as in
                ' calc_watersum.
                For j = 0 To k Step 0.01
                    For i = Start_Motor To AnzMotoren - 1 Step 3
                        If (j > WZ(i) And j <= WZ(i) + LZ(i)) And (Motornummer(i) <> WV_DUMMY) And (Motornummer(i) <> WV_MILCH) And (Motornummer(i) <> WV_DAMPF) Then
                            If start = 0 Then start = DZ(i)
                            m_wasser += 0.01
                            Exit For
                        End If
                    Next
                Next

                If m_wasser > 0 Then
                    ' The cool calibration is chosen by Display_ProduktTyp, not by the Produkttyp
                    ' parameter.
                    If Display_ProduktTyp = 2 Then
                        s_wasser = Kalibrierrechnung_cool(Motornummer(1), start, m_wasser / 10)
                    Else
                        s_wasser = Kalibrierrechnung(Motornummer(1), Motornummer(1), start, m_wasser / 10)
                    End If
                End If

            End If

            ' CInt rounds half to even, so 12.5 gives 12 and 13.5 gives 14.
            calc_Water_Instant = CInt(s_wasser)

        Catch ex As Exception
            Call FehlerMeldung.Fehler.Meldung(FehlerMeldung.Fehler.Art.Laufzeit, "", ex.Message, ex.StackTrace)

        End Try

    End Function
End Class
