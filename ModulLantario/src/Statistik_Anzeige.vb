' Reads a machine's statistics values from the m_IData set and writes them into the Statistik
' dialog's list views, text boxes and frames. Each call first works out the control variant from
' the "Steuerung" entry and sets m_IData.m_Offset from the control software name. It then runs one
' branch chosen by DaTp. Allgemein fills the general sales and component lists and the header
' labels. Bargeld fills the coin, token, banknote, selection and tube lists with their totals,
' while the journal types walk every journal entry and hand it to a JournalAuswertung method. Any
' exception ends the read and goes to Fehler.Meldung.
Imports BasisModul
Imports FehlerMeldung

Partial Public Class Statistik
    Inherits BasisModul.BasisDialog

    ''' <summary>
    ''' Lesen der im Statistik-Modul benötigten Werte
    ''' </summary>
    Private Sub WerteLesen(ByVal DaTp As WerteLesen_DataType)
#Region "Locals"
        ' Per-row amounts and running totals for the coin, banknote and token lists. Each row
        ' amount is the denomination times one of the two counter sets (Rückstellung or
        ' Initialisierung) read for that slot, and the matching _Gesamt variable sums those row
        ' amounts.
        Dim Münzwert_MRück As Integer
        Dim Münzwert_MInit As Integer
        Dim Münzwert_MRück_Gesamt As Integer
        Dim Münzwert_MInit_Gesamt As Integer
        Dim Notenwert_MRück_Gesamt As Integer
        Dim Notenwert_MInit_Gesamt As Integer
        Dim Tokenwert_MRück_Gesamt As Integer
        Dim Tokenwert_MInit_Gesamt As Integer
        Dim Notenwert_MRück As Integer
        Dim Notenwert_MInit As Integer
        Dim Tokenwert_MRück As Integer
        Dim Tokenwert_MInit As Integer
        ' Sum of content times value over all tube rows. Each product is truncated with Int before
        ' it is added.
        Dim Tubensumme As Integer
        ' Running row index handed to JournalAuswertungGesamt. It rises only for entries that pass
        ' the flg filter.
        Dim zähler As Integer
        Dim Gesamttestverkäufe_Rück As Integer
        Dim Gesamttestverkäufe_Init As Integer
        Dim Gesamtfreiverkäufe_Rück As Integer
        Dim Gesamtfreiverkäufe_Init As Integer
        ' Selection totals built in the Bargeld branch. Only counters that parse to a value above
        ' zero are added, so zero and negative entries leave these unchanged.
        Dim intGesamtverkaeufe As Integer
        Dim intVerkaeufe As Integer
        Dim intLeeranwahlen As Integer
        Dim intVerkaeufeZeile As Integer
        Dim intGesamtverkaeufeZeile As Integer

        ' Collections returned by GetListViewData. The sales block appends '#'-separated strings
        ' to one of them before DisplayListView renders it.
        Dim lsvAllgKompColl As Collection
        Dim lsvAllgVerkColl As Collection
        Dim StrTmp As String
        Dim StrTmp1 As String
        Dim StrTmp2 As String
        Dim intTmp As Integer
        Dim lngTmp As Int64
        Dim Wert As String
        Dim Ident As DataObj
        Dim i As Integer
        ' Presence flags for the token and banknote groups. Each is set as soon as one slot of its
        ' group reports m_bAvailable, and it then decides whether the group's frame is shown.
        Dim blnNewTube As Boolean
        Dim blnNewBankn As Boolean
        Dim mybool As Boolean
        Dim newLi As ColumnHeader
        Dim i_1 As Integer
        Dim newLi_2 As ColumnHeader
        ' Scratch values for the selection list's column sizing. intSpalteOrg serves first as a
        ' loop index and later as a remembered header width.
        Dim intSpalteOrg As Integer
        Dim intSpaltenTeiler As Integer
        Dim intSpaltenRest As Integer
        Dim intColumn As Integer
        ' Used only as the Catch variable, which feeds its message and stack trace to the error
        ' report.
        Dim Exc As Exception
#End Region

        ' A conversion failure anywhere below (CInt, CLng or CDbl on an empty or non-numeric
        ' value) jumps straight to Catch. The rest of the branch is skipped, and controls already
        ' filled keep their new contents.
        Try
#Region " Übertragung in Dialogvariablen"

            ' Initialisierungen
            Münzwert_MRück_Gesamt = 0
            ' The sums are reset explicitly so that every call starts its totals from zero.
            Münzwert_MInit_Gesamt = 0
            Notenwert_MRück_Gesamt = 0
            Notenwert_MInit_Gesamt = 0
            Tokenwert_MRück_Gesamt = 0
            Tokenwert_MInit_Gesamt = 0
            Gesamttestverkäufe_Rück = 0
            Gesamttestverkäufe_Init = 0
            Gesamtfreiverkäufe_Rück = 0
            Gesamtfreiverkäufe_Init = 0
            intGesamtverkaeufe = 0
            intVerkaeufe = 0
            intLeeranwahlen = 0
            Tubensumme = 0

            ' In was für einem Umfeld läuft das Programm
            Steuerungsbezeichnung = m_IData("Steuerung")
            ' UCase reads a missing value as an empty string; the data set stays as it was loaded.
            ' Any name that contains "HG" anywhere counts as HG, including HGM32_Sicu, so the SiCu
            ' test has to sit inside this branch. AUSTER_SMC_PL is only checked when there is no
            ' "HG", and everything else, including an empty name, falls back to KG.
            If UCase(Steuerungsbezeichnung.m_strValue).IndexOf("HG") <> -1 Then  'wenn HG oder HGM32_Sicu
                ' HG selects the filter and service counters and the narrow door-opening layout
                ' further down.
                Steuerungsvariante = TypSteuerung.HG
                ' MachTyp is only forced here for SiCu. In every other case it keeps the value it
                ' had before this call until the Allgemein branch runs CisTyp.
                If UCase(Steuerungsbezeichnung.m_strValue).IndexOf("HGM32_SIC") <> -1 Then  'HGM32_Sicu ?
                    MachTyp = MACHTYPE_DEF.MT_SiCu
                End If
            ElseIf UCase(Steuerungsbezeichnung.m_strValue).IndexOf("AUSTER_SMC_PL") <> -1 Then
                Steuerungsvariante = TypSteuerung.Auster_smc_pl
            Else
                Steuerungsvariante = TypSteuerung.KG
            End If
            ' Lets pending window messages, such as repaints, run before the long series of reads.
            Application.DoEvents()

            ' Die Werte
            If Not Steuerungsbezeichnung Is Nothing Then
                ' The software name decides the selection numbering offset used when selection
                ' rows are labelled in the Bargeld branch.
                Steuerungssoftware = m_IData("Steuerungssoftware")
                strSteuerungsSoftware = Trim(Steuerungssoftware.m_strValue)
                ' Starting at 0 makes the Do While body run at least once.
                Index = 0
                ' Upper-casing with the invariant culture (CultureInfo("")) gives the same result
                ' on every system locale.
                StSw = strSteuerungsSoftware.ToUpper(New System.Globalization.CultureInfo("", False))
                ' Each pass drops everything up to and including the first '/'. When no '/' is
                ' left, the string is cut to its first three characters, IndexOf has returned -1,
                ' and the loop ends. Example: "ab/cd/FS7x" becomes "cd/FS7x", then "FS7x", then
                ' "FS7".
                Do While Index <> -1
                    Index = StSw.IndexOf("/")
                    If Index > -1 Then
                        StSw = StSw.Substring(Index + 1)
                    Else
                        StSw = Mid(StSw, 1, 3)
                    End If
                Loop
                ' With Index = 0 the row label equals i + m_Offset. A match here therefore numbers
                ' the first selection 10, the second group numbers it 11, and everything else
                ' numbers it 1. The equality tests only match the exact three-character results of
                ' the loop above.
                If StSw.StartsWith("FS") Or StSw.StartsWith("SI") Then
                    m_IData.m_Offset = 10
                ElseIf StSw = "SKO" Or StSw = "S18" Or StSw = "S42" Then
                    m_IData.m_Offset = 11
                Else
                    m_IData.m_Offset = 1
                End If
                ' EvaState becomes Eva6_1 only when both strings are exactly "6" and "1". Empty or
                ' other values give Eva5_0. The selection code below tests m_IData.mach_EVA =
                ' "6.1" rather than EvaState.
                DTSVersion = m_IData("DTSVersion")
                DTSRevision = m_IData("DTSRevision")
                If DTSVersion.m_strValue = "6" And DTSRevision.m_strValue = "1" Then
                    EvaState = newEvaState.Eva6_1
                Else
                    EvaState = newEvaState.Eva5_0
                End If
                ' The decimal count and converted currency string are passed to every
                ' Formatausgabe call that follows.
                Nachkommastellen = m_IData("Nachkommastellen")
                Währung = m_IData("Waehrung")
                ' CInt throws on an empty or non-numeric value, and that aborts the whole read
                ' through Catch.
                IntNachkommastellen = CInt(Nachkommastellen.m_strValue)
                strWährung = ConvertWährung(Währung.m_strValue)
                ' Cash sales (payment codes 0 to 63) are in the machine's currency.
                Verkaufswährung = Enumerable.Repeat(strWährung, 64).ToArray()
                ' Only shown as text in the Allgemein branch. Its m_strValue is read there without
                ' any check.
                Ländercode = m_IData("Laendercode")

                ' Dataobj holen ====================================================
                Remotesoftware = m_IData("Remotesoftware")
                ' Read on every call. This dereference assumes m_IData returned an object for
                ' "Remotesoftware".
                Onlinemodul = Remotesoftware.m_strValue
                ' ==================================================================
                If DaTp = WerteLesen_DataType.Allgemein Then
                    'SYSTEM-Komponente
                    Automatentyp = m_IData("Automatentyp")
                    ' The entries are fetched here but only read further down: Variante for the
                    ' ini lookup, Datum and Uhrzeit for formatting, and StundenAN for the
                    ' operating hours.
                    Variante = m_IData("Variante")
                    Automatennummer = m_IData("Automatennummer")
                    Datum = m_IData("Datum")
                    Uhrzeit = m_IData("Uhrzeit")
                    Betriebsstunden = m_IData("StundenAN")
                    ' Both names stay empty when no ini section matches, so the type and variant
                    ' labels then show an empty text.
                    StrTmp = String.Empty          'Automaten-Name
                    StrTmp1 = String.Empty         'Varianten-Name
                    ' Scans ini sections Machine1 to Machine50 in order and stops at the first
                    ' section without Identifier1, or at the first match. The machine type matches
                    ' when it equals Identifier1 or Identifier2, ignoring case, so "ABC" matches
                    ' an Identifier2 of "abc".
                    For i = 1 To 50
                        Wert = ReadIniFile("Machine" & i, "Identifier1")
                        StrTmp2 = ReadIniFile("Machine" & i, "Identifier2")
                        If Not IsNothing(Wert) Then
                            Wert = Wert.ToLower
                            StrTmp2 = StrTmp2.ToLower
                            If String.Compare(Automatentyp.m_strValue.ToLower, Wert) = 0 _
                            Or String.Compare(Automatentyp.m_strValue.ToLower, StrTmp2) = 0 Then
                                StrTmp = ReadIniFile("Machine" & i, "Name")     'Automaten-Name
                                ' The variant key uses the number parsed from Variante, so a value
                                ' of "03" reads the key "Variante3". Convert.ToInt64 throws on an
                                ' empty or non-numeric variant.
                                StrTmp1 = ReadIniFile("Machine" & i, "Variante" & Convert.ToInt64(Variante.m_strValue)) 'Varianten-Name
                                Exit For
                            End If
                        Else
                            Exit For
                        End If
                    Next
                    ' The MachTyp tests that follow, here and in the sales block, run after this
                    ' call.
                    CisTyp(StrTmp)
                    ' For these three types the bit with value 8 in SondereinstellungenF switches
                    ' WahlTyp to Wahl_21. "12" has it set (12 And 8 = 8), while "4" does not, and
                    ' then WahlTyp keeps its earlier value.
                    If MachTyp = MACHTYPE_DEF.MT_CVS Or MachTyp = MACHTYPE_DEF.MT_CVS_TS01 Or MachTyp = MACHTYPE_DEF.MT_CIS Then
                        SondereinstellungenF = m_IData("SondereinstellungenF")
                        strSondereinstellungenF = SondereinstellungenF.m_strValue
                        If (CLng(strSondereinstellungenF) And 8) <> 0 Then
                            WahlTyp = Wahl_Typen.Wahl_21
                        End If
                    End If
                    '----------------------------------------------------------------
                    ' Sprachvariante für Übersetzungstabellen einstellen
                    '----------------------------------------------------------------
                    lngTmp = 0  'Hilfsvariable preis
                    ' intTmp picks the column of the translation tables: 0 is German and 1 is
                    ' English. It is reused later as a row counter in other branches.
                    intTmp = 0  'Hilfsvariable 
                    ' Row 0 holds the sales text, row 1 the test-sale text and row 2 the free-sale
                    ' text. The loop number is appended to the label, so i = 2 in English gives
                    ' "Number of vends with cup2".
                    Dim arrUebersetzungen(,) As String = {{"Anzahl der Verkäufe mit Becher", "Number of vends with cup"}, _
                                                          {"Anzahl der Testverkäufe mit Becher", "Number of test vends with cup"}, _
                                                          {"Anzahl der Freiverkäufe mit Becher", "Number of free vends with cup"}}
                    Dim arrTranslationLeft As String(,) = arrUebersetzungen
                    '
                    Dim arrUebersetzungen1(,) As String = {{"Anzahl der Verkäufe mit Becherstorno/Eigene Tasse", "Number of vends with cup lapse"}, _
                                                           {"Anzahl der Testverkäufe mit Becherstorno/Eigene Tasse", "Number of test vends with cup lapse"}, _
                                                           {"Anzahl der Freiverkäufe mit Becherstorno/Eigene Tasse", "Number of free vends with cup lapse"}, _
                                                           {"Preis eines Bechers", "Price of cup"}}
                    ' Same rows as the left table plus row 3, the price label, which only the
                    ' second loop uses.
                    Dim arrTranslationRight As String(,) = arrUebersetzungen1
                    '
                    If CountryCode = "Deutsch" Then
                        ' Any CountryCode other than "Englisch" leaves intTmp at 0, so the German
                        ' texts are the fallback.
                        intTmp = 0
                    ElseIf CountryCode = "Englisch" Then
                        intTmp = 1
                    End If

                    ' Listview
                    lsvAllgVerkColl = GetListViewData("lsvAllgVerk")

                    ' Verkaufsdaten
                    If MachTyp <> MACHTYPE_DEF.MT_HPE And MachTyp <> MACHTYPE_DEF.MT_CVT_KP And MachTyp <> MACHTYPE_DEF.MT_HBU And MachTyp <> MACHTYPE_DEF.MT_CVT And MachTyp <> MACHTYPE_DEF.MT_NONE And MachTyp <> MACHTYPE_DEF.MT_SiCu Then

                        ' The whole block is skipped for HPE, CVT_KP, HBU, CVT, NONE and SiCu. For
                        ' those types the sales list shows only what GetListViewData returned.
                        Dim id As Integer = 0
                        ' The loop number goes into the label, and id picks the data keys. For
                        ' example, i = 2 reads Gesamtverkaufe_104 and Verkaufe_104.
                        For i = 1 To 3     ' Schleife für 3
                            If i = 1 Then
                                id = 101
                            ElseIf i = 2 Then
                                id = 104
                            ElseIf i = 3 Then
                                id = 105
                            End If

                            ' Each entry has the form "row_column#label#value#t". The row_column
                            ' prefix depends only on the counter kind (0 sales, 1 test, 2 free; _0
                            ' total, _1 current), not on i. A missing or empty counter adds
                            ' nothing.
                            Ident = m_IData("Gesamtverkaufe_" & id.ToString)
                            If Not Ident Is Nothing Then
                                If Ident.m_strValue <> "" Then
                                    lsvAllgVerkColl.Add("0_0#" & arrTranslationLeft(0, intTmp) & i.ToString & "#" & Ident.m_strValue & "#t")
                                End If
                            End If
                            '
                            Ident = m_IData("Verkaufe_" & id.ToString)
                            If Not Ident Is Nothing Then
                                If Ident.m_strValue <> "" Then
                                    lsvAllgVerkColl.Add("0_1#" & arrTranslationLeft(0, intTmp) & i.ToString & "#" & Ident.m_strValue & "#t")
                                End If
                            End If
                            '
                            Ident = m_IData("GesamtTestverk_" & id.ToString)
                            If Not Ident Is Nothing Then
                                If Ident.m_strValue <> "" Then
                                    lsvAllgVerkColl.Add("1_0#" & arrTranslationLeft(1, intTmp) & i.ToString & "#" & Ident.m_strValue & "#t")
                                End If
                            End If
                            Ident = m_IData("Testverkauf_" & id.ToString)
                            If Not Ident Is Nothing Then
                                If Ident.m_strValue <> "" Then
                                    lsvAllgVerkColl.Add("1_1#" & arrTranslationLeft(1, intTmp) & i.ToString & "#" & Ident.m_strValue & "#t")
                                End If
                            End If

                            Ident = m_IData("GesamtFreiverk_" & id.ToString)
                            If Not Ident Is Nothing Then
                                If Ident.m_strValue <> "" Then
                                    lsvAllgVerkColl.Add("2_0#" & arrTranslationLeft(2, intTmp) & i.ToString & "#" & Ident.m_strValue & "#t")
                                End If
                            End If
                            '
                            Ident = m_IData("Freiverkauf_" & id.ToString)
                            If Not Ident Is Nothing Then
                                If Ident.m_strValue <> "" Then
                                    lsvAllgVerkColl.Add("2_1#" & arrTranslationLeft(2, intTmp) & i.ToString & "#" & Ident.m_strValue & "#t")
                                End If
                            End If
                        Next

                        ' Weitere Spalten bei Wahl 32 (Extra- und Kombifanatic)
                        For i = 1 To 3     ' Schleife für 3
                            ' Wahl_32 reads ids 200 to 202. Every other WahlTyp reads 30, 61 and
                            ' JS_FÜHRERSCHEIN.
                            If WahlTyp = Wahl_Typen.Wahl_32 Then
                                If i = 1 Then
                                    id = 200
                                ElseIf i = 2 Then
                                    id = 201
                                ElseIf i = 3 Then
                                    id = 202
                                End If
                            Else
                                If i = 1 Then
                                    id = 30
                                ElseIf i = 2 Then
                                    id = 61
                                ElseIf i = 3 Then
                                    id = JS_FÜHRERSCHEIN
                                End If
                            End If

                            ' Same six counter kinds as the first loop, labelled from the
                            ' right-hand table.
                            Ident = m_IData("Gesamtverkaufe_" & id.ToString)
                            If Not Ident Is Nothing Then
                                If Ident.m_strValue <> "" Then
                                    lsvAllgVerkColl.Add("0_0#" & arrTranslationRight(0, intTmp) & i.ToString & "#" & Ident.m_strValue & "#t")
                                End If
                            End If
                            '
                            Ident = m_IData("Verkaufe_" & id.ToString)
                            If Not Ident Is Nothing Then
                                If Ident.m_strValue <> "" Then
                                    lsvAllgVerkColl.Add("0_1#" & arrTranslationRight(0, intTmp) & i.ToString & "#" & Ident.m_strValue & "#t")
                                End If
                            End If
                            '
                            Ident = m_IData("GesamtTestverk_" & id.ToString)
                            If Not Ident Is Nothing Then
                                If Ident.m_strValue <> "" Then
                                    lsvAllgVerkColl.Add("1_0#" & arrTranslationRight(1, intTmp) & i.ToString & "#" & Ident.m_strValue & "#t")
                                End If
                            End If
                            Ident = m_IData("Testverkauf_" & id.ToString)
                            If Not Ident Is Nothing Then
                                If Ident.m_strValue <> "" Then
                                    lsvAllgVerkColl.Add("1_1#" & arrTranslationRight(1, intTmp) & i.ToString & "#" & Ident.m_strValue & "#t")
                                End If
                            End If

                            Ident = m_IData("GesamtFreiverk_" & id.ToString)
                            If Not Ident Is Nothing Then
                                If Ident.m_strValue <> "" Then
                                    lsvAllgVerkColl.Add("2_0#" & arrTranslationRight(2, intTmp) & i.ToString & "#" & Ident.m_strValue & "#t")
                                End If
                            End If
                            '
                            Ident = m_IData("Freiverkauf_" & id.ToString)
                            If Not Ident Is Nothing Then
                                If Ident.m_strValue <> "" Then
                                    lsvAllgVerkColl.Add("2_1#" & arrTranslationRight(2, intTmp) & i.ToString & "#" & Ident.m_strValue & "#t")
                                End If
                            End If

                            '
                            Ident = m_IData("WahlPreis0_" & id.ToString)
                            ' A missing price adds no row, but an empty price adds a row showing
                            ' 0. Unlike the counters, the prefix here uses i, so the price rows
                            ' are "1_1", "2_1" and "3_1", and their value part ends in "w".
                            If Not Ident Is Nothing Then
                                If Ident.m_strValue <> "" Then
                                    ' CLng throws on a non-numeric price, and that aborts the read
                                    ' through Catch.
                                    lngTmp = CLng(Ident.m_strValue)
                                Else
                                    lngTmp = 0
                                End If
                                ' The price string is formatted with the statistics variant of the
                                ' currency formatter before it is stored in the entry.
                                lsvAllgVerkColl.Add(i.ToString & "_1#" & arrTranslationRight(3, intTmp) & i.ToString & "#" & _
                                                    FormatausgabeWährungStatistik(lngTmp.ToString, IntNachkommastellen, strWährung) & "#w")
                            End If
                        Next
                    End If

                    ' Variante anzeigen
                    '------------------

                    Call DisplayListView(lsvAllgVerk, lsvAllgVerkColl)

                    ' Verkaufsliste angezeigt, dann Komponenten anzeigen
                    lsvAllgKompColl = GetListViewData("lsvAllgKomp")

                    ' Systemkomponenten anzeigen
                    '---------------------------
                    Call DisplayListView(lsvAllgKomp, lsvAllgKompColl)

                    ' Spannung
                    Steuerungsspannung = m_IData("Steuerungsspannung")
                    ' Only Steuerungsspannung is used later in this branch.
                    Modemsoftware = m_IData("Modemsoftware")
                    'übertragen in Statistik
                    Steuerungsbezeichnung = m_IData("Steuerung")
                    ' Every occurrence of "SIE" is removed, so "SIE123" displays as "123".
                    StatAutomatennummer.TextWert = Automatennummer.m_strValue.Replace("SIE", String.Empty)
                    StatAutomatentyp.TextWert = StrTmp
                    StatVariante.TextWert = StrTmp1
                    ' Joins version and revision with a dot, so "6" and "1" show as "6.1".
                    StatEvadts.TextWert = DTSVersion.m_strValue & "." & DTSRevision.m_strValue
                    StatLändercode.TextWert = Ländercode.m_strValue
                    StatWährung.TextWert = strWährung
                    StatNachkomma.TextWert = IntNachkommastellen.ToString
                    ' The stored string is read as three two-character groups and shown in reverse
                    ' order with dots, so "123456" becomes "56.34.12". An empty value leaves the
                    ' date label unchanged.
                    strDatum = Datum.m_strValue
                    If strDatum <> (vbNullString) Then
                        StatDatum.TextWert = Mid$(strDatum, 5, 2) & "." & Mid$(strDatum, 3, 2) & "." & Mid$(strDatum, 1, 2)
                    End If
                    strUhrzeit = Uhrzeit.m_strValue
                    If strUhrzeit <> (vbNullString) Then
                        ' A four-character time gets ":00" appended ("1234" becomes "12:34:00").
                        ' Any other length takes the first six characters as three pairs ("123456"
                        ' becomes "12:34:56").
                        If (Len(strUhrzeit) = 4) Then
                            StatUhrzeit.TextWert = Mid$(strUhrzeit, 1, 2) & ":" & Mid$(strUhrzeit, 3, 2) & ":00"
                        Else
                            StatUhrzeit.TextWert = Mid$(strUhrzeit, 1, 2) & ":" & Mid$(strUhrzeit, 3, 2) & ":" & Mid$(strUhrzeit, 5, 2)
                        End If
                    End If
                    ' StundenAN is divided by 3600 and rounded to two places, so 9000 shows as
                    ' 2.5. CDbl throws on an empty value.
                    statBetriebsstunden.TextWert = CStr(Math.Round(CDbl(Betriebsstunden.m_strValue) / 3600, 2))

                    ' The filter and service counters are only read and shown for HG controls. For
                    ' all other variants both fields are hidden and their entries are not read.
                    If Steuerungsvariante = TypSteuerung.HG Then
                        StatFilter.Visible = True
                        StatService.Visible = True
                        Filterzähler = m_IData("Filterzaehler")
                        Servicezähler = m_IData("Serivcezaehler")
                        StatFilter.TextWert = Filterzähler.m_strValue
                        StatService.TextWert = Servicezähler.m_strValue
                    Else
                        StatFilter.Visible = False
                        StatService.Visible = False
                    End If
                    If Not Steuerungsspannung.m_strValue = Nothing OrElse Steuerungsspannung.m_strValue <> "" Then
                        ' The raw value is divided by 1000 and rounded to three places, so 24150
                        ' shows as 24.15.
                        StatSpannung.TextWert = CStr(Math.Round(CDbl(Steuerungsspannung.m_strValue) / 1000, 3))
                    End If
                ElseIf DaTp = WerteLesen_DataType.Bargeld Then
                    '----------------------------
                    ' Barverkehranzeige
                    '----------------------------

                    ' Initialisieren
                    lsvMünzen.Items.Clear()
                    ' mybool records whether any coin slot reported m_bAvailable. It shows or
                    ' hides fraMünzen even if every available slot had an empty value and so added
                    ' no row.
                    mybool = False
                    intTmp = 0
                    i = 0
                    ' Six coin slots, i = 0 to 5, read keys _1 to _6. The Münz arrays must have at
                    ' least six elements.
                    Do
                        Münzannahme(i) = m_IData("Muenzannahme_" & CStr(i + 1))
                        ' m_bAvailable is read directly, so m_IData is expected to return an
                        ' object for every slot key. The two counter entries are only fetched for
                        ' available slots.
                        If Münzannahme(i).m_bAvailable = True Then
                            mybool = True
                            MünzenRückstellung(i) = m_IData("MuenzenRueckstellung_" & CStr(i + 1))
                            MünzenInitialisierung(i) = m_IData("MuenzenInitialisierung_" & CStr(i + 1))

                            ' An available slot with an empty denomination adds no row and adds
                            ' nothing to the totals.
                            If Münzannahme(i).m_strValue <> (vbNullString) Then
                                ' The list view's first column holds the formatted denomination.
                                ' The two sub-items added below keep the column order
                                ' Rückstellung, then Initialisierung.
                                lsvMünzenNeu = lsvMünzen.Items.Add(FormatausgabeWährung(Münzannahme(i).m_strValue, IntNachkommastellen, strWährung))

                                ' Graue Streifen für bessere Übersichtlichkeit
                                If ((intTmp And 1) <> 0) Then
                                    ' intTmp counts rows actually added, so the gray stripe falls
                                    ' on the 2nd, 4th and 6th displayed row, whatever the slot
                                    ' numbers are.
                                    lsvMünzenNeu.BackColor = System.Drawing.Color.LightGray
                                    lsvMünzenNeu.ForeColor = Color.FromArgb(50, 50, 50)
                                End If
                                intTmp += 1

                                ' Rückstellung
                                If MünzenRückstellung(i).m_strValue <> (vbNullString) Then
                                    ' Denomination times count, rounded by CInt. A value of 50
                                    ' with a count of 12 gives 600, which is shown and added to
                                    ' the total.
                                    Münzwert_MRück = CInt(CDbl(Münzannahme(i).m_strValue) * CDbl(MünzenRückstellung(i).m_strValue))
                                    lsvMünzenNeu.SubItems.Add(FormatausgabeWährung(Münzwert_MRück, IntNachkommastellen, strWährung))
                                    Münzwert_MRück_Gesamt += Münzwert_MRück
                                Else
                                    ' "---" fills the cell so that the Initialisierung value still
                                    ' lands in the third column.
                                    lsvMünzenNeu.SubItems.Add("---")
                                End If

                                ' Initialisierung
                                If MünzenInitialisierung(i).m_strValue <> (vbNullString) Then
                                    Münzwert_MInit = CInt(CDbl(Münzannahme(i).m_strValue) * CDbl(MünzenInitialisierung(i).m_strValue))
                                    lsvMünzenNeu.SubItems.Add(FormatausgabeWährung(Münzwert_MInit, IntNachkommastellen, strWährung))
                                    Münzwert_MInit_Gesamt += Münzwert_MInit
                                Else
                                    lsvMünzenNeu.SubItems.Add("---")
                                End If
                            End If
                        End If
                        i += 1
                    Loop Until i > 5

                    ' The totals are only written when some slot was available. Otherwise the
                    ' boxes keep their old text, but the frame is hidden below.
                    If mybool = True Then
                        txtMünzenRückGesamt.Text = FormatausgabeWährung(CInt(Münzwert_MRück_Gesamt), IntNachkommastellen, strWährung)
                        txtMünzenInitGesamt.Text = FormatausgabeWährung(CInt(Münzwert_MInit_Gesamt), IntNachkommastellen, strWährung)
                    End If
                    fraMünzen.Visible = mybool

                    ' The token list follows the coin pattern with six slots. Its amounts go
                    ' through FormatausgabeWährungAnzahl instead of FormatausgabeWährung.
                    lsvToken.Items.Clear()
                    blnNewTube = False
                    intTmp = 0
                    i = 0
                    Do
                        Tokenannahme(i) = m_IData("Tokenannahme_" & CStr(i + 1))
                        If Tokenannahme(i).m_bAvailable = True Then
                            blnNewTube = True
                            TokenRückstellung(i) = m_IData("TokenRueckstellung_" & CStr(i + 1))
                            TokenInitialisierung(i) = m_IData("TokenInitialisierung_" & CStr(i + 1))

                            If Tokenannahme(i).m_strValue <> (vbNullString) Then
                                lsvTokenNeu = lsvToken.Items.Add(FormatausgabeWährung(Tokenannahme(i).m_strValue, IntNachkommastellen, strWährung))

                                ' Graue Streifen für bessere Übersichtlichkeit
                                If ((intTmp And 1) <> 0) Then
                                    lsvTokenNeu.BackColor = System.Drawing.Color.LightGray
                                    lsvTokenNeu.ForeColor = Color.FromArgb(50, 50, 50)
                                End If
                                intTmp += 1

                                ' Rückstellung
                                If TokenRückstellung(i).m_strValue <> (vbNullString) Then
                                    ' The token value times count is rounded by CInt, shown
                                    ' through the Anzahl formatter, and summed.
                                    Tokenwert_MRück = CInt(CDbl(Tokenannahme(i).m_strValue) * CDbl(TokenRückstellung(i).m_strValue))
                                    lsvTokenNeu.SubItems.Add(FormatausgabeWährungAnzahl(Tokenwert_MRück, IntNachkommastellen, strWährung))
                                    Tokenwert_MRück_Gesamt += Tokenwert_MRück
                                Else
                                    lsvTokenNeu.SubItems.Add("---")
                                End If

                                ' Initialisierung
                                If TokenInitialisierung(i).m_strValue <> (vbNullString) Then
                                    Tokenwert_MInit = CInt(CDbl(Tokenannahme(i).m_strValue) * CDbl(TokenInitialisierung(i).m_strValue))
                                    lsvTokenNeu.SubItems.Add(FormatausgabeWährungAnzahl(Tokenwert_MInit, IntNachkommastellen, strWährung))
                                    Tokenwert_MInit_Gesamt += Tokenwert_MInit
                                Else
                                    lsvTokenNeu.SubItems.Add("---")
                                End If
                            End If
                        End If
                        i += 1
                    Loop Until i > 5
                    ' As with the coins, the totals are only written when a token slot was
                    ' available, and the same flag drives fraToken.
                    If blnNewTube = True Then
                        txtTokenRückGesamt.Text = FormatausgabeWährungAnzahl(CInt(Tokenwert_MRück_Gesamt), IntNachkommastellen, strWährung)
                        txtTokenInitGesamt.Text = FormatausgabeWährungAnzahl(CInt(Tokenwert_MInit_Gesamt), IntNachkommastellen, strWährung)
                    End If
                    fraToken.Visible = blnNewTube

                    lsvBanknoten.Items.Clear()
                    
                    blnNewBankn = False
                    intTmp = 0
                    i = 0
                    ' Banknotes use only five slots, i = 0 to 4, with keys _1 to _5. Apart from
                    ' that the coin pattern applies.
                    Do
                        Banknotenannahme(i) = m_IData("Banknotenannahme_" & CStr(i + 1))
                        If Banknotenannahme(i).m_bAvailable = True Then
                            blnNewBankn = True
                            BanknotenRückstellung(i) = m_IData("BanknotenRueckstellung_" & CStr(i + 1))
                            BanknotenInitialisierung(i) = m_IData("BanknotenInitialisierung_" & CStr(i + 1))

                            If Banknotenannahme(i).m_strValue <> (vbNullString) Then
                                lsvBanknotenNeu = lsvBanknoten.Items.Add(FormatausgabeWährung(Banknotenannahme(i).m_strValue, IntNachkommastellen, strWährung))

                                ' Graue Streifen für bessere Übersichtlichkeit
                                If ((intTmp And 1) <> 0) Then
                                    lsvBanknotenNeu.BackColor = System.Drawing.Color.LightGray
                                    lsvBanknotenNeu.ForeColor = Color.FromArgb(50, 50, 50)
                                End If
                                intTmp += 1
                                ' Rückstellung
                                If BanknotenRückstellung(i).m_strValue <> (vbNullString) Then
                                    ' The note value times count is rounded by CInt and added to
                                    ' the Rückstellung total.
                                    Notenwert_MRück = CInt(CDbl(Banknotenannahme(i).m_strValue) * CDbl(BanknotenRückstellung(i).m_strValue))
                                    lsvBanknotenNeu.SubItems.Add(FormatausgabeWährung(Notenwert_MRück, IntNachkommastellen, strWährung))
                                    Notenwert_MRück_Gesamt += Notenwert_MRück
                                Else
                                    lsvBanknotenNeu.SubItems.Add("---")
                                End If

                                ' Initialisierung
                                If BanknotenInitialisierung(i).m_strValue <> (vbNullString) Then
                                    Notenwert_MInit = CInt(CDbl(Banknotenannahme(i).m_strValue) * CDbl(BanknotenInitialisierung(i).m_strValue))
                                    lsvBanknotenNeu.SubItems.Add(FormatausgabeWährung(Notenwert_MInit, IntNachkommastellen, strWährung))
                                    Notenwert_MInit_Gesamt += Notenwert_MInit
                                Else
                                    lsvBanknotenNeu.SubItems.Add("---")
                                End If
                            End If
                        End If
                        i += 1
                    Loop Until i > 4
                    If blnNewBankn = True Then
                        txtNotenRückGesamt.Text = FormatausgabeWährung(CInt(Notenwert_MRück_Gesamt), IntNachkommastellen, strWährung)
                        txtNotenInitGesamt.Text = FormatausgabeWährung(CInt(Notenwert_MInit_Gesamt), IntNachkommastellen, strWährung)
                    End If
                    fraBanknoten.Visible = blnNewBankn

                    ' These totals are shown as delivered by the machine, not computed from the
                    ' rows above.
                    MünzwertGesamt = m_IData("MuenzwertRueck")
                    TubenwertGesamt = m_IData("TubenwertRueck")
                    BanknotenwertGesamt = m_IData("BanknotenwertRueck")
                    txtMünzwertGesamt.Text = FormatausgabeWährung(MünzwertGesamt.m_strValue, IntNachkommastellen, strWährung)
                    txtTubenwertGesamt.Text = FormatausgabeWährung(TubenwertGesamt.m_strValue, IntNachkommastellen, strWährung)
                    txtBanknotenwertGesamt.Text = FormatausgabeWährung(BanknotenwertGesamt.m_strValue, IntNachkommastellen, strWährung)

                    ' Each total box and its label follow that entry's m_bAvailable on its own.
                    ' fraGeldwerte is hidden only when all three are unavailable.
                    txtMünzwertGesamt.Visible = MünzwertGesamt.m_bAvailable
                    Label40.Visible = MünzwertGesamt.m_bAvailable
                    txtTubenwertGesamt.Visible = TubenwertGesamt.m_bAvailable
                    Label41.Visible = TubenwertGesamt.m_bAvailable
                    txtBanknotenwertGesamt.Visible = BanknotenwertGesamt.m_bAvailable
                    Label42.Visible = BanknotenwertGesamt.m_bAvailable
                    If MünzwertGesamt.m_bAvailable = False And TubenwertGesamt.m_bAvailable = False And BanknotenwertGesamt.m_bAvailable = False Then
                        fraGeldwerte.Visible = False
                    Else
                        fraGeldwerte.Visible = True
                    End If
                    '----------------------------
                    ' Anwahlenanzeige
                    ' Wahl allgemein
                    '----------------------------
                    lsvAnwahl.Items.Clear()
                    ' Walks selections i = 0 to MAXWAHLEN inclusive, which is MAXWAHLEN + 1
                    ' entries with keys Wahl_1 upward. Every Anwahl array must hold that many
                    ' elements.
                    intTmp = 0
                    i = 0
                    Do
                        WahlVonPreis(i) = m_IData("Wahl_" & CStr(i + 1))
                        ' Unlike the cash lists, a selection is skipped when its Wahl_ entry is
                        ' Nothing, not when it is unavailable.
                        If Not WahlVonPreis(i) Is Nothing Then
                            Displaybezeichnung(i) = m_IData("WahlBez_" & CStr(i + 1))
                            AnwahlPreisA(i) = m_IData("WahlPreis0_" & CStr(i + 1))
                            ' Prices B and C come from the _PL1_/_PL2_ keys when mach_EVA is
                            ' "6.1", and from WahlPreis1_/WahlPreis2_ otherwise.
                            If m_IData.mach_EVA = "6.1" Then
                                AnwahlPreisB(i) = m_IData("WahlPreis_PL1_" & CStr(i + 1))
                                AnwahlPreisC(i) = m_IData("WahlPreis_PL2_" & CStr(i + 1))
                            Else
                                If Steuerungsvariante = TypSteuerung.HG Then
                                End If
                                AnwahlPreisB(i) = m_IData("WahlPreis1_" & CStr(i + 1))
                                AnwahlPreisC(i) = m_IData("WahlPreis2_" & CStr(i + 1))
                            End If
                            AnwahlVerkäufe(i) = m_IData("Verkaufe_" & CStr(i + 1))
                            AnwahlGesamtverkäufe(i) = m_IData("Gesamtverkaufe_" & CStr(i + 1))
                            AnwahlVerkaeufe_Pl0(i) = m_IData("Verkaeufe_Pl0_" & CStr(i + 1))
                            AnwahlGesamtverkaeufe_Pl0(i) = m_IData("Gesamtverkaeufe_Pl0_" & CStr(i + 1))
                            AnwahlVerkaeufe_Pl1(i) = m_IData("Verkaeufe_Pl1_" & CStr(i + 1))
                            AnwahlGesamtverkaeufe_Pl1(i) = m_IData("Gesamtverkaeufe_Pl1_" & CStr(i + 1))
                            ' When Verkaeufe_Pl2_n exists but is empty, both Pl2 counters are
                            ' taken from the _FS_ keys instead. When the entry is Nothing, both
                            ' array slots are left as they were.
                            If Not IsNothing(m_IData("Verkaeufe_Pl2_" & CStr(i + 1))) Then
                                If m_IData("Verkaeufe_Pl2_" & CStr(i + 1)).m_strValue <> (vbNullString) Then
                                    AnwahlVerkaeufe_Pl2(i) = m_IData("Verkaeufe_Pl2_" & CStr(i + 1))
                                    AnwahlGesamtverkaeufe_Pl2(i) = m_IData("Gesamtverkaeufe_Pl2_" & CStr(i + 1))
                                Else
                                    AnwahlVerkaeufe_Pl2(i) = m_IData("Verkaeufe_Pl2_FS_" & CStr(i + 1))
                                    AnwahlGesamtverkaeufe_Pl2(i) = m_IData("Gesamtverkaeufe_Pl2_FS_" & CStr(i + 1))
                                End If
                            End If
                            AnwahlTestverkäufe(i) = m_IData("Testverkauf_" & CStr(i + 1))
                            AnwahlGesamttestverkäufe(i) = m_IData("GesamtTestverk_" & CStr(i + 1))
                            AnwahlFreiverkäufe(i) = m_IData("Freiverkauf_" & CStr(i + 1))
                            AnwahlGesamtfreiverkäufe(i) = m_IData("GesamtFreiverk_" & CStr(i + 1))
                            AnwahlLeeranwahlen(i) = m_IData("Leeranwahl_" & CStr(i + 1))

                            ' A row is added only when the selection has a price A or a current
                            ' sales count. Other selections are read but not shown.
                            If AnwahlPreisA(i).m_strValue <> (vbNullString) Or AnwahlVerkäufe(i).m_strValue <> (vbNullString) Then
                                ' The first column is the selection number shifted by m_Offset.
                                ' With an offset of 10 the first selection (i = 0) shows as 10,
                                ' and with 1 it shows as 1.
                                lsvAnwahlNeu = lsvAnwahl.Items.Add(CStr(i + m_IData.m_Offset))

                                ' Graue Streifen für bessere Übersichtlichkeit
                                If ((intTmp And 1) <> 0) Then
                                    lsvAnwahlNeu.BackColor = System.Drawing.Color.LightGray
                                    lsvAnwahlNeu.ForeColor = Color.FromArgb(50, 50, 50)
                                End If
                                intTmp += 1

                                ' Bezeichnung
                                If Displaybezeichnung(i).m_strValue <> (vbNullString) Then
                                    ' An empty display name is shown as "-".
                                    lsvAnwahlNeu.SubItems.Add(Displaybezeichnung(i).m_strValue)
                                Else
                                    lsvAnwahlNeu.SubItems.Add("-")
                                End If

                                ' Preis A
                                If AnwahlPreisA(i).m_strValue <> (vbNullString) Then
                                    ' Each of the three price columns is formatted with the
                                    ' machine's decimals and currency.
                                    lsvAnwahlNeu.SubItems.Add(FormatausgabeWährung(AnwahlPreisA(i).m_strValue, IntNachkommastellen, strWährung))
                                Else
                                    lsvAnwahlNeu.SubItems.Add(FormatausgabeWährung(AnwahlPreisA(i).m_strValue, IntNachkommastellen, strWährung))
                                End If

                                ' Preis B
                                If AnwahlPreisB(i).m_strValue <> (vbNullString) Then
                                    lsvAnwahlNeu.SubItems.Add(FormatausgabeWährung(AnwahlPreisB(i).m_strValue, IntNachkommastellen, strWährung))
                                Else
                                    lsvAnwahlNeu.SubItems.Add(FormatausgabeWährung(AnwahlPreisB(i).m_strValue, IntNachkommastellen, strWährung))
                                End If

                                ' Preis C
                                If AnwahlPreisC(i).m_strValue <> (vbNullString) Then
                                    lsvAnwahlNeu.SubItems.Add(FormatausgabeWährung(AnwahlPreisC(i).m_strValue, IntNachkommastellen, strWährung))
                                Else
                                    lsvAnwahlNeu.SubItems.Add(FormatausgabeWährung(AnwahlPreisC(i).m_strValue, IntNachkommastellen, strWährung))
                                End If

                                ' Verkäufe
                                If AnwahlVerkäufe(i).m_strValue <> (vbNullString) Then
                                    ' The raw counter is shown as text. Only a value above zero is
                                    ' added to the current-sales total, truncated by Int.
                                    lsvAnwahlNeu.SubItems.Add(AnwahlVerkäufe(i).m_strValue)
                                    If CDbl(AnwahlVerkäufe(i).m_strValue) > 0 Then
                                        intVerkaeufe += Int(AnwahlVerkäufe(i).m_strValue)
                                    End If
                                Else
                                    ' Without a direct counter, an EVA 6.1 machine shows the sum
                                    ' of the three price-line counters when Pl0 is present. Pl0 =
                                    ' 3, Pl1 = 4 and Pl2 = 5 gives 12, which is shown and added.
                                    ' Otherwise the cell reads 0 (EVA 6.1) or "-".
                                    intVerkaeufeZeile = 0
                                    If m_IData.mach_EVA = "6.1" Then
                                        If Not IsNothing(AnwahlVerkaeufe_Pl0(i)) Then
                                            If AnwahlVerkaeufe_Pl0(i).m_strValue <> (vbNullString) Then
                                                ' CInt throws when Pl1 or Pl2 is missing or empty
                                                ' while Pl0 has a value.
                                                intVerkaeufeZeile = CInt(AnwahlVerkaeufe_Pl0(i).m_strValue) + CInt(AnwahlVerkaeufe_Pl1(i).m_strValue) + CInt(AnwahlVerkaeufe_Pl2(i).m_strValue)
                                            End If
                                        End If
                                        lsvAnwahlNeu.SubItems.Add(intVerkaeufeZeile)
                                        If intVerkaeufeZeile > 0 Then
                                            intVerkaeufe += intVerkaeufeZeile
                                        End If
                                    Else
                                        lsvAnwahlNeu.SubItems.Add("-")
                                    End If
                                End If

                                ' Gesamtverkäufe
                                If AnwahlGesamtverkäufe(i).m_strValue <> (vbNullString) Then
                                    ' Same rule for the overall sales counter: the direct value
                                    ' when present, else the price-line sum on EVA 6.1. A positive
                                    ' result goes into intGesamtverkaeufe.
                                    lsvAnwahlNeu.SubItems.Add(AnwahlGesamtverkäufe(i).m_strValue)
                                    If CDbl(AnwahlGesamtverkäufe(i).m_strValue) > 0 Then
                                        intGesamtverkaeufe += Int(AnwahlGesamtverkäufe(i).m_strValue)
                                    End If
                                Else
                                    intGesamtverkaeufeZeile = 0
                                    If m_IData.mach_EVA = "6.1" Then
                                        If Not IsNothing(AnwahlGesamtverkaeufe_Pl0(i)) Then
                                            If AnwahlGesamtverkaeufe_Pl0(i).m_strValue <> (vbNullString) Then
                                                ' Adds the three overall counters of the price
                                                ' lines, for example 10 + 0 + 2 = 12.
                                                intGesamtverkaeufeZeile = CInt(AnwahlGesamtverkaeufe_Pl0(i).m_strValue) + CInt(AnwahlGesamtverkaeufe_Pl1(i).m_strValue) + CInt(AnwahlGesamtverkaeufe_Pl2(i).m_strValue)
                                            End If
                                        End If
                                        lsvAnwahlNeu.SubItems.Add(intGesamtverkaeufeZeile)
                                        If intGesamtverkaeufeZeile > 0 Then
                                            intGesamtverkaeufe += intGesamtverkaeufeZeile
                                        End If
                                    Else
                                        lsvAnwahlNeu.SubItems.Add("-")
                                    End If
                                End If

                                ' Testverkäufe
                                If AnwahlTestverkäufe(i).m_strValue <> (vbNullString) Then
                                    ' Test, free and empty-selection counters have no price-line
                                    ' fallback. An empty value simply shows "-".
                                    lsvAnwahlNeu.SubItems.Add(AnwahlTestverkäufe(i).m_strValue)
                                    If CDbl(AnwahlTestverkäufe(i).m_strValue) > 0 Then
                                        Gesamttestverkäufe_Init += Int(AnwahlTestverkäufe(i).m_strValue)
                                    End If
                                Else
                                    lsvAnwahlNeu.SubItems.Add("-")
                                End If
                                ' Gesamttestverkäufe
                                If AnwahlGesamttestverkäufe(i).m_strValue <> (vbNullString) Then
                                    lsvAnwahlNeu.SubItems.Add(AnwahlGesamttestverkäufe(i).m_strValue)
                                    If CDbl(AnwahlGesamttestverkäufe(i).m_strValue) > 0 Then
                                        Gesamttestverkäufe_Rück += Int(AnwahlGesamttestverkäufe(i).m_strValue)
                                    End If
                                Else
                                    lsvAnwahlNeu.SubItems.Add("-")
                                End If

                                ' Freiverkäufe
                                If AnwahlFreiverkäufe(i).m_strValue <> (vbNullString) Then
                                    lsvAnwahlNeu.SubItems.Add(AnwahlFreiverkäufe(i).m_strValue)
                                    If CDbl(AnwahlFreiverkäufe(i).m_strValue) > 0 Then
                                        Gesamtfreiverkäufe_Init += Int(AnwahlFreiverkäufe(i).m_strValue)
                                    End If
                                Else
                                    lsvAnwahlNeu.SubItems.Add("-")
                                End If

                                ' Gesamtfreiverkäufe
                                If AnwahlGesamtfreiverkäufe(i).m_strValue <> (vbNullString) Then
                                    lsvAnwahlNeu.SubItems.Add(AnwahlGesamtfreiverkäufe(i).m_strValue)
                                    If CDbl(AnwahlGesamtfreiverkäufe(i).m_strValue) > 0 Then
                                        Gesamtfreiverkäufe_Rück += Int(AnwahlGesamtfreiverkäufe(i).m_strValue)
                                    End If
                                Else
                                    lsvAnwahlNeu.SubItems.Add("-")
                                End If

                                ' Leeranwahlen 
                                If AnwahlLeeranwahlen(i).m_strValue <> (vbNullString) Then
                                    ' Empty selections are summed over all shown rows into
                                    ' intLeeranwahlen, which has a single display field.
                                    lsvAnwahlNeu.SubItems.Add(AnwahlLeeranwahlen(i).m_strValue)
                                    If CDbl(AnwahlLeeranwahlen(i).m_strValue) > 0 Then
                                        intLeeranwahlen += Int(AnwahlLeeranwahlen(i).m_strValue)
                                    End If
                                Else
                                    lsvAnwahlNeu.SubItems.Add("-")
                                End If
                            End If
                        End If
                        i += 1
                    Loop Until i > MAXWAHLEN


                    ' Every column except the last ends at the larger of content width and header
                    ' width. With content 80 and header 60, the header resize shrinks it to 60,
                    ' which is below 80, so it is resized back to content.
                    For intSpalteOrg = 0 To lsvAnwahl.Columns.Count - 2
                        lsvAnwahl.Columns(intSpalteOrg).AutoResize(ColumnHeaderAutoResizeStyle.ColumnContent)
                        intColumn = lsvAnwahl.Columns(intSpalteOrg).Width

                        lsvAnwahl.Columns(intSpalteOrg).AutoResize(ColumnHeaderAutoResizeStyle.HeaderSize)
                        If lsvAnwahl.Columns(intSpalteOrg).Width < intColumn Then
                            lsvAnwahl.Columns(intSpalteOrg).AutoResize(ColumnHeaderAutoResizeStyle.ColumnContent)
                        End If
                    Next

                    ' newLi_2 is the last column and newLi the third from last. The last column is
                    ' widened to at least the third-from-last width.
                    newLi_2 = lsvAnwahl.Columns(lsvAnwahl.Columns.Count - 1)
                    newLi = lsvAnwahl.Columns(lsvAnwahl.Columns.Count - 3)

                    ' The header width is kept in intSpalteOrg before the content resize, so any
                    ' shortfall can be shared out afterwards.
                    newLi_2.AutoResize(ColumnHeaderAutoResizeStyle.HeaderSize)
                    intSpalteOrg = newLi_2.Width
                    newLi_2.AutoResize(ColumnHeaderAutoResizeStyle.ColumnContent)
                    If newLi.Width > newLi_2.Width Then
                        newLi_2.Width = newLi.Width
                    End If

                    ' When the last column's header needs more room than the column now has, the
                    ' difference is spread over all columns, this one included.
                    If intSpalteOrg > newLi_2.Width Then
                        ' Example: header 130, final width 100, 12 columns. The difference of 30
                        ' gives a share of 2 with a remainder of 6, so the first 6 columns grow by
                        ' 3 and the other 6 by 2, which adds exactly 30.
                        intSpaltenTeiler = (intSpalteOrg - (newLi_2.Width)) \ lsvAnwahl.Columns.Count
                        intSpaltenRest = (intSpalteOrg - (newLi_2.Width)) Mod lsvAnwahl.Columns.Count

                        For i_1 = 0 To intSpaltenRest - 1
                            newLi_2 = lsvAnwahl.Columns(i_1)
                            newLi_2.Width += intSpaltenTeiler + 1
                        Next
                        For i_1 = intSpaltenRest To lsvAnwahl.Columns.Count - 1
                            newLi_2 = lsvAnwahl.Columns(i_1)
                            newLi_2.Width += intSpaltenTeiler
                        Next
                    End If

                    ' The Integer totals become the text box contents through implicit conversion.
                    txtGesamtverkäufeInit.Text = intGesamtverkaeufe
                    txtGesamtverkäufeRück.Text = intVerkaeufe
                    txtGesamttestverkäufeInit.Text = Gesamttestverkäufe_Rück
                    txtGesamttestverkäufeRück.Text = Gesamttestverkäufe_Init
                    txtGesamtfreiverkäufeInit.Text = Gesamtfreiverkäufe_Rück
                    txtGesamtfreiverkäufeRück.Text = Gesamtfreiverkäufe_Init
                    txtLeeranwahlenRück.Text = intLeeranwahlen

                    '----------------------------
                    ' Tubenanzeige
                    '----------------------------
                    mybool = False
                    ' Six tube slots. A slot counts as present when either its value or its
                    ' content entry is available, and that decides fraTuben's visibility.
                    lsvTuben.Items.Clear()
                    intTmp = 0
                    i = 0
                    Do
                        TubenwertAutomat(i) = m_IData("Tubenwert_" & CStr(i + 1))
                        TubeninhaltAutomat(i) = m_IData("Inhalt_" & CStr(i + 1))
                        If TubenwertAutomat(i).m_bAvailable = True Or TubeninhaltAutomat(i).m_bAvailable = True Then
                            mybool = True
                            ' A row is only added when the tube value is non-empty. Its content
                            ' must then parse, or CDbl throws.
                            If TubenwertAutomat(i).m_strValue <> (vbNullString) Then
                                lsvTubenNeu = lsvTuben.Items.Add(FormatausgabeWährung(TubenwertAutomat(i).m_strValue, IntNachkommastellen, strWährung))

                                ' Graue Streifen für bessere Übersichtlichkeit
                                If ((intTmp And 1) <> 0) Then
                                    lsvTubenNeu.BackColor = System.Drawing.Color.LightGray
                                    lsvTubenNeu.ForeColor = Color.FromArgb(50, 50, 50)
                                End If
                                intTmp += 1
                                ' Tube amount is content times value. 20 coins of value 50 show as
                                ' 1000 after formatting.
                                lsvTubenNeu.SubItems.Add(FormatausgabeWährung(CSng(CDbl(TubeninhaltAutomat(i).m_strValue) * CDbl(TubenwertAutomat(i).m_strValue)), _
                                                            IntNachkommastellen, strWährung))

                                ' The same product is truncated with Int before it is summed. Only
                                ' the per-row display keeps any fraction, through CSng.
                                Tubensumme += Int(CDbl(TubeninhaltAutomat(i).m_strValue) * CDbl(TubenwertAutomat(i).m_strValue))
                            End If
                        End If
                        i += 1
                    Loop Until i > 5
                    ' The sum is only written when a tube slot was present.
                    If mybool = True Then
                        txtTubeninhalt.Text = FormatausgabeWährung(Tubensumme, IntNachkommastellen, strWährung)
                    End If
                    fraTuben.Visible = mybool
                ElseIf DaTp = WerteLesen_DataType.JournalEintritt Then
                    ' Resets the journal counters and clears all five journal lists without
                    ' reading any entries.
                    intFehleranzahl = 0
                    i_Barverkauf = 0
                    i_Cashless1Verkauf = 0
                    i_Cashless2Verkauf = 0
                    i_TokenVerkauf = 0
                    i_MischVerkauf = 0
                    i_GesamtVerkauf = 0
                    intÖffnungsanzahl = 0
                    intReinigungsanzahl = 0
                    ' JournalAnzahl is only assigned here in this method. The journal evaluation
                    ' branch loops over this stored count, so a JournalEintritt call has to come
                    ' first.
                    JournalAnzahl = m_IData.JournalCount
                    lsvJournal.Items.Clear()
                    lsvBarverkäufe.Items.Clear()
                    lsvTüröffnungen.Items.Clear()
                    lsvReinigungen.Items.Clear()
                    lsvFehler.Items.Clear()
                ElseIf DaTp = WerteLesen_DataType.Verkaeufe Or _
                       DaTp = WerteLesen_DataType.Oeffnungen Or _
                           DaTp = WerteLesen_DataType.Fehler Or _
                               DaTp = WerteLesen_DataType.JournalKomplett Then
                    '----------------------------------
                    ' Journalauswertung
                    '----------------------------------
                    If Steuerungsvariante = TypSteuerung.HG Then
                        ' HG controls hide the card number column (width 0) and narrow the
                        ' door-opening frame from 436 to 236. The cleaning frame moves left from
                        ' 456 to 300 to close the gap. The list stays 24 narrower than its frame
                        ' in both layouts.
                        Kartennummer.Width = 0
                        Me.fraTüröffnungen.Size = New System.Drawing.Size(236, Me.fraTüröffnungen.Height)
                        Me.lsvTüröffnungen.Size = New System.Drawing.Size(212, Me.lsvTüröffnungen.Height)
                        Me.fraReinigungen.Location = New System.Drawing.Point(300, 8)
                    Else
                        Kartennummer.Width = 200
                        Me.fraTüröffnungen.Size = New System.Drawing.Size(436, Me.fraTüröffnungen.Height)
                        Me.lsvTüröffnungen.Size = New System.Drawing.Size(412, Me.lsvTüröffnungen.Height)
                        Me.fraReinigungen.Location = New System.Drawing.Point(456, 8)

                    End If
                    ' The lists and counters are reset on every journal evaluation, so switching
                    ' between the journal types never shows rows or counts from the previous one.
                    lsvBarverkäufe.Items.Clear()
                    lsvTüröffnungen.Items.Clear()
                    lsvReinigungen.Items.Clear()
                    lsvFehler.Items.Clear()
                    lsvJournal.Items.Clear()

                    ' The per-payment counters are checked after the loop to enable the option
                    ' buttons, so they have to start at zero here.
                    intFehleranzahl = 0
                    i_Barverkauf = 0
                    i_Cashless1Verkauf = 0
                    i_Cashless2Verkauf = 0
                    i_MischVerkauf = 0
                    i_TokenVerkauf = 0
                    i_GesamtVerkauf = 0
                    intÖffnungsanzahl = 0
                    intReinigungsanzahl = 0

                    ' All payment options start disabled. In the Verkaeufe case only those with a
                    ' count above zero are enabled again after the loop.
                    optBar.Enabled = False
                    optCashless1.Enabled = False
                    optCashless2.Enabled = False
                    optToken.Enabled = False
                    optMischzahlung.Enabled = False
                    ' The per-payment sums are zeroed before the loop because the final sales
                    ' total adds all five of them.
                    Gesamtverkaufswert.Bar = 0
                    Gesamtverkaufswert.Cashless1 = 0
                    Gesamtverkaufswert.Cashless2 = 0
                    Gesamtverkaufswert.Token = 0
                    Gesamtverkaufswert.Misch = 0


                    ' Zahlungsliste collects the sales results in journal order. zähler numbers
                    ' the rows of the complete journal.
                    Zahlungsliste.Clear()
                    zähler = 0
                    ' Entries are read by index from 0 to JournalAnzahl - 1. A count of 0 skips
                    ' the loop and leaves every list empty.
                    For i = 0 To JournalAnzahl - 1
                        Eintrag = m_IData.getJournal(i)
                        ' The trimmed code is written back into the entry, so the evaluation
                        ' methods see it without surrounding blanks.
                        Eintrag.code = Eintrag.code.Trim
                        ' flg is cleared for every entry before the filter decides.
                        Eintrag.flg = False             'hier wird der Filter hinein JS, Verkauf oder Live Report
                        If Not Eintrag.code = Nothing Or Eintrag.code <> String.Empty Then

                            ' Any code other than EGC or RIN passes the filter. EGC and RIN pass
                            ' only in the Oeffnungen case, and then only when all three arguments
                            ' are Nothing.
                            If Eintrag.code <> "EGC" And Eintrag.code <> "RIN" Then
                                Eintrag.flg = True
                            Else
                                If DaTp = WerteLesen_DataType.Oeffnungen Then
                                    If Eintrag.arg0 = Nothing And Eintrag.arg1 = Nothing And Eintrag.arg2 = Nothing Then
                                        Eintrag.flg = True
                                    End If
                                End If
                            End If
                        End If
                        ' Each entry goes to exactly one evaluation method chosen by DaTp. Only
                        ' JournalKomplett looks at flg.
                        Select Case DaTp
                            Case WerteLesen_DataType.Verkaeufe
                                ' Only results that carry a date are collected for the sales list.
                                Dim zahlung As Zahlungen = JournalAuswertungVerkaeufe(Eintrag)
                                If zahlung.Datum <> Nothing Then
                                    Zahlungsliste.Add(zahlung)
                                End If
                            Case WerteLesen_DataType.Fehler
                                JournalAuswertungFehler(Eintrag)
                            Case WerteLesen_DataType.Oeffnungen
                                JournalAuswertungOeffnungen(Eintrag)
                            Case WerteLesen_DataType.JournalKomplett
                                If Eintrag.flg Then
                                    ' zähler rises only for flagged entries, so the index passed
                                    ' counts shown journal rows, not journal positions.
                                    JournalAuswertungGesamt(Eintrag, zähler)
                                    zähler += 1
                                End If
                        End Select
                    Next
                    ' The sales list is built after the loop from the collected payments, and the
                    ' "all sales" option is checked first.
                    If DaTp = WerteLesen_DataType.Verkaeufe Then
                        optAlleVerkäufe.Checked = True
                        fraVerkäufe.Text = MyResourcetext("strZahlungsart6")
                        For idx As Integer = 0 To Zahlungsliste.Count - 1
                            ' Columns are Gesamtanzahl, then Wahl, Datum, Uhrzeit and
                            ' Verkaufswert. Odd indices (1, 3, 5, ...) get the gray stripe.
                            lsvBarverkäufeNeu = lsvBarverkäufe.Items.Add(Zahlungsliste.Item(idx).Gesamtanzahl)

                            ' Graue Streifen für bessere Übersichtlichkeit
                            If ((idx And 1) <> 0) Then
                                lsvBarverkäufeNeu.BackColor = System.Drawing.Color.LightGray
                                lsvBarverkäufeNeu.ForeColor = Color.FromArgb(50, 50, 50)
                            End If
                            lsvBarverkäufeNeu.SubItems.Add(Zahlungsliste.Item(idx).Wahl)
                            lsvBarverkäufeNeu.SubItems.Add(Zahlungsliste.Item(idx).Datum)
                            lsvBarverkäufeNeu.SubItems.Add(Zahlungsliste.Item(idx).Uhrzeit)
                            lsvBarverkäufeNeu.SubItems.Add(Zahlungsliste.Item(idx).Verkaufswert)
                        Next
                        ' Only payment kinds that occurred in this journal can be chosen as a
                        ' filter.
                        If i_Barverkauf > 0 Then optBar.Enabled = True
                        If i_Cashless1Verkauf > 0 Then optCashless1.Enabled = True
                        If i_Cashless2Verkauf > 0 Then optCashless2.Enabled = True
                        If i_TokenVerkauf > 0 Then optToken.Enabled = True
                        If i_MischVerkauf > 0 Then optMischzahlung.Enabled = True

                        ' All five payment sums are added as an Integer, then converted to Single
                        ' for the currency formatter.
                        Dim intGesamtVerkaufsWert As Integer = Gesamtverkaufswert.Bar + Gesamtverkaufswert.Cashless1 + _
                        Gesamtverkaufswert.Cashless2 + Gesamtverkaufswert.Token + Gesamtverkaufswert.Misch
                        txtGesamtverkaufswertBar.Text = FormatausgabeWährung(CSng(intGesamtVerkaufsWert), IntNachkommastellen, strWährung)
                    End If
                End If
            End If
#End Region
        Catch Exc
            ' The error is only reported, under the "KeinAutomat" key, with the exception's
            ' message and stack trace. Nothing is rethrown, so the caller continues normally.
            Fehler.Meldung(Fehler.Art.Fehler, "KeinAutomat", Exc.Message, Exc.StackTrace)
        End Try
    End Sub
End Class
