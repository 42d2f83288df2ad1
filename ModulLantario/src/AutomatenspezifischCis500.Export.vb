' Exports the settings shown on this machine-specific user control to a one-sheet Excel workbook.
' ExportOnExcel builds the cell styles and asks for a target file through SaveFileDialog1. It
' remembers the chosen folder in ExcelpfadKonfiguration and in the registry. It then reads the
' form's controls section by section, writing a caption and a value on each row, with a running
' row index z marking the next free row. A Status window's progress bar advances as sections are
' written, and the file is saved with a confirmation message, while any failure closes the status
' window and goes to Fehler.Meldung.
Option Explicit On

Imports C1.C1Excel
Imports System.IO
Imports ModulLantario.BasisModul
Imports ModulLantario.BasisSteuerung.ProgrammStatus
Imports ModulLantario.BasisObjekt
Imports FehlerMeldung
Imports ModulLantario.mod_Declare.ImportMappe

Partial Public Class AutomatenspezifischCis500
    Inherits UserControl

#Region "ExportOnExcel"

    '#######################
    '### ExportOnExcel() ###
    '#######################

    Public Sub ExportOnExcel()
        ' Writes one of two layouts to a single sheet: the machine view (basic data, heating,
        ' heating times and days) when Automat is visible, otherwise the general settings.
        ' Column 0 holds captions and column 1 the values. Any exception is passed to
        ' Fehler.Meldung with its message and stack trace.
        Dim FindeStatus As Status = Nothing
        ' The Try covers everything from the dialog through deleting and saving the file, so an
        ' I/O failure at the end is reported the same way as a failure while filling cells.
        Try
            'Status Fenster anlegen
            FindeStatus = New Status()

            ' Book und Sheets erzeugen
            Dim Book As New C1XLBook()

            'Style für Formatierung (Font und Farbe)
            Dim stUrlaub As New XLStyle(Book)
            ' The styles form a visual hierarchy. The sheet title is 12pt bold underlined brown, a
            ' group box header is 11pt blue, and a panel header is 10pt black, all three bold and
            ' underlined.
            stUrlaub.Font = New System.Drawing.Font("Arial", 12, Drawing.FontStyle.Bold Or Drawing.FontStyle.Underline)
            stUrlaub.ForeColor = System.Drawing.Color.Brown

            Dim stGroupBox As New XLStyle(Book)
            stGroupBox.Font = New System.Drawing.Font("Arial", 11, Drawing.FontStyle.Bold Or Drawing.FontStyle.Underline)
            stGroupBox.ForeColor = System.Drawing.Color.Blue

            Dim stPanel As New XLStyle(Book)
            stPanel.Font = New System.Drawing.Font("Arial", 10, Drawing.FontStyle.Bold Or Drawing.FontStyle.Underline)
            stPanel.ForeColor = System.Drawing.Color.Black

            ' Captions in column 0 use the bold style and values in column 1 use the regular
            ' style.
            Dim stCaption As New XLStyle(Book)
            stCaption.Font = New System.Drawing.Font("Arial", 10, Drawing.FontStyle.Bold)
            stCaption.ForeColor = System.Drawing.Color.Black

            Dim stText As New XLStyle(Book)
            stText.Font = New System.Drawing.Font("Arial", 10, Drawing.FontStyle.Regular)
            stText.ForeColor = System.Drawing.Color.Black

            Dim stZahl As New XLStyle(Book)
            stZahl.Font = New System.Drawing.Font("Arial", 10, Drawing.FontStyle.Regular)
            stZahl.ForeColor = System.Drawing.Color.Black
            stZahl.SetBorderStyle(XLLineStyleEnum.Thin)

            ' The book is reset before sheet 0 is taken further down; the code relies on Sheets(0)
            ' existing after Clear.
            Book.Clear()

            'Speicherort der Exceldatei auswählen
            SaveFileDialog1.Filter = "Exceldatei (*.xls)|*.xls|All files (*.*)|*.*"
            ' Filter index 1 preselects the *.xls entry, the first pair in the filter string.
            SaveFileDialog1.FilterIndex = 1
            ' The dialog itself asks before an existing file is chosen, which is why the later
            ' delete happens without another question.
            SaveFileDialog1.OverwritePrompt = True
            SaveFileDialog1.RestoreDirectory = False
            ' The dialog opens in the folder used last time. That folder is updated and persisted
            ' once the user confirms.
            SaveFileDialog1.InitialDirectory = ExcelpfadKonfiguration

            ' On Cancel nothing is written, no registry value changes and no message appears.
            If SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then

                ' The status window is shown only after a file was chosen, so a cancelled dialog
                ' never displays it.
                FindeStatus.Show()

                ' The FileInfo is used only to get the containing folder of the chosen path. The
                ' full path itself is kept in sCommand for the delete and the save.
                Dim aktuelleDatei As FileInfo = New FileInfo(SaveFileDialog1.FileName)
                Dim sCommand As String
                sCommand = SaveFileDialog1.FileName

                'Exceldateipfad in die Registry schreiben
                ExcelpfadKonfiguration = aktuelleDatei.DirectoryName
                ' Stores the folder with VB's SaveSetting under AppExcel / SectionExcel /
                ' KeyExcelKonfiguration, so GetSetting with the same three names can read it back.
                SaveSetting("AppExcel", "SectionExcel", "KeyExcelKonfiguration", ExcelpfadKonfiguration)

                Dim Sheet1 As XLSheet
                Sheet1 = Book.Sheets(0)
                ' Sheet names are fixed, so every exported file has the same single sheet name
                ' regardless of the layout written.
                Sheet1.Name = "Tabelle1"

                ' Liste exportieren
                Application.DoEvents()

                ' default Werte für Spaltenbreite setzen
                Dim intloop As Integer = 0
                Dim c0 As XLColumn = Sheet1.Columns(2)

                ' die ersten 2 Spalten mit angepasster Breite einstellen
                For Each xx As XLColumn In Sheet1.Columns
                    ' Widths are assigned by position. The first column holds the long captions
                    ' and gets 6900, the second holds values and gets 2200, and every further
                    ' column keeps its default.
                    Select Case intloop
                        Case 0
                            xx.Width = 6900
                        Case 1
                            xx.Width = 2200
                        Case Else
                    End Select
                    intloop += 1
                Next

                Dim z As Integer
                Dim cnt As Integer
                Dim intStep As Integer

                ' The visibility of Automat decides the whole layout. True writes the machine view
                ' and False writes the settings view. Both branches start with a title in row 0
                ' and leave row 1 empty.
                If Automat.Visible = True Then
                    ' Automatenname
                    Sheet1(0, 0).SetValue(MyResourcetext("AutomatenspezifischHeader") + " - " + Automat.Text.Trim + ":", stUrlaub)
                    ' In this branch the progress bar is raised in steps of 10. With fraTemp2
                    ' visible there are ten steps and it ends at 100, otherwise nine steps end at
                    ' 90.
                    FindeStatus.prgStatus.Value += 10

                    'Grundeinstellungen
                    '------------------
                    Sheet1(2, 0).SetValue(fraAutomat.Text.Trim, stGroupBox)
                    Sheet1(3, 0).SetValue(Label4.Text.Trim, stCaption)
                    Sheet1(3, 1).SetValue(txtAutomatenNr.Text, stText)
                    Sheet1(4, 0).SetValue(Label5.Text.Trim, stCaption)
                    Sheet1(4, 1).SetValue(cboVariante.Text, stText)
                    ' For the HPE machine type the extra value goes into column 2 of the variant
                    ' row, so no row is added and later row numbers stay fixed.
                    If MachTyp = MACHTYPE_DEF.MT_HPE Then
                        Sheet1(4, 2).SetValue(cboZusatz.Text, stText)
                    End If
                    FindeStatus.prgStatus.Value += 10

                    Sheet1(5, 0).SetValue(Label6.Text.Trim, stCaption)
                    Sheet1(5, 1).SetValue(txtCodeA.Text, stText)
                    Sheet1(6, 0).SetValue(Label7.Text.Trim, stCaption)
                    Sheet1(6, 1).SetValue(txtCodeB.Text, stText)
                    'Servicecode
                    FindeStatus.prgStatus.Value += 10

                    Sheet1(7, 0).SetValue(Label9.Text.Trim, stCaption)
                    Sheet1(7, 1).SetValue(txtTelefonnummer.Text, stText)
                    Sheet1(8, 0).SetValue(Label1.Text.Trim, stCaption)
                    Sheet1(8, 1).SetValue(txtTelefonnummerRZ.Text, stText)
                    ' Telefonnr.
                    FindeStatus.prgStatus.Value += 10

                    Sheet1(9, 0).SetValue(Label11.Text.Trim, stCaption)
                    Sheet1(9, 1).SetValue(cboLändercode.Text, stText)
                    Sheet1(10, 0).SetValue(Label10.Text.Trim, stCaption)
                    Sheet1(10, 1).SetValue(cboWährung.Text, stText)

                    ' The rows up to 10 are fixed. For example, a non-EXT machine moves z from 11
                    ' to 12, leaving row 11 blank, so the heating header lands in row 12. An EXT
                    ' machine writes the valve count in row 11 and reaches 13, leaving row 12
                    ' blank.
                    z = 11
                    If MachTyp = MACHTYPE_DEF.MT_EXT Then
                        Sheet1(z, 0).SetValue(Label2.Text.Trim, stCaption)
                        Sheet1(z, 1).SetValue(cboVentilanzahl.Text, stText)

                        z = z + 1
                    End If
                    z = z + 1
                    FindeStatus.prgStatus.Value += 10

                    'Heizung
                    '-------
                    Sheet1(z, 0).SetValue(fraHeizung.Text.Trim, stGroupBox)
                    z = z + 1

                    'Temperatur 1
                    '------------
                    Sheet1(z, 0).SetValue(fraTemp1.Text.Trim, stPanel)
                    z = z + 1
                    Sheet1(z, 0).SetValue(Label28.Text.Trim, stCaption)
                    ' The unit is appended to the combo text, so the cell holds a string such as
                    ' "60 (°C)" rather than a number.
                    Sheet1(z, 1).SetValue(cboTempBoiler1.Text + " " + "(°C)", stText)
                    z = z + 1
                    Sheet1(z, 0).SetValue(Label30.Text.Trim, stCaption)
                    Sheet1(z, 1).SetValue(cboTemperaturerhöhung.Text + " " + "(°C)", stText)
                    z = z + 1

                    'Temperatur 2
                    '------------
                    If fraTemp2.Visible = True Then
                        Sheet1(z, 0).SetValue(fraTemp2.Text.Trim, stPanel)
                        z = z + 1
                        Sheet1(z, 0).SetValue(Label19.Text.Trim, stCaption)
                        Sheet1(z, 1).SetValue(cboTempBoiler2.Text + " " + "(°C)", stText)
                        z = z + 1
                        FindeStatus.prgStatus.Value += 10
                        Sheet1(z, 0).SetValue(Label18.Text.Trim, stCaption)
                        Sheet1(z, 1).SetValue(cboTemperaturerhöhung2.Text + " " + "(°C)", stText)
                        z = z + 1
                    End If

                    'Heizzeit
                    '--------
                    Sheet1(z, 0).SetValue(fraHeizzeit.Text.Trim, stPanel)
                    z = z + 1
                    Sheet1(z, 0).SetValue(Label35.Text.Trim, stCaption)
                    FindeStatus.prgStatus.Value += 10
                    ' Hours and minutes are padded to two digits, so 7 and 5 become "07:05
                    ' (h:min)".
                    Sheet1(z, 1).SetValue( _
                    String.Format("{0:00}", dupHeizzeitVonStd.Value) + ":" + _
                    String.Format("{0:00}", dupHeizzeitVonMin.Value) + " " + "(h:min)", stText)
                    z = z + 1
                    Sheet1(z, 0).SetValue(Label33.Text.Trim, stCaption)
                    Sheet1(z, 1).SetValue( _
                    String.Format("{0:00}", dupHeizzeitBisStd.Value) + ":" + _
                    String.Format("{0:00}", dupHeizzeitBisMin.Value) + " " + "(h:min)", stText)
                    z = z + 1

                    'Heiztage
                    '--------
                    Sheet1(z, 0).SetValue(fraHeiztage.Text.Trim, stPanel)
                    FindeStatus.prgStatus.Value += 10
                    z = z + 1
                    ' Day captions come from the resource texts AllgemeinTag1 to AllgemeinTag7,
                    ' wrapped as "- name:". The checkbox states are turned into text by
                    ' BooleanToString.
                    Sheet1(z, 0).SetValue("- " + MyResourcetext("AllgemeinTag1") + ":", stCaption)
                    Sheet1(z, 1).SetValue(BooleanToString(chkMontag.Checked), stText)
                    z = z + 1
                    Sheet1(z, 0).SetValue("- " + MyResourcetext("AllgemeinTag2") + ":", stCaption)
                    Sheet1(z, 1).SetValue(BooleanToString(chkDienstag.Checked), stText)
                    z = z + 1
                    Sheet1(z, 0).SetValue("- " + MyResourcetext("AllgemeinTag3") + ":", stCaption)
                    Sheet1(z, 1).SetValue(BooleanToString(chkMittwoch.Checked), stText)
                    z = z + 1
                    FindeStatus.prgStatus.Value += 10
                    Sheet1(z, 0).SetValue("- " + MyResourcetext("AllgemeinTag4") + ":", stCaption)
                    Sheet1(z, 1).SetValue(BooleanToString(chkDonnerstag.Checked), stText)
                    z = z + 1
                    Sheet1(z, 0).SetValue("- " + MyResourcetext("AllgemeinTag5") + ":", stCaption)
                    Sheet1(z, 1).SetValue(BooleanToString(chkFreitag.Checked), stText)
                    z = z + 1
                    Sheet1(z, 0).SetValue("- " + MyResourcetext("AllgemeinTag6") + ":", stCaption)
                    FindeStatus.prgStatus.Value += 10
                    Sheet1(z, 1).SetValue(BooleanToString(chkSamstag.Checked), stText)
                    z = z + 1
                    Sheet1(z, 0).SetValue("- " + MyResourcetext("AllgemeinTag7") + ":", stCaption)
                    ' No increment follows the Sunday row. Each optional heating row below moves z
                    ' first, so nothing is written over Sunday and no blank row is left when both
                    ' are hidden.
                    Sheet1(z, 1).SetValue(BooleanToString(chkSonntag.Checked), stText)

                    'Heizung 1
                    '---------
                    If pnlHeizung1.Visible = True Then
                        z = z + 1
                        Sheet1(z, 0).SetValue(Label41.Text.Trim, stCaption)
                        ' The amount is written with the text of Label42 appended as its unit.
                        Sheet1(z, 1).SetValue(CStr(dupHeizung1.Value) + " " + Label42.Text, stText)
                    End If

                    'Heizung 2
                    '---------
                    If MachTyp = MACHTYPE_DEF.MT_CVS Or MachTyp = MACHTYPE_DEF.MT_CVS_TS01 Then
                        If pnlHeizung2.Visible = True Then
                            z = z + 1
                            Sheet1(z, 0).SetValue(Label49.Text.Trim, stCaption)
                            Sheet1(z, 1).SetValue(CStr(dupHeizung2.Value) + " " + Label48.Text, stText)
                        End If
                    End If
                Else
                    ' Einstellungen
                    Sheet1(0, 0).SetValue(MyResourcetext("AutomatenspezifischHeader") + " - " + Einstellungen.Text.Trim + ":", stUrlaub)
                    ' This branch adds 10 at each section. The special-settings block adds
                    ' E61FLAG_ROW twice, and the bar is finally set to 100 regardless of the sum.
                    FindeStatus.prgStatus.Value += 10

                    ' Warmzirkulation der Einstellungen
                    ' -----------------------------------
                    Sheet1(2, 0).SetValue(fraEinstellungen.Text.Trim, stGroupBox)
                    Sheet1(3, 0).SetValue(fraWarmzirkulation.Text.Trim, stPanel)
                    Sheet1(4, 0).SetValue(Label21.Text.Trim, stCaption)
                    ' Each value is joined with the text of the unit label next to it on the form,
                    ' so the cell shows the same unit the user sees.
                    Sheet1(4, 1).SetValue(cboZirkulation.Text + " " + Label15.Text.Trim, stText)

                    ' Rows 2 to 4 are fixed. The cold circulation block adds three rows only when
                    ' its frame is visible, and z carries either 5 or 8 into the sensors section.
                    z = 5
                    If fraKaltzirkulation.Visible = True Then
                        Sheet1(z, 0).SetValue(fraKaltzirkulation.Text.Trim, stPanel)
                        z = z + 1
                        Sheet1(z, 0).SetValue(Label23.Text.Trim, stCaption)
                        Sheet1(z, 1).SetValue(cboZirkulationKalt.Text + " " + Label22.Text.Trim, stText)
                        z = z + 1
                        Sheet1(z, 0).SetValue(Label25.Text.Trim, stCaption)
                        Sheet1(z, 1).SetValue(cboZirkulationDauer.Text + " " + Label24.Text.Trim, stText)
                        z = z + 1
                    End If

                    ' Sensoren der Einstellungen
                    ' --------------------------
                    FindeStatus.prgStatus.Value += 10
                    Sheet1(z, 0).SetValue(fraSensoren.Text.Trim, stPanel)
                    z = z + 1

                    ' Both sensor lists are written one after the other into consecutive rows, one
                    ' row per item with its checked state. An empty list writes nothing because
                    ' For 0 To -1 does not run.
                    For cnt = 0 To clbSensoren1.Items.Count - 1
                        Sheet1(z, 0).SetValue(clbSensoren1.Items(cnt) & ":", stCaption)
                        Sheet1(z, 1).SetValue(BooleanToString(clbSensoren1.GetItemChecked(cnt)), stText)
                        z = z + 1
                    Next
                    For cnt = 0 To clbSensoren2.Items.Count - 1
                        Sheet1(z, 0).SetValue(clbSensoren2.Items(cnt) & ":", stCaption)
                        Sheet1(z, 1).SetValue(BooleanToString(clbSensoren2.GetItemChecked(cnt)), stText)
                        z = z + 1
                    Next

                    ' Spülen der Einstellungen
                    ' Spülen
                    '--------
                    FindeStatus.prgStatus.Value += 10
                    Sheet1(z, 0).SetValue(fraSpülen.Text.Trim, stPanel)
                    z = z + 1
                    Sheet1(z, 0).SetValue(chkSpülen.Text.Trim, stCaption)
                    Sheet1(z, 1).SetValue(BooleanToString(chkSpülen.Checked), stText)
                    z = z + 1
                    Sheet1(z, 0).SetValue(Label16.Text.Trim, stCaption)
                    Sheet1(z, 1).SetValue(dupSpülzyklus.Text + " " + Label14.Text.Trim, stText)
                    z = z + 1
                    Sheet1(z, 0).SetValue(Label3.Text.Trim, stCaption)
                    Sheet1(z, 1).SetValue(dupSpülzeit.Text + " " + Label8.Text.Trim, stText)
                    z = z + 1

                    ' Filter
                    '-------
                    Sheet1(z, 0).SetValue(fraFilter.Text.Trim, stPanel)
                    z = z + 1
                    Sheet1(z, 0).SetValue(chkFiltermeldung.Text.Trim, stCaption)
                    Sheet1(z, 1).SetValue(BooleanToString(chkFiltermeldung.Checked), stText)
                    z = z + 1
                    Sheet1(z, 0).SetValue(Label17.Text.Trim, stCaption)
                    Sheet1(z, 1).SetValue(Convert.ToString(dupFilterzähler.Value) + " " + Label20.Text.Trim, stText)
                    z = z + 1
                    Sheet1(z, 0).SetValue(Label26.Text.Trim, stCaption)
                    ' The return value is written without a unit, unlike the counter on the row
                    ' above.
                    Sheet1(z, 1).SetValue(Convert.ToString(dupFilterRück.Value), stText)
                    z = z + 1

                    ' Service
                    '--------
                    Sheet1(z, 0).SetValue(fraService.Text.Trim, stPanel)
                    FindeStatus.prgStatus.Value += 10
                    z = z + 1
                    Sheet1(z, 0).SetValue(Label37.Text.Trim, stCaption)
                    Sheet1(z, 1).SetValue(Convert.ToString(dupServicezähler.Value), stText)
                    z = z + 1
                    Sheet1(z, 0).SetValue(Label29.Text.Trim, stCaption)
                    Sheet1(z, 1).SetValue(Convert.ToString(dupServiceRück.Value), stText)
                    z = z + 1


                    ' Reinigung
                    '----------
                    Sheet1(z, 0).SetValue(fraReinigung.Text.Trim, stPanel)
                    z = z + 1
                    Sheet1(z, 0).SetValue(chkReinigungszwang.Text.Trim, stCaption)
                    Sheet1(z, 1).SetValue(BooleanToString(chkReinigungszwang.Checked), stText)
                    z = z + 1
                    Sheet1(z, 0).SetValue(Label39.Text.Trim, stCaption)
                    Sheet1(z, 1).SetValue(Convert.ToString(dupMaxVerkäufe.Value), stText)
                    z = z + 1
                    Sheet1(z, 0).SetValue(Label40.Text.Trim, stCaption)
                    Sheet1(z, 1).SetValue(Convert.ToString(dupMaxPortionen.Value), stText)
                    ' Stepping by 2 leaves one blank row between the cleaning section and the next
                    ' group.
                    z = z + 2

                    ' Becherwerk
                    '-----------
                    If fraBecherwerk.Visible = True Then
                        Sheet1(z, 0).SetValue(fraBecherwerk.Text.Trim, stGroupBox)
                        z = z + 1
                        Sheet1(z, 0).SetValue(chkBecherzwang.Text.Trim, stCaption)
                        Sheet1(z, 1).SetValue(BooleanToString(chkBecherzwang.Checked), stText)
                        z = z + 1
                        If optKeinBecherwerk.Checked = True Then
                            Sheet1(z, 1).SetValue(" - " + optKeinBecherwerk.Text.Trim, stText)
                            z = z + 2
                        ElseIf optAltesBecherwerk.Checked = True Then
                            Sheet1(z, 1).SetValue(" - " + optAltesBecherwerk.Text.Trim, stText)
                            z = z + 2
                        ElseIf optNeuesBecherwerk.Checked = True Then
                            Sheet1(z, 1).SetValue(" - " + optNeuesBecherwerk.Text.Trim, stText)
                            z = z + 2
                        Else
                            ' With no option checked, the option row stays empty and serves as the
                            ' spacer. Every path therefore leaves the same row count before the
                            ' fan header.
                            z = z + 1
                        End If
                    End If

                    ' Lüfter
                    '-------
                    FindeStatus.prgStatus.Value += 10
                    Sheet1(z, 0).SetValue(fraLüfter.Text.Trim, stGroupBox)
                    z = z + 1
                    Sheet1(z, 0).SetValue(Label89.Text.Trim, stCaption)
                    Sheet1(z, 1).SetValue(dupLüfterdrehzahlVerkauf.Text + " " + "(%)", stText)
                    z = z + 1
                    Sheet1(z, 0).SetValue(Label91.Text.Trim, stCaption)
                    Sheet1(z, 1).SetValue(dupLüfterdrehzahlStandby.Text + " " + "(%)", stText)
                    z = z + 1
                    Sheet1(z, 0).SetValue(Label92.Text.Trim, stCaption)
                    Sheet1(z, 1).SetValue(dupLüfternachLaufzeit.Text + " " + Label96.Text.Trim, stText)
                    z = z + 2

                    ' Sondereinstellungen
                    '--------------------
                    Sheet1(z, 0).SetValue(fraSondereinstellungen.Text.Trim, stGroupBox)
                    z = z + 1
                    ' Progress is moved by E61FLAG_ROW around the tab traversal. The exact sum
                    ' does not matter for the end state because the bar is set to 100 afterwards.
                    FindeStatus.prgStatus.Value += E61FLAG_ROW

                    ' Walks every TabPage in tabSonderEinstellungen and follows the order of the
                    ' Controls collections. A GroupBox writes a header row, and any CheckedListBox
                    ' that is a direct child of a control on the page writes one row per item.
                    ' Lists nested deeper are not reached.
                    For Each tp As Control In tabSonderEinstellungen.Controls
                        If TypeOf tp Is TabPage Then
                            For Each ct As Control In tp.Controls
                                If TypeOf ct Is GroupBox Then
                                    Dim gb As GroupBox = ct
                                    Sheet1(z, 0).SetValue(gb.Text.Trim, stPanel)
                                    z = z + 1
                                End If
                                ' The child scan runs for every control on the page, not only for
                                ' group boxes. A list inside a panel is exported too, just without
                                ' a header row.
                                For Each cl As Control In ct.Controls
                                    If TypeOf cl Is CheckedListBox Then
                                        Dim chkboxlist As CheckedListBox = cl
                                        For cnt = 0 To chkboxlist.Items.Count - 1
                                            Sheet1(z, 0).SetValue(chkboxlist.Items(cnt) & ":", stCaption)
                                            Sheet1(z, 1).SetValue(BooleanToString(chkboxlist.GetItemChecked(cnt)), stText)
                                            z = z + 1
                                        Next
                                    End If
                                Next
                            Next
                        End If
                    Next
                    FindeStatus.prgStatus.Value += E61FLAG_ROW

                    ' Zusätzliche Einstellungen
                    '--------------------------
                    If fraZusatz.Visible = True Then
                        ' One row is skipped before the header, because the last special-settings
                        ' row already advanced z.
                        z = z + 1
                        Sheet1(z, 0).SetValue(fraZusatz.Text.Trim, stGroupBox)
                        z = z + 1

                        For cnt = 0 To clbZusatz.Items.Count - 1
                            Sheet1(z, 0).SetValue(clbZusatz.Items(cnt) & ":", stCaption)
                            Sheet1(z, 1).SetValue(BooleanToString(clbZusatz.GetItemChecked(cnt)), stText)
                            z = z + 1
                        Next

                    End If

                    ' The bar is forced to 100 however many steps were taken above.
                    FindeStatus.prgStatus.Value = 100
                End If

                ' Lets the status window repaint before the file operations.
                Application.DoEvents()

                'Datei löschen, falls sie schon existiert
                If System.IO.File.Exists(sCommand) = True Then
                    System.IO.File.Delete(sCommand)
                End If
                ' The status window is closed and the message shown only after a successful save.
                Book.Save(sCommand)

                'Statusfenster schließen
                FindeStatus.Close()

                ' Confirms success with the localized text Excelnachricht as an information
                ' message.
                MyMsg(MyResourcetext("Excelnachricht"), vbInformation)

            End If 'Savefiledialog

        Catch ex As Exception
            ' FindeStatus is Nothing only if creating the Status window threw. In every other case
            ' the window is closed so it does not stay open after the error.
            If FindeStatus IsNot Nothing Then
                FindeStatus.Close()
            End If
            ' Errors are reported under the key ExcelFehler with the exception message and stack
            ' trace, and no partial file is promised to exist.
            Fehler.Meldung(Fehler.Art.FehlerAnzeigen, "ExcelFehler", ex.Message, ex.StackTrace)
        End Try
    End Sub

#End Region

End Class
