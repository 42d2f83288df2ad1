' Exports the control's product-to-selection assignment to an .xls workbook through C1Excel. It
' also reacts to the settings panel becoming visible by offering to switch on blocked times, and
' it fills checkbox tooltips with product names. All three routines read shared state of the
' partial class: machine type, selection type, EVA-DTS state, the touch flag, the country code and
' the newKurzbezeichner lookup. The export reads the per-selection arrays (display names, prices,
' status, slot assignment) by a computed index and writes one table block per group of selections,
' plus an optional extra section for CIS and CVS machines. Each routine catches its exceptions and
' reports them through Fehler.Meldung.
Imports BasisModul
Imports FehlerMeldung

Partial Public Class ZuordnungHG
    Inherits System.Windows.Forms.UserControl

#Region "Deklarationen"

#End Region

#Region "Methoden"
#Region "Export auf Excel"
    ''' <summary>
    ''' Builds the workbook in memory and asks for a target path. It then writes a title row and one
    ''' block of selection rows per group. For CIS/CVS with the MitBecherwerk setting it writes a
    ''' further section. Finally it replaces the chosen file and confirms with a message. Cancelling
    ''' the file dialog writes nothing.
    ''' </summary>
    Public Sub ExportOnExcel()
        ' Declared before the Try so the Catch can close it; it is shown only after the user
        ' confirms a file name.
        Dim statusdlg As Status

        statusdlg = New Status

        Try
            Dim k As Integer
            Dim MaxZeilen As Byte
            Dim MaxAnzahlSpalten As Byte
            Dim Pos As Integer
            Dim i As Integer
            Dim Startzeile As Integer
            Dim strProduktbezeichnung As String
            Dim ProduktkazID As String
            Dim strProduktkaz As String
            Dim strProduktkazDE As String
            Dim strPreisWert1 As String
            Dim strPreisWert2 As String
            Dim strStatus As String
            Dim strAuswahlNr As String
            Dim strPreisS2 As String
            Dim strPreisS3 As String

            ' Row cursor on the sheet. Row 0 holds the title and every block advances the cursor,
            ' so the first block heading lands on row 2.
            Startzeile = 2


            Dim xcelBook As C1.C1Excel.C1XLBook
            Dim stylTitel As C1.C1Excel.XLStyle
            Dim stylHauptpunkt As C1.C1Excel.XLStyle
            Dim stylUnterpunkt As C1.C1Excel.XLStyle
            Dim stylColumnCaptionLeft As C1.C1Excel.XLStyle
            Dim stylColumnCaption As C1.C1Excel.XLStyle
            Dim stylValue As C1.C1Excel.XLStyle


            ' The styles are created against this book, so they are built after it and before any
            ' cell is written.
            xcelBook = New C1.C1Excel.C1XLBook

            stylTitel = New C1.C1Excel.XLStyle(xcelBook)
            stylTitel.Font = New Font("Arial", 12, FontStyle.Underline Or FontStyle.Bold)
            stylTitel.ForeColor = Color.Brown

            stylHauptpunkt = New C1.C1Excel.XLStyle(xcelBook)
            stylHauptpunkt.Font = New Font("Arial", 11, FontStyle.Underline Or FontStyle.Bold)
            stylHauptpunkt.ForeColor = Color.Blue

            stylUnterpunkt = New C1.C1Excel.XLStyle(xcelBook)
            stylUnterpunkt.Font = New Font("Arial", 10, FontStyle.Underline Or FontStyle.Bold)
            stylUnterpunkt.ForeColor = Color.Black

            stylColumnCaptionLeft = New C1.C1Excel.XLStyle(xcelBook)
            stylColumnCaptionLeft.Font = New Font("Arial", 10, FontStyle.Bold)
            stylColumnCaptionLeft.ForeColor = Color.Black

            stylColumnCaption = New C1.C1Excel.XLStyle(xcelBook)
            stylColumnCaption.Font = New Font("Arial", 10, FontStyle.Regular)
            stylColumnCaption.ForeColor = Color.Black

            stylValue = New C1.C1Excel.XLStyle(xcelBook)
            stylValue.Font = New Font("Arial", 10, FontStyle.Regular)
            stylValue.ForeColor = Color.Black
            ' Only value cells get thin borders; headings and caption rows stay without borders.
            stylValue.SetBorderStyle(C1.C1Excel.XLLineStyleEnum.Thin)

            xcelBook.Clear()

            ' Filter index 1 preselects the .xls entry. The start folder is the directory stored
            ' by the last successful path choice.
            SaveFileDialog1.Filter = "Exceldatei (*.xls)|*.xls|All files (*.*)|*.*"
            SaveFileDialog1.FilterIndex = 1
            SaveFileDialog1.OverwritePrompt = True
            SaveFileDialog1.RestoreDirectory = False
            SaveFileDialog1.InitialDirectory = ExcelpfadKonfiguration

            ' Everything below, including the progress dialog, runs only when the dialog returns
            ' OK.
            If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                statusdlg.Show()

                Dim aktDir As System.IO.FileInfo = New System.IO.FileInfo(SaveFileDialog1.FileName)
                Dim str_File As String = SaveFileDialog1.FileName

                ' Keeps the chosen folder in memory and stores it with SaveSetting in the VB
                ' application settings store, so the next export starts there.
                ExcelpfadKonfiguration = aktDir.DirectoryName
                SaveSetting("AppExcel", "SectionExcel", "KeyExcelKonfiguration", ExcelpfadKonfiguration)

                Dim sheet As C1.C1Excel.XLSheet
                ' All output goes to the first sheet of the freshly cleared book.
                sheet = xcelBook.Sheets(0)
                sheet.Name = "Tabelle1"

                System.Windows.Forms.Application.DoEvents()
                Dim j As Integer = 0
                ' Widths are set by position in the column collection. EVA-DTS 5.0 uses six
                ' columns (number, display name, products, two prices, status) and 6.1 uses seven
                ' (three prices). Columns past the listed cases keep their width.
                If EvaState = newEvaState.Eva5_0 Then
                    Dim col As C1.C1Excel.XLColumn
                    col = sheet.Columns(6)
                    For Each col In sheet.Columns
                        Select Case j
                            Case 0
                                col.Width = 1400
                            Case 1
                                col.Width = 2100
                            Case 2
                                col.Width = 3400
                            Case 3
                                col.Width = 1400
                            Case 4
                                col.Width = 1400
                            Case 5
                                col.Width = 1800
                        End Select
                        j = j + 1
                    Next
                Else
                    Dim col As C1.C1Excel.XLColumn
                    col = sheet.Columns(7)
                    For Each col In sheet.Columns
                        Select Case j
                            Case 0
                                col.Width = 1400
                            Case 1
                                col.Width = 2100
                            Case 2
                                col.Width = 3400
                            Case 3
                                col.Width = 1400
                            Case 4
                                col.Width = 1400
                            Case 5
                                col.Width = 1400
                            Case 6
                                col.Width = 1800
                        End Select
                        j = j + 1
                    Next
                End If

                ' Rows per block and number of blocks depend on the machine type. For a type not
                ' listed here both stay 0, so the block loop below runs from 0 to -1 and only the
                ' title is written.
                If MachTyp = MACHTYPE_DEF.MT_HPE Then
                    If boolMitTouch Then
                        MaxZeilen = 29
                    Else
                        MaxZeilen = 10
                    End If
                    MaxAnzahlSpalten = 4
                ElseIf MachTyp = MACHTYPE_DEF.MT_SiCu Then
                    MaxZeilen = 16
                    MaxAnzahlSpalten = 1
                ElseIf MachTyp = MACHTYPE_DEF.MT_CIS Or MachTyp = MACHTYPE_DEF.MT_CVS Then
                    If WahlTyp = Wahl_Typen.Wahl_32 Then
                        MaxZeilen = 32
                        MaxAnzahlSpalten = 2
                    Else
                        MaxZeilen = 14
                        MaxAnzahlSpalten = 4
                    End If

                End If

                ' The progress bar advances 10 here, 1 per selection row, 10 before saving and 16
                ' after saving.
                statusdlg.prgStatus.Value += 10
                strProduktbezeichnung = MyResourcetext("ZuordnungHeader")
                If EvaState = newEvaState.Eva5_0 Then
                    strProduktbezeichnung = strProduktbezeichnung & " (Evadts 5.0)"
                Else
                    strProduktbezeichnung = strProduktbezeichnung & " (Evadts 6.1)"
                End If
                ' Title is the resource header text followed by the EVA-DTS version in
                ' parentheses.
                sheet(0, 0).SetValue(strProduktbezeichnung, stylTitel)
                ' Each pass writes a numbered heading, a caption row and MaxZeilen value rows,
                ' then leaves one blank row. The heading number is y + 1.
                For y As Integer = 0 To MaxAnzahlSpalten - 1

                    sheet(Startzeile, 0).SetValue(MyResourcetext("ZuordnungExcel0") & y + 1 & ":", stylHauptpunkt)
                    Startzeile = Startzeile + 1
                    sheet(Startzeile, 0).SetValue(MyResourcetext("ZuordnungExcel1"), stylColumnCaptionLeft)
                    sheet(Startzeile, 1).SetValue(MyResourcetext("ZuordnungExcel2"), stylColumnCaptionLeft)
                    sheet(Startzeile, 2).SetValue(MyResourcetext("ZuordnungExcel3"), stylColumnCaptionLeft)
                    If EvaState = newEvaState.Eva5_0 Then
                        sheet(Startzeile, 3).SetValue(MyResourcetext("ZuordnungExcel4"), stylColumnCaptionLeft)
                        sheet(Startzeile, 4).SetValue(MyResourcetext("ZuordnungExcel5"), stylColumnCaptionLeft)
                        sheet(Startzeile, 5).SetValue(MyResourcetext("ZuordnungExcel6"), stylColumnCaptionLeft)
                    Else
                        sheet(Startzeile, 3).SetValue(MyResourcetext("ZuordnungExcel5a"), stylColumnCaptionLeft)
                        sheet(Startzeile, 4).SetValue(MyResourcetext("ZuordnungExcel5b"), stylColumnCaptionLeft)
                        sheet(Startzeile, 5).SetValue(MyResourcetext("ZuordnungExcel5c"), stylColumnCaptionLeft)
                        sheet(Startzeile, 6).SetValue(MyResourcetext("ZuordnungExcel6"), stylColumnCaptionLeft)
                    End If
                    Startzeile = Startzeile + 1

                    Pos = k


                    ' Pos is the zero-based offset of the block's first selection in the
                    ' per-selection arrays. Example: CIS without 32 selections gives Pos 0, 15, 30
                    ' and 45 with 14 rows each, so the blocks show selections 1-14, 16-29, 31-44
                    ' and 46-59. With 32 selections, Pos 0 and 32 give 1-32 and 33-64.
                    Select Case y
                        Case 0
                            Pos = 0
                        Case 1
                            If WahlTyp = Wahl_Typen.Wahl_32 Then
                                Pos = 32
                            Else
                                If MaxAnzahlSpalten = 2 Then
                                    Pos = 30
                                Else
                                    Pos = 15
                                End If
                            End If
                        Case 2
                            Pos = 30
                        Case 3
                            Pos = 45
                    End Select

                    ' The printed number is k + Pos + 1, so the sheet numbers from one while the
                    ' arrays are read at k + Pos.
                    For k = 0 To MaxZeilen - 1
                        statusdlg.prgStatus.Value += 1
                        sheet(Startzeile, 0).SetValue(Convert.ToString(k + Pos + 1), stylValue)
                        sheet(Startzeile, 1).SetValue(StrDisplaybezeichnung(k + Pos), stylValue)
                        ' The slot assignment is read through NewWahlindex, while names, prices
                        ' and status are read at k + Pos directly.
                        strAuswahlNr = Schachtzuordnung(NewWahlindex(k + Pos))
                        strProduktkazDE = Nothing
                        ' The assignment string holds two-character codes, one product ID per
                        ' pair, so the loop runs length / 2 times.
                        For i = 0 To CInt(Len(Schachtzuordnung(NewWahlindex(k + Pos))) / 2) - 1
                            ' Parsing drops leading zeros before the ID becomes a dictionary key
                            ' again: "03" turns into 3 and is looked up as "3". A pair such as
                            ' "-1" parses as negative and is skipped by the test below.
                            ProduktkazID = Convert.ToInt16(strAuswahlNr.Substring(i * 2, 2))

                            If ProduktkazID >= 0 Then
                                If newKurzbezeichner.HGKurzbezeichner.ContainsKey(Convert.ToString(ProduktkazID)) Then
                                    strProduktkaz = newKurzbezeichner.HGKurzbezeichner.Item(Convert.ToString(ProduktkazID)).ProduktkurzbezeichnerDE
                                    ' strProduktkazDE starts as Nothing, which VB compares equal
                                    ' to an empty string. The first short name found therefore
                                    ' stands alone, and later ones are appended with "+", e.g. IDs
                                    ' 3 and 12 give "name3+name12". IDs without an entry are
                                    ' silently left out.
                                    If strProduktkazDE = String.Empty Then
                                        strProduktkazDE = strProduktkaz
                                    Else
                                        strProduktkazDE = strProduktkazDE & "+" & strProduktkaz
                                    End If
                                End If
                            End If
                        Next
                        ' If no ID was recognised, the products cell receives Nothing.
                        sheet(Startzeile, 2).SetValue(strProduktkazDE, stylValue)

                        ' Prices are written as text with the currency appended. Version 5.0 fills
                        ' two prices and status in columns 3-5, and 6.1 fills three prices and
                        ' status in columns 3-6, matching the captions above.
                        If EvaState = newEvaState.Eva5_0 Then
                            strPreisWert1 = StrPreis1(k + Pos) & " " & strWährung
                            strPreisWert2 = StrPreis2(k + Pos) & " " & strWährung
                            strStatus = WahlStatus(k + Pos)
                            sheet(Startzeile, 3).SetValue(strPreisWert1, stylValue)
                            sheet(Startzeile, 4).SetValue(strPreisWert2, stylValue)
                            sheet(Startzeile, 5).SetValue(strStatus, stylValue)
                        Else
                            strPreisWert1 = StrPreis1(k + Pos) & " " & strWährung
                            strPreisS2 = StrPreisListe1(k + Pos) & " " & strWährung
                            strPreisS3 = StrPreisListe2(k + Pos) & " " & strWährung
                            strStatus = WahlStatus(k + Pos)

                            sheet(Startzeile, 3).SetValue(strPreisWert1, stylValue)
                            sheet(Startzeile, 4).SetValue(strPreisS2, stylValue)
                            sheet(Startzeile, 5).SetValue(strPreisS3, stylValue)
                            sheet(Startzeile, 6).SetValue(strStatus, stylValue)
                        End If

                        Startzeile = Startzeile + 1
                    Next
                    ' Blank row separating the blocks.
                    Startzeile = Startzeile + 1
                    ' With touch, the loop variable is advanced once more, so only every second
                    ' group is written. Example: HPE with touch (4 groups, 29 rows) produces
                    ' blocks y = 0 and y = 2, i.e. selections 1-29 and 31-59, headed 1 and 3.
                    If boolMitTouch Then
                        y = y + 1
                    End If
                Next

                ' The extra section applies only to CIS and CVS when the MitBecherwerk setting is
                ' non-zero. It holds one fixed product selection and, under a further condition,
                ' one cup selection.
                If MachTyp = MACHTYPE_DEF.MT_CIS Or MachTyp = MACHTYPE_DEF.MT_CVS Then
                    If Not m_IData("MitBecherwerk").m_strValue = 0 Then
                        sheet(Startzeile, 0).SetValue(MyResourcetext("ZuordnungExcel8"), stylHauptpunkt)
                        Startzeile = Startzeile + 1
                        ' This caption row labels only the price and status columns; columns 0-2
                        ' stay empty.
                        If EvaState = newEvaState.Eva5_0 Then
                            sheet(Startzeile, 3).SetValue(MyResourcetext("ZuordnungExcel4"), stylColumnCaptionLeft)
                            sheet(Startzeile, 4).SetValue(MyResourcetext("ZuordnungExcel5"), stylColumnCaptionLeft)
                            sheet(Startzeile, 5).SetValue(MyResourcetext("ZuordnungExcel6"), stylColumnCaptionLeft)
                        Else
                            sheet(Startzeile, 3).SetValue(MyResourcetext("ZuordnungExcel5a"), stylColumnCaptionLeft)
                            sheet(Startzeile, 4).SetValue(MyResourcetext("ZuordnungExcel5b"), stylColumnCaptionLeft)
                            sheet(Startzeile, 5).SetValue(MyResourcetext("ZuordnungExcel5c"), stylColumnCaptionLeft)
                            sheet(Startzeile, 6).SetValue(MyResourcetext("ZuordnungExcel6"), stylColumnCaptionLeft)
                        End If
                        Startzeile = Startzeile + 1
                        Dim ProduktNr As Integer = 0
                        Dim BecherNr As Integer = 0
                        ' Fixed one-based selection numbers: 200 and 201 with 32 selections,
                        ' otherwise 15 and 61. The arrays are read at number - 1.
                        If WahlTyp = Wahl_Typen.Wahl_32 Then
                            ProduktNr = 200
                            BecherNr = 201
                        Else
                            ProduktNr = 15
                            BecherNr = 61
                        End If

                        sheet(Startzeile, 0).SetValue(Convert.ToString(ProduktNr), stylValue)
                        sheet(Startzeile, 1).SetValue(StrDisplaybezeichnung(ProduktNr - 1), stylValue)
                        ' Same pair decoding and "+" joining as in the block rows.
                        strProduktkazDE = Nothing
                        strAuswahlNr = Schachtzuordnung(NewWahlindex(ProduktNr - 1))

                        For i = 0 To CInt(Len(Schachtzuordnung(NewWahlindex(ProduktNr - 1))) / 2) - 1
                            ProduktkazID = Convert.ToInt16(strAuswahlNr.Substring(i * 2, 2))

                            If ProduktkazID >= 0 Then
                                If newKurzbezeichner.HGKurzbezeichner.ContainsKey(Convert.ToString(ProduktkazID)) Then
                                    strProduktkaz = newKurzbezeichner.HGKurzbezeichner.Item(Convert.ToString(ProduktkazID)).ProduktkurzbezeichnerDE
                                    If strProduktkazDE = String.Empty Then
                                        strProduktkazDE = strProduktkaz
                                    Else
                                        strProduktkazDE = strProduktkazDE & "+" & strProduktkaz
                                    End If
                                End If
                            End If
                        Next
                        sheet(Startzeile, 2).SetValue(strProduktkazDE, stylValue)

                        If EvaState = newEvaState.Eva5_0 Then
                            strPreisWert1 = StrPreis1(ProduktNr - 1) & " " & strWährung
                            strPreisWert2 = StrPreis2(ProduktNr - 1) & " " & strWährung
                            strStatus = WahlStatus(ProduktNr - 1)
                            sheet(Startzeile, 3).SetValue(strPreisWert1, stylValue)
                            sheet(Startzeile, 4).SetValue(strPreisWert2, stylValue)
                            sheet(Startzeile, 5).SetValue(strStatus, stylValue)
                        Else
                            strPreisWert1 = StrPreis1(ProduktNr - 1) & " " & strWährung
                            strPreisS2 = StrPreisListe1(ProduktNr - 1) & " " & strWährung
                            strPreisS3 = StrPreisListe2(ProduktNr - 1) & " " & strWährung
                            strStatus = WahlStatus(ProduktNr - 1)

                            sheet(Startzeile, 3).SetValue(strPreisWert1, stylValue)
                            sheet(Startzeile, 4).SetValue(strPreisS2, stylValue)
                            sheet(Startzeile, 5).SetValue(strPreisS3, stylValue)
                            sheet(Startzeile, 6).SetValue(strStatus, stylValue)
                        End If

                        'Becherwerk
                        If Not IsNothing(StrPreis1(BecherNr - 1)) Or m_IData("MitBecherwerk").m_strValue = 2 Then
                            ' The cup row is written when its first price is set or when
                            ' MitBecherwerk equals 2. It goes one row below the product row.
                            Startzeile = Startzeile + 1
                            sheet(Startzeile, 0).SetValue(Convert.ToString(BecherNr), stylValue)
                            sheet(Startzeile, 1).SetValue(StrDisplaybezeichnung(BecherNr - 1), stylValue)
                            strAuswahlNr = Schachtzuordnung(NewWahlindex(BecherNr - 1))
                            strProduktkazDE = Nothing

                            For i = 0 To CInt(Len(Schachtzuordnung(NewWahlindex(BecherNr - 1))) / 2) - 1
                                ProduktkazID = Convert.ToInt16(strAuswahlNr.Substring(i * 2, 2))

                                If ProduktkazID >= 0 Then
                                    If newKurzbezeichner.HGKurzbezeichner.ContainsKey(Convert.ToString(ProduktkazID)) Then
                                        strProduktkaz = newKurzbezeichner.HGKurzbezeichner.Item(Convert.ToString(ProduktkazID)).ProduktkurzbezeichnerDE
                                        If strProduktkazDE = String.Empty Then
                                            strProduktkazDE = strProduktkaz
                                        Else
                                            strProduktkazDE = strProduktkazDE & "+" & strProduktkaz
                                        End If
                                    End If
                                End If
                            Next
                            sheet(Startzeile, 2).SetValue(strProduktkazDE, stylValue)

                            If EvaState = newEvaState.Eva5_0 Then
                                strPreisWert1 = StrPreis1(BecherNr - 1) & " " & strWährung
                                strPreisWert2 = StrPreis2(BecherNr - 1) & " " & strWährung
                                strStatus = WahlStatus(BecherNr - 1)
                                sheet(Startzeile, 3).SetValue(strPreisWert1, stylValue)
                                sheet(Startzeile, 4).SetValue(strPreisWert2, stylValue)
                                sheet(Startzeile, 5).SetValue(strStatus, stylValue)
                            Else
                                strPreisWert1 = StrPreis1(BecherNr - 1) & " " & strWährung
                                strPreisS2 = StrPreisListe1(BecherNr - 1) & " " & strWährung
                                strPreisS3 = StrPreisListe2(BecherNr - 1) & " " & strWährung
                                strStatus = WahlStatus(BecherNr - 1)

                                sheet(Startzeile, 3).SetValue(strPreisWert1, stylValue)
                                sheet(Startzeile, 4).SetValue(strPreisS2, stylValue)
                                sheet(Startzeile, 5).SetValue(strPreisS3, stylValue)
                                sheet(Startzeile, 6).SetValue(strStatus, stylValue)
                            End If

                        End If

                    End If
                End If

                ' Lets the UI repaint the progress dialog before the file is written.
                System.Windows.Forms.Application.DoEvents()
                statusdlg.prgStatus.Value += 10

                ' An existing file is deleted before saving; overwriting was already confirmed in
                ' the file dialog.
                If System.IO.File.Exists(str_File) = True Then
                    System.IO.File.Delete(str_File)
                End If
                xcelBook.Save(str_File)
                statusdlg.prgStatus.Value += 16
                statusdlg.Close()

                ' The success message appears only when the save returned without an exception.
                MyMsg(MyResourcetext("Excelnachricht"), MsgBoxStyle.Information)

            End If



        Catch mCrash As Exception
            ' Closes the progress dialog and reports the error as a warning under
            ' "ExcelSchreibFehler"; no file message is shown.
            statusdlg.Close()
            Fehler.Meldung(Fehler.Art.Warnung, "ExcelSchreibFehler", mCrash.Message, mCrash.StackTrace)
        End Try
    End Sub

