Imports BasisModul
Imports FehlerMeldung

Partial Public Class DosierungHeiss

    ' The dosing calculations and the read-in of one product. Times in the Display_ arrays are in
    ' tenths of a second, product quantities in tenths of a gram, water in ml.

#Region "Kalibrierung"

    ''' <summary>
    ''' Water in ml that the valve Motor lets through in Laufzeit seconds at the pump speed Drehzahl.
    ''' The pump calibration (KalDZ_Pumpe*) gives 150 ml in LZ_Norm seconds at its speed. A cold
    ''' first valve (Motor1) means the cold pump; milk runs slower, in LZ_Norm_Milch instead of
    ''' LZ_Norm.
    ''' </summary>
    Private Function Kalibrierrechnung(ByVal Motor1 As Integer, ByVal Motor As Integer, ByVal Drehzahl As Integer, ByVal Laufzeit As Double) As Double
        If Motor1 = WV_KALTVENTIL Or Motor1 = WV_KALT2 Then Return Kalibrierrechnung_cool(Motor1, Drehzahl, Laufzeit)
        Dim Menge As Double = KalibrierFaktor_PumpeWarm * Drehzahl * Laufzeit
        If Motor = WV_MILCH Then Menge = Menge * LZ_Norm / LZ_Norm_Milch
        Return Menge
    End Function

    ''' <summary>Cold water in ml for Laufzeit seconds at the cold pump's speed Drehzahl.</summary>
    Private Function Kalibrierrechnung_cool(ByVal Motor1 As Integer, ByVal Drehzahl As Integer, ByVal Laufzeit As Double) As Double
        Return KalibrierFaktor_PumpeKalt * Drehzahl * Laufzeit
    End Function

    ''' <summary>
    ''' The two calibration points of the product motor at KalibIndex (its position - 1): KalMenge
    ''' at the speed KalDZ and KalXMenge at full speed (100), both in the run time KalLZ. Gives the
    ''' quantity per tenth of a second as a + b * speed.
    ''' </summary>
    Private Sub Zweipunktgerade(ByVal KalibIndex As Integer, ByRef a As Double, ByRef b As Double)
        Dim LZ As Double = Val(KalLZ_Produkt(KalibIndex).m_strValue)
        Dim DZ As Double = Val(KalDZ_Produkt(KalibIndex).m_strValue)
        Dim Menge As Double = Val(KalMenge_Produkt(KalibIndex).m_strValue)
        Dim XMenge As Double = Val(KalXMenge_Produkt(KalibIndex).m_strValue)
        If DZ = 100 Then
            b = Menge / (LZ * DZ)
        Else
            b = (XMenge - Menge) / (100 - DZ) / LZ
        End If
        a = Menge / LZ - b * DZ
    End Sub

    ''' <summary>Quantity (tenths of a gram) for Laufzeit (tenths of a second) at Drehzahl.</summary>
    Private Function Produkt_CalcZweipunktMenge(ByVal KalibIndex As Integer, ByVal Laufzeit As Double, ByVal Drehzahl As Integer) As Integer
        Dim a, b As Double
        Try
            Zweipunktgerade(KalibIndex, a, b)
            Return CInt(Math.Max(Laufzeit * (a + b * Drehzahl), 0))
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Fehler, "", ex.Message, ex.StackTrace)
        End Try
    End Function

    ''' <summary>Speed that doses Menge in Laufzeit (the inverse of Produkt_CalcZweipunktMenge).</summary>
    Private Function Produkt_CalcZweipunktDZ(ByVal KalibIndex As Integer, ByVal Menge As Double, ByVal Laufzeit As Double) As Integer
        Dim a, b As Double
        Try
            Zweipunktgerade(KalibIndex, a, b)
            Return CInt((Menge / Laufzeit - a) / b)
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Fehler, "", ex.Message, ex.StackTrace)
        End Try
    End Function

    ''' <summary>Run time (tenths of a second) that doses Menge at Drehzahl.</summary>
    Private Function Produkt_CalcZweipunktLZ(ByVal KalibIndex As Integer, ByVal Menge As Double, ByVal Drehzahl As Integer) As Double
        Dim a, b As Double
        Try
            Zweipunktgerade(KalibIndex, a, b)
            Return Menge / (a + b * Drehzahl)
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Fehler, "", ex.Message, ex.StackTrace)
        End Try
    End Function

    ''' <summary>
    ''' Calibration factor, kind and quantity of every slot of the product shown: product motors from
    ''' the calibration of their position (speed 100 for the coffee motor 9 that runs before its
    ''' valve), valves from the pump calibration (Display_Kalibriermenge in tenths of a ml).
    ''' </summary>
    Private Sub Produkt_CalcKalibriermenge(ByVal Produktnummer As Integer)
        Dim i, Pos, DZ As Integer
        Try
            If Produktnummer = -1 Then Exit Sub
            For i = 0 To AnzMotoren
                Display_Kalibrierfaktor(i) = 0
                Display_ZweipunktKalib(i) = False
                Display_Kalibriermenge(i) = 0
                If Display_Motornummer(i) = WV_DUMMY Then Continue For
                If i Mod 3 = 2 Then
                    Pos = Get_MotorPosition(Display_Motornummer(i))
                    If Pos > 0 And Pos <= KalXMenge_Produkt.Length Then
                        Display_Kalibrierfaktor(i) = KalibrierFaktor_ProduktMotor(Pos)
                        If Not IsNothing(KalXMenge_Produkt(Pos - 1)) Then Display_ZweipunktKalib(i) = boolZweipunktKalib And Val(KalXMenge_Produkt(Pos - 1).m_strValue) <> 0
                    End If
                    If (Display_ProduktTyp = 0 Or Display_ProduktTyp = 16 Or Display_ProduktTyp = 32) And Display_Motornummer(i) = MTP_KAFFEE1 And MachTyp <> MACHTYPE_DEF.MT_CFS And MachTyp <> MACHTYPE_DEF.MT_CFT Then
                        DZ = 100
                    Else
                        DZ = Display_Drehzahl(i)
                    End If
                    If Display_ZweipunktKalib(i) Then
                        Display_Kalibriermenge(i) = Produkt_CalcZweipunktMenge(Pos - 1, Display_Laufzeit(i), DZ)
                    Else
                        Display_Kalibriermenge(i) = CInt(Math.Round(Display_Kalibrierfaktor(i), 3) * Display_Laufzeit(i) * DZ)
                    End If
                ElseIf i Mod 3 = 1 Then
                    If Display_ProduktTyp = PT_COLD Then
                        Display_Kalibrierfaktor(i) = KalibrierFaktor_PumpeKalt
                    Else
                        Display_Kalibrierfaktor(i) = KalibrierFaktor_PumpeWarm
                    End If
                    Display_Kalibriermenge(i) = 10 * calc_Water_Instant(i)
                End If
            Next
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Fehler, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Water (ml) of the valve of the motor group shown, from its run time: flowmeter machines count
    ''' two pulses a tenth of a second (no water for the whitener valve with fresh milk), the others
    ''' use the pump calibration. Also noted as the valve's Display_Kalibriermenge.
    ''' </summary>
    Private Function TeilProdukt_CalcKalibriermenge() As Integer
        Dim v As Integer = Motor + 1
        Dim Menge As Integer
        Try
            If Display_Motornummer(v) = WV_DUMMY Then Return 0
            If MachTyp = MACHTYPE_DEF.MT_CVT Or MachTyp = MACHTYPE_DEF.MT_CVT_KP Or MachTyp = MACHTYPE_DEF.MT_HBU Or MachTyp = MACHTYPE_DEF.MT_HPE Then
                If (Display_Zuwahlerlaubnis And HGF_ADDFRISCH) <> 0 And Display_Motornummer(v) = WV_WEISSER Then
                    Menge = 0
                ElseIf Display_Motornummer(v) = WV_MILCH Then
                    Menge = calc_Water_Instant(v)
                Else
                    Menge = CInt(Display_Laufzeit(v) * 2)
                End If
            ElseIf (MachTyp = MACHTYPE_DEF.MT_CVS Or MachTyp = MACHTYPE_DEF.MT_CVS_TS01) And (Display_ProduktTyp = 0 Or Display_ProduktTyp = 16 Or Display_ProduktTyp = 32) And (Display_Motornummer(Motor + 2) = MTP_KAFFEE1 Or Motor = 3) Then
                Menge = CInt(Display_Laufzeit(v) * 2)
            Else
                Menge = calc_Water_Instant(v)
            End If
            Display_Kalibriermenge(v) = 10 * Menge
            Return Menge
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Fehler, "", ex.Message, ex.StackTrace)
        End Try
    End Function

    ''' <summary>Water (ml) of all valves of the product shown, as they run together.</summary>
    Private Function calc_Water_Instant() As Integer
        Dim WZ(AnzMotoren) As Integer
        For i As Integer = 0 To AnzMotoren
            WZ(i) = CInt(Display_Wartezeit(i))
        Next
        ' The brew variants (&H10, &H20) are brew products.
        Return calc_Water_Instant(Display_ProduktTyp And &HF, Display_Motornummer, WZ, Display_Laufzeit, Display_Drehzahl)
    End Function

    ''' <summary>Water (ml) of the one valve at Index, from its run time and speed.</summary>
    Private Function calc_Water_Instant(ByVal Index As Integer) As Integer
        If Display_ProduktTyp = PT_COLD Then
            Return CInt(Kalibrierrechnung_cool(Display_Motornummer(1), Display_Drehzahl(Index), Display_Laufzeit(Index) / 10))
        End If
        Return CInt(Kalibrierrechnung(Display_Motornummer(1), Display_Motornummer(Index), Display_Drehzahl(Index), Display_Laufzeit(Index) / 10))
    End Function

#End Region

#Region "Zuwahlen"

    ''' <summary>
    ''' The add-on permissions (HGF_*) that follow from a motor group's extras: its extra time makes
    ''' the product stronger/weaker (group 0), sugar (group 1) or whitener (group 2) steppable, the
    ''' mocha bit of group 0 allows mocha. The sugar and whitener add-ons exist while their motors do.
    ''' HPE sets its permissions in the list clbZuwahlen.
    ''' </summary>
    Private Sub Produkt_CalcZuwahlerlaubnis(ByVal Motorgruppe As Integer)
        Dim Bits As Integer
        Try
            If MachTyp = MACHTYPE_DEF.MT_HPE Or Motorgruppe < 0 Then Exit Sub
            Select Case Motorgruppe
                Case 0 : Bits = HGF_ST_SCH
                Case 1 : Bits = HGF_ZUSTONLY
                Case 2 : Bits = HGF_MISTONLY
            End Select
            If (Display_Extrazeiterlaubt(Motorgruppe) And 1) <> 0 Then
                Display_Zuwahlerlaubnis = Display_Zuwahlerlaubnis Or Bits
            Else
                Display_Zuwahlerlaubnis = Display_Zuwahlerlaubnis And Not Bits
            End If
            If Motorgruppe = 0 Then
                If (Display_Extrazeiterlaubt(0) And 2) <> 0 Then
                    Display_Zuwahlerlaubnis = Display_Zuwahlerlaubnis Or HGF_MOKKA
                Else
                    Display_Zuwahlerlaubnis = Display_Zuwahlerlaubnis And Not HGF_MOKKA
                End If
            End If
            If Display_Motornummer(5) <> WV_DUMMY Then
                Display_Zuwahlerlaubnis = Display_Zuwahlerlaubnis Or HGF_ADDZUCK
            Else
                Display_Zuwahlerlaubnis = Display_Zuwahlerlaubnis And Not HGF_ADDZUCK
            End If
            If Display_Motornummer(8) <> WV_DUMMY Then
                Display_Zuwahlerlaubnis = Display_Zuwahlerlaubnis Or HGF_ADDMILCH
            Else
                Display_Zuwahlerlaubnis = Display_Zuwahlerlaubnis And Not HGF_ADDMILCH
            End If
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Fehler, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Where the add-on of group 1 (sugar, slot 5) of a brew product is mixed: -1 without the add-on,
    ''' else as CalcBrewer_PositionZuwahl2 finds it for the group 2 mixer.
    ''' </summary>
    Private Function CalcBrewer_PositionZuwahl1() As Integer
        If Display_Motornummer(5) = WV_DUMMY Then Return -1
        Return CalcBrewer_Position()
    End Function

    ''' <summary>Where the add-on of group 2 (slot 8) of a brew product is mixed; -1 without it.</summary>
    Private Function CalcBrewer_PositionZuwahl2() As Integer
        If Display_Motornummer(8) = WV_DUMMY Then Return -1
        Return CalcBrewer_Position()
    End Function

    ''' <summary>
    ''' The add-ons of a brew product are mixed in the group 2 mixer (slot 6): the instant group 3..n
    ''' that shares that mixer, else 8 when group 2 has its own water (slot 7), else 6 (no water of
    ''' its own); -1 without a mixer.
    ''' </summary>
    Private Function CalcBrewer_Position() As Integer
        If Display_Motornummer(6) = WV_DUMMY Then Return -1
        For g As Integer = 3 To AnzMotorgruppen
            If Display_Motornummer(g * 3) = Display_Motornummer(6) Then Return g
        Next
        If Display_Motornummer(7) <> WV_DUMMY Then Return 8
        Return 6
    End Function

#End Region

#Region "Produktdaten"

    ''' <summary>The data entry Schlüssel; one the machine type does not hold stays outside the data set.</summary>
    Private Function Datenobjekt(ByVal Schlüssel As String) As DataObj
        Dim Objekt As DataObj = m_IData(Schlüssel)
        If Objekt Is Nothing Then Objekt = New DataObj With {.m_strId = Schlüssel}
        Return Objekt
    End Function

    Private Shared Function Zahl(ByVal Objekt As DataObj) As Integer
        Return CInt(Val(Objekt.m_strValue))
    End Function

    ''' <summary>
    ''' Reads the dosing of product Produktnummer ("Motornummer_&lt;Produkt&gt;_&lt;Slot 1..&gt;",
    ''' "SeqIndex_&lt;Produkt&gt;_&lt;Gruppe 1..&gt;", "ExtraZeit1_&lt;Produkt&gt;" ...) into the
    ''' Display_ arrays; times are low byte + 256 * high byte. Product quantities not stored yet are
    ''' taken from the calibration; MitUmrechnung converts all calibrated ones (GetChanges then
    ''' finds them as edits).
    ''' </summary>
    Private Sub Produkt_Wertelesen(ByVal Produktnummer As Integer, ByVal MitUmrechnung As Boolean)
        Dim i As Integer
        Dim P As String = CStr(Produktnummer)
        Try
            ProduktTyp = Datenobjekt("ProduktTyp_" & P)
            Display_ProduktTyp = Zahl(ProduktTyp)
            For i = 0 To AnzMotoren
                Dim n As String = "_" & P & "_" & CStr(i + 1)
                Motornummer(i) = Datenobjekt("Motornummer" & n)
                Wartezeit(i) = Datenobjekt("Wartezeit" & n)
                WartezeitHigh(i) = Datenobjekt("WartezeitHigh" & n)
                Laufzeit(i) = Datenobjekt("Laufzeit" & n)
                LaufzeitHigh(i) = Datenobjekt("LaufzeitHigh" & n)
                Drehzahl(i) = Datenobjekt("Drehzahl" & n)
                Mengenwert(i) = Datenobjekt("Mengenwert" & n)
                ExtraMenge1(i) = Datenobjekt("ExtraMenge1" & n)
                ExtraMenge2(i) = Datenobjekt("ExtraMenge2" & n)
                Zuwahl(i) = Datenobjekt("Zuwahl" & n)
                Bezeichnung(i) = Datenobjekt("Bezeichnung" & n)
                Display_Motornummer(i) = Zahl(Motornummer(i))
                Display_Wartezeit(i) = Zahl(WartezeitHigh(i)) * 256 + Zahl(Wartezeit(i))
                Display_Laufzeit(i) = Zahl(LaufzeitHigh(i)) * 256 + Zahl(Laufzeit(i))
                Display_Drehzahl(i) = Zahl(Drehzahl(i))
                Display_Mengenwert(i) = Zahl(Mengenwert(i))
                Display_ExtraMenge1(i) = Zahl(ExtraMenge1(i))
                Display_ExtraMenge2(i) = Zahl(ExtraMenge2(i))
                Display_Zuwahl(i) = Zahl(Zuwahl(i))
                Display_Bezeichnung(i) = Zahl(Bezeichnung(i))
            Next

            ExtraZeit1 = Datenobjekt("ExtraZeit1_" & P) : ExtraZeit2 = Datenobjekt("ExtraZeit2_" & P) : ExtraZeit3 = Datenobjekt("ExtraZeit3_" & P)
            ExtraZeit4 = Datenobjekt("ExtraZeit4_" & P) : ExtraZeit5 = Datenobjekt("ExtraZeit5_" & P) : ExtraZeit6 = Datenobjekt("ExtraZeit6_" & P)
            Extra2Zeit1 = Datenobjekt("Extra2Zeit1_" & P) : Extra2Zeit2 = Datenobjekt("Extra2Zeit2_" & P) : Extra2Zeit3 = Datenobjekt("Extra2Zeit3_" & P)
            Extra2Zeit4 = Datenobjekt("Extra2Zeit4_" & P) : Extra2Zeit5 = Datenobjekt("Extra2Zeit5_" & P) : Extra2Zeit6 = Datenobjekt("Extra2Zeit6_" & P)
            ExtraZeit1Erlaubt = Datenobjekt("ExtraZeit1Erlaubt_" & P) : ExtraZeit2Erlaubt = Datenobjekt("ExtraZeit2Erlaubt_" & P) : ExtraZeit3Erlaubt = Datenobjekt("ExtraZeit3Erlaubt_" & P)
            ExtraZeit4Erlaubt = Datenobjekt("ExtraZeit4Erlaubt_" & P) : ExtraZeit5Erlaubt = Datenobjekt("ExtraZeit5Erlaubt_" & P) : ExtraZeit6Erlaubt = Datenobjekt("ExtraZeit6Erlaubt_" & P)
            Dim Extra() As DataObj = {ExtraZeit1, ExtraZeit2, ExtraZeit3, ExtraZeit4, ExtraZeit5, ExtraZeit6}
            Dim Extra2() As DataObj = {Extra2Zeit1, Extra2Zeit2, Extra2Zeit3, Extra2Zeit4, Extra2Zeit5, Extra2Zeit6}
            Dim Erlaubt() As DataObj = {ExtraZeit1Erlaubt, ExtraZeit2Erlaubt, ExtraZeit3Erlaubt, ExtraZeit4Erlaubt, ExtraZeit5Erlaubt, ExtraZeit6Erlaubt}
            For i = 0 To AnzMotorgruppen
                SeqIndex(i) = Datenobjekt("SeqIndex_" & P & "_" & CStr(i + 1))
                Display_SeqIndex(i) = Zahl(SeqIndex(i))
                If i < Extra.Length Then
                    Display_Extrazeit(i) = Zahl(Extra(i))
                    Display_Extra2Zeit(i) = Zahl(Extra2(i))
                    Display_Extrazeiterlaubt(i) = Zahl(Erlaubt(i))
                End If
                Display_ExtraProduktmenge(i) = Display_ExtraMenge1(i * 3 + 2)
                Display_ExtraProduktmenge2(i) = Display_ExtraMenge2(i * 3 + 2)
            Next

            Gesamtwassermenge = Datenobjekt("Gesamtwassermenge_" & P)
            Zuwahlerlaubnis = Datenobjekt("Zuwahlerlaubnis_" & P)
            ZuwahlerlaubnisLow = Datenobjekt("ZuwahlerlaubnisLow_" & P)
            Kannenverkäufe = Datenobjekt("Kannenverkaeufe_" & P)
            Schwenkarmwartezeit = Datenobjekt("Schwenkarmwartezeit_" & P)
            Wasserreduzierwert = Datenobjekt("Wasserreduzierwert_" & P)
            Spezialflag = Datenobjekt("Spezialflag_" & P)
            WasserwertMokka1 = Datenobjekt("WasserwertMokka1_" & P)
            WasserwertMokka2 = Datenobjekt("WasserwertMokka2_" & P)
            WasserwertMokka3 = Datenobjekt("WasserwertMokka3_" & P)
            Druckwert1 = Datenobjekt("Druckwert1_" & P)
            Druckwert2 = Datenobjekt("Druckwert2_" & P)
            Druckwert3 = Datenobjekt("Druckwert3_" & P)
            Vordosierwassermenge = Datenobjekt("Vordosierwassermenge_" & P)
            Vordosierlaufzeit = Datenobjekt("Vordosierlaufzeit_" & P)
            For i = 0 To Ventilwasserlaufzeit.Length - 1
                Ventilwasserlaufzeit(i) = Datenobjekt("Ventilwasserlaufzeit_" & CStr(i + 1))
            Next
            Display_Gesamtwassermenge = Zahl(Gesamtwassermenge)
            Display_Zuwahlerlaubnis = Zahl(Zuwahlerlaubnis)
            Display_ZuwahlerlaubnisLow = Zahl(ZuwahlerlaubnisLow)
            Display_Kannenverkäufe = Zahl(Kannenverkäufe)
            Display_Schwenkarmwartezeit = Zahl(Schwenkarmwartezeit)
            Display_Wasserreduzierwert = Zahl(Wasserreduzierwert)
            Display_Spezialflag = Zahl(Spezialflag)
            Display_Wasserwertmokka1 = Zahl(WasserwertMokka1)
            Display_Wasserwertmokka2 = Zahl(WasserwertMokka2)
            Display_Wasserwertmokka3 = Zahl(WasserwertMokka3)
            Display_Druckwert(0) = Zahl(Druckwert1)
            Display_Druckwert(1) = Zahl(Druckwert2)
            Display_Druckwert(2) = Zahl(Druckwert3)
            Display_Vordosierwassermenge = Zahl(Vordosierwassermenge)
            Display_Vordosierlaufzeit = Zahl(Vordosierlaufzeit)

            Produkt_CalcKalibriermenge(Produktnummer)
            For i = 2 To AnzMotoren Step 3
                If Display_Kalibrierfaktor(i) <> 0 Or Display_ZweipunktKalib(i) Then
                    If MitUmrechnung Or String.IsNullOrEmpty(Mengenwert(i).m_strValue) Then Display_Mengenwert(i) = Display_Kalibriermenge(i)
                End If
            Next

            Select Case Display_ProduktTyp And &HF
                Case PT_BREW : lblProdukttyp.Text = tsmBrüh.Text
                Case PT_INSTANT : lblProdukttyp.Text = tsmInstant.Text
                Case PT_COLD : lblProdukttyp.Text = tsmKalt.Text
            End Select
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Fehler, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>With Zusatz bit 4 the machine has still cold water, with bit 8 carbonated cold water.</summary>
    Private Sub Kaltwasseroption()
        Try
            MitKaltwasser = (Zahl(Zusatz) And 4) <> 0
            MitCarbonKaltwasser = (Zahl(Zusatz) And 8) <> 0
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Fehler, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

#End Region

#Region "Motorgruppe"

    ''' <summary>
    ''' Shows the motor group chosen in cboMotorgruppe (Motor = its first slot) and offers every motor
    ''' group of the machine as replacement in cboErsatzMotor.
    ''' </summary>
    Public Sub Change_Motorgruppe()
        Try
            If cboMotorgruppe.SelectedIndex = -1 Or Produktnummer = -1 Then Exit Sub
            intMotorgruppe = cboMotorgruppe.SelectedIndex
            Motor = intMotorgruppe * 3
            cboErsatzMotor.Items.Clear()
            For j As Integer = 0 To Math.Min(MaxMotorGroupBaseNum, Ersatzmotor.Length) - 1
                Ersatzmotor(j).mMotorGroupId = j
                cboErsatzMotor.Items.Add(MotorGroupBase(j).mName)
            Next
            Display_Motorgruppe(Motor)
            If MachTyp = MACHTYPE_DEF.MT_SiCu Then
                Label29.Visible = False
                cboErsatzMotor.Visible = False
            End If
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Fehler, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>Twin of calc_DrehzahlExtra1 for the second extra speed (weaker / step 2).</summary>
    Private Sub calc_DrehzahlExtra2(ByVal MitEintrag As Boolean)
        Dim iMotorPos As Integer
        Try
            If Display_Kalibrierfaktor(Motor + 2) <> 0 Or Display_ZweipunktKalib(Motor + 2) = True Then
                If boolExtraNeu = True Then
                    If boolZweipunktKalib = True And Display_ZweipunktKalib(Motor + 2) = True Then
                        iMotorPos = Get_MotorPosition(Display_Motornummer(Motor + 2))
                        Display_ExtraProduktmenge2(Motor \ 3) = Produkt_CalcZweipunktMenge(iMotorPos - 1, Display_Laufzeit(Motor + 2), Display_Extra2Zeit(Motor \ 3))
                    Else
                        Display_ExtraProduktmenge2(Motor \ 3) = Math.Round(Math.Round(Display_Kalibrierfaktor(Motor + 2), 3) * Display_Extra2Zeit(Motor \ 3) * Display_Laufzeit(Motor + 2))
                    End If
                Else
                    If boolZweipunktKalib = True And Display_ZweipunktKalib(Motor + 2) = True Then
                        iMotorPos = Get_MotorPosition(Display_Motornummer(Motor + 2))
                        Display_ExtraProduktmenge2(Motor \ 3) = Produkt_CalcZweipunktMenge(iMotorPos - 1, Display_Laufzeit(Motor + 2), Display_Drehzahl(Motor + 2) + Display_Extra2Zeit(Motor \ 3))
                    Else
                        Display_ExtraProduktmenge2(Motor \ 3) = Math.Round(Math.Round(Display_Kalibrierfaktor(Motor + 2), 3) * (Display_Drehzahl(Motor + 2) + Display_Extra2Zeit(Motor \ 3)) * Display_Laufzeit(Motor + 2))
                    End If
                End If
                If MitEintrag = True Then dupExtraProduktMenge2.Value = CDec(Display_ExtraProduktmenge2(Motor \ 3) / 10)
            End If
            Display_ExtraMenge2(Motor + 2) = Display_ExtraProduktmenge2(Motor \ 3)
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Fehler, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

#End Region

End Class
