' Turns event codes and comma-separated status lines into readable German or English messages,
' with an occurred or resolved state and, for device groups, an out-of-service flag. The
' constructor fills four string tables. It then copies the two six-column tables into dictionaries
' keyed by device group, such as "G5_32"; after that the lookup methods only read them. Allgemein
' and HGSonstigeMeldung scan a three-column code table, or pass numbered code families to
' MyResourcetext, and then replace placeholders such as (x), (y) or (b) with fields 1 to 3 of the
' status line. HGGerätemeldung and EA2Fehlermeldung look the group up in the dictionaries and
' report the code column chosen by EvaState, while CountryCode decides between the German and
' English columns.
Option Explicit On 

Imports System.Globalization

''' <summary>
''' Holds the message tables and the lookups over them. An instance is filled once in its
''' constructor and is only read after that, apart from EvaState and the country code, which callers
''' may change between lookups to switch the reported code column or language.
''' </summary>
Public Class Meldungcodes
    ''' <summary>
    ''' Bit flags tested in the payment field, field 3 of the status line, when (b) or (c) is
    ''' filled: 128 and 256 select the two cashless texts and 64 the token text. A field value of
    ''' 192, for example, has both the 128 and the 64 bit set.
    ''' </summary>
    Private Const CASHLESS1 As Integer = 128
    Private Const CASHLESS2 As Integer = 256
    ''' <summary>
    ''' TOKEN also serves as a threshold in the (b) handling: a non-negative payment field below 64
    ''' carries none of the three flags and is shown as cash.
    ''' </summary>
    Private Const TOKEN As Integer = 64

    ''' <summary>
    ''' Device-group rows from Meldung, keyed by the group string in column 0 such as "G9_2", and
    ''' read by HGGerätemeldung and EA2Fehlermeldung. Only the first row for a given key is stored.
    ''' </summary>
    Private HGEreignistabelle As New Dictionary(Of String, colHGEreignis)
    ''' <summary>
    ''' Built the same way from SilCupMeldung. Its keys G20_1 and G21_1 also occur in the HG table
    ''' with different texts, so the two cannot share one dictionary: the load keeps only the first
    ''' row per key and would drop one meaning.
    ''' </summary>
    Private SilCupEreignistabelle As New Dictionary(Of String, colHGEreignis)

    ''' <summary>
    ''' Six columns per row: device group, the code reported when EvaState is Eva5_0, the code
    ''' reported when it is Eva6_1, German text, English text, and "0" or "1" for out of service.
    ''' </summary>
    Private Meldung(,) As String
    ''' <summary>
    ''' Same six-column layout as Meldung; HGGerätemeldung uses it when its SilCup flag is set.
    ''' </summary>
    Private SilCupMeldung(,) As String
    ''' <summary>
    ''' Three columns per row: code, German text, English text. Texts may hold placeholders such as
    ''' (i), (x), (b) or (Wert) that Allgemein fills from the status line. The scan stops at the
    ''' first row whose code matches, so for a code listed twice the earlier row's text is the one
    ''' returned.
    ''' </summary>
    Private AllgemeinCodes(,) As String
    ''' <summary>
    ''' Same three-column layout, read by HGSonstigeMeldung. Some texts here differ from
    ''' AllgemeinCodes, for example PVX with a card ID in (z) and PFT with a selection in (k), and
    ''' these are filled differently there.
    ''' </summary>
    Private HGCodes(,) As String

    ''' <summary>
    ''' Chooses which of the two code columns of the device-group tables a lookup reports.
    ''' </summary>
    Public Enum newEvaState
        Eva5_0
        Eva6_1
    End Enum

    ''' <summary>
    ''' Read on every device-group lookup; any value other than Eva6_1 reports the MeldungscodeEva50
    ''' column. Starts at Eva5_0, so callers that never set it get the first code column.
    ''' </summary>
    Public EvaState As newEvaState = newEvaState.Eva5_0

    ''' <summary>
    ''' Stores the code in CountryCode. Every table lookup in this class compares that value with
    ''' COUNTRY_GER: equal picks the German column, and any other value, COUNTRY_ENG included, picks
    ''' the English one.
    ''' </summary>
    Public Sub SetCountryCode(ByVal newcountryCode As Integer)
        CountryCode = newcountryCode

        Dim kultur As CultureInfo
        If CountryCode = mycountrycode.COUNTRY_GER Then
            kultur = System.Globalization.CultureInfo.CreateSpecificCulture("de")
        ElseIf CountryCode = mycountrycode.COUNTRY_ENG Then
            kultur = System.Globalization.CultureInfo.CreateSpecificCulture("en")
        Else
            kultur = System.Globalization.CultureInfo.CreateSpecificCulture("de")
        End If
    End Sub

    ''' <summary>
    ''' Builds the four string tables and then copies the device-group rows of Meldung and
    ''' SilCupMeldung into the two dictionaries. The rows are literal strings, so changing a text or
    ''' adding a group means editing a row. Column 5 must stay a small digit string, because the
    ''' load converts it to a number and a failure there stops the load.
    ''' </summary>
    Public Sub New()
        '// <summary>
        '// Meldungscodes, leider nicht konsistent
        '// Meldungen gestützt auf Error-Code in der D2-Telegram-Statuszeile -> SAT file format.pdf
        '// </summary>
        'Strings eingeben, da Anführungszeichen und Kommas erst zur Laufzeit dazugegeben werden können, da die Sprach-Ressource-Datei für Encoding von "" nicht akzeptiert wird!


        '                   //   D2-Code -> Alt nach Evas 5.0 -> HG-Cups nach Evas 6.1 -> SilCup
        '                   //      G1: System error low level code

        '                   // 1 G1_1 - OAA9  - EIO - Flash im Onlinemodul voll
        '                   // 2 G1_81 - OAE - ECM - Datenfehler 81
        '                   // 3 G1_82 - ECP - ECN - Datenfehler 82, ist TESTAUTOMAT, nicht lauffähig
        '                   // 4 G1_83 - OAL - OBJ - Datenfehler 83, kein Ram Scratch rebuilt möglich
        '                   // 5 G1_84 - OAV - ECN - Datenfehler rebuilt möglich
        '                   // 6 G1_85 - OAA - OAB - Automat wurde ausser Betrieb genommen (Fernwartung)
        '                   // 7 G1_11 - ECM - ECD - Fehler im Ablauf, Division by zero
        '                   // 8 G2_64 - EIC - EIC - Kommunikation Kreditsystem
        '                   // 9 G3_8 - OAZ - ECE - Während Verkauf abgeschaltet (Timing error)
        '                   // 10 G4_8 - EGG - EC1F - Taste klemmt
        '                   // 11 G5_32 - EDO - EDO - Temperatur zu niedrig
        '                   // 12 G5_64 - EDO3 - EDO_3 - Temperatur zu niedrig - Dampfboiler
        '                   // 13 G6_16 - EDP2 - EDP_2 - Wassermangel - Timeout Plus Modul
        '                   // 14 G6_32 - EDP - EDP - Wassermangel - Füllstandssensoren
        '                   // 15 G6_64 - EFC - EFC - Wassermangel - Druckschalter
        '                   // 16 G6_128 - EDP3 - EDP_3 - Wassermangel - Kanisterbetrieb
        '                   // 17 G7_1 - EEE - EEE - Brüher-Referenzfahrt auslösen
        '                   // 18 G7_2 - EEA - EEA - Brüher lässt sich nicht positionieren
        '                   // 19 G7_32 - EEA - EEA - Temporär außer Betrieb aufgrund Brüherfehler
        '                   // 20 G8_1 - EDO3 - EDO_3 - Isttemperatur um mindestens 5°C höher als maximale Solltemperatur
        '                   // 21 G9_1 - EBJ - EBJ - Becherkarussell leer
        '                   // 22 G9_2 - EBB - EBB - Becher leer
        '                   // 23 G9_4 - EBA - EBA - Becherwerk (z.B. Timeout)
        '                   // 24 G9_8 - EBM - EBM - Becherabgabe Timeout
        '                   // 25 G9_32 - EBJ - EBJ - Becher leer, bei Becherzwang ausser Betrieb
        '                   // 26 G10_16 - EFG3 - EFJ_3 - Inverse Leckagemeldung
        '                   // 27 G10_32 - EFG1 - EFJ_1 - Feuchte im System (Wasserverlust). Nach Zirkulation mehr als 3s Wasser nachgefüllt
        '                   // 28 G10_64 - EFG2 - EFJG_2 - Feuchte im System (Wasserverlust). Im Standby mehrmals Wasser im Instant nachfüllen
        '                   // 29 G10_128 - EFJ - EFJ - Fehler Feuchtesensor (Tropfeimer)
        '                   // 30 G11_1 - EFC - EFC - Einlassventil defekt - Indikation 1
        '                   // 31 G11_2 - EFC - EFC - Einlassventil defekt - Indikation 2
        '                   // 32 G11_4 - EFC - EFC - Einlassventil defekt - Indikation 3
        '                   // 33 G11_32 - EFZ1 - EFG_1 - Füllstandssensoren Instantboiler, Reihenfolge verkehrt
        '                   // 34 G11_64 - EFZ2 - EFG_2 - Feuchtesensoren defekt
        '                   // 35 G12_32 - EDO2 - EDO_2 - Temperatursensor defekt
        '                   // 36 G13_32 - EDK - EDK - ausser Betrieb, Nachtabsenkung
        '                   // 37 G14_32 - EFK - EFK - Tropfschale. Der Tropfschalenkontakt ist nicht betätigt
        '                   // 38 G14_64 - EFK2 - EFK_2 - Satzbehälter. Der Satzbehälterkontakt ist nicht betätigt
        '                   // 39 G15_32 - OAJ - OAJ - Reinigung wurde unterbrochen
        '                   // 40 G15_64 - OAJ2 - OAJ_2 - Reinigung (Milchteil) wurde unterbrochen
        '                   // 41 G16_32 - ECH - EJL - Lichtschranke ständig gesetzt
        '                   // 42 G16_64 - ECJ - ECJ - Mikroschalter Ausgabekopf
        '                   // 43 G17_1 - EFL - EFL - Wasser muss lange nachfüllen
        '                   // 44 G18_32 - EXA - EXA - Drucksensor defekt (Spannungsausgang zu niedrig)
        '                   // 45 G19_32 - EAB - EAB - Geldrückgabe defekt
        '                   // 46 G20_1 - EEC - EEC - FB-Sieb reinigen
        '                   // 47 G21_1 - EXB - EXB - Drucksystem defekt
        '                   // 48 G21_32 - EXB2 - EXB_2 - Drucksystem defekt - Druckaufbau vor Verkauf fehlgeschlagen
        '                   // 49 G22_1 - EEA - EEA - Brühermotorleitungen offen
        '                   // 50 G23_1 - ECI - ECI - Tür offen. Zweite 24V Spannung fehlt(Türschalter)
        '                   // 51 G23_32 - ECI - ECA - Tür offen. Zweite 24V Spannung fehlt(Türschalter)
        '                   // 52 G24_1 - EDK2 - EDK_2 - Heizungsüberwachung hat Fehler bemerkt
        '                   // 53 G24_32 - EDK2 - EDK_2 - Heizung nicht freigegeben
        '                   // 54 G25_32 - ECS - ECS - Falsche Software / Keyboard
        '                   // 55 G26_32 - EDZ - EDZ - Schwenkarm defekt
        '                   // 56 G26_64 - EDZ2 - EDZ_2 - Schwenkarm timeout
        '                   // 57 G27_1 - EGN - EGN - Warnung Satzeimer voll
        '                   // 58 G27_32 - EGO - EGN_2 - Fehler Satzeimer voll, ausser Betrieb
        '                   // 59 G28_1 - EDJ - EDJ - Warnung Bohnenbehälter leer
        '                   // 60 G28_2 - EDJ5 - EDJ_5 - Warnung Milchbehälter leer
        '                   // 60 G28_4 - EDJ2 - EDJ_2 - Warnung Bohnenbehälter leer, bei zweiter Mühle
        '                   // 61 G29_1 - OAJ3 - OAJ_3 - Reinigung Milchteil muss zwingend durchgeführt werden
        '                   // 62 G29_2 - OAJ - OAJ - Warnung Reinigung sollte durchgeführt werden
        '                   // 63 G29_4 - OAJ4 - OAJ_4 - Dampfboiler sollte gespüllt werden
        '                   // 64 G29_32 - OAJ2 - OAJ_2 - Reinigung muss zwingend durchgeführt werden
        '                   // 65 G30_1 - OAK - OAK - Warnung Filter wechseln
        '                   // 66 G30_2 - OAY - OAY - Warnung Service notwendig
        '                   // 67 G30_4 - OAK2 - OAK_2 - Warnung Filter Kaltteil wechseln (nur bei Cool-Option)
        '                   // 68 G31_1 - OAA8 - EII - max. Anzahl Fehler pro Tag ueberschritten
        '                   // 69 G31_2 - OEA - OCM - ca. 24h keinen Verkauf
        '                   // 70 G32_32 - EGZ1 - EGZ_1 - Timeout Ausgabeverschliessung
        '                   // 71 G33_1 - OBZ1 - OBZ_1 - Timeout Tablettenspender
        '                   // 72 G65_0 - EAZ - EAZ - Fehler MDB coinmech
        '                   // 73 G66_0 - EKZ - EKZ - Fehler MDB Geldkartenleser
        '                   // 74 G67_0 - EAZ - ENZ - Fehler MDB Geldscheinleser
        '                   // 75 G69_0 - EAZ6 - EYZ - Fehler MDB slave machine


        Meldung = New String(,) {
                         {"G1_1", "OAA9", "EIO", "Flash im Onlinemodul voll", "Full flash in online modul", "0"},
                         {"G1_81", "OAE", "ECM", "Datenfehler 81", "Data error 81", "1"},
                         {"G1_82", "ECP", "ECN", "Datenfehler 82, ist TESTAUTOMAT, nicht lauffähig", "Data error 82, is test machine, not able to run", "1"},
                         {"G1_83", "OAL", "OBJ", "Datenfehler 83, kein Ram Scratch rebuilt möglich", "Data error 83, no Ram Scratch rebuilt possible", "1"},
                         {"G1_84", "OAV", "ECN", "Datenfehler rebuilt möglich", "Data error rebuilt possible", "1"},
                         {"G1_85", "OAA", "OAB", "Automat wurde ausser Betrieb genommenn (Fernwartung)", "Machine was put out of service (remote control inspection)", "1"},
                         {"G1_11", "ECM", "ECD", "Fehler im Ablauf, Division by zero", "Process error, division by zero", "0"},
                         {"G2_64", "EIC", "EIC", "Kommunikation Kreditsystem", "Communication credit system", "1"},
                         {"G3_8", "OAZ", "ECE", "Während Verkauf abgeschaltet (Timing error)", "Shut off during vend (timing error)", "0"},
                         {"G4_8", "EGG", "EC1F", "Taste klemmt", "Key jamming", "0"},
                         {"G5_32", "EDO", "EDO", "Temperatur zu niedrig", "Temperature too low", "1"},
                         {"G5_64", "EDO3", "EDO_3", "Temperatur zu niedrig - Dampfboiler", "Temperature too low", "1"},
                         {"G6_16", "EDP2", "EDP_2", "Wassermangel - Timeout Plus Modul", "Lack of water - Timeout Plus Modul", "1"},
                         {"G6_32", "EDP", "EDP", "Wassermangel - Füllstandssensoren", "Lack of water - Liquid level sensor", "1"},
                         {"G6_64", "EFC", "EFC", "Wassermangel - Druckschalter", "Lack of water - Pressure switch", "1"},
                         {"G6_128", "EDP3", "EDP_3", "Wassermangel - Kanisterbetrieb", "Lack of water - canister operation", "1"},
                         {"G7_1", "EEE", "EEE", "Brüher-Referenzfahrt auslösen", "Brewing unit in wrong position", "0"},
                         {"G7_2", "EEA", "EEA", "Brüher lässt sich nicht positionieren", "Brewing unit can not be positioned", "0"},
                         {"G7_32", "EEA", "EEA", "Temporär außer Betrieb aufgrund Brüherfehler", "Out of controll - Brewing unit", "1"},
                         {"G8_1", "EDO3", "EDO_3", "Isttemperatur um mindestens 5°C höher als maximale Solltemperatur", "Actual temperature at least 5 °C higher than the maximum", "0"},
                         {"G9_1", "EBJ", "EBJ", "Becherkarussell leer", "Cup container empty", "0"},
                         {"G9_2", "EBB", "EBB", "Becher leer", "Cup empty", "0"},
                         {"G9_4", "EBA", "EBA", "Becherwerk (z.B. Timeout)", "Cup container (e.g. time-out)", "0"},
                         {"G9_8", "EBM", "EBM", "Becherabgabe Timeout", "Cup dispenser time-out", "0"},
                         {"G9_32", "EBJ", "EBJ", "Becher leer, bei Becherzwang ausser Betrieb", "Cup empty, except for cup forced mode", "0"},
                         {"G10_16", "EFG3", "EFJ_3", "Inverse Leckagemeldung", "inverse leakage message", "1"},
                         {"G10_32", "EFG1", "EFJ_1", "Feuchte im System (Wasserverlust). Nach Zirkulation mehr als 3s Wasser nachgefüllt", "Dampness in system ( water leak). After the circulation fill up water for more than 3 s", "1"},
                         {"G10_64", "EFG2", "EFJG_2", "Feuchte im System (Wasserverlust). Im Standby mehrmals Wasser im Instant nachfüllen", "Dampness in system ( water leak). Fill up water in standby", "1"},
                         {"G10_128", "EFJ", "EFJ", "Fehler Feuchtesensor (Tropfeimer)", "Error dampness sensor (drip-tray)", "0"},
                         {"G11_1", "EFC", "EFC", "Einlassventil defekt - Indikation 1", "Inlet valve faulty - Indikation 1", "0"},
                         {"G11_2", "EFC", "EFC", "Einlassventil defekt - Indikation 2", "Inlet valve faulty - Indikation 2", "0"},
                         {"G11_4", "EFC", "EFC", "Einlassventil defekt - Indikation 3", "Inlet valve faulty - Indikation 3", "0"},
                         {"G11_32", "EFZ1", "EFG_1", "Füllstandssensoren Instantboiler, Reihenfolge verkehrt", "Liquid level sensor instant boiler, wrong order", "1"},
                         {"G11_64", "EFZ2", "EFG_2", "Feuchtesensoren defekt", "Dampness sensors faulty", "1"},
                         {"G12_32", "EDO2", "EDO_2", "Temperatursensor defekt", "Temperature sensor faulty", "1"},
                         {"G13_32", "EDK", "EDK", "ausser Betrieb, Nachtabsenkung", "Out of service, night stand-by", "1"},
                         {"G14_32", "EFK", "EFK", "Tropfschale. Der Tropfschalenkontakt ist nicht betätigt", "Trip pan. The contact from the trip pan is not moving", "1"},
                         {"G14_64", "EFK2", "EFK_2", "Satzbehälter. Der Satzbehälterkontakt ist nicht betätigt", "Salt container. The contact from the salt container is not moving", "1"},
                         {"G15_32", "OAJ", "OAJ", "Reinigung wurde unterbrochen", "Cleaning interrupted", "1"},
                         {"G15_64", "OAJ2", "OAJ_2", "Reinigung (Milchteil) wurde unterbrochen", "Cleaning interrupted (milk part)", "1"},
                         {"G16_32", "ECH", "EJL", "Lichtschranke ständig gesetzt", "Light barrier set permanently", "1"},
                         {"G16_64", "ECJ", "ECJ", "Mikroschalter Ausgabekopf", "Microswitch output header", "1"},
                         {"G17_1", "EFL", "EFL", "Wasser muss lange nachfüllen", "Extensive water refill", "0"},
                         {"G18_32", "EXA", "EXA", "Drucksensor defekt (Spannungsausgang zu niedrig)", "Pressure sensor faulty (Voltage too low)", "1"},
                         {"G19_32", "EAB", "EAB", "Geldrückgabe defekt", "Coin return faulty", "1"},
                         {"G20_1", "EEC", "EEC", "FB-Sieb reinigen", "FB-Strainer cleaning", "0"},
                         {"G21_1", "EXB", "EXB", "Drucksystem defekt", "Pressure system faulty", "0"},
                         {"G21_32", "EXB2", "EXB_2", "Drucksystem defekt - Druckaufbau vor Verkauf fehlgeschlagen", "Pressure system faulty", "1"},
                         {"G22_1", "EEA", "EEA", "Brühermotorleitungen offen", "Brewing unit motor connections open", "0"},
                         {"G23_1", "ECI", "ECI", "Tür offen. Zweite 24V Spannung fehlt(Türschalter)", "Second 24V voltage is missing, door open", "0"},
                         {"G23_32", "ECI", "ECA", "Tür offen. Zweite 24V Spannung fehlt(Türschalter)", "Second 24V voltage is missing, door open", "1"},
                         {"G24_1", "EDK2", "EDK_2", "Heizungsüberwachung hat Fehler bemerkt", "Heater control has watching errors", "0"},
                         {"G24_32", "EDK2", "EDK_2", "Heizung nicht freigegeben", "Heater not released", "1"},
                         {"G25_32", "ECS", "ECS", "Falsche Software / Keyboard", "Wrong software/keyboard", "1"},
                         {"G26_32", "EDZ", "EDZ", "Schwenkarm defekt", "Swivel arm faulty", "1"},
                         {"G26_64", "EDZ2", "EDZ_2", "Schwenkarm timeout", "Swivel arm time-out", "1"},
                         {"G27_1", "EGN", "EGN", "Warnung Satzeimer voll", "Warning grid container full", "0"},
                         {"G27_32", "EGO", "EGN_2", "Fehler Satzeimer voll, ausser Betrieb", "Error grid container full, out of service", "1"},
                         {"G28_1", "EDJ", "EDJ", "Warnung Bohnenbehälter leer", "Warning bean container empty", "0"},
                         {"G28_2", "EDJ5", "EDJ_5", "Warnung Milchbehälter leer", "Warning milk container empty", "0"},
                         {"G28_4", "EDJ2", "EDJ_2", "Warnung Bohnenbehälter leer, bei zweiter Mühle", "Warning bean container empty, second mill", "0"},
                         {"G29_1", "OAJ3", "OAJ_3", "Reinigung Milchteil muss zwingend durchgeführt werden", "Cleaning milk part urgently required", "0"},
                         {"G29_2", "OAJ", "OAJ", "Warnung Reinigung sollte durchgeführt werden", "Warning cleaning required", "0"},
                         {"G29_4", "OAJ4", "OAJ_4", "Dampfboiler sollte gespüllt werden", "Steam boiler should be rinsed thoroughly", "0"},
                         {"G29_32", "OAJ2", "OAJ_2", "Reinigung muss zwingend durchgeführt werden", "Cleaning urgently required", "1"},
                         {"G30_1", "OAK", "OAK", "Warnung Filter wechseln", "Warning change filter", "0"},
                         {"G30_2", "OAY", "OAY", "Warnung Service notwendig", "Warning service necessary", "0"},
                         {"G30_4", "OAK2", "OAK_2", "Warnung Filter Kaltteil wechseln (nur bei Cool-Option)", "Warning change filter from cold part", "0"},
                         {"G31_1", "OAA8", "EII", "max. Anzahl Fehler pro Tag ueberschritten", "Maximum amount of errors per day exceeded", "0"},
                         {"G31_2", "OEA", "OCM", "ca. 24h keinen Verkauf", "No vend for about 24 hours", "0"},
                         {"G32_32", "EGZ1", "EGZ_1", "Timeout Ausgabeverschliessung", "Timeout distribution closing", "1"},
                         {"G33_1", "OBZ1", "OBZ_1", "Timeout Tablettenspender", "Timeout tablets giver", "0"},
                         {"G65_0", "EAZ", "EAZ", "Fehler MDB coinmech", "Error MDB coin mech", "0"},
                         {"G66_0", "EKZ", "EKZ", "Fehler MDB Geldkartenleser", "Error MDB card reader", "0"},
                         {"G67_0", "EAZ", "ENZ", "Fehler MDB Geldscheinleser", "Error MDB bill reader", "0"},
                         {"G69_0", "EAZ6", "EYZ", "Fehler MDB slave machine", "Error MDB slave machine", "0"}
                    }

        ' Only six groups. G20_1 and G21_1 mean something different here than in Meldung, which is
        ' why these rows go into their own dictionary instead of being merged into the HG table.
        SilCupMeldung = New String(,) {
                         {"G20_1", "EXX", "EXX", "Dosieranschluss fehlt", "Dosing connection is missing", "0"},
                         {"G20_2", "EXX2", "EXX_2", "Schutzteil Ausgabe fehlt", "Protection part of output is missing", "0"},
                         {"G20_4", "EXX3", "EXX_3", "Auffangschale fehlt", "Drip tray missing", "0"},
                         {"G21_1", "EXX5", "EXX_5", "Tür offen", "Door open", "0"},
                         {"G21_2", "EXX6", "EXX_6", "Ausgaberondell fehlt", "Issue Rondell missing", "0"},
                         {"G21_4", "EXX7", "EXX_7", "Bechertrenner nicht in Grundposition", "Cup separator not in home position", "0"}
                        }

        '// AllgemeinCodes These Error messages are taken from CNE_VMC and VMC_770.chf.
        '// All error messages are maintained here even if they are not in use.
        '// Error messages with a page number are not used anymore. 

        AllgemeinCodes = New String(,) {
                         {"EAB", "Zwischenkasse konnte Geld nicht an Kunden zurück geben", "interim cashbox could not return money to costumer"},
                         {"EAB0", "Zwischenkasse musste sich in zwei Richtungen bewegen, um Schaltfehler zu überwinden", "interim cashbox needed to step in both directions to overcome an switch error"},
                         {"EAB1", "Zwischenkasse konnte Geld nicht dem Automaten zuführen", "interim cashbox could not forward money to machine"},
                         {"OEA", "24 Stunden kein Verkauf", "no vends for more than 24 hours"},
                         {"OEA1", "24 Stunden kein Prepaidverkauf", "no prepaid-vends for more than 24 hours"},
                         {"OAE", "Datenfehler 81, VMC wieder auf Grundeinstellung eingestellt", "data error 81, VMC has been reset to default settings"},
                         {"EJAD", "Datenfehler 80, VMC unterbrochen, Daten verloren", "data error 80, VMC session interrupted, data lost"},
                         {"ECP", "Datenfehler 82, VMC RAM Prüfsumme fehlerhaft", "data error 82, VMC RAM checksum incorrect"},
                         {"OAL", "Datenfehler 83, VMC Preiseinstellung verloren", "data error 83, VMC price setting lost"},
                         {"OAV", "Datenfehler 84, VMC Einstellungen verloren", "data error 84, VMC settings lost"},
                         {"OAA", "Datenfehler 85, VMC war durch IR oder Fernkontrolle blockiert", "data error 85, VMC was locked via IR-port or remote connection"},
                         {"OAA8", "max. Anzahl Fehler pro Tag überschritten, Wartung erforderlich", "max. number of errors per day exceeded, service required"},
                         {"OAA9", "Auditmodulspeicher voll, Betrieb blockiert bis zum nächsten Auslesen oder Einscahlten ", "audit module buffer full, operation blocked till next readout or connection"},
                         {"OAB", "Zeitfehler der internen Hardware", "timing error of internal hardware"},
                         {"ECM", "VMC Programm verlassen, z.B. Teilung durch Null (?)", "exit VMC programme, i.e. division by zero"},
                         {"EIC", "Kommunikationsfehler BDV/EXECUTIVE oder MDB", "communication error BDV/EXECUTIVE or MDB"},
                         {"EAK", "Münzkanalsensorfehler", "coin channel sensor error"},
                         {"OAP", "Spannung zu gering; für batteriebetriebene Automaten", "supply voltage too low in case of battery operated machines"},
                         {"OAN", "Spannung fast an der niedrigsten Markierung; für batteriebetiebene Automaten", "supply voltage near low in case of battery operated machines"},
                         {"OAZ", "Schachtstrom zu hoch, Schachtstrom unkontrolliert", "column current too high, column current uncontrolled"},
                         {"EGG", "Tastenfeld blockiert, eine oder mehrere Tasten wurden lange gedrückt", "keypad blocked, one or more key pressed for a long time"},
                         {"ECH", "Magisches Auge, Lichtschranke blockiert oder defekt", "magic eye, light bar blocked or defective"},
                         {"EAL", "Zu viele Münzen eingeführt oder Münzen liegen doppelt", "too much coins inserted or coins arriving double"},
                         {"ELA", "Ausgabeband oder -mechanismus blockiert", "delivery conveyour or mechanism blocked"},
                         {"EAB2", "Fehler des motorgetriebenen Zwischenkassenmechanismus", "motor driven escrow mechanism fault"},
                         {"EJJ", "Temperatur zu hoch", "temperature too high"},
                         {"EJJ1", "Temperatur 2 zu hoch", "temperature 2 too high"},
                         {"EJJ2", "Temperatur steigt an, wenn die Kühlung mehr als eine halbe Stunde an ist", "temperature rising while cooling unit switched on for more than half an hour"},
                         {"EJJ3", "Temperatur 2 steigt an, wenn die Kühlung mehr als eine halbe Stunde an ist", "temperature 2 rising while cooling unit switched on for more than half an hour"},
                         {"EJJ4", "Temperaturen 1 und 2 steigen an, wenn die Kühlung mehr als eine halbe Stunde an ist", "temperature 1 and 2 rising while cooling unit switched on for more than half an hour"},
                         {"EJJ5", "Temperaturen 1 und 2 zu hoch", "temperature 1 and 2 too high"},
                         {"EJJ9", "Mehr als ein Temperaturfehler", "more than one temperature error"},
                         {"EJK", "Temperatursensor(defekt)", "temperature sensor defectiv"},
                         {"EIH1", "Auditmodul konnte nicht einbuchen", "Audit module could not log in"},
                         {"EIE1", "Auditmodul bekommt kein GPRS-Signal", "Audit module is not receiving a GPRS-signal"},
                         {"EIE2", "Auditmodul bekommt kein GSM-Signal", "Audit module is not receiving a GSM-signal"},
                         {"EIN1", "Auditmodul Feldstärke zu gering", "Audit module field strength too low"},
                         {"EIZ9", "Auditmodul keine Verbindung zum Modem", "Audit module not connected to modem"},
                         {"EIB1", "Auditmodul konnte die Verbindung zum Hauptsystem nicht herstellen", "audit module could not establish connection to host system"},
                         {"EIA1", "Auditmodul konnte sich nicht im GSM-Netz registrieren", "audit module could not register to GSM net"},
                         {"EIA2", "Auditmodul vorübergehend nicht an MDB angeschlossen", "audit module temporarely not connected to MDB"},
                         {"EIA3", "Auditmodul nicht an MDB angeschlossen und nicht bei GSM registriert", "audit module not connected to MDB and not registered to GSM"},
                         {"EIA9", "Auditmodul mehr als ein Fehler", "audit module more than one error"},
                         {"EAZ4", "Ausfall von Tubensensor; bei MDB-Wechsler", "tube sensor failure in case of MDB-changegiver"},
                         {"EGS", "Türöffnung", "door opend"},
                         {"EAZ6", "Münzannahme ausgesteckt; bei MDB-Wechsler", "coin acceptor unplugged in case of MDB-changegiver"},
                         {"EAZ9", "Mehr als ein Fehler bei MDB-Wechsler", "more than one error of an MDB-changegiver"},
                         {"EAZ12", "Münzklemmer bei MDB-Wechsler", "coin jam in case of MDB-changegiver"},
                         {"EAZ7", "Tubenklemmer bei MDB-Wechsler", "tube jam in case of MDB-changegiver"},
                         {"EAZ8", "ROM Prüfsummenfehler bei MDB-Wechsler", "ROM checksum error in case of MDB-changegiver"},
                         {"EKZ2", "Fehler ungültige Zahlungsweise", "invalid payment media error"},
                         {"EKZ3", "Fehler durch (ungültigen) Eingriff", "tamper error"},
                         {"EKZ4", "Vom Hersteller definierter Fehler", "manufacturer defined error"},
                         {"EKZ5", "Kommunikationsfehler", "communication error"},
                         {"EKZ6", "Leserwartung erforderlic)", "reader requires service"},
                         {"EKZ7", "Leserausfall", "reader failure"},
                         {"EKZ8", "Zahlungsmedium klemmt", "payment media jammed"},
                         {"EKZ9", "Geldrückgabefehler, interner Kredit verloren", "refund error, internal credit lost"},
                         {"EKZ10", "SAM-Modul nicht da oder defekt", "SAM-module not present or defective"},
                         {"EKZ11", "Transaktionsspeicher übervoll", "transaction buffer overflow"},
                         {"EAZ0", "Banknotenleser hat mehr als einen Fehler", "bill validator has more than one error"},
                         {"EAZ1", "Defekter Motor im Banknotenleser ", "defective motor within bill validator"},
                         {"EAZ2", "Sensorausfall", "sensore failure"},
                         {"EAZ4", "ROM Prüfsummenfehler", "ROM checksum error"},
                         {"EAZ5", "Banknotenklemmer", "bill jam"},
                         {"EAZ6", "MDB Sklavenfehler", "MDB slave error"},
                         {"EAZ7", "MDB Hopperfehler", "MDB hopper error"},
                         {"EAI", "Cashbox-entnahme Banknotenleser", "Cashbox-entnahme Banknotenleser"},
                         {"DER", "Datenreset", "Data Reset"},
                         {"FCCS", "Bilanzsumme beim Kassenschluss oder Daten löschen", "Balance when closing accounting or delete data"},
                         {"DLD", "Softwaredownload", "Software download"},
                         {"DCL", "Daten löschen", "Data clear"},
                         {"FCC", "Kassenschluß", "Balancing of cash accounts"},
                         {"FCCJ", "Kassenschluß Journal", "Balancing of cash accounts - journal"},
                         {"FCM", "Kassenschluß (Verkaufswert)", "Balancing of cash accounts (Verkaufswert)"},
                         {"FCMJ", "Kassenschluß (Wert)", "Balancing of cash accounts (Wert)"},
                         {"FCOT", "Kassennummer verändert", "Cashbox out number changed"},
                         {"FCOX", "Kassenleerung (Kassenschlussnummer)", "Cashbox emptying (Kassenschlussnummer)"},
                         {"ECIE", "Drucker offline", "Printer offline"},
                         {"ECID1", "Drucker Papier vorende", "Printer paper nearly finished"},
                         {"ECID", "Drucker Papier ende", "Printer paper finished"},
                         {"ECID2", "Timeout Cutter", "Timeout Cutter"},
                         {"ECID3", "Papier dauerhaft an Ausgabelichtschranke", "Paper permanently at light barrier of delivery unit"},
                         {"ECIZ", "Drucker offline", "Printer offline"},
                         {"ECIF", "Drucker Kopf offen", "Printer head open"},
                         {"ECIG", "Drucker error", "Printer error"},
                         {"Null", "Flashsicherung", "Flash back - up"},
                         {"EGC", "Türöffnung", "Door opening"},
                         {"EGS", "Türöffnung", "Door opening"},
                         {"EGT", "Türschließung", "Door closing"},
                         {"EJG", "Ausgabefach blockiert", "Delivery unit blocked"},
                         {"EJG1", "Robimat gestört", "Robimat disrupted"},
                         {"EJG2", "Robimat blockiert", "Robimat blocked"},
                         {"PCH", "Rückgabe von (i) * (x) Euro", "Returning (i) * (x) Euro"},
                         {"PVD", "Verkauf für (x) Euro auf Wahl (y)! Zahlung: (b)", "Vending on selection (y) for (x) Euro! Payment: (b)"},
                         {"PTV", "Verkauf (i) - Guthaben (x) Euro (a)", "Vending (i) - Credit (x) Euro (a)"},
                         {"PFT", "Freiverkauf (i) - Wert (x) Euro", "Free vend (i) - Value (x) Euro"},
                         {"PFV", "Freiverkauf auf Wahl (y)", "Free vend on selection (y)"},
                         {"PPDC", "Verkauf für (x) Euro (c)-Anteil", "Vending for (x) Euro (c)-Part"},
                         {"PPDT", "Tokenumsatz: (j); Tokenwert: (k)", "Token sales: (j); Token value: (k)"},
                         {"PVE", "Verkauf (i) - Leeranwahl auf Wahl (z)", "Vending (i) - Selection (z) empty"}
                        }

        '// HGCodes These Error messages are taken from EV-Series Firmware 6.1 and codes for EVA-DTS code.
        '// All error messages are maintained here even if they are not in use.
        '// Grey background - not in use by anyone
        '// Green background - EVA-DTS
        '// Red background - not used in EVA-DTS

        HGCodes = New String(,) {
                         {"OAE", "Datenfehler 81", "Data error 81"},
                         {"ECP", "Datenfehler 82, ist TESTAUTOMAT, nicht lauffähig", "Data error 82, is test machine, not able to run"},
                         {"OAL", "Datenfehler 83, kein Ram Scratch rebuilt möglich", "Data error 83, no Ram Scratch rebuilt possible"},
                         {"OAA", "Automat wurde ausser Betrieb genommenn (Fernwartung)", "Machine was put out of service (remote control inspection)"},
                         {"ECM", "Fehler im Ablauf, Division by zero", "Process error, division by zero"},
                         {"EIC", "Kommunikation Kreditsystem", "Communication credit system"},
                         {"OAZ", "Während Verkauf abgeschaltet (Timing error)", "Shut off during vend (timing error)"},
                         {"EGG", "Taste klemmt", "Key jamming"},
                         {"EDO", "Temperatur zu niedrig", "Temperature too low"},
                         {"EDP", "Wassermangel", "Lack of water"},
                         {"EEE", "Brüher-Referenzfahrt auslösen", "Brewing unit in wrong position"},
                         {"EEA", "Brüher lässt sich nicht positionieren", "Brewing unit can not be positioned"},
                         {"EBB", "Becherkarussell leer", "Cup container empty"},
                         {"EBJ", "Becher leer", "Cup empty"},
                         {"EBA", "Becherwerk (z.B. Timeout)", "Cup container (e.g. time-out)"},
                         {"EBM", "Becherabgabe Timeout", "Cup dispenser time-out"},
                         {"EFG3", "Inverse Leckagemeldung", "inverse leakage message"},
                         {"EFG1", "Feuchte im System (Wasserverlust). Nach Zirkulation mehr als 3s Wasser nachgefüllt", "Dampness in system ( water leak). After the circulation fill up water for more than 3 s"},
                         {"EFG2", "Feuchte im System (Wasserverlust). Im Standby mehrmals Wasser im Instant nachfüllen", "Dampness in system ( water leak). Fill up water in standby"},
                         {"EFJ", "Fehler Feuchtesensor (Tropfeimer)", "Error dampness sensor (drip-tray)"},
                         {"EFC", "Einlassventil defekt", "Inlet valve faulty"},
                         {"EFZ1", "Wasserstandsfolge falsch", "Water level faulty"},
                         {"EFZ2", "Feuchtesensoren defekt", "Dampness sensors faulty"},
                         {"EGS", "Türöffnung", "door opend"},
                         {"EDO2", "Temperatursensor defekt", "Temperature sensor faulty"},
                         {"EDK", "ausser Betrieb, Nachtabsenkung", "Out of service, night stand-by"},
                         {"EFK", "Satzbehälter. Der Satzbehälterkontakt ist nicht betätigt", "Salt container. The contact from the salt container is not moving"},
                         {"OAJ", "Reinigung wurde unterbrochen", "Cleaning interrupted"},
                         {"OAJ2", "Reinigung (Milchteil) wurde unterbrochen", "Cleaning interrupted (milk part)"},
                         {"ECH", "Lichtschranke ständig gesetzt", "Light barrier set permanently"},
                         {"ECJ", "Mikroschalter Ausgabekopf", "Microswitch output header"},
                         {"EFL", "Wasser muss lange nachfüllen", "Extensive water refill"},
                         {"EXA", "Drucksensor defekt (Spannungsausgang zu niedrig)", "Pressure sensor faulty (Voltage too low)"},
                         {"EAB", "Geldrückgabe defekt", "Coin return faulty"},
                         {"EEC", "FB-Sieb reinigen", "FB-Strainer cleaning"},
                         {"EXB", "Drucksystem defekt", "Pressure system faulty"},
                         {"EEA", "Brühermotorleitungen offen", "Brewing unit motor connections open"},
                         {"ECI", "Tür offen. Zweite 24V Spannung fehlt(Türschalter)", "Second 24V voltage is missing, door open"},
                         {"EDK2", "Heizung nicht freigegeben", "Heater not released"},
                         {"ECS", "Falsche Software / Keyboard", "Wrong software/keyboard"},
                         {"EDZ", "Schwenkarm defekt", "Swivel arm faulty"},
                         {"EDZ2", "Schwenkarm timeout", "Swivel arm time-out"},
                         {"EGN", "Warnung Satzeimer voll", "Warning grid container full"},
                         {"EGO", "Fehler Satzeimer voll, ausser Betrieb", "Error grid container full, out of service"},
                         {"EDJ", "Warnung Bohnenbehälter leer", "Warning bean container empty"},
                         {"OAJ", "Warnung Reinigung sollte durchgeführt werden", "Warning cleaning required"},
                         {"OAJ2", "Reinigung muss zwingend durchgeführt werden", "Cleaning urgently required"},
                         {"OAJ3", "Reinigung Milchteil muss zwingend durchgeführt werden", "Cleaning milk part urgently required"},
                         {"OAK", "Warnung Filter wechseln", "Warning change filter"},
                         {"OAY", "Warnung Service notwendig", "Warning service necessary"},
                         {"OAK2", "Warnung Filter Kaltteil wechseln (nur bei Cool-Option)", "Warning change filter from cold part"},
                         {"OAA8", "max. Anzahl Fehler pro Tag ueberschritten", "Maximum amount of errors per day exceeded"},
                         {"OEA", "ca. 24h keinen Verkauf", "No vend for about 24 hours"},
                         {"EGZ1", "Timeout Ausgabeverschliessung", "Timeout distribution closing"},
                         {"EAZ", "Fehler MDB coinmech", "Error MDB coin mech"},
                         {"EKZ", "Fehler MDB cardreader", "Error MDB card reader"},
                         {"EAZ6", "Fehler MDB slave machine", "Error MDB slave machine"},
                         {"DER", "Datenreset", "Data Reset"},
                         {"FCCS", "Bilanzsumme beim Kassenschluss oder Daten löschen", "Balance when closing accounting or delete data"},
                         {"DLD", "Softwaredownload", "Software download"},
                         {"DCL", "Daten löschen", "Data clear"},
                         {"EXX", "unbekannter Fehler", "Unknown error"},
                         {"FCC", "Kassenschluß", "Balancing of cash accounts"},
                         {"FCCJ", "Kassenschluß Journal", "Balancing of cash accounts - journal"},
                         {"FCM", "Kassenschluß (Verkaufswert)", "Balancing of cash accounts (Verkaufswert)"},
                         {"FCMJ", "Kassenschluß (Wert)", "Balancing of cash accounts (Wert)"},
                         {"FCOT", "Kassennummer verändert", "Cashbox out number changed"},
                         {"FCOX", "Kassenleerung (Kassenschlussnummer)", "Cashbox emptying (Kassenschlussnummer)"},
                         {"PCH", "Rückgabe von (i) * (x) Euro", "Returning (i) * (x) Euro"},
                         {"PVD", "Verkauf für (x) Euro auf Wahl (y)! Zahlung: (b)", "Vending on selection (y) for (x) Euro! Payment: (b)"},
                         {"PTV", "Verkauf (i) - Guthaben (x) Euro", "Vending (i) - Credit (x) Euro"},
                         {"PFT", "Freiverkauf auf Wahl (k) - Wert (x) Euro", "Free vend on selection (k) - Value (x) Euro"},
                         {"PFV", "Wert (x) Euro", "Value (x) Euro"},
                         {"PVE", "Verkauf (i) - Leeranwahl auf Wahl (z)", "Vending (i) - Selection (z) empty"},
                         {"PVX", "Wahl (y) - KartenID (z) - Zuwahlen (k)", "Selection (y) - cardID (z) - Aditions (k)"},
                         {"PPDC", "Verkauf für (x) Euro (c)-Anteil", "Vending for (x) Euro (c)-Part"},
                         {"PPDT", "Tokenumsatz: (j); Tokenwert: (k)", "Token sales: (j); Token value: (k)"},
                         {"Null", "Flashsicherung", "Safe Flash"}
                        }

        ' Any failure while loading, such as a non-numeric flag column, is logged. The
        ' dictionaries then keep only the rows added before the failing one, and the constructor
        ' itself does not throw, so the object is usable with a partial table.
        Try
            ' One Ereignistabelle value is reused for every row. This works because it is a
            ' Structure passed by value and the colHGEreignis constructor copies each field into
            ' its own read-only properties, so later rows cannot alter entries already stored.
            Dim Eintrag As New colHGEreignis.Ereignistabelle
            Dim i As Integer
            ' GetLength(0) is the number of rows; Length would count every cell of the
            ' two-dimensional array.
            For i = 0 To Meldung.GetLength(0) - 1
                ' Keeps the first row for a repeated group key. Without this test Dictionary.Add
                ' would throw on a duplicate and the Catch would end the whole load.
                If Not HGEreignistabelle.ContainsKey(Meldung(i, 0)) Then
                    Eintrag.newGerätegruppe = Meldung(i, 0)
                    Eintrag.newMeldungscodeEva50 = Meldung(i, 1)
                    Eintrag.newMeldungscodeEva61 = Meldung(i, 2)
                    Eintrag.newMeldungstextDE = Meldung(i, 3)
                    Eintrag.newMeldungstextEN = Meldung(i, 4)
                    ' Column 5 goes from string to Byte to Boolean: "0" gives False and "1" gives
                    ' True; any other digit string up to 255 also gives True, while "-1" or text
                    ' throws and ends the load.
                    Eintrag.newAusserBetrieb = System.Convert.ToBoolean(System.Convert.ToByte(Meldung(i, 5)))
                    HGEreignistabelle.Add(Meldung(i, 0), New colHGEreignis(Eintrag))
                End If
            Next
            ' Same load as above for the SilCup rows, into the separate dictionary, with the same
            ' first-row-wins rule.
            For i = 0 To SilCupMeldung.GetLength(0) - 1
                If Not SilCupEreignistabelle.ContainsKey(SilCupMeldung(i, 0)) Then
                    Eintrag.newGerätegruppe = SilCupMeldung(i, 0)
                    Eintrag.newMeldungscodeEva50 = SilCupMeldung(i, 1)
                    Eintrag.newMeldungscodeEva61 = SilCupMeldung(i, 2)
                    Eintrag.newMeldungstextDE = SilCupMeldung(i, 3)
                    Eintrag.newMeldungstextEN = SilCupMeldung(i, 4)
                    Eintrag.newAusserBetrieb = System.Convert.ToBoolean(System.Convert.ToByte(SilCupMeldung(i, 5)))
                    SilCupEreignistabelle.Add(SilCupMeldung(i, 0), New colHGEreignis(Eintrag))
                End If
            Next
        Catch ex As Exception
            WriteErrorLog(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Result of every lookup. Returning Nothing from a function of this type yields a value with
    ''' all strings Nothing and both flags False, which is what callers get for an empty code or
    ''' after a logged failure.
    ''' </summary>
    Public Structure Meldungswerte
        Public Gerätegruppe As String
        ''' <summary>
        ''' The code that was passed in or, for device-group lookups, the Eva code chosen by
        ''' EvaState.
        ''' </summary>
        Public Meldungscode As String
        ''' <summary>
        ''' Full text, with the occurred or resolved suffix when the status line marks a state
        ''' change and with placeholders already filled.
        ''' </summary>
        Public Meldungstext As String
        ''' <summary>
        ''' The same text without the state suffix; set only on the paths that add such a suffix.
        ''' </summary>
        Public MeldungstextKurz As String
        ''' <summary>
        ''' Out-of-service flag, taken from column 5 of the HG device table or set for an active
        ''' ELB0 in HGSonstigeMeldung; False everywhere else.
        ''' </summary>
        Public AusserBetrieb As Boolean
        ''' <summary>
        ''' True when the status line reports the event as occurred rather than resolved.
        ''' </summary>
        Public Aktiv As Boolean
    End Structure

    ''' <summary>
    ''' Resolves a general code into text and then fills its placeholders from the status line. The
    ''' numbered families ELA, ELB, ELZ and Ex pass their suffix to MyResourcetext; every other code
    ''' is looked up in AllgemeinCodes. Placeholders are filled only when a text was found and the
    ''' line has at least two fields. Any conversion or index failure is logged and gives the
    ''' default value.
    ''' </summary>
    Public Function Allgemein(ByVal Code As String,
                              ByVal Statuszeile As String) As Meldungswerte

        '/D2-Telegrammaufbau: Statuszeile = Stat(i),(j),(k),(a);
        '/  
        '/ (i) is the Eventparameter  	Datatype: ASCII int
        '/ (j) Reserved for future add-ons.     Datatype: ASCII int
        '/ (k) Reserved for future add-ons.     Datatype: ASCII int
        '/ (a) Reserved for future add-ons.     Datatype: ASCII int

        Try
            Dim einteilen() As String
            ' Starts with every field Nothing or False; each branch below fills only the fields it
            ' knows, so unmatched codes come back with just Meldungscode set.
            Dim ausgeben As New Meldungswerte
            Dim AnzahlMeldungen As Integer
            Dim i As Integer
            Dim strTemp As String

            ' A two-dimensional array's Length counts every cell, so dividing by the three columns
            ' gives the row count.
            AnzahlMeldungen = CInt(AllgemeinCodes.Length / 3)
            ' Fields are read by index 1 to 3 below and field 0 is never used. A line with no
            ' commas gives a single field, which skips all placeholder filling.
            einteilen = Statuszeile.Split(",")

            strTemp = String.Empty

            ' For strings, Nothing compared with String.Empty is True in Visual Basic, so a
            ' Nothing code also returns the default value here. The split above has already run,
            ' so a Nothing status line throws first and is logged instead.
            If Code = String.Empty Or IsNothing(Code) Then Return Nothing
            ausgeben.Meldungscode = Code

            Dim Fehlermaske As Integer
            Dim meldungsNummer_string As String
            Dim meldungsTrace_string As String
            Dim meldungsZusatz_string As String
            Dim Traceanzahl As String

            ' IndexOf finds the family name anywhere in the code, but the suffix is always taken
            ' from index 3, so "ELA12" passes "12" to the resource lookup. The tests run in this
            ' order, so a code containing both ELA and Ex is treated as ELA.
            If Not (Code.IndexOf("ELA")) = (-1) Then
                '// ELA gibt es 30 Möglichkeiten beginnend von ELA0 to ELA29
                strTemp = Code.Substring(3)
                ausgeben.Meldungstext = MyResourcetext("strELA", strTemp)
            ElseIf Not (Code.IndexOf("ELB")) = (-1) Then
                '// ELB ist eine Meldung, die dann nicht einklappt, wenn das Problem verschwindet
                '//  ELB1 to ELB99 means ERROR [-1, 98] to [0.99]
                strTemp = Code.Substring(3)
                ausgeben.Meldungstext = MyResourcetext("strELB", strTemp)
            ElseIf Not (Code.IndexOf("ELZ") = (-1)) Then
                '// ELZ1xy. y = 0 Self-test; y = 1 intermittent jam. Diese Errors not to be posted to event file
                '// if more than 30 (configurable) occur in less than 2 Minutes die letzteren to be ignored
                '// ELZ2xyy. y = alle Tubes full
                '// ELZ3xyy. y = Refund button jam detected.
                strTemp = Code.Substring(3)
                ' ELZ codes pass everything after the first three characters, so "ELZ205" hands
                ' over "205" as one suffix.
                ausgeben.Meldungstext = MyResourcetext("strELZ", strTemp)

            ElseIf Not (Code.IndexOf("Ex") = (-1)) Then
                '// Ex.. are Parameterized / Not-defined errcodes; data delivered as is; double width (Ex + Uint8)
                strTemp = Code.Substring(2)
                ' The test is case-sensitive and looks for a lowercase x, so table codes such as
                ' EXA or EXB fall through to the table scan; "Ex5" passes "5", since this family's
                ' suffix starts at index 2.
                ausgeben.Meldungstext = MyResourcetext("strEx", strTemp)
            Else
                '/  das Log Event ist optional Tag/Monat/Jahr Zeit  x x x x x
                For i = 0 To (AnzahlMeldungen - 1)
                    ' The code is trimmed but the table entry is not. String.Compare is
                    ' case-sensitive, so "eab" finds no row, the text stays Nothing, and
                    ' everything below is skipped.
                    If (String.Compare(Code.Trim, AllgemeinCodes(i, 0)) = 0) Then
                        If CountryCode = mycountrycode.COUNTRY_GER Then
                            ausgeben.Meldungstext = AllgemeinCodes(i, 1)
                        Else
                            ausgeben.Meldungstext = AllgemeinCodes(i, 2)
                        End If
                        Exit For
                    End If
                Next
            End If


            ' An unknown code leaves Meldungstext Nothing, which equals String.Empty here, so only
            ' Meldungscode is returned. Inside, (i) and (j) take fields 1 and 2 as they are, (x)
            ' turns field 2 from cents into euros by Double division ("150" gives 1.5 with the
            ' culture's separator, "200" gives 2), and (y) and (z) add one to fields 1 and 2, so
            ' selection 0 shows as 1.
            If Not (ausgeben.Meldungstext = String.Empty) And einteilen.Length > 1 Then

                ' A field 2 starting with G or S marks a state record: field 1 equal to "1" means
                ' occurred and anything else resolved, and the text without the suffix is kept in
                ' MeldungstextKurz. Field 2 must exist and be non-empty here, otherwise the
                ' exception is logged and the default value returned.
                If einteilen(2).Substring(0, 1) = "G" Or einteilen(2).Substring(0, 1) = "S" Then
                    ausgeben.MeldungstextKurz = ausgeben.Meldungstext
                    If einteilen(1) = "1" Then
                        ausgeben.Aktiv = True
                        ausgeben.Meldungstext &= " - " & MyResourcetext("straufgetreten")
                    Else
                        ausgeben.Aktiv = False
                        ausgeben.Meldungstext &= " - " & MyResourcetext("strbehoben")
                    End If
                End If

                ''Parameter'(i)'        Number of times occured today 
                If Not (ausgeben.Meldungstext.IndexOf("(i)") = (-1)) Then ausgeben.Meldungstext = ausgeben.Meldungstext.Replace("(i)", einteilen(1))
                ''Parameter'(j)'        Konsummenge im Betrag Cent
                If Not (ausgeben.Meldungstext.IndexOf("(j)") = (-1)) Then ausgeben.Meldungstext = ausgeben.Meldungstext.Replace("(j)", einteilen(2))
                ''Parameter'(k)'        Konsummenge im Betrag Cent
                If Not (ausgeben.Meldungstext.IndexOf("(k)") = (-1)) Then ausgeben.Meldungstext = ausgeben.Meldungstext.Replace("(k)", einteilen(3))

                ''Parameter'(x)'        Konsummenge im Betrag Euro
                If Not (ausgeben.Meldungstext.IndexOf("(x)") = (-1)) Then ausgeben.Meldungstext = ausgeben.Meldungstext.Replace("(x)", System.Convert.ToInt32(einteilen(2)) / 100)
                ''Parameter'(y)'        Wahl +1
                If Not (ausgeben.Meldungstext.IndexOf("(y)") = (-1)) Then ausgeben.Meldungstext = ausgeben.Meldungstext.Replace("(y)", System.Convert.ToInt32(einteilen(1)) + 1)
                ''Parameter'(z)'        Wahl +1
                If Not (ausgeben.Meldungstext.IndexOf("(z)") = (-1)) Then ausgeben.Meldungstext = ausgeben.Meldungstext.Replace("(z)", System.Convert.ToInt32(einteilen(2)) + 1)
                '                        'Parameter '(a) 
                '                        '
                '                        '((GSM - Beleg: 123 - Trace:23)
                If Not (ausgeben.Meldungstext.IndexOf("(a)") = (-1)) Then
                    ' (a) splits field 3: its last four characters are the receipt number and the
                    ' characters before them the trace count. Example: "327690012" gives receipt
                    ' "0012" and trace 32769. A trace at or above 32768 is shown as GPRS with that
                    ' offset removed, here trace 1; a smaller one is shown as GSM unchanged.
                    If einteilen(3).Length > 3 Then
                        meldungsNummer_string = einteilen(3).Substring(einteilen(3).Length - 4)
                        meldungsTrace_string = einteilen(3).Substring(0, einteilen(3).Length - 4)
                        ' Only the trace part can be empty, when field 3 has exactly four
                        ' characters; "0012" then shows as GSM with trace 0. The Integer 0 is
                        ' stored as the string "0", and Traceanzahl, also a String, holds the
                        ' difference as text.
                        If meldungsNummer_string = String.Empty Then meldungsNummer_string = 0
                        If meldungsTrace_string = String.Empty Then meldungsTrace_string = 0
                        If System.Convert.ToInt32(meldungsTrace_string) >= 32768 Then
                            Traceanzahl = System.Convert.ToInt32(meldungsTrace_string) - 32768 'Entfernen des GPRS Offsets von 32768
                            meldungsZusatz_string = "(GPRS - " & MyResourcetext("strBeleg") & ": " & meldungsNummer_string & " - " & MyResourcetext("strTrace") & ": " & Traceanzahl & ")"
                        Else
                            Traceanzahl = meldungsTrace_string
                            meldungsZusatz_string = "(GSM - " & MyResourcetext("strBeleg") & ": " & meldungsNummer_string & " - " & MyResourcetext("strTrace") & ": " & Traceanzahl & ")"
                        End If
                    Else
                        ' A field 3 of three characters or fewer, an empty one included, shows the
                        ' strWare text instead of receipt and trace.
                        meldungsZusatz_string = "(" & MyResourcetext("strWare") & ")"
                    End If
                    ausgeben.Meldungstext = ausgeben.Meldungstext.Replace("(a)", meldungsZusatz_string)
                End If
                '                        'Parameter '(b)' Zahlungsweise
                If Not (ausgeben.Meldungstext.IndexOf("(b)") = (-1)) Then
                    ' (b) lists payment types from the flag bits of field 3, joined by " - ":
                    ' "384" has 256 and 128 set and gives both cashless texts, "192" the Cashless1
                    ' and token texts. ToInt16 limits the field to -32768..32767; a larger or
                    ' non-numeric value throws and is logged.
                    Dim Cash As String
                    Cash = String.Empty
                    Fehlermaske = System.Convert.ToInt16(einteilen(3))
                    If (Fehlermaske And (CASHLESS1)) Then
                        Cash = MyResourcetext("strCashless1")
                        Fehlermaske = Fehlermaske And Not (CASHLESS1)
                    End If


                    If (Fehlermaske And (CASHLESS2)) Then
                        If Not (Cash = String.Empty) Then
                            Cash &= " - "
                        End If
                        Cash &= MyResourcetext("strCashless2")
                        Fehlermaske = Fehlermaske And Not (CASHLESS2)
                    End If
                    If (Fehlermaske And (TOKEN)) Then
                        If Not (Cash = String.Empty) Then
                            Cash &= " - "
                        End If
                        Cash &= MyResourcetext("strToken")
                        Fehlermaske = Fehlermaske And (Not (TOKEN))
                    End If
                    ' The decision uses the original field, not the reduced mask. Here a field
                    ' below 64 replaces the whole list with the cash text instead of appending to
                    ' it, so "0" gives just the strbar text.
                    If System.Convert.ToInt16(einteilen(3)) < TOKEN Then Cash = MyResourcetext("strbar")
                    ausgeben.Meldungstext = ausgeben.Meldungstext.Replace("(b)", Cash)
                End If
                '                            'Parameter '(c)' Zahlungsweise
                If Not (ausgeben.Meldungstext.IndexOf("(c)") = (-1)) Then
                    ' (c) names a single payment type. Replace removes the placeholder on its
                    ' first use, so the first matching test wins: "384" gets the Cashless1 text
                    ' and the later calls find nothing to replace. With no flag set, the Else
                    ' branch of the token test inserts the cash text.
                    If (System.Convert.ToInt16(einteilen(3)) And (CASHLESS1)) Then ausgeben.Meldungstext = ausgeben.Meldungstext.Replace("(c)", MyResourcetext("strCashless1"))
                    If (System.Convert.ToInt16(einteilen(3)) And (CASHLESS2)) Then ausgeben.Meldungstext = ausgeben.Meldungstext.Replace("(c)", MyResourcetext("strCashless2"))
                    If (System.Convert.ToInt16(einteilen(3)) And (TOKEN)) Then ausgeben.Meldungstext = ausgeben.Meldungstext.Replace("(c)", MyResourcetext("strToken")) Else ausgeben.Meldungstext = ausgeben.Meldungstext.Replace("(c)", MyResourcetext("strbar"))
                End If
                'Parameter Status (Verkaufswert)' Ausgabe der Summen in Euro 
                If Not (ausgeben.Meldungstext.IndexOf("(Verkaufswert)") = (-1)) Then
                    ' (Verkaufswert) shows field 2 as a total in euros with two decimals: "1250"
                    ' gives 12.50, with the current culture's separator. Only when it is absent
                    ' are (Wert) and then (Kassenschlussnummer) tried, so a text gets at most one
                    ' of the three.
                    ausgeben.Meldungstext = ausgeben.Meldungstext.Replace("(Verkaufswert)", ": " & MyResourcetext("strgesamtSumme") & " = " & (Format((CDbl(einteilen(2)) / 100), "0.00")) & " €")
                Else
                    'Parameter Status (Wert)' 1 - (Globale Softwaresperren) Summe der Konsumen und Treuekarten aufzeichnung
                    '                         2 - (Globale Kreditsperren) Summe der Konsumen und Treuekarten aufzeichnung
                    '                         3 - (Globale Markenspieler) Summe der Konsumen und Treuekarten aufzeichnung
                    '                         4 - (Globale Fehlermeldungen) Summe der Konsumen und Treuekarten aufzeichnung
                    '                         5 - (Auslesen) Summe der Konsumen und Treuekarten aufzeichnung
                    '                         6 - (Aufladen) Summe der Konsumen und Treuekarten aufzeichnung

                    'Parameter Status(Wert)'

                    If Not (ausgeben.Meldungstext.IndexOf("(Wert)") = (-1)) Then
                        ' (Wert) switches on field 1: 1 shows field 2 as a raw count, 2 to 6 show
                        ' fields 2 and 3 as euro amounts from cents under different resource
                        ' labels, and any other number removes the placeholder. For example field
                        ' 1 "2" with "500" and "75" gives 5.00 € and 0.75 €. A non-numeric field 1
                        ' makes CDbl throw, which is logged.
                        If CDbl(einteilen(1)) = 1 Then 'Globale Softwaresperren
                            ausgeben.Meldungstext = ausgeben.Meldungstext.Replace("(Wert)", ": " & MyResourcetext("strJournaltext0") & " = " & einteilen(2))
                        ElseIf CDbl(einteilen(1)) = 2 Then 'Globale Kreditsperren
                            ausgeben.Meldungstext = ausgeben.Meldungstext.Replace("(Wert)", ": " & MyResourcetext("strJournaltext1") & " = " & (Format((CDbl(einteilen(2)) / 100), "0.00")) & " €; " & MyResourcetext("strJournaltext2") & " = " & (Format((CDbl(einteilen(3)) / 100), "0.00")) & " €")
                        ElseIf CDbl(einteilen(1)) = 3 Then 'Globale Markenspieler
                            ausgeben.Meldungstext = ausgeben.Meldungstext.Replace("(Wert)", ": " & MyResourcetext("strJournaltext3") & " = " & (Format((CDbl(einteilen(2)) / 100), "0.00")) & " €; " & MyResourcetext("strJournaltext4") & " = " & (Format((CDbl(einteilen(3)) / 100), "0.00")) & " €")
                        ElseIf CDbl(einteilen(1)) = 4 Then 'Globale Fehlermeldungen
                            ausgeben.Meldungstext = ausgeben.Meldungstext.Replace("(Wert)", ": " & MyResourcetext("strJournaltext5") & " = " & (Format((CDbl(einteilen(2)) / 100), "0.00")) & " €; " & MyResourcetext("strJournaltext6") & " = " & (Format((CDbl(einteilen(3)) / 100), "0.00")) & " €")
                        ElseIf CDbl(einteilen(1)) = 5 Then 'Auslesen
                            ausgeben.Meldungstext = ausgeben.Meldungstext.Replace("(Wert)", ": " & MyResourcetext("strJournaltext7") & " = " & (Format((CDbl(einteilen(2)) / 100), "0.00")) & " €; " & MyResourcetext("strJournaltext8") & " = " & (Format((CDbl(einteilen(3)) / 100), "0.00")) & " €")
                        ElseIf CDbl(einteilen(1)) = 6 Then 'Aufladen
                            ausgeben.Meldungstext = ausgeben.Meldungstext.Replace("(Wert)", ": " & MyResourcetext("strJournaltext9") & " = " & (Format((CDbl(einteilen(2)) / 100), "0.00")) & " €; " & MyResourcetext("strWare") & " = " & (Format((CDbl(einteilen(3)) / 100), "0.00")) & " €")
                        Else
                            ausgeben.Meldungstext = ausgeben.Meldungstext.Replace("(Wert)", "")
                        End If

                    Else


                        ''''Parameter (Kassenschlussnummer)' Kassenschluss Gesamtpreisanzeige

                        If Not (ausgeben.Meldungstext.IndexOf("(Kassenschlussnummer)") = (-1)) Then
                            ' Field 3 is inserted unchanged as the closing number, without any
                            ' cent conversion.
                            ausgeben.Meldungstext = ausgeben.Meldungstext.Replace("(Kassenschlussnummer)", ": " & MyResourcetext("strJournaltext10") & " = " & einteilen(3))
                        End If
                    End If
                End If
            End If
            Return ausgeben
        Catch ex As Exception
            ' Every failure above, such as a missing field, a non-numeric value or an overflow,
            ' ends here. The caller gets the default value described on Meldungswerte and cannot
            ' tell it apart from the result for an empty code.
            WriteErrorLog(ex, False)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Counterpart of Allgemein for HGCodes, with its own code families. EDJ and ELA suffixes go to
    ''' strEDJ and strELA_HG, ELB0 is answered directly from field 2, and other ELB suffixes go to
    ''' strELB_HG. Placeholders are filled as in Allgemein, except for the handling of PFT, PVX and
    ''' the cash text in (b). Failures are logged and return the default value.
    ''' </summary>
    Public Function HGSonstigeMeldung(ByVal Code As String,
                                  ByVal Statuszeile As String) As Meldungswerte

        Try
            Dim einteilen() As String
            Dim ausgeben As New Meldungswerte
            Dim AnzahlMeldungen As Integer
            Dim i As Integer
            Dim strTemp As String

            ' Row count as in Allgemein: all cells divided by the three columns.
            AnzahlMeldungen = CInt(HGCodes.Length / 3)
            einteilen = Statuszeile.Split(",")

            strTemp = String.Empty

            ' A Nothing code counts as empty here too and gives the default value; a Nothing
            ' status line has already thrown in the split above and is logged.
            If Code = String.Empty Or IsNothing(Code) Then Return Nothing
            ausgeben.Meldungscode = Code

            ' Tested before the table scan, so every code containing EDJ, plain EDJ included, is
            ' resolved through the resource with its suffix; "EDJ2" passes "2" and plain "EDJ"
            ' passes an empty suffix.
            If Not (Code.IndexOf("EDJ")) = (-1) Then
                '// EDJ mit Codes 0_00 to 0_16
                strTemp = Code.Substring(3)
                ausgeben.Meldungstext = MyResourcetext("strEDJ", strTemp)
            ElseIf Not (Code.IndexOf("ELA")) = (-1) Then
                '// ELA activated
                strTemp = Code.Substring(3)
                ausgeben.Meldungstext = MyResourcetext("strELA_HG", strTemp)
            ElseIf Not (Code.IndexOf("ELB")) = (-1) Then
                '// ELB actived
                strTemp = Code.Substring(3)
                ' ELB needs a numeric suffix: CDbl of an empty or non-numeric suffix throws and is
                ' logged. Suffix 0, also written "ELB00", returns at once without placeholder
                ' processing. Field 2 "S0_99" makes it a resolved report, "S0_12" an active one
                ' with AusserBetrieb set, and any other field 2 returns only the code.
                If CDbl(strTemp) = 0 Then
                    'only Meldung ELB0 is used, for all the heaters
                    If einteilen(2) = "S0_99" Then
                        ausgeben.AusserBetrieb = False
                        ausgeben.Aktiv = False
                        ausgeben.Meldungstext = MyResourcetext("strELB0")
                        ausgeben.MeldungstextKurz = ausgeben.Meldungstext
                        ausgeben.Meldungstext &= " - " & MyResourcetext("strbehoben")
                    ElseIf einteilen(2) = "S0_12" Then
                        ausgeben.Aktiv = True
                        ausgeben.AusserBetrieb = True
                        ausgeben.Meldungstext = MyResourcetext("strELB0")
                        ausgeben.MeldungstextKurz = ausgeben.Meldungstext
                        ausgeben.Meldungstext &= " - " & MyResourcetext("straufgetreten")
                    End If
                    Return ausgeben
                Else
                    ' Non-zero ELB suffixes, such as "ELB3", go to the resource and then through
                    ' the normal state and placeholder steps below.
                    ausgeben.Meldungstext = MyResourcetext("strELB_HG", strTemp)
                End If
            Else

                ' Same first-match scan as Allgemein; for a code listed twice in HGCodes, such as
                ' OAJ or EEA, the first row's text is returned.
                For i = 0 To (AnzahlMeldungen - 1)
                    If (String.Compare(Code.Trim, HGCodes(i, 0)) = 0) Then
                        If CountryCode = mycountrycode.COUNTRY_GER Then
                            ausgeben.Meldungstext = HGCodes(i, 1)
                        Else
                            ausgeben.Meldungstext = HGCodes(i, 2)
                        End If
                        Exit For
                    End If
                Next
            End If

            ' Same guard and state handling as Allgemein: an unknown code leaves Nothing, which
            ' equals String.Empty and skips this block, and field 2 must exist and be non-empty
            ' for the state test.
            If Not (ausgeben.Meldungstext = String.Empty) And einteilen.Length > 1 Then
                If einteilen(2).Substring(0, 1) = "G" Or einteilen(2).Substring(0, 1) = "S" Then
                    ausgeben.MeldungstextKurz = ausgeben.Meldungstext
                    If einteilen(1) = "1" Then
                        ausgeben.Aktiv = True
                        ausgeben.Meldungstext &= " - " & MyResourcetext("straufgetreten")
                    Else
                        ausgeben.Aktiv = False
                        ausgeben.Meldungstext &= " - " & MyResourcetext("strbehoben")
                    End If
                End If

                ''Parameter'(i)'        Number of times occured today 
                If Not (ausgeben.Meldungstext.IndexOf("(i)") = (-1)) Then ausgeben.Meldungstext = ausgeben.Meldungstext.Replace("(i)", einteilen(1))
                ''Parameter'(j)'        Konsummenge im Betrag Cent
                If Not (ausgeben.Meldungstext.IndexOf("(j)") = (-1)) Then ausgeben.Meldungstext = ausgeben.Meldungstext.Replace("(j)", einteilen(2))
                ''Parameter'(k)'        Konsummenge im Betrag Cent
                ' PFT's (k) is the selection, shown one-based further below.
                If Not (ausgeben.Meldungstext.IndexOf("(k)") = (-1)) And Not Code = "PFT" Then ausgeben.Meldungstext = ausgeben.Meldungstext.Replace("(k)", einteilen(3))

                ''Parameter'(x)'        Konsummenge im Betrag Euro
                If Not (ausgeben.Meldungstext.IndexOf("(x)") = (-1)) Then ausgeben.Meldungstext = ausgeben.Meldungstext.Replace("(x)", System.Convert.ToInt32(einteilen(2)) / 100)
                ''Parameter'(y)'        Wahl +1
                If Not (ausgeben.Meldungstext.IndexOf("(y)") = (-1)) Then ausgeben.Meldungstext = ausgeben.Meldungstext.Replace("(y)", System.Convert.ToInt32(einteilen(1)) + 1)
                ''Parameter'(z)'        Wahl +1
                If Not (ausgeben.Meldungstext.IndexOf("(z)") = (-1)) Then
                    ' PVX's (z) carries a card ID, so it is inserted as the number itself; for
                    ' every other code (z) is a selection shown one-based, so field 2 "4" appears
                    ' as 5.
                    If Not Code = "PVX" Then
                        ausgeben.Meldungstext = ausgeben.Meldungstext.Replace("(z)", System.Convert.ToInt32(einteilen(2)) + 1)
                    Else
                        ausgeben.Meldungstext = ausgeben.Meldungstext.Replace("(z)", System.Convert.ToInt32(einteilen(2)))
                    End If
                End If

                'Parameter '(b)' Zahlungsweise
                If Not (ausgeben.Meldungstext.IndexOf("(b)") = (-1)) Then
                    ' Each payment flag that is set appends a resource text, joined by " - ". Its
                    ' bit is then cleared, so the later tests see only the remaining bits.
                    Dim Cash As String
                    Dim Fehlermaske As Integer
                    Cash = String.Empty
                    ' ToInt16 accepts -32768 to 32767; a larger or non-numeric payment field
                    ' throws and is logged.
                    Fehlermaske = System.Convert.ToInt16(einteilen(3))
                    If (Fehlermaske And (CASHLESS1)) Then
                        Cash = MyResourcetext("strCashless1")
                        Fehlermaske = Fehlermaske And Not (CASHLESS1)
                    End If

                    If (Fehlermaske And (CASHLESS2)) Then
                        If Not (Cash = String.Empty) Then
                            Cash &= " - "
                        End If
                        Cash &= MyResourcetext("strCashless2")
                        Fehlermaske = Fehlermaske And Not (CASHLESS2)
                    End If
                    If (Fehlermaske And (TOKEN)) Then
                        If Not (Cash = String.Empty) Then
                            Cash &= " - "
                        End If
                        Cash &= MyResourcetext("strToken")
                        Fehlermaske = Fehlermaske And Not (TOKEN)
                    End If
                    ' The cash text is appended only when the payment field itself is below 64, as
                    ' the sales statistics count cash. A cashless or token payment gets none.
                    If System.Convert.ToInt16(einteilen(3)) < TOKEN Then
                        ' Unlike Allgemein, the cash text is added to the list instead of
                        ' replacing it. So "0" gives only the strbar text, while "192" lists the
                        ' Cashless1 and token texts and no cash text.
                        If Not (Cash = String.Empty) Then
                            Cash &= " - "
                        End If
                        Cash &= MyResourcetext("strbar")
                    End If
                    ausgeben.Meldungstext = ausgeben.Meldungstext.Replace("(b)", Cash)
                End If
                '                            'Parameter '(c)' Zahlungsweise
                If Not (ausgeben.Meldungstext.IndexOf("(c)") = (-1)) Then
                    ' (c) inserts one payment text. The first matching test consumes the
                    ' placeholder, so with both cashless bits set only the Cashless1 text appears,
                    ' and with no flag set the Else branch of the token test adds the cash text.
                    If (System.Convert.ToInt16(einteilen(3)) And (CASHLESS1)) Then ausgeben.Meldungstext = ausgeben.Meldungstext.Replace("(c)", MyResourcetext("strCashless1"))
                    If (System.Convert.ToInt16(einteilen(3)) And (CASHLESS2)) Then ausgeben.Meldungstext = ausgeben.Meldungstext.Replace("(c)", MyResourcetext("strCashless2"))
                    If (System.Convert.ToInt16(einteilen(3)) And (TOKEN)) Then ausgeben.Meldungstext = ausgeben.Meldungstext.Replace("(c)", MyResourcetext("strToken")) Else ausgeben.Meldungstext = ausgeben.Meldungstext.Replace("(c)", MyResourcetext("strbar"))
                End If

                ''Parameter'(k)'        
                If Not (ausgeben.Meldungstext.IndexOf("(k)") = (-1)) Then
                    ' Example for PFT: field 3 "2" shows as selection 3, and field 3 "0" as
                    ' selection 1.
                    If Not Code = "PVX" Then
                        ausgeben.Meldungstext = ausgeben.Meldungstext.Replace("(k)", System.Convert.ToInt32(einteilen(3)) + 1)
                    Else
                        ausgeben.Meldungstext = ausgeben.Meldungstext.Replace("(k)", System.Convert.ToInt32(einteilen(3)))
                    End If
                End If

                'Parameter Status (Verkaufswert)' Ausgabe der Summen in Euro 
                If Not (ausgeben.Meldungstext.IndexOf("(Verkaufswert)") = (-1)) Then
                    ' The total, (Wert) and closing-number handling below repeat Allgemein, with
                    ' the same needs on fields 1 to 3 and the same order, so a text gets at most
                    ' one of them.
                    ausgeben.Meldungstext = ausgeben.Meldungstext.Replace("(Verkaufswert)", ": " & MyResourcetext("strgesamtSumme") & " = " & (Format((CDbl(einteilen(2)) / 100), "0.00")) & " €")
                Else
                    'Parameter Status (Wert)' 1 - (Globale Softwaresperren) Summe der Konsumen und Treuekarten aufzeichnung
                    '                         2 - (Globale Kreditsperren) Summe der Konsumen und Treuekarten aufzeichnung
                    '                         3 - (Globale Markenspieler) Summe der Konsumen und Treuekarten aufzeichnung
                    '                         4 - (Globale Fehlermeldungen) Summe der Konsumen und Treuekarten aufzeichnung
                    '                         5 - (Auslesen) Summe der Konsumen und Treuekarten aufzeichnung
                    '                         6 - (Aufladen) Summe der Konsumen und Treuekarten aufzeichnung
                    'Parameter Status(Wert)'
                    If Not (ausgeben.Meldungstext.IndexOf("(Wert)") = (-1)) Then
                        ' Field 1 chooses the summary: 1 shows a raw count from field 2, 2 to 6
                        ' show two euro amounts from fields 2 and 3, so "500" and "75" give 5.00 €
                        ' and 0.75 €, and other numbers drop the placeholder.
                        If CDbl(einteilen(1)) = 1 Then 'Globale Softwaresperren
                            ausgeben.Meldungstext = ausgeben.Meldungstext.Replace("(Wert)", ": " & MyResourcetext("strJournaltext0") & " = " & einteilen(2))
                        ElseIf CDbl(einteilen(1)) = 2 Then 'Globale Kreditsperren
                            ausgeben.Meldungstext = ausgeben.Meldungstext.Replace("(Wert)", ": " & MyResourcetext("strJournaltext1") & " = " & (Format((CDbl(einteilen(2)) / 100), "0.00")) & " €; " & MyResourcetext("strJournaltext2") & " = " & (Format((CDbl(einteilen(3)) / 100), "0.00")) & " €")
                        ElseIf CDbl(einteilen(1)) = 3 Then 'Globale Markenspieler
                            ausgeben.Meldungstext = ausgeben.Meldungstext.Replace("(Wert)", ": " & MyResourcetext("strJournaltext3") & " = " & (Format((CDbl(einteilen(2)) / 100), "0.00")) & " €; " & MyResourcetext("strJournaltext4") & " = " & (Format((CDbl(einteilen(3)) / 100), "0.00")) & " €")
                        ElseIf CDbl(einteilen(1)) = 4 Then 'Globale Fehlermeldungen
                            ausgeben.Meldungstext = ausgeben.Meldungstext.Replace("(Wert)", ": " & MyResourcetext("strJournaltext5") & " = " & (Format((CDbl(einteilen(2)) / 100), "0.00")) & " €; " & MyResourcetext("strJournaltext6") & " = " & (Format((CDbl(einteilen(3)) / 100), "0.00")) & " €")
                        ElseIf CDbl(einteilen(1)) = 5 Then 'Auslesen
                            ausgeben.Meldungstext = ausgeben.Meldungstext.Replace("(Wert)", ": " & MyResourcetext("strJournaltext7") & " = " & (Format((CDbl(einteilen(2)) / 100), "0.00")) & " €; " & MyResourcetext("strJournaltext8") & " = " & (Format((CDbl(einteilen(3)) / 100), "0.00")) & " €")
                        ElseIf CDbl(einteilen(1)) = 6 Then 'Aufladen
                            ausgeben.Meldungstext = ausgeben.Meldungstext.Replace("(Wert)", ": " & MyResourcetext("strJournaltext9") & " = " & (Format((CDbl(einteilen(2)) / 100), "0.00")) & " €; " & MyResourcetext("strWare") & " = " & (Format((CDbl(einteilen(3)) / 100), "0.00")) & " €")
                        Else
                            ausgeben.Meldungstext = ausgeben.Meldungstext.Replace("(Wert)", "")
                        End If
                    Else
                        ''''Parameter (Kassenschlussnummer)' Kassenschluss Gesamtpreisanzeige
                        If Not (ausgeben.Meldungstext.IndexOf("(Kassenschlussnummer)") = (-1)) Then
                            ausgeben.Meldungstext = ausgeben.Meldungstext.Replace("(Kassenschlussnummer)", ": " & MyResourcetext("strJournaltext10") & " = " & einteilen(3))
                        End If
                    End If
                End If
            End If
            Return ausgeben
        Catch ex As Exception
            ' Any failure in the parsing above ends here and yields the default value, as in
            ' Allgemein.
            WriteErrorLog(ex, False)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Builds a device-group message from the status line alone: field 2 is the group key, and
    ''' field 1 tells occurred from resolved. With b_Sielcup set, the SilCup table is tried first
    ''' and the HG table is the fallback, and only the HG path sets AusserBetrieb. A field 2 not
    ''' starting with G, or found in neither table, returns an empty value.
    ''' </summary>
    Public Function HGGerätemeldung(ByVal Statuszeile As String,
                                    ByVal b_Sielcup As Boolean) As Meldungswerte
        Dim ausgeben As New Meldungswerte
        Dim einteilen() As String
        ' Only the Return sits inside the Try below, so a line with fewer than three fields, or a
        ' non-numeric field 1 for a group that is found, throws to the caller instead of being
        ' logged.
        einteilen = Statuszeile.Split(",")
        ' StartsWith is case-sensitive, so a key such as "g5_32" is ignored and the empty value is
        ' returned.
        If einteilen(2).StartsWith("G") Then
            If b_Sielcup Then
                If SilCupEreignistabelle.ContainsKey(einteilen(2)) Then
                    ausgeben.Gerätegruppe = SilCupEreignistabelle(einteilen(2)).Gerätegruppe
                    ' EvaState picks which stored code is reported; any value other than Eva6_1
                    ' takes the MeldungscodeEva50 column.
                    If EvaState = newEvaState.Eva6_1 Then
                        ausgeben.Meldungscode = SilCupEreignistabelle(einteilen(2)).MeldungscodeEva61
                    Else
                        ausgeben.Meldungscode = SilCupEreignistabelle(einteilen(2)).MeldungscodeEva50
                    End If
                    ' Field 1 is compared with the number 1, so Visual Basic converts it to a
                    ' number: "1" and "01" count as occurred, "0" as resolved, and a non-numeric
                    ' field throws.
                    If einteilen(1) = 1 Then
                        ausgeben.Aktiv = True
                        If CountryCode = mycountrycode.COUNTRY_GER Then
                            ausgeben.MeldungstextKurz = SilCupEreignistabelle(einteilen(2)).MeldungstextDE
                            ausgeben.Meldungstext = SilCupEreignistabelle(einteilen(2)).MeldungstextDE & " - " & MyResourcetext("straufgetreten")
                        Else
                            ausgeben.MeldungstextKurz = SilCupEreignistabelle(einteilen(2)).MeldungstextEN
                            ausgeben.Meldungstext = SilCupEreignistabelle(einteilen(2)).MeldungstextEN & " - " & MyResourcetext("straufgetreten")
                        End If
                    Else
                        ausgeben.Aktiv = False
                        If CountryCode = mycountrycode.COUNTRY_GER Then
                            ausgeben.MeldungstextKurz = SilCupEreignistabelle(einteilen(2)).MeldungstextDE
                            ausgeben.Meldungstext = SilCupEreignistabelle(einteilen(2)).MeldungstextDE & " - " & MyResourcetext("strbehoben")
                        Else
                            ausgeben.MeldungstextKurz = SilCupEreignistabelle(einteilen(2)).MeldungstextEN
                            ausgeben.Meldungstext = SilCupEreignistabelle(einteilen(2)).MeldungstextEN & " - " & MyResourcetext("strbehoben")
                        End If
                    End If
                Else
                    ' A group missing from the SilCup table falls back to the HG table: with the
                    ' flag set, "G20_1" returns the SilCup row but "G5_32" the HG row. Changing
                    ' the parameter only affects this call, because it is passed ByVal.
                    b_Sielcup = False
                End If
            End If
            If b_Sielcup = False Then
                If HGEreignistabelle.ContainsKey(einteilen(2)) Then
                    ausgeben.Gerätegruppe = HGEreignistabelle(einteilen(2)).Gerätegruppe
                    If EvaState = newEvaState.Eva6_1 Then
                        ausgeben.Meldungscode = HGEreignistabelle(einteilen(2)).MeldungscodeEva61
                    Else
                        ausgeben.Meldungscode = HGEreignistabelle(einteilen(2)).MeldungscodeEva50
                    End If
                    ' Same numeric comparison of field 1 as in the SilCup branch; resolved reports
                    ' leave Aktiv False in both languages, since that is its starting value.
                    If einteilen(1) = 1 Then
                        ausgeben.Aktiv = True
                        If CountryCode = mycountrycode.COUNTRY_GER Then
                            ausgeben.MeldungstextKurz = HGEreignistabelle(einteilen(2)).MeldungstextDE
                            ausgeben.Meldungstext = HGEreignistabelle(einteilen(2)).MeldungstextDE & " - " & MyResourcetext("straufgetreten")
                        Else
                            ausgeben.MeldungstextKurz = HGEreignistabelle(einteilen(2)).MeldungstextEN
                            ausgeben.Meldungstext = HGEreignistabelle(einteilen(2)).MeldungstextEN & " - " & MyResourcetext("straufgetreten")
                        End If
                    Else
                        If CountryCode = mycountrycode.COUNTRY_GER Then
                            ausgeben.Aktiv = False
                            ausgeben.MeldungstextKurz = HGEreignistabelle(einteilen(2)).MeldungstextDE
                            ausgeben.Meldungstext = HGEreignistabelle(einteilen(2)).MeldungstextDE & " - " & MyResourcetext("strbehoben")
                        Else
                            ausgeben.MeldungstextKurz = HGEreignistabelle(einteilen(2)).MeldungstextEN
                            ausgeben.Meldungstext = HGEreignistabelle(einteilen(2)).MeldungstextEN & " - " & MyResourcetext("strbehoben")
                        End If
                    End If
                    ' Column 5 of Meldung becomes the out-of-service flag whatever field 1 says;
                    ' "G6_32" carries "1" and sets it, even in a resolved report.
                    ausgeben.AusserBetrieb = HGEreignistabelle(einteilen(2)).AusserBetrieb
                End If
            End If
        End If
        Try
            Return ausgeben
        Catch ex As Exception
            WriteErrorLog(ex, False)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Returns the plain text and Eva code for a device-group key given directly, with no status
    ''' line, state or suffix, from the HG table only. Keys that do not start with G or are not in
    ''' the table give a value with every field empty. A Nothing key throws in StartsWith and is
    ''' logged, which also returns the default value.
    ''' </summary>
    Public Function EA2Fehlermeldung(ByVal Gerätegruppe As String) As Meldungswerte
        Try
            Dim ausgabe As New Meldungswerte

            If Gerätegruppe.StartsWith("G") Then
                If HGEreignistabelle.ContainsKey(Gerätegruppe) Then
                    ausgabe.Gerätegruppe = HGEreignistabelle(Gerätegruppe).Gerätegruppe
                    If EvaState = newEvaState.Eva6_1 Then
                        ausgabe.Meldungscode = HGEreignistabelle(Gerätegruppe).MeldungscodeEva61
                    Else
                        ausgabe.Meldungscode = HGEreignistabelle(Gerätegruppe).MeldungscodeEva50
                    End If
                    ' Language is chosen by CountryCode as in the other lookups; MeldungstextKurz,
                    ' Aktiv and AusserBetrieb keep their default values.
                    If CountryCode = mycountrycode.COUNTRY_GER Then
                        ausgabe.Meldungstext = HGEreignistabelle(Gerätegruppe).MeldungstextDE
                    Else
                        ausgabe.Meldungstext = HGEreignistabelle(Gerätegruppe).MeldungstextEN
                    End If
                End If
            End If
            Return ausgabe
        Catch ex As Exception
            WriteErrorLog(ex, False)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' One device-group row of the event tables, copied from an Ereignistabelle when constructed.
    ''' </summary>
    Public Class colHGEreignis

        ''' <summary>
        ''' Input record for colHGEreignis; the loader fills one field per column of a Meldung or
        ''' SilCupMeldung row.
        ''' </summary>
        Public Structure Ereignistabelle
            Dim newGerätegruppe As String
            Dim newMeldungscodeEva50 As String
            Dim newMeldungscodeEva61 As String
            Dim newMeldungstextDE As String
            Dim newMeldungstextEN As String
            ''' <summary>
            ''' Holds column 5 after its conversion from "0" or "1".
            ''' </summary>
            Dim newAusserBetrieb As Boolean
        End Structure

        ''' <summary>
        ''' Copies each field into a read-only property, so stored entries cannot change after the
        ''' dictionaries are filled, even though the loader reuses one Ereignistabelle for every
        ''' row.
        ''' </summary>
        Public Sub New(ByVal neuesEreignis As Ereignistabelle)
            Gerätegruppe = neuesEreignis.newGerätegruppe
            MeldungscodeEva50 = neuesEreignis.newMeldungscodeEva50
            MeldungscodeEva61 = neuesEreignis.newMeldungscodeEva61
            MeldungstextDE = neuesEreignis.newMeldungstextDE
            MeldungstextEN = neuesEreignis.newMeldungstextEN
            AusserBetrieb = neuesEreignis.newAusserBetrieb
        End Sub

        ''' <summary>
        ''' These are auto-implemented read-only properties, so they can be set only in the
        ''' constructor above.
        ''' </summary>
        ReadOnly Property Gerätegruppe As String
        ReadOnly Property MeldungscodeEva50 As String
        ReadOnly Property MeldungscodeEva61 As String
        ReadOnly Property MeldungstextDE As String
        ReadOnly Property MeldungstextEN As String
        ReadOnly Property AusserBetrieb As Boolean
    End Class
End Class
