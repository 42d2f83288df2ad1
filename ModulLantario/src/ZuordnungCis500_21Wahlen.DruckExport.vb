' Prints and exports to Excel the same table of 42 selection rows, in two groups of 21. Each row
' shows a number, a display name, the product short names decoded from a slot string, prices and a
' status. The print handler and ExportOnExcel read the same class-wide arrays:
' StrDisplaybezeichnung, StrPreis1/2, StrPreisListe1/2, Schachtzuordnung and WahlStatus. Both
' build the header and columns from EvaState, with six columns for 5.0 and seven otherwise. Both
' turn each two-character pair of a slot string into a key for newKurzbezeichner.HGKurzbezeichner
' and join the names found with "+".
Imports System.IO
Imports C1.C1Excel
Imports FehlerMeldung

Partial Public Class ZuordnungCis500_21Wahlen
    Inherits System.Windows.Forms.UserControl

#Region " Deklarationen Druckwerk, Excel "
#End Region
#Region "Deklarationen für Programm"

    ''' <summary>
    ''' In this file MaxWahl is used only once, as the x offset of the second printed column in the
    ''' 5.0 layout.
    ''' </summary>
    Private Const MaxWahl As Integer = 60

#End Region

    ''' <summary>
    ''' Draws the whole table on one page. The page counter is increased first and the table is
    ''' drawn only when it reaches 1, so PrintPage must be 0 when printing starts. e.HasMorePages is
    ''' never set, so the printout ends after this page. Any exception is passed to Fehler.Meldung
    ''' instead of being thrown out of the print event.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        Try

            Dim tmpYPos, tmpXPos As Single
            Dim strProduktkurzbeschreibung, strHGnummer As String
            Dim xPos As Single

            Dim strTempSchachtzuordnung As String
            Dim intAnzahlHauptgruppenBelegung, intAnzahlProdukte, i, j As Integer
            Dim arrxpos As Integer()
            Dim intCounter As Integer
            Dim mxpos As Single
            Dim myXPos, myYPos As Single
            Dim ii As Integer


            ' tmpYPos and intCounter are set here but not read afterwards; the vertical position
            ' is tracked in myYPos alone.
            tmpYPos = 0.0 : myYPos = 0.0 : intCounter = 0

            ' tmpXPos is the left edge of the table, 20 units left of the margin; every column is
            ' drawn at tmpXPos plus an entry of arrxpos.
            tmpXPos = e.MarginBounds.Left - 20
            ' Despite its name, myXPos is a vertical value: the top margin minus 75. It is copied
            ' into myYPos below as the starting y of the title.
            myXPos = e.MarginBounds.Top - 75
            xPos = tmpXPos + 210
            ' mxpos indents the title 50 units right of the margin, so it starts 70 units right of
            ' the table's left edge.
            mxpos = e.MarginBounds.Left + 50
            Application.DoEvents()
            ' boolDrucken is true only while the page is being drawn; normal completion resets it
            ' at the end of the Try block.
            boolDrucken = True
            myYPos = myXPos

            'neu
            If printFont IsNot Nothing Then printFont.Dispose()
            ' The font fields stay alive across print events, so any earlier instances are
            ' disposed before new ones are created for this page.
            If ÜberschriftFont IsNot Nothing Then ÜberschriftFont.Dispose()
            If ZwischenüberschriftFont IsNot Nothing Then ZwischenüberschriftFont.Dispose()
            If ZwischenüberschriftFont1 IsNot Nothing Then ZwischenüberschriftFont1.Dispose()
            If HeaderFont IsNot Nothing Then HeaderFont.Dispose()
            printFont = New Font("Arial", 10)
            ÜberschriftFont = New Font("Arial", 12, FontStyle.Bold Or FontStyle.Underline)
            ZwischenüberschriftFont = New Font("Arial", 10, FontStyle.Bold Or FontStyle.Underline)
            ZwischenüberschriftFont1 = New Font("Arial", 10, FontStyle.Bold)
            HeaderFont = New Font("Arial", 10, FontStyle.Bold)

            ' With a starting value of 0 this becomes 1 and the Case 1 branch draws. Any later
            ' call in the same job gets 2 or more and draws nothing.
            PrintPage = 1 + PrintPage

            Dim myheader As String
            myheader = MyResourcetext("ZuordnungHeader")
            ' The EvaState branch sets both the title suffix and the column offsets. 5.0 uses six
            ' offsets for six columns; the other layout uses seven offsets and moves the whole
            ' table 10 units further left to make room for the extra price column.
            If EvaState = newEvaState.Eva5_0 Then
                myheader &= " (Evadts 5.0)"
                arrxpos = {0, MaxWahl, 210, 410, 485, 560}
            Else
                tmpXPos -= 10
                myheader &= " (Evadts 6.1)"
                arrxpos = {0, 50, 190, 370, 450, 530, 610}
            End If
            Select Case PrintPage
                Case 1
                    e.Graphics.DrawString(myheader, ÜberschriftFont, Brushes.Black, mxpos, myYPos, New StringFormat)
                    myYPos += 30
                    ' Two groups are drawn. ii selects the first index of Schachtzuordnung and
                    ' WahlStatus, and it also picks the offset into the flat per-row arrays.
                    For ii = 0 To 1 'anzahl hauptgruppen!!! 
                        e.Graphics.DrawString(MyResourcetext("ZuordnungExcel0") & ii + 1 & ":", ZwischenüberschriftFont, Brushes.Black, tmpXPos, myYPos, New StringFormat)
                        myYPos += 20
                        e.Graphics.DrawString(MyResourcetext("ZuordnungExcel1"), HeaderFont, Brushes.Black, tmpXPos + arrxpos(0), myYPos, New StringFormat)
                        e.Graphics.DrawString(MyResourcetext("ZuordnungExcel2"), HeaderFont, Brushes.Black, tmpXPos + arrxpos(1), myYPos, New StringFormat)
                        e.Graphics.DrawString(MyResourcetext("ZuordnungExcel3"), HeaderFont, Brushes.Black, tmpXPos + arrxpos(2), myYPos, New StringFormat)
                        If EvaState = newEvaState.Eva5_0 Then
                            e.Graphics.DrawString(MyResourcetext("ZuordnungExcel4"), HeaderFont, Brushes.Black, tmpXPos + arrxpos(3), myYPos, New StringFormat)
                            e.Graphics.DrawString(MyResourcetext("ZuordnungExcel5"), HeaderFont, Brushes.Black, tmpXPos + arrxpos(4), myYPos, New StringFormat)
                            e.Graphics.DrawString(MyResourcetext("ZuordnungExcel6"), HeaderFont, Brushes.Black, tmpXPos + arrxpos(5), myYPos, New StringFormat)
                        Else
                            e.Graphics.DrawString(MyResourcetext("ZuordnungExcel5a"), HeaderFont, Brushes.Black, tmpXPos + arrxpos(3), myYPos, New StringFormat)
                            e.Graphics.DrawString(MyResourcetext("ZuordnungExcel5b"), HeaderFont, Brushes.Black, tmpXPos + arrxpos(4), myYPos, New StringFormat)
                            e.Graphics.DrawString(MyResourcetext("ZuordnungExcel5c"), HeaderFont, Brushes.Black, tmpXPos + arrxpos(5), myYPos, New StringFormat)
                            e.Graphics.DrawString(MyResourcetext("ZuordnungExcel6"), HeaderFont, Brushes.Black, tmpXPos + arrxpos(6), myYPos, New StringFormat)
                        End If
                        myYPos += 15
                        ' The group offset turns the row index into an index into the flat arrays:
                        ' group 0 uses entries 0 to 20 and group 1 uses 30 to 50. Entries 21 to 29
                        ' and anything above 50 are never printed.
                        intAnzahlHauptgruppenBelegung = 0 'intProduktNummer einer ganzen HauptGruppe
                        Select Case ii
                            Case 0
                                intAnzahlHauptgruppenBelegung = 0
                            Case 1
                                intAnzahlHauptgruppenBelegung = 30
                        End Select
                        ' 21 rows per group, each 15 units high.
                        For j = 0 To 20 'anzahl Reihen!!!

                            'Kursbeschreibung
                            e.Graphics.DrawString(j + intAnzahlHauptgruppenBelegung + 1, printFont, Brushes.Black, tmpXPos, myYPos, New StringFormat)
                            ' The number printed in the first column is one higher than the array
                            ' index. For example, group 1, row 0 reads index 30 and prints 31.
                            e.Graphics.DrawString(StrDisplaybezeichnung(j + intAnzahlHauptgruppenBelegung), printFont, Brushes.Black, tmpXPos + arrxpos(1), myYPos, New StringFormat)

                            strTempSchachtzuordnung = Schachtzuordnung(ii, j)
                            strProduktkurzbeschreibung = vbNullString
                            ' The slot string holds product numbers as two-character pairs. A
                            ' 6-character string gives 3 products and an empty string gives 0, so
                            ' the inner loop is skipped.
                            intAnzahlProdukte = Len(Schachtzuordnung(ii, j)) / 2 'anzahlproduktedieser hauptgruppe

                            For i = 0 To intAnzahlProdukte - 1

                                ' Converting through Int16 and back into a String removes leading
                                ' zeros. The pair "07" becomes the key "7", so the dictionary keys
                                ' must be unpadded numbers.
                                strHGnummer = (Convert.ToInt16(strTempSchachtzuordnung.Substring(i * 2, 2)))
                                ' Pairs that parse to a negative number, such as "-1", are
                                ' ignored.
                                If CDbl(strHGnummer) >= 0 Then

                                    ' Numbers without an entry in HGKurzbezeichner add nothing.
                                    ' The German short name of each number found is appended in
                                    ' slot order.
                                    If newKurzbezeichner.HGKurzbezeichner.ContainsKey(strHGnummer) = True Then
                                        Dim Kurzbezeichner As String = newKurzbezeichner.HGKurzbezeichner.Item(strHGnummer).ProduktkurzbezeichnerDE

                                        ' In VB string comparison vbNullString equals
                                        ' String.Empty, so the first name found is stored without
                                        ' a leading "+". For example, names A and B produce "A+B".
                                        If strProduktkurzbeschreibung = String.Empty Then
                                            strProduktkurzbeschreibung = Kurzbezeichner
                                        Else
                                            strProduktkurzbeschreibung = strProduktkurzbeschreibung & "+" & Kurzbezeichner
                                        End If
                                    End If
                                End If
                            Next

                            ' If no pair matched, an empty string is drawn and the cell stays
                            ' blank.
                            e.Graphics.DrawString(strProduktkurzbeschreibung, printFont, Brushes.Black, tmpXPos + arrxpos(2), myYPos, New StringFormat)


                            ' 5.0 prints two prices and the status. The other layout prints one
                            ' price, two price-list values and the status. Every price has a space
                            ' and strWährung appended.
                            If EvaState = newEvaState.Eva5_0 Then
                                e.Graphics.DrawString(StrPreis1(j + intAnzahlHauptgruppenBelegung) & " " & strWährung, printFont, Brushes.Black, tmpXPos + arrxpos(3), myYPos, New StringFormat)
                                e.Graphics.DrawString(StrPreis2(j + intAnzahlHauptgruppenBelegung) & " " & strWährung, printFont, Brushes.Black, tmpXPos + arrxpos(4), myYPos, New StringFormat)
                                e.Graphics.DrawString(WahlStatus(ii, j), printFont, Brushes.Black, tmpXPos + arrxpos(5), myYPos, New StringFormat)
                            Else
                                e.Graphics.DrawString(StrPreis1(j + intAnzahlHauptgruppenBelegung) & " " & strWährung, printFont, Brushes.Black, tmpXPos + arrxpos(3), myYPos, New StringFormat)
                                e.Graphics.DrawString(StrPreisListe1(j + intAnzahlHauptgruppenBelegung) & " " & strWährung, printFont, Brushes.Black, tmpXPos + arrxpos(4), myYPos, New StringFormat)
                                e.Graphics.DrawString(StrPreisListe2(j + intAnzahlHauptgruppenBelegung) & " " & strWährung, printFont, Brushes.Black, tmpXPos + arrxpos(5), myYPos, New StringFormat)
                                e.Graphics.DrawString(WahlStatus(ii, j), printFont, Brushes.Black, tmpXPos + arrxpos(6), myYPos, New StringFormat)
                            End If
                            myYPos += 15
                        Next
                        ' Each group takes 20 + 15 + 21×15 + 25 = 375 units of height; the title
                        ' adds 30 above the first group.
                        myYPos += 25
                    Next

            End Select
            boolDrucken = False

        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.GrundModul, "DruckFehler", ex.Message, ex.StackTrace)
        End Try

    End Sub


#Region " Excel Export "

    ''' <summary>
    ''' Builds a one-sheet workbook with the same two-group table as the printout. The user picks a
    ''' target file, and the table is saved there and confirmed with a message. Cancelling the
    ''' dialog leaves everything unchanged and shows no window.
    ''' </summary>
    Public Sub ExportOnExcel()
        Dim objStatus As Status = Nothing
        Try
            ' Lesen des Fensters.

            Dim LspMax As Integer = 2
            Dim i, j As Integer
            Dim strHGnummer, strProduktkurzbeschreibung, strTempSchachtzuordnung As String
            Dim HG_nummer As Integer
            Dim intAnzahlProdukte As Integer


            ' The status window is created before the dialog, but it is shown only after the user
            ' confirms a file name. It is declared outside the Try block so the Catch handler can
            ' close it.
            objStatus = New Status
            Dim objBook As New C1XLBook
            Dim objStyleÜberschrift As New XLStyle(objBook)
            Dim objStyleZwischenÜberschrift As New XLStyle(objBook)
            Dim objStyleZwischenÜberschrift1 As New XLStyle(objBook)
            Dim objStyleHeadline As New XLStyle(objBook)
            Dim objStyleCells As New XLStyle(objBook)
            Dim objStyleZugriffCells As New XLStyle(objBook)


            ' Setting the Defaultstyles for the booklets cells.
            objStyleÜberschrift.Font = New System.Drawing.Font("Arial", 12, FontStyle.Bold Or FontStyle.Underline)
            objStyleÜberschrift.ForeColor = System.Drawing.Color.Brown
            objStyleZwischenÜberschrift.Font = New System.Drawing.Font("Arial", 11, FontStyle.Bold Or FontStyle.Underline)
            objStyleZwischenÜberschrift.ForeColor = System.Drawing.Color.Blue
            objStyleZwischenÜberschrift1.Font = New System.Drawing.Font("Arial", 10, FontStyle.Bold Or FontStyle.Underline)
            objStyleZwischenÜberschrift1.ForeColor = System.Drawing.Color.Black
            objStyleHeadline.Font = New System.Drawing.Font("Arial", 10, FontStyle.Bold)
            objStyleHeadline.ForeColor = System.Drawing.Color.Black
            objStyleCells.Font = New System.Drawing.Font("Arial", 10, FontStyle.Regular)
            objStyleCells.ForeColor = System.Drawing.Color.Black
            objStyleZugriffCells.Font = New System.Drawing.Font("Arial", 10, FontStyle.Regular)
            objStyleZugriffCells.ForeColor = System.Drawing.Color.Black
            objStyleZugriffCells.SetBorderStyle(XLLineStyleEnum.Thin)

            objBook.Clear()

            ' The dialog opens in the folder remembered from the last export and prompts before
            ' overwriting an existing file.
            With SaveFileDialog1
                .Filter = "Exceldatei (*.xls)|*.xls|All files (*.*)|*.*"
                .FilterIndex = 1
                .OverwritePrompt = True
                .RestoreDirectory = False
                .InitialDirectory = ExcelpfadKonfiguration
            End With

            If SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
                objStatus.Show()
                Dim objExcelDatei As New FileInfo(SaveFileDialog1.FileName)
                Dim strExcelFile As String = SaveFileDialog1.FileName
                ' The chosen folder is kept in ExcelpfadKonfiguration and stored with SaveSetting,
                ' so the next export starts there.
                ExcelpfadKonfiguration = objExcelDatei.DirectoryName
                SaveSetting("AppExcel", "SectionExcel", "KeyExcelKonfiguration", ExcelpfadKonfiguration)

                ' Úbersichtschirm festlegen

                Dim objSheet As XLSheet = objBook.Sheets(0)
                objSheet.Name = "Tabelle1"


                With objStatus

                    ' The progress bar rises by 10 + 10 + 42×1 + 14 + 10 = 86 in total during one
                    ' export.
                    .prgStatus.Value += 10

                End With

                Application.DoEvents()

                Dim intColCounter As Integer = 0
                Dim objColum As XLColumn
                Dim col As XLColumn

                ' Widths are assigned by column position. 5.0 sizes six columns; the other layout
                ' sizes seven, with one more 1400-wide price column before the 1800-wide status
                ' column. Columns not matched by a Case keep their default width.
                If EvaState = newEvaState.Eva5_0 Then


                    col = objSheet.Columns(7 - 1)
                    For Each objColum In objSheet.Columns

                        Select Case intColCounter
                            Case 0
                                objColum.Width = 1400
                            Case 1
                                objColum.Width = 2100
                            Case 2
                                objColum.Width = 3400
                            Case 3
                                objColum.Width = 1400
                            Case 4
                                objColum.Width = 1400
                            Case 5
                                objColum.Width = 1800

                        End Select

                        intColCounter += 1
                    Next

                Else


                    col = objSheet.Columns(8 - 1)
                    For Each objColum In objSheet.Columns

                        Select Case intColCounter
                            Case 0
                                objColum.Width = 1400
                            Case 1
                                objColum.Width = 2100
                            Case 2
                                objColum.Width = 3400
                            Case 3
                                objColum.Width = 1400
                            Case 4
                                objColum.Width = 1400
                            Case 5
                                objColum.Width = 1400
                            Case 6
                                objColum.Width = 1800

                        End Select

                        intColCounter += 1
                    Next
                End If


                With objStatus

                    .prgStatus.Value += 10

                End With

                'Header bzw. Überschriften einfügen

                Dim myheader As String = MyResourcetext("ZuordnungHeader")
                ' The title text is built the same way as in the printout, with the version suffix
                ' chosen by EvaState.
                If EvaState = newEvaState.Eva5_0 Then
                    myheader &= " (Evadts 5.0)"
                Else
                    myheader &= " (Evadts 6.1)"
                End If

                ' The title sits in row 0. LspMax starts at 2, so row 1 stays empty.
                objSheet.Item(0, 0).SetValue(myheader, objStyleÜberschrift)

                ' Each group writes a subtitle row, a header row, 21 data rows and one blank row.
                ' Group 0 fills rows 2 to 25, and group 1 starts at row 26 with its data in rows
                ' 28 to 48.
                For i = 0 To 1
                    objSheet.Item(LspMax, 0).SetValue(MyResourcetext("ZuordnungExcel0") & i + 1 & ":", objStyleZwischenÜberschrift)
                    LspMax += 1
                    objSheet.Item(LspMax, 0).SetValue(MyResourcetext("ZuordnungExcel1"), objStyleHeadline)
                    objSheet.Item(LspMax, 1).SetValue(MyResourcetext("ZuordnungExcel2"), objStyleHeadline)
                    objSheet.Item(LspMax, 2).SetValue(MyResourcetext("ZuordnungExcel3"), objStyleHeadline)
                    If EvaState = newEvaState.Eva5_0 Then
                        objSheet.Item(LspMax, 3).SetValue(MyResourcetext("ZuordnungExcel4"), objStyleHeadline)

                        objSheet.Item(LspMax, 4).SetValue(MyResourcetext("ZuordnungExcel5"), objStyleHeadline)
                        objSheet.Item(LspMax, 5).SetValue(MyResourcetext("ZuordnungExcel6"), objStyleHeadline)
                    Else
                        objSheet.Item(LspMax, 3).SetValue(MyResourcetext("ZuordnungExcel5a"), objStyleHeadline)
                        objSheet.Item(LspMax, 4).SetValue(MyResourcetext("ZuordnungExcel5b"), objStyleHeadline)
                        objSheet.Item(LspMax, 5).SetValue(MyResourcetext("ZuordnungExcel5c"), objStyleHeadline)
                        objSheet.Item(LspMax, 6).SetValue(MyResourcetext("ZuordnungExcel6"), objStyleHeadline)
                    End If
                    LspMax += 1
                    ' The same 0 or 30 offset as in the printout maps the row index j into the
                    ' flat per-row arrays.
                    HG_nummer = 0

                    Select Case i
                        Case 0
                            HG_nummer = 0

                        Case 1
                            HG_nummer = 30

                    End Select
                    For j = 0 To 20
                        ' One progress step per data row, 42 steps over both groups.
                        objStatus.prgStatus.Value += 1

                        ' The row number is written as text, not as a number, and is one higher
                        ' than the array index.
                        objSheet.Item(LspMax, 0).SetValue(Convert.ToString(j + HG_nummer + 1), objStyleZugriffCells)
                        objSheet.Item(LspMax, 1).SetValue(StrDisplaybezeichnung(j + HG_nummer), objStyleZugriffCells)

                        strTempSchachtzuordnung = Schachtzuordnung(i, j)
                        strProduktkurzbeschreibung = vbNullString
                        ' The product names are decoded exactly as in the print handler: leading
                        ' zeros are removed from each two-character pair, negative values are
                        ' skipped, unknown keys are ignored, and the names found are joined with
                        ' "+".
                        intAnzahlProdukte = Len(Schachtzuordnung(i, j)) / 2

                        For l As Integer = 0 To intAnzahlProdukte - 1

                            strHGnummer = (Convert.ToInt16(strTempSchachtzuordnung.Substring(l * 2, 2)))
                            If CDbl(strHGnummer) >= 0 Then

                                If newKurzbezeichner.HGKurzbezeichner.ContainsKey(strHGnummer) = True Then
                                    Dim Kurzbezeichner As String = newKurzbezeichner.HGKurzbezeichner.Item(strHGnummer).ProduktkurzbezeichnerDE


                                    If strProduktkurzbeschreibung = String.Empty Then
                                        strProduktkurzbeschreibung = Kurzbezeichner
                                    Else
                                        strProduktkurzbeschreibung = strProduktkurzbeschreibung & "+" & Kurzbezeichner
                                    End If
                                End If
                            End If
                        Next
                        objSheet.Item(LspMax, 2).SetValue(strProduktkurzbeschreibung, objStyleZugriffCells)

                        ' The column layout matches the printout. The status column is column 5
                        ' for 5.0 and column 6 otherwise, and each price cell holds the value plus
                        ' " " and strWährung as text.
                        If EvaState = newEvaState.Eva5_0 Then
                            objSheet.Item(LspMax, 3).SetValue(StrPreis1(j + HG_nummer) & " " & strWährung, objStyleZugriffCells)
                            objSheet.Item(LspMax, 4).SetValue(StrPreis2(j + HG_nummer) & " " & strWährung, objStyleZugriffCells)
                            objSheet.Item(LspMax, 5).SetValue(WahlStatus(i, j), objStyleZugriffCells)
                        Else
                            objSheet.Item(LspMax, 3).SetValue(StrPreis1(j + HG_nummer) & " " & strWährung, objStyleZugriffCells)
                            objSheet.Item(LspMax, 4).SetValue(StrPreisListe1(j + HG_nummer) & " " & strWährung, objStyleZugriffCells)
                            objSheet.Item(LspMax, 5).SetValue(StrPreisListe2(j + HG_nummer) & " " & strWährung, objStyleZugriffCells)
                            objSheet.Item(LspMax, 6).SetValue(WahlStatus(i, j), objStyleZugriffCells)
                        End If
                        LspMax += 1
                    Next
                    ' Leaves one blank row between the two groups.
                    LspMax += 1

                Next

                Application.DoEvents()

                With objStatus
                    .prgStatus.Value += 14

                End With

                ' The file is written only here, after every cell is set.
                ' Overwriting was already confirmed in the dialog, so the old file is removed
                ' before the workbook is saved under the same name.
                If File.Exists(strExcelFile) Then File.Delete(strExcelFile)
                objBook.Save(strExcelFile)

                With objStatus
                    .prgStatus.Value += 10

                End With
                ' The window closes after the last progress step and before the confirmation
                ' message.
                objStatus.Close()

                ' The confirmation appears only after the save succeeded and the status window was
                ' closed.
                MyMsg(MyResourcetext("Excelnachricht"), MsgBoxStyle.Information)

            End If

        Catch ex As Exception
            ' Any failure from the dialog onward is reported and the status window is closed. The
            ' confirmation message is not shown in that case.
            If objStatus IsNot Nothing Then objStatus.Close()
            ' Errors are reported through Fehler.Meldung and are not thrown on to the caller.
            Fehler.Meldung(Fehler.Art.GrundModul, "ExcelSchreibFehler", ex.Message, ex.StackTrace)
        End Try

    End Sub

#End Region

End Class
