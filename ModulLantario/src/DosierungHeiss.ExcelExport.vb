' Writes the dosing settings shown on this control into a single-sheet .xls workbook built with
' C1Excel, after the user picks a target file in the save dialog. The flow is: define cell styles,
' prepare and show the dialog, and on OK show a Status progress window and remember the chosen
' folder. It then sets column widths and writes a header block, followed by one block per visible
' group frame; each block has an underlined heading row and label/value rows placed by
' ValueToExcel. The machine type MT_SiCu switches to a reduced set of groups. Finally it sets
' print options, replaces any existing file, saves, and reports success; any exception goes to
' Fehler.Meldung.
Imports System.Windows.Forms
Imports System.Drawing
Imports System.IO
Imports FehlerMeldung
Imports LanveTec

Partial Public Class DosierungHeiss
    Inherits System.Windows.Forms.UserControl

#Region " Exceldatei generieren "

    ''' <summary>
    ''' Builds the sheet top-down with a single row cursor; only ValueToExcel calls whose return
    ''' value is added to row move the cursor, so a label written into column 0 and its value in
    ''' column 1 share one row.
    ''' </summary>
    Sub ExportOnExcel()
        ' Declared outside the Try so the Catch branch can still reach and dispose the progress
        ' window when an exception occurs after it was created.
        Dim st As Status = Nothing
        Try
            st = New Status
            '--- Workbook anlegen
            Dim xlbook As New C1.C1Excel.C1XLBook

            '--- pr Formatierung von Zellen
            Dim styleBoldBrownUnderL As New C1.C1Excel.XLStyle(xlbook)
            ' Largest style, used only for the sheet title in the first row; the styles below step
            ' down in size and emphasis for section headings, labels and plain values.
            styleBoldBrownUnderL.Font = New Font("Arial", 12, FontStyle.Bold Or FontStyle.Underline)
            styleBoldBrownUnderL.ForeColor = Color.Brown

            ' Blue underlined style for the product line that follows the title.
            Dim styleBoldBlueUnderL As New C1.C1Excel.XLStyle(xlbook)
            styleBoldBlueUnderL.Font = New Font("Arial", 11, FontStyle.Bold Or FontStyle.Underline)
            styleBoldBlueUnderL.ForeColor = Color.Blue

            ' Underlined black style marks the heading row of each group frame.
            Dim styleBoldBlackUnderL As New C1.C1Excel.XLStyle(xlbook)
            styleBoldBlackUnderL.Font = New Font("Arial", 10, FontStyle.Bold Or FontStyle.Underline)
            styleBoldBlackUnderL.ForeColor = Color.Black

            ' Bold black is used for the labels in column 0 and for the header values.
            Dim styleBoldBlack As New C1.C1Excel.XLStyle(xlbook)
            styleBoldBlack.Font = New Font("Arial", 10, FontStyle.Bold)
            styleBoldBlack.ForeColor = Color.Black

            ' Regular black is used for the values in column 1, and for the Mokka speed in column
            ' 2.
            Dim styleBlack As New C1.C1Excel.XLStyle(xlbook)
            styleBlack.Font = New Font("Arial", 10, FontStyle.Regular)
            styleBlack.ForeColor = Color.Black

            ' Same font as styleBlack plus a thin cell border on all sides.
            Dim styleBlackBorder As New C1.C1Excel.XLStyle(xlbook)
            styleBlackBorder.Font = New Font("Arial", 10, FontStyle.Regular)
            styleBlackBorder.ForeColor = Color.Black
            styleBlackBorder.SetBorderStyle(C1.C1Excel.XLLineStyleEnum.Thin)

            '--- Komplettes Workbook zur Vorbereitung leeren
            xlbook.Clear()

            '--- Dialog-Einstellen
            SaveFileDialog1.Filter = "Exceldatei (*.xls)|*.xls|All files (*.*)|*.*"
            ' FilterIndex is one-based, so 1 preselects the "*.xls" entry of the filter string.
            SaveFileDialog1.FilterIndex = 1
            ' The user confirms any overwrite here, which is what the unconditional File.Delete
            ' before saving relies on.
            SaveFileDialog1.OverwritePrompt = True
            ' The dialog opens in the folder saved from the previous export, because
            ' ExcelpfadKonfiguration is updated after each confirmed choice.
            SaveFileDialog1.RestoreDirectory = False
            SaveFileDialog1.InitialDirectory = ExcelpfadKonfiguration

            '--- Dialog öffnen
            If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' Used only to get the folder of the chosen file, so it can be remembered for the
                ' next export.
                Dim fiExcelfile As New System.IO.FileInfo(SaveFileDialog1.FileName)
                '--- Dateiname setzen
                Dim strFile As String = SaveFileDialog1.FileName

                ' The progress window appears only after the user confirmed a file name; on Cancel
                ' the method does nothing visible.
                st.Show()
                ExcelpfadKonfiguration = fiExcelfile.DirectoryName
                ' Stores the folder with the VB SaveSetting API under the application, section and
                ' key names shown, so it survives a restart of the program.
                SaveSetting("AppExcel", "SectionExcel", "KeyExcelKonfiguration", ExcelpfadKonfiguration)

                Dim xlsheet As C1.C1Excel.XLSheet
                ' Writes into the first sheet of the book and renames it; this relies on the book
                ' holding at least one sheet after Clear.
                xlsheet = xlbook.Sheets.Item(0)
                xlsheet.Name = "Tabelle1"
                ' Lets the progress window paint before the sheet is filled on the UI thread.
                Application.DoEvents()

                '--- Spaltenbreit setzen
                Dim index As Integer = 0
                ' The For Each below assigns this variable on each pass, so this start value is
                ' not what the loop uses.
                Dim currentColumn As C1.C1Excel.XLColumn = xlsheet.Columns(4)

                ' Only the first four columns receive a width; all others keep the library
                ' default. Widths are in twips (1440 per inch), so 3900 is about 2.7 inches for
                ' the label column and 1800 about 1.25 inches for each value column.
                For Each currentColumn In xlsheet.Columns

                    Select Case index
                        Case 0
                            currentColumn.Width = 3900   ' wird in Twips angegeben 
                        Case 1
                            currentColumn.Width = 1800   ' wird in Twips angegeben 
                        Case 2
                            currentColumn.Width = 1800   ' wird in Twips angegeben 
                        Case 3
                            currentColumn.Width = 1800   ' wird in Twips angegeben 
                    End Select
                    index = index + 1
                Next

                ' Zero-based row cursor shared by every write below.
                Dim row As Integer = 0
                ' Ueberschrift
                xlsheet.Item(row, 0).SetValue(MyResourcetext("DosierungHeader"), styleBoldBrownUnderL)
                ' Skips one row, leaving a blank line between the title and the product line.
                row = row + 2

                xlsheet.Item(row, 0).SetValue(Label86.Text.Trim, styleBoldBlueUnderL)
                xlsheet.Item(row, 1).SetValue(cboProdukt.Text.Trim, styleBoldBlueUnderL)
                row = row + 2

                ' The water sum line is left out for MT_SiCu machines. Trace: title at row 0 and
                ' product at row 2. Otherwise water sum goes to row 4, motor group to row 5, and
                ' the sequence index to row 7. For MT_SiCu the motor group goes to row 4 and the
                ' sequence index to row 6.
                If Not MachTyp = MACHTYPE_DEF.MT_SiCu Then
                    xlsheet.Item(row, 0).SetValue(lbWatersumText.Text.Trim, styleBoldBlack)
                    xlsheet.Item(row, 1).SetValue(tbWatersum.Text.Trim & " " & lbWatersumUnit.Text.Trim, styleBoldBlack)
                    row = row + 1
                End If
                xlsheet.Item(row, 0).SetValue(Label123.Text.Trim, styleBoldBlack)
                xlsheet.Item(row, 1).SetValue(cboMotorgruppe.Text.Trim, styleBoldBlack)
                row = row + 2

                ' The label call ignores the return value, so the value call on the next line
                ' writes into the same row and advances the cursor for both.
                ValueToExcel(xlsheet.Item(row, 0), styleBoldBlack, Me.lbSeqIndex, lbSeqIndex.Text.Trim, Nothing)
                ' The last argument is the unit text; Nothing means no unit is passed for this
                ' value.
                row += ValueToExcel(xlsheet.Item(row, 1), styleBlack, Me.cbSeqIndex, cbSeqIndex.Text.Trim, Nothing)


                ' MT_SiCu machines export only the valve and general extras groups; every other
                ' type goes through the full list of frames below, each shown only when its frame
                ' is visible.
                If Not MachTyp = MACHTYPE_DEF.MT_SiCu Then
                    If fraMixer.Visible Then
                        ' The group heading adds its own row increment, so the first label/value
                        ' pair lands below the heading.
                        row += ValueToExcel(xlsheet.Item(row, 0), styleBoldBlackUnderL, Me.fraMixer, fraMixer.Text.Trim, Nothing)
                        ValueToExcel(xlsheet.Item(row, 0), styleBoldBlack, Me.fraMixerwartezeit, fraMixerwartezeit.Text.Trim, Nothing)
                        ' Numeric fields pass their Value together with the text of the unit label
                        ' placed beside them on the form.
                        row += ValueToExcel(xlsheet.Item(row, 1), styleBlack, Me.dupMixermotorwartezeit, dupMixermotorwartezeit.Value, Me.Label99.Text.Trim)
                        ValueToExcel(xlsheet.Item(row, 0), styleBoldBlack, Me.fraMixerlaufzeit, fraMixerlaufzeit.Text.Trim, Nothing)
                        row += ValueToExcel(xlsheet.Item(row, 1), styleBlack, Me.dupMixermotorlaufzeit, dupMixermotorlaufzeit.Value, Me.Label101.Text.Trim)
                        ' For the speed controls the control's DefaultText serves as the label and
                        ' a literal "%" as the unit.
                        ValueToExcel(xlsheet.Item(row, 0), styleBoldBlack, DrehzahlMixer, DrehzahlMixer.DefaultText.Trim, Nothing)
                        row += ValueToExcel(xlsheet.Item(row, 1), styleBlack, DrehzahlMixer, DrehzahlMixer.Value, "%")
                        ' Adds a blank row after each group, except after the last group in each
                        ' branch.
                        row = row + 1
                    End If
                    If fraVentil.Visible Then
                        row += ValueToExcel(xlsheet.Item(row, 0), styleBoldBlackUnderL, Me.fraVentil, fraVentil.Text.Trim, Nothing)
                        ValueToExcel(xlsheet.Item(row, 0), styleBoldBlack, fraWasserwartezeit, fraWasserwartezeit.Text.Trim, Nothing)
                        row += ValueToExcel(xlsheet.Item(row, 1), styleBlack, dupVentilwartezeit, dupVentilwartezeit.Value, Me.Label104.Text.Trim)
                        ValueToExcel(xlsheet.Item(row, 0), styleBoldBlack, fraWasserlaufzeit, fraWasserlaufzeit.Text.Trim, Nothing)
                        row += ValueToExcel(xlsheet.Item(row, 1), styleBlack, dupVentillaufzeit, dupVentillaufzeit.Value, Me.Label98.Text.Trim)
                        ValueToExcel(xlsheet.Item(row, 0), styleBoldBlack, DrehzahlVentil, DrehzahlVentil.DefaultText.Trim, Nothing)
                        row += ValueToExcel(xlsheet.Item(row, 1), styleBlack, DrehzahlVentil, DrehzahlVentil.Value, "%")
                        ValueToExcel(xlsheet.Item(row, 0), styleBoldBlack, fraWassermenge, fraWassermenge.Text.Trim, Nothing)
                        row += ValueToExcel(xlsheet.Item(row, 1), styleBlack, dupVentilMenge, dupVentilMenge.Value, Me.Label4.Text.Trim)
                        row = row + 1
                    End If
                    If fraProdukt.Visible Then
                        row += ValueToExcel(xlsheet.Item(row, 0), styleBoldBlackUnderL, Me.fraProdukt, fraProdukt.Text.Trim, Nothing)
                        ValueToExcel(xlsheet.Item(row, 0), styleBoldBlack, Me.fraProduktwartezeit, fraProduktwartezeit.Text.Trim, Nothing)
                        row += ValueToExcel(xlsheet.Item(row, 1), styleBlack, dupProduktmotorwartezeit, dupProduktmotorwartezeit.Value, Me.Label117.Text.Trim)
                        ValueToExcel(xlsheet.Item(row, 0), styleBoldBlack, Me.fraProduktlaufzeit, fraProduktlaufzeit.Text.Trim, Nothing)
                        row += ValueToExcel(xlsheet.Item(row, 1), styleBlack, dupProduktmotorlaufzeit, dupProduktmotorlaufzeit.Value, Me.Label115.Text.Trim)
                        ValueToExcel(xlsheet.Item(row, 0), styleBoldBlack, Me.DrehzahlProdukt, DrehzahlProdukt.DefaultText.Trim, Nothing)
                        row += ValueToExcel(xlsheet.Item(row, 1), styleBlack, DrehzahlProdukt, DrehzahlProdukt.Value, "%")
                        ValueToExcel(xlsheet.Item(row, 0), styleBoldBlack, Me.fraProduktmenge, fraProduktmenge.Text.Trim, Nothing)
                        row += ValueToExcel(xlsheet.Item(row, 1), styleBlack, dupProduktmotormenge, dupProduktmotormenge.Value, Me.Label2.Text.Trim)
                        row = row + 1
                    End If
                    ' The pre-dosing, pre-brew, brew and blow-out times are exported as four rows
                    ' with their unit labels.
                    If fraFrischbrüher.Visible Then
                        row += ValueToExcel(xlsheet.Item(row, 0), styleBoldBlackUnderL, Me.fraFrischbrüher, fraFrischbrüher.Text.Trim, Nothing)
                        ValueToExcel(xlsheet.Item(row, 0), styleBoldBlack, Me.fraVordosierung, fraVordosierung.Text.Trim, Nothing)
                        row += ValueToExcel(xlsheet.Item(row, 1), styleBlack, dupVordosierlaufzeit, dupVordosierlaufzeit.Value, Me.Label16.Text.Trim)
                        ValueToExcel(xlsheet.Item(row, 0), styleBoldBlack, Me.fraVorbrühzeit, fraVorbrühzeit.Text.Trim, Nothing)
                        row += ValueToExcel(xlsheet.Item(row, 1), styleBlack, dupVorbrühzeit, dupVorbrühzeit.Value, Me.Label17.Text.Trim)
                        ValueToExcel(xlsheet.Item(row, 0), styleBoldBlack, Me.fraBrühzeit, fraBrühzeit.Text.Trim, Nothing)
                        row += ValueToExcel(xlsheet.Item(row, 1), styleBlack, dupBrühzeit, dupBrühzeit.Value, Me.Label19.Text.Trim)
                        ValueToExcel(xlsheet.Item(row, 0), styleBoldBlack, Me.fraNachblasen, fraNachblasen.Text.Trim, Nothing)
                        row += ValueToExcel(xlsheet.Item(row, 1), styleBlack, dupNachblasen, dupNachblasen.Value, Me.Label20.Text.Trim)
                        row = row + 1
                    End If
                    If fraExtra.Visible Then
                        row += ValueToExcel(xlsheet.Item(row, 0), styleBoldBlackUnderL, Me.fraExtra, fraExtra.Text.Trim, Nothing)
                        ValueToExcel(xlsheet.Item(row, 0), styleBoldBlack, chkZeit, chkZeit.Text.Trim, Nothing)
                        ' BooleanToString turns the checkbox state into the cell text; the
                        ' checkbox itself is also passed as the control argument.
                        row += ValueToExcel(xlsheet.Item(row, 1), styleBlack, chkZeit, BooleanToString(chkZeit.Checked), Nothing)
                        ValueToExcel(xlsheet.Item(row, 0), styleBoldBlack, Me.fraExtraLaufzeit1, fraExtraLaufzeit1.Text.Trim, Nothing)
                        row += ValueToExcel(xlsheet.Item(row, 1), styleBlack, dupExtraProduktZeit, dupExtraProduktZeit.Value, Me.Label8.Text.Trim)
                        ValueToExcel(xlsheet.Item(row, 0), styleBoldBlack, Me.DrehzahlExtra1, DrehzahlExtra1.DefaultText.Trim, Nothing)
                        row += ValueToExcel(xlsheet.Item(row, 1), styleBlack, Me.DrehzahlExtra1, DrehzahlExtra1.Value, "%")
                        ValueToExcel(xlsheet.Item(row, 0), styleBoldBlack, Me.fraExtraMengenstep1, fraExtraMengenstep1.Text.Trim, Nothing)
                        row += ValueToExcel(xlsheet.Item(row, 1), styleBlack, dupExtraProduktMenge, dupExtraProduktMenge.Value, Me.Label6.Text.Trim)
                        ValueToExcel(xlsheet.Item(row, 0), styleBoldBlack, Me.fraExtraLaufzeit2, fraExtraLaufzeit2.Text.Trim, Nothing)
                        row += ValueToExcel(xlsheet.Item(row, 1), styleBlack, dupExtraProduktZeit2, dupExtraProduktZeit2.Value, Me.Label12.Text.Trim)
                        ValueToExcel(xlsheet.Item(row, 0), styleBoldBlack, Me.DrehzahlExtra2, DrehzahlExtra2.DefaultText.Trim, Nothing)
                        row += ValueToExcel(xlsheet.Item(row, 1), styleBlack, Me.DrehzahlExtra2, DrehzahlExtra2.Value, "%")
                        ValueToExcel(xlsheet.Item(row, 0), styleBoldBlack, Me.fraExtraMengenstep2, fraExtraMengenstep2.Text.Trim, Nothing)
                        row += ValueToExcel(xlsheet.Item(row, 1), styleBlack, dupExtraProduktMenge2, dupExtraProduktMenge2.Value, Me.Label10.Text.Trim)
                        row = row + 1
                    End If
                    If fraMokka.Visible Then
                        row += ValueToExcel(xlsheet.Item(row, 0), styleBoldBlackUnderL, Me.fraMokka, fraMokka.Text.Trim, Nothing)
                        ValueToExcel(xlsheet.Item(row, 0), styleBoldBlack, chkMokkaerlauben, chkMokkaerlauben.Text.Trim, Nothing)
                        row += ValueToExcel(xlsheet.Item(row, 1), styleBlack, chkMokkaerlauben, BooleanToString(chkMokkaerlauben.Checked), Nothing)
                        ' Only the checked one of the three reduction options is written, into
                        ' columns 0 and 1. These calls do not advance the row; that happens
                        ' through the speed value in column 2 on the same row. If none is checked,
                        ' that row holds only the speed.
                        If optReduzierwert1.Checked Then
                            ValueToExcel(xlsheet.Item(row, 0), styleBoldBlack, optReduzierwert1, optReduzierwert1.Text.Trim, Nothing)
                            ValueToExcel(xlsheet.Item(row, 1), styleBlack, optReduzierwert1, BooleanToString(optReduzierwert1.Checked), Nothing)
                        ElseIf optReduzierwert2.Checked Then
                            ValueToExcel(xlsheet.Item(row, 0), styleBoldBlack, optReduzierwert2, optReduzierwert2.Text.Trim, Nothing)
                            ValueToExcel(xlsheet.Item(row, 1), styleBlack, optReduzierwert2, BooleanToString(optReduzierwert2.Checked), Nothing)
                        ElseIf optReduzierwert3.Checked Then
                            ValueToExcel(xlsheet.Item(row, 0), styleBoldBlack, optReduzierwert3, optReduzierwert3.Text.Trim, Nothing)
                            ValueToExcel(xlsheet.Item(row, 1), styleBlack, optReduzierwert3, BooleanToString(optReduzierwert3.Checked), Nothing)
                        End If
                        ' Column 2 sits beside the selected reduction option, and this call is the
                        ' one that moves the cursor past that row.
                        row += ValueToExcel(xlsheet.Item(row, 2), styleBlack, Me.DrehzahlMokka, DrehzahlMokka.Value, "%")
                        row = row + 1
                    End If
                    If fraAllgemeinExtras.Visible Then
                        row += ValueToExcel(xlsheet.Item(row, 0), styleBoldBlackUnderL, Me.fraAllgemeinExtras, fraAllgemeinExtras.Text.Trim, Nothing)
                        ValueToExcel(xlsheet.Item(row, 0), styleBoldBlack, chkDoublePress, chkDoublePress.Text.Trim, Nothing)
                        row += ValueToExcel(xlsheet.Item(row, 1), styleBlack, chkDoublePress, BooleanToString(chkDoublePress.Checked), Nothing)
                        ValueToExcel(xlsheet.Item(row, 0), styleBoldBlack, chkReinigungsspritzer, chkReinigungsspritzer.Text.Trim, Nothing)
                        row += ValueToExcel(xlsheet.Item(row, 1), styleBlack, chkReinigungsspritzer, BooleanToString(chkReinigungsspritzer.Checked), Nothing)
                        row = row + 1
                    End If

                    ' Visibility of the first pressure frame controls all three pressure values.
                    ' Its text is written twice, as the group heading and as the label of the
                    ' first value. The values carry no unit.
                    If fraDruckwert1.Visible Then
                        row += ValueToExcel(xlsheet.Item(row, 0), styleBoldBlackUnderL, Me.fraDruckwert1, fraDruckwert1.Text.Trim, Nothing)
                        ValueToExcel(xlsheet.Item(row, 0), styleBoldBlack, fraDruckwert1, fraDruckwert1.Text.Trim, Nothing)
                        row += ValueToExcel(xlsheet.Item(row, 1), styleBlack, dupDruckwert1, dupDruckwert1.Value, Nothing)
                        ValueToExcel(xlsheet.Item(row, 0), styleBoldBlack, Me.fraDruckwert2, fraDruckwert2.Text.Trim, Nothing)
                        row += ValueToExcel(xlsheet.Item(row, 1), styleBlack, dupDruckwert2, dupDruckwert2.Value, Nothing)
                        ValueToExcel(xlsheet.Item(row, 0), styleBoldBlack, Me.fraDruckwert3, fraDruckwert3.Text.Trim, Nothing)
                        row += ValueToExcel(xlsheet.Item(row, 1), styleBlack, dupDruckwert3, dupDruckwert3.Value, Nothing)
                        row = row + 1
                    End If

                    ' The general extras block is the last group in this branch, so it is not
                    ' followed by a blank row.
                    If fraExtrasAllgemein.Visible Then
                        row += ValueToExcel(xlsheet.Item(row, 0), styleBoldBlackUnderL, Me.fraExtrasAllgemein, fraExtrasAllgemein.Text.Trim, Nothing)
                        ValueToExcel(xlsheet.Item(row, 0), styleBoldBlack, chkVorspuelen, chkVorspuelen.Text.Trim, Nothing)
                        row += ValueToExcel(xlsheet.Item(row, 1), styleBlack, chkVorspuelen, BooleanToString(chkVorspuelen.Checked), Nothing)
                        ValueToExcel(xlsheet.Item(row, 0), styleBoldBlack, Me.fraSchwenkarmwartezeit, fraSchwenkarmwartezeit.Text.Trim, Nothing)
                        row += ValueToExcel(xlsheet.Item(row, 1), styleBlack, dupSchwenkarmwartezeit, dupSchwenkarmwartezeit.Value, Me.Label145.Text.Trim)
                    End If
                Else
                    ' Reduced valve block for MT_SiCu: wait time, quantity and speed, in that
                    ' order. Run time is not exported here.
                    If fraVentil.Visible Then
                        row += ValueToExcel(xlsheet.Item(row, 0), styleBoldBlackUnderL, Me.fraVentil, fraVentil.Text.Trim, Nothing)
                        ValueToExcel(xlsheet.Item(row, 0), styleBoldBlack, fraWasserwartezeit, fraWasserwartezeit.Text.Trim, Nothing)
                        row += ValueToExcel(xlsheet.Item(row, 1), styleBlack, dupVentilwartezeit, dupVentilwartezeit.Value, Me.Label104.Text.Trim)
                        ValueToExcel(xlsheet.Item(row, 0), styleBoldBlack, fraWassermenge, fraWassermenge.Text.Trim, Nothing)
                        row += ValueToExcel(xlsheet.Item(row, 1), styleBlack, dupVentilMenge, dupVentilMenge.Value, Me.Label4.Text.Trim)
                        ValueToExcel(xlsheet.Item(row, 0), styleBoldBlack, DrehzahlVentil, DrehzahlVentil.DefaultText.Trim, Nothing)
                        row += ValueToExcel(xlsheet.Item(row, 1), styleBlack, DrehzahlVentil, DrehzahlVentil.Value, "%")
                        row = row + 1
                    End If
                    ' For MT_SiCu only the swivel-arm wait time is exported from the extras; the
                    ' pre-rinse checkbox is not.
                    If fraExtrasAllgemein.Visible Then
                        row += ValueToExcel(xlsheet.Item(row, 0), styleBoldBlackUnderL, Me.fraExtrasAllgemein, fraExtrasAllgemein.Text.Trim, Nothing)
                        ValueToExcel(xlsheet.Item(row, 0), styleBoldBlack, Me.fraSchwenkarmwartezeit, fraSchwenkarmwartezeit.Text.Trim, Nothing)
                        row += ValueToExcel(xlsheet.Item(row, 1), styleBlack, dupSchwenkarmwartezeit, dupSchwenkarmwartezeit.Value, Me.Label145.Text.Trim)
                    End If
                End If


                Application.DoEvents()
                ' ProgressBar.Value throws if the new value exceeds Maximum; that exception lands
                ' in the Catch branch below, before any file is written.
                st.prgStatus.Value += MTP_KAFFEE2

                ' Format für A4
                xlsheet.PrintSettings.Landscape = True
                ' Stored in the sheet's print settings, so the table prints in landscape on A4
                ' when opened in a spreadsheet program.
                xlsheet.PrintSettings.PaperKind = System.Drawing.Printing.PaperKind.A4

                '--- Datei löschen wenn vorhanden
                If File.Exists(strFile) Then File.Delete(strFile)
                ' The old file was removed just before, so this call creates a fresh file at the
                ' chosen path.
                xlbook.Save(strFile)

                st.prgStatus.Value += 16
                ' On success the window is closed here; the Catch branch disposes it instead when
                ' an exception occurs after it was created.
                st.Close()
                ' The success message is shown only after the save returned without an exception.
                MyMsg(MyResourcetext("Excelnachricht"), MsgBoxStyle.Information)
            End If

        Catch ex As Exception
            ' Fehler
            Fehler.Meldung(Fehler.Art.StandardFehler, "ExcelFehler", ex.Message, ex.StackTrace)
            ' A failure before st was assigned leaves it Nothing, hence the check before Dispose.
            If st IsNot Nothing Then st.Dispose()
        End Try

    End Sub
#End Region

End Class
