' Draws the printed assignment table for this control, one PrintDocument page at a time. The
' PrintPage handler reads the shared PrintPage counter to decide what goes on each page. The first
' page lists the selection sections for the current machine type. For CIS or CVS machines with 32
' selections, it asks for a second page that carries only the Becherwerk rows. Each row combines
' display names, shaft codes resolved to product short names through newKurzbezeichner, prices
' with the currency text and the selection status, all read from arrays held by the class, while
' EvaState chooses a six- or seven-column layout.
Imports C1.C1Excel
Imports BasisModul
Partial Public Class ZuordnungHG
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Called by PrintDocument1 once per page; PrintPage is a class field that this handler
    ''' increments but never resets, so the page selection below depends on it counting from zero at
    ''' the start of each job.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage

        ' Any exception, including a FormatException from a non-numeric shaft code, is reported in
        ' the Catch; HasMorePages then keeps its default False, so the print job ends after this
        ' page.
        Try
        Dim X As Single     'x-Koordinate des Ausdrucks
        Dim Y As Single     'y Koordinate
        Dim Y1 As Single    'y Kooordinate für ZaehlerTexte
        Dim X1 As Single     'x-Koordinate des Ausdrucks
        Dim Counter As Integer
        Dim ZaehlerSpalte As Single
        Dim Zaehler As Single
        Zaehler = 0
        Y1 = 0
        Counter = 0

        ' Drawing starts 30 units left of and 75 units above the margin rectangle, so the table
        ' also uses space outside the printer margins.
        X = e.MarginBounds.Left - 30                   ' Left of the margin, inside line.
        Y = e.MarginBounds.Top - 75                    ' Top of the margin, inside line.

        X1 = X + 210      ' Hälfte des Druckbereichs
        ' ZaehlerSpalte only places the page title, indented from the left margin.
        ZaehlerSpalte = e.MarginBounds.Left + 50


        Application.DoEvents()
        ' boolDrucken stays True while the page is drawn and is cleared just before the normal
        ' exit; on page 1 of a 32-selection CIS or CVS job it is still True when the handler
        ' returns.
        boolDrucken = True
        Y1 = Y

        ' The font fields are rebuilt for every page, so the instances from the previous call are
        ' disposed first rather than left to the garbage collector.
        If printFont IsNot Nothing Then printFont.Dispose()
        If ÜberschriftFont IsNot Nothing Then ÜberschriftFont.Dispose()
        If ZwischenüberschriftFont IsNot Nothing Then ZwischenüberschriftFont.Dispose()
        If ZwischenüberschriftFont1 IsNot Nothing Then ZwischenüberschriftFont1.Dispose()
        If HeaderFont IsNot Nothing Then HeaderFont.Dispose()
        printFont = New Font("Arial", 10)
        ÜberschriftFont = New Font("Arial", 12, FontStyle.Underline Or FontStyle.Bold)
        ZwischenüberschriftFont = New Font("Arial", 10, FontStyle.Underline Or FontStyle.Bold)
        ZwischenüberschriftFont1 = New Font("Arial", 10, FontStyle.Bold)
        HeaderFont = New Font("Arial", 10, FontStyle.Bold)

        ' 1 on the first call of a job and 2 on the second; values other than 1 skip the selection
        ' sections and only reach the Becherwerk block further down.
        PrintPage = PrintPage + 1
        Dim iStartHG As Integer
        Dim i As Integer
        Dim iMaxSchacht As Byte
        Dim iMaxSeite As Byte
        Dim iZeile As Integer
        ' iMaxSchacht is the number of rows per section and iMaxSeite the number of sections; for
        ' example, HPE with touch gives 29 rows in up to 4 sections, and SiCu gives one section of
        ' 16. For any other machine type both stay 0, so no section is printed.
        If MachTyp = MACHTYPE_DEF.MT_HPE Then
            If boolMitTouch Then
                iMaxSchacht = 29
            Else
                iMaxSchacht = 10
            End If
            iMaxSeite = 4
        ElseIf MachTyp = MACHTYPE_DEF.MT_SiCu Then
            iMaxSchacht = 16
            iMaxSeite = 1
        ElseIf MachTyp = MACHTYPE_DEF.MT_CIS Or MachTyp = MACHTYPE_DEF.MT_CVS Then
            If WahlTyp = Wahl_Typen.Wahl_32 Then
                iMaxSchacht = 32
                iMaxSeite = 2
            Else
                iMaxSchacht = 14
                iMaxSeite = 4
            End If
        End If

        Dim vNewText As String = MyResourcetext("ZuordnungHeader")
        Dim Zeilentext() As Integer
        ' Zeilentext holds the X offsets of the columns: six for Eva 5.0 (number, name,
        ' assignment, two prices, status) and seven otherwise, where a third price column is
        ' added.
        If EvaState = newEvaState.Eva5_0 Then
            vNewText = vNewText & " (Evadts 5.0)"
            Zeilentext = {0, 60, 210, 410, 485, 560}
        Else
            ' The seven-column layout reaches 610 units to the right, so the whole table moves a
            ' further 10 units left.
            X = X - 10
            vNewText = vNewText & " (Evadts 6.1)"
            Zeilentext = {0, 50, 190, 370, 450, 530, 610}
        End If


        Select Case PrintPage
            Case 1
                e.Graphics.DrawString(vNewText, ÜberschriftFont, Brushes.Black, ZaehlerSpalte, Y1, New StringFormat)
                Y1 = Y1 + 30
                ' Each pass draws one section: a numbered heading, the column header row, then up
                ' to iMaxSchacht rows.
                For i = 0 To iMaxSeite - 1
                    e.Graphics.DrawString(MyResourcetext("ZuordnungExcel0") & CStr(i + 1) & ":", ZwischenüberschriftFont, Brushes.Black, X, Y1, New StringFormat)
                    Y1 = Y1 + 20
                    e.Graphics.DrawString(MyResourcetext("ZuordnungExcel1"), HeaderFont, Brushes.Black, X + Zeilentext(0), Y1, New StringFormat)
                    e.Graphics.DrawString(MyResourcetext("ZuordnungExcel2"), HeaderFont, Brushes.Black, X + Zeilentext(1), Y1, New StringFormat)
                    e.Graphics.DrawString(MyResourcetext("ZuordnungExcel3"), HeaderFont, Brushes.Black, X + Zeilentext(2), Y1, New StringFormat)
                    If EvaState = newEvaState.Eva5_0 Then
                        e.Graphics.DrawString(MyResourcetext("ZuordnungExcel4"), HeaderFont, Brushes.Black, X + Zeilentext(3), Y1, New StringFormat)
                        e.Graphics.DrawString(MyResourcetext("ZuordnungExcel5"), HeaderFont, Brushes.Black, X + Zeilentext(4), Y1, New StringFormat)
                        e.Graphics.DrawString(MyResourcetext("ZuordnungExcel6"), HeaderFont, Brushes.Black, X + Zeilentext(5), Y1, New StringFormat)
                    Else
                        e.Graphics.DrawString(MyResourcetext("ZuordnungExcel5a"), HeaderFont, Brushes.Black, X + Zeilentext(3), Y1, New StringFormat)
                        e.Graphics.DrawString(MyResourcetext("ZuordnungExcel5b"), HeaderFont, Brushes.Black, X + Zeilentext(4), Y1, New StringFormat)
                        e.Graphics.DrawString(MyResourcetext("ZuordnungExcel5c"), HeaderFont, Brushes.Black, X + Zeilentext(5), Y1, New StringFormat)
                        e.Graphics.DrawString(MyResourcetext("ZuordnungExcel6"), HeaderFont, Brushes.Black, X + Zeilentext(6), Y1, New StringFormat)
                    End If
                    Y1 = Y1 + 15

                    ' iStartHG is the array offset at which this section begins: the first section
                    ' starts at 0, the second at 32 with 32 selections and otherwise at 15, the
                    ' third at 30 and the fourth at 45.
                    iStartHG = iZeile
                    Select Case i
                        Case 0
                            iStartHG = 0
                        Case 1
                            If WahlTyp = Wahl_Typen.Wahl_32 Then
                                iStartHG = 32
                            Else
                                If iMaxSeite = 2 Then
                                    iStartHG = 30
                                Else
                                    iStartHG = 15
                                End If
                            End If
                        Case 2
                            iStartHG = 30
                        Case 3
                            iStartHG = 45
                    End Select

                    ' The array index for a row is iZeile + iStartHG, and the printed number is
                    ' one higher; for the third section (offset 30), row 0 prints 31 and reads
                    ' index 30.
                    For iZeile = 0 To iMaxSchacht - 1
                        ' Row 15 of each section is left out except on SiCu machines, so with 29
                        ' rows only 28 are printed, and in the first section the numbering jumps
                        ' from 15 to 17.
                        If iZeile <> 15 Or MachTyp = MACHTYPE_DEF.MT_SiCu Then

                            e.Graphics.DrawString(CStr(iZeile + iStartHG + 1), printFont, Brushes.Black, X + Zeilentext(0), Y1, New StringFormat)
                            e.Graphics.DrawString(StrDisplaybezeichnung(iZeile + iStartHG), printFont, Brushes.Black, X + Zeilentext(1), Y1, New StringFormat)
                            Dim strSchacht As String
                            ' NewWahlindex maps the display position to the index used by
                            ' Schachtzuordnung and WahlStatus, while names and prices are read by
                            ' display position directly.
                            strSchacht = Schachtzuordnung(NewWahlindex(iZeile + iStartHG))

                            Dim myStr As String
                            Dim strSchachtZuordnung As String = Nothing
                            Dim int As Integer
                            ' The assignment string is a sequence of two-character codes; Len of
                            ' Nothing is 0, so an entry without codes yields an empty cell.
                            Dim intAnzahl As Integer = Len(Schachtzuordnung(NewWahlindex(iZeile + iStartHG))) / 2
                            For int = 0 To intAnzahl - 1
                                ' Converting through Int16 drops a leading zero, so the pair "07"
                                ' becomes the key "7"; a pair such as "-1" converts to a negative
                                ' value and is skipped by the next test.
                                myStr = Convert.ToInt16(strSchacht.Substring(int * 2, 2))
                                If myStr >= 0 Then
                                    ' Codes missing from HGKurzbezeichner are skipped without
                                    ' notice, so the cell can show fewer names than there are
                                    ' codes.
                                    If newKurzbezeichner.HGKurzbezeichner.ContainsKey(Convert.ToString(myStr)) Then
                                        Dim stempStr As String = newKurzbezeichner.HGKurzbezeichner(Convert.ToString(myStr)).ProduktkurzbezeichnerDE
                                        ' VB string equality treats Nothing as equal to
                                        ' String.Empty, so the first name found is taken as is and
                                        ' later ones are joined with "+"; codes 03 and 12 give
                                        ' "A+B" when keys "3" and "12" map to A and B.
                                        If strSchachtZuordnung = String.Empty Then
                                            strSchachtZuordnung = stempStr
                                        Else
                                            strSchachtZuordnung = strSchachtZuordnung & "+" & stempStr
                                        End If
                                    End If
                                End If
                            Next int

                            e.Graphics.DrawString(strSchachtZuordnung, printFont, Brushes.Black, X + Zeilentext(2), Y1, New StringFormat)
                            ' Eva 5.0 prints two price values and the status; the other layout
                            ' prints three price values before the status, each price followed by
                            ' strWährung.
                            If EvaState = newEvaState.Eva5_0 Then
                                e.Graphics.DrawString(StrPreis1(iZeile + iStartHG) & " " & strWährung, printFont, Brushes.Black, X + Zeilentext(3), Y1, New StringFormat)
                                e.Graphics.DrawString(StrPreis2(iZeile + iStartHG) & " " & strWährung, printFont, Brushes.Black, X + Zeilentext(4), Y1, New StringFormat)
                                e.Graphics.DrawString(WahlStatus(NewWahlindex(iZeile + iStartHG)), printFont, Brushes.Black, X + Zeilentext(5), Y1, New StringFormat)
                            Else
                                e.Graphics.DrawString(StrPreis1(iZeile + iStartHG) & " " & strWährung, printFont, Brushes.Black, X + Zeilentext(3), Y1, New StringFormat)
                                e.Graphics.DrawString(StrPreisListe1(iZeile + iStartHG) & " " & strWährung, printFont, Brushes.Black, X + Zeilentext(4), Y1, New StringFormat)
                                e.Graphics.DrawString(StrPreisListe2(iZeile + iStartHG) & " " & strWährung, printFont, Brushes.Black, X + Zeilentext(5), Y1, New StringFormat)
                                e.Graphics.DrawString(WahlStatus(NewWahlindex(iZeile + iStartHG)), printFont, Brushes.Black, X + Zeilentext(6), Y1, New StringFormat)
                            End If
                            Y1 = Y1 + 15
                        End If
                    Next
                    ' The extra 25 units separate the sections vertically.
                    Y1 = Y1 + 25
                    ' With touch, i is advanced an extra step, so only every second section is
                    ' drawn; on HPE with touch the loop runs for i = 0 and i = 2, giving headings
                    ' 1 and 3 and offsets 0 and 30.
                    If boolMitTouch Then
                        i = i + 1
                    End If
                Next
                ' Only CIS or CVS with 32 selections continues on a second page; returning here
                ' leaves the Becherwerk block for that page, where PrintPage is 2.
                If MachTyp = MACHTYPE_DEF.MT_CIS Or MachTyp = MACHTYPE_DEF.MT_CVS Then
                    If WahlTyp = Wahl_Typen.Wahl_32 Then
                        e.HasMorePages = True
                        Exit Sub
                    End If
                End If
                ' Every other layout ends the job on this page, and the Becherwerk block below is
                ' drawn under the sections.
                e.HasMorePages = False
            ' Page 2 has no section content of its own and falls through to the Becherwerk block.
            Case 2
        End Select
        ' The MitBecherwerk setting is read as a number: any non-zero value adds this block, and 2
        ' also forces the second row further down; a non-numeric value makes CDbl throw and ends
        ' in the Catch.
        If CDbl(m_IData("MitBecherwerk").m_strValue) <> 0 Then
            e.Graphics.DrawString(MyResourcetext("ZuordnungExcel8"), ZwischenüberschriftFont, Brushes.Black, X, Y1, New StringFormat)
            Y1 = Y1 + 20
            e.Graphics.DrawString(MyResourcetext("ZuordnungExcel1"), HeaderFont, Brushes.Black, X + Zeilentext(0), Y1, New StringFormat)
            e.Graphics.DrawString(MyResourcetext("ZuordnungExcel2"), HeaderFont, Brushes.Black, X + Zeilentext(1), Y1, New StringFormat)
            e.Graphics.DrawString(MyResourcetext("ZuordnungExcel3"), HeaderFont, Brushes.Black, X + Zeilentext(2), Y1, New StringFormat)
            If EvaState = newEvaState.Eva5_0 Then
                e.Graphics.DrawString(MyResourcetext("ZuordnungExcel4"), HeaderFont, Brushes.Black, X + Zeilentext(3), Y1, New StringFormat)
                e.Graphics.DrawString(MyResourcetext("ZuordnungExcel5"), HeaderFont, Brushes.Black, X + Zeilentext(4), Y1, New StringFormat)
                e.Graphics.DrawString(MyResourcetext("ZuordnungExcel6"), HeaderFont, Brushes.Black, X + Zeilentext(5), Y1, New StringFormat)
            Else
                e.Graphics.DrawString(MyResourcetext("ZuordnungExcel5a"), HeaderFont, Brushes.Black, X + Zeilentext(3), Y1, New StringFormat)
                e.Graphics.DrawString(MyResourcetext("ZuordnungExcel5b"), HeaderFont, Brushes.Black, X + Zeilentext(4), Y1, New StringFormat)
                e.Graphics.DrawString(MyResourcetext("ZuordnungExcel5c"), HeaderFont, Brushes.Black, X + Zeilentext(5), Y1, New StringFormat)
                e.Graphics.DrawString(MyResourcetext("ZuordnungExcel6"), HeaderFont, Brushes.Black, X + Zeilentext(6), Y1, New StringFormat)
            End If
            Y1 = Y1 + 15

            ' intHG1 and intHG2 are one-based selection numbers, 200 and 201 with 32 selections
            ' and otherwise 15 and 61; the arrays are read at one less, for example index 199 for
            ' number 200.
            Dim intHG1 As Integer = 0
            Dim intHG2 As Integer = 0
            If WahlTyp = Wahl_Typen.Wahl_32 Then
                intHG1 = 200
                intHG2 = 201
            Else
                intHG1 = 15
                intHG2 = 61
            End If

            ' X + Zeilentext(0) equals X, so the number lines up with the number column of the
            ' sections.
            e.Graphics.DrawString(Convert.ToString(intHG1), printFont, Brushes.Black, X, Y1, New StringFormat)
            e.Graphics.DrawString(StrDisplaybezeichnung(intHG1 - 1), printFont, Brushes.Black, X + Zeilentext(1), Y1, New StringFormat)

            Dim strSchacht As String
            ' The same code-to-name resolution as in the section rows: two-character codes are
            ' looked up in HGKurzbezeichner and joined with "+".
            strSchacht = Schachtzuordnung(NewWahlindex(intHG1 - 1))

            Dim myStr As String
            Dim strSchachtZuordnung As String = Nothing
            Dim int As Integer
            Dim intAnzahl As Integer = Len(Schachtzuordnung(NewWahlindex(intHG1 - 1))) / 2
            For int = 0 To intAnzahl - 1
                myStr = Convert.ToInt16(strSchacht.Substring(int * 2, 2))
                If myStr >= 0 Then
                    If newKurzbezeichner.HGKurzbezeichner.ContainsKey(Convert.ToString(myStr)) Then
                        Dim stempStr As String = newKurzbezeichner.HGKurzbezeichner(Convert.ToString(myStr)).ProduktkurzbezeichnerDE
                        If strSchachtZuordnung = String.Empty Then
                            strSchachtZuordnung = stempStr
                        Else
                            strSchachtZuordnung = strSchachtZuordnung & "+" & stempStr
                        End If
                    End If
                End If
            Next int

            e.Graphics.DrawString(strSchachtZuordnung, printFont, Brushes.Black, X + Zeilentext(2), Y1, New StringFormat)

            If EvaState = newEvaState.Eva5_0 Then
                e.Graphics.DrawString(StrPreis1(intHG1 - 1) & " " & strWährung, printFont, Brushes.Black, X + Zeilentext(3), Y1, New StringFormat)
                e.Graphics.DrawString(StrPreis2(intHG1 - 1) & " " & strWährung, printFont, Brushes.Black, X + Zeilentext(4), Y1, New StringFormat)
                e.Graphics.DrawString(WahlStatus(NewWahlindex(intHG1 - 1)), printFont, Brushes.Black, X + Zeilentext(5), Y1, New StringFormat)
            Else
                e.Graphics.DrawString(StrPreis1(intHG1 - 1) & " " & strWährung, printFont, Brushes.Black, X + Zeilentext(3), Y1, New StringFormat)
                e.Graphics.DrawString(StrPreisListe1(intHG1 - 1) & " " & strWährung, printFont, Brushes.Black, X + Zeilentext(4), Y1, New StringFormat)
                e.Graphics.DrawString(StrPreisListe2(intHG1 - 1) & " " & strWährung, printFont, Brushes.Black, X + Zeilentext(5), Y1, New StringFormat)
                e.Graphics.DrawString(WahlStatus(NewWahlindex(intHG1 - 1)), printFont, Brushes.Black, X + Zeilentext(6), Y1, New StringFormat)
            End If
            Y1 = Y1 + 15
            ' The second row is drawn when its first price entry is set or when MitBecherwerk is
            ' 2; with value 1 and no price, it is omitted.
            If Not IsNothing(StrPreis1(intHG2 - 1)) Or CDbl(m_IData("MitBecherwerk").m_strValue) = 2 Then
                e.Graphics.DrawString(Convert.ToString(intHG2), printFont, Brushes.Black, X, Y1, New StringFormat)
                e.Graphics.DrawString(StrDisplaybezeichnung(intHG2 - 1), printFont, Brushes.Black, X + Zeilentext(1), Y1, New StringFormat)

                strSchacht = Schachtzuordnung(NewWahlindex(intHG2 - 1))

                ' strSchachtZuordnung is reset so that names from the first row do not carry over
                ' into the second.
                strSchachtZuordnung = Nothing
                intAnzahl = Len(Schachtzuordnung(NewWahlindex(intHG2 - 1))) / 2
                For int = 0 To intAnzahl - 1
                    myStr = Convert.ToInt16(strSchacht.Substring(int * 2, 2))
                    If myStr >= 0 Then
                        If newKurzbezeichner.HGKurzbezeichner.ContainsKey(Convert.ToString(myStr)) Then
                            Dim stempStr As String = newKurzbezeichner.HGKurzbezeichner(Convert.ToString(myStr)).ProduktkurzbezeichnerDE
                            If strSchachtZuordnung = String.Empty Then
                                strSchachtZuordnung = stempStr
                            Else
                                strSchachtZuordnung = strSchachtZuordnung & "+" & stempStr
                            End If
                        End If
                    End If
                Next int

                e.Graphics.DrawString(strSchachtZuordnung, printFont, Brushes.Black, X + Zeilentext(2), Y1, New StringFormat)
                If EvaState = newEvaState.Eva5_0 Then
                    e.Graphics.DrawString(StrPreis1(intHG2 - 1) & " " & strWährung, printFont, Brushes.Black, X + Zeilentext(3), Y1, New StringFormat)
                    e.Graphics.DrawString(StrPreis2(intHG2 - 1) & " " & strWährung, printFont, Brushes.Black, X + Zeilentext(4), Y1, New StringFormat)
                    e.Graphics.DrawString(WahlStatus(NewWahlindex(intHG2 - 1)), printFont, Brushes.Black, X + Zeilentext(5), Y1, New StringFormat)
                Else
                    e.Graphics.DrawString(StrPreis1(intHG2 - 1) & " " & strWährung, printFont, Brushes.Black, X + Zeilentext(3), Y1, New StringFormat)
                    e.Graphics.DrawString(StrPreisListe1(intHG2 - 1) & " " & strWährung, printFont, Brushes.Black, X + Zeilentext(4), Y1, New StringFormat)
                    e.Graphics.DrawString(StrPreisListe2(intHG2 - 1) & " " & strWährung, printFont, Brushes.Black, X + Zeilentext(5), Y1, New StringFormat)
                    e.Graphics.DrawString(WahlStatus(NewWahlindex(intHG2 - 1)), printFont, Brushes.Black, X + Zeilentext(6), Y1, New StringFormat)
                End If

            End If
        End If
        ' Reached only on the normal path; on page 2 HasMorePages is left at its default False,
        ' which ends the job.
        boolDrucken = False
        Exit Sub

    Catch ex As Exception
        ' Errors are reported under Art.Speicherzugriff with the text key DruckFehler, the
        ' exception message and the stack trace.
        FehlerMeldung.Fehler.Meldung(FehlerMeldung.Fehler.Art.Speicherzugriff, "DruckFehler", ex.Message, ex.StackTrace)

    End Try


    End Sub

End Class