#End Region


#Region "Einstellungen_VisibleChanged"
    ''' <summary>
    ''' Runs when the settings panel becomes visible while blocked times are off ("0"). It asks in
    ''' German or English whether to switch them on. On Yes, the value is set to "1" and marked
    ''' modified, and the settings controls are enabled. Any other country code gets no prompt, so
    ''' nothing changes.
    ''' </summary>
    Private Sub Einstellungen_VisibleChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Einstellungen.VisibleChanged
        Try
            Dim strMsg As String = ""
            If Einstellungen.Visible = True Then
                ' When blocked times are already "1", no prompt is shown here.
                If SperrzeitenAktiv.m_strValue = "0" Then
                    If CountryCode = "Deutsch" Then
                        strMsg = MyMsg("Die Einstellungen können nur bearbeitet werden, wenn die Sperrzeiten " + _
                                       "im Installationsmenü auf 1(ein) gestellt werden!" + _
                                       "Sollen die Sperrzeiten jetzt auf 1(ein) gestellt werden?", _
                                        MsgBoxStyle.Question Or MsgBoxStyle.YesNo)
                    ElseIf CountryCode = "Englisch" Then
                        strMsg = MyMsg("The settings can only be processed, if the blocked times " + _
                                       "in the installation menu are set on 1(on)!" + _
                                       "Set blocked times to 1(on)?", _
                                        MsgBoxStyle.Question Or MsgBoxStyle.YesNo)
                    End If

                    ' MyMsg's answer is compared with vbYes; No leaves the setting and the
                    ' controls unchanged.
                    If strMsg = vbYes Then
                        SperrzeitenAktiv.m_bModified = True
                        SperrzeitenAktiv.m_strValue = "1"

                        ' Touch layout: each AnwahlTouch in the three selection panels receives
                        ' the current EVA-DTS state before its settings editor is enabled. Other
                        ' control types in the panels are skipped.
                        If boolMitTouch Then
                            For Each ctlXY As Control In Anwahl_Touch1.pnlWahlen.Controls
                                If TypeOf ctlXY Is AnwahlTouch Then
                                    CType(ctlXY, AnwahlTouch).Wahleinstellung1.EvaState = EvaState
                                    CType(ctlXY, AnwahlTouch).Wahleinstellung1.Enabled = True
                                End If
                            Next

                            For Each ctlXY As Control In Anwahl_Touch1.pnlZuwahlen.Controls
                                If TypeOf ctlXY Is AnwahlTouch Then
                                    CType(ctlXY, AnwahlTouch).Wahleinstellung1.EvaState = EvaState
                                    CType(ctlXY, AnwahlTouch).Wahleinstellung1.Enabled = True
                                End If
                            Next

                            For Each ctlXY As Control In Anwahl_Touch1.pnlEspresso.Controls
                                If TypeOf ctlXY Is AnwahlTouch Then
                                    CType(ctlXY, AnwahlTouch).Wahleinstellung1.EvaState = EvaState
                                    CType(ctlXY, AnwahlTouch).Wahleinstellung1.Enabled = True
                                End If
                            Next
                        Else
                            ' The classic layout enables the whole settings panel at once.
                            pnlEinstellungen.Enabled = True
                        End If

                    End If
                End If
            End If
        Catch ex As Exception
            ' Failures here are reported as a program abort under "KeinAutomat".
            Fehler.Meldung(Fehler.Art.ProgrammAbbruch, "KeinAutomat", ex.Message, ex.StackTrace)
        End Try
    End Sub
