' Writes hot-beverage dosing data to an .xls workbook, either one block for every displayable
' product or one block for the product chosen by Produktnummer. Both methods follow the same path.
' They read the variant and type name from m_IData and build cell styles. They then ask for a
' target file through SaveFileDialog1 and remember its folder. Next they fill the first sheet, set
' print options, replace any existing file and save. For each product, Export_Wertelesen fills an
' ExportProduct, which then yields a title row, a header row, one row per motor and closing total
' rows, with the layout chosen by machTyp. A Status form shows progress and is closed on both
' success and failure.
Option Strict Off
Option Explicit On
Imports BasisModul.DataObjAccess
Imports C1.C1Excel
Imports System.IO
Imports BasisModul.CIData
Imports FehlerMeldung
Imports System.Drawing.Image
Imports Microsoft.VisualBasic.Compatibility.VB6

Partial Public Class DosierungHeiss
    Inherits System.Windows.Forms.UserControl

#Region "Heißgetränke Excel-Export"

    ''' <summary>
    ''' Gesamt-Daten aufschreiben
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub ExportOnExcelGesamt()
        ' Declared outside the Try so the Catch block can close and dispose the progress window,
        ' but only when it was actually created.
        Dim Status As Status = Nothing
        Try

            ' A single ExportProduct is reused for all products; it is handed to Export_Wertelesen
            ' before each product block is written.
            Dim myExportProduct As New ExportProduct

            Dim sDateiVorlage As String = GetPath() & "\Vorlage.xls"
            Dim ProductFinfo As FileInfo = New FileInfo(sDateiVorlage)

            ' Variante and strVariante are class fields, so reading them here also updates the
            ' control's state; strVariante ends up in the sheet's header line.
            Variante = m_IData("Variante")
            strVariante = Variante.m_strValue

            ' Version ermitteln
            Dim strversion As String = m_IData.m_typ.Name

            ' The progress window is created before the dialog but only shown after the user
            ' confirms a file name.
            Status = New Status
            ' All styles are bound to this book, so they can only be applied to cells of sb.
            Dim sb As New C1XLBook
            Dim styleBold As New XLStyle(sb)
            styleBold.Font = New Font("Arial", 11, FontStyle.Bold Or FontStyle.Underline)
            styleBold.ForeColor = Color.Black

            Dim styleStandardBold As New XLStyle(sb)
            styleStandardBold.Font = New Font("Arial", 10, FontStyle.Bold)
            styleStandardBold.ForeColor = Color.Black

            Dim styleTitel As New XLStyle(sb)
            styleTitel.Font = New Font("Arial", 10, FontStyle.Bold)
            styleTitel.ForeColor = Color.Black
            styleTitel.BackColor = Color.LightGray

            Dim styleStandard As New XLStyle(sb)
            styleStandard.Font = New Font("Arial", 10, FontStyle.Regular)
            styleStandard.ForeColor = Color.Black

            Dim styleBorder As New XLStyle(sb)
            styleBorder.Font = New Font("Arial", 10, FontStyle.Regular)
            styleBorder.ForeColor = Color.Black
            styleBorder.SetBorderStyle(XLLineStyleEnum.Thin)

            sb.Clear()

            ' Benutzerdialog anzeigen
            SaveFileDialog1.Filter = "Exceldatei (*.xls)|*.xls|All files (*.*)|*.*"
            SaveFileDialog1.FilterIndex = 1
            SaveFileDialog1.OverwritePrompt = True
            SaveFileDialog1.RestoreDirectory = False
            SaveFileDialog1.InitialDirectory = ExcelpfadKonfiguration
            ' Everything that writes a file happens inside this branch; cancelling the dialog
            ' leaves the method without output and without showing Status.
            If SaveFileDialog1.ShowDialog() = DialogResult.OK Then

                'Sheet erzeugen
                Status.Show()

                Dim ProductFileinfo As FileInfo = New FileInfo(SaveFileDialog1.FileName)
                Dim ProductFilename As String = SaveFileDialog1.FileName

                ' Pfad speichern
                ExcelpfadKonfiguration = ProductFileinfo.DirectoryName
                ' The chosen folder becomes the next InitialDirectory within this session and is
                ' also stored with the VB SaveSetting function under AppExcel/SectionExcel for
                ' later sessions.
                SaveSetting("AppExcel", "SectionExcel", "KeyExcelKonfiguration", ExcelpfadKonfiguration)

                Dim xls As XLSheet = sb.Sheets(0)
                xls.Name = "Tabelle1"

                ' Lets pending window messages run so the freshly shown Status window can paint
                ' before the sheet is filled.
                Application.DoEvents()

                ' Spaltenbreite anpassen
                Dim Columnenindex As Integer = 0
                Dim xlc As XLColumn = xls.Columns(8)
                ' Widths are set by position: column 0 gets 2875, columns 1–4 and 7 get 1230, and
                ' columns 5–6 get 1730; any further columns keep their default width.
                For Each xlSpalte As XLColumn In xls.Columns
                    Select Case Columnenindex
                        Case 0
                            xlSpalte.Width = 2875
                        Case 1, 2, 3, 4
                            xlSpalte.Width = 1230
                        Case 5, 6
                            xlSpalte.Width = 1730
                        Case 7
                            xlSpalte.Width = 1230
                    End Select
                    Columnenindex = Columnenindex + 1
                Next

                Dim oColor As Color

                ' Row 0 holds one header line made of four resource labels followed by
                ' Filebezeichnung, the type name, the variant and Datum, separated by wide runs of
                ' spaces.
                xls(0, 0).SetValue(MyResourcetext("DosierungExcel1") & " " & Filebezeichnung & "         " & MyResourcetext("DosierungExcel2") & " " & strversion & "         " & MyResourcetext("DosierungExcel3") & " " & strVariante & "         " & MyResourcetext("DosierungExcel4") & " " & Datum, styleBold)

                ' YPos is advanced by 2 before each product, so the first title lands on row 2 and
                ' every block is separated from the previous one by an empty row.
                Dim YPos As Integer = 0
                status.prgStatus.Maximum = AnzProdukte
                For i As Integer = 0 To AnzProdukte
                    ' Entries whose display text is "???", "BE" or empty are skipped entirely,
                    ' including their progress update.
                    If Produktanzeige(i) <> "???" And Produktanzeige(i) <> "BE" And Produktanzeige(i) <> String.Empty Then

                        ' The display index is offset by 15 to get the product number, e.g. i = 3
                        ' reads product 18; ExportOnExcelProdukt applies the inverse,
                        ' Produktnummer - 15.
                        Export_Wertelesen(myExportProduct, i + 15)

                        YPos = YPos + 2
                        xls(YPos, 0).SetValue(Produktanzeige(i), styleTitel)

                        ' Machines other than SiCu get an eight-column block (WZ, LZ, DZ,
                        ' quantity, XDZ, extra quantity and optionally SeqIdx); SiCu gets a
                        ' four-column block with WZ, quantity and DZ.
                        If machTyp <> MACHTYPE_DEF.MT_SiCu Then
                            For XPos As Integer = 1 To 7
                                ' Writing Nothing with the title style extends the grey title
                                ' background across the otherwise empty cells of the title row.
                                xls(YPos, XPos).SetValue(Nothing, styleTitel)
                            Next

                            YPos = YPos + 1 ' nächte Zeile
                            xls(YPos, 1).SetValue("WZ [s]", styleStandardBold)
                            xls(YPos, 2).SetValue("LZ [s]", styleStandardBold)
                            xls(YPos, 3).SetValue("DZ [%]", styleStandardBold)
                            xls(YPos, 4).SetValue(myExportProduct.MengeStr, styleStandardBold)
                            xls(YPos, 5).SetValue("XDZ", styleStandardBold)
                            xls(YPos, 6).SetValue(myExportProduct.ExtraMengeStr, styleStandardBold)
                            ' The SeqIdx heading in column 7 is added only for CVT, CVT_KP, HBU
                            ' and HPE machines.
                            If machTyp = MACHTYPE_DEF.MT_CVT _
                            Or machTyp = MACHTYPE_DEF.MT_CVT_KP _
                            Or machTyp = MACHTYPE_DEF.MT_HBU _
                            Or machTyp = MACHTYPE_DEF.MT_HPE Then
                                xls(YPos, 7).SetValue("SeqIdx", styleStandardBold)
                            End If
                            YPos = YPos + 1 ' nächte Zeile

                            'Vordosierung anzeigen
                            If myExportProduct.ProduktTyp = 0 And (machTyp = MACHTYPE_DEF.MT_CFS Or machTyp = MACHTYPE_DEF.MT_CFT) Then
                                Dim strMischPhase As String = myExportProduct.VordosierStr

                                xls(YPos, 0).SetValue(strMischPhase, styleStandard)
                                xls(YPos, 1).SetValue("---", styleStandard)
                                xls(YPos, 2).SetValue(String.Format("{0:0.0}", myExportProduct.Vordosierlaufzeit / 10), styleStandard)
                                xls(YPos, 3).SetValue("---", styleStandard)
                                ' The pre-dosing water quantity is formatted without decimals and
                                ' suffixed with " ml".
                                xls(YPos, 4).SetValue(String.Format("{0:0} ml", myExportProduct.Vordosierwassermenge), styleStandard)
                                xls(YPos, 5).SetValue("---", styleStandard)
                                xls(YPos, 6).SetValue("---", styleStandard)
                                YPos = YPos + 1 ' nächte Zeile
                            End If
                        Else
                            For XPos As Integer = 1 To 3
                                xls(YPos, XPos).SetValue(Nothing, styleTitel)
                            Next
                            YPos = YPos + 1 ' nächte Zeile
                            xls(YPos, 1).SetValue("WZ [s]", styleStandardBold)
                            xls(YPos, 2).SetValue(myExportProduct.MengeStr, styleStandardBold)
                            xls(YPos, 3).SetValue("DZ [%]", styleStandardBold)
                            YPos = YPos + 1 ' nächte Zeile
                        End If

                        ' Remembers whether any motor row was written; the total and Schwenkarm
                        ' rows are only produced when at least one motor is in use.
                        Dim bProduktGefunden As Boolean = False
                        ' XPos runs over motor indices 0 through AnzMotoren inclusive; each motor
                        ' not set to WV_DUMMY gets exactly one row at the current YPos, which is
                        ' then advanced here.
                        For XPos As Integer = 0 To AnzMotoren
                            If myExportProduct.Motornummer(XPos) <> WV_DUMMY Then
                                If machTyp <> MACHTYPE_DEF.MT_SiCu Then
                                    ' Spalte=0
                                    ExportProdukt(myExportProduct, xls, XPos, YPos)
                                Else
                                    ExportProdukt_SielCup(myExportProduct, xls, XPos, YPos)
                                End If
                                YPos = YPos + 1 ' nächte Zeile
                                bProduktGefunden = True
                            End If
                        Next

                        If bProduktGefunden Then
                            If machTyp <> MACHTYPE_DEF.MT_SiCu Then
                                ' The water-sum row sits directly below the last motor row, with
                                ' its label in column 0 and the total in column 4. For type-0
                                ' products on CFS or CFT, three pressure rows follow, each with
                                ' its label and hPa unit in column 0 and the value in column 1.
                                xls(YPos, 0).SetValue(myExportProduct.WaterSumStr, styleStandardBold) ' Anwendung nach SP Update 09.10.2017 
                                xls(YPos, 4).SetValue(String.Format("{0} ml", myExportProduct.WaterSum), styleStandardBold) ' Anwendung nach SP Update 09.10.2017

                                ' Druckwerte ausgeben
                                If myExportProduct.ProduktTyp = 0 And (machTyp = MACHTYPE_DEF.MT_CFS Or machTyp = MACHTYPE_DEF.MT_CFT) Then
                                    YPos = YPos + 1 ' nächte Zeile
                                    xls(YPos, 0).SetValue(String.Format("{0} [hPa]", myExportProduct.Druckwert1Str), styleStandard) ' Druck 1
                                    xls(YPos, 1).SetValue(String.Format("{0}", myExportProduct.Druckwert1), styleStandard)

                                    YPos = YPos + 1 ' nächte Zeile
                                    xls(YPos, 0).SetValue(String.Format("{0} [hPa]", myExportProduct.Druckwert2Str), styleStandard) ' Druck 2
                                    xls(YPos, 1).SetValue(String.Format("{0}", myExportProduct.Druckwert2), styleStandard)

                                    YPos = YPos + 1 ' nächte Zeile
                                    xls(YPos, 0).SetValue(String.Format("{0} [hPa]", myExportProduct.Druckwert3Str), styleStandard) ' Druck 3
                                    xls(YPos, 1).SetValue(String.Format("{0}", myExportProduct.Druckwert3), styleStandard)
                                End If

                                ' Moves past the last total or pressure row so the Schwenkarm row
                                ' below does not overwrite it; for SiCu this step is absent and
                                ' the Schwenkarm row follows the motor rows directly.
                                YPos = YPos + 1 ' nächte Zeile
                            End If

                            ' The Schwenkarm label gets a " WZ[s]" suffix only on CFS, CIS, CVS
                            ' and SiCu machines; the wait time in column 1 is written in both
                            ' cases.
                            If machTyp <> MACHTYPE_DEF.MT_CFS _
                           And machTyp <> MACHTYPE_DEF.MT_CIS _
                           And machTyp <> MACHTYPE_DEF.MT_CVS _
                           And machTyp <> MACHTYPE_DEF.MT_SiCu Then
                                xls(YPos, 0).SetValue(String.Format("{0}", myExportProduct.SchwenkarmStr), styleStandard)
                            Else
                                xls(YPos, 0).SetValue(String.Format("{0} WZ[s]", myExportProduct.SchwenkarmStr), styleStandard)
                            End If

                            xls(YPos, 1).SetValue((Convert.ToString(myExportProduct.Schwenkarmwartezeit)), styleStandard)
                        End If
                        ' Progress reflects the display index of the last exported product, so
                        ' skipped entries make the bar jump.
                        Status.prgStatus.Value = i          'Fortschritt übernehmen
                    End If
                Next

                Application.DoEvents()

                ' Druckeinstellungen
                xls.PrintSettings.Landscape = True              '  Querdruck
                ' Print settings are stored in the saved workbook: landscape orientation on A4
                ' paper.
                xls.PrintSettings.PaperKind = System.Drawing.Printing.PaperKind.A4 ' DIN A4

                ' Datei löschen wenn vorhanden
                If File.Exists(ProductFilename) Then
                    ' The user already confirmed overwriting in the dialog, so an existing file is
                    ' removed before saving the new book under the same name.
                    File.Delete(ProductFilename)
                End If
                sb.Save(ProductFilename)

                'Meldung Ausgabe fertig
                Status.Close()
                ' Status is closed before the completion message so the message box is not hidden
                ' behind the progress window.
                MyMsg(MyResourcetext("Excelnachricht"), MsgBoxStyle.Information)
            End If
        Catch ex As Exception
            ' Any failure, whether from reading values, filling cells, deleting or saving, ends
            ' here; the progress window is closed and disposed, and the exception text and stack
            ' are reported as a warning.
            If Status IsNot Nothing Then
                Status.Close()
                Status.Dispose()
            End If
            Fehler.Meldung(Fehler.Art.Warnung, "ExcelFehler", ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Die Daten für ein Produkt aufschreiben
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub ExportOnExcelProdukt()
        ' Same pattern as in ExportOnExcelGesamt: kept outside the Try so the Catch can clean it
        ' up if it exists.
        Dim Status As Status = Nothing
        Try
            ' Only one product is exported, so this ExportProduct is filled once by
            ' Export_Wertelesen.
            Dim myExportProduct As New ExportProduct

            Dim sDateiVorlage As String = GetPath() & "\Vorlage.xls"
            Dim ProductFinfo As FileInfo = New FileInfo(sDateiVorlage)

            ' Variante
            Variante = m_IData("Variante")
            strVariante = Variante.m_strValue

            ' Version ermitteln
            Dim strversion As String = m_IData.m_typ.Name

            Status = New Status
            Dim sb As New C1XLBook
            Dim styleBold As New XLStyle(sb)
            styleBold.Font = New Font("Arial", 11, FontStyle.Bold Or FontStyle.Underline)
            styleBold.ForeColor = Color.Black

            Dim styleStandardBold As New XLStyle(sb)
            styleStandardBold.Font = New Font("Arial", 10, FontStyle.Bold)
            styleStandardBold.ForeColor = Color.Black

            Dim styleTitel As New XLStyle(sb)
            styleTitel.Font = New Font("Arial", 10, FontStyle.Bold)
            styleTitel.ForeColor = Color.Black
            styleTitel.BackColor = Color.LightGray

            Dim styleStandard As New XLStyle(sb)
            styleStandard.Font = New Font("Arial", 10, FontStyle.Regular)
            styleStandard.ForeColor = Color.Black

            Dim styleBorder As New XLStyle(sb)
            styleBorder.Font = New Font("Arial", 10, FontStyle.Regular)
            styleBorder.ForeColor = Color.Black
            styleBorder.SetBorderStyle(XLLineStyleEnum.Thin)

            sb.Clear()

            ' Benutzerdialog anzeigen
            SaveFileDialog1.Filter = "Exceldatei (*.xls)|*.xls|All files (*.*)|*.*"
            SaveFileDialog1.FilterIndex = 1
            SaveFileDialog1.OverwritePrompt = True
            SaveFileDialog1.RestoreDirectory = False
            SaveFileDialog1.InitialDirectory = ExcelpfadKonfiguration
            ' As in the full export, cancelling the dialog writes nothing.
            If SaveFileDialog1.ShowDialog() = DialogResult.OK Then

                'Sheet erzeugen
                Status.Show()
                ' Progress here advances in fixed steps rather than against a product count. With
                ' 5 motors (AnzMotoren = 4) and a start at 0, it goes 10, 20, 30, then 31–35, is
                ' forced to 80, then 90 and 100.
                Status.prgStatus.Value += 10

                Dim ProductFileinfo As FileInfo = New FileInfo(SaveFileDialog1.FileName)
                Dim ProductFilename As String = SaveFileDialog1.FileName

                ' Pfad speichern
                ExcelpfadKonfiguration = ProductFileinfo.DirectoryName
                ' Stores the folder under the same settings key as the full export, so both
                ' exports share one remembered directory.
                SaveSetting("AppExcel", "SectionExcel", "KeyExcelKonfiguration", ExcelpfadKonfiguration)

                Dim xls As XLSheet = sb.Sheets(0)
                xls.Name = "Tabelle1"

                Application.DoEvents()

                ' Spaltenbreite anpassen
                Dim Columnenindex As Integer = 0
                Dim xlc As XLColumn = xls.Columns(8)
                Status.prgStatus.Value += 10
                ' Column widths match the full export so both files share the same layout.
                For Each xlSpalte As XLColumn In xls.Columns
                    Select Case Columnenindex
                        Case 0
                            xlSpalte.Width = 2875
                        Case 1, 2, 3, 4
                            xlSpalte.Width = 1230
                        Case 5, 6
                            xlSpalte.Width = 1730
                        Case 7
                            xlSpalte.Width = 1230
                    End Select
                    Columnenindex = Columnenindex + 1
                Next

                Dim oColor As Color

                ' Prüfen ob Produkt angezeigt werden soll
                If Produktanzeige(Produktnummer - 15) <> "???" And Produktanzeige(Produktnummer - 15) <> "BE" And Produktanzeige(Produktnummer - 15) <> String.Empty Then

                    ' Unlike the display index used for the lookup, Export_Wertelesen receives
                    ' Produktnummer itself, the same value the full export passes as i + 15.
                    Export_Wertelesen(myExportProduct, Produktnummer)
                    Status.prgStatus.Value += 10

                    Dim iProduktNr As Integer = Produktnummer - 15
                    Dim YPos As Integer = 0
                    ' This export has no header line; the product title occupies row 0 directly.
                    xls(YPos, 0).SetValue(Produktanzeige(iProduktNr), styleTitel)
                    ' Menge ausgeben
                    If machTyp <> MACHTYPE_DEF.MT_SiCu Then
                        For XPos As Integer = 1 To 7
                            xls(YPos, XPos).SetValue(Nothing, styleTitel)
                        Next

                        YPos = YPos + 1 ' nächte Zeile
                        xls(YPos, 1).SetValue("WZ [s]", styleStandardBold)
                        xls(YPos, 2).SetValue("LZ [s]", styleStandardBold)
                        xls(YPos, 3).SetValue("DZ [%]", styleStandardBold)
                        xls(YPos, 4).SetValue(myExportProduct.MengeStr, styleStandardBold)
                        xls(YPos, 5).SetValue("XDZ", styleStandardBold)
                        xls(YPos, 6).SetValue(myExportProduct.ExtraMengeStr, styleStandardBold)
                        If machTyp = MACHTYPE_DEF.MT_CVT _
                        Or machTyp = MACHTYPE_DEF.MT_CVT_KP _
                        Or machTyp = MACHTYPE_DEF.MT_HBU _
                        Or machTyp = MACHTYPE_DEF.MT_HPE Then
                            xls(YPos, 7).SetValue("SeqIdx", styleStandardBold)
                        End If
                        YPos = YPos + 1 ' nächte Zeile

                        'Vordosierung anzeigen
                        If myExportProduct.ProduktTyp = 0 And (machTyp = MACHTYPE_DEF.MT_CFS Or machTyp = MACHTYPE_DEF.MT_CFT) Then
                            Dim strMischPhase As String = myExportProduct.VordosierStr

                            xls(YPos, 0).SetValue(strMischPhase, styleStandard)
                            xls(YPos, 1).SetValue("---", styleStandard)
                            xls(YPos, 2).SetValue(String.Format("{0:0.0}", myExportProduct.Vordosierlaufzeit / 10), styleStandard)
                            xls(YPos, 3).SetValue("---", styleStandard)
                            xls(YPos, 4).SetValue(String.Format("{0:0} ml", myExportProduct.Vordosierwassermenge), styleStandard)
                            xls(YPos, 5).SetValue("---", styleStandard)
                            xls(YPos, 6).SetValue("---", styleStandard)
                            YPos = YPos + 1 ' nächte Zeile
                        End If
                    Else
                        For XPos As Integer = 1 To 3
                            xls(YPos, XPos).SetValue(Nothing, styleTitel)
                        Next
                        YPos = YPos + 1 ' nächte Zeile
                        xls(YPos, 1).SetValue("WZ [s]", styleStandardBold)
                        xls(YPos, 2).SetValue(myExportProduct.MengeStr, styleStandardBold)
                        xls(YPos, 3).SetValue("DZ [%]", styleStandardBold)
                        YPos = YPos + 1 ' nächte Zeile
                    End If

                    Dim bProduktGefunden As Boolean = False
                    ' Progress advances once per motor index, whether or not that motor is in use.
                    For XPos As Integer = 0 To AnzMotoren
                        Status.prgStatus.Value += 1
                        If myExportProduct.Motornummer(XPos) <> WV_DUMMY Then
                            If machTyp <> MACHTYPE_DEF.MT_SiCu Then
                                ' Spalte=0
                                ExportProdukt(myExportProduct, xls, XPos, YPos)
                            Else
                                ExportProdukt_SielCup(myExportProduct, xls, XPos, YPos)
                            End If
                            YPos = YPos + 1 ' nächte Zeile
                            bProduktGefunden = True
                        End If
                    Next

                    ' Forces progress to a fixed 80 after the motor rows, whatever value the
                    ' per-motor steps reached.
                    status.prgStatus.Value = 80     ' 80% Fortschritt

                    If bProduktGefunden Then
                        ' Total and pressure rows are laid out exactly as in the full export and
                        ' are likewise skipped for SiCu.
                        If machTyp <> MACHTYPE_DEF.MT_SiCu Then
                            xls(YPos, 0).SetValue(myExportProduct.WaterSumStr, styleStandardBold) ' Anwendung nach SP Update 09.10.2017
                            xls(YPos, 4).SetValue(String.Format("{0} ml", myExportProduct.WaterSum), styleStandardBold) ' Anwendung nach SP Update 09.10.2017

                            ' Druckwerte ausgeben
                            If myExportProduct.ProduktTyp = 0 And (machTyp = MACHTYPE_DEF.MT_CFS Or machTyp = MACHTYPE_DEF.MT_CFT) Then
                                YPos = YPos + 1 ' nächte Zeile
                                xls(YPos, 0).SetValue(String.Format("{0} [hPa]", myExportProduct.Druckwert1Str), styleStandard) ' Druck 1
                                xls(YPos, 1).SetValue(String.Format("{0}", myExportProduct.Druckwert1), styleStandard)

                                YPos = YPos + 1 ' nächte Zeile
                                xls(YPos, 0).SetValue(String.Format("{0} [hPa]", myExportProduct.Druckwert2Str), styleStandard) ' Druck 2
                                xls(YPos, 1).SetValue(String.Format("{0}", myExportProduct.Druckwert2), styleStandard)

                                YPos = YPos + 1 ' nächte Zeile
                                xls(YPos, 0).SetValue(String.Format("{0} [hPa]", myExportProduct.Druckwert3Str), styleStandard) ' Druck 3
                                xls(YPos, 1).SetValue(String.Format("{0}", myExportProduct.Druckwert3), styleStandard)
                            End If

                            YPos = YPos + 1 ' nächte Zeile
                        End If
                        ' Schwenkarm anzeigen
                        If machTyp <> MACHTYPE_DEF.MT_CFS _
                      And machTyp <> MACHTYPE_DEF.MT_CIS _
                      And machTyp <> MACHTYPE_DEF.MT_CVS _
                      And machTyp <> MACHTYPE_DEF.MT_SiCu Then
                            xls(YPos, 0).SetValue(String.Format("{0}", myExportProduct.SchwenkarmStr), styleStandard)
                        Else
                            xls(YPos, 0).SetValue(String.Format("{0} WZ[s]", myExportProduct.SchwenkarmStr), styleStandard)
                        End If

                        xls(YPos, 1).SetValue((Convert.ToString(myExportProduct.Schwenkarmwartezeit)), styleStandard)
                        Status.prgStatus.Value += 10
                    End If
                    YPos = YPos + 2 ' nächte Zeile
                End If
                Status.prgStatus.Value += 10

                Application.DoEvents()

                ' Druckeinstellungen
                xls.PrintSettings.Landscape = True              '  Querdruck
                ' Landscape A4 print settings are saved with the workbook, as in the full export.
                xls.PrintSettings.PaperKind = System.Drawing.Printing.PaperKind.A4 ' DIN A4

                ' Datei löschen wenn vorhanden
                If File.Exists(ProductFilename) Then
                    ' Deleting the confirmed target first means Save always creates a new file
                    ' under that name.
                    File.Delete(ProductFilename)
                End If
                sb.Save(ProductFilename)

                'Meldung Ausgabe fertig
                Status.Close()
                MyMsg(MyResourcetext("Excelnachricht"), MsgBoxStyle.Information)

            End If

        Catch ex As Exception
            ' The same cleanup and warning report as in the full export apply to any exception in
            ' this method.
            If Status IsNot Nothing Then
                Status.Close()
                Status.Dispose()
            End If
            Fehler.Meldung(Fehler.Art.Warnung, "ExcelFehler", ex.Message, ex.StackTrace)
        End Try
    End Sub

#End Region

End Class
