' Loads the hot-dosing control's working data from the parent form's data object and prepares the
' form for editing. The motor table is chosen by machine type and variant, then copied row by row
' into MotorBase. From MotorBase the code derives MotorGroupBase entries and links each group to
' its brewer, mixer, valve, cold valve and motor rows by shared PID. It then reads per-motor
' positions and texts, fills the product and sequence lists, and computes calibration factors for
' product motors and pumps. Counters, arrays and UI flags are reset along the way, so the method
' can be run again to reload everything.
Imports BasisModul
Imports ModulLantario.MainModul
Imports FehlerMeldung.Fehler

Partial Public Class DosierungHeiss
    Inherits System.Windows.Forms.UserControl

    Public Sub Dosierung_WerteLesen()

        Try
            Dim MotorIndex As Integer

            Dim i, j, Zahl, Menge, TeeWartezeit As Integer
            Dim MotorBaseType As Integer = 255
            Dim Textnummer As DataObj
            Dim MotorPosition As DataObj
            Dim case_Motor As Object
            Dim TmpMotor As Integer

            ' The parent form's data object is fetched only while obj is still Nothing; on later
            ' calls the existing m_IData is reused.
            If TypeOf Me.ParentForm Is Cis500 Then
                If obj Is Nothing Then
                    obj = CType(Me.ParentForm, Cis500)
                    If Not obj Is Nothing Then m_IData = obj.getDataObj()
                End If
            End If
            ' The frame caption is switched to the follow-up wording for every machine type
            ' outside the four listed, and the language is chosen from CountryCode.
            If MachTyp <> MACHTYPE_DEF.MT_CFS And MachTyp <> MACHTYPE_DEF.MT_CIS And MachTyp <> MACHTYPE_DEF.MT_CVS And _
                MachTyp <> MACHTYPE_DEF.MT_SiCu Then
                If CountryCode = "Deutsch" Then
                    fraSchwenkarmwartezeit.Text = "Nachlaufzeit:"
                Else
                    fraSchwenkarmwartezeit.Text = "Follow-up time:"
                End If
            End If
            If WahlTyp = Wahl_Typen.Touch_4x4 Then
            End If
            ' Lets pending window messages run before the long load that follows.
            System.Windows.Forms.Application.DoEvents()

            ' Called with the data object before any of the type-dependent reading below.
            Call CisTyp(m_IData)

            '------------------------ Motortab einlesen ------------------------
            SondereinstellungenG = m_IData.Item("SondereinstellungenG")
            ' Bitwise test: any nonzero result of the And counts as True, so two-point calibration
            ' is on whenever the HGF_ADDFRISCH bit is set.
            If Convert.ToInt32(SondereinstellungenG.m_strValue) And HGF_ADDFRISCH Then
                boolZweipunktKalib = True
            Else
                boolZweipunktKalib = False
            End If

            ' The counts are reduced by one because ReDim takes an upper bound; with MaxAnzMotore
            ' = 12, AnzMotoren = 11 and each ReDim(AnzMotoren) array has 12 slots, indexes 0 to
            ' 11.
            AnzProdukte = newKurzbezeichner.AnzahlMainSchächte - 1

            AnzMotoren = newKurzbezeichner.MaxAnzMotore - 1 ' CIS350: 12-1
            AnzMotorgruppen = newKurzbezeichner.MaxMotorgruppen - 1        ' letztes normale dummy 

            ' ReDim without Preserve discards any earlier contents, so every reload starts these
            ' per-motor arrays from default values.
            ReDim Motornummer(AnzMotoren)
            ReDim Wartezeit(AnzMotoren)
            ReDim WartezeitHigh(AnzMotoren)
            ReDim Laufzeit(AnzMotoren)
            ReDim LaufzeitHigh(AnzMotoren)
            ReDim Bezeichnung(AnzMotoren)
            ReDim Drehzahl(AnzMotoren)
            ReDim Mengenwert(AnzMotoren)
            ReDim ExtraMenge1(AnzMotoren)
            ReDim ExtraMenge2(AnzMotoren)
            ReDim Zuwahl(AnzMotoren)
            ReDim SeqIndex(AnzMotorgruppen)

            ReDim Display_Motornummer(AnzMotoren)
            ReDim Display_Wartezeit(AnzMotoren)
            ReDim Display_Drehzahl(AnzMotoren)
            ReDim Display_Mengenwert(AnzMotoren)
            ReDim Display_ExtraMenge1(AnzMotoren)
            ReDim Display_ExtraMenge2(AnzMotoren)
            ReDim Display_Laufzeit(AnzMotoren)
            ReDim Display_Bezeichnung(AnzMotoren)
            ReDim Display_Kalibrierfaktor(AnzMotoren)
            ReDim Display_Kalibriermenge(AnzMotoren)
            ReDim Display_Zuwahl(AnzMotoren)
            ReDim Display_ZweipunktKalib(AnzMotoren)
            ' Arrays sized by AnzMotorgruppen hold one entry per motor group, not per motor.
            ReDim Display_Extrazeit(AnzMotorgruppen)
            ReDim Display_Extra2Zeit(AnzMotorgruppen)
            ReDim Display_Extrazeiterlaubt(AnzMotorgruppen)
            ReDim Display_SeqIndex(AnzMotorgruppen)
            ReDim Display_ExtraProduktmenge(AnzMotorgruppen)
            ReDim Display_ExtraProduktmenge2(AnzMotorgruppen)
            ReDim MotorNames(AnzMotoren)
            ' Second dimension upper bound 2 gives three replacement-motor name columns per motor.
            ReDim ErsatzmotorNames(AnzMotoren, 2)

            strVariante = m_IData.Item("Variante").m_strValue
            ' On this machine type the variant alone decides between the 4x4 and 3x3 touch
            ' layouts.
            If MachTyp = MACHTYPE_DEF.MT_CVS_TS01 Then
                If strVariante = "6406" Then
                    WahlTyp = Wahl_Typen.Touch_4x4
                Else
                    WahlTyp = Wahl_Typen.Touch_3x3
                End If
            End If
            Zusatz = m_IData.Item("Zusatz")

            ' Picks the motor table class; unlisted machine types fall back to CisMotore1, and
            ' several types also branch on the variant string or on the HGF_ADDVANI bit of Zusatz.
            case_Motor = Nothing
            Select Case MachTyp
                Case MACHTYPE_DEF.MT_CIS500
                    case_Motor = New LanveTec.HGMotortab.CisExtMotore
                Case MACHTYPE_DEF.MT_CVS
                    case_Motor = New LanveTec.HGMotortab.CvsMotore
                Case MACHTYPE_DEF.MT_CVS_TS01
                    case_Motor = New LanveTec.HGMotortab.Cvs_TS01Motore
                Case MACHTYPE_DEF.MT_CIS350
                    If strVariante = "6401" Or strVariante = "7401" Or strVariante = "8501" Then
                        case_Motor = New LanveTec.HGMotortab.CisMotore2
                    Else
                        case_Motor = New LanveTec.HGMotortab.CisMotore1
                    End If
                Case MACHTYPE_DEF.MT_CVT
                    If strVariante = "5303" Then
                        case_Motor = New LanveTec.HGMotortab.CvtMotore2
                    Else
                        case_Motor = New LanveTec.HGMotortab.CvtMotore1
                    End If
                Case MACHTYPE_DEF.MT_CVT_KP
                    case_Motor = New LanveTec.HGMotortab.CvtKPMotore()
                Case MACHTYPE_DEF.MT_HBU
                    If Convert.ToInt32(Zusatz.m_strValue) And HGF_ADDVANI Then
                        case_Motor = New LanveTec.HGMotortab.HBUMotore_MS2012()
                    Else
                        case_Motor = New LanveTec.HGMotortab.HBUMotore()
                    End If
                Case MACHTYPE_DEF.MT_HPE
                    If PiaTyp = Piacere_Typen.Pia_SiamonieSmart Then
                        case_Motor = New LanveTec.HGMotortab.HSMMotore()
                    ElseIf strVariante = "1101" Then
                        case_Motor = New LanveTec.HGMotortab.HPEMotore_1101()
                    ElseIf strVariante = "2101" Then
                        case_Motor = New LanveTec.HGMotortab.HPEMotore_2101()
                    ElseIf strVariante = "2102" Then
                        case_Motor = New LanveTec.HGMotortab.HPEMotore_2102()
                    ElseIf strVariante = "2103" Then
                        case_Motor = New LanveTec.HGMotortab.HPEMotore_2103()
                    ElseIf strVariante.StartsWith("BARISTA") Then
                        If Convert.ToInt32(Zusatz.m_strValue) And HGF_ADDVANI Then
                            case_Motor = New LanveTec.HGMotortab.HBUMotore_MS2012()
                        Else
                            case_Motor = New LanveTec.HGMotortab.HBUMotore()
                        End If
                    End If
                Case MACHTYPE_DEF.MT_CIS
                    case_Motor = New LanveTec.HGMotortab.CisMotore1
                Case MACHTYPE_DEF.MT_CFS
                    case_Motor = New LanveTec.HGMotortab.CfsMotore
                Case MACHTYPE_DEF.MT_CFT
                    case_Motor = New LanveTec.HGMotortab.CftMotore
                Case MACHTYPE_DEF.MT_SiCu
                    case_Motor = New LanveTec.HGMotortab.SielCupMotore()
                Case Else
                    case_Motor = New LanveTec.HGMotortab.CisMotore1
            End Select

            ' Each table row is read by column: 0 type label, 1 motor number, 2 PID, 3 German
            ' name, 4 name for other languages, 5 wait time, 6 run time, 7 speed.
            For i = 0 To case_Motor.Motortab.GetLength(0) - 1
                ' A row whose label matches no case keeps the type of the previous row; before any
                ' match the type is still the initial 255.
                Select Case case_Motor.Motortab(i, 0)
                    Case "BRUHER"
                        MotorBaseType = md_BRUHER

                    Case "MIXER"
                        MotorBaseType = md_MIXER
                    Case "MOTORE"
                        MotorBaseType = md_MOTOR
                    Case "VENTILE WARM"
                        MotorBaseType = md_VENTIL
                    Case "VENTILE KALT"
                        MotorBaseType = md_KALTVENTIL
                    Case "VENTILE"
                        MotorBaseType = md_VENTIL
                    Case "DUMMYS"
                        MotorBaseType = md_DUMMY
                End Select
                With MotorBase(i)
                    .mNumber = case_Motor.Motortab(i, 1)
                    .mPID = case_Motor.Motortab(i, 2)
                    If CountryCode = "Deutsch" Then
                        .mName = case_Motor.Motortab(i, 3)
                    Else
                        .mName = case_Motor.Motortab(i, 4)
                    End If
                    .mType = MotorBaseType
                    .mPosition = 0
                    .mWarteZeit = CInt(case_Motor.Motortab(i, 5))
                    .mLaufZeit = CInt(case_Motor.Motortab(i, 6))
                    .mDrehzahl = CInt(case_Motor.Motortab(i, 7))
                    ' Only the dry-sugar motor gets the BZ_TROCKENZUCKER designation; every other
                    ' motor starts with 0.
                    If Not (MotorBase(i).mNumber = MTP_TROCKENZUCKER) Then
                        .mBezeichnung = 0
                    Else
                        .mBezeichnung = BZ_TROCKENZUCKER
                    End If
                End With
            Next i
            ' After a VB For loop i is one past the upper bound, so this stores the row count; a
            ' table with 30 rows gives MaxMotorBaseNum = 30.
            MaxMotorBaseNum = i

            'die mgb-ID's 
            MG_DummyID = -1
            ' -1 marks that no group of that kind was found; later code tests for it before using
            ' an ID.
            MGB_ZuckerID = -1
            MGB_WeisserID = -1
            MGB_ToppingID = -1
            MGB_UNIID = -1
            MGB_TrockenzuckerID = -1
            MGB_DummyID = -1
            MGB_BrewerID = -1
            MGB_MilchID = -1
            j = 0
            ' A row becomes a motor group if it is a motor, the WV_DUMMY dummy, or the milk or
            ' hot-water valve; qualifying rows get consecutive group indexes j in table order.
            For i = 0 To MaxMotorBaseNum - 1
                If (((MotorBase(i).mType = md_MOTOR) Or ((MotorBase(i).mType = md_DUMMY) And _
                    (MotorBase(i).mNumber = WV_DUMMY))) Or _
                    ((MotorBase(i).mType = md_VENTIL) And _
                    ((MotorBase(i).mNumber = WV_MILCH) Or (MotorBase(i).mNumber = WV_HWASSER)))) Then
                    MotorGroupBase(j).mName = MotorBase(i).mName
                    MotorGroupBase(j).mPID = MotorBase(i).mPID
                    If MotorBase(i).mNumber = MTP_ZUCKER Then
                        MGB_ZuckerID = j
                    ElseIf MotorBase(i).mNumber = MTP_WEISSER Then
                        MGB_WeisserID = j
                    ElseIf MotorBase(i).mNumber = MTP_TOPPING Then
                        MGB_ToppingID = j
                    ElseIf MotorBase(i).mNumber = MTP_UNI Then
                        MGB_UNIID = j
                    ElseIf MotorBase(i).mNumber = MTP_TROCKENZUCKER Then
                        MGB_TrockenzuckerID = j
                    ElseIf MotorBase(i).mNumber = WV_DUMMY Then
                        ' MG_DummyID holds the dummy's MotorBase index i, while MGB_DummyID holds
                        ' its group index j; the two differ whenever non-group rows come before
                        ' the dummy.
                        MG_DummyID = i
                        MGB_DummyID = j
                    ElseIf MotorBase(i).mNumber = MTP_KAFFEE1 And _
                        (MachTyp = MACHTYPE_DEF.MT_CVS Or MachTyp = MACHTYPE_DEF.MT_CVS_TS01 Or _
                         MachTyp = MACHTYPE_DEF.MT_CVT Or MachTyp = MACHTYPE_DEF.MT_CVT_KP Or _
                         MachTyp = MACHTYPE_DEF.MT_HBU Or MachTyp = MACHTYPE_DEF.MT_HPE) Then
                        ' The brewer group is set from the first coffee motor only for these
                        ' machine types; on HPE the second coffee motor also qualifies and, coming
                        ' later in the table, overwrites it.
                        MGB_BrewerID = j
                    ElseIf MotorBase(i).mNumber = MTP_KAFFEE2 And MachTyp = MACHTYPE_DEF.MT_HPE Then
                        MGB_BrewerID = j
                    ElseIf MotorBase(i).mNumber = WV_MILCH Then
                        MGB_MilchID = j
                    End If
                    j += 1
                End If
            Next i
            MaxMotorGroupBaseNum = j
            'die MotorID's in der MotorGruppenbase eintragen
            For j = 0 To MaxMotorGroupBaseNum - 1
                MotorGroupBase(j).mBruherId = MG_DummyID
                MotorGroupBase(j).mMixerId = MG_DummyID
                MotorGroupBase(j).mVentilId = MG_DummyID
                MotorGroupBase(j).mKaltVentilId = MG_DummyID
                MotorGroupBase(j).mMotorId = MG_DummyID
                For i = 0 To MaxMotorBaseNum - 1
                    If MotorBase(i).mPID = MotorGroupBase(j).mPID Then
                        If MotorBase(i).mType = md_BRUHER Then
                            MotorGroupBase(j).mBruherId = i
                        End If
                        If MotorBase(i).mType = md_MIXER Then
                            MotorGroupBase(j).mMixerId = i
                        End If
                        If MotorBase(i).mType = md_VENTIL Then
                            MotorGroupBase(j).mVentilId = i
                        End If
                        If MotorBase(i).mType = md_KALTVENTIL Then
                            MotorGroupBase(j).mKaltVentilId = i
                        End If
                        If MotorBase(i).mType = md_MOTOR Then
                            MotorGroupBase(j).mMotorId = i
                        End If
                    End If
                Next i
            Next j
            ' These overrides apply only when the table has a dummy; the dry-sugar group then
            ' keeps only its own motor link and all other roles point to the dummy.
            If Not (MG_DummyID = -1) Then
                If Not (MGB_TrockenzuckerID = -1) Then
                    MotorGroupBase(MGB_TrockenzuckerID).mBruherId = MG_DummyID
                    MotorGroupBase(MGB_TrockenzuckerID).mMixerId = MG_DummyID
                    MotorGroupBase(MGB_TrockenzuckerID).mVentilId = MG_DummyID
                    MotorGroupBase(MGB_TrockenzuckerID).mKaltVentilId = MG_DummyID
                    ' The motor used with dry sugar depends on the variant string, and unlisted
                    ' variants take the same value as the one given for variant 6405.
                    If strVariante = "6301" Then
                        TZ_Motor = WASSER3INDEX
                    ElseIf strVariante = "6402" Then
                        TZ_Motor = MTP_TOPPING
                    ElseIf strVariante = "6403" Then
                        TZ_Motor = MTP_KAFFEE2
                    ElseIf strVariante = "6405" Then
                        TZ_Motor = 15
                    ElseIf strVariante = "8402" Then
                        TZ_Motor = MTP_KAFFEE2
                    Else
                        TZ_Motor = 15
                    End If
                End If
                MotorGroupBase(MGB_DummyID).mBruherId = MG_DummyID
                MotorGroupBase(MGB_DummyID).mMixerId = MG_DummyID
                MotorGroupBase(MGB_DummyID).mVentilId = MG_DummyID
                MotorGroupBase(MGB_DummyID).mMotorId = MG_DummyID
                MotorGroupBase(MGB_DummyID).mKaltVentilId = MG_DummyID
            End If

            Dim UseScreen As Boolean
            MotorPosition = Nothing
            Textnummer = Nothing
            ' Siamoni Cup machines skip reading machine options, so their positions and
            ' alternative texts keep the values set above.
            If MachTyp <> MACHTYPE_DEF.MT_SiCu Then
                ' Maschinenoptionen einlesen
                For i = 0 To MaxMotorBaseNum - 1
                    MotorBase(i).mPosition = 0
                    MotorBase(i).mAlternativtext = 0
                    UseScreen = True
                    If MotorBase(i).mNumber <> MTP_TROCKENZUCKER Then
                        ' The key prefix comes from the motor number range (mixers up to 7, motors
                        ' from 9 below WV_DUMMY, valves from WV_KAFFEE1 below WV_HWASSER, cold
                        ' valves 67 to 74), and the key suffix is number + 1, so motor number 3
                        ' reads Mixer_4 and aTextnummer_4.
                        If MotorBase(i).mNumber <= 7 Then
                            MotorPosition = m_IData.Item("Mixer_" & CStr(MotorBase(i).mNumber + 1))
                            Textnummer = m_IData.Item("aTextnummer_" & CStr(MotorBase(i).mNumber + 1))
                        ElseIf MotorBase(i).mNumber >= 9 And _
                                MotorBase(i).mNumber < WV_DUMMY Then
                            MotorPosition = m_IData.Item("Motor_" & CStr(MotorBase(i).mNumber + 1))
                            Textnummer = m_IData.Item("aTextnummer_" & CStr(MotorBase(i).mNumber + 1))
                        ElseIf MotorBase(i).mNumber >= WV_KAFFEE1 And _
                                MotorBase(i).mNumber < WV_HWASSER Then
                            MotorPosition = m_IData.Item("Ventil_" & CStr(MotorBase(i).mNumber + 1))
                            Textnummer = m_IData.Item("aTextnummer_" & CStr(MotorBase(i).mNumber + 1))
                        ElseIf MotorBase(i).mNumber >= 67 And _
                                MotorBase(i).mNumber < 75 Then
                            MotorPosition = m_IData.Item("KaltVentil_" & CStr(MotorBase(i).mNumber + 1))
                            Textnummer = m_IData.Item("aTextnummer_" & CStr(MotorBase(i).mNumber + 1))
                        Else
                            ' Numbers outside these ranges are not taken from the screen data, and
                            ' their position stays 0.
                            UseScreen = False
                        End If
                        If Not (MotorPosition.m_strValue = Nothing) Then
                            If UseScreen Then
                                ' Values go through Int64 first and are then narrowed with CInt,
                                ' so a stored value outside the Integer range raises and is
                                ' reported by the outer Catch.
                                MotorBase(i).mPosition = CInt(Convert.ToInt64(MotorPosition.m_strValue))
                                MotorBase(i).mAlternativtext = CInt(Convert.ToInt64(Textnummer.m_strValue))
                            End If
                        ElseIf MachTyp = MACHTYPE_DEF.MT_CVS And MotorBase(i).mNumber = MTP_KAFFEE1 Then
                            MotorBase(i).mPosition = 9
                        End If
                    Else
                        'ohne TZ angehen und da steht es immer hinter einem anderen Produkt
                    End If
                Next
            Else
                'Siamoni Cup
            End If 'Siamoni Cup
            ' On HPE the MotorBase entry at index MTP_KAKAO holds the second coffee motor; if it
            ' still has no position it takes MTP_KAFFEE2 as its position.
            If (MachTyp = MACHTYPE_DEF.MT_HPE) And (MotorBase(MTP_KAKAO).mNumber = MTP_KAFFEE2) And (MotorBase(MTP_KAKAO).mPosition = 0) Then
                MotorBase(MTP_KAKAO).mPosition = MTP_KAFFEE2
            End If
            If CountryCode = "Deutsch" Then strZuwahl = "(ZW)" Else If CountryCode = "Englisch" Then strZuwahl = "(ADD)"

            '------- Ende Motortab einlesen--------------------

            Motor = -1
            Produktnummer = -1
            DisplayDiagrammFlag = False
            TabMotor.Enabled = False
            Label123.Visible = False    'Motorgruppe
            cboMotorgruppe.Visible = False
            Label29.Visible = False     'Ersatzmotortext
            cboErsatzMotor.Visible = False
            lbSeqIndex.Visible = False
            cbSeqIndex.Visible = False 'SeqIndex
            cbSeqIndex.Items.Clear()
            ' The sequence index list offers 0 through AnzMotorgruppen inclusive, one entry per
            ' group slot.
            For i = 0 To AnzMotorgruppen
                cbSeqIndex.Items.Add(i)
            Next i

            ' The products: shaft i has the short-identifier key 15 + i (as in ConvertProduktmengen).
            ' Produktanzeige keeps the short name per shaft ("???" without one); the cup shaft "BE"
            ' is no dosing product.
            cboProdukt.Items.Clear()
            ' Keys are the combo box index at the moment each product is added, so
            ' HGSelectedPZFeld maps a cboProdukt index straight to its PZFeld even when shafts are
            ' skipped.
            HGSelectedPZFeld.Clear()
            ReDim Produktanzeige(AnzProdukte)
            For i = 0 To AnzProdukte
                Produktanzeige(i) = "???"
                If newKurzbezeichner.HGKurzbezeichner.ContainsKey(CStr(15 + i)) Then
                    Produktanzeige(i) = newKurzbezeichner.HGKurzbezeichner(CStr(15 + i)).ProduktkurzbezeichnerDE
                    If Produktanzeige(i) <> "BE" Then
                        HGSelectedPZFeld.Add(cboProdukt.Items.Count, newKurzbezeichner.HGKurzbezeichner(CStr(15 + i)).PZFeld)
                        cboProdukt.Items.Add(Produktanzeige(i))
                    End If
                End If
            Next i

            'TextBoxen Extras ausblenden
            lbWatersumText.Visible = False
            tbWatersum.Visible = False
            lbWatersumUnit.Visible = False
            fraExtrasAllgemein.Visible = False

            Kaltwasseroption()

            ' These settings entries are kept in fields for use outside this method.
            HeissNorm = m_IData.Item("HeissteilNorm")
            HeissYAchse = m_IData.Item("HeissteilY-Achse")
            KaltNorm = m_IData.Item("KaltteilNorm")
            KaltYAchse = m_IData.Item("KaltteilY-Achse")
            GlobPumpendrehzahl = m_IData.Item("GlobPumpendrehzahl")

            ' Kalibrieren nach Produktmotor
            If MachTyp = MACHTYPE_DEF.MT_HPE Then
                TmpMotor = MTP_KAFFEE2
            Else
                TmpMotor = MTP_KAFFEE1
            End If
            ' The data entries are 1-based in their names and stored 0-based, but
            ' KalibrierFaktor_ProduktMotor is indexed by MotorIndex itself, so its slot 0 is never
            ' written here.
            For MotorIndex = 1 To TmpMotor
                KalLZ_Produkt(MotorIndex - 1) = m_IData.Item("KalLZ_ProduktMotor_" & MotorIndex)
                KalDZ_Produkt(MotorIndex - 1) = m_IData.Item("KalDZ_ProduktMotor_" & MotorIndex)
                KalMenge_Produkt(MotorIndex - 1) = m_IData.Item("KalMenge_ProduktMotor_" & MotorIndex)
                KalXMenge_Produkt(MotorIndex - 1) = m_IData.Item("KalXMenge_ProduktMotor_" & MotorIndex)
                Zahl = CInt(Convert.ToInt64(KalLZ_Produkt(MotorIndex - 1).m_strValue))
                Menge = CInt(Convert.ToInt64(KalDZ_Produkt(MotorIndex - 1).m_strValue))
                ' For motor 9 the stored speed is ignored and a fixed 100 is used.
                If (MotorIndex = 9) Then
                    Menge = 100
                End If
                TeeWartezeit = CInt(Convert.ToInt64(KalMenge_Produkt(MotorIndex - 1).m_strValue))
                ' A quantity with the HGF_SCHWAECHER bit set is treated as 0, which forces a zero
                ' factor below.
                If (TeeWartezeit And HGF_SCHWAECHER) <> 0 Then
                    TeeWartezeit = 0
                End If
                ' Any failure here, such as Int64 conversion errors or an overflow in Zahl *
                ' Menge, only sets this motor's factor to 0 and the loop goes on to the next
                ' motor.
                Try

                    ' With two-point calibration on and a nonzero extra quantity, the single-point
                    ' factor is not used and is stored as 0.
                    If (boolZweipunktKalib = True) And (Convert.ToInt64(KalXMenge_Produkt(MotorIndex - 1).m_strValue) <> 0) Then
                        KalibrierFaktor_ProduktMotor(MotorIndex) = 0                    'Produkt-Motoren der 4.CVT (Topping)
                    ElseIf ((Zahl > 0) And (Menge > 0) And (TeeWartezeit > 0)) Then
                        ' Quantity per run-time and speed unit; run time 50, speed 20 and quantity
                        ' 500 give 500 / (50 * 20) = 0.5.
                        KalibrierFaktor_ProduktMotor(MotorIndex) = TeeWartezeit / (Zahl * Menge) 'Faktor
                    Else
                        KalibrierFaktor_ProduktMotor(MotorIndex) = 0                    'Nullfaktor
                    End If
                Catch ex As Exception
                    KalibrierFaktor_ProduktMotor(MotorIndex) = 0
                End Try
            Next MotorIndex
            If MachTyp <> MACHTYPE_DEF.MT_SiCu Then
                ' When motor 9 got no factor from the new entries, the older grinder values are
                ' used instead.
                If KalibrierFaktor_ProduktMotor(9) = 0 Then 'Produktmotor Mühle CVT
                    KalLZOld_Mühle = m_IData.Item("KalLZOld_Muehle")
                    KalMengeOld_Mühle = m_IData.Item("KalMengeOld_Muehle")
                    Zahl = CInt(Convert.ToInt64(KalLZOld_Mühle.m_strValue))
                    Menge = 100
                    TeeWartezeit = CInt(Convert.ToInt64(KalMengeOld_Mühle.m_strValue))
                    ' Masking with &HBFFF clears bit 14 (&H4000) before the value is used; a
                    ' stored &H4064 becomes &H64 = 100.
                    TeeWartezeit = TeeWartezeit And &HBFFF
                    If (Zahl > 0) And (TeeWartezeit > 0) Then
                        ' With a fixed speed of 100, an old run time of 40 and a quantity of 100
                        ' give 100 / (40 * 100) = 0.025.
                        KalibrierFaktor_ProduktMotor(9) = TeeWartezeit / (Zahl * Menge) 'Faktor
                    End If
                End If
            End If
            ' Pump factors are computed only for machine types other than HPE and Siamoni Cup; for
            ' those two, the earlier values are kept.
            If MachTyp <> MACHTYPE_DEF.MT_HPE And MachTyp <> MACHTYPE_DEF.MT_SiCu Then
                'Kalibrierfaktor Pumpe mit Pumpendrehzahl
                'lese die Pumpentaktrate
                KalDZ_PumpeWarm = m_IData.Item("KalDZ_PumpeWarm")
                Menge = CInt(Convert.ToInt64(KalDZ_PumpeWarm.m_strValue))
                If (Menge > 0) Then
                    ' Floating-point division; a stored rate of 10 gives 150 / 90 ≈ 1.667, and a
                    ' rate of 0 or less leaves the factor at 0.
                    KalibrierFaktor_PumpeWarm = 150 / (9.0 * Menge)
                Else
                    KalibrierFaktor_PumpeWarm = 0
                End If

                KalDZ_PumpeKalt = m_IData.Item("KalDZ_PumpeKalt")
                Menge = CInt(Convert.ToInt64(KalDZ_PumpeKalt.m_strValue))
                If (Menge > 0) Then
                    KalibrierFaktor_PumpeKalt = 150 / (9.0 * Menge)
                Else
                    KalibrierFaktor_PumpeKalt = 0
                End If

                ' The reserve pump entry is only stored; no factor is computed from it here.
                KalDZ_PumpeReserve = m_IData.Item("KalDZ_PumpeReserve")
            End If
            ' Kalibrieren nach Produktmotor Ende

            Gadget_Mousebuttondownflag = False
            TestStatus = TS_Def.OK
            TSFlag_WZLZ = False
            TSFlag_WZ = False
            TSFlag_LZ = False
            TSFlag_ZuwahlWZLZ = False
            TSFlag_BrewZuwahlMax = False
            TSFlag_Preinfusion = False
            TSFlag_Warning = False

            ' The start flags are set and the perform flags cleared, so the next wait-time or
            ' run-time edit begins in its start state.
            boolWartezeitänderungStart = True
            boolLaufzeitänderungStart = True
            boolLaufzeitänderungDurchführen = False
            boolWartezeitänderungDurchführen = False

            ' The second extra speed and the first extra run-time and quantity-step frames are
            ' shown only when boolExtraNeu is set.
            If boolExtraNeu = True Then
                DrehzahlExtra2.Visible = True
                fraExtraLaufzeit1.Visible = True
                fraExtraMengenstep1.Visible = True
            Else
                DrehzahlExtra2.Visible = False
                fraExtraLaufzeit1.Visible = False
                fraExtraMengenstep1.Visible = False
            End If

        Catch ex As Exception
            ' Any exception ends the load at the failing step and is reported with its message and
            ' stack trace, so values from later steps keep their earlier state.
            Meldung(Art.Fehler, "", ex.Message, ex.StackTrace)
        End Try

    End Sub


End Class                                               'Class DosierungsHeiss()
