' Renders the statistics dialog's currently visible tab and sub-page to the printer or to a print
' preview by drawing captions, list-view rows and totals with GDI+. OnPrint and OnDataShow open
' the dialogs. The print document raises BeginPrint once, which resets the page counter, and then
' PrintPage once per page until a call leaves HasMorePages False. PrintPage picks a single layout
' by testing the Visible flags of the tab pages in a fixed order, then those of their sub-pages,
' and places text at hard-coded column offsets. Paged lists resume from row-index fields on the
' class, so the page counter, resume rows and row limits carry state from one PrintPage call to
' the next within one job.
Imports BasisModul
Imports NordaTra

Partial Public Class Statistik
    Inherits BasisModul.BasisDialog

#Region "Drucken"
    ''' <summary>
    ''' Prints the visible tab, as Cis500.OnPrint does for its pages.
    ''' </summary>
    Public Overrides Sub OnPrint()
        Try
            ' Application.DoEvents processes pending window messages before the modal dialog
            ' opens. Print only runs when the user confirms with OK; cancelling sends nothing to
            ' the printer.
            Application.DoEvents()
            If PrintDialog1.ShowDialog() = DialogResult.OK Then PrintDocument1.Print()
        Catch ex As Exception
            ' Failures while showing the dialog or starting the job are reported here as
            ' Art.Fehler. Exceptions thrown while drawing are caught inside PrintPage itself and
            ' reported there as Art.Warnung, so they do not arrive at this handler.
            FehlerMeldung.Fehler.Meldung(FehlerMeldung.Fehler.Art.Fehler, "DruckFehler", ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Shows the print preview modally, with the same DoEvents step and the same "DruckFehler"
    ''' error reporting as OnPrint; nothing is sent to the printer from here.
    ''' </summary>
    Public Overrides Sub OnDataShow()
        Try
            Application.DoEvents()
            PrintPreviewDialog1.ShowDialog()
        Catch ex As Exception
            FehlerMeldung.Fehler.Meldung(FehlerMeldung.Fehler.Art.Fehler, "DruckFehler", ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' PrintPage counts pages from 1 and resets the resume rows on page 1, so every print job and
    ''' preview starts again at 0.
    ''' </summary>
    Private Sub PrintDocument1_BeginPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles PrintDocument1.BeginPrint
        PrintPage = 0
    End Sub

    ''' <summary>
    ''' Draws exactly one page per call. Locals such as IntZeile start fresh on every call, so they
    ''' count only this page. PrintPage, StartZeile, StartZeileBar, MaxZeilen, the fonts and
    ''' boolGeldkartenverkäufe are class fields that survive between calls. If none of tpStatistik,
    ''' tpStatistik2 or tpJournal is visible, the page stays blank and HasMorePages keeps its
    ''' default of False, so the job ends.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        Dim i, j, CountAnwahl As Integer
        Dim ay, XGeld As Single
        Dim SeitenNummer As Integer
        Dim XMuenze1, XMuenze2, XSeite As Single
        ' The pen starts as Nothing so that the Finally block can skip disposal if the Try fails
        ' before the pen is created.
        Dim MyCustomPen As Pen = Nothing
        Dim YSteuerung, YSeite As Single
        Dim IntZeile As Integer
        Dim ax As Single
        Dim KopfzeileStatistik As String
        Dim lvwItem As ListViewItem
        Dim Kopfposition() As Integer
        Dim KopfzeileStatistik2 As String
        Dim ypos() As Integer
        Dim KopfpositionAnwahl() As Integer
        Dim jv() As Integer
        Dim KopfzeileVerkäufe As String
        Dim XPosition() As Integer
        Dim KopfzeileFehler As String
        Dim KopfzeileÖffnungen As String
        Dim XPositionÖ() As Integer
        Dim xpos() As Integer
        Dim KopfzeileJournal As String
        Dim KopfTyppos() As Integer

        Try

            XSeite = 0
            YSeite = 0
            SeitenNummer = 0
            ' There are two left edges: XMuenze1 for most layouts, and XMuenze2, 50 units further
            ' left, for the wide Fehler and Journal tables. With the default 100-unit margin these
            ' come to 80 and 30.
            XMuenze1 = e.MarginBounds.Left - 20
            XMuenze2 = e.MarginBounds.Left - 70
            YSteuerung = 0
            ' The first line is placed above the top margin: 50 units above it in landscape and 75
            ' in portrait. With a top margin of 100, the first line lands at 50 or at 25.
            If PrintDocument1.DefaultPageSettings.Landscape Then
                YSteuerung = e.MarginBounds.Top - 50
            Else
                YSteuerung = e.MarginBounds.Top - 75
            End If
            ' XGeld sits 210 units right of XMuenze1, which is 290 with the default margin. The
            ' money-value texts are drawn at XGeld + 100.
            XGeld = XMuenze1 + 210
            ' ax indents every page title 50 units to the right of the left margin.
            ax = e.MarginBounds.Left + 50
            ay = e.MarginBounds.Bottom
            MyCustomPen = New Pen(Color.Black, 1)
            ' IntZeile counts the body rows drawn on this page and is compared with MaxZeilen to
            ' decide when the page is full.
            IntZeile = 0

            '##############################################################################################
            'neuen Font erstellen
            If printFont IsNot Nothing Then printFont.Dispose()
            printFont = New Font("Arial", 10)
            If BoldFont IsNot Nothing Then BoldFont.Dispose()
            BoldFont = New Font("Arial", 10, FontStyle.Bold)
            If ÜberschriftFont IsNot Nothing Then ÜberschriftFont.Dispose()
            ÜberschriftFont = New Font("Arial", 12, FontStyle.Underline)
            If ZwischenüberschriftFont IsNot Nothing Then ZwischenüberschriftFont.Dispose()
            ZwischenüberschriftFont = New Font("Arial", 10, FontStyle.Underline)
            If HeaderFont IsNot Nothing Then HeaderFont.Dispose()
            HeaderFont = New Font("Arial", 10, FontStyle.Bold)
            If HeaderFontKlein IsNot Nothing Then HeaderFontKlein.Dispose()
            HeaderFontKlein = New Font("Arial", 8, FontStyle.Bold)
            If printFontKlein IsNot Nothing Then printFontKlein.Dispose()
            printFontKlein = New Font("Arial", 8)
            If BoldFontKlein IsNot Nothing Then BoldFontKlein.Dispose()
            BoldFontKlein = New Font("Arial", 8, FontStyle.Bold)
            ' The counter is incremented before any drawing. After the reset in BeginPrint, the
            ' first call sees 1, and the paged branches test PrintPage = 1 to draw the title and
            ' reset their resume rows.
            PrintPage += 1
            ' Drawing starts at YSeite and moves down by fixed steps: 15 units per body row, and
            ' 20 to 30 after titles and subheadings.
            YSeite = YSteuerung
            ' The tabs are tested in this order, and only the first visible one is printed.
            If tpStatistik.Visible Then
                ' These are four column offsets relative to XMuenze1. The label/value rows below
                ' use only offset 1, so every value is printed 300 units right of its label.
                ReDim KopfTyppos(3)
                KopfTyppos(0) = 0
                KopfTyppos(1) = 300
                KopfTyppos(2) = 460
                KopfTyppos(3) = 620
                Kopfposition = KopfTyppos
                ÜberschriftFont.Dispose()
                ÜberschriftFont = New Font("Arial", 14, FontStyle.Bold Or FontStyle.Underline)
                ' This tab uses larger bold-underlined title fonts. Because every font is rebuilt
                ' at the start of the next call, the change applies to this page only.
                ZwischenüberschriftFont.Dispose()
                ZwischenüberschriftFont = New Font("Arial", 12, FontStyle.Bold Or FontStyle.Underline)
                ' The title joins the tab caption, the machine number and the mach_EVA value with
                ' " - " separators, and puts the literal "Evadts: " before the last part.
                KopfzeileStatistik = tpStatistik.Text.Trim() & " - " & Automatennummer.m_strValue & " - " & "Evadts: " & m_IData.mach_EVA
                e.Graphics.DrawString(KopfzeileStatistik, ÜberschriftFont, Brushes.Black, ax, YSeite, New StringFormat())
                YSeite += 30
                e.Graphics.DrawString(fraAutomatendaten.Text.Trim, ZwischenüberschriftFont, Brushes.Black, XMuenze1, YSeite, New StringFormat())
                YSeite += 22
                e.Graphics.DrawString(StatAutomatennummer.TextAnzeige.Trim, printFont, Brushes.Black, XMuenze1, YSeite, New StringFormat())
                e.Graphics.DrawString(StatAutomatennummer.TextWert, printFont, Brushes.Black, XMuenze1 + Kopfposition(1), YSeite, New StringFormat())
                YSeite += 15
                e.Graphics.DrawString(StatAutomatentyp.TextAnzeige.Trim, printFont, Brushes.Black, XMuenze1, YSeite, New StringFormat())
                e.Graphics.DrawString(StatAutomatentyp.TextWert, printFont, Brushes.Black, XMuenze1 + Kopfposition(1), YSeite, New StringFormat())
                YSeite += 15
                e.Graphics.DrawString(StatVariante.TextAnzeige.Trim, printFont, Brushes.Black, XMuenze1, YSeite, New StringFormat())
                e.Graphics.DrawString(StatVariante.TextWert, printFont, Brushes.Black, XMuenze1 + Kopfposition(1), YSeite, New StringFormat())
                YSeite += 15
                e.Graphics.DrawString(StatEvadts.TextAnzeige.Trim, printFont, Brushes.Black, XMuenze1, YSeite, New StringFormat())
                e.Graphics.DrawString(StatEvadts.TextWert, printFont, Brushes.Black, XMuenze1 + Kopfposition(1), YSeite, New StringFormat())
                YSeite += 15
                e.Graphics.DrawString(StatLändercode.TextAnzeige.Trim, printFont, Brushes.Black, XMuenze1, YSeite, New StringFormat())
                e.Graphics.DrawString(StatLändercode.TextWert, printFont, Brushes.Black, XMuenze1 + Kopfposition(1), YSeite, New StringFormat())
                YSeite += 15
                e.Graphics.DrawString(StatWährung.TextAnzeige.Trim, printFont, Brushes.Black, XMuenze1, YSeite, New StringFormat())
                e.Graphics.DrawString(StatWährung.TextWert, printFont, Brushes.Black, XMuenze1 + Kopfposition(1), YSeite, New StringFormat())
                YSeite += 15
                e.Graphics.DrawString(StatNachkomma.TextAnzeige.Trim, printFont, Brushes.Black, XMuenze1, YSeite, New StringFormat())
                e.Graphics.DrawString(StatNachkomma.TextWert, printFont, Brushes.Black, XMuenze1 + Kopfposition(1), YSeite, New StringFormat())
                YSeite += 15
                e.Graphics.DrawString(StatDatum.TextAnzeige.Trim, printFont, Brushes.Black, XMuenze1, YSeite, New StringFormat())
                e.Graphics.DrawString(StatDatum.TextWert, printFont, Brushes.Black, XMuenze1 + Kopfposition(1), YSeite, New StringFormat())
                YSeite += 15
                e.Graphics.DrawString(StatUhrzeit.TextAnzeige.Trim, printFont, Brushes.Black, XMuenze1, YSeite, New StringFormat())
                e.Graphics.DrawString(StatUhrzeit.TextWert, printFont, Brushes.Black, XMuenze1 + Kopfposition(1), YSeite, New StringFormat())
                YSeite += 15
                e.Graphics.DrawString(statBetriebsstunden.TextAnzeige.Trim, printFont, Brushes.Black, XMuenze1, YSeite, New StringFormat())
                ' Operating hours and voltage append their unit after a space. Only the unit is
                ' trimmed, not the value.
                e.Graphics.DrawString(statBetriebsstunden.TextWert & " " & statBetriebsstunden.TextEinheit.Trim, printFont, Brushes.Black, XMuenze1 + Kopfposition(1), YSeite, New StringFormat())
                YSeite += 15
                e.Graphics.DrawString(StatSpannung.TextAnzeige.Trim, printFont, Brushes.Black, XMuenze1, YSeite, New StringFormat())
                e.Graphics.DrawString(StatSpannung.TextWert & " " & StatSpannung.TextEinheit.Trim, printFont, Brushes.Black, XMuenze1 + Kopfposition(1), YSeite, New StringFormat())
                ' The filter and service rows are printed only for TypSteuerung.HG, which adds two
                ' more 15-unit rows before the next section.
                If Steuerungsvariante = TypSteuerung.HG Then
                    YSeite += 15
                    e.Graphics.DrawString(StatFilter.TextAnzeige.Trim, printFont, Brushes.Black, XMuenze1, YSeite, New StringFormat())
                    e.Graphics.DrawString(StatFilter.TextWert, printFont, Brushes.Black, XMuenze1 + Kopfposition(1), YSeite, New StringFormat())
                    YSeite += 15
                    e.Graphics.DrawString(StatService.TextAnzeige.Trim, printFont, Brushes.Black, XMuenze1, YSeite, New StringFormat())
                    e.Graphics.DrawString(StatService.TextWert, printFont, Brushes.Black, XMuenze1 + Kopfposition(1), YSeite, New StringFormat())

                End If
                YSeite = YSeite + 25
                e.Graphics.DrawString(fraAllgVerk.Text.Trim, ZwischenüberschriftFont, Brushes.Black, XMuenze1, YSeite, New StringFormat())
                YSeite = YSeite + 22
                ' The gray header band starts at offset 0 and is 620 - 0 - 1 = 619 units wide and
                ' 16 high. It is drawn before the header text so the text lies on top of the gray.
                e.Graphics.FillRectangle(Brushes.LightGray, XMuenze1 + Kopfposition(0), YSeite, Kopfposition(3) - Kopfposition(0) - 1, 16)
                ' Header and cell positions are looked up by column index in Kopfposition, which
                ' has four entries. A list with a fifth column or sub-item would index past the
                ' array, and the Catch at the end would report a warning with the page only partly
                ' drawn.
                For i = 0 To lsvAllgVerk.Columns.Count - 1
                    e.Graphics.DrawString(lsvAllgVerk.Columns(i).Text.Trim, HeaderFont, Brushes.Black, XMuenze1 + Kopfposition(i), YSeite, New StringFormat())
                Next
                YSeite += 17
                ' This branch has no page-break check. Every row of both lists goes onto the
                ' single page regardless of length, and since HasMorePages is not set here, the
                ' job ends after this page.
                For j = 0 To lsvAllgVerk.Items.Count - 1
                    lvwItem = lsvAllgVerk.Items(j)
                    For i = 0 To lvwItem.SubItems.Count - 1
                        e.Graphics.DrawString(lvwItem.SubItems(i).Text.Trim, printFont, Brushes.Black, XMuenze1 + Kopfposition(i), YSeite, New StringFormat())
                    Next
                    YSeite = YSeite + 15
                Next
                YSeite += 15
                ' The second list uses the same header band, offsets and 15-unit row step as the
                ' first.
                e.Graphics.DrawString(fraAllgKomp.Text.Trim, ZwischenüberschriftFont, Brushes.Black, XMuenze1, YSeite, New StringFormat())
                YSeite = YSeite + 22
                e.Graphics.FillRectangle(Brushes.LightGray, XMuenze1 + Kopfposition(0), YSeite, Kopfposition(3) - Kopfposition(0) - 1, 16)
                For i = 0 To lsvAllgKomp.Columns.Count - 1
                    e.Graphics.DrawString(lsvAllgKomp.Columns(i).Text.Trim, HeaderFont, Brushes.Black, XMuenze1 + Kopfposition(i), YSeite, New StringFormat())
                Next
                YSeite = YSeite + 17
                For j = 0 To lsvAllgKomp.Items.Count - 1
                    lvwItem = lsvAllgKomp.Items(j)
                    For i = 0 To lvwItem.SubItems.Count - 1
                        e.Graphics.DrawString(lvwItem.SubItems(i).Text.Trim, printFont, Brushes.Black, XMuenze1 + Kopfposition(i), YSeite, New StringFormat())
                    Next
                    YSeite = YSeite + 15
                Next
                YSeite += 15

            ElseIf tpStatistik2.Visible Then

                ' This title is built once and shared by the Annahmen, Anwahl and Tuben sub-pages
                ' below, which are tested in that order.
                KopfzeileStatistik2 = tpStatistik2.Text.Trim & " - " & Automatennummer.m_strValue & " - " & "Evadts: " & m_IData.mach_EVA
                If Annahmen.Visible Then
                    ' There are three offsets, 0, 100 and 300. The row loops below hard-code the
                    ' same 100 and 300 instead of reading ypos.
                    ReDim KopfTyppos(2)
                    KopfTyppos(0) = 0
                    KopfTyppos(1) = 100
                    KopfTyppos(2) = 300
                    ypos = KopfTyppos
                    e.Graphics.DrawString(KopfzeileStatistik2, ÜberschriftFont, Brushes.Black, ax, YSeite, New StringFormat())
                    YSeite += 30
                    If fraMünzen.Visible Then
                        e.Graphics.DrawString(fraMünzen.Text.Trim, ZwischenüberschriftFont, Brushes.Black, XMuenze1, YSeite, New StringFormat())
                        YSeite += 20
                        ' The band width works out to 300 + 300 - 100 = 500, which matches the
                        ' rule drawn under the rows from XMuenze1 to XMuenze1 + 500.
                        e.Graphics.FillRectangle(Brushes.LightGray, XMuenze1 + ypos(0), YSeite, ypos(2) + ypos(2) - ypos(1), 16)
                        ' The header loop draws exactly columns 0 to 2, and each row reads
                        ' sub-items 1 and 2, so the list needs at least three columns.
                        For i = 0 To 2
                            e.Graphics.DrawString(lsvMünzen.Columns(i).Text.Trim, HeaderFont, Brushes.Black, XMuenze1 + ypos(i), YSeite, New StringFormat())
                        Next
                        YSeite += 15
                        For i = 0 To lsvMünzen.Items.Count - 1
                            ' lsvMünzenNeu is a class field that holds the current row while its
                            ' sub-items are read.
                            lsvMünzenNeu = lsvMünzen.Items(i)
                            e.Graphics.DrawString(lsvMünzen.Items(i).Text.Trim, printFont, Brushes.Black, XMuenze1, YSeite, New StringFormat())
                            e.Graphics.DrawString(lsvMünzenNeu.SubItems(1).Text.Trim, printFont, Brushes.Black, XMuenze1 + 100, YSeite, New StringFormat())
                            e.Graphics.DrawString(lsvMünzenNeu.SubItems(2).Text.Trim, printFont, Brushes.Black, XMuenze1 + 300, YSeite, New StringFormat())
                            YSeite = YSeite + 15
                        Next
                        ' A rule closes the rows. Below it, the label and the two totals are
                        ' printed in bold at the same offsets as the columns, followed by a
                        ' 30-unit gap before the next section.
                        e.Graphics.DrawLine(MyCustomPen, XMuenze1, YSeite, XMuenze1 + 500, YSeite)
                        YSeite += 5
                        e.Graphics.DrawString(Label32.Text, BoldFont, Brushes.Black, XMuenze1, YSeite, New StringFormat())
                        e.Graphics.DrawString(txtMünzenRückGesamt.Text.Trim, BoldFont, Brushes.Black, XMuenze1 + 100, YSeite, New StringFormat())
                        e.Graphics.DrawString(txtMünzenInitGesamt.Text.Trim, BoldFont, Brushes.Black, XMuenze1 + 300, YSeite, New StringFormat())
                        YSeite = YSeite + 30
                    End If
                    ' The token section repeats the coin layout: the same offsets, the 500-unit
                    ' band and rule, and a bold totals row.
                    If fraToken.Visible Then
                        e.Graphics.DrawString(fraToken.Text.Trim, ZwischenüberschriftFont, Brushes.Black, XMuenze1, YSeite, New StringFormat())
                        YSeite += 20
                        e.Graphics.FillRectangle(Brushes.LightGray, XMuenze1 + ypos(0), YSeite, ypos(2) + ypos(2) - ypos(1), 16)
                        For i = 0 To 2
                            e.Graphics.DrawString(lsvToken.Columns(i).Text.Trim, HeaderFont, Brushes.Black, XMuenze1 + ypos(i), YSeite, New StringFormat())
                        Next
                        YSeite += 15
                        For i = 0 To lsvToken.Items.Count - 1
                            lsvTokenNeu = lsvToken.Items(i)
                            e.Graphics.DrawString(lsvToken.Items(i).Text.Trim, printFont, Brushes.Black, XMuenze1, YSeite, New StringFormat())
                            e.Graphics.DrawString(lsvTokenNeu.SubItems(1).Text.Trim, printFont, Brushes.Black, XMuenze1 + 100, YSeite, New StringFormat())
                            e.Graphics.DrawString(lsvTokenNeu.SubItems(2).Text.Trim, printFont, Brushes.Black, XMuenze1 + 300, YSeite, New StringFormat())
                            YSeite = YSeite + 15
                        Next
                        e.Graphics.DrawLine(MyCustomPen, XMuenze1, YSeite, XMuenze1 + 500, YSeite)
                        YSeite += 5
                        e.Graphics.DrawString(Label13.Text, BoldFont, Brushes.Black, XMuenze1, YSeite, New StringFormat())
                        e.Graphics.DrawString(txtTokenRückGesamt.Text.Trim, BoldFont, Brushes.Black, XMuenze1 + 100, YSeite, New StringFormat())
                        e.Graphics.DrawString(txtTokenInitGesamt.Text.Trim, BoldFont, Brushes.Black, XMuenze1 + 300, YSeite, New StringFormat())
                        YSeite = YSeite + 30
                    End If
                    ' The banknote section repeats the coin layout, including the bold totals row
                    ' and the 30-unit gap.
                    If fraBanknoten.Visible Then
                        e.Graphics.DrawString(fraBanknoten.Text.Trim, ZwischenüberschriftFont, Brushes.Black, XMuenze1, YSeite, New StringFormat())
                        YSeite += 20
                        e.Graphics.FillRectangle(Brushes.LightGray, XMuenze1 + ypos(0), YSeite, ypos(2) + ypos(2) - ypos(1), 16)
                        For i = 0 To 2
                            e.Graphics.DrawString(lsvBanknoten.Columns(i).Text.Trim, HeaderFont, Brushes.Black, XMuenze1 + ypos(i), YSeite, New StringFormat())
                        Next
                        YSeite += 15
                        For i = 0 To lsvBanknoten.Items.Count - 1
                            lsvBanknotenNeu = lsvBanknoten.Items(i)
                            e.Graphics.DrawString(lsvBanknoten.Items(i).Text.Trim, printFont, Brushes.Black, XMuenze1, YSeite, New StringFormat())
                            e.Graphics.DrawString(lsvBanknotenNeu.SubItems(1).Text.Trim, printFont, Brushes.Black, XMuenze1 + 100, YSeite, New StringFormat())
                            e.Graphics.DrawString(lsvBanknotenNeu.SubItems(2).Text.Trim, printFont, Brushes.Black, XMuenze1 + 300, YSeite, New StringFormat())
                            YSeite = YSeite + 15
                        Next
                        e.Graphics.DrawLine(MyCustomPen, XMuenze1, YSeite, XMuenze1 + 500, YSeite)
                        YSeite += 5
                        e.Graphics.DrawString(Label34.Text.Trim, BoldFont, Brushes.Black, XMuenze1, YSeite, New StringFormat())
                        e.Graphics.DrawString(txtNotenRückGesamt.Text.Trim, BoldFont, Brushes.Black, XMuenze1 + 100, YSeite, New StringFormat())
                        e.Graphics.DrawString(txtNotenInitGesamt.Text.Trim, BoldFont, Brushes.Black, XMuenze1 + 300, YSeite, New StringFormat())
                        YSeite = YSeite + 30
                    End If

                    ' Each money-value line is printed only when its label is visible, so hidden
                    ' labels leave no empty line. The values go at XGeld + 100, which is 390 with
                    ' the default margin.
                    If fraGeldwerte.Visible Then
                        e.Graphics.DrawString(fraGeldwerte.Text.Trim, ZwischenüberschriftFont, Brushes.Black, XMuenze1, YSeite, New StringFormat())
                        YSeite += 20
                        If Label40.Visible Then
                            e.Graphics.DrawString(Label40.Text.Trim, printFont, Brushes.Black, XMuenze1, YSeite, New StringFormat())
                            e.Graphics.DrawString(txtMünzwertGesamt.Text, printFont, Brushes.Black, XGeld + 100, YSeite, New StringFormat())
                            YSeite += 15
                        End If
                        If Label41.Visible Then
                            e.Graphics.DrawString(Label41.Text.Trim, printFont, Brushes.Black, XMuenze1, YSeite, New StringFormat())
                            e.Graphics.DrawString(txtTubenwertGesamt.Text, printFont, Brushes.Black, XGeld + 100, YSeite, New StringFormat())
                            YSeite += 15
                        End If
                        If Label42.Visible Then
                            e.Graphics.DrawString(Label42.Text.Trim, printFont, Brushes.Black, XMuenze1, YSeite, New StringFormat())
                            e.Graphics.DrawString(txtBanknotenwertGesamt.Text, printFont, Brushes.Black, XGeld + 100, YSeite, New StringFormat())

                        End If
                    End If

                ElseIf Me.Anwahl.Visible Then
                    ' There are twelve column offsets. The first is -25, so the first column
                    ' starts 25 units left of XMuenze1.
                    ReDim KopfTyppos(11)
                    KopfTyppos(0) = -25
                    KopfTyppos(1) = 20
                    KopfTyppos(2) = 140
                    KopfTyppos(3) = 210
                    KopfTyppos(4) = 290
                    KopfTyppos(5) = 390
                    KopfTyppos(6) = 470
                    KopfTyppos(7) = 560
                    KopfTyppos(8) = 650
                    KopfTyppos(9) = 740
                    KopfTyppos(10) = 830
                    KopfTyppos(11) = 920


                    KopfpositionAnwahl = KopfTyppos
                    ' Page 1 carries the title and subheading, resets StartZeile and allows 42
                    ' rows. Later pages have no title and allow 44 rows.
                    If PrintPage = 1 Then
                        MaxZeilen = 42
                        e.Graphics.DrawString(KopfzeileStatistik2, ÜberschriftFont, Brushes.Black, ax, YSeite, New StringFormat())
                        YSeite += 30
                        e.Graphics.DrawString(fraAnwahl.Text.Trim, ZwischenüberschriftFont, Brushes.Black, XMuenze1, YSeite, New StringFormat())
                        YSeite += 15
                        StartZeile = 0
                    Else
                        MaxZeilen = 44
                    End If
                    ' Two gray bands, each 920 + 110 = 1030 units wide, are drawn. The upper one
                    ' carries four group captions, placed 45 units right of columns 5, 7 and 9 and
                    ' at column 11. The lower one carries the twelve column headers.
                    e.Graphics.FillRectangle(Brushes.LightGray, XMuenze1 + KopfpositionAnwahl(0), YSeite, KopfpositionAnwahl(11) + 110, 16)
                    e.Graphics.DrawString(Label6.Text.Trim, HeaderFontKlein, Brushes.Black, XMuenze1 + KopfpositionAnwahl(5) + 45, YSeite, New StringFormat())
                    e.Graphics.DrawString(Label7.Text.Trim, HeaderFontKlein, Brushes.Black, XMuenze1 + KopfpositionAnwahl(7) + 45, YSeite, New StringFormat())
                    e.Graphics.DrawString(Label8.Text.Trim, HeaderFontKlein, Brushes.Black, XMuenze1 + KopfpositionAnwahl(9) + 45, YSeite, New StringFormat())
                    e.Graphics.DrawString(Label9.Text.Trim, HeaderFontKlein, Brushes.Black, XMuenze1 + KopfpositionAnwahl(11), YSeite, New StringFormat())
                    YSeite += 15
                    e.Graphics.FillRectangle(Brushes.LightGray, XMuenze1 + KopfpositionAnwahl(0), YSeite, KopfpositionAnwahl(11) + 110, 16)
                    For i = 0 To 11
                        e.Graphics.DrawString(lsvAnwahl.Columns(i).Text.Trim, HeaderFontKlein, Brushes.Black, XMuenze1 + KopfpositionAnwahl(i), YSeite, New StringFormat())
                    Next
                    YSeite += 15
                    ' Rows resume at StartZeile. For 100 rows: page 1 prints rows 0–41 and stores
                    ' 42; page 2 prints 42–85 and stores 86; page 3 prints 86–99 and then the
                    ' totals.
                    For j = StartZeile To lsvAnwahl.Items.Count - 1
                        lsvAnwahlNeu = lsvAnwahl.Items(j)
                        e.Graphics.DrawString(lsvAnwahl.Items(j).Text.Trim, printFontKlein, Brushes.Black, XMuenze1 + KopfpositionAnwahl(0), YSeite, New StringFormat())
                        For i = 1 To 11
                            e.Graphics.DrawString(lsvAnwahlNeu.SubItems(i).Text.Trim, printFontKlein, Brushes.Black, XMuenze1 + KopfpositionAnwahl(i), YSeite, New StringFormat())
                        Next
                        YSeite = YSeite + 15
                        IntZeile = IntZeile + 1
                        ' When the limit is reached, the next row index is stored, another page is
                        ' requested and the handler returns early. The Finally block still
                        ' disposes the pen.
                        If IntZeile = MaxZeilen Then
                            StartZeile = j + 1
                            e.HasMorePages = True
                            Return
                        Else
                            e.HasMorePages = False
                        End If
                    Next
                    ' The rule and totals are drawn only on the page where the row loop runs to
                    ' its end. The totals line up with columns 5 to 11.
                    e.Graphics.DrawLine(MyCustomPen, XMuenze1 + KopfpositionAnwahl(0), YSeite, XMuenze1 + KopfpositionAnwahl(11) + 100, YSeite)
                    YSeite += 5
                    e.Graphics.DrawString(Label35.Text.Trim, BoldFontKlein, Brushes.Black, XMuenze1 + KopfpositionAnwahl(0), YSeite, New StringFormat())
                    e.Graphics.DrawString(txtGesamtverkäufeRück.Text.Trim, BoldFontKlein, Brushes.Black, XMuenze1 + KopfpositionAnwahl(5), YSeite, New StringFormat())
                    e.Graphics.DrawString(txtGesamtverkäufeInit.Text.Trim, BoldFontKlein, Brushes.Black, XMuenze1 + KopfpositionAnwahl(6), YSeite, New StringFormat())
                    e.Graphics.DrawString(txtGesamttestverkäufeRück.Text.Trim, BoldFontKlein, Brushes.Black, XMuenze1 + KopfpositionAnwahl(7), YSeite, New StringFormat())
                    e.Graphics.DrawString(txtGesamttestverkäufeInit.Text.Trim, BoldFontKlein, Brushes.Black, XMuenze1 + KopfpositionAnwahl(8), YSeite, New StringFormat())
                    e.Graphics.DrawString(txtGesamtfreiverkäufeRück.Text.Trim, BoldFontKlein, Brushes.Black, XMuenze1 + KopfpositionAnwahl(9), YSeite, New StringFormat())
                    e.Graphics.DrawString(txtGesamtfreiverkäufeInit.Text.Trim, BoldFontKlein, Brushes.Black, XMuenze1 + KopfpositionAnwahl(10), YSeite, New StringFormat())
                    e.Graphics.DrawString(txtLeeranwahlenRück.Text.Trim, BoldFontKlein, Brushes.Black, XMuenze1 + KopfpositionAnwahl(11), YSeite, New StringFormat())
                ElseIf Tuben.Visible Then
                    ' The tube list is printed only when its frame is visible. It has no
                    ' page-break logic, so all rows go onto one page.
                    If fraTuben.Visible Then
                        e.Graphics.DrawString(KopfzeileStatistik2, ÜberschriftFont, Brushes.Black, ax, YSeite, New StringFormat())
                        YSeite += 30
                        e.Graphics.DrawString(fraTuben.Text.Trim, ZwischenüberschriftFont, Brushes.Black, XMuenze1, YSeite, New StringFormat())
                        YSeite += 20
                        e.Graphics.FillRectangle(Brushes.LightGray, XMuenze1, YSeite, XMuenze1 + 200, 16)
                        e.Graphics.DrawString(lsvTuben.Columns(0).Text.Trim, HeaderFont, Brushes.Black, XMuenze1, YSeite, New StringFormat())
                        e.Graphics.DrawString(lsvTuben.Columns(1).Text.Trim, HeaderFont, Brushes.Black, XMuenze1 + 100, YSeite, New StringFormat())
                        YSeite += 15
                        For i = 0 To lsvTuben.Items.Count - 1
                            lsvTubenNeu = lsvTuben.Items(i)
                            e.Graphics.DrawString(lsvTuben.Items(i).Text, printFont, Brushes.Black, XMuenze1, YSeite, New StringFormat())
                            e.Graphics.DrawString(lsvTubenNeu.SubItems(1).Text, printFont, Brushes.Black, XMuenze1 + 100, YSeite, New StringFormat())
                            YSeite = YSeite + 15
                        Next
                        e.Graphics.DrawLine(MyCustomPen, XMuenze1, YSeite, XMuenze1 + XMuenze1 + 200, YSeite)
                        YSeite += 5
                        e.Graphics.DrawString(Label36.Text, BoldFont, Brushes.Black, XMuenze1, YSeite, New StringFormat())
                        e.Graphics.DrawString(txtTubeninhalt.Text, BoldFont, Brushes.Black, XMuenze1 + 100, YSeite, New StringFormat())
                    End If
                End If
            ElseIf tpJournal.Visible Then
                ' The journal sub-pages are tested in the order Verkäufe, Fehler_, Öffnungen,
                ' JournalKomplett.
                If Verkäufe.Visible Then
                    ReDim KopfTyppos(4)
                    KopfTyppos(0) = 0
                    KopfTyppos(1) = 100
                    KopfTyppos(2) = 200
                    KopfTyppos(3) = 300
                    KopfTyppos(4) = 400
                    jv = KopfTyppos
                    If PrintPage = 1 Then
                        ' The row limit for the first page comes from the constant JS_GELDKARTE.
                        ' After the first page break it is set to 70.
                        MaxZeilen = JS_GELDKARTE
                        KopfzeileVerkäufe = tpJournal.Text.Trim & " - " & Verkäufe.Text.Trim & " - " & Automatennummer.m_strValue & " - " & "Evadts: " & m_IData.mach_EVA
                        e.Graphics.DrawString(KopfzeileVerkäufe, ÜberschriftFont, Brushes.Black, ax, YSeite, New StringFormat())
                        YSeite += 30
                        e.Graphics.DrawString(fraVerkäufe.Text.Trim, ZwischenüberschriftFont, Brushes.Black, XMuenze1, YSeite, New StringFormat())
                        YSeite += 20
                        ' On page 1, the bar and card resume rows and the flag are reset, so a
                        ' second job or preview does not continue from the previous one.
                        StartZeileBar = 0
                        StartZeileKarte = 0
                        boolGeldkartenverkäufe = False
                    End If
                    ' The bar-sales block runs only while the flag is False. Once its totals have
                    ' been drawn, the flag is set to True.
                    If boolGeldkartenverkäufe = False Then
                        e.Graphics.FillRectangle(Brushes.LightGray, XMuenze1 + jv(0), YSeite, jv(4) + 100, 16)
                        For i = 0 To 4
                            e.Graphics.DrawString(lsvBarverkäufe.Columns(i).Text.Trim, HeaderFont, Brushes.Black, XMuenze1 + jv(i), YSeite, New StringFormat())
                        Next
                        YSeite += 15
                        For j = StartZeileBar To lsvBarverkäufe.Items.Count - 1
                            lsvBarverkäufeNeu = lsvBarverkäufe.Items(j)
                            e.Graphics.DrawString(lsvBarverkäufe.Items(j).Text, printFont, Brushes.Black, XMuenze1, YSeite, New StringFormat())
                            For i = 1 To 4
                                e.Graphics.DrawString(lsvBarverkäufeNeu.SubItems(i).Text, printFont, Brushes.Black, XMuenze1 + jv(i), YSeite, New StringFormat())
                            Next
                            IntZeile = IntZeile + 1
                            YSeite = YSeite + 15
                            ' A page break is requested only if rows remain after j. For example,
                            ' if the last row is exactly the one that reaches the limit,
                            ' HasMorePages stays False and the totals go on the same page.
                            If IntZeile = MaxZeilen And j < lsvBarverkäufe.Items.Count - 1 Then
                                MaxZeilen = 70
                                StartZeileBar = j + 1
                                e.HasMorePages = True
                                Return
                            Else
                                e.HasMorePages = False
                            End If
                        Next
                        e.Graphics.DrawLine(MyCustomPen, XMuenze1, YSeite, XMuenze1 + jv(4) + 100, YSeite)
                        YSeite += 5
                        e.Graphics.DrawString(Label37.Text, BoldFont, Brushes.Black, XMuenze1 + 300, YSeite, New StringFormat())
                        e.Graphics.DrawString(txtGesamtverkaufswertBar.Text, BoldFont, Brushes.Black, XMuenze1 + 400, YSeite, New StringFormat())
                        ' After the bar totals, the flag becomes True and MaxZeilen is set to 65.
                        boolGeldkartenverkäufe = True
                        MaxZeilen = 65
                    End If
                ElseIf Fehler_.Visible Then
                    ' There are eight offsets for the error list, all measured from XMuenze2, the
                    ' further-left edge.
                    ReDim KopfTyppos(7)
                    KopfTyppos(0) = 0
                    KopfTyppos(1) = 60
                    KopfTyppos(2) = 135
                    KopfTyppos(3) = 200
                    KopfTyppos(4) = 300
                    KopfTyppos(5) = 650
                    KopfTyppos(6) = 750
                    KopfTyppos(7) = 900
                    XPosition = KopfTyppos
                    ' This uses the same scheme as Anwahl: the title and 42 rows on page 1, then
                    ' 44 rows on later pages.
                    If PrintPage = 1 Then
                        MaxZeilen = 42
                        KopfzeileFehler = tpJournal.Text.Trim & " - " & Fehler_.Text.Trim & " - " & Automatennummer.m_strValue & " - " & "Evadts: " & m_IData.mach_EVA
                        e.Graphics.DrawString(KopfzeileFehler, ÜberschriftFont, Brushes.Black, ax, YSeite, New StringFormat())
                        YSeite += 30
                        StartZeile = 0
                    Else
                        MaxZeilen = 44
                    End If

                    ' The gray band is 900 + 150 = 1050 units wide, starting at XMuenze2.
                    e.Graphics.FillRectangle(Brushes.LightGray, XMuenze2 + XPosition(0), YSeite, XPosition(7) + 150, 16)
                    For i = 0 To 7
                        e.Graphics.DrawString(lsvFehler.Columns(i).Text.Trim, HeaderFont, Brushes.Black, XMuenze2 + XPosition(i), YSeite, New StringFormat())
                    Next
                    YSeite += 15
                    For j = StartZeile To lsvFehler.Items.Count - 1
                        lsvFehlerNeu = lsvFehler.Items(j)
                        e.Graphics.DrawString(lsvFehler.Items(j).Text, printFont, Brushes.Black, XMuenze2, YSeite, New StringFormat())
                        For i = 1 To 7
                            e.Graphics.DrawString(lsvFehlerNeu.SubItems(i).Text, printFont, Brushes.Black, XMuenze2 + XPosition(i), YSeite, New StringFormat())
                        Next
                        YSeite += 15
                        IntZeile = IntZeile + 1
                        ' For 50 rows: on page 1, row j = 41 brings IntZeile to 42 while 41 < 49,
                        ' so StartZeile becomes 42. Page 2 prints rows 42–49, and the loop ends
                        ' with HasMorePages False.
                        If IntZeile = MaxZeilen And j < lsvFehler.Items.Count - 1 Then
                            StartZeile = j + 1
                            e.HasMorePages = True
                            Return
                        Else
                            e.HasMorePages = False
                        End If
                    Next
                ElseIf Öffnungen.Visible Then
                    ' The door-opening page has no pagination and always prints its title, since
                    ' it does not test PrintPage.
                    ReDim KopfTyppos(3)
                    KopfTyppos(0) = 0
                    KopfTyppos(1) = 100
                    KopfTyppos(2) = 200
                    KopfTyppos(3) = 300
                    XPositionÖ = KopfTyppos
                    KopfzeileÖffnungen = tpJournal.Text.Trim & " - " & Öffnungen.Text.Trim & " - " & Automatennummer.m_strValue & " - " & "Evadts: " & m_IData.mach_EVA
                    e.Graphics.DrawString(KopfzeileÖffnungen, ÜberschriftFont, Brushes.Black, ax, YSeite, New StringFormat())
                    YSeite += 30
                    e.Graphics.DrawString(fraTüröffnungen.Text.Trim, ZwischenüberschriftFont, Brushes.Black, XMuenze1, YSeite, New StringFormat())
                    YSeite += 20
                    CountAnwahl = 0
                    ' CountAnwahl is the last column index to print. For HG it is 2, giving three
                    ' columns and a band of 200 + 100 = 300 units; otherwise it is 3, giving four
                    ' columns and a band of 300 + 150 = 450 units.
                    If Steuerungsvariante = TypSteuerung.HG Then
                        CountAnwahl = 2
                        e.Graphics.FillRectangle(Brushes.LightGray, XMuenze1 + XPositionÖ(0), YSeite, XPositionÖ(2) + 100, 16)
                    Else
                        CountAnwahl = 3
                        e.Graphics.FillRectangle(Brushes.LightGray, XMuenze1 + XPositionÖ(0), YSeite, XPositionÖ(3) + 150, 16)
                    End If

                    For i = 0 To CountAnwahl
                        e.Graphics.DrawString(lsvTüröffnungen.Columns(i).Text.Trim, HeaderFont, Brushes.Black, XMuenze1 + XPositionÖ(i), YSeite, New StringFormat())
                    Next
                    YSeite += 15
                    For j = 0 To lsvTüröffnungen.Items.Count - 1
                        lsvÖffnungenNeu = lsvTüröffnungen.Items(j)
                        e.Graphics.DrawString(lsvTüröffnungen.Items(j).Text, printFont, Brushes.Black, XMuenze1, YSeite, New StringFormat())
                        For i = 1 To CountAnwahl
                            e.Graphics.DrawString(lsvÖffnungenNeu.SubItems(i).Text, printFont, Brushes.Black, XMuenze1 + XPositionÖ(i), YSeite, New StringFormat())
                        Next
                        YSeite += 15
                    Next
                    ' For HG, the cleaning list follows after a 40-unit gap, with three columns at
                    ' the same offsets.
                    If Steuerungsvariante = TypSteuerung.HG Then
                        YSeite += 40
                        e.Graphics.DrawString(fraReinigungen.Text.Trim, ZwischenüberschriftFont, Brushes.Black, XMuenze1, YSeite, New StringFormat())
                        YSeite += 20
                        e.Graphics.FillRectangle(Brushes.LightGray, XMuenze1 + XPositionÖ(0), YSeite, XPositionÖ(2) + 100, 16)
                        For i = 0 To 2
                            e.Graphics.DrawString(lsvReinigungen.Columns(i).Text.Trim, HeaderFont, Brushes.Black, XMuenze1 + XPositionÖ(i), YSeite, New StringFormat())
                        Next
                        YSeite += 15
                        For j = 0 To lsvReinigungen.Items.Count - 1
                            lsvReinigungenNeu = lsvReinigungen.Items(j)
                            e.Graphics.DrawString(lsvReinigungen.Items(j).Text, printFont, Brushes.Black, XMuenze1, YSeite, New StringFormat())
                            For i = 1 To 2
                                e.Graphics.DrawString(lsvReinigungenNeu.SubItems(i).Text, printFont, Brushes.Black, XMuenze1 + XPositionÖ(i), YSeite, New StringFormat())
                            Next
                            YSeite += 15
                        Next


                    End If
                ElseIf JournalKomplett.Visible Then
                    ' There are six offsets. The fifth column runs from 270 to 720, leaving room
                    ' for longer text.
                    ReDim KopfTyppos(5)
                    KopfTyppos(0) = 0
                    KopfTyppos(1) = 80
                    KopfTyppos(2) = 150
                    KopfTyppos(3) = 210
                    KopfTyppos(4) = 270
                    KopfTyppos(5) = 720
                    xpos = KopfTyppos
                    If PrintPage = 1 Then
                        MaxZeilen = 42
                        KopfzeileJournal = tpJournal.Text.Trim & " - " & JournalKomplett.Text.Trim & " - " & Automatennummer.m_strValue & " - " & "Evadts: " & m_IData.mach_EVA
                        e.Graphics.DrawString(KopfzeileJournal, ÜberschriftFont, Brushes.Black, ax, YSeite, New StringFormat())
                        YSeite += 30
                        StartZeile = 0
                    Else
                        MaxZeilen = 44
                    End If
                    ' The gray band is 720 + 300 = 1020 units wide, starting at XMuenze2.
                    e.Graphics.FillRectangle(Brushes.LightGray, XMuenze2 + xpos(0), YSeite, xpos(5) + 300, 16)
                    For i = 0 To 5
                        e.Graphics.DrawString(lsvJournal.Columns(i).Text.Trim, HeaderFont, Brushes.Black, XMuenze2 + xpos(i), YSeite, New StringFormat())
                    Next
                    YSeite += 15
                    For j = StartZeile To lsvJournal.Items.Count - 1
                        lsvJournalNeu = lsvJournal.Items(j)
                        e.Graphics.DrawString(lsvJournal.Items(j).Text, printFont, Brushes.Black, XMuenze2, YSeite, New StringFormat())
                        For i = 1 To 5
                            e.Graphics.DrawString(lsvJournalNeu.SubItems(i).Text, printFont, Brushes.Black, XMuenze2 + xpos(i), YSeite, New StringFormat())
                        Next
                        YSeite += 15
                        IntZeile = IntZeile + 1
                        ' A page break is requested only if rows remain after j, just as in the
                        ' error list, so an exactly full last page does not request an empty extra
                        ' page.
                        If IntZeile = MaxZeilen And j < lsvJournal.Items.Count - 1 Then
                            StartZeile = j + 1
                            e.HasMorePages = True
                            Return
                        Else
                            e.HasMorePages = False
                        End If
                    Next
                End If
            End If
        Catch expErr As Exception
            ' Any exception thrown while drawing is reported as a warning and swallowed. The page
            ' ends wherever drawing stopped, and HasMorePages keeps whatever value was last set.
            FehlerMeldung.Fehler.Meldung(FehlerMeldung.Fehler.Art.Warnung, "DruckFehler", expErr.Message, expErr.StackTrace)
        Finally
            ' Finally also runs after the early Return statements, so the pen is disposed on every
            ' exit from the handler.
            If MyCustomPen IsNot Nothing Then MyCustomPen.Dispose()
        End Try
    End Sub

#End Region

End Class
