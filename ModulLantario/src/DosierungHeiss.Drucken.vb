' Prints the dosing settings of products through two PrintDocument handlers that share column
' positions, fonts, machine-type-dependent heading rows and the per-motor row helpers PrintProdukt
' and PrintProdukt_SielCup. The PrintDocument2 page handler walks the product list from the shared
' index PrintProductNumber. It estimates the rows each product needs and, when a product would
' overflow a 75-row budget, stores that index and requests another page, so the next call resumes
' with the same product. Within this file only PrintDocument3's BeginPrint resets PrintPageNumber
' and PrintProductNumber, and its page handler prints the single product chosen by Produktnummer
' on one page.
Option Strict Off
Option Explicit On

Imports System.Drawing.Printing
Imports BasisModul
Imports FehlerMeldung.Fehler
Imports System.IO
Imports Microsoft.VisualBasic.Compatibility

Partial Public Class DosierungHeiss
    Inherits System.Windows.Forms.UserControl

#Region "Ausdruck"
    ''' <summary>
    ''' Lays out one page of the multi-product printout. PrintPageNumber and PrintProductNumber
    ''' carry state between calls: the page counter decides whether the header is drawn, and the
    ''' product index is where this page starts. Setting HasMorePages to True makes the print system
    ''' call this handler again, and the loop resumes at the stored index.
    ''' </summary>
    Private Sub PrintDocument2_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument2.PrintPage

        Try

            Dim ExpPrd As New ExportProduct
            Dim i, j As Integer
            Dim p1, p2, p3, p4, p5, p6, p7, p8 As Single
            Dim RowCount As Integer = 0
            Dim ProductRows As Integer
            Dim linepen As Pen
            Dim Ibez As Single
            Dim bott, bottsave As Single

            bottsave = 0

            ' Column x positions all derive from the left margin, and the trailing numbers assume
            ' a left margin of 100. For example, Left = 100 gives p1 = 50, p2 = 230 and so on up
            ' to p8 = 710. The positions shift with any other margin.
            p1 = e.MarginBounds.Left - 50      '= 50 (Produktnummer etc.)
            p2 = p1 + 180                      '= 230
            p3 = p2 + 60                       '= 290
            p4 = p3 + 60                       '= 350
            p5 = p4 + 60                       '= 410
            p6 = p5 + 90                       '= 500
            p7 = p6 + 90                       '= 590
            p8 = p7 + 120                      '= 710

            ' The SielCup layout has only three heading columns, so it widens them. With p2 = 230
            ' this gives p3 = 330 and p4 = 430 instead of 290 and 350.
            If mod_Declare.MachTyp = MACHTYPE_DEF.MT_SiCu Then
                p3 = p2 + 100
                p4 = p3 + 100
            End If


            ' bott is the running vertical cursor. It starts 75 units above the top margin, so the
            ' page begins inside the margin area. Each text row below advances it by 15, and the
            ' title lines advance it by 30.
            bott = e.MarginBounds.Top - 75
            Ibez = p1 + 210
            Dim p9 As Single = e.MarginBounds.Left + 50
            linepen = New Pen(Color.LightGray, 1)
            Dim RectLeft As Single = p1
            Dim RectRight As Single = e.MarginBounds.Right + 50
            ' The page number is centred between the band edges, 35 below the bottom margin. With
            ' Left = 100 and Right = 750, RectLeft = 50 and RectRight = 800, giving X = 425.
            Dim PageNumberX As Integer = CInt((RectRight + RectLeft) / 2)
            Dim PageNumberY As Integer = e.MarginBounds.Bottom + 35

            ' The variant is re-read from m_IData on every page, so the header shows the current
            ' value of the shared field strVariante.
            Variante = m_IData("Variante")
            strVariante = Variante.m_strValue
            'Automatennamen festellen
            Dim ClassName As String = m_IData.m_typ.Name

            ' Lets the application process pending window messages before the page is drawn.
            Application.DoEvents()

            bottsave = bott
            ' Fonts are created per page and disposed after the page number is drawn.
            Dim printFont As Font = New Font("Arial", 10)
            Dim InfoTextFont As Font = New Font("Arial", 12, FontStyle.Underline)
            Dim InfoTextFontBold As Font = New Font("Arial", 14, FontStyle.Bold)
            Dim InfoHeadingFontBold As Font = New Font("Arial", 10, FontStyle.Bold)

            ' Print increment of one page
            PrintPageNumber += 1

            ' The title and the file/machine/variant/date line appear only on the first page. Any
            ' CountryCode other than "Deutsch" or "Englisch" draws no header, but RowCount is
            ' still preset to 4 for the space the header takes up.
            If PrintPageNumber = 1 Then
                If CountryCode = "Deutsch" Then
                    e.Graphics.DrawString("Dosierung:", InfoTextFont, Brushes.Black, p9, bott, New StringFormat)
                    bott += 30
                    e.Graphics.DrawString(String.Format("Datei: {0}  /  Automat: {1}  /  Variante: {2}  /  Datum: {3}", Filebezeichnung, ClassName, strVariante, Datum), InfoHeadingFontBold, Brushes.Black, p1, bott, New StringFormat)
                    bott += 30
                ElseIf CountryCode = "Englisch" Then
                    e.Graphics.DrawString("Dosage:", InfoTextFont, Brushes.Black, p9, bott, New StringFormat)
                    bott += 30
                    e.Graphics.DrawString(String.Format("File: {0}  /  Automat: {1}  /  Variant: {2}  /  Date: {3}", Filebezeichnung, ClassName, strVariante, Datum), InfoHeadingFontBold, Brushes.Black, p1, bott, New StringFormat)
                    bott += 30
                End If
                RowCount = 4
            End If

            ' HasMorePages stays False unless the row budget below is exceeded, so the page on
            ' which the list runs out ends the job.
            e.HasMorePages = False
            ' print every product
            For i = PrintProductNumber To AnzProdukte
                ' Entries whose display text is "???", "BE" or empty are skipped entirely and use
                ' up no rows.
                If (Produktanzeige(i) <> "???") And (Produktanzeige(i) <> "BE") And (Produktanzeige(i) <> String.Empty) Then
                    ' Display index i maps to data index i + 15. This is the same offset that
                    ' PrintDocument3 removes with Produktnummer - 15.
                    Export_Wertelesen(ExpPrd, i + 15)      'import data object
                    ' Estimates rows before drawing: 5 base rows, one per active motor, and 5 more
                    ' if any motor is active. For example, 3 active motors give 5 + 3 + 5 = 13.
                    ' Motor slots holding WV_DUMMY do not count.
                    ProductRows = 5
                    Dim Motoraktiv As Boolean = False
                    For j = 0 To AnzMotoren
                        If ExpPrd.Motornummer(j) <> WV_DUMMY Then
                            ProductRows = ProductRows + 1
                            Motoraktiv = True
                        End If
                    Next
                    If Motoraktiv Then ProductRows = ProductRows + 5

                    ' Abort printing, if page is full
                    If (75 < RowCount + ProductRows) Then
                        PrintProductNumber = i
                        e.HasMorePages = True
                        Exit For
                    End If

                    ' Draws a grey band 25 high across the full printable width behind the product
                    ' name. The two 15-unit steps move past it and count as two rows.
                    e.Graphics.FillRectangle(Brushes.LightGray, RectLeft, bott, RectRight - RectLeft, 25)
                    e.Graphics.DrawString(Produktanzeige(i), InfoTextFontBold, Brushes.Black, p1 + 50, bott, New StringFormat)
                    bott += 15
                    RowCount = RowCount + 1
                    bott += 15
                    RowCount = RowCount + 1

                    ' Heading row for the non-SielCup layout. The SeqIdx column is added only for
                    ' the CVT, CVT_KP, HBU and HPE machine types. Headings sit 2 units above the
                    ' cursor.
                    If Not mod_Declare.MachTyp = MACHTYPE_DEF.MT_SiCu Then
                        e.Graphics.DrawString("WZ [s]", InfoHeadingFontBold, Brushes.Black, p2, bott - 2, New StringFormat)
                        e.Graphics.DrawString("LZ [s]", InfoHeadingFontBold, Brushes.Black, p3, bott - 2, New StringFormat)
                        e.Graphics.DrawString("DZ [%]", InfoHeadingFontBold, Brushes.Black, p4, bott - 2, New StringFormat)
                        e.Graphics.DrawString(ExpPrd.MengeStr, InfoHeadingFontBold, Brushes.Black, p5, bott - 2, New StringFormat)
                        e.Graphics.DrawString("XDZ", InfoHeadingFontBold, Brushes.Black, p6, bott - 2, New StringFormat)
                        e.Graphics.DrawString(ExpPrd.ExtraMengeStr, InfoHeadingFontBold, Brushes.Black, p7, bott - 2, New StringFormat)
                        If mod_Declare.MachTyp = MACHTYPE_DEF.MT_CVT Or mod_Declare.MachTyp = MACHTYPE_DEF.MT_CVT_KP Or _
                           mod_Declare.MachTyp = MACHTYPE_DEF.MT_HBU Or mod_Declare.MachTyp = MACHTYPE_DEF.MT_HPE Then
                            e.Graphics.DrawString("SeqIdx", InfoHeadingFontBold, Brushes.Black, p8, bott - 2, New StringFormat)
                        End If
                        bott += 15
                        RowCount = RowCount + 1
                        ' A pre-dosing row appears only for product type 0 on CFS or CFT machines.
                        ' Its run time is stored in tenths and shown with one decimal: 25 prints
                        ' as 2.5 in the current culture's number format. The columns that do not
                        ' apply show "---".
                        If ExpPrd.ProduktTyp = 0 And (mod_Declare.MachTyp = MACHTYPE_DEF.MT_CFS Or mod_Declare.MachTyp = MACHTYPE_DEF.MT_CFT) Then
                            Dim Vordosierung As String = ExpPrd.VordosierStr
                            e.Graphics.DrawString(Vordosierung, printFont, Brushes.Black, p1, bott, New StringFormat)
                            e.Graphics.DrawString("---", printFont, Brushes.Black, p2, bott, New StringFormat)
                            e.Graphics.DrawString(String.Format("{0:0.0}", ExpPrd.Vordosierlaufzeit / 10), printFont, Brushes.Black, p3, bott, New StringFormat)
                            e.Graphics.DrawString("---", printFont, Brushes.Black, p4, bott, New StringFormat)
                            e.Graphics.DrawString(String.Format("{0:0} ml", ExpPrd.Vordosierwassermenge), printFont, Brushes.Black, p5, bott, New StringFormat)
                            e.Graphics.DrawString("---", printFont, Brushes.Black, p6, bott, New StringFormat)
                            e.Graphics.DrawString("---", printFont, Brushes.Black, p7, bott, New StringFormat)
                            bott += 15
                            RowCount = RowCount + 1
                        End If
                    Else
                        ' The SielCup heading has only three columns, drawn at the widened p3 and
                        ' p4.
                        e.Graphics.DrawString("WZ [s]", InfoHeadingFontBold, Brushes.Black, p2, bott - 2, New StringFormat)
                        e.Graphics.DrawString(ExpPrd.MengeStr, InfoHeadingFontBold, Brushes.Black, p3, bott - 2, New StringFormat)
                        e.Graphics.DrawString("DZ [%]", InfoHeadingFontBold, Brushes.Black, p4, bott - 2, New StringFormat)
                        bott += 15
                        RowCount = RowCount + 1
                    End If

                    ' One row per active motor. The helper draws at the current bott, and the
                    ' cursor and row count advance here after each call.
                    For j = 0 To AnzMotoren
                        If ExpPrd.Motornummer(j) <> WV_DUMMY Then
                            If Not mod_Declare.MachTyp = MACHTYPE_DEF.MT_SiCu Then
                                PrintProdukt(ExpPrd, e, j, bott)
                            Else
                                PrintProdukt_SielCup(ExpPrd, e, j, bott)
                            End If
                            RowCount = RowCount + 1
                            bott += 15
                        End If
                    Next

                    ' The water total row and the three pressure rows appear only outside SielCup.
                    ' The pressure rows use the same product-type-0 CFS/CFT condition as the
                    ' pre-dosing row above.
                    If Not mod_Declare.MachTyp = MACHTYPE_DEF.MT_SiCu Then
                        e.Graphics.DrawString(ExpPrd.WaterSumStr, InfoHeadingFontBold, Brushes.Black, p1, bott, New StringFormat)
                        e.Graphics.DrawString(String.Format("{0:0} ml", ExpPrd.WaterSum), InfoHeadingFontBold, Brushes.Black, p5, bott, New StringFormat)
                        bott += 15
                        RowCount = RowCount + 1

                        If ExpPrd.ProduktTyp = 0 And (mod_Declare.MachTyp = MACHTYPE_DEF.MT_CFS Or mod_Declare.MachTyp = MACHTYPE_DEF.MT_CFT) Then
                            e.Graphics.DrawString(String.Format("{0} [hPa]", ExpPrd.Druckwert1Str), printFont, Brushes.Black, p1, bott, New StringFormat)
                            e.Graphics.DrawString(String.Format("{0}", ExpPrd.Druckwert1), printFont, Brushes.Black, p2, bott, New StringFormat)
                            bott += 15
                            RowCount = RowCount + 1
                            e.Graphics.DrawString(String.Format("{0} [hPa]", ExpPrd.Druckwert2Str), printFont, Brushes.Black, p1, bott, New StringFormat)
                            e.Graphics.DrawString(String.Format("{0}", ExpPrd.Druckwert2), printFont, Brushes.Black, p2, bott, New StringFormat)
                            bott += 15
                            RowCount = RowCount + 1
                            e.Graphics.DrawString(String.Format("{0} [hPa]", ExpPrd.Druckwert3Str), printFont, Brushes.Black, p1, bott, New StringFormat)
                            e.Graphics.DrawString(String.Format("{0}", ExpPrd.Druckwert3), printFont, Brushes.Black, p2, bott, New StringFormat)
                            bott += 15
                            RowCount = RowCount + 1
                        End If
                    End If
                    ' For CFS, CIS, CVS and SielCup the swivel-arm label gets a " WZ [s]" suffix.
                    ' All other machine types print the bare label. The value always goes in
                    ' column p2.
                    If Not mod_Declare.MachTyp = MACHTYPE_DEF.MT_CFS And Not mod_Declare.MachTyp = MACHTYPE_DEF.MT_CIS And Not mod_Declare.MachTyp = MACHTYPE_DEF.MT_CVS And _
                        Not mod_Declare.MachTyp = MACHTYPE_DEF.MT_SiCu Then
                        e.Graphics.DrawString(String.Format("{0}", ExpPrd.SchwenkarmStr), printFont, Brushes.Black, p1, bott, New StringFormat)
                    Else
                        e.Graphics.DrawString(String.Format("{0} WZ [s]", ExpPrd.SchwenkarmStr), printFont, Brushes.Black, p1, bott, New StringFormat)
                    End If
                    e.Graphics.DrawString(String.Format("{0}", ExpPrd.Schwenkarmwartezeit), printFont, Brushes.Black, p2, bott, New StringFormat)
                    bott += 15
                    RowCount = RowCount + 1

                    ' Empty spacer row between products. It is counted in RowCount, so it takes up
                    ' budget like a printed row.
                    bott += 15
                    RowCount = RowCount + 1
                End If
            Next i

            ' The page number is drawn on every page, including the one that ends the job.
            e.Graphics.DrawString(String.Format("{0}", PrintPageNumber), printFont, Brushes.Black, PageNumberX, PageNumberY, New StringFormat)
            printFont.Dispose()
            InfoTextFont.Dispose()
            InfoTextFontBold.Dispose()
            InfoHeadingFontBold.Dispose()
            linepen.Dispose()

        Catch ex As Exception
            ' Errors are reported through Meldung and not rethrown. The print job goes on with
            ' whatever HasMorePages holds at that point.
            Meldung(Art.Fehler, "DruckFehler", ex.Message, ex.StackTrace)
        End Try

    End Sub

    ''' <summary>
    ''' Resets the shared counters at the start of each PrintDocument3 job, so page numbering and
    ''' the first-page header restart at 1.
    ''' </summary>
    Private Sub PrintDocument3_BeginPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles PrintDocument3.BeginPrint

        Try

            PrintPageNumber = 0
            PrintProductNumber = 0

        Catch ex As Exception
            Meldung(Art.Fehler, "DruckFehler", ex.Message, ex.StackTrace)
        End Try

    End Sub

    ''' <summary>
    ''' Prints only the product selected by Produktnummer, on one page. Nothing here counts rows or
    ''' splits content across pages, and HasMorePages is always left False.
    ''' </summary>
    Private Sub PrintDocument3_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument3.PrintPage
        Dim i As Integer
        Dim p1, p2, p3, p4, p5, p6, p7, p8 As Single
        Dim linepen As Pen
        Dim Ibez As Single
        Dim bott As Single

        Try

            Dim ExpPrd As New ExportProduct

            bott = 0

            p1 = e.MarginBounds.Left - 50      '= 50 (Produktnummer etc.)
            p2 = p1 + 180                      '= 230
            p3 = p2 + 60                       '= 290
            p4 = p3 + 60                       '= 350
            p5 = p4 + 60                       '= 410
            p6 = p5 + 90                       '= 500
            p7 = p6 + 90                       '= 590
            p8 = p7 + 120                      '= 710

            If mod_Declare.MachTyp = MACHTYPE_DEF.MT_SiCu Then
                p3 = p2 + 100
                p4 = p3 + 100
            End If

            ' The cursor starts 75 units above the top margin, the same as the multi-product
            ' printout.
            bott = e.MarginBounds.Top - 75
            Ibez = p1 + 210
            Dim p9 As Single = e.MarginBounds.Left + 50
            linepen = New Pen(Color.LightGray, 1)
            ' The band spans from p1 to 50 units past the right margin, the same width as RectLeft
            ' to RectRight in the multi-product handler.
            Dim RectRight As Single = e.MarginBounds.Right + 50

            Variante = m_IData("Variante")
            strVariante = Variante.m_strValue
            'Automatennamen festellen
            Dim ClassName As String = m_IData.m_typ.Name

            Application.DoEvents()

            Dim printFont As Font = New Font("Arial", 10)
            Dim InfoTextFont As Font = New Font("Arial", 12, FontStyle.Underline)
            Dim InfoTextFontBold As Font = New Font("Arial", 14, FontStyle.Bold)
            Dim InfoHeadingFontBold As Font = New Font("Arial", 10, FontStyle.Bold)

            ' Print increment of one page
            PrintPageNumber += 1

            ' The first page gets only the title line. There is no file/variant/date line here, so
            ' the product band starts 30 units lower than the title.
            If PrintPageNumber = 1 Then
                If CountryCode = "Deutsch" Then
                    e.Graphics.DrawString("Dosierung:", InfoTextFont, Brushes.Black, p9, bott, New StringFormat)
                    bott += 30
                ElseIf CountryCode = "Englisch" Then
                    e.Graphics.DrawString("Dosage:", InfoTextFont, Brushes.Black, p9, bott, New StringFormat)
                    bott += 30
                End If
            End If

            e.HasMorePages = False
            ' Produktnummer is already a data index and is used as is; i is its display index
            ' for the name lookup.
            i = Produktnummer - 15 'Produktnummer aufgrund Zielproduktstandtabelle relativieren
            ' Produktnummer 20, for example, reads the data with 20 and looks up the display name
            ' with 5. Placeholder entries ("???", "BE" or empty) leave the page blank apart from
            ' the title.
            If (Produktanzeige(i) <> "???") And (Produktanzeige(i) <> "BE") And (Produktanzeige(i) <> String.Empty) Then
                Export_Wertelesen(ExpPrd, Produktnummer)      'import data object
                e.Graphics.FillRectangle(Brushes.LightGray, p1, bott, RectRight - p1, 25)
                e.Graphics.DrawString(Produktanzeige(i), InfoTextFontBold, Brushes.Black, p1 + 50, bott, New StringFormat)
                ' Skips past the 25-high band in one 30-unit step.
                bott += 30

                If Not mod_Declare.MachTyp = MACHTYPE_DEF.MT_SiCu Then
                    e.Graphics.DrawString("WZ [s]", InfoHeadingFontBold, Brushes.Black, p2, bott - 2, New StringFormat)
                    e.Graphics.DrawString("LZ [s]", InfoHeadingFontBold, Brushes.Black, p3, bott - 2, New StringFormat)
                    e.Graphics.DrawString("DZ [%]", InfoHeadingFontBold, Brushes.Black, p4, bott - 2, New StringFormat)
                    e.Graphics.DrawString(ExpPrd.MengeStr, InfoHeadingFontBold, Brushes.Black, p5, bott - 2, New StringFormat)
                    e.Graphics.DrawString("XDZ", InfoHeadingFontBold, Brushes.Black, p6, bott - 2, New StringFormat)
                    e.Graphics.DrawString(ExpPrd.ExtraMengeStr, InfoHeadingFontBold, Brushes.Black, p7, bott - 2, New StringFormat)
                    If mod_Declare.MachTyp = MACHTYPE_DEF.MT_CVT Or mod_Declare.MachTyp = MACHTYPE_DEF.MT_CVT_KP Or _
                       mod_Declare.MachTyp = MACHTYPE_DEF.MT_HBU Or mod_Declare.MachTyp = MACHTYPE_DEF.MT_HPE Then
                        e.Graphics.DrawString("SeqIdx", InfoHeadingFontBold, Brushes.Black, p8, bott - 2, New StringFormat)
                    End If
                    bott += 15
                    ' Pre-dosing row under the same product-type-0 CFS/CFT condition as the
                    ' multi-product printout. The run time in tenths is divided by 10 for display.
                    If ExpPrd.ProduktTyp = 0 And (mod_Declare.MachTyp = MACHTYPE_DEF.MT_CFS Or mod_Declare.MachTyp = MACHTYPE_DEF.MT_CFT) Then
                        Dim Vordosierung As String = ExpPrd.VordosierStr
                        e.Graphics.DrawString(Vordosierung, printFont, Brushes.Black, p1, bott, New StringFormat)
                        e.Graphics.DrawString("---", printFont, Brushes.Black, p2, bott, New StringFormat)
                        e.Graphics.DrawString(String.Format("{0:0.0}", ExpPrd.Vordosierlaufzeit / 10), printFont, Brushes.Black, p3, bott, New StringFormat)
                        e.Graphics.DrawString("---", printFont, Brushes.Black, p4, bott, New StringFormat)
                        e.Graphics.DrawString(String.Format("{0:0} ml", ExpPrd.Vordosierwassermenge), printFont, Brushes.Black, p5, bott, New StringFormat)
                        e.Graphics.DrawString("---", printFont, Brushes.Black, p6, bott, New StringFormat)
                        e.Graphics.DrawString("---", printFont, Brushes.Black, p7, bott, New StringFormat)
                        bott += 15
                    End If
                Else
                    e.Graphics.DrawString("WZ [s]", InfoHeadingFontBold, Brushes.Black, p2, bott - 2, New StringFormat)
                    e.Graphics.DrawString(ExpPrd.MengeStr, InfoHeadingFontBold, Brushes.Black, p3, bott - 2, New StringFormat)
                    e.Graphics.DrawString("DZ [%]", InfoHeadingFontBold, Brushes.Black, p4, bott - 2, New StringFormat)
                    bott += 15
                End If

                ' From here on, i is reused as the motor index and no longer holds the display
                ' index of the product.
                For i = 0 To AnzMotoren
                    If ExpPrd.Motornummer(i) <> WV_DUMMY Then
                        If Not mod_Declare.MachTyp = MACHTYPE_DEF.MT_SiCu Then
                            PrintProdukt(ExpPrd, e, i, bott)
                        Else
                            PrintProdukt_SielCup(ExpPrd, e, i, bott)
                        End If
                        bott += 15
                    End If
                Next

                ' Water total, followed by the pressure rows for product type 0 on CFS or CFT,
                ' using the same rules as the multi-product printout.
                If Not mod_Declare.MachTyp = MACHTYPE_DEF.MT_SiCu Then
                    e.Graphics.DrawString(ExpPrd.WaterSumStr, InfoHeadingFontBold, Brushes.Black, p1, bott, New StringFormat)
                    e.Graphics.DrawString(String.Format("{0:0} ml", ExpPrd.WaterSum), InfoHeadingFontBold, Brushes.Black, p5, bott, New StringFormat)
                    bott += 15

                    If ExpPrd.ProduktTyp = 0 And (mod_Declare.MachTyp = MACHTYPE_DEF.MT_CFS Or mod_Declare.MachTyp = MACHTYPE_DEF.MT_CFT) Then
                        e.Graphics.DrawString(String.Format("{0} [hPa]", ExpPrd.Druckwert1Str), printFont, Brushes.Black, p1, bott, New StringFormat)
                        e.Graphics.DrawString(String.Format("{0}", ExpPrd.Druckwert1), printFont, Brushes.Black, p2, bott, New StringFormat)
                        bott += 15
                        e.Graphics.DrawString(String.Format("{0} [hPa]", ExpPrd.Druckwert2Str), printFont, Brushes.Black, p1, bott, New StringFormat)
                        e.Graphics.DrawString(String.Format("{0}", ExpPrd.Druckwert2), printFont, Brushes.Black, p2, bott, New StringFormat)
                        bott += 15
                        e.Graphics.DrawString(String.Format("{0} [hPa]", ExpPrd.Druckwert3Str), printFont, Brushes.Black, p1, bott, New StringFormat)
                        e.Graphics.DrawString(String.Format("{0}", ExpPrd.Druckwert3), printFont, Brushes.Black, p2, bott, New StringFormat)
                        bott += 15
                    End If
                End If
                ' Label suffix rule as in the multi-product printout: " WZ [s]" is added for CFS,
                ' CIS, CVS and SielCup.
                If Not mod_Declare.MachTyp = MACHTYPE_DEF.MT_CFS And Not mod_Declare.MachTyp = MACHTYPE_DEF.MT_CIS And Not mod_Declare.MachTyp = MACHTYPE_DEF.MT_CVS And _
                    Not mod_Declare.MachTyp = MACHTYPE_DEF.MT_SiCu Then
                    e.Graphics.DrawString(String.Format("{0}", ExpPrd.SchwenkarmStr), printFont, Brushes.Black, p1, bott, New StringFormat)
                Else
                    e.Graphics.DrawString(String.Format("{0} WZ [s]", ExpPrd.SchwenkarmStr), printFont, Brushes.Black, p1, bott, New StringFormat)
                End If
                e.Graphics.DrawString(String.Format("{0}", ExpPrd.Schwenkarmwartezeit), printFont, Brushes.Black, p2, bott, New StringFormat)
                bott += 15
            End If
            ' This handler draws no page number before releasing its fonts.
            printFont.Dispose()
            InfoTextFont.Dispose()
            InfoTextFontBold.Dispose()
            InfoHeadingFontBold.Dispose()
            linepen.Dispose()

        Catch ex As Exception
            Meldung(Art.Fehler, "DruckFehler", ex.Message, ex.StackTrace)
        End Try

    End Sub

#End Region


End Class
