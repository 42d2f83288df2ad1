' Exports the slot assignment shown in this control to an Excel workbook, and keeps the settings
' panel in line with the stored selection states. ExportOnExcel asks for a file name and builds
' two blocks of sixteen rows. The rows come from the shared data Schachtzuordnung, WahlStatus,
' StrDisplaybezeichnung and the price arrays, and the book is saved with C1Excel. The EvaState
' field chooses between a six-column layout and a seven-column layout that has one more price
' column. EinstellungenWahlen and ToolTipSchächte read the same WahlStatus and HGKurzbezeichner
' data to set check states and tooltips on the form's controls. The VisibleChanged handler offers
' to switch SperrzeitenAktiv on and enables the settings panel if the user agrees.
Imports System.IO
Imports ModulLantario.mod_Declare
Imports System.Drawing.Drawing2D
Imports C1.C1Excel
Imports BasisModul
Imports FehlerMeldung.Fehler

Partial Public Class zuordnung_dratera
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Nothing is written if the save dialog is cancelled. Sheet rows and columns are zero-based:
    ''' the title goes in row 0 and row 1 stays empty because Zeile starts at 2. Any exception
    ''' closes the progress window if it is still open and is reported as ExcelSchreibFehler.
    ''' </summary>
    Public Sub ExportOnExcel()
        Dim Zeile As Integer
        Dim Zelle As Integer
        Dim liHgPos As Integer
        Dim lstrHersteller, lstrHG, lstrHgKurz, lstrKurzbezeichner As String
        Dim liFehler As Integer
        Dim liStartPos As Integer
        Dim Zelle2 As Integer
        Dim Zelle3 As Integer
        Dim colTemp As XLColumn
        Dim z As Integer
        Dim Columntext As String
        Dim col As XLColumn
        Dim MyXL As XLSheet
        Dim strDateiname As String
        Dim i As Integer
        Dim ii As Integer
        Dim ex As Exception
        Dim Statusbar As Status = Nothing

        Try
            Zeile = 2
            Statusbar = New Status()
            Dim appexcel As New C1XLBook()
            Dim my100Style As New XLStyle(appexcel)
            my100Style.Font = New Font("Arial", 12, FontStyle.Bold Or FontStyle.Underline)
            my100Style.ForeColor = Color.Brown
            Dim myKopfStyle As New XLStyle(appexcel)
            myKopfStyle.Font = New Font("Arial", 11, FontStyle.Bold Or FontStyle.Underline)
            myKopfStyle.ForeColor = Color.Blue
            Dim myVendingStyle As New XLStyle(appexcel)
            myVendingStyle.Font = New Font("Arial", 10, FontStyle.Bold Or FontStyle.Underline)
            myVendingStyle.ForeColor = Color.Black
            Dim my4Style As New XLStyle(appexcel)
            my4Style.Font = New Font("Arial", 10, FontStyle.Bold)
            my4Style.ForeColor = Color.Black
            Dim myNormalStyle As New XLStyle(appexcel)
            myNormalStyle.Font = New Font("Arial", 10, FontStyle.Regular)
            myNormalStyle.ForeColor = Color.Black
            ' Every data cell in both blocks uses this bordered style; the other styles are used
            ' only for the title and the headings.
            Dim WithborderStyle As New XLStyle(appexcel)
            WithborderStyle.Font = New Font("Arial", 10, FontStyle.Regular)
            WithborderStyle.ForeColor = Color.Black
            WithborderStyle.SetBorderStyle(XLLineStyleEnum.Thin)
            appexcel.Clear()
            SaveFileDialog1.Filter = "Exceldatei (*.xls)|*.xls|All files (*.*)|*.*"
            SaveFileDialog1.FilterIndex = 1
            SaveFileDialog1.OverwritePrompt = True
            SaveFileDialog1.RestoreDirectory = False
            SaveFileDialog1.InitialDirectory = ExcelpfadKonfiguration
            ' OverwritePrompt has already asked about replacing an existing file, so the file is
            ' deleted without another question before saving further down.
            If SaveFileDialog1.ShowDialog() = DialogResult.OK Then
                Statusbar.Show()
                Dim fi As System.IO.FileInfo
                fi = New System.IO.FileInfo(SaveFileDialog1.FileName)
                strDateiname = SaveFileDialog1.FileName
                ' The chosen folder is kept in ExcelpfadKonfiguration and also stored with
                ' SaveSetting under AppExcel/SectionExcel, so the next save dialog opens there
                ' through InitialDirectory.
                ExcelpfadKonfiguration = fi.DirectoryName
                SaveSetting("AppExcel", "SectionExcel", "KeyExcelKonfiguration", ExcelpfadKonfiguration)
                MyXL = appexcel.Sheets(0)
                MyXL.Name = "Tabelle1"
                ' DoEvents lets the progress window paint before the sheet is filled.
                Application.DoEvents()
                Zelle2 = 0
                ' Columns are sized by their position in the collection: indexes 0 to 5 under
                ' Evadts 5.0, otherwise 0 to 6, matching the six or seven columns written below. A
                ' column beyond those keeps its width because the Select Case has no Else.
                If EvaState = newEvaState.Eva5_0 Then
                    colTemp = MyXL.Columns(6)
                    For Each col In MyXL.Columns
                        Select Case Zelle2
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
                        Zelle2 = Zelle2 + 1
                    Next
                Else
                    colTemp = MyXL.Columns(7)
                    For Each col In MyXL.Columns
                        Select Case Zelle2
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
                        Zelle2 = Zelle2 + 1
                    Next
                End If
                ' The progress increments add up to 100: 10 here, 2 for each of the 32 data rows,
                ' 10 after the loop and 16 after saving.
                Statusbar.prgStatus.Value += 10 'Status
                Columntext = MyResourcetext("ZuordnungHeader")
                If EvaState = newEvaState.Eva5_0 Then
                    Columntext = Columntext & " (Evadts 5.0)"
                Else
                    Columntext = Columntext & " (Evadts 6.1)"
                End If
                MyXL(0, 0).SetValue(Columntext, my100Style)
                ' There are two blocks, z = 0 and 1. Each has a title row, a heading row and 16
                ' data rows, followed by one empty row. Traced from Zeile = 2: block 0 has its
                ' title in row 2, headings in row 3 and data in rows 4 to 19. Block 1 starts at
                ' row 21 and has data in rows 23 to 38.
                For z = 0 To 1
                    MyXL(Zeile, 0).SetValue(MyResourcetext("ZuordnungExcel0") & (z + 1) & ":", myKopfStyle)
                    Zeile += 1
                    MyXL(Zeile, 0).SetValue(MyResourcetext("ZuordnungExcel1"), my4Style)
                    MyXL(Zeile, 1).SetValue(MyResourcetext("ZuordnungExcel2"), my4Style)
                    MyXL(Zeile, 2).SetValue(MyResourcetext("ZuordnungExcel3"), my4Style)
                    If EvaState = newEvaState.Eva5_0 Then
                        MyXL(Zeile, 3).SetValue(MyResourcetext("ZuordnungExcel4"), my4Style)
                        MyXL(Zeile, 4).SetValue(MyResourcetext("ZuordnungExcel5"), my4Style)
                        MyXL(Zeile, 5).SetValue(MyResourcetext("ZuordnungExcel6"), my4Style)
                    Else
                        MyXL(Zeile, 3).SetValue(MyResourcetext("ZuordnungExcel5a"), my4Style)
                        MyXL(Zeile, 4).SetValue(MyResourcetext("ZuordnungExcel5b"), my4Style)
                        MyXL(Zeile, 5).SetValue(MyResourcetext("ZuordnungExcel5c"), my4Style)
                        MyXL(Zeile, 6).SetValue(MyResourcetext("ZuordnungExcel6"), my4Style)
                    End If
                    Zeile += 1
                    liStartPos = 0
                    ' Block 1 reads the flat per-slot arrays from offset 30, so its first column
                    ' shows 31 to 46 while block 0 shows 1 to 16. Schachtzuordnung and WahlStatus
                    ' are two-dimensional and are indexed by z and Zelle instead.
                    Select Case z
                        Case 0
                            liStartPos = 0
                        Case 1
                            liStartPos = 30
                    End Select
                    For Zelle = 0 To 15
                        Statusbar.prgStatus.Value += 2 'Status
                        MyXL(Zeile, 0).SetValue(Convert.ToString(Zelle + liStartPos + 1), WithborderStyle)
                        MyXL(Zeile, 1).SetValue(StrDisplaybezeichnung(Zelle + liStartPos), WithborderStyle)
                        lstrHG = Schachtzuordnung(z, Zelle)
                        ' Starting from Nothing lets the String.Empty test below succeed for the
                        ' first match, because VB treats Nothing as equal to an empty string. A
                        ' slot with no codes leaves the cell value as Nothing.
                        lstrHgKurz = Nothing
                        '>>>>> Hier wird die Anzahl der Hersteller ermittelt
                        liFehler = CInt(Len(Schachtzuordnung(z, Zelle)) / 2)
                        For liHgPos = 0 To liFehler - 1
                            ' The code string is read as consecutive two-character pairs. Each
                            ' pair is converted to Int16 and back to a string, so the lookup keys
                            ' lose leading zeros. Example: "0312" gives keys "3" and "12"; if both
                            ' are found, the cell shows their German short names joined as "A+B".
                            ' A pair that is not numeric throws and ends the export through the
                            ' Catch.
                            lstrHersteller = CStr(Convert.ToInt16(lstrHG.Substring(liHgPos * 2, 2)))
                            ' A pair that parses as negative is skipped, and a code not found in
                            ' HGKurzbezeichner adds nothing to the cell.
                            If lstrHersteller >= 0 Then
                                If newKurzbezeichner.HGKurzbezeichner.ContainsKey(Convert.ToString(lstrHersteller)) Then
                                    lstrKurzbezeichner = newKurzbezeichner.HGKurzbezeichner(Convert.ToString(lstrHersteller)).ProduktkurzbezeichnerDE
                                    If lstrHgKurz = String.Empty Then
                                        lstrHgKurz = lstrKurzbezeichner
                                    Else
                                        lstrHgKurz = lstrHgKurz & "+" & lstrKurzbezeichner
                                    End If
                                End If
                            End If
                        Next
                        MyXL(Zeile, 2).SetValue(lstrHgKurz, WithborderStyle)
                        ' Under 5.0 the price columns are StrPreis1 and StrPreis2. Otherwise they
                        ' are StrPreis1, StrPreisListe1 and StrPreisListe2. Each price gets a
                        ' space and strWährung appended, and the raw WahlStatus string goes in the
                        ' last column.
                        If EvaState = newEvaState.Eva5_0 Then
                            MyXL(Zeile, 3).SetValue(StrPreis1(Zelle + liStartPos) & " " & strWährung, WithborderStyle)
                            MyXL(Zeile, 4).SetValue(StrPreis2(Zelle + liStartPos) & " " & strWährung, WithborderStyle)
                            MyXL(Zeile, 5).SetValue(WahlStatus(z, Zelle), WithborderStyle)
                        Else
                            MyXL(Zeile, 3).SetValue(StrPreis1(Zelle + liStartPos) & " " & strWährung, WithborderStyle)
                            MyXL(Zeile, 4).SetValue(StrPreisListe1(Zelle + liStartPos) & " " & strWährung, WithborderStyle)
                            MyXL(Zeile, 5).SetValue(StrPreisListe2(Zelle + liStartPos) & " " & strWährung, WithborderStyle)
                            MyXL(Zeile, 6).SetValue(WahlStatus(z, Zelle), WithborderStyle)
                        End If
                        Zeile += 1
                    Next
                    Zeile += 1
                Next z
                Application.DoEvents()
                Statusbar.prgStatus.Value += 10
                ' Any file already at the chosen path is removed before Save writes the book.
                If System.IO.File.Exists(strDateiname) = True Then System.IO.File.Delete(strDateiname)
                appexcel.Save(strDateiname)
                Statusbar.prgStatus.Value += 16
                ' The progress window is closed before the confirmation message appears.
                Statusbar.Close()
                MyMsg(MyResourcetext("Excelnachricht"), MsgBoxStyle.Information)
            End If
        Catch ex
            ' Both checks are needed because the progress window may not exist yet, or may already
            ' be closed, when the error occurs.
            If Statusbar IsNot Nothing AndAlso Not Statusbar.IsDisposed Then Statusbar.Close()
            Meldung(Art.Achtung, "ExcelSchreibFehler", ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' The handler acts only when the panel becomes visible while SperrzeitenAktiv holds "0".
    ''' Hiding the panel, or any other value, leaves everything unchanged.
    ''' </summary>
    Private Sub Einstellungen_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Einstellungen.VisibleChanged
        Dim Antwort As String
        Dim ex As Exception
        Try
            Antwort = ""
            If Einstellungen.Visible Then
                If SperrzeitenAktiv.m_strValue = "0" Then 'Sperrzeiten abgeschaltet
                    ' Only German and English get a prompt. For any other CountryCode Antwort stays
                    ' empty and nothing is changed.
                    If CountryCode = "Deutsch" Then
                        Antwort = MyMsg("Die Einstellungen können nur bearbeitet werden, wenn die Sperrzeiten im Installationsmenü auf 1(ein) gestellt werden!Sollen die Sperrzeiten jetzt auf 1(ein) gestellt werden?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo)
                    ElseIf CountryCode = "Englisch" Then
                        Antwort = MyMsg("The settings can only be processed, if the blocked times in the installation menu are set on 1(on)!Set blocked times to 1(on)?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo)
                    End If
                    ' Answering Yes marks SperrzeitenAktiv as modified, sets it to "1" and enables
                    ' the panel. Answering No leaves the panel's Enabled state as it was.
                    If Antwort <> "" AndAlso Antwort = vbYes Then
                        SperrzeitenAktiv.m_bModified = True
                        SperrzeitenAktiv.m_strValue = "1"
                        Einstellungen.Enabled = True
                    End If
                End If
            End If
        Catch ex
            ' Errors here are reported at the Hinweis level with the KeinAutomat key, not at the
            ' Achtung level used elsewhere in this class.
            Meldung(Art.Hinweis, "KeinAutomat", ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Gives each CheckBox in fraZuwahl and fraProdukte a tooltip from HGKurzbezeichner, using the
    ''' box's TabIndex converted to a string as the key. CountryCode "Deutsch" selects
    ''' BezeichnungDE; every other value, not only English, selects BezeichnungEN. If a TabIndex has
    ''' no entry, the lookup fails, the loop stops there and the error goes to Meldung, so later
    ''' boxes get no tooltip.
    ''' </summary>
    Private Sub ToolTipSchächte()
        Dim ctlControl As Control
        Dim Zusatz As CheckBox

        Dim Product As CheckBox
        Dim ex As Exception

        Try
            For Each ctlControl In fraZuwahl.Controls
                If TypeOf ctlControl Is CheckBox Then
                    Zusatz = CType(ctlControl, CheckBox)
                    If CountryCode = "Deutsch" Then
                        ToolTipInfo.SetToolTip(Zusatz, newKurzbezeichner.HGKurzbezeichner(Convert.ToString(Zusatz.TabIndex)).BezeichnungDE)
                    Else
                        ToolTipInfo.SetToolTip(Zusatz, newKurzbezeichner.HGKurzbezeichner(Convert.ToString(Zusatz.TabIndex)).BezeichnungEN)
                    End If
                End If
            Next ctlControl
            For Each ctlControl In fraProdukte.Controls
                If TypeOf ctlControl Is CheckBox Then
                    Product = CType(ctlControl, CheckBox)
                    If CountryCode = "Deutsch" Then
                        ToolTipInfo.SetToolTip(Product, newKurzbezeichner.HGKurzbezeichner(Convert.ToString(Product.TabIndex)).BezeichnungDE)
                    Else
                        ToolTipInfo.SetToolTip(Product, newKurzbezeichner.HGKurzbezeichner(Convert.ToString(Product.TabIndex)).BezeichnungEN)
                    End If
                End If
            Next ctlControl
        Catch ex
            Meldung(Art.Achtung, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' The whole method is skipped while boolDrucken is True. ErmittleEbene picks the level: level
    ''' 0 numbers the sixteen tooltips from 1 and level 1 from &amp;H1F (31). This matches the 1 to
    ''' 16 and 31 to 46 numbering of the two export blocks. Any other level leaves strBuchstabe at
    ''' 0.
    ''' </summary>
    Private Sub EinstellungenWahlen()
        Dim strBuchstabe As Integer
        Dim ctlControl As Control
        Dim Schacht As Integer
        Dim index As Integer
        Dim einstellung As Wahleinstellung
        Dim ex As Exception
        Try
            If boolDrucken = False Then
                index = ErmittleEbene()
                Select Case index
                    Case 0
                        strBuchstabe = 1
                    Case 1
                        strBuchstabe = &H1F
                End Select
                For Each ctlControl In Einstellungen.Controls
                    If TypeOf ctlControl Is Wahleinstellung Then
                        einstellung = CType(ctlControl, Wahleinstellung)
                        ' Each Wahleinstellung receives the current EvaState converted to its own
                        ' enum type, and its TabIndex selects the WahlStatus entry for the chosen
                        ' level.
                        einstellung.EvaState = CType(EvaState, Wahleinstellung.newEvaState)
                        Schacht = einstellung.TabIndex
                        ' The status string needs at least four digit characters. Position 3 is
                        ' checked first, then 0, then 2. Example: "1001" gives CheckState 3. If
                        ' none is "1", CheckState is 0 (frei).
                        If CDbl(WahlStatus(index, Schacht).Substring(3, 1)) = 1 Then
                            einstellung.CheckState = 3
                        ElseIf CDbl(WahlStatus(index, Schacht).Substring(0, 1)) = 1 Then
                            einstellung.CheckState = 1
                        ElseIf CDbl(WahlStatus(index, Schacht).Substring(2, 1)) = 1 Then
                            einstellung.CheckState = 2
                        Else
                            einstellung.CheckState = 0
                        End If
                    End If
                Next ctlControl
                ' Tooltip numbers follow the control names, not their TabIndex: Wahleinstellung1
                ' gets strBuchstabe and Wahleinstellung16 gets strBuchstabe + 15.
                Wahleinstellung1.SetToolTip(strBuchstabe)
                Wahleinstellung2.SetToolTip(strBuchstabe + 1)
                Wahleinstellung3.SetToolTip(strBuchstabe + 2)
                Wahleinstellung4.SetToolTip(strBuchstabe + 3)
                Wahleinstellung5.SetToolTip(strBuchstabe + 4)
                Wahleinstellung6.SetToolTip(strBuchstabe + 5)
                Wahleinstellung7.SetToolTip(strBuchstabe + 6)
                Wahleinstellung8.SetToolTip(strBuchstabe + 7)
                Wahleinstellung9.SetToolTip(strBuchstabe + 8)
                Wahleinstellung10.SetToolTip(strBuchstabe + 9)
                Wahleinstellung11.SetToolTip(strBuchstabe + 10)
                Wahleinstellung12.SetToolTip(strBuchstabe + 11)
                Wahleinstellung13.SetToolTip(strBuchstabe + 12)
                Wahleinstellung14.SetToolTip(strBuchstabe + 13)
                Wahleinstellung15.SetToolTip(strBuchstabe + 14)
                Wahleinstellung16.SetToolTip(strBuchstabe + 15)
            End If
        Catch ex
            Meldung(Art.Achtung, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

End Class
