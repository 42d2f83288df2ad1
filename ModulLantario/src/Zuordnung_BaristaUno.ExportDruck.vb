' Builds an assignment table for two blocks of 16 selections and either writes it to an Excel
' workbook through C1Excel or draws it on a printed page. Both outputs cover entries 0–15 and
' 30–45 of the shared arrays StrDisplaybezeichnung, Schachtzuordnung, StrPreis1/StrPreis2 or
' StrPreisListe1/StrPreisListe2, and WahlStatus. Each Schachtzuordnung entry is decoded two
' characters at a time into short product names from newKurzbezeichner.HGKurzbezeichner. EvaState
' selects six columns with two prices (Eva 5.0) or seven columns with three prices (Eva 6.1). The
' event handlers use the sender's TabIndex as an array index, so the export and the printout show
' what the user last entered. BeginPrint must reset PrintPage before PrintPage runs, because only
' page 1 draws content.
Imports Microsoft.VisualBasic.Compatibility
Imports C1.C1Excel
Imports FehlerMeldung
Partial Public Class Zuordnung_BaristaUno
    Inherits System.Windows.Forms.UserControl


    ''' <summary>
    ''' Exportiert die Zuordnungstabelle in eine Exceldatei
    ''' </summary>
    ''' <remarks></remarks>
    Sub ExportOnExcel()
        ' The status window is created outside the Try so that the Catch block can close it, even
        ' when the failure happens before it is shown.
        Dim statusExcel As New Status
        Try

            ' Rows 0 and 1 hold the title and a blank line, so the first block heading goes in row
            ' 2.
            Dim intZeilencounter As Integer = 2

            'Deklariere Objekte
            Dim eBook As New C1XLBook

            'Den Formaten den entsprechenden Namen zuordne
            Dim stilUeberschrift As XLStyle = New XLStyle(eBook)
            ' Title style for the sheet heading in cell (0,0).
            stilUeberschrift.Font = New Font("Arial", 12, Drawing.FontStyle.Underline Or FontStyle.Bold)
            stilUeberschrift.ForeColor = Color.Brown

            ' Heading style for each block label.
            Dim stilUeberschrift1 As XLStyle = New XLStyle(eBook)
            stilUeberschrift1.Font = New Font("Arial", 11, Drawing.FontStyle.Underline Or FontStyle.Bold)
            stilUeberschrift1.ForeColor = Color.Blue

            Dim stilUeberschrift2 As XLStyle = New XLStyle(eBook)
            stilUeberschrift2.Font = New Font("Arial", 10, Drawing.FontStyle.Underline Or FontStyle.Bold)
            stilUeberschrift2.ForeColor = Color.Black

            ' Bold style for the column header row of each block.
            Dim stilUeberschrift3 As XLStyle = New XLStyle(eBook)
            stilUeberschrift3.Font = New Font("Arial", 10, Drawing.FontStyle.Bold)
            stilUeberschrift3.ForeColor = Color.Black

            Dim stilUeberschrift4 As XLStyle = New XLStyle(eBook)
            stilUeberschrift4.Font = New Font("Arial", 10, Drawing.FontStyle.Regular)
            stilUeberschrift4.ForeColor = Color.Black

            ' Style for every data cell; it draws a thin border so the data rows appear as a grid.
            Dim stilInhalt As XLStyle = New XLStyle(eBook)
            stilInhalt.Font = New Font("Arial", 10, Drawing.FontStyle.Regular)
            stilInhalt.ForeColor = Color.Black
            stilInhalt.SetBorderStyle(XLLineStyleEnum.Thin)

            'Bereite die Datei vor
            eBook.Clear()

            ' FilterIndex 1 preselects the .xls filter. OverwritePrompt makes the dialog ask
            ' before an existing file is chosen.
            SaveFileDialog1.Filter = "Exceldatei (*.xls)|*.xls|All files (*.*)|*.*"
            SaveFileDialog1.FilterIndex = 1
            SaveFileDialog1.OverwritePrompt = True
            SaveFileDialog1.RestoreDirectory = False
            ' Opens in the folder remembered from the previous export.
            SaveFileDialog1.InitialDirectory = ExcelpfadKonfiguration

            ' On cancel nothing is written and the status window is never shown.
            If SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then

                'Zeige Status an
                statusExcel.Show()


                Dim fiExcel As New System.IO.FileInfo(SaveFileDialog1.FileName)
                Dim strExcelFileName As String = SaveFileDialog1.FileName

                ' Remembers the folder of the chosen file so the next export opens there.
                ExcelpfadKonfiguration = fiExcel.DirectoryName

                ' Persists the folder with SaveSetting so it is still known the next time the
                ' application starts.
                SaveSetting("AppExcel", "SectionExcel", "KeyExcelKonfiguration", ExcelpfadKonfiguration)

                'Arbeitsblatt anlegen
                Dim eSheet = eBook.Sheets(0)
                eSheet.Name = "Tabelle1"


                ' Lets the freshly shown status window repaint before the long build starts.
                Application.DoEvents()

                Dim col As XLColumn
                Dim intBreiteCounter As Integer = 0
                ' Reads Columns(6) (Columns(7) for Eva 6.1) before the loop so the collection
                ' already holds the columns the loop then widens.
                If EvaState = newEvaState.Eva5_0 Then
                    col = eSheet.Columns(6)
                    For Each colW As XLColumn In eSheet.Columns
                        ' The counter maps position to width: number, display name, the wide
                        ' product column (3400), two prices, then status.
                        Select Case intBreiteCounter
                            Case 0
                                colW.Width = 1400
                            Case 1
                                colW.Width = 2100
                            Case 2
                                colW.Width = 3400
                            Case 3
                                colW.Width = 1400
                            Case 4
                                colW.Width = 1400
                            Case 5
                                colW.Width = 1800
                        End Select
                        intBreiteCounter += 1
                    Next
                Else
                    ' Eva 6.1 has one more price column, so the status width moves from position 5
                    ' to position 6.
                    col = eSheet.Columns(7)
                    For Each colW As XLColumn In eSheet.Columns
                        Select Case intBreiteCounter
                            Case 0
                                colW.Width = 1400
                            Case 1
                                colW.Width = 2100
                            Case 2
                                colW.Width = 3400
                            Case 3
                                colW.Width = 1400
                            Case 4
                                colW.Width = 1400
                            Case 5
                                colW.Width = 1400
                            Case 6
                                colW.Width = 1800
                        End Select
                        intBreiteCounter += 1
                    Next
                End If

                ' The progress steps sum to 100: 10 here, 2 for each of 32 rows (64), then 10 and
                ' 16 before the save.
                statusExcel.prgStatus.Value += 10

                ' The header text gets the protocol version suffix matching the column layout
                ' chosen above.
                Dim strHeader As String = MyResourcetext("ZuordnungHeader")
                If EvaState = newEvaState.Eva5_0 Then
                    strHeader &= " (Evadts 5.0)"
                Else
                    strHeader &= " (Evadts 6.1)"
                End If
                eSheet(0, 0).SetValue(strHeader, stilUeberschrift)

                ' Two blocks are written: a = 0 for the first 16 selections and a = 1 for the
                ' second.
                For a As Integer = 0 To 1

                    ' In VB, + binds tighter than &, so a + 1 is computed first and the label ends
                    ' in "1:" or "2:".
                    eSheet(intZeilencounter, 0).SetValue(MyResourcetext("ZuordnungExcel0") & a + 1 & ":", stilUeberschrift1)

                    intZeilencounter += 1

                    ' The first three header cells are shared by both layouts. Only the price and
                    ' status headers differ.
                    eSheet(intZeilencounter, 0).SetValue(MyResourcetext("ZuordnungExcel1"), stilUeberschrift3)
                    eSheet(intZeilencounter, 1).SetValue(MyResourcetext("ZuordnungExcel2"), stilUeberschrift3)
                    eSheet(intZeilencounter, 2).SetValue(MyResourcetext("ZuordnungExcel3"), stilUeberschrift3)

                    If EvaState = newEvaState.Eva5_0 Then
                        eSheet(intZeilencounter, 3).SetValue(MyResourcetext("ZuordnungExcel4"), stilUeberschrift3)
                        eSheet(intZeilencounter, 4).SetValue(MyResourcetext("ZuordnungExcel5"), stilUeberschrift3)
                        eSheet(intZeilencounter, 5).SetValue(MyResourcetext("ZuordnungExcel6"), stilUeberschrift3)
                    Else
                        eSheet(intZeilencounter, 3).SetValue(MyResourcetext("ZuordnungExcel5a"), stilUeberschrift3)
                        eSheet(intZeilencounter, 4).SetValue(MyResourcetext("ZuordnungExcel5b"), stilUeberschrift3)
                        eSheet(intZeilencounter, 5).SetValue(MyResourcetext("ZuordnungExcel5c"), stilUeberschrift3)
                        eSheet(intZeilencounter, 6).SetValue(MyResourcetext("ZuordnungExcel6"), stilUeberschrift3)
                    End If

                    intZeilencounter += 1
                    Dim intSpClm1 As Integer = 0
                    ' The offset maps block 1 to array indices 0–15 and block 2 to indices 30–45.
                    ' Indices 16–29 never appear in the export.
                    Select Case a
                        Case 0
                            intSpClm1 = 0
                        Case 1
                            intSpClm1 = 30
                    End Select

                    ' Sixteen rows per block. Each adds 2 to the progress bar, which gives 64 over
                    ' both blocks.
                    For b As Integer = 0 To 15

                        statusExcel.prgStatus.Value += 2

                        ' Shows a 1-based number, so b = 0 in block 2 prints "31".
                        eSheet(intZeilencounter, 0).SetValue(Convert.ToString(b + intSpClm1 + 1), stilInhalt)
                        eSheet(intZeilencounter, 1).SetValue(StrDisplaybezeichnung(b + intSpClm1), stilInhalt)

                        Dim WahlAkt As String = Schachtzuordnung(b + intSpClm1)
                        Dim str As String
                        Dim strKurztext As String = Nothing
                        Dim strText As String
                        ' Teiler is the number of two-character codes in the entry. A 6-character
                        ' entry gives 3 codes. An empty entry gives 0, so the loop is skipped and
                        ' the cell stays empty.
                        Dim Teiler As Integer = CInt(Len(Schachtzuordnung(b + intSpClm1)) / 2)
                        For i As Integer = 0 To Teiler - 1
                            ' Parsing through Int16 drops leading zeros, so "07" becomes the key
                            ' "7". The dictionary keys must therefore have no leading zeros.
                            str = CStr(Convert.ToInt16(WahlAkt.Substring(i * 2, 2)))
                            ' Negative codes such as "-1" are skipped, and so are codes missing
                            ' from the dictionary. Neither produces any text.
                            If CDbl(str) >= 0 Then
                                If newKurzbezeichner.HGKurzbezeichner.ContainsKey(str) Then
                                    strText = newKurzbezeichner.HGKurzbezeichner(str).ProduktkurzbezeichnerDE
                                    ' The first name found starts the text and later names are
                                    ' joined with "+". For example, "0305" with names A and B
                                    ' gives "A+B".
                                    If strKurztext = Nothing Then
                                        strKurztext = strText
                                    Else
                                        strKurztext = strKurztext & "+" & strText
                                    End If
                                End If
                            End If
                        Next	 ' für nächste Tassenwahl


                        ' Price cells append the currency text after a space. The last column
                        ' holds the four-character WahlStatus code.
                        eSheet(intZeilencounter, 2).SetValue(strKurztext, stilInhalt)
                        If EvaState = newEvaState.Eva5_0 Then
                            eSheet(intZeilencounter, 3).SetValue(StrPreis1(b + intSpClm1) & " " & strWährung, stilInhalt)
                            eSheet(intZeilencounter, 4).SetValue(StrPreis2(b + intSpClm1) & " " & strWährung, stilInhalt)
                            eSheet(intZeilencounter, 5).SetValue(WahlStatus(b + intSpClm1), stilInhalt)
                        Else
                            ' For Eva 6.1, base price 1 and both price-list values go in columns
                            ' 3–5, and status moves to column 6.
                            eSheet(intZeilencounter, 3).SetValue(StrPreis1(b + intSpClm1) & " " & strWährung, stilInhalt)
                            eSheet(intZeilencounter, 4).SetValue(StrPreisListe1(b + intSpClm1) & " " & strWährung, stilInhalt)
                            eSheet(intZeilencounter, 5).SetValue(StrPreisListe2(b + intSpClm1) & " " & strWährung, stilInhalt)
                            eSheet(intZeilencounter, 6).SetValue(WahlStatus(b + intSpClm1), stilInhalt)
                        End If

                        intZeilencounter += 1

                    Next
                    ' Leaves a blank row between blocks. Block 1 uses rows 2–19, row 20 stays
                    ' empty, and block 2 uses rows 21–38.
                    intZeilencounter += 1
                Next

                ' Lets the UI process pending messages before the file is written.
                Application.DoEvents()

                statusExcel.prgStatus.Value += 10

                ' The file is deleted before saving. The dialog has already asked the user to
                ' confirm overwriting it.
                If System.IO.File.Exists(strExcelFileName) Then
                    'Delete an existing file
                    System.IO.File.Delete(strExcelFileName)
                End If
                eBook.Save(strExcelFileName)
                ' These final 16 points bring the total to 100 just before the window closes.
                statusExcel.prgStatus.Value += 16
                statusExcel.Close()
                MyMsg(MyResourcetext("Excelnachricht"), MsgBoxStyle.Information)
            End If
        Catch ex As Exception
            ' Closes the status window whether or not it was shown, then reports the error under
            ' the "ExcelSchreibFehler" key.
            statusExcel.Close()
            Fehler.Meldung(, "ExcelSchreibFehler", ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' One handler serves eight text boxes. Through late binding on sender, each box's TabIndex
    ''' selects the StrDisplaybezeichnung entry it writes.
    ''' </summary>
    Private Sub Wahl1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtWahl1.TextChanged, txtWahl2.TextChanged, txtWahl3.TextChanged, txtWahl4.TextChanged, txtWahl5.TextChanged, txtWahl6.TextChanged, txtWahl7.TextChanged, txtWahl8.TextChanged

        Try
            Dim X As Integer
            X = CType(sender.TabIndex, Integer)
            ' Machine types MT_CIT and MT_CVT allow 20 display characters. Every other type allows
            ' 16.
            If MachTyp = MACHTYPE_DEF.MT_CIT Or MachTyp = MACHTYPE_DEF.MT_CVT Then
                If sender.Text.Length > 20 Then
                    ' A notice appears only for "Deutsch" or "Englisch". Any other CountryCode
                    ' truncates the text without a message.
                    If CountryCode = "Deutsch" Then
                        MyMsg("Es können nur 20 Zeichen am Display angezeigt werden!", MsgBoxStyle.Information)
                    ElseIf CountryCode = "Englisch" Then
                        MyMsg("It can only be shown 20 signs in the display!", MsgBoxStyle.Information)
                    End If
                    ' Setting Text raises TextChanged again. The shortened text is within the
                    ' limit, so the nested call only stores it.
                    sender.Text = sender.Text.Substring(0, 20)
                    ' Selects the whole shortened text and focuses the box, so the user sees
                    ' exactly what was kept.
                    sender.SelectionStart = 0
                    sender.SelectionLength = Len(sender.Text)
                    sender.Focus()
                End If
            Else
                If sender.Text.Length > 16 Then
                    If CountryCode = "Deutsch" Then
                        MyMsg("Es können nur 16 Zeichen am Display angezeigt werden!", MsgBoxStyle.Information)
                    ElseIf CountryCode = "Englisch" Then
                        MyMsg("It can only be shown 16 signs in the display!", MsgBoxStyle.Information)
                    End If
                    sender.Text = sender.Text.Substring(0, 16)
                    sender.SelectionStart = 0
                    sender.SelectionLength = Len(sender.Text)
                    sender.Focus()

                End If
            End If

            ' Each box fills two consecutive entries. A box with TabIndex 4 writes entries 4 and
            ' 5.
            StrDisplaybezeichnung(X) = sender.Text
            StrDisplaybezeichnung(X + 1) = sender.Text
        Catch ex As Exception
            Fehler.Meldung(, "", ex.Message, ex.StackTrace)
        End Try
    End Sub


    ''' <summary>
    ''' All four price option buttons share this handler. PreiseForWahl runs only when the hosting
    ''' form is a Cis500; on any other form the click does nothing here.
    ''' </summary>
    Private Sub optPreisA_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles optPreisA.Click, optPreisB.Click, optPreisliste1.Click, optPreisliste2.Click

        Try
            If TypeOf Me.ParentForm Is Cis500 Then
                PreiseForWahl()
            End If
        Catch ex As Exception
            Fehler.Meldung(, "", ex.Message, ex.StackTrace)
        End Try
    End Sub


    ''' <summary>
    ''' Maps the control state to a four-character code stored at the sender's TabIndex: 0 gives
    ''' "0000", 1 gives "1000", 2 gives "0010", 3 gives "0001". Any other value leaves the entry
    ''' unchanged. These codes appear in the export's and printout's last column.
    ''' </summary>
    Private Sub Wahleinstellung1_StateChange(ByVal sender As Object, ByVal State As Byte) Handles Wahleinstellung1.StateChange, Wahleinstellung2.StateChange, Wahleinstellung3.StateChange, Wahleinstellung4.StateChange, Wahleinstellung5.StateChange, Wahleinstellung6.StateChange, Wahleinstellung7.StateChange, Wahleinstellung8.StateChange, Wahleinstellung9.StateChange, Wahleinstellung10.StateChange, Wahleinstellung11.StateChange, Wahleinstellung12.StateChange, Wahleinstellung13.StateChange, Wahleinstellung15.StateChange, Wahleinstellung16.StateChange
        Try
            Dim i As Integer = CType(sender.TabIndex, Integer)
            If State = 0 Then
                WahlStatus(i) = "0000"
            ElseIf State = 3 Then
                WahlStatus(i) = "0001"
            ElseIf State = 2 Then
                WahlStatus(i) = "0010"
            ElseIf State = 1 Then
                WahlStatus(i) = "1000"
            End If
        Catch ex As Exception
            Fehler.Meldung(, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' When focus leaves a selection control, the stored SperrenWahl and current WahlStatus for the
    ''' same TabIndex are passed to DataCompare.
    ''' </summary>
    Private Sub Wahleinstellung1_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Wahleinstellung1.Leave, Wahleinstellung2.Leave, Wahleinstellung3.Leave, Wahleinstellung4.Leave, Wahleinstellung5.Leave, Wahleinstellung6.Leave, Wahleinstellung7.Leave, Wahleinstellung8.Leave, Wahleinstellung9.Leave, Wahleinstellung10.Leave, Wahleinstellung11.Leave, Wahleinstellung12.Leave, Wahleinstellung13.Leave, Wahleinstellung15.Leave, Wahleinstellung16.Leave
        Try
            Dim i As Integer = CType(sender.TabIndex, Integer)
            DataCompare(SperrenWahl(i), WahlStatus(i))
        Catch ex As Exception
            Fehler.Meldung(, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' PrintPage increments PrintPage before testing it. Without this reset, a second print job
    ''' would reach page 2 and draw nothing.
    ''' </summary>
    Private Sub PrintDocument1_BeginPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles PrintDocument1.BeginPrint

        Try
            System.Windows.Forms.Application.DoEvents()

            ' Set current page to the first page.
            PrintPage = 0

        Catch ex As Exception
            Fehler.Meldung(, "DruckFehler", ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' druckt die einzelnen Seiten
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        Try

            Dim _yPos As Single = 0
            Dim _yMeasurements As Single
            Dim _intClm As Integer = 0
            Dim _leftMargin As Single
            Dim _middleMargin As Single
            Dim _line As Single
            Dim _iArtBez As Single
            Dim _lineAbstand() As Integer

            _yPos = 0
            ' X positions are offsets from the margin bounds. With MarginBounds.Left = 100,
            ' columns start at 70 and the title at 150, and drawing begins 75 units above the top
            ' margin.
            _leftMargin = e.MarginBounds.Left - 30
            _middleMargin = e.MarginBounds.Top - 75
            _line = _leftMargin + 210
            _iArtBez = e.MarginBounds.Left + 50

            System.Windows.Forms.Application.DoEvents()

            ' boolDrucken stays True while the page is being drawn and is set back to False at the
            ' end.
            boolDrucken = True

            _yMeasurements = _middleMargin

            ' Create the font to print the text.
            If printFont IsNot Nothing Then printFont.Dispose()
            If ÜberschriftFont IsNot Nothing Then ÜberschriftFont.Dispose()
            If ZwischenüberschriftFont IsNot Nothing Then ZwischenüberschriftFont.Dispose()
            If ZwischenüberschriftFont1 IsNot Nothing Then ZwischenüberschriftFont1.Dispose()
            If HeaderFont IsNot Nothing Then HeaderFont.Dispose()
            printFont = New System.Drawing.Font("Arial", 10)
            ÜberschriftFont = New System.Drawing.Font("Arial", 12, Drawing.FontStyle.Underline Or Drawing.FontStyle.Bold)

            ZwischenüberschriftFont = New System.Drawing.Font("Arial", 10, Drawing.FontStyle.Underline Or Drawing.FontStyle.Bold)
            ZwischenüberschriftFont1 = New System.Drawing.Font("Arial", 10, Drawing.FontStyle.Bold)
            HeaderFont = New System.Drawing.Font("Arial", 10, Drawing.FontStyle.Bold)
            ' Counts pages within the current job. BeginPrint has set it to 0.
            PrintPage += 1

            Dim strHeader As String = MyResourcetext("ZuordnungHeader")
            If EvaState = newEvaState.Eva5_0 Then
                strHeader &= " (Evadts 5.0)"
                ' X offsets of the six Eva 5.0 columns relative to the left margin. With a left
                ' margin of 70, the first price column lands at 480.
                Dim SpPos1() As Integer = New Integer() {0, 60, 210, 410, 485, 560}
                _lineAbstand = SpPos1
            Else
                ' Eva 6.1 needs seven columns, so it starts 10 units further left and uses tighter
                ' spacing.
                _leftMargin -= 10
                strHeader &= " (Evadts 6.1)"
                Dim SpPos1() As Integer = New Integer() {0, 50, 190, 370, 450, 530, 610}
                _lineAbstand = SpPos1
            End If

            ' All 32 rows fit on one page, so only page 1 draws anything.
            Select Case PrintPage
                Case 1

                    e.Graphics.DrawString(strHeader, ÜberschriftFont, System.Drawing.Brushes.Black, _iArtBez, _yMeasurements, New StringFormat)

                    ' Vertical spacing: 30 after the title, 20 after each block label, 15 after
                    ' the header and after each row, 25 after a block. One block therefore takes
                    ' 20 + 15 + 16 × 15 + 25 = 300.
                    _yMeasurements += 30
                    For a As Integer = 0 To 1

                        ' As in the export, a + 1 is evaluated before concatenation, so the labels
                        ' end in "1:" and "2:".
                        e.Graphics.DrawString(MyResourcetext("ZuordnungExcel0") & a + 1 & ":", ZwischenüberschriftFont, System.Drawing.Brushes.Black, _leftMargin, _yMeasurements, New StringFormat)
                        _yMeasurements += 20
                        e.Graphics.DrawString(MyResourcetext("ZuordnungExcel1"), HeaderFont, System.Drawing.Brushes.Black, _leftMargin + _lineAbstand(0), _yMeasurements, New StringFormat)
                        e.Graphics.DrawString(MyResourcetext("ZuordnungExcel2"), HeaderFont, System.Drawing.Brushes.Black, _leftMargin + _lineAbstand(1), _yMeasurements, New StringFormat)
                        e.Graphics.DrawString(MyResourcetext("ZuordnungExcel3"), HeaderFont, System.Drawing.Brushes.Black, _leftMargin + _lineAbstand(2), _yMeasurements, New StringFormat)
                        If EvaState = newEvaState.Eva5_0 Then
                            e.Graphics.DrawString(MyResourcetext("ZuordnungExcel4"), HeaderFont, System.Drawing.Brushes.Black, _leftMargin + _lineAbstand(3), _yMeasurements, New StringFormat)
                            e.Graphics.DrawString(MyResourcetext("ZuordnungExcel5"), HeaderFont, System.Drawing.Brushes.Black, _leftMargin + _lineAbstand(4), _yMeasurements, New StringFormat)
                            e.Graphics.DrawString(MyResourcetext("ZuordnungExcel6"), HeaderFont, System.Drawing.Brushes.Black, _leftMargin + _lineAbstand(5), _yMeasurements, New StringFormat)
                        Else
                            e.Graphics.DrawString(MyResourcetext("ZuordnungExcel5a"), HeaderFont, System.Drawing.Brushes.Black, _leftMargin + _lineAbstand(3), _yMeasurements, New StringFormat)
                            e.Graphics.DrawString(MyResourcetext("ZuordnungExcel5b"), HeaderFont, System.Drawing.Brushes.Black, _leftMargin + _lineAbstand(4), _yMeasurements, New StringFormat)
                            e.Graphics.DrawString(MyResourcetext("ZuordnungExcel5c"), HeaderFont, System.Drawing.Brushes.Black, _leftMargin + _lineAbstand(5), _yMeasurements, New StringFormat)
                            e.Graphics.DrawString(MyResourcetext("ZuordnungExcel6"), HeaderFont, System.Drawing.Brushes.Black, _leftMargin + _lineAbstand(6), _yMeasurements, New StringFormat)
                        End If

                        _yMeasurements += 15
                        ' Uses the same offsets as the export, so the printed blocks cover entries
                        ' 0–15 and 30–45.
                        Dim intSpClm1 As Integer = 0
                        Select Case a
                            Case 0
                                intSpClm1 = 0
                            Case 1
                                intSpClm1 = 30
                        End Select

                        For z As Integer = 0 To 15
                            ' Prints the 1-based selection number: entry 30 appears as "31".
                            e.Graphics.DrawString(CType(z + intSpClm1 + 1, String), printFont, System.Drawing.Brushes.Black, _leftMargin, _yMeasurements, New StringFormat)
                            e.Graphics.DrawString(StrDisplaybezeichnung(z + intSpClm1), printFont, System.Drawing.Brushes.Black, _leftMargin + _lineAbstand(1), _yMeasurements, New StringFormat)

                            Dim WahlAkt As String = Schachtzuordnung(z + intSpClm1)
                            Dim str As String
                            Dim strKurztext As String = Nothing
                            Dim strText As String
                            ' Decodes the entry into product names exactly as ExportOnExcel does,
                            ' so the printed and exported product texts match.
                            Dim Teiler As Integer = CInt(Len(Schachtzuordnung(z + intSpClm1)) / 2)
                            For i As Integer = 0 To Teiler - 1
                                str = CStr(Convert.ToInt16(WahlAkt.Substring(i * 2, 2)))
                                If CDbl(str) >= 0 Then
                                    If newKurzbezeichner.HGKurzbezeichner.ContainsKey(str) Then
                                        strText = newKurzbezeichner.HGKurzbezeichner(str).ProduktkurzbezeichnerDE
                                        If strKurztext = Nothing Then
                                            strKurztext = strText
                                        Else
                                            strKurztext = strKurztext & "+" & strText
                                        End If
                                    End If
                                End If
                            Next	 ' für nächste Tassenwahl


                            ' Product names are drawn at the third column offset. Long
                            ' combinations are not clipped and can run into the price column.
                            e.Graphics.DrawString(strKurztext, printFont, System.Drawing.Brushes.Black, _leftMargin + _lineAbstand(2), _yMeasurements, New StringFormat)
                            ' The price and status columns follow the same EvaState split as the
                            ' Excel export, using the matching _lineAbstand offsets.
                            If EvaState = newEvaState.Eva5_0 Then
                                e.Graphics.DrawString(StrPreis1(z + intSpClm1) & " " & strWährung, printFont, System.Drawing.Brushes.Black, _leftMargin + _lineAbstand(3), _yMeasurements, New StringFormat)
                                e.Graphics.DrawString(StrPreis2(z + intSpClm1) & " " & strWährung, printFont, System.Drawing.Brushes.Black, _leftMargin + _lineAbstand(4), _yMeasurements, New StringFormat)
                                e.Graphics.DrawString(WahlStatus(z + intSpClm1), printFont, System.Drawing.Brushes.Black, _leftMargin + _lineAbstand(5), _yMeasurements, New StringFormat)
                            Else
                                e.Graphics.DrawString(StrPreis1(z + intSpClm1) & " " & strWährung, printFont, System.Drawing.Brushes.Black, _leftMargin + _lineAbstand(3), _yMeasurements, New StringFormat)
                                e.Graphics.DrawString(StrPreisListe1(z + intSpClm1) & " " & strWährung, printFont, System.Drawing.Brushes.Black, _leftMargin + _lineAbstand(4), _yMeasurements, New StringFormat)
                                e.Graphics.DrawString(StrPreisListe2(z + intSpClm1) & " " & strWährung, printFont, System.Drawing.Brushes.Black, _leftMargin + _lineAbstand(5), _yMeasurements, New StringFormat)
                                e.Graphics.DrawString(WahlStatus(z + intSpClm1), printFont, System.Drawing.Brushes.Black, _leftMargin + _lineAbstand(6), _yMeasurements, New StringFormat)
                            End If

                            _yMeasurements += 15
                        Next
                        _yMeasurements += 25
                    Next

                    ' Tells the print system the job ends after this page.
                    e.HasMorePages = False

            End Select
            boolDrucken = False
        Catch ex As Exception
            ' Errors during drawing are reported under the "DruckFehler" key.
            Fehler.Meldung(, "DruckFehler", ex.Message, ex.StackTrace)
        End Try
    End Sub

End Class