#End Region

#Region "ToolTip laden"
    ''' <summary>
    ''' Sets a tooltip on every checkbox in the two frames, using its TabIndex as the key into
    ''' HGKurzbezeichner. German descriptions are used for "Deutsch" and English ones for every
    ''' other country code.
    ''' </summary>
    Private Sub ToolTipSchächte()
        Try
            For Each ctlXY As Control In fraZuwahl.Controls
                If TypeOf ctlXY Is CheckBox Then
                    With CType(ctlXY, CheckBox)
                        If CountryCode = "Deutsch" Then
                            ' TabIndex is converted to a string key, so checkbox 7 reads entry
                            ' "7". An exception during lookup ends both loops, and checkboxes
                            ' after that one keep their previous tooltip.
                            ToolTipInfo.SetToolTip(ctlXY, newKurzbezeichner.HGKurzbezeichner.Item(Convert.ToString(.TabIndex)).BezeichnungDE)
                        Else
                            ToolTipInfo.SetToolTip(ctlXY, newKurzbezeichner.HGKurzbezeichner.Item(Convert.ToString(.TabIndex)).BezeichnungEN)
                        End If
                    End With
                End If
            Next

            For Each ctlXY As Control In fraProdukte.Controls
                If TypeOf ctlXY Is CheckBox Then
                    With CType(ctlXY, CheckBox)
                        If CountryCode = "Deutsch" Then
                            ToolTipInfo.SetToolTip(ctlXY, newKurzbezeichner.HGKurzbezeichner.Item(Convert.ToString(.TabIndex)).BezeichnungDE)
                        Else
                            ToolTipInfo.SetToolTip(ctlXY, newKurzbezeichner.HGKurzbezeichner.Item(Convert.ToString(.TabIndex)).BezeichnungEN)
                        End If
                    End With
                End If
            Next
        Catch ex As Exception
            ' Reported as a warning with an empty message key; the control stays usable.
            Fehler.Meldung(Fehler.Art.Warnung, "", ex.Message, ex.StackTrace)
        End Try
    End Sub
#End Region


#End Region

End Class
