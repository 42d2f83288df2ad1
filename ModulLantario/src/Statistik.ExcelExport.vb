' Exports whichever statistics or journal view is currently visible in the dialog to a
' single-sheet Excel workbook. OnDataExport builds a set of cell styles and asks for a target
' file. It then walks a chain of visibility checks on tab pages and frames, so at most one view is
' written, and copies that view's list views row by row into the sheet while a running row index w
' tracks the next free row. A separate Status form shows progress, with its maximum sized from the
' row counts of the chosen view. The chosen folder is remembered in ExcelpfadStatistik and in the
' per-user settings, and any exception is reported before the partly built workbook is still
' saved.
Option Strict Off
Option Explicit On
Imports C1.C1Excel
Imports BasisModul
Imports Microsoft.Win32
Imports Microsoft.VisualBasic.Compatibility
Partial Public Class Statistik

	Inherits BasisDialog


    ''' <summary>
        ''' Sucht für den angegebenen Automaten einen Speicherpfad im Arbeitsverzeichnis
        ''' und speichert die Daten im .xls-Format.
        ''' </summary>
        Public Overrides Sub OnDataExport()

            ' Created before the Try so that both the normal path and the Catch block can close
            ' it; it is only shown once the user has confirmed a target file.
            Dim ProgressForm As New Status

            'Workbook bereitstellen
            Dim objMappe As New C1XLBook
            'Style für Überschriften bereitstellen
            Dim styUeberschrift As New XLStyle(objMappe)
            ' Headline style, 14 pt bold and underlined; every view puts its headline with this
            ' style into row 0 of the sheet.
            styUeberschrift.Font = New System.Drawing.Font("Arial", 14, System.Drawing.FontStyle.Underline Or System.Drawing.FontStyle.Bold)
            styUeberschrift.ForeColor = System.Drawing.Color.Black
            'Style für Titelzeilen bereitstellen
            Dim styTitelzeile As New XLStyle(objMappe)
            ' Section title style, one step smaller; each block of a view, such as the coin, token
            ' or note tables, starts with a row in this style.
            styTitelzeile.Font = New System.Drawing.Font("Arial", 12, System.Drawing.FontStyle.Underline Or System.Drawing.FontStyle.Bold)
            styTitelzeile.ForeColor = System.Drawing.Color.Black
            'Style für Tabellenköpfe bereitstellen
            Dim styKopfzeile As New XLStyle(objMappe)
            ' Column header style with grey fill and thin borders, used for list view column
            ' captions and for the label cells of the money-value totals.
            styKopfzeile.Font = New System.Drawing.Font("Arial", 11, System.Drawing.FontStyle.Bold)
            styKopfzeile.ForeColor = System.Drawing.Color.Black
            styKopfzeile.BackColor = System.Drawing.Color.LightGray
            styKopfzeile.SetBorderStyle(XLLineStyleEnum.Thin)
            ' Same as the header style but centred in both directions; used only for the three
            ' merged group captions above the Anwahl columns, so the text sits across both merged
            ' cells.
            Dim styKopfzeileZentriert As New XLStyle(objMappe)
            styKopfzeileZentriert.Font = New System.Drawing.Font("Arial", 11, System.Drawing.FontStyle.Bold)
            styKopfzeileZentriert.ForeColor = System.Drawing.Color.Black
            styKopfzeileZentriert.BackColor = System.Drawing.Color.LightGray
            styKopfzeileZentriert.AlignHorz = XLAlignHorzEnum.Center
            styKopfzeileZentriert.AlignVert = XLAlignVertEnum.Center
            styKopfzeileZentriert.SetBorderStyle(XLLineStyleEnum.Thin)
            'Style für Detailzeilen bereitstellen
            Dim styDetailzeile As New XLStyle(objMappe)
            ' Plain 10 pt style with borders for every data cell copied from a list view or text
            ' box.
            styDetailzeile.Font = New System.Drawing.Font("Arial", 10, System.Drawing.FontStyle.Regular)
            styDetailzeile.SetBorderStyle(XLLineStyleEnum.Thin)
            'Style für fette Detailzeilen bereitstellen
            Dim styDetailzeileFett As New XLStyle(objMappe)
            ' Bold variant of the detail style, reserved for the sum rows written after the coin,
            ' token, note, selection, tube and sales tables.
            styDetailzeileFett.Font = New System.Drawing.Font("Arial", 10, System.Drawing.FontStyle.Bold)
            styDetailzeileFett.SetBorderStyle(XLLineStyleEnum.Thin)
            'Workbook leeren()
            objMappe.Clear()

            ' w is the row cursor shared by all blocks of the chosen view: each block writes at w
            ' and then advances it, so the order of the blocks in the code is also their order in
            ' the sheet. Rows and columns are zero-based, with row 0 holding the headline.
            Dim w As Integer
            Dim intZaehler As Integer
            Dim strUeberschrift As String
            Dim ExcelVorlage As String
            Dim temppfad As System.IO.FileInfo
            Dim sfdTemp As System.IO.FileInfo
            Dim strZieldatei As String
            Dim objSheet As XLSheet
            ' Serves as the loop variable when column widths are set; whatever is assigned to it
            ' just before each For Each is replaced as soon as the loop starts.
            Dim clmAnzahl As XLColumn
            Dim intSpalte As Integer
            Dim intZeile As Integer
            ' Last column index exported for door openings; it depends on the controller variant.
            Dim intSpaltenini As Integer
            ' Current list view row being copied into the sheet.
            Dim zeileneintrag As ListViewItem

            ' Everything after the style setup runs inside this Try; any exception jumps to the
            ' Catch, which reports it and still saves the partial workbook.
            Try
                ' Lets pending window messages run so the dialog can repaint before the export
                ' work starts.
                Application.DoEvents()

                ' The machine number is read from m_IData by key; its m_strValue later becomes
                ' part of every headline.
                Automatennummer = m_IData("Automatennummer")

                ' Export only proceeds if one of these statistics or journal pages is visible;
                ' otherwise the Else branch at the end shows an information message and leaves
                ' without opening the save dialog.
                If tpStatistik.Visible _
                Or tpStatistik2.Visible _
                Or Verkäufe.Visible _
                Or Fehler_.Visible _
                Or Öffnungen.Visible _
                Or JournalKomplett.Visible Then

                    ExcelVorlage = GetPath() & "\Vorlage_Statistik.xls"
                    temppfad = New System.IO.FileInfo(ExcelVorlage)

                    'STATISTIKDATEN
                    'Alle Daten in eine Exceltabelle exportieren

                    SaveFileDialog1.Filter = "Exceldatei (*.xls)|*.xls|All files (*.*)|*.*"
                    ' Preselects the *.xls entry, which is the first filter pair in the string;
                    ' FilterIndex is one-based.
                    SaveFileDialog1.FilterIndex = 1
                    ' The overwrite confirmation happens in the dialog; the existing file is then
                    ' deleted explicitly once the dialog closes with OK.
                    SaveFileDialog1.OverwritePrompt = True
                    ' With RestoreDirectory off, the dialog does not reset the process's current
                    ' directory after it closes.
                    SaveFileDialog1.RestoreDirectory = False

                    ' Starts in the folder of the previous export, which is written back once a
                    ' file has been chosen.
                    SaveFileDialog1.InitialDirectory = ExcelpfadStatistik

                    ' Cancelling skips the whole export: no progress form, no file and no message.
                    If SaveFileDialog1.ShowDialog = DialogResult.OK Then

                        ' The progress form appears only after a file is chosen, so its bar covers
                        ' just the filling of the sheet.
                        ProgressForm.Show()

                        ' FileInfo is used only to obtain the directory of the chosen file.
                        sfdTemp = New System.IO.FileInfo(SaveFileDialog1.FileName)

                        strZieldatei = SaveFileDialog1.FileName

                        ' The user has already agreed to overwrite. The old file is removed before
                        ' the new workbook exists, so if the export fails later the previous
                        ' content is gone and the file holds only what the Catch manages to save.
                        If System.IO.File.Exists(strZieldatei) Then

                            System.IO.File.Delete(strZieldatei)

                        End If

                        ' Remembers the folder for this session and, through SaveSetting, in the
                        ' per-user Visual Basic settings under AppExcel, SectionExcel,
                        ' KeyExcelStatistik, so the dialog opens there next time.
                        ExcelpfadStatistik = sfdTemp.DirectoryName
                        SaveSetting("AppExcel", "SectionExcel", "KeyExcelStatistik", ExcelpfadStatistik)

                        ' Every view writes into this first sheet of the workbook, which is named
                        ' Tabelle1.
                        objSheet = objMappe.Sheets(0)
                        objSheet.Name = "Tabelle1"

                        Application.DoEvents()

                        ' The branches are tested in this order: the first statistics page takes
                        ' precedence over the second, and both over the journal page, so only one
                        ' view ends up in the file.
                        If tpStatistik.Visible Then

                            ' Widths are assigned by position: intZaehler counts the columns the
                            ' loop visits, and only positions 0 to 2 get a width here, while any
                            ' further column keeps its default.
                            intZaehler = 0
                            clmAnzahl = objSheet.Columns(3)

                            With objSheet
                                For Each clmAnzahl In objSheet.Columns
                                    Select Case intZaehler
                                        Case 0
                                            clmAnzahl.Width = 3800
                                        Case 1
                                            clmAnzahl.Width = 2100
                                        Case 2
                                            clmAnzahl.Width = 2100
                                    End Select
                                    intZaehler = intZaehler + 1
                                Next
                            End With

                            ' The headline joins page caption, machine number and EVA-DTS value
                            ' with separators, and goes into the top-left cell.
                            strUeberschrift = tpStatistik.Text.Trim & " - " & Automatennummer.m_strValue & " - Evadts: " & m_IData.mach_EVA

                            'Überschrift einfügen
                            objSheet(0, 0).SetValue(strUeberschrift, styUeberschrift)

                            'Titelzeile einfügen
                            objSheet(2, 0).SetValue(fraAutomatendaten.Text.Trim, styTitelzeile)

                            'Parameter einfügen
                            ProgressForm.prgStatus.Value = ProgressForm.prgStatus.Value + 10


                            ' Rows 3 to 13 list the machine parameters: display captions go in
                            ' column 0 here and the matching values in column 1 further down, so
                            ' each parameter must use the same row index in both lists.
                            objSheet(3, 0).SetValue(StatAutomatennummer.TextAnzeige.Trim, styDetailzeile)
                            objSheet(4, 0).SetValue(StatAutomatentyp.TextAnzeige.Trim, styDetailzeile)
                            objSheet(5, 0).SetValue(StatVariante.TextAnzeige.Trim, styDetailzeile)
                            objSheet(6, 0).SetValue(StatEvadts.TextAnzeige.Trim, styDetailzeile)
                            objSheet(7, 0).SetValue(StatLändercode.TextAnzeige.Trim, styDetailzeile)
                            objSheet(8, 0).SetValue(StatWährung.TextAnzeige.Trim, styDetailzeile)
                            objSheet(9, 0).SetValue(StatNachkomma.TextAnzeige.Trim, styDetailzeile)
                            objSheet(10, 0).SetValue(StatDatum.TextAnzeige.Trim, styDetailzeile)
                            objSheet(11, 0).SetValue(StatUhrzeit.TextAnzeige.Trim, styDetailzeile)
                            objSheet(12, 0).SetValue(statBetriebsstunden.TextAnzeige.Trim, styDetailzeile)
                            'Parameterhinweis einfügen

                            ProgressForm.prgStatus.Value = ProgressForm.prgStatus.Value + 10
                            objSheet(13, 0).SetValue(StatSpannung.TextAnzeige.Trim, styDetailzeile)


                            ' This branch advances the bar in fixed steps of 10; there are nine
                            ' such steps in total, reaching 90 before the final assignment of 100,
                            ' which stays in range as long as the bar keeps a maximum of 100.
                            ProgressForm.prgStatus.Value = ProgressForm.prgStatus.Value + 10

                            'Parameterwert einfügen
                            objSheet(3, 1).SetValue(StatAutomatennummer.TextWert, styDetailzeile)
                            objSheet(4, 1).SetValue(StatAutomatentyp.TextWert, styDetailzeile)
                            objSheet(5, 1).SetValue(StatVariante.TextWert, styDetailzeile)
                            objSheet(6, 1).SetValue(StatEvadts.TextWert, styDetailzeile)
                            objSheet(7, 1).SetValue(StatLändercode.TextWert, styDetailzeile)
                            objSheet(8, 1).SetValue(StatWährung.TextWert, styDetailzeile)
                            objSheet(9, 1).SetValue(StatNachkomma.TextWert, styDetailzeile)
                            objSheet(10, 1).SetValue(StatDatum.TextWert, styDetailzeile)
                            ProgressForm.prgStatus.Value = ProgressForm.prgStatus.Value + 10
                            objSheet(11, 1).SetValue(StatUhrzeit.TextWert, styDetailzeile)
                            ' Operating hours and, below, voltage are the only parameters whose
                            ' unit is appended to the value text, separated by a space.
                            objSheet(12, 1).SetValue(statBetriebsstunden.TextWert & " " & statBetriebsstunden.TextEinheit.Trim, styDetailzeile)
                            ProgressForm.prgStatus.Value = ProgressForm.prgStatus.Value + 10
                            objSheet(13, 1).SetValue(StatSpannung.TextWert & " " & StatSpannung.TextEinheit.Trim, styDetailzeile)
                            ProgressForm.prgStatus.Value = ProgressForm.prgStatus.Value + 10

                            ' For the HG controller two more parameter rows follow: filter at row
                            ' 14 and service at row 15, after which w jumps to 17, leaving row 16
                            ' empty. Other variants start the next block at row 15, leaving row 14
                            ' empty.
                            If Steuerungsvariante = TypSteuerung.HG Then

                                w = 14

                                'weitere Infos
                                objSheet(w, 0).SetValue(StatFilter.TextAnzeige.Trim, styDetailzeile)
                                objSheet(w, 1).SetValue(StatFilter.TextWert, styDetailzeile)

                                w = w + 1

                                'weitere Infos
                                objSheet(w, 0).SetValue(StatService.TextAnzeige.Trim, styDetailzeile)
                                objSheet(w, 1).SetValue(StatService.TextWert, styDetailzeile)

                                w = w + 2

                            Else

                                w = 15

                            End If

                            'Allgemeine Verkaufsdaten

                            'Titelzeile einfügen
                            objSheet(w, 0).SetValue(fraAllgVerk.Text.Trim, styTitelzeile)
                            ' Section layout: title row at w, column captions on the next row,
                            ' then one row per list item.
                            w = w + 1

                            'Kopfzeilen einfügen
                            For intSpalte = 0 To lsvAllgVerk.Columns.Count - 1
                                ' One caption per list view column, so the table in the sheet is
                                ' as wide as the list view.
                                objSheet(w, intSpalte).SetValue(lsvAllgVerk.Columns(intSpalte).Text.Trim, styKopfzeile)
                            Next intSpalte

                            w = w + 1
                            ProgressForm.prgStatus.Value = ProgressForm.prgStatus.Value + 10
                            'Detailzeilen einfügen
                            For intZeile = 0 To lsvAllgVerk.Items.Count - 1

                                zeileneintrag = lsvAllgVerk.Items(intZeile)

                                ' SubItems(0) of a ListView item is the item text itself, so this
                                ' copies every column of the row, including the first.
                                For intSpalte = 0 To zeileneintrag.SubItems.Count - 1
                                    objSheet(w, intSpalte).SetValue(zeileneintrag.SubItems(intSpalte).Text.Trim, styDetailzeile)
                                Next intSpalte

                                w = w + 1

                            Next intZeile

                            ' Leaves one blank row between the sales table and the component
                            ' table.
                            w = w + 1
                            ProgressForm.prgStatus.Value = ProgressForm.prgStatus.Value + 10

                            'Allgemeine Komponentendaten

                            'Titelzeile einfügen
                            objSheet(w, 0).SetValue(fraAllgKomp.Text.Trim, styTitelzeile)
                            w = w + 1

                            'Kopfzeilen einfügen
                            For intSpalte = 0 To lsvAllgKomp.Columns.Count - 1
                                objSheet(w, intSpalte).SetValue(lsvAllgKomp.Columns(intSpalte).Text.Trim, styKopfzeile)
                            Next intSpalte
                            ProgressForm.prgStatus.Value = ProgressForm.prgStatus.Value + 10
                            w = w + 1

                            'Detailzeilen einfügen
                            For intZeile = 0 To lsvAllgKomp.Items.Count - 1

                                zeileneintrag = lsvAllgKomp.Items(intZeile)

                                For intSpalte = 0 To zeileneintrag.SubItems.Count - 1
                                    ' Unlike the block above, w is not advanced per item here; the
                                    ' row is computed as w plus the item index, and w is moved
                                    ' past the whole table afterwards.
                                    objSheet(w + intZeile, intSpalte).SetValue(zeileneintrag.SubItems(intSpalte).Text.Trim, styDetailzeile)
                                Next intSpalte

                            Next intZeile

                            ' Skips the component rows and adds a gap. Example: w = 25 with 3
                            ' items puts the rows at 25, 26 and 27 and sets w to 30, so rows 28
                            ' and 29 stay empty.
                            w = w + (lsvAllgKomp.Items.Count + 2)

                            ' Sets the bar to full at the end of this branch, regardless of the
                            ' steps made before.
                            ProgressForm.prgStatus.Value = 100

                        ElseIf tpStatistik2.Visible Then

                            '(Roh)-Geldwerte
                            'Progressbar einblenden
                            ProgressForm.prgStatus.Maximum = 0

                            ' The maximum starts at 0 and grows by the item count of each visible
                            ' money frame. The per-row steps in the Annahmen part below touch only
                            ' these same visible frames, so in that view the value ends exactly at
                            ' the maximum.
                            If fraMünzen.Visible Then
                                ProgressForm.prgStatus.Maximum = ProgressForm.prgStatus.Maximum + lsvMünzen.Items.Count
                            End If

                            If fraToken.Visible Then
                                ProgressForm.prgStatus.Maximum = ProgressForm.prgStatus.Maximum + lsvToken.Items.Count
                            End If

                            If fraBanknoten.Visible Then
                                ProgressForm.prgStatus.Maximum = ProgressForm.prgStatus.Maximum + lsvBanknoten.Items.Count
                            End If

                            'Überschrift einfügen
                            With objSheet(w, 0)
                                ' w has not been set on this path yet and still holds its initial
                                ' value 0, so this headline also lands in row 0.
                                .Style = styUeberschrift
                                strUeberschrift = tpStatistik2.Text.Trim & " - " & Automatennummer.m_strValue & " - Evadts: " & m_IData.mach_EVA
                                .Value = strUeberschrift
                            End With

                            ' Only one of the sub-views Annahmen, Anwahl and Tuben is exported,
                            ' tested in that order.
                            If Annahmen.Visible Then

                                intZaehler = 0
                                clmAnzahl = objSheet.Columns(3)
                                ' Each sub-view starts its content at row 2, leaving row 1 blank
                                ' under the headline.
                                w = 2

                                With objSheet
                                    ' Widths for the three columns used by the money tables.
                                    For Each clmAnzahl In objSheet.Columns
                                        Select Case intZaehler
                                            Case 0
                                                clmAnzahl.Width = 4370
                                            Case 1
                                                clmAnzahl.Width = 2800
                                            Case 2
                                                clmAnzahl.Width = 2800
                                        End Select
                                        intZaehler = intZaehler + 1
                                    Next
                                End With

                                '############## Begin Münzen ################################
                                If fraMünzen.Visible Then

                                    'Titelzeile einfügen
                                    objSheet(w, 0).SetValue(fraMünzen.Text.Trim, styTitelzeile)
                                    w = w + 1

                                    'Kopfzeilen einfügen
                                    For intSpalte = 0 To lsvMünzen.Columns.Count - 1
                                        objSheet(w, intSpalte).SetValue(lsvMünzen.Columns(intSpalte).Text.Trim, styKopfzeile)
                                    Next

                                    ' w is advanced before each row is written, so the first item
                                    ' lands directly under the caption row. Each item needs at
                                    ' least three sub-items, because columns 1 and 2 are read by
                                    ' index; fewer raise an exception that ends the export in the
                                    ' Catch.
                                    For intZeile = 0 To lsvMünzen.Items.Count - 1

                                        ProgressForm.prgStatus.Value = ProgressForm.prgStatus.Value + 1

                                        w = w + 1
                                        ' lsvMünzenNeu holds the current item so its sub-items can
                                        ' be read, while column 0 takes the item text directly.
                                        lsvMünzenNeu = lsvMünzen.Items(intZeile)
                                        'Detailzeilen einfügen
                                        objSheet(w, 0).SetValue(lsvMünzen.Items(intZeile).Text.Trim, styDetailzeile)
                                        objSheet(w, 1).SetValue(lsvMünzenNeu.SubItems(1).Text.Trim, styDetailzeile)
                                        objSheet(w, 2).SetValue(lsvMünzenNeu.SubItems(2).Text.Trim, styDetailzeile)

                                    Next

                                    ' The sum row follows right after the last item, and w + 2
                                    ' then leaves one blank row. Example: title at 2, captions at
                                    ' 3, four coins at 4 to 7, sums at 8, and the next section
                                    ' title at 10.
                                    w += 1
                                    'Summenzeile eintragen
                                    objSheet(w, 0).SetValue(Label32.Text.Trim, styDetailzeileFett)
                                    objSheet(w, 1).SetValue(txtMünzenRückGesamt.Text.Trim, styDetailzeileFett)
                                    objSheet(w, 2).SetValue(txtMünzenInitGesamt.Text.Trim, styDetailzeileFett)

                                    w = w + 2

                                End If
                                '############## End Münzen ################################################

                                '############## Begin Token ################################
                                If fraToken.Visible Then

                                    'Titelzeile einfügen
                                    objSheet(w, 0).SetValue(fraToken.Text.Trim, styTitelzeile)
                                    w = w + 1

                                    'Kopfzeilen einfügen
                                    For intSpalte = 0 To lsvToken.Columns.Count - 1
                                        objSheet(w, intSpalte).SetValue(lsvToken.Columns(intSpalte).Text.Trim, styKopfzeile)
                                    Next

                                    ' Same layout, progress stepping and three-column requirement
                                    ' as the coin table.
                                    For intZeile = 0 To lsvToken.Items.Count - 1

                                        ProgressForm.prgStatus.Value = ProgressForm.prgStatus.Value + 1

                                        w = w + 1
                                        lsvTokenNeu = lsvToken.Items(intZeile)

                                        'Detailzeilen einfügen
                                        objSheet(w, 0).SetValue(lsvToken.Items(intZeile).Text.Trim, styDetailzeile)
                                        objSheet(w, 1).SetValue(lsvTokenNeu.SubItems(1).Text.Trim, styDetailzeile)
                                        objSheet(w, 2).SetValue(lsvTokenNeu.SubItems(2).Text.Trim, styDetailzeile)
                                    Next

                                    w += 1
                                    'Summenzeile eintragen
                                    objSheet(w, 0).SetValue(Label13.Text.Trim, styDetailzeileFett)
                                    objSheet(w, 1).SetValue(txtTokenRückGesamt.Text.Trim, styDetailzeileFett)
                                    objSheet(w, 2).SetValue(txtTokenInitGesamt.Text.Trim, styDetailzeileFett)

                                    w = w + 2

                                End If
                                '############## End Token ################################################

                                '############## Begin Banknoten ################################
                                If fraBanknoten.Visible Then

                                    'Titelzeile einfügen
                                    objSheet(w, 0).SetValue(fraBanknoten.Text.Trim, styTitelzeile)
                                    w = w + 1

                                    'Kopfzeilen einfügen
                                    For intSpalte = 0 To lsvBanknoten.Columns.Count - 1
                                        objSheet(w, intSpalte).SetValue(lsvBanknoten.Columns(intSpalte).Text.Trim, styKopfzeile)
                                    Next

                                    ' Same layout and requirements as the coin and token tables.
                                    For intZeile = 0 To lsvBanknoten.Items.Count - 1

                                        ProgressForm.prgStatus.Value = ProgressForm.prgStatus.Value + 1

                                        w = w + 1
                                        lsvBanknotenNeu = lsvBanknoten.Items(intZeile)

                                        'Detailzeilen einfügen
                                        objSheet(w, 0).SetValue(lsvBanknoten.Items(intZeile).Text.Trim, styDetailzeile)
                                        objSheet(w, 1).SetValue(lsvBanknotenNeu.SubItems(1).Text.Trim, styDetailzeile)
                                        objSheet(w, 2).SetValue(lsvBanknotenNeu.SubItems(2).Text.Trim, styDetailzeile)
                                    Next

                                    w += 1
                                    'Summenzeile eintragen
                                    objSheet(w, 0).SetValue(Label34.Text.Trim, styDetailzeileFett)
                                    objSheet(w, 1).SetValue(txtNotenRückGesamt.Text.Trim, styDetailzeileFett)
                                    objSheet(w, 2).SetValue(txtNotenInitGesamt.Text.Trim, styDetailzeileFett)

                                    w = w + 2

                                End If
                                '############## End Banknoten ################################################

                                '############## Begin Geldwerte ################################
                                If fraGeldwerte.Visible Then

                                    'Titelzeile einfügen
                                    objSheet(w, 0).SetValue(fraGeldwerte.Text.Trim, styTitelzeile)
                                    w = w + 1

                                    ' Each of the three total rows keeps a fixed position: w
                                    ' advances whether or not the label is visible, so a hidden
                                    ' total leaves an empty row instead of moving the next one up.
                                    If Label40.Visible Then
                                        'Summenzeile eintragen
                                        objSheet(w, 0).SetValue(Label40.Text.Trim, styKopfzeile)
                                        objSheet(w, 1).SetValue(txtMünzwertGesamt.Text.Trim, styDetailzeile)
                                    End If
                                    w += 1
                                    If Label41.Visible Then
                                        'Summenzeile eintragen
                                        objSheet(w, 0).SetValue(Label41.Text.Trim, styKopfzeile)
                                        objSheet(w, 1).SetValue(txtTubenwertGesamt.Text.Trim, styDetailzeile)
                                    End If
                                    w += 1
                                    If Label42.Visible Then
                                        'Summenzeile eintragen
                                        objSheet(w, 0).SetValue(Label42.Text.Trim, styKopfzeile)
                                        objSheet(w, 1).SetValue(txtBanknotenwertGesamt.Text.Trim, styDetailzeile)
                                    End If
                                End If
                                '############## End Geldwerte ################################################

                            ElseIf Anwahl.Visible Then

                                ''######## BEGIN ANWAHL ##############################################################

                                'Progressbar einblenden
                                ProgressForm.prgStatus.Maximum = lsvAnwahl.Items.Count

                                ' Here the progress maximum equals the number of selection rows,
                                ' and one step is made per exported row.
                                intZaehler = 0
                                clmAnzahl = objSheet.Columns(11)
                                w = 2

                                With objSheet
                                    For Each clmAnzahl In objSheet.Columns
                                        ' Widths for twelve positions, 0 to 11, matching the
                                        ' twelve columns read from each selection row further
                                        ' down.
                                        Select Case intZaehler
                                            Case 0
                                                clmAnzahl.Width = 1300
                                            Case 1
                                                clmAnzahl.Width = 1900
                                            Case 2
                                                clmAnzahl.Width = 1900
                                            Case 3
                                                clmAnzahl.Width = 1900
                                            Case 4
                                                clmAnzahl.Width = 1900
                                            Case 5
                                                clmAnzahl.Width = 1800
                                            Case 6
                                                clmAnzahl.Width = 2200
                                            Case 7
                                                clmAnzahl.Width = 2100
                                            Case 8
                                                clmAnzahl.Width = 2100
                                            Case 9
                                                clmAnzahl.Width = 2100
                                            Case 10
                                                clmAnzahl.Width = 2100
                                            Case 11
                                                clmAnzahl.Width = 2100
                                        End Select
                                        intZaehler = intZaehler + 1
                                    Next
                                End With

                                'Titelzeile einfügen
                                objSheet(w, 0).SetValue(fraAnwahl.Text.Trim, styTitelzeile)
                                w = w + 1

                                'Merge Anwahlspalten
                                Dim rngOne As New XLCellRange(w, w, 5, 6)
                                ' XLCellRange takes first row, last row, first column and last
                                ' column, so the three ranges each join two adjacent cells of the
                                ' caption row: columns 5 and 6, 7 and 8, and 9 and 10.
                                Dim rngTwo As New XLCellRange(w, w, 7, 8)
                                Dim rngThree As New XLCellRange(w, w, 9, 10)

                                'Kopfzeilen einfügen
                                objSheet(w, 5).SetValue(Label6.Text.Trim, styKopfzeileZentriert)
                                ' Each caption is written into both cells of its pair before
                                ' merging, so both carry the centred, bordered style; once merged,
                                ' the range shows the value of its first cell.
                                objSheet(w, 6).SetValue(Label6.Text.Trim, styKopfzeileZentriert)
                                objSheet(w, 7).SetValue(Label7.Text.Trim, styKopfzeileZentriert)
                                objSheet(w, 8).SetValue(Label7.Text.Trim, styKopfzeileZentriert)
                                objSheet(w, 9).SetValue(Label8.Text.Trim, styKopfzeileZentriert)
                                objSheet(w, 10).SetValue(Label8.Text.Trim, styKopfzeileZentriert)
                                ' Merging is done on the same sheet that objSheet refers to, after
                                ' the caption cells have been filled.
                                objMappe.Sheets(0).MergedCells.Add(rngOne)
                                objMappe.Sheets(0).MergedCells.Add(rngTwo)
                                objMappe.Sheets(0).MergedCells.Add(rngThree)
                                ' Column 11 has a single caption that is not merged.
                                objSheet(w, 11).SetValue(Label9.Text.Trim, styKopfzeile)
                                w = w + 1

                                'Kopfzeilen einfügen
                                For intSpalte = 0 To lsvAnwahl.Columns.Count - 1
                                    ' A second caption row with the list view's own column headers
                                    ' sits below the group captions.
                                    objSheet(w, intSpalte).SetValue(lsvAnwahl.Columns(intSpalte).Text.Trim, styKopfzeile)
                                Next

                                For intZeile = 0 To lsvAnwahl.Items.Count - 1

                                    ProgressForm.prgStatus.Value = ProgressForm.prgStatus.Value + 1

                                    w = w + 1
                                    lsvAnwahlNeu = lsvAnwahl.Items(intZeile)
                                    'Detailzeilen einfügen
                                    objSheet(w, 0).SetValue(lsvAnwahl.Items(intZeile).Text.Trim, styDetailzeile)

                                    ' Columns 1 to 11 are read by index, so each selection row
                                    ' must have twelve sub-items including the item text.
                                    For intSpalte = 1 To 11
                                        objSheet(w, intSpalte).SetValue(lsvAnwahlNeu.SubItems(intSpalte).Text.Trim, styDetailzeile)
                                    Next

                                Next

                                'Summenzeile eintragen
                                'Pro Spalte ein Wert schreiben
                                w = w + 1
                                ' The totals row sits directly below the last selection, with its
                                ' caption in column 4 so that the seven totals in columns 5 to 11
                                ' line up under the data. Example: ten selections at rows 5 to 14
                                ' put the totals in row 15.
                                objSheet(w, 4).SetValue(Label35.Text.Trim, styDetailzeileFett)
                                objSheet(w, 5).SetValue(txtGesamtverkäufeRück.Text.Trim, styDetailzeileFett)
                                objSheet(w, 6).SetValue(txtGesamtverkäufeInit.Text.Trim, styDetailzeileFett)
                                objSheet(w, 7).SetValue(txtGesamttestverkäufeRück.Text.Trim, styDetailzeileFett)
                                objSheet(w, 8).SetValue(txtGesamttestverkäufeInit.Text.Trim, styDetailzeileFett)
                                objSheet(w, 9).SetValue(txtGesamtfreiverkäufeRück.Text.Trim, styDetailzeileFett)
                                objSheet(w, 10).SetValue(txtGesamtfreiverkäufeInit.Text.Trim, styDetailzeileFett)
                                objSheet(w, 11).SetValue(txtLeeranwahlenRück.Text.Trim, styDetailzeileFett)

                                ''######## END ANWAHL ################################################################

                            ElseIf Tuben.Visible Then

                                ''######## BEGIN TUBEN ##############################################################

                                'Nur drucken wenn Tuben verkauft
                                If fraTuben.Visible Then
                                    'Progressbar einblenden
                                    ProgressForm.prgStatus.Maximum = lsvTuben.Items.Count + 3

                                    ' Runs only when the tube frame is visible; otherwise this
                                    ' sub-view leaves just the headline. The progress maximum is
                                    ' the tube count plus 3, and those 3 are added in one step
                                    ' after the captions.
                                    intZaehler = 0
                                    clmAnzahl = objSheet.Columns(2)
                                    w = 2

                                    With objSheet
                                        ' Only the first two positions get a width, matching the
                                        ' two columns exported.
                                        For Each clmAnzahl In objSheet.Columns
                                            Select Case intZaehler
                                                Case 0
                                                    clmAnzahl.Width = 1300
                                                Case 1
                                                    clmAnzahl.Width = 3000
                                            End Select
                                            intZaehler = intZaehler + 1
                                        Next
                                    End With

                                    'Titelzeile einfügen
                                    objSheet(w, 0).SetValue(fraTuben.Text.Trim, styTitelzeile)
                                    w = w + 1

                                    'Kopfzeilen einfügen
                                    objSheet(w, 0).SetValue(lsvTuben.Columns(0).Text.Trim, styKopfzeile)
                                    objSheet(w, 1).SetValue(lsvTuben.Columns(1).Text.Trim, styKopfzeile)

                                    ProgressForm.prgStatus.Value = ProgressForm.prgStatus.Value + 3

                                    ' Each tube row needs at least two sub-items, since columns 0
                                    ' and 1 are copied.
                                    For intZeile = 0 To lsvTuben.Items.Count - 1

                                        w = w + 1
                                        lsvTubenNeu = lsvTuben.Items(intZeile)
                                        'Detailzeilen einfügen
                                        objSheet(w, 0).SetValue(lsvTuben.Items(intZeile).Text.Trim, styDetailzeile)
                                        objSheet(w, 1).SetValue(lsvTubenNeu.SubItems(1).Text.Trim, styDetailzeile)

                                    Next

                                    ' The sum row follows directly after the last tube.
                                    w = w + 1
                                    'Summenzeile eintragen
                                    objSheet(w, 0).SetValue(Label36.Text.Trim, styDetailzeileFett)
                                    objSheet(w, 1).SetValue(txtTubeninhalt.Text.Trim, styDetailzeileFett)
                                End If

                            End If
                            ''######## END TUBEN ################################################################

                        ElseIf tpJournal.Visible Then

                            'JOURNALDATEN
                            'Alle Daten in Exceltabelle exportieren

                            If Verkäufe.Visible Then

                                ' The progress maximum is the count for the selected payment-type
                                ' option, or the sum of all five counts when every sale is shown.
                                ' Because the steps below are wrapped in Try blocks, a count lower
                                ' than the number of list rows only stops the bar instead of
                                ' ending the export.
                                If optAlleVerkäufe.Checked Then

                                    ProgressForm.prgStatus.Maximum = i_Barverkauf +
                                                i_Cashless1Verkauf +
                                                i_Cashless2Verkauf +
                                                i_MischVerkauf +
                                                i_TokenVerkauf

                                ElseIf optBar.Checked Then

                                    ProgressForm.prgStatus.Maximum = i_Barverkauf

                                ElseIf optCashless1.Checked Then

                                    ProgressForm.prgStatus.Maximum = i_Cashless1Verkauf

                                ElseIf optCashless2.Checked Then

                                    ProgressForm.prgStatus.Maximum = i_Cashless2Verkauf

                                ElseIf optToken.Checked Then

                                    ProgressForm.prgStatus.Maximum = i_TokenVerkauf

                                ElseIf optMischzahlung.Checked Then

                                    ProgressForm.prgStatus.Maximum = i_MischVerkauf

                                End If

                                ''######## VERKÄUFE #################################################################

                                intZaehler = 0
                                ' Widths for five positions, 0 to 4, one per exported column.
                                clmAnzahl = objSheet.Columns(5)

                                With objSheet
                                    For Each clmAnzahl In objSheet.Columns
                                        Select Case intZaehler
                                            Case 0
                                                clmAnzahl.Width = 1300
                                            Case 1
                                                clmAnzahl.Width = 1400
                                            Case 2
                                                clmAnzahl.Width = 1500
                                            Case 3
                                                clmAnzahl.Width = 1300
                                            Case 4
                                                clmAnzahl.Width = 1700
                                        End Select
                                        intZaehler = intZaehler + 1
                                    Next
                                End With

                                ' Journal headlines also name the journal page and the chosen
                                ' sub-page.
                                strUeberschrift = tpJournal.Text.Trim & " - " & Verkäufe.Text.Trim & " - " & Automatennummer.m_strValue & " - Evadts: " & m_IData.mach_EVA
                                'Überschrift einfügen
                                objSheet(0, 0).SetValue(strUeberschrift, styUeberschrift)
                                ' Layout: headline in row 0, title in row 2, captions in row 3,
                                ' sales from row 4.
                                w = 2

                                'Titelzeile einfügen
                                objSheet(w, 0).SetValue(fraVerkäufe.Text.Trim, styTitelzeile)
                                w = w + 1

                                'Kopfzeilen einfügen
                                For intSpalte = 0 To lsvBarverkäufe.Columns.Count - 1
                                    objSheet(w, intSpalte).SetValue(lsvBarverkäufe.Columns(intSpalte).Text.Trim, styKopfzeile)
                                Next

                                For intZeile = 0 To lsvBarverkäufe.Items.Count - 1

                                    ' A ProgressBar rejects a value above its maximum with an
                                    ' exception; swallowing it here keeps the export going when
                                    ' the counts do not match the list.
                                    Try
                                        ProgressForm.prgStatus.Value = ProgressForm.prgStatus.Value + 1
                                    Catch ex As Exception
                                    End Try

                                    w = w + 1
                                    lsvBarverkäufeNeu = lsvBarverkäufe.Items(intZeile)
                                    'Detailzeilen einfügen
                                    objSheet(w, 0).SetValue(lsvBarverkäufe.Items(intZeile).Text.Trim, styDetailzeile)

                                    ' Sub-items 1 to 4 are read by index, so every sales row needs
                                    ' at least five columns.
                                    For intSpalte = 1 To 4
                                        objSheet(w, intSpalte).SetValue(lsvBarverkäufeNeu.SubItems(intSpalte).Text.Trim, styDetailzeile)
                                    Next
                                Next
                                ' The total row follows right after the last sale, with its
                                ' caption in column 3 and the value in column 4, the last exported
                                ' column.
                                w = w + 1

                                'Summenzeile eintragen

                                objSheet(w, 3).SetValue(Label37.Text.Trim, styDetailzeileFett)
                                objSheet(w, 4).SetValue(txtGesamtverkaufswertBar.Text.Trim, styDetailzeileFett)


                                ''######## VERKÄUFE ENDE ############################################################

                            ElseIf Fehler_.Visible Then

                                ''######## FEHLER #################################################################

                                'Progressbar aus Fehlerbereich verwenden

                                ProgressForm.prgStatus.Maximum = intFehleranzahl

                                ' Error export: the progress maximum is the error count, and eight
                                ' positions get widths, the widest being column 4.
                                intZaehler = 0
                                clmAnzahl = objSheet.Columns(8)

                                With objSheet
                                    For Each clmAnzahl In objSheet.Columns
                                        Select Case intZaehler
                                            Case 0
                                                clmAnzahl.Width = 1100
                                            Case 1
                                                clmAnzahl.Width = 1400
                                            Case 2
                                                clmAnzahl.Width = 1200
                                            Case 3
                                                clmAnzahl.Width = 1600
                                            Case 4
                                                clmAnzahl.Width = 5500
                                            Case 5
                                                clmAnzahl.Width = 1700
                                            Case 6
                                                clmAnzahl.Width = 1800
                                            Case 7
                                                clmAnzahl.Width = 1700
                                        End Select
                                        intZaehler = intZaehler + 1
                                    Next
                                End With

                                strUeberschrift = tpJournal.Text.Trim & " - " & Fehler_.Text.Trim & " - " & Automatennummer.m_strValue & " - Evadts: " & m_IData.mach_EVA
                                'Überschrift einfügen
                                objSheet(0, 0).SetValue(strUeberschrift, styUeberschrift)
                                ' No title row here: captions go straight into row 2 and errors
                                ' start at row 3.
                                w = 2

                                'Kopfzeilen einfügen
                                For intSpalte = 0 To lsvFehler.Columns.Count - 1
                                    objSheet(w, intSpalte).SetValue(lsvFehler.Columns(intSpalte).Text.Trim, styKopfzeile)
                                Next

                                For intZeile = 0 To lsvFehler.Items.Count - 1

                                    Try
                                        ProgressForm.prgStatus.Value = ProgressForm.prgStatus.Value + 1
                                    Catch ex As Exception
                                    End Try

                                    w = w + 1
                                    lsvFehlerNeu = lsvFehler.Items(intZeile)
                                    'Detailzeilen einfügen
                                    objSheet(w, 0).SetValue(lsvFehler.Items(intZeile).Text.Trim, styDetailzeile)

                                    ' Each error row needs eight columns, 0 to 7.
                                    For intSpalte = 1 To 7
                                        objSheet(w, intSpalte).SetValue(lsvFehlerNeu.SubItems(intSpalte).Text.Trim, styDetailzeile)
                                    Next

                                Next

                            ElseIf Öffnungen.Visible Then

                                ''######## ÖFFNUNGEN #################################################################

                                ProgressForm.prgStatus.Maximum = intÖffnungsanzahl + intReinigungsanzahl

                                ''######## INITIALISIERUNG ######################################################################

                                'Initialisierung Spaltenbreite
                                intZaehler = 0

                                'Initialisierung intSpaltenini
                                If Steuerungsvariante = TypSteuerung.HG Then

                                    ' intSpaltenini is the last column index exported for door
                                    ' openings: 2 for the HG controller, giving three columns, and
                                    ' 3 otherwise, giving four. Both the caption loop and the row
                                    ' loop use it as their upper bound.
                                    intSpaltenini = 2
                                    clmAnzahl = objSheet.Columns(3)

                                Else

                                    intSpaltenini = 3
                                    clmAnzahl = objSheet.Columns(4)

                                End If

                                ' Widths for positions 0 to 3, which covers the columns of both
                                ' variants.
                                With objSheet
                                    For Each clmAnzahl In objSheet.Columns
                                        Select Case intZaehler
                                            Case 0
                                                clmAnzahl.Width = 1200
                                            Case 1
                                                clmAnzahl.Width = 1500
                                            Case 2
                                                clmAnzahl.Width = 1400
                                            Case 3
                                                clmAnzahl.Width = 1900
                                        End Select
                                        intZaehler = intZaehler + 1
                                    Next
                                End With

                                strUeberschrift = tpJournal.Text.Trim & " - " & Öffnungen.Text.Trim & " - " & Automatennummer.m_strValue & " - Evadts: " & m_IData.mach_EVA
                                'Überschrift einfügen
                                objSheet(0, 0).SetValue(strUeberschrift, styUeberschrift)
                                ' Layout: headline in row 0, title in row 2, captions in row 3,
                                ' openings from row 4. Unlike the other views, the title and the
                                ' cell texts are written here without trimming.
                                w = 2

                                'Titelzeile einfügen
                                objSheet(w, 0).SetValue(fraTüröffnungen.Text, styTitelzeile)
                                w = w + 1

                                For intSpalte = 0 To intSpaltenini
                                    objSheet(w, intSpalte).SetValue(lsvTüröffnungen.Columns(intSpalte).Text.Trim, styKopfzeile)
                                Next

                                ' Every opening and, for HG, every cleaning advances the bar by
                                ' one; the maximum is the sum of the opening and cleaning counts.
                                For intZeile = 0 To lsvTüröffnungen.Items.Count - 1

                                    Try
                                        ProgressForm.prgStatus.Value = ProgressForm.prgStatus.Value + 1
                                    Catch ex As Exception
                                    End Try

                                    w = w + 1
                                    lsvÖffnungenNeu = lsvTüröffnungen.Items(intZeile)

                                    'Detailzeilen einfügen
                                    objSheet(w, 0).SetValue(lsvTüröffnungen.Items(intZeile).Text, styDetailzeile)

                                    For intSpalte = 1 To intSpaltenini
                                        objSheet(w, intSpalte).SetValue(lsvÖffnungenNeu.SubItems(intSpalte).Text, styDetailzeile)
                                    Next
                                Next

                                ' Cleanings are exported only for the HG controller, after one
                                ' blank row, with their own title, captions and three columns per
                                ' row.
                                If Steuerungsvariante = TypSteuerung.HG Then

                                    ''######## REINIGUNGEN ############################################################

                                    w = w + 2
                                    objSheet(w, 0).SetValue(fraReinigungen.Text, styTitelzeile)
                                    w = w + 1

                                    For intSpalte = 0 To lsvReinigungen.Columns.Count - 1
                                        objSheet(w, intSpalte).SetValue(lsvReinigungen.Columns(intSpalte).Text.Trim, styKopfzeile)
                                    Next

                                    For intZeile = 0 To lsvReinigungen.Items.Count - 1

                                        Try
                                            ProgressForm.prgStatus.Value = ProgressForm.prgStatus.Value + 1
                                        Catch ex As Exception
                                        End Try

                                        w = w + 1
                                        lsvReinigungenNeu = lsvReinigungen.Items(intZeile)

                                        'Detailzeilen einfügen
                                        objSheet(w, 0).SetValue(lsvReinigungen.Items(intZeile).Text, styDetailzeile)

                                        ' Each cleaning row needs at least three columns.
                                        For intSpalte = 1 To 2
                                            objSheet(w, intSpalte).SetValue(lsvReinigungenNeu.SubItems(intSpalte).Text, styDetailzeile)
                                        Next

                                    Next

                                End If

                                ''######## REINIGUNGEN ENDE ################################################################

                            ElseIf JournalKomplett.Visible Then

                                ''######## JOURNALKOMPLETT START ######################################################

                                ProgressForm.prgStatus.Maximum = JournalAnzahl

                                ' Complete journal: the progress maximum is JournalAnzahl, and six
                                ' positions get widths, with columns 4 and 5 made much wider than
                                ' the rest.
                                intZaehler = 0
                                clmAnzahl = objSheet.Columns(5)

                                With objSheet
                                    For Each clmAnzahl In objSheet.Columns
                                        Select Case intZaehler
                                            Case 0
                                                clmAnzahl.Width = 1400
                                            Case 1
                                                clmAnzahl.Width = 1200
                                            Case 2
                                                clmAnzahl.Width = 1200
                                            Case 3
                                                clmAnzahl.Width = 1200
                                            Case 4
                                                clmAnzahl.Width = 6500
                                            Case 5
                                                clmAnzahl.Width = 5700
                                        End Select
                                        intZaehler = intZaehler + 1
                                    Next
                                End With

                                strUeberschrift = tpJournal.Text.Trim & " - " & JournalKomplett.Text.Trim & " - " & Automatennummer.m_strValue & " - Evadts: " & m_IData.mach_EVA
                                'Überschrift einfügen
                                objSheet(0, 0).SetValue(strUeberschrift, styUeberschrift)
                                ' Captions go straight into row 2 and journal entries start at row
                                ' 3, with six columns each, 0 to 5.
                                w = 2

                                'Kopfzeilen einfügen
                                For intSpalte = 0 To lsvJournal.Columns.Count - 1
                                    objSheet(w, intSpalte).SetValue(lsvJournal.Columns(intSpalte).Text.Trim, styKopfzeile)
                                Next

                                For intZeile = 0 To lsvJournal.Items.Count - 1

                                    Try
                                        ProgressForm.prgStatus.Value = ProgressForm.prgStatus.Value + 1
                                    Catch ex As Exception
                                    End Try

                                    w = w + 1
                                    lsvJournalNeu = lsvJournal.Items(intZeile)

                                    'Detailzeilen einfügen
                                    objSheet(w, 0).SetValue(lsvJournal.Items(intZeile).Text.Trim, styDetailzeile)

                                    For intSpalte = 1 To 5
                                        objSheet(w, intSpalte).SetValue(lsvJournalNeu.SubItems(intSpalte).Text.Trim, styDetailzeile)
                                    Next
                                Next

                                ''######## JOURNALKOMPLETT ENDE #######################################################################

                            End If

                        End If

                        ' Lets the progress form repaint before the save, which may take a while.
                        Application.DoEvents()

                        ''############## Workbook speichern ###################
                        objMappe.Save(strZieldatei) 'speichert Mappe
                        ' The workbook is saved first; the progress form is closed and the success
                        ' message shown only if the save did not throw.
                        ProgressForm.Close()
                        MyMsg(MyResourcetext("Excelnachricht"), MsgBoxStyle.Information)

                    End If

                Else

                    ' Reached when none of the exportable pages is visible; nothing is written and
                    ' no dialog is opened.
                    MyMsg(MyResourcetext("Excelfehlnachricht"), MsgBoxStyle.Information)
                    Exit Sub

                End If

            Catch ex As Exception

                ' The progress form is closed before the error is reported, so it does not stay on
                ' screen behind the message.
                Dim intTemp As Integer
                intTemp = ProgressForm.prgStatus.Value
                ProgressForm.Close()

                ' After reporting, whatever was built so far is saved to the chosen file. A
                ' failure partway through therefore still leaves a partly filled workbook. If this
                ' save fails as well, for example on a locked file, it is skipped silently.
                FehlerMeldung.Fehler.Meldung(FehlerMeldung.Fehler.Art.TypeExcel, "ExcelFehler", ex.Message, ex.StackTrace)


                'Workbook speichern
                Try
                    ' Saves to the dialog's current FileName rather than strZieldatei, because
                    ' strZieldatei is only assigned after a file has been chosen.
                    objMappe.Save(SaveFileDialog1.FileName)
                Catch exSave As Exception
                End Try

            End Try

    End Sub

End Class
