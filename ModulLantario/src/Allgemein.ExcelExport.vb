' Writes the settings shown on this control into a single-sheet Excel workbook at a path the user
' picks. It defines cell styles, asks for a file name, remembers that file's folder, then fills
' fixed rows section by section from labels, combo boxes, option buttons and checked lists. Rows
' usually advance by two between sections, leaving a blank line. The book is saved under a
' temporary name and then moved over the chosen file. A progress window is advanced along the way,
' and any exception closes that window and is reported through Fehler.Meldung.
Imports C1.C1Excel
Imports FehlerMeldung
Partial Public Class Allgemein
  Inherits System.Windows.Forms.UserControl


#Region " Declarations "

#End Region

#Region " Controls "
#End Region


#Region "Excel-Funktionen"
  ''' <summary>
  ''' Takes no arguments and returns nothing; the result is the file on disk plus a message box, or
  ''' an error report.
  ''' </summary>
  Public Sub ExportOnExcel()
    ' Declared outside the Try so the Catch block can close the progress window if it was already
    ' created.
    Dim Fortschritt As Status = Nothing
    Try
      Dim lngZeile As Integer
      Fortschritt = New Status
      ' All styles are bound to this book, so they are only valid for cells of excelBuch.
      Dim excelBuch As C1XLBook = New C1XLBook()
      Dim styleHeader1 As XLStyle = New XLStyle(excelBuch)
      Dim styleTitel1 As XLStyle = New XLStyle(excelBuch)
      Dim styleTitel2 As XLStyle = New XLStyle(excelBuch)
      Dim styleTitel3 As XLStyle = New XLStyle(excelBuch)
      Dim styleField As XLStyle = New XLStyle(excelBuch)
      Dim styleStandart As XLStyle = New XLStyle(excelBuch)

      styleHeader1.Font = New Font("Arial", 12, FontStyle.Bold Or FontStyle.Underline)
      styleHeader1.ForeColor = Color.Brown

      styleTitel1.Font = New Font("Arial", 11, FontStyle.Bold Or FontStyle.Underline)
      styleTitel1.ForeColor = Color.Blue

      styleTitel2.Font = New Font("Arial", 10, FontStyle.Bold Or FontStyle.Underline)
      styleTitel2.ForeColor = Color.Black

      styleTitel3.Font = New Font("Arial", 10, FontStyle.Bold)
      styleTitel3.ForeColor = Color.Black

      styleField.Font = New Font("Arial", 10, FontStyle.Regular)
      styleField.ForeColor = Color.Black

      styleStandart.Font = New Font("Arial", 10, FontStyle.Regular)
      styleStandart.ForeColor = Color.Black
      ' Only this style has a thin border, so the coin and sorter tables come out as bordered
      ' grids while other cells stay plain.
      styleStandart.SetBorderStyle(XLLineStyleEnum.Thin)

      'C1XLBook initialisieren
      excelBuch.Clear()

      '-------------------------------------------------------------------------
      ' Festeinstellungen für SaveFileDialog
      '-------------------------------------------------------------------------
      SaveFileDialog1.Filter = "Exceldatei (*.xls)|*.xls|All files (*.*)|*.*"
      ' Index 1 selects the first filter entry (*.xls), as FileDialog filter indexes start at 1.
      SaveFileDialog1.FilterIndex = 1
      SaveFileDialog1.OverwritePrompt = True
      ' With RestoreDirectory False the dialog's last folder is not reset, and the stored
      ' ExcelpfadKonfiguration is used as the start folder.
      SaveFileDialog1.RestoreDirectory = False
      '-------------------------------------------------------------------------
      ' Übernahme des Excelpfades
      ' dort wieder abholen
      '-------------------------------------------------------------------------
      SaveFileDialog1.InitialDirectory = ExcelpfadKonfiguration
      '-------------------------------------------------------------------------
      ' Export starten
      '-------------------------------------------------------------------------
      If SaveFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
        ' The progress window is shown only after the user confirms a file; on Cancel nothing is
        ' written and no message appears.
        Fortschritt.Show()
        Dim xlFileInfo As System.IO.FileInfo = New IO.FileInfo(SaveFileDialog1.FileName)
        ' Kept as the final target name; the workbook itself is written to a temporary name
        ' derived from it further down.
        Dim path As String = SaveFileDialog1.FileName
        ' The user has already confirmed the overwrite through OverwritePrompt. The old file is
        ' removed only after the new book has been written next to it.
        ' The folder is remembered as soon as a file is chosen, before the sheet is built. A later
        ' failure still changes the folder offered next time.
        ExcelpfadKonfiguration = xlFileInfo.DirectoryName
        ' Stores the folder through the VB settings store under fixed app, section and key names,
        ' so the next session can start there.
        SaveSetting("AppExcel", "SectionExcel", "KeyExcelKonfiguration", ExcelpfadKonfiguration)

        'Tabelleneinstellungen
        Dim Tabelle1 As XLSheet = excelBuch.Sheets(0)
        Tabelle1.Name = "Tabelle1"

        'Spaltenbreite
        System.Windows.Forms.Application.DoEvents()
        Dim xlSpalte As Integer = 0
        Dim MütenCol As XLColumn = Tabelle1.Columns(3)
        ' Only the first three columns get widths, matching the label, value and second-value
        ' columns used below; other columns keep their default width.
        For Each xlColumn As XLColumn In Tabelle1.Columns
          Select Case xlSpalte
            Case 0 : xlColumn.Width = 3450
            Case 1 : xlColumn.Width = 2900
            Case 2 : xlColumn.Width = 2900
          End Select
          xlSpalte += 1
        Next

        'Überschrift
        Fortschritt.prgStatus.Value += 10
        ' Cells are addressed as (row, column), both zero-based; row 0 holds the page header and
        ' row 1 stays empty.
        Tabelle1(0, 0).SetValue(MyResourcetext("AllgemeinHeader"), styleHeader1)

        '------------------------------------------------------------------------------
        ' NEU V2.8
        ' Beleuchtungszeit
        '------------------------------------------------------------------------------
        Tabelle1(2, 0).SetValue(fraBeleuchtung.Text.Trim, styleTitel1)

        Tabelle1(3, 0).SetValue(Label39.Text.Trim, styleTitel3)
        Tabelle1(3, 1).SetValue(cboBeleuchtung.Text.Trim, styleField)

        Tabelle1(4, 0).SetValue(fraBeleuchtungVon.Text.Trim, styleTitel3)
        ' The weekday text comes from a resource key built from the stored day, and "{0:00}" pads
        ' to two digits, so 7 and 5 give "07:05 Uhr".
        Tabelle1(4, 1).SetValue(MyResourcetext("AllgemeinTag" & strBeleuchtungVonTag) & " " & String.Format("{0:00}", dupBeleuchtungVonStd.Value) & ":" & String.Format("{0:00}", dupBeleuchtungVonMin.Value) & " Uhr", styleField)

        Tabelle1(5, 0).SetValue(fraBeleuchtungBis.Text.Trim, styleTitel3)
        Fortschritt.prgStatus.Value += 10
        Tabelle1(5, 1).SetValue(MyResourcetext("AllgemeinTag" & strBeleuchtungBisTag) & " " & String.Format("{0:00}", dupBeleuchtungBisStd.Value) & ":" & String.Format("{0:00}", dupBeleuchtungBisMin.Value) & " Uhr", styleField)

        '------------------------------------------------------------------------------
        ' Kreditsystem
        '------------------------------------------------------------------------------
        Tabelle1(7, 0).SetValue(fraKreditsystem.Text.Trim, styleTitel1)

        Tabelle1(8, 0).SetValue(MyResourcetext("AllgemeinKommunikation"), styleTitel3)
        Tabelle1(8, 1).SetValue(cboKreditsystem.Text.Trim, styleField)

        Fortschritt.prgStatus.Value += 10
        Tabelle1(9, 0).SetValue(Label74.Text.Trim, styleTitel3)
        Tabelle1(9, 1).SetValue(cboVorwahlzeit.Text.Trim, styleField)

        Tabelle1(10, 0).SetValue(Label74.Text.Trim, styleTitel3)
        Tabelle1(10, 1).SetValue(numToken1.Text.Trim & " " & Label80.Text.Trim, styleField)

        Tabelle1(11, 0).SetValue(Label83.Text.Trim, styleTitel3)
        Tabelle1(11, 1).SetValue(numToken2.Text.Trim & " " & Label82.Text.Trim, styleField)

        Tabelle1(12, 0).SetValue(Label85.Text.Trim, styleTitel3)
        Tabelle1(12, 1).SetValue(numToken3.Text.Trim & " " & Label84.Text.Trim, styleField)

        '------------------------------------------------------------------------------
        ' Verkaufseinstellungen
        '------------------------------------------------------------------------------
        Fortschritt.prgStatus.Value += 10
        Tabelle1(14, 0).SetValue(fraVerkaufseinstellungen.Text.Trim, styleTitel1)

        Tabelle1(15, 0).SetValue(fraVend.Text.Trim, styleTitel3)

        ' Exactly one of the four single/multi and purchase/return combinations fills the cell; if
        ' none matches, row 15 column 1 stays empty.
        If optSingle.Checked And optKaufzwang.Checked Then
          Tabelle1(15, 1).SetValue(optSingle.Text.Trim & " + " & optKaufzwang.Text.Trim, styleField)
        ElseIf optMulti.Checked And optKaufzwang.Checked Then
          Tabelle1(15, 1).SetValue(optMulti.Text.Trim & " + " & optKaufzwang.Text.Trim, styleField)
        ElseIf optMulti.Checked And optRückgabe.Checked Then
          Tabelle1(15, 1).SetValue(optMulti.Text.Trim & " + " & optRückgabe.Text.Trim, styleField)
        ElseIf optSingle.Checked And optRückgabe.Checked Then
          Tabelle1(15, 1).SetValue(optSingle.Text.Trim & " + " & optRückgabe.Text.Trim, styleField)
        End If

        '------------------------------------------------------------------------------
        ' Konfiguration
        '------------------------------------------------------------------------------
        Tabelle1(17, 0).SetValue(fraKonfig.Text.Trim, styleTitel1)
        Tabelle1(18, 0).SetValue(chkAutoKonfig.Text.Trim, styleTitel3)
        ' The checkbox state becomes a localized on/off text instead of a boolean value.
        If chkAutoKonfig.Checked Then
          Tabelle1(18, 1).SetValue(MyResourcetext("AllgemeinAn"), styleField)
        Else
          Tabelle1(18, 1).SetValue(MyResourcetext("AllgemeinAus"), styleField)
        End If
        '------------------------------------------------------------------------------
        ' Münzhöchstmengen
        '------------------------------------------------------------------------------
        Fortschritt.prgStatus.Value += 10
        Tabelle1(19, 0).SetValue(Label75.Text.Trim, styleTitel3)
        Tabelle1(19, 1).SetValue(numMaxAnnahme.Text & " " & Label77.Text, styleField)
        Tabelle1(20, 0).SetValue(Label76.Text.Trim, styleTitel3)
        Tabelle1(20, 1).SetValue(numMaxRückgabe.Text & " " & Label78.Text, styleField)
        Tabelle1(21, 0).SetValue(Label79.Text.Trim, styleTitel3)
        Tabelle1(21, 1).SetValue(cboTubenleermeldung.Text, styleField)

        '------------------------------------------------------------------------------
        ' Münzsperrung
        '------------------------------------------------------------------------------
        Tabelle1(23, 0).SetValue(tabSperren.Text.Trim, styleTitel1)
        ' Row 24 labels column 1 as the with-change list and column 2 as the without-change list;
        ' column 0 holds coin names below.
        Tabelle1(24, 1).SetValue(fraBeiWechselgeld.Text.Trim, styleTitel2)
        Tabelle1(24, 2).SetValue(fraOhneWechselgeld.Text.Trim, styleTitel2)

        Tabelle1(25, 0).SetValue(MyResourcetext("AllgemeinMünze"), styleTitel3)
        Tabelle1(25, 1).SetValue(MyResourcetext("AllgemeinStatus"), styleTitel3)
        Tabelle1(25, 2).SetValue(MyResourcetext("AllgemeinStatus"), styleTitel3)

        Fortschritt.prgStatus.Value += 10
        ' Writes a fixed 14 rows (26 to 39), so both checked lists must hold at least 14 items or
        ' the index fails and the Catch block reports it.
        For lngZeile = 0 To 13
          Tabelle1(26 + lngZeile, 0).SetValue(clbMitWechsel.Items(lngZeile), styleStandart)
          ' A checked item means the coin is blocked in that mode, an unchecked item means it is
          ' free.
          If clbMitWechsel.GetItemChecked(lngZeile) = True Then
            Tabelle1(26 + lngZeile, 1).SetValue(MyResourcetext("Allgemeingesperrt"), styleStandart)
          Else
            Tabelle1(26 + lngZeile, 1).SetValue(MyResourcetext("Allgemeinfrei"), styleStandart)
          End If
          If clbOhneWechsel.GetItemChecked(lngZeile) = True Then
            Tabelle1(26 + lngZeile, 2).SetValue(MyResourcetext("Allgemeingesperrt"), styleStandart)
          Else
            Tabelle1(26 + lngZeile, 2).SetValue(MyResourcetext("Allgemeinfrei"), styleStandart)
          End If
        Next

        '------------------------------------------------------------------------------
        ' Sortierer Münzeinstellungen
        '------------------------------------------------------------------------------
        Fortschritt.prgStatus.Value += 10
        ' Row 39 is the last coin row, the base from which the following sections are counted.
        lngZeile = 39
        ' The sorter table exists only for this machine type; for example, title at 41, header at
        ' 42 and channels 0 to 15 in rows 43 to 58.
        If MachTyp = MACHTYPE_DEF.MT_CVS_TS01 Then
          lngZeile += 2
          Tabelle1(lngZeile, 0).SetValue(tabSortierer.Text.Trim, styleTitel1)
          lngZeile += 1
          Tabelle1(lngZeile, 0).SetValue(Sortiergrid1.lblHeader1.Text, styleTitel2)
          Tabelle1(lngZeile, 1).SetValue(Sortiergrid1.lblHeader2.Text, styleTitel2)
          Tabelle1(lngZeile, 2).SetValue(Sortiergrid1.lblHeader3.Text, styleTitel2)
          Dim z As Integer
          For z = 0 To 15
            lngZeile += 1
            ' The loop counter itself is written as the channel number, followed by the coin value
            ' and cash position of that channel.
            Tabelle1(lngZeile, 0).SetValue(z, styleStandart)
            Tabelle1(lngZeile, 1).SetValue(Sortiergrid1.Münzdaten(z).Münzwertigkeit, styleStandart)
            Tabelle1(lngZeile, 2).SetValue(Sortiergrid1.Münzdaten(z).Kassenposition, styleStandart)
          Next
        End If
        '------------------------------------------------------------------------------
        ' Audit
        '------------------------------------------------------------------------------
        Fortschritt.prgStatus.Value += 10
        ' Starts two rows below the last filled row, giving row 41 without the sorter section and
        ' row 60 with it.
        lngZeile += 2
        Tabelle1(lngZeile, 0).SetValue(fraAudit.Text.Trim, styleTitel1)
        lngZeile += 1
        Tabelle1(lngZeile, 0).SetValue(MyResourcetext("AllgemeinStatus"), styleTitel3)
        ' Only optOnline is tested; any other state is written as the offline text.
        If optOnline.Checked Then
          Tabelle1(lngZeile, 1).SetValue(optOnline.Text.Trim, styleField)
        Else
          Tabelle1(lngZeile, 1).SetValue(optOffline.Text.Trim, styleField)
        End If
        lngZeile += 1
        Fortschritt.prgStatus.Value += 10
        Tabelle1(lngZeile, 0).SetValue(Label25.Text.Trim, styleTitel3)
        ' Hours and minutes are padded the same way as the lighting times, so 2 and 30 give "02:30
        ' (h:min)".
        Tabelle1(lngZeile, 1).SetValue(String.Format("{0:00}", dupAuditstunden.Value) & ":" & String.Format("{0:00}", dupAuditminuten.Value) & " (h:min)", styleField)
        '------------------------------------------------------------------------------
        ' Letztes Audit
        '------------------------------------------------------------------------------
        lngZeile += 2
        Tabelle1(lngZeile, 0).SetValue(fraDatum.Text.Trim, styleTitel1)
        lngZeile += 1
        Tabelle1(lngZeile, 0).SetValue(Label1.Text.Trim, styleTitel3)
        ' The date text is written as it stands, without trimming or date conversion.
        Tabelle1(lngZeile, 1).SetValue(txtDatum.Text, styleField)

        '------------------------------------------------------------------------------
        'Excel-Datei abspeichern
        '------------------------------------------------------------------------------
        Fortschritt.prgStatus.Value += 10
        System.Windows.Forms.Application.DoEvents()
        ' The temporary name keeps the original extension at the end, so "Daten.xls" becomes
        ' "Daten.xls.tmp.xls" in the same folder.
        Dim tmpPath As String = path & ".tmp" & xlFileInfo.Extension
        excelBuch.Save(tmpPath)
        ' File.Move refuses an existing destination, so the old file must be deleted first; if
        ' Save fails above, the old file is still intact.
        If System.IO.File.Exists(path) = True Then
          Call System.IO.File.Delete(path)
        End If
        System.IO.File.Move(tmpPath, path)
        ' Closed before the success message so the progress window does not stay open behind the
        ' message box.
        Fortschritt.Close()
        '------------------------------------------------------------------------------
        ' Erfolgsmeldung
        '------------------------------------------------------------------------------
        MyMsg(MyResourcetext("Excelnachricht"), MsgBoxStyle.Information)
      End If
    Catch ex As Exception
      ' Nothing is only possible if constructing Status itself failed; otherwise the window is
      ' closed whether or not it was shown.
      If Fortschritt IsNot Nothing Then
        Fortschritt.Close()
      End If
      ' The error is reported with the message and stack trace under a fixed key; the method then
      ' returns without rethrowing.
      Fehler.Meldung(Fehler.Art.Produktion, "ExcelFehler", ex.Message, ex.StackTrace)
    End Try
  End Sub
#End Region

End Class
