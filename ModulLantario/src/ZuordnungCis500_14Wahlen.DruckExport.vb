' Prints, or exports to an Excel workbook, the assignment of selections for four groups of 14
' slots, and resets the selection panel. Both output paths read the same class-level arrays
' (Schachtzuordnung, WahlStatus, StrDisplaybezeichnung and the price arrays) and the same
' short-name dictionary. Both switch on EvaState between a six-column Evadts 5.0 layout and a
' seven-column Evadts 6.1 layout. Each stored selection code is split into two-character pairs,
' each pair is looked up as a number in newKurzbezeichner.HGKurzbezeichner, and the short names
' found are joined with "+". The print handler keeps its page counter and fonts in fields of the
' class, while the export builds its workbook locally and writes the file only after every row is
' filled.
Imports System.IO
Imports C1.C1Excel
Imports FehlerMeldung

Partial Public Class ZuordnungCis500_14Wahlen
    Inherits System.Windows.Forms.UserControl

#Region "Variablen"
    '*****************************************************
    '******              Drucken                  ********
    '*****************************************************
#End Region

#Region "Drucken"
    ''' <summary>
    ''' Runs once per page requested by PrintDocument1 and draws the complete table, all four
    ''' groups, onto a single page. Any exception is reported through Fehler.Meldung and does not
    ''' reach the print framework; HasMorePages then keeps its default of False, so the job ends.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As System.Object, _
    ByVal e As System.Drawing.Printing.PrintPageEventArgs) _
     Handles PrintDocument1.PrintPage
        Try

            Dim mheight As Single
            Dim tab, tab1, tab2, Lägesvorgabe As Single
            Dim i As Integer
            Dim textout As String
            Dim SpaltenArray() As Integer
            Dim Spalte As Integer
            Dim ZeichenRaster As Single 'Textausrichtung
            Dim StrAuswahlNummer As String 'Auswahlnummer
            Dim Temp As String 'Zwischenspeicher
            Dim j As Integer ' Schleifenzahler
            Dim AuswahlCode As String
            Dim Getränkekennung As String
            Dim Zusatzzeichen As Single
            Dim HGColl As Integer
            Dim HGOffset As Integer
            Dim Produktkennung As String

            tab = 0.0!
            Zusatzzeichen = 0.0!
            HGColl = 0
            ' Horizontal anchor for every column, 30 units left of the left margin; the Evadts 6.1
            ' branch moves it a further 10 left to make room for its extra column. The vertical
            ' start lies 75 units above the top margin.
            tab1 = e.MarginBounds.Left - 30
            mheight = e.MarginBounds.Top - 75

            tab2 = tab1 + 210
            ' X position of the title only, 50 units right of the left margin, so the title is
            ' indented relative to the table below it.
            Lägesvorgabe = e.MarginBounds.Left + 50

            Application.DoEvents()
            ' boolDrucken is True while the table is being drawn and is set back to False once the
            ' Select has finished.
            boolDrucken = True

            Zusatzzeichen = mheight

            'Reset the font
            If printFont IsNot Nothing Then printFont.Dispose()
            ' The fonts are fields shared across calls, so each earlier instance is disposed
            ' before a new one is created; without this every printed page would leave undisposed
            ' GDI font handles behind.
            printFont = New System.Drawing.Font("Arial", 10)
            If ÜberschriftFont IsNot Nothing Then ÜberschriftFont.Dispose()
            ÜberschriftFont = New System.Drawing.Font("Arial", 12, System.Drawing.FontStyle.Bold Or FontStyle.Underline)
            If ZwischenüberschriftFont IsNot Nothing Then ZwischenüberschriftFont.Dispose()
            ZwischenüberschriftFont = New System.Drawing.Font("Arial", 10, System.Drawing.FontStyle.Bold Or FontStyle.Underline)
            If ZwischenüberschriftFont1 IsNot Nothing Then ZwischenüberschriftFont1.Dispose()
            ZwischenüberschriftFont1 = New System.Drawing.Font("Arial", 10, System.Drawing.FontStyle.Bold)
            If HeaderFont IsNot Nothing Then HeaderFont.Dispose()
            HeaderFont = New System.Drawing.Font("Arial", 10, System.Drawing.FontStyle.Bold)
            Dim HeaderText As String
            Dim SpalteName As String

            ' The counter goes up on every call of this handler, so its value decides what is
            ' drawn: the table appears only when it becomes 1 or 2, and for any other value the
            ' page stays blank.
            PrintPage += 1
            HeaderText = MyResourcetext("ZuordnungHeader")
            If EvaState = newEvaState.Eva5_0 Then
                HeaderText = HeaderText & " (Evadts 5.0)"
                ' Offsets from tab1 for the six Evadts 5.0 columns, in the order the data is
                ' drawn: number, display name, selection, StrPreis1, StrPreis2, status.
                SpaltenArray = New Integer() {0, 60, 210, 410, 485, 560}
            Else
                tab1 = tab1 - 10
                HeaderText = HeaderText & " (Evadts 6.1)"
                ' Offsets for the seven Evadts 6.1 columns: number, display name, selection,
                ' StrPreis1, StrPreisListe1, StrPreisListe2, status. The three price columns are
                ' each 80 units wide.
                SpaltenArray = New Integer() {0, 50, 190, 370, 450, 530, 610} 'letzetes Feld +80 für mehr Platz zwischen Preisliste 2 und Status

            End If

            Spalte = 0
            Select Case PrintPage
                Case 1, 2
                    e.Graphics.DrawString(HeaderText, ÜberschriftFont, Brushes.Black, Lägesvorgabe, _
                           mheight, New StringFormat())

                    mheight += 30
                    ' One pass per group h = 0..3, since Spalte is 0. Vertical budget per group:
                    ' 20 after the group heading, 15 after the column headers, 15 for each of the
                    ' 14 rows and 25 of spacing, 270 units in all. With the 30 below the title,
                    ' the table spans 1110 units from the start height.
                    For h As Integer = Spalte To 3
                        e.Graphics.DrawString(MyResourcetext("ZuordnungExcel0") & CStr(h + 1) & ":", ZwischenüberschriftFont, Brushes.Black, tab1, _
                               mheight, New StringFormat())

                        mheight += 20
                        e.Graphics.DrawString(MyResourcetext("ZuordnungExcel1"), HeaderFont, Brushes.Black, tab1 + SpaltenArray(0), _
                                      mheight, New StringFormat())
                        e.Graphics.DrawString(MyResourcetext("ZuordnungExcel2"), HeaderFont, Brushes.Black, tab1 + SpaltenArray(1), _
                                     mheight, New StringFormat())
                        e.Graphics.DrawString(MyResourcetext("ZuordnungExcel3"), HeaderFont, Brushes.Black, tab1 + SpaltenArray(2), _
                                     mheight, New StringFormat())

                        ' Evadts 5.0 has two price headers (ZuordnungExcel4 and 5). Evadts 6.1 has
                        ' three (5a to 5c), which moves the status header to offset index 6.
                        If EvaState = newEvaState.Eva5_0 Then
                            e.Graphics.DrawString(MyResourcetext("ZuordnungExcel4"), HeaderFont, Brushes.Black, tab1 + SpaltenArray(3), _
                                         mheight, New StringFormat())
                            e.Graphics.DrawString(MyResourcetext("ZuordnungExcel5"), HeaderFont, Brushes.Black, tab1 + SpaltenArray(4), _
                                         mheight, New StringFormat())
                            e.Graphics.DrawString(MyResourcetext("ZuordnungExcel6"), HeaderFont, Brushes.Black, tab1 + SpaltenArray(5), _
                                         mheight, New StringFormat())

                        Else
                            e.Graphics.DrawString(MyResourcetext("ZuordnungExcel5a"), HeaderFont, Brushes.Black, tab1 + SpaltenArray(3), _
                             mheight, New StringFormat())

                            e.Graphics.DrawString(MyResourcetext("ZuordnungExcel5b"), HeaderFont, Brushes.Black, tab1 + SpaltenArray(4), _
                             mheight, New StringFormat())

                            e.Graphics.DrawString(MyResourcetext("ZuordnungExcel5c"), HeaderFont, Brushes.Black, tab1 + SpaltenArray(5), _
                             mheight, New StringFormat())
                            e.Graphics.DrawString(MyResourcetext("ZuordnungExcel6"), HeaderFont, Brushes.Black, tab1 + SpaltenArray(6), _
                            mheight, New StringFormat())
                        End If

                        mheight += 15
                        ' HGOffset turns the group and row into an index for the flat per-slot
                        ' arrays and into the printed number: index = HGOffset + x, number = index
                        ' + 1. Groups start at 0, 15, 30 and 45 while x only runs 0..13, so group
                        ' 1 row 0 reads index 15 and prints 16, and indices 14, 29 and 44 are
                        ' never printed.
                        HGOffset = 0
                        Select Case h
                            Case 0
                                HGOffset = 0
                            Case 1
                                HGOffset = 15
                            Case 2
                                HGOffset = 30
                            Case 3
                                HGOffset = 45
                        End Select

                        ' Exactly 14 rows per group. Schachtzuordnung and WahlStatus are
                        ' two-dimensional and are read with (h, x) directly, without HGOffset.
                        For x As Integer = 0 To 13 'Bestückung der Schächte
                            e.Graphics.DrawString(CStr(x + HGOffset + 1), printFont, Brushes.Black, tab1, _
                                        mheight, New StringFormat())
                            e.Graphics.DrawString(StrDisplaybezeichnung(x + HGOffset), printFont, Brushes.Black, tab1 + SpaltenArray(1), _
                                      mheight, New StringFormat())

                            AuswahlCode = Schachtzuordnung(h, x)
                            ' StrAuswahlNummer starts as Nothing. The VB string "=" treats Nothing
                            ' as equal to String.Empty, so the first short name found is assigned
                            ' directly and each later one is appended after a "+".
                            StrAuswahlNummer = Nothing
                            ' The code is processed in pairs of two characters; Len of Nothing is
                            ' 0, so an unset code runs the loop zero times and leaves the
                            ' selection empty. Example: "0512" has length 4, so j = 0 and 1 read
                            ' "05" and "12".
                            For j = 0 To CInt(Len(Schachtzuordnung(h, x)) / 2) - 1
                                ' Parsing to Int16 and storing the result in a String drops
                                ' leading zeros, so "05" becomes "5" and the dictionary lookup
                                ' below uses that unpadded form. A pair that is not a number
                                ' throws and ends the page through the Catch.
                                Getränkekennung = Convert.ToInt16(AuswahlCode.Substring(j * 2, 2))
                                ' A pair that parses to a negative value, such as "-1", is
                                ' skipped, and so is a value with no dictionary entry; neither
                                ' adds a "+". Example: for "0512" with entries for 5 and 12 the
                                ' result is name5+name12; with only 5 present it is just name5.
                                If CDbl(Getränkekennung) >= 0 Then 'Wenn eine Getränkekennung größer Null oder gleich Null ist dann
                                    If newKurzbezeichner.HGKurzbezeichner.ContainsKey(Convert.ToString(Getränkekennung)) Then ' wenn der Dictionary den Key Convert.ToString(Getränkekennung) schonv vorhanden ist dann Produktkennung auf den Dictionary Produktkennung anpassen
                                        Produktkennung = newKurzbezeichner.HGKurzbezeichner(Convert.ToString(Getränkekennung)).ProduktkurzbezeichnerDE ' Zuweisung der Getränkeart anhand der Produktkennung (im Code vorhanden)
                                        If StrAuswahlNummer = String.Empty Then
                                            StrAuswahlNummer = Produktkennung ' Wenn ersten durchlauf,  dann Produktkennung 1 zum Output hinzufügen
                                        Else
                                            StrAuswahlNummer = StrAuswahlNummer & "+" & Produktkennung ' Wenn zweiter und dritter Durchlauf,  dann Produktkennung 2 zum Output hinzufügen
                                        End If
                                    End If
                                End If
                            Next


                            e.Graphics.DrawString(StrAuswahlNummer, printFont, Brushes.Black, tab1 + SpaltenArray(2), _
                                     mheight, New StringFormat())

                            ' Prices are drawn as their stored text followed by a space and
                            ' strWährung; no number formatting happens here.
                            If EvaState = newEvaState.Eva5_0 Then
                                e.Graphics.DrawString(StrPreis1(x + HGOffset) & " " & strWährung, printFont, Brushes.Black, tab1 + SpaltenArray(3), _
                                      mheight, New StringFormat())

                                e.Graphics.DrawString(StrPreis2(x + HGOffset) & " " & strWährung, printFont, Brushes.Black, tab1 + SpaltenArray(4), _
                                        mheight, New StringFormat())


                                e.Graphics.DrawString(WahlStatus(h, x), printFont, Brushes.Black, tab1 + SpaltenArray(5), _
                                        mheight, New StringFormat())
                            Else
                                e.Graphics.DrawString(StrPreis1(x + HGOffset) & " " & strWährung, printFont, Brushes.Black, tab1 + SpaltenArray(3), _
                                      mheight, New StringFormat())

                                e.Graphics.DrawString(StrPreisListe1(x + HGOffset) & " " & strWährung, printFont, Brushes.Black, tab1 + SpaltenArray(4), _
                                        mheight, New StringFormat())

                                e.Graphics.DrawString(StrPreisListe2(x + HGOffset) & " " & strWährung, printFont, Brushes.Black, tab1 + SpaltenArray(5), _
                                        mheight, New StringFormat())

                                e.Graphics.DrawString(WahlStatus(h, x), printFont, Brushes.Black, tab1 + SpaltenArray(6), _
                                        mheight, New StringFormat())

                            End If
                            mheight += 15
                        Next

                        ' 25 units of space separate one group from the next.
                        mheight += 25

                    Next
                    ' All four groups are now on this page, so the job ends here however far
                    ' mheight has advanced.
                    e.HasMorePages = False
                    Exit Select
            End Select
            boolDrucken = False

        Catch ex As Exception  'Fehlermeldung ausgeben
            ' Drawing errors are shown under the key DruckFehler.
            Fehler.Meldung(Fehler.Art.ProgrammFehler, "DruckFehler", ex.Message, ex.StackTrace)
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Asks for a target file, fills a single sheet with the same four groups of 14 rows as the
    ''' printout, and saves it with C1XLBook.Save, showing progress on a Status window. If the
    ''' dialog is cancelled, nothing is written and the remembered folder stays unchanged.
    ''' </summary>
    Public Sub ExportOnExcel()
        ' Declared outside the Try so that the Catch can close the status window if it is already
        ' open.
        Dim frmStatus As Status = Nothing
        Try
            ' iLine is the next sheet row to write. Row 0 holds the title and row 1 stays empty,
            ' so the first group starts at row 2.
            Dim iLine As Integer = 2
            frmStatus = New Status
            Dim iRow As Integer 'Zähler für HG
            Dim Produktkennung As String 'Produktkennung
            Dim StrAuswahlNummer As String 'Auswahlnummer
            Dim Temp As String 'Zwischenspeicher
            Dim AuswahlCode As String
            Dim ExcelHeader As String
            Dim Getränkekennung As String
            Dim j As Integer
            Dim iSpalte As Integer
            Dim iDisplay As Integer
            Dim Spalte1 As Integer
            Dim HeaderText As String
            Dim objBook As New C1XLBook
            Dim SpalteName As String
            ' All styles belong to objBook. Only xlsBody gets thin borders, so only the data cells
            ' are framed, while headings use the bold or underlined styles.
            Dim xlsHeader As XLStyle = New XLStyle(objBook)
            Dim xlsÜberschrift1 As XLStyle = New XLStyle(objBook)
            Dim xlsÜberschrift2 As XLStyle = New XLStyle(objBook)
            Dim xlsÜberschrift3 As XLStyle = New XLStyle(objBook)
            Dim xlsText As XLStyle = New XLStyle(objBook)
            Dim xlsBody As XLStyle = New XLStyle(objBook)

            'Schriftarten werden festgelegt
            xlsHeader.Font = New System.Drawing.Font("Arial", 12, _
          System.Drawing.FontStyle.Bold Or FontStyle.Underline)
            xlsHeader.ForeColor = Color.Brown

            xlsÜberschrift1.Font = New System.Drawing.Font("Arial", 11, _
            System.Drawing.FontStyle.Bold Or FontStyle.Underline)
            xlsÜberschrift1.ForeColor = Color.Blue

            xlsÜberschrift2.Font = New System.Drawing.Font("Arial", 10, _
          System.Drawing.FontStyle.Bold Or FontStyle.Underline)
            xlsÜberschrift2.ForeColor = Color.Black

            xlsÜberschrift3.Font = New System.Drawing.Font("Arial", 10, _
         System.Drawing.FontStyle.Bold)
            xlsÜberschrift3.ForeColor = Color.Black

            xlsText.Font = New System.Drawing.Font("Arial", 10, _
        System.Drawing.FontStyle.Regular)
            xlsText.ForeColor = Color.Black

            xlsBody.Font = New System.Drawing.Font("Arial", 10, _
         System.Drawing.FontStyle.Regular)
            xlsBody.ForeColor = Color.Black
            xlsBody.SetBorderStyle(XLLineStyleEnum.Thin)

            ' The book is emptied before the dialog opens; nothing is written into it unless a
            ' file name is confirmed.
            objBook.Clear()

            SaveFileDialog1.Filter = "Exceldatei (*.xls)|*.xls|All files (*.*)|*.*"
            SaveFileDialog1.FilterIndex = 1
            SaveFileDialog1.OverwritePrompt = True
            SaveFileDialog1.RestoreDirectory = False
            ' The dialog opens in the folder remembered from the previous export.
            SaveFileDialog1.InitialDirectory = ExcelpfadKonfiguration

            If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                'Wenn Speicherdaten bekannt sind
                frmStatus.Show()
                Dim fiDateiName As New System.IO.FileInfo(SaveFileDialog1.FileName)
                Dim fiDateiName1 As String = SaveFileDialog1.FileName

                ' The chosen folder becomes the new default, both in the field and in the VB
                ' settings store through SaveSetting, so the next export starts there.
                ExcelpfadKonfiguration = fiDateiName.DirectoryName
                SaveSetting("AppExcel", "SectionExcel", "KeyExcelKonfiguration", ExcelpfadKonfiguration)

                Dim sheetExcel As XLSheet = objBook.Sheets(0)
                sheetExcel.Name = "Tabelle1"
                ' Progress steps are 10 here, 10 after the column widths, 1 per data row (4 × 14 =
                ' 56), 14 after the loop and 10 after saving, which adds up to 100.
                frmStatus.prgStatus.Value += 10
                Application.DoEvents()

                iSpalte = 0
                If EvaState = newEvaState.Eva5_0 Then
                    Dim sheetXLColum As XLColumn = sheetExcel.Columns(6)

                    ' Widths are set by position. The loop walks every column the sheet holds,
                    ' sets the first six and leaves any further ones at their default width.
                    For Each sheetXLColum In sheetExcel.Columns

                        Select Case iSpalte
                            Case 0
                                sheetXLColum.Width = 1400
                            Case 1
                                sheetXLColum.Width = 2100
                            Case 2
                                sheetXLColum.Width = 3400
                            Case 3
                                sheetXLColum.Width = 1400
                            Case 4
                                sheetXLColum.Width = 1400
                            Case 5
                                sheetXLColum.Width = 1800
                        End Select
                        iSpalte += 1
                    Next
                Else
                    Dim sheetXLColum As XLColumn = sheetExcel.Columns(7)

                    ' Evadts 6.1 uses the same widths as 5.0 for the first three columns, 1400 for
                    ' each of its three price columns and 1800 for the status column at index 6.
                    For Each sheetXLColum In sheetExcel.Columns

                        Select Case iSpalte
                            Case 0
                                sheetXLColum.Width = 1400
                            Case 1
                                sheetXLColum.Width = 2100
                            Case 2
                                sheetXLColum.Width = 3400
                            Case 3
                                sheetXLColum.Width = 1400
                            Case 4
                                sheetXLColum.Width = 1400
                            Case 5
                                sheetXLColum.Width = 1400
                            Case 6
                                sheetXLColum.Width = 1800
                        End Select
                        iSpalte += 1
                    Next
                End If


                frmStatus.prgStatus.Value += 10

                ExcelHeader = MyResourcetext("ZuordnungHeader")

                If EvaState = newEvaState.Eva5_0 Then
                    ExcelHeader = ExcelHeader & " (Evadts 5.0)"
                Else
                    ExcelHeader = ExcelHeader & " (Evadts 6.1)"
                End If

                ' The title goes to row 0, column 0 in the brown underlined header style.
                sheetExcel(0, 0).SetValue(ExcelHeader, xlsHeader)

                ' Each group writes 17 rows: heading, column headers, 14 data rows and one blank
                ' row. Starting at row 2, the groups begin at rows 2, 19, 36 and 53, and the last
                ' data row is 68.
                For iRow = 0 To 3

                    sheetExcel(iLine, 0).SetValue(MyResourcetext("ZuordnungExcel0") & CStr(iRow + 1) & ":", xlsÜberschrift1)
                    iLine += 1

                    sheetExcel(iLine, 0).SetValue(MyResourcetext("ZuordnungExcel1"), xlsÜberschrift3)
                    sheetExcel(iLine, 1).SetValue(MyResourcetext("ZuordnungExcel2"), xlsÜberschrift3)
                    sheetExcel(iLine, 2).SetValue(MyResourcetext("ZuordnungExcel3"), xlsÜberschrift3)
                    If EvaState = newEvaState.Eva5_0 Then
                        sheetExcel(iLine, 3).SetValue(MyResourcetext("ZuordnungExcel4"), xlsÜberschrift3)
                        sheetExcel(iLine, 4).SetValue(MyResourcetext("ZuordnungExcel5"), xlsÜberschrift3)
                        sheetExcel(iLine, 5).SetValue(MyResourcetext("ZuordnungExcel6"), xlsÜberschrift3)
                    Else
                        sheetExcel(iLine, 3).SetValue(MyResourcetext("ZuordnungExcel5a"), xlsÜberschrift3)
                        sheetExcel(iLine, 4).SetValue(MyResourcetext("ZuordnungExcel5b"), xlsÜberschrift3)
                        sheetExcel(iLine, 5).SetValue(MyResourcetext("ZuordnungExcel5c"), xlsÜberschrift3)
                        sheetExcel(iLine, 6).SetValue(MyResourcetext("ZuordnungExcel6"), xlsÜberschrift3)
                    End If

                    iLine += 1
                    ' iDisplay plays the same role as HGOffset in the print handler: flat index =
                    ' iDisplay + j for names and prices, and the number written is that index + 1.
                    iDisplay = 0
                    Select Case iRow
                        Case 0
                            iDisplay = 0
                        Case 1
                            iDisplay = 15
                        Case 2
                            iDisplay = 30
                        Case 3
                            iDisplay = 45
                    End Select

                    For j = 0 To 13
                        'SubFortschritt
                        frmStatus.prgStatus.Value += 1
                        ' The number is written as a string through Convert.ToString, so the cell
                        ' holds text, not a numeric value.
                        sheetExcel(iLine, 0).SetValue(Convert.ToString(j + iDisplay + 1), xlsBody)
                        sheetExcel(iLine, 1).SetValue(StrDisplaybezeichnung(j + iDisplay), xlsBody)

                        AuswahlCode = Schachtzuordnung(iRow, j)
                        StrAuswahlNummer = Nothing

                        ' Same decoding as in the print handler: two-character pairs become Int16
                        ' keys without leading zeros, negative or unknown keys are dropped, and
                        ' the short names found are joined with "+".
                        For iCount = 0 To CInt(Len(Schachtzuordnung(iRow, j)) / 2) - 1

                            Getränkekennung = Convert.ToInt16(AuswahlCode.Substring(iCount * 2, 2))

                            If CDbl(Getränkekennung) >= 0 Then 'Wenn eine Getränkekennung größer Null oder gleich Null ist dann

                                If newKurzbezeichner.HGKurzbezeichner.ContainsKey(Convert.ToString(Getränkekennung)) Then ' wenn der Dictionary den Key Convert.ToString(Getränkekennung) schonv vorhanden ist dann Produktkennung auf den Dictionary Produktkennung anpassen
                                    Produktkennung = newKurzbezeichner.HGKurzbezeichner(Convert.ToString(Getränkekennung)).ProduktkurzbezeichnerDE ' Zuweisung der Getränkeart anhand der Produktkennung (im Code vorhanden)
                                    If StrAuswahlNummer = String.Empty Then
                                        StrAuswahlNummer = Produktkennung ' Wenn ersten durchlauf,  dann Produktkennung 1 zum Output hinzufügen
                                    Else
                                        StrAuswahlNummer = StrAuswahlNummer & "+" & Produktkennung ' Wenn zweiter und dritter Durchlauf,  dann Produktkennung 2 zum Output hinzufügen
                                    End If
                                End If
                            End If
                        Next

                        sheetExcel(iLine, 2).SetValue(StrAuswahlNummer, xlsBody)

                        If EvaState = newEvaState.Eva5_0 Then
                            ' Each price cell holds the stored text plus a space and strWährung,
                            ' so these cells are text, not numbers.
                            sheetExcel(iLine, 3).SetValue(StrPreis1(j + iDisplay) & " " & strWährung, xlsBody)

                            sheetExcel(iLine, 4).SetValue(StrPreis2(j + iDisplay) & " " & strWährung, xlsBody)
                            sheetExcel(iLine, 5).SetValue(WahlStatus(iRow, j), xlsBody)
                        Else
                            sheetExcel(iLine, 3).SetValue(StrPreis1(j + iDisplay) & " " & strWährung, xlsBody)
                            sheetExcel(iLine, 4).SetValue(StrPreisListe1(j + iDisplay) & " " & strWährung, xlsBody)
                            sheetExcel(iLine, 5).SetValue(StrPreisListe2(j + iDisplay) & " " & strWährung, xlsBody)
                            sheetExcel(iLine, 6).SetValue(WahlStatus(iRow, j), xlsBody)
                        End If

                        iLine += 1
                    Next
                    iLine += 1
                Next
                Application.DoEvents()
                frmStatus.prgStatus.Value += 14
                ' The table is written only after all rows are filled. Any exception before this
                ' leaves the old file as it was.
                ' The overwrite has already been confirmed by OverwritePrompt. If the file cannot
                ' be deleted, the Catch reports it and nothing is saved.
                If IO.File.Exists(fiDateiName1) Then 'Vorhandene Protokolldatei entfernen
                    IO.File.Delete(fiDateiName1)
                End If
                objBook.Save(fiDateiName1)
                frmStatus.prgStatus.Value += 10
                ' The status window is closed before the success message appears; on failure the
                ' Catch closes it instead.
                frmStatus.Close()

                MyMsg(MyResourcetext("Excelnachricht"), MsgBoxStyle.Information)
            End If
        Catch ex As Exception
            ' The check on Nothing and Visible covers an exception thrown before the window was
            ' created or shown, or after it was closed.
            If frmStatus IsNot Nothing AndAlso frmStatus.Visible Then frmStatus.Close()
            Fehler.Meldung(Fehler.Art.ProgrammFehler, "ExcelSchreibFehler", ex.Message, ex.StackTrace)
            Exit Sub
        End Try
    End Sub
#End Region

#Region "Reset"
    ''' <summary>
    ''' Resets the selection panel: each UserControl directly inside fraAnwahl gets a white
    ''' background, and Auswahlbetätigt and txtDisplay are reset. Controls of other types keep their
    ''' colour. Nested controls are not visited, because only fraAnwahl.Controls is walked.
    ''' </summary>
    Private Sub WahlReset()
        Try
            Dim obj As Object
            Dim ctrl As UserControl

            For Each obj In fraAnwahl.Controls
                If TypeOf obj Is UserControl Then
                    ctrl = DirectCast(obj, UserControl)
                    ctrl.BackColor = Color.White
                End If
                ' The flag and the display are reset inside the loop, once per control; if
                ' fraAnwahl holds no controls, neither is touched.
                Auswahlbetätigt = False
                txtDisplay.Clear()
            Next
        Catch ex As Exception
            ' Errors here are reported under the key ExcelSchreibFehler, the same key the export
            ' uses.
            Fehler.Meldung(Fehler.Art.ProgrammFehler, "ExcelSchreibFehler", ex.Message, ex.StackTrace)
            Exit Sub
        End Try
    End Sub
#End Region
End Class
