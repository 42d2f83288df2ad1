' Turns journal entries of the Statistik dialog into its views. Sale entries become payment
' records with running per-type counters and value totals, door openings and cleanings become list
' rows, and error entries and the full journal become list rows whose text comes from
' getJournalText. Counters and totals are class fields, so they keep growing across calls and only
' make sense when the entries are fed in order with the counters reset beforehand; only entries
' with flg set are counted. The payment radio buttons re-filter the collected records by their
' TabIndex. A timer keeps the summary labels and boxes aligned with the Anwahl list columns while
' that tab is open.
Imports System.Collections.Generic
Imports C1.C1Excel
Imports FehlerMeldung.Fehler



Partial Public Class Statistik
    Inherits BasisModul.BasisDialog

    'Zähler zum Zählen der Barverkäufe



    Public Function JournalAuswertungVerkaeufe(ByVal Eintrag As BasisModul.Journal) As Zahlungen
        ' Builds one payment record from a sale entry (flg set and code "PVD"). Any other entry
        ' gets a new Zahlungen with no fields set. The running counters and Gesamtverkaufswert are
        ' updated as a side effect, so feeding the same entry twice counts it twice.
        Try
            Const codePVD = "PVD"
            Dim strZahlungsDaten As New Zahlungen

            'Barverkäufe
            If Eintrag.flg And Eintrag.code = codePVD Then
                ' i_GesamtVerkauf counts sales of every type, so Gesamtanzahl is the sale's
                ' position among all sales, while Anzahl below is its position within its own
                ' payment type.
                i_GesamtVerkauf = i_GesamtVerkauf + 1
                strZahlungsDaten.Gesamtanzahl = CStr(i_GesamtVerkauf)
                ' The selection number is arg0 shifted by m_IData.m_Offset, e.g. arg0 "3" with
                ' offset 1 gives "4".
                strZahlungsDaten.Wahl = CStr(CDbl(Eintrag.arg0) + m_IData.m_Offset)
                strZahlungsDaten.Datum = String.Format("{0:d}", Eintrag.datum)
                strZahlungsDaten.Uhrzeit = String.Format("{0:T}", Eintrag.datum)

                ' arg2 picks the payment type: exactly 64 is token, 128 Cashless1, 256 Cashless2,
                ' anything below 64 is cash, and every other value (e.g. 96 or 512) falls through
                ' to mixed payment.
                If Eintrag.arg2 = 64 Then
                    i_TokenVerkauf = i_TokenVerkauf + 1
                    strZahlungsDaten.Typ = Zahlungstyp.Token
                    strZahlungsDaten.Anzahl = CStr(i_TokenVerkauf)
                    strZahlungsDaten.Verkaufswert = FormatausgabeWährung(Eintrag.arg1, IntNachkommastellen, strWährung)
                    ' The raw arg1 is added to the integer total, and CInt rounds half to even, so
                    ' a fractional value such as 2.5 added to 0 leaves 2.
                    Gesamtverkaufswert.Token = CInt(Gesamtverkaufswert.Token + CDbl(Eintrag.arg1))
                ElseIf Eintrag.arg2 = 128 Then
                    i_Cashless1Verkauf = i_Cashless1Verkauf + 1
                    strZahlungsDaten.Typ = Zahlungstyp.Cashless1
                    strZahlungsDaten.Anzahl = CStr(i_Cashless1Verkauf)
                    strZahlungsDaten.Verkaufswert = FormatausgabeWährung(Eintrag.arg1, IntNachkommastellen, strWährung)
                    Gesamtverkaufswert.Cashless1 = CInt(Gesamtverkaufswert.Cashless1 + CDbl(Eintrag.arg1))
                ElseIf Eintrag.arg2 = 256 Then
                    i_Cashless2Verkauf = i_Cashless2Verkauf + 1
                    strZahlungsDaten.Typ = Zahlungstyp.Cashless2
                    strZahlungsDaten.Anzahl = CStr(i_Cashless2Verkauf)
                    strZahlungsDaten.Verkaufswert = FormatausgabeWährung(Eintrag.arg1, IntNachkommastellen, strWährung)
                    Gesamtverkaufswert.Cashless2 = CInt(Gesamtverkaufswert.Cashless2 + CDbl(Eintrag.arg1))
                ElseIf Eintrag.arg2 < 64 Then
                    i_Barverkauf = i_Barverkauf + 1
                    strZahlungsDaten.Typ = Zahlungstyp.Bar
                    strZahlungsDaten.Anzahl = CStr(i_Barverkauf)
                    ' For cash, arg2 = 19 is formatted with the general currency strWährung.
                    If Eintrag.arg2 = 19 Then
                        strZahlungsDaten.Verkaufswert = FormatausgabeWährung(Eintrag.arg1, IntNachkommastellen, strWährung)
                    Else
                        ' For cash sales other than arg2 = 19, arg2 (below 64) picks the currency
                        ' from Verkaufswährung, which WerteLesen fills with the machine's one.
                        strZahlungsDaten.Verkaufswert = FormatausgabeWährung(Eintrag.arg1, IntNachkommastellen, Verkaufswährung(CInt(Int(Eintrag.arg2))))
                    End If
                    ' Cash totals add arg1 regardless of which currency was used for display.
                    Gesamtverkaufswert.Bar = CInt(Gesamtverkaufswert.Bar + CDbl(Eintrag.arg1))
                Else
                    ' Mixed payment catches every arg2 that is 64 or more but not one of the three
                    ' exact codes.
                    i_MischVerkauf = i_MischVerkauf + 1
                    strZahlungsDaten.Typ = Zahlungstyp.Misch
                    strZahlungsDaten.Anzahl = CStr(i_MischVerkauf)
                    strZahlungsDaten.Verkaufswert = FormatausgabeWährung(Eintrag.arg1, IntNachkommastellen, strWährung)
                    Gesamtverkaufswert.Misch = CInt(Gesamtverkaufswert.Misch + CDbl(Eintrag.arg1))
                End If
            End If
            ' Only reached when no exception occurred.
            Return strZahlungsDaten
        Catch Ex As Exception
            ' After reporting, the function ends without a Return, so the caller receives Nothing
            ' for this entry.
            Meldung(Art.Hinweis, "JournalAuswertungAutomat", Ex.Message, Ex.StackTrace)
        End Try
    End Function

    ''' <summary>
    ''' Adds door-opening rows and, on HG controllers, cleaning rows for entries with flg set. Both
    ''' counters are class fields shared across calls.
    ''' </summary>
    Public Sub JournalAuswertungOeffnungen(ByVal Eintrag As BasisModul.Journal)
        'Türöffnungen
        If Eintrag.flg Then
            ' Only an "EGC" entry without an arg1 counts as an opening; with VB string comparison
            ' an empty arg1 also equals Nothing.
            If Eintrag.code = "EGC" And Eintrag.arg1 = Nothing Then
                intÖffnungsanzahl = intÖffnungsanzahl + 1
                lsvÖffnungenNeu = lsvTüröffnungen.Items.Add(CStr(intÖffnungsanzahl))
                ' The integer result is used as a Boolean: row 1 gives 0 (plain), row 2 gives 1
                ' (grey), so every even-numbered row is shaded.
                If (intÖffnungsanzahl - 1) Mod 2 Then
                    lsvÖffnungenNeu.BackColor = Color.LightGray
                    lsvÖffnungenNeu.ForeColor = Color.FromArgb(50, 50, 50)
                End If
                lsvÖffnungenNeu.SubItems.Add(String.Format("{0:d}", Eintrag.datum))
                lsvÖffnungenNeu.SubItems.Add(String.Format("{0:T}", Eintrag.datum))
                lsvÖffnungenNeu.SubItems.Add(Eintrag.arg0)
            End If
            ' Cleanings ("RIN" without arg1) are listed only for the HG controller.
            If Steuerungsvariante = TypSteuerung.HG Then
                If Eintrag.code = "RIN" And Eintrag.arg1 = Nothing Then
                    intReinigungsanzahl = intReinigungsanzahl + 1
                    lsvReinigungenNeu = lsvReinigungen.Items.Add(CStr(intReinigungsanzahl))
                    If (intReinigungsanzahl - 1) Mod 2 Then
                        lsvReinigungenNeu.BackColor = Color.LightGray
                        lsvReinigungenNeu.ForeColor = Color.FromArgb(50, 50, 50)
                    End If
                    lsvReinigungenNeu.SubItems.Add(String.Format("{0:d}", Eintrag.datum))
                    lsvReinigungenNeu.SubItems.Add(String.Format("{0:T}", Eintrag.datum))
                End If
                ' The cleaning frame's visibility is set again for every flagged entry, so it
                ' always follows the current Steuerungsvariante.
                fraReinigungen.Visible = True
            Else
                fraReinigungen.Visible = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Adds a row to the error list for entries whose arg1 starts with "G" or "S", excluding door,
    ''' "EGS" and cleaning codes.
    ''' </summary>
    Public Sub JournalAuswertungFehler(ByVal Eintrag As BasisModul.Journal)

        ' The first group uses And, so all its parts are evaluated; only the AndAlso keeps
        ' Substring from running when arg1 is empty.
        If (Eintrag.flg = True _
            And Eintrag.code <> "EGC" _
            And Eintrag.code <> "EGS" _
            And Eintrag.code <> "RIN" _
            And Eintrag.arg1 <> "") _
            AndAlso (Eintrag.arg1.Substring(0, 1) = "G" _
            Or Eintrag.arg1.Substring(0, 1) = "S") Then

            Dim strJText As JText   ' Struktur Meldungstext        
            Dim strText As String
            Dim strAußerBetrieb As String
            Dim strAktiv As String

            'Fehler
            'Fehlermeldungen in der Reihenfolge der Eichordnung ausgeben:
            '1. Aktivierungen der Geräte
            '2. Aktivierung der Münzschächte
            '2. Gerätefehler
            '3. Sonstige Meldungen (Ereignisse)
            '4. Sonstige Meldungen (Routinen und Programmabläufe)
            strJText = getJournalText(Eintrag, True)
            ' getJournalText, called with b_Error True, returns the short text where one exists
            ' and has already raised intFehleranzahl for this entry.
            strText = strJText.Text

            ' AußerBetrieb is shown as a localized yes or no.
            If strJText.AußerBetrieb Then
                strAußerBetrieb = MyResourcetext("strJa")
            Else
                strAußerBetrieb = MyResourcetext("strNein")
            End If

            ' Aktiv selects the localized text for an error that appeared versus one that cleared.
            If strJText.Aktiv Then
                strAktiv = MyResourcetext("strFehlerAuf")
            Else
                strAktiv = MyResourcetext("strFehlerWeg")
            End If

            ' The row number is intFehleranzahl as raised inside getJournalText. That call must
            ' stay before this line. When arg0 is empty or the code is "DEB", the counter is not
            ' raised and the row repeats the previous number.
            lsvFehlerNeu = lsvFehler.Items.Add(CStr(intFehleranzahl))
            ' Shading grey when (count - 1) is odd, i.e. on even-numbered rows.
            If (intFehleranzahl - 1) Mod 2 Then
                lsvFehlerNeu.BackColor = Color.LightGray
            End If
            lsvFehlerNeu.SubItems.Add(String.Format("{0:d}", Eintrag.datum))
            lsvFehlerNeu.SubItems.Add(String.Format("{0:T}", Eintrag.datum))
            lsvFehlerNeu.SubItems.Add(Eintrag.code)
            lsvFehlerNeu.SubItems.Add(strText)
            ' arg2 is shown unchanged as its own column.
            lsvFehlerNeu.SubItems.Add(Eintrag.arg2)
            lsvFehlerNeu.SubItems.Add(strAußerBetrieb)
            lsvFehlerNeu.SubItems.Add(strAktiv)
        Else
            ' For non-error entries, and only while the field i is 0, getJournalText runs with its
            ' result discarded. Only its side effects on DEB_Text and Meldungs_Text (country code,
            ' EvaState) remain.
            If i = 0 Then
                getJournalText(Eintrag, False)
            End If
        End If
    End Sub 'JournalAuswertungFehler

    ''' <summary>
    ''' Adds every flagged entry to the full journal list. The caller's row index rowco drives the
    ''' shading, so the caller must pass consecutive values.
    ''' </summary>
    Public Sub JournalAuswertungGesamt(ByVal Eintrag As BasisModul.Journal, ByVal rowco As Integer)

        'Journaleinträge in chronologischer Reihenfolge aufsteigend sortiert 
        If Eintrag.flg Then
            Dim strJText As JText   ' Struktur Meldungstext
            Dim strText As String


            ' b_Error False yields the long text and leaves intFehleranzahl unchanged.
            strJText = getJournalText(Eintrag, False)
            strText = strJText.Text


            lsvJournalNeu = lsvJournal.Items.Add(String.Format("{0:d}", Eintrag.datum))
            ' Odd rowco values (1, 3, 5 …) are shaded grey.
            If (rowco And 1) Then
                lsvJournalNeu.BackColor = Color.LightGray
                lsvJournalNeu.ForeColor = Color.FromArgb(50, 50, 50)
            End If
            lsvJournalNeu.SubItems.Add(String.Format("{0:T}", Eintrag.datum))
            lsvJournalNeu.SubItems.Add(CStr(Eintrag.sequenzNo))
            lsvJournalNeu.SubItems.Add(Eintrag.code)
            lsvJournalNeu.SubItems.Add(strText)
            lsvJournalNeu.SubItems.Add(Eintrag.VIDTS)
        End If
    End Sub 'JournalAuswertungGesamt

    ''' <summary>
    ''' Looks up the message text and status flags for an entry. With b_Error True it prefers the
    ''' short text and raises intFehleranzahl. Any exception yields a localized error text with both
    ''' flags False.
    ''' </summary>
    Public Function getJournalText(ByVal Eintrag As BasisModul.Journal, ByVal b_Error As Boolean) As JText
        Dim s_JText As New JText
        Try
            Dim ländercode As Integer = 0
            ' Country code 0 is used only when CountryCode is "Deutsch"; every other setting gets
            ' 1.
            If Not CountryCode = "Deutsch" Then ländercode = 1

            ' Entries with an empty arg0 return this empty text with both flags False.
            s_JText.Text = String.Empty

            ' 23.04.13 NULL-Meldungen unterdrücken
            If Eintrag.arg0 <> Nothing Then

                ' Debug entries take their text from DEB_Text and never set the flags or raise the
                ' error counter.
                If Eintrag.code = "DEB" Then

                    DEB_Text.SetCountryCode(ländercode)
                    ' arg1 from 1000 up to but not including 2000 selects the PL or online debug
                    ' text, e.g. 1500 on Auster_smc_pl uses DebugPL. 2000 or more falls to the HG
                    ' or general debug text.
                    If (Eintrag.arg1 >= 1000 And Eintrag.arg1 < 2000) Then
                        If Steuerungsvariante = TypSteuerung.Auster_smc_pl Then
                            ' IR5384
                            s_JText.Text = DEB_Text.DebugPL(Eintrag.arg0, Eintrag.arg1, Eintrag.arg2)
                        Else
                            s_JText.Text = DEB_Text.DebugOnline(Eintrag.arg0, Eintrag.arg1, Eintrag.arg2)
                        End If
                    ElseIf (Steuerungsvariante = TypSteuerung.HG) Then
                        s_JText.Text = DEB_Text.DebugHG(Eintrag.arg0, Eintrag.arg1, Eintrag.arg2)
                    Else
                        s_JText.Text = DEB_Text.DebugAllgemein(Eintrag.arg0, Eintrag.arg1, Eintrag.arg2)
                    End If

                Else
                    'Fehlermeldungen aus journalCP M003/Q001.txt auswerten

                    Meldungs_Text.SetCountryCode(ländercode)
                    ' Meldungs_Text gets the current EvaState before each lookup, so the text
                    ' reflects the state at the time of the call.
                    Meldungs_Text.EvaState = EvaState

                    Dim MTxt As GarreZo.Meldungcodes.Meldungswerte

                    'HG-Codes
                    If Steuerungsvariante = TypSteuerung.HG Then
                        ' On HG, arg1 starting with "G" marks a device message looked up by status
                        ' alone.
                        If Eintrag.arg1.StartsWith("G") Then
                            'Geräteeinheiten
                            Dim b_ddv As Boolean = False
                            ' The flag passed to the device lookup is True only for machine type
                            ' MT_SiCu.
                            If MachTyp = MACHTYPE_DEF.MT_SiCu Then b_ddv = True
                            MTxt = Meldungs_Text.HGGerätemeldung(Eintrag.status, b_ddv)

                            ' Here the short text is used as is, without falling back to the long
                            ' text.
                            If b_Error Then s_JText.Text = MTxt.MeldungstextKurz _
                                Else s_JText.Text = MTxt.Meldungstext

                        Else
                            'Nicht-Geräte-spezifische HG-Codes
                            MTxt = Meldungs_Text.HGSonstigeMeldung(Eintrag.code, Eintrag.status)

                            ' In error mode the short text is used when present; an empty or
                            ' missing short text falls back to the long one.
                            If b_Error Then
                                If Not MTxt.MeldungstextKurz = Nothing Then
                                    s_JText.Text = MTxt.MeldungstextKurz
                                Else
                                    s_JText.Text = MTxt.Meldungstext
                                End If
                            Else
                                s_JText.Text = MTxt.Meldungstext
                            End If
                        End If
                    Else        'Nicht HG-Code
                        ' Non-HG controllers look up code and status in the general table, with
                        ' the same short/long choice.
                        MTxt = Meldungs_Text.Allgemein(Eintrag.code, Eintrag.status)
                        If b_Error Then
                            If Not MTxt.MeldungstextKurz = Nothing Then
                                s_JText.Text = MTxt.MeldungstextKurz
                            Else
                                s_JText.Text = MTxt.Meldungstext
                            End If
                        Else
                            s_JText.Text = MTxt.Meldungstext
                        End If

                    End If


                    ' Aktivstatus und Außerbetriebstatus der Meldung übernehmen 
                    s_JText.Aktiv = MTxt.Aktiv
                    s_JText.AußerBetrieb = MTxt.AusserBetrieb

                    ' Only error-mode calls that reach a message lookup count as errors;
                    ' JournalAuswertungFehler numbers its rows with this counter.
                    If b_Error Then intFehleranzahl = intFehleranzahl + 1

                End If

            End If  ' If Eintrag.arg0 <> Nothing Then

            Return s_JText

        Catch Ex As Exception
            ' The entry's VIDTS is reported so the failing journal line can be found.
            Meldung(Art.Fehler, "FehlerInCSV+", Eintrag.VIDTS, Ex.Message, Ex.StackTrace)

            s_JText.Text = MyResourcetext("strJournalFehler")
            s_JText.Aktiv = False
            s_JText.AußerBetrieb = False
            Return s_JText

        End Try
    End Function


    ''' <summary>
    ''' Recomputes the screen x-position of each lsvAnwahl column so the labels and summary boxes
    ''' line up under them. Runs on every tick, so it follows column resizing and scrolling.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Try
            ' VB arrays take an upper bound, so this holds Columns.Count + 1 positions: one left
            ' edge per column plus the right edge of the last.
            Dim MyColumns(lsvAnwahl.Columns.Count) As Integer
            ' The first item's Bounds.Left moves when the list scrolls horizontally, shifting all
            ' positions; with no items the origin stays 0.
            If lsvAnwahl.Items.Count > 0 Then MyColumns(0) = lsvAnwahl.Left - 8 + lsvAnwahl.Items(0).Bounds.Left
            Dim intColumn As Integer
            ' Each position is the previous one plus the column width, e.g. origin 6 with widths
            ' 50 and 60 gives 56 and 116.
            For intColumn = 0 To lsvAnwahl.Columns.Count - 1
                MyColumns(intColumn + 1) = MyColumns(intColumn) + lsvAnwahl.Columns(intColumn).Width
            Next intColumn

            ' Each header label spans a column pair (5–6, 7–8, 9–10) or column 11 alone, one pixel
            ' wider. lsvAnwahl needs at least 12 columns, otherwise the exception is caught and
            ' reported.
            Label6.Left = MyColumns(5)
            Label6.Width = lsvAnwahl.Columns(5).Width + lsvAnwahl.Columns(6).Width + 1
            Label7.Left = MyColumns(7)
            Label7.Width = lsvAnwahl.Columns(7).Width + lsvAnwahl.Columns(8).Width + 1
            Label8.Left = MyColumns(9)
            Label8.Width = lsvAnwahl.Columns(9).Width + lsvAnwahl.Columns(10).Width + 1
            Label9.Left = MyColumns(11)
            Label9.Width = lsvAnwahl.Columns(11).Width + 1

            ' Each total box sits under exactly one column.
            txtGesamtverkäufeRück.Left = MyColumns(5)
            txtGesamtverkäufeRück.Width = lsvAnwahl.Columns(5).Width
            txtGesamtverkäufeInit.Left = MyColumns(6)
            txtGesamtverkäufeInit.Width = lsvAnwahl.Columns(6).Width
            txtGesamttestverkäufeRück.Left = MyColumns(7)
            txtGesamttestverkäufeRück.Width = lsvAnwahl.Columns(7).Width
            txtGesamttestverkäufeInit.Left = MyColumns(8)
            txtGesamttestverkäufeInit.Width = lsvAnwahl.Columns(8).Width
            txtGesamtfreiverkäufeRück.Left = MyColumns(9)
            txtGesamtfreiverkäufeRück.Width = lsvAnwahl.Columns(9).Width
            txtGesamtfreiverkäufeInit.Left = MyColumns(10)
            txtGesamtfreiverkäufeInit.Width = lsvAnwahl.Columns(10).Width
            txtLeeranwahlenRück.Left = MyColumns(11)
            txtLeeranwahlenRück.Width = lsvAnwahl.Columns(11).Width
        Catch ex As Exception
            Meldung(Art.Fehler, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Runs the alignment timer only while the Anwahl tab is selected.
    ''' </summary>
    Private Sub TabControl2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl2.Click
        Try
            If sender.SelectedTab.Name = Me.Anwahl.Name Then
                Timer1.Start()
            Else
                Timer1.Stop()
            End If
        Catch ex As Exception
            Meldung(Art.Fehler, "", ex.Message, ex.StackTrace)
        End Try

    End Sub

    ''' <summary>
    ''' Refills the sales list from Zahlungsliste for the chosen payment type and shows that type's
    ''' total. The type is identified by the radio button's TabIndex, so changing the buttons' tab
    ''' order changes which type each shows.
    ''' </summary>
    Private Sub optAlleVerkäufe_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optBar.CheckedChanged, optCashless1.CheckedChanged, optCashless2.CheckedChanged, optToken.CheckedChanged, optMischzahlung.CheckedChanged, optAlleVerkäufe.CheckedChanged
        Try
            ' CheckedChanged fires for the button being cleared as well; only the newly checked
            ' one rebuilds the list.
            If sender.Checked = True Then
                lsvBarverkäufe.Items.Clear()
                ' Lets the cleared list repaint before the possibly long refill.
                Application.DoEvents()

                Dim intErstelltezeile As Integer
                Dim richtiger_Eintrag As Boolean = False

                For i As Integer = 0 To Zahlungsliste.Count - 1
                    ' TabIndex 0 to 4 select cash, Cashless1, Cashless2, token and mixed; 5 shows
                    ' all. Any other index matches no case, so no rows are added.
                    Select Case sender.TabIndex
                        Case 0
                            If Zahlungsliste.Item(i).Typ = Zahlungstyp.Bar Then
                                lsvBarverkäufeNeu = lsvBarverkäufe.Items.Add(Zahlungsliste.Item(i).Anzahl)
                                richtiger_Eintrag = True
                            Else
                                richtiger_Eintrag = False
                            End If
                        Case 1
                            If Zahlungsliste.Item(i).Typ = Zahlungstyp.Cashless1 Then
                                lsvBarverkäufeNeu = lsvBarverkäufe.Items.Add(Zahlungsliste.Item(i).Anzahl)
                                richtiger_Eintrag = True
                            Else
                                richtiger_Eintrag = False
                            End If
                        Case 2
                            If Zahlungsliste.Item(i).Typ = Zahlungstyp.Cashless2 Then
                                lsvBarverkäufeNeu = lsvBarverkäufe.Items.Add(Zahlungsliste.Item(i).Anzahl)
                                richtiger_Eintrag = True
                            Else
                                richtiger_Eintrag = False
                            End If
                        Case 3
                            If Zahlungsliste.Item(i).Typ = Zahlungstyp.Token Then
                                lsvBarverkäufeNeu = lsvBarverkäufe.Items.Add(Zahlungsliste.Item(i).Anzahl)
                                richtiger_Eintrag = True
                            Else
                                richtiger_Eintrag = False
                            End If
                        Case 4
                            If Zahlungsliste.Item(i).Typ = Zahlungstyp.Misch Then
                                lsvBarverkäufeNeu = lsvBarverkäufe.Items.Add(Zahlungsliste.Item(i).Anzahl)
                                richtiger_Eintrag = True
                            Else
                                richtiger_Eintrag = False
                            End If
                        Case 5
                            ' The all-sales view numbers rows by the overall sale count instead of
                            ' the per-type count.
                            lsvBarverkäufeNeu = lsvBarverkäufe.Items.Add(Zahlungsliste.Item(i).Gesamtanzahl)
                            richtiger_Eintrag = True
                    End Select

                    If richtiger_Eintrag Then
                        ' Shading uses the count of rows actually added, so the first visible row
                        ' is plain even when records were skipped.
                        If intErstelltezeile Mod 2 Then
                            lsvBarverkäufeNeu.BackColor = Color.LightGray
                            lsvBarverkäufeNeu.ForeColor = Color.FromArgb(50, 50, 50)
                        End If
                        lsvBarverkäufeNeu.SubItems.Add(Zahlungsliste.Item(i).Wahl)
                        lsvBarverkäufeNeu.SubItems.Add(Zahlungsliste.Item(i).Datum)
                        lsvBarverkäufeNeu.SubItems.Add(Zahlungsliste.Item(i).Uhrzeit)
                        lsvBarverkäufeNeu.SubItems.Add(Zahlungsliste.Item(i).Verkaufswert)
                        intErstelltezeile = intErstelltezeile + 1

                    End If
                Next i  ' For i = 0 To Zahlungsliste.Count - 1

                Dim gesamtverkaufswertLokal As Integer = 0
                ' The total shown comes from the Gesamtverkaufswert fields, not from summing the
                ' listed rows.
                If sender.TabIndex = 0 Then
                    gesamtverkaufswertLokal = Gesamtverkaufswert.Bar
                    fraVerkäufe.Text = MyResourcetext("strZahlungsart1")
                ElseIf sender.TabIndex = 1 Then
                    gesamtverkaufswertLokal = Gesamtverkaufswert.Cashless1
                    fraVerkäufe.Text = MyResourcetext("strZahlungsart2")
                ElseIf sender.TabIndex = 2 Then
                    gesamtverkaufswertLokal = Gesamtverkaufswert.Cashless2
                    fraVerkäufe.Text = MyResourcetext("strZahlungsart3")
                ElseIf sender.TabIndex = 3 Then
                    gesamtverkaufswertLokal = Gesamtverkaufswert.Token
                    fraVerkäufe.Text = MyResourcetext("strZahlungsart4")
                ElseIf sender.TabIndex = 4 Then
                    gesamtverkaufswertLokal = Gesamtverkaufswert.Misch
                    fraVerkäufe.Text = MyResourcetext("strZahlungsart5")
                ElseIf sender.TabIndex = 5 Then
                    ' Total over all five payment types, added field by field.
                    gesamtverkaufswertLokal = Gesamtverkaufswert.Bar +
                                Gesamtverkaufswert.Cashless1 +
                                Gesamtverkaufswert.Cashless2 +
                                Gesamtverkaufswert.Token +
                                Gesamtverkaufswert.Misch

                    fraVerkäufe.Text = MyResourcetext("strZahlungsart6")
                End If

                ' The total uses the general currency strWährung even when cash sales were shown
                ' in another currency.
                txtGesamtverkaufswertBar.Text = FormatausgabeWährung(gesamtverkaufswertLokal, IntNachkommastellen, strWährung)

            End If

        Catch ex As Exception
            Meldung(Art.Fehler, "", ex.Message, ex.StackTrace)
        End Try
    End Sub


    ''' <summary>
    ''' Integer value totals per payment type, one field per Zahlungstyp that
    ''' JournalAuswertungVerkaeufe accumulates.
    ''' </summary>
    Public Structure Verkaufswerte
        Friend Bar As Integer
        Friend Cashless1 As Integer
        Friend Cashless2 As Integer
        Friend Token As Integer
        Friend Misch As Integer

        ''' <summary>
        ''' Adds two sets field by field, e.g. Bar 100 and Token 50 plus Bar 20 gives Bar 120 and
        ''' Token 50.
        ''' </summary>
        Public Shared Operator +(ByVal vk1 As Verkaufswerte, ByVal vk2 As Verkaufswerte) As Verkaufswerte
            Dim erg As New Verkaufswerte
            erg.Bar = vk1.Bar + vk2.Bar
            erg.Cashless1 = vk1.Cashless1 + vk2.Cashless1
            erg.Cashless2 = vk1.Cashless2 + vk2.Cashless2
            erg.Token = vk1.Token + vk2.Token
            erg.Misch = vk1.Misch + vk2.Misch
            Return erg
        End Operator

    End Structure


    ''' <summary>
    ''' Result of getJournalText: the text to show plus two status flags copied from the message
    ''' table.
    ''' </summary>
    Public Structure JText
        Friend Text As String       ' Meldungs-Text
        Friend AußerBetrieb As Boolean ' Außerbetrieb-Status
        ''' <summary>
        ''' True is shown as an error that appeared, False as one that cleared; DEB and empty-arg0
        ''' entries leave it False.
        ''' </summary>
        Friend Aktiv As Boolean
    End Structure  ' JText

End Class
