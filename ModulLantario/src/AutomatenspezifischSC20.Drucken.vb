' Keeps the ten PIN boxes and the ten role option pairs of the card section copied into the strPin
' and strStatus arrays, and prints the control's current settings as a one-page form. Each PIN
' box's TextChanged handler removes non-digits, pads the value to four digits and stores it in the
' slot given by the box's TabIndex. The Techniker and Betreuer option handlers write "T" or "B"
' into strStatus at their own TabIndex. Printing depends on call order: BeginPrint zeroes the
' PrintPage counter, then the PrintPage handler increments it, draws everything on page 1 from the
' live control texts and ends the job.
Partial Public Class AutomatenspezifischSC20
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' One handler serves all ten PIN boxes, so sender is taken as Object and Text, Select,
    ''' TextLength and TabIndex are resolved late, at run time, on whichever box raised the event.
    ''' </summary>
    Private Sub txtPin1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPin1.TextChanged, txtPin2.TextChanged, txtPin3.TextChanged, _
                                                                                                 txtPin4.TextChanged, txtPin5.TextChanged, txtPin6.TextChanged, _
                                                                                                 txtPin7.TextChanged, txtPin8.TextChanged, txtPin9.TextChanged, _
                                                                                                 txtPin10.TextChanged
        Try
            ' Numeric text skips the warning and the clean-up and goes straight to the padding
            ' step below.
            If Not IsNumeric(sender.Text) Then
                ' Only the exact value "Deutsch" gives the German message; any other CountryCode,
                ' empty included, gets the English one.
                If CountryCode = "Deutsch" Then
                    MyMsg("Pin muß numerisch sein.", MsgBoxStyle.Critical)
                Else
                    MyMsg("Pin must be numeric.", MsgBoxStyle.Critical)
                End If
                ' Assigning Text here raises TextChanged again before this call goes on, so the
                ' nested call already sees the numeric "0" and pads it to "0000".
                If sender.Text = Nothing Or sender.Text = String.Empty Then
                    sender.Text = 0
                    ' Places the caret after the single "0" so further typing is appended to it.
                    sender.Select(1, 1)
                Else
                    ' Every character that is not a digit is dropped, wherever it was typed.
                    sender.Text = System.Text.RegularExpressions.Regex.Replace(CStr(sender.Text), "[^0-9]", "")
                    ' Puts the caret at the end, because replacing Text moves it back to the start
                    ' and the next keystroke would otherwise land in front.
                    sender.Select(sender.TextLength, 1)
                End If
            End If
            ' Int converts the text to a number and drops any fraction, and the format pads it to
            ' at least four digits: "12" becomes "0012", "7.9" becomes "0007", and "12345" stays
            ' five digits. The new Text raises TextChanged once more, but the repeat call produces
            ' the same string, so the chain stops there.
            sender.Text = String.Format("{0:0000}", Int(sender.Text))
            ' The box's TabIndex picks the array slot, so changing the tab order of the PIN boxes
            ' changes which entry of strPin each one fills.
            strPin(sender.TabIndex) = sender.Text
        Catch ex As Exception
            ' Errors are passed to the shared error reporter with an empty caption and are not
            ' rethrown, so the user can go on typing.
            FehlerMeldung.Fehler.Meldung(FehlerMeldung.Fehler.Art.Fehler, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' CheckedChanged fires both when a button is checked and when it is unchecked, and only the
    ''' checked case writes anything.
    ''' </summary>
    Private Sub optTechniker1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optTechniker1.CheckedChanged, optTechniker2.CheckedChanged, optTechniker3.CheckedChanged, _
                                                                                                         optTechniker4.CheckedChanged, optTechniker5.CheckedChanged, optTechniker6.CheckedChanged, _
                                                                                                         optTechniker7.CheckedChanged, optTechniker8.CheckedChanged, optTechniker9.CheckedChanged, _
                                                                                                         optTechniker10.CheckedChanged
        Try
            ' Lets pending window messages run before the button state is read.
            Application.DoEvents()

            ' The slot is the button's TabIndex, so a card's Techniker and Betreuer buttons update
            ' the same strStatus entry only if their TabIndex values match that entry.
            If sender.Checked = True Then strStatus(sender.TabIndex) = "T"
        Catch ex As Exception
            FehlerMeldung.Fehler.Meldung(FehlerMeldung.Fehler.Art.Fehler, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    Private Sub optBetreuer1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optBetreuer1.CheckedChanged, optBetreuer2.CheckedChanged, optBetreuer3.CheckedChanged, _
                                                                                                         optBetreuer4.CheckedChanged, optBetreuer5.CheckedChanged, optBetreuer6.CheckedChanged, _
                                                                                                         optBetreuer7.CheckedChanged, optBetreuer8.CheckedChanged, optBetreuer9.CheckedChanged, _
                                                                                                         optBetreuer10.CheckedChanged
        Try
            Application.DoEvents()

            ' Unchecking never clears the entry, so it keeps the last letter written until the
            ' other button of the pair is checked.
            If sender.Checked = True Then strStatus(sender.TabIndex) = "B"
        Catch ex As Exception
            FehlerMeldung.Fehler.Meldung(FehlerMeldung.Fehler.Art.Fehler, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Runs once at the start of each print job, before any PrintPage event.
    ''' </summary>
    Private Sub PrintDocument1_BeginPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles PrintDocument1.BeginPrint
        Try
            Application.DoEvents()
            ' Resetting here makes every job begin at page 1. Without it a second print would
            ' count from 2, match no case in the page handler and print an empty page.
            PrintPage = 0
        Catch ex As Exception
            ' The "DruckFehler" caption marks print errors apart from the input errors reported
            ' above with an empty caption.
            FehlerMeldung.Fehler.Meldung(FehlerMeldung.Fehler.Art.Fehler, "DruckFehler", ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Lays out the whole form in fixed positions. With the default page unit of hundredths of an
    ''' inch, an offset of 100 is one inch.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        Try
            Dim yPos As Single = 0
            Dim yPos1 As Single = 0
            Dim leftMargin As Single = e.MarginBounds.Left
            ' The first line starts 75 units, about three quarters of an inch, above the top
            ' margin. With a top margin of 100 the title is drawn at 25.
            Dim topMargin As Single = e.MarginBounds.Top - 75
            ' Values line up in a second column 210 units right of the labels, whatever the label
            ' length.
            Dim leftMargin1 As Single = leftMargin + 210
            ' Only the title is indented, by 50 units.
            Dim leftMargin2 As Single = e.MarginBounds.Left + 50
            Dim Zeichen As Integer = 0

            Application.DoEvents()

            yPos1 = topMargin ' erste Zeile
            ' The fonts are class fields that outlive the print job, so the ones from the previous
            ' page or job are disposed before new ones are made, which keeps their handles from
            ' piling up.
            If printFont IsNot Nothing Then printFont.Dispose()
            If ÜberschriftFont IsNot Nothing Then ÜberschriftFont.Dispose()
            If ZwischenüberschriftFont IsNot Nothing Then ZwischenüberschriftFont.Dispose()
            If ZwischenüberschriftFont1 IsNot Nothing Then ZwischenüberschriftFont1.Dispose()
            If HeaderFont IsNot Nothing Then HeaderFont.Dispose()
            printFont = New System.Drawing.Font("Arial", 10)
            ÜberschriftFont = New System.Drawing.Font("Arial", 12, FontStyle.Bold Or FontStyle.Underline)
            ZwischenüberschriftFont = New System.Drawing.Font("Arial", 10, FontStyle.Bold Or FontStyle.Underline)
            ZwischenüberschriftFont1 = New System.Drawing.Font("Arial", 10, FontStyle.Bold)
            HeaderFont = New System.Drawing.Font("Arial", 10, FontStyle.Bold)
            ' Counts pages within the current job, starting from the 0 set in BeginPrint.
            PrintPage += 1

            ' Only page 1 has content. Any other count draws nothing and leaves HasMorePages at
            ' its default of False.
            Select Case PrintPage
                Case 1
                    ' The title text comes from the resource key "AutomatenspezifischHeader" with
                    ' a colon appended.
                    e.Graphics.DrawString(MyResourcetext("AutomatenspezifischHeader") & ":", ÜberschriftFont, Brushes.Black, leftMargin2, yPos1, New StringFormat)
                    ' Spacing rule: 30 after the title, 15 between rows and 20 before each new
                    ' section heading. With a top margin of 100 the first heading falls at 55 and
                    ' its first row at 70.
                    yPos1 += 30
                    e.Graphics.DrawString(fraAllgemein.Text.Trim, ZwischenüberschriftFont, Brushes.Black, leftMargin, yPos1, New StringFormat)
                    yPos1 += 15
                    ' Label captions are trimmed but the field values are drawn exactly as
                    ' entered, spaces included.
                    e.Graphics.DrawString(Label14.Text.Trim, printFont, Brushes.Black, leftMargin, yPos1, New StringFormat)
                    e.Graphics.DrawString(txtAutomatentyp.Text, printFont, Brushes.Black, leftMargin1, yPos1, New StringFormat)
                    yPos1 += 15
                    e.Graphics.DrawString(Label5.Text.Trim, printFont, Brushes.Black, leftMargin, yPos1, New StringFormat)
                    e.Graphics.DrawString(txtVersion.Text, printFont, Brushes.Black, leftMargin1, yPos1, New StringFormat)
                    yPos1 += 15
                    e.Graphics.DrawString(Label8.Text.Trim, printFont, Brushes.Black, leftMargin, yPos1, New StringFormat)
                    e.Graphics.DrawString(txtNachkommastellen.Text, printFont, Brushes.Black, leftMargin1, yPos1, New StringFormat)
                    yPos1 += 20
                    ' The machine block follows the same label and value pattern, one row per
                    ' field.
                    e.Graphics.DrawString(fraAutomat.Text.Trim, ZwischenüberschriftFont, Brushes.Black, leftMargin, yPos1, New StringFormat)
                    yPos1 += 15
                    e.Graphics.DrawString(Label4.Text.Trim, printFont, Brushes.Black, leftMargin, yPos1, New StringFormat)
                    e.Graphics.DrawString(txtAutomatenNr.Text, printFont, Brushes.Black, leftMargin1, yPos1, New StringFormat)
                    yPos1 += 15
                    e.Graphics.DrawString(Label7.Text.Trim, printFont, Brushes.Black, leftMargin, yPos1, New StringFormat)
                    e.Graphics.DrawString(txtVariante.Text, printFont, Brushes.Black, leftMargin1, yPos1, New StringFormat)
                    yPos1 += 15
                    e.Graphics.DrawString(Label6.Text.Trim, printFont, Brushes.Black, leftMargin, yPos1, New StringFormat)
                    e.Graphics.DrawString(txtCodeA.Text, printFont, Brushes.Black, leftMargin1, yPos1, New StringFormat)
                    yPos1 += 15
                    e.Graphics.DrawString(Label15.Text.Trim, printFont, Brushes.Black, leftMargin, yPos1, New StringFormat)
                    e.Graphics.DrawString(txtCodeB.Text, printFont, Brushes.Black, leftMargin1, yPos1, New StringFormat)
                    yPos1 += 15
                    e.Graphics.DrawString(Label9.Text.Trim, printFont, Brushes.Black, leftMargin, yPos1, New StringFormat)
                    e.Graphics.DrawString(txtTelefonnummer.Text, printFont, Brushes.Black, leftMargin1, yPos1, New StringFormat)
                    yPos1 += 15
                    e.Graphics.DrawString(Label1.Text.Trim, printFont, Brushes.Black, leftMargin, yPos1, New StringFormat)
                    e.Graphics.DrawString(txtTelefonnummerRZ.Text, printFont, Brushes.Black, leftMargin1, yPos1, New StringFormat)
                    yPos1 += 15
                    e.Graphics.DrawString(Label11.Text.Trim, printFont, Brushes.Black, leftMargin, yPos1, New StringFormat)
                    e.Graphics.DrawString(cboLändercode.Text, printFont, Brushes.Black, leftMargin1, yPos1, New StringFormat)
                    yPos1 += 15
                    e.Graphics.DrawString(Label10.Text.Trim, printFont, Brushes.Black, leftMargin, yPos1, New StringFormat)
                    e.Graphics.DrawString(cboWährung.Text, printFont, Brushes.Black, leftMargin1, yPos1, New StringFormat)
                    yPos1 += 20
                    ' The card section switches to a four-column table instead of label and value
                    ' pairs.
                    e.Graphics.DrawString(fraÖffnerkarten.Text.Trim, ZwischenüberschriftFont, Brushes.Black, leftMargin, yPos1, New StringFormat)
                    yPos1 += 15
                    ' Column offsets 0, 100, 300 and 400 hold card, card number, PIN and role, and
                    ' each card row below uses the same offsets.
                    e.Graphics.DrawString(Label2.Text.Trim, HeaderFont, Brushes.Black, leftMargin, yPos1, New StringFormat)
                    e.Graphics.DrawString(Label3.Text.Trim, HeaderFont, Brushes.Black, leftMargin + 100, yPos1, New StringFormat)
                    e.Graphics.DrawString(Label12.Text.Trim, HeaderFont, Brushes.Black, leftMargin + 300, yPos1, New StringFormat)
                    e.Graphics.DrawString(Label13.Text.Trim, HeaderFont, Brushes.Black, leftMargin + 400, yPos1, New StringFormat)
                    yPos1 += 15
                    ' The PIN column prints the box text, which the TextChanged handler has
                    ' already padded to four digits.
                    e.Graphics.DrawString(txtKarte1.Text, printFont, Brushes.Black, leftMargin, yPos1, New StringFormat)
                    e.Graphics.DrawString(txtKartennummer1.Text, printFont, Brushes.Black, leftMargin + 100, yPos1, New StringFormat)
                    e.Graphics.DrawString(txtPin1.Text, printFont, Brushes.Black, leftMargin + 300, yPos1, New StringFormat)
                    ' Only the caption of the checked role button is printed. When neither button
                    ' of the pair is checked, the role column stays blank for that card.
                    If optTechniker1.Checked Then
                        e.Graphics.DrawString(optTechniker1.Text.Trim, printFont, Brushes.Black, leftMargin + 400, yPos1, New StringFormat)
                    ElseIf optBetreuer1.Checked Then
                        e.Graphics.DrawString(optBetreuer1.Text.Trim, printFont, Brushes.Black, leftMargin + 400, yPos1, New StringFormat)
                    End If
                    yPos1 += 15
                    e.Graphics.DrawString(txtKarte2.Text, printFont, Brushes.Black, leftMargin, yPos1, New StringFormat)
                    e.Graphics.DrawString(txtKartennummer2.Text, printFont, Brushes.Black, leftMargin + 100, yPos1, New StringFormat)
                    e.Graphics.DrawString(txtPin2.Text, printFont, Brushes.Black, leftMargin + 300, yPos1, New StringFormat)
                    If optTechniker2.Checked Then
                        e.Graphics.DrawString(optTechniker2.Text.Trim, printFont, Brushes.Black, leftMargin + 400, yPos1, New StringFormat)
                    ElseIf optBetreuer2.Checked Then
                        e.Graphics.DrawString(optBetreuer2.Text.Trim, printFont, Brushes.Black, leftMargin + 400, yPos1, New StringFormat)
                    End If
                    yPos1 += 15
                    e.Graphics.DrawString(txtKarte3.Text, printFont, Brushes.Black, leftMargin, yPos1, New StringFormat)
                    e.Graphics.DrawString(txtKartennummer3.Text, printFont, Brushes.Black, leftMargin + 100, yPos1, New StringFormat)
                    e.Graphics.DrawString(txtPin3.Text, printFont, Brushes.Black, leftMargin + 300, yPos1, New StringFormat)
                    If optTechniker3.Checked Then
                        e.Graphics.DrawString(optTechniker3.Text.Trim, printFont, Brushes.Black, leftMargin + 400, yPos1, New StringFormat)
                    ElseIf optBetreuer3.Checked Then
                        e.Graphics.DrawString(optBetreuer3.Text.Trim, printFont, Brushes.Black, leftMargin + 400, yPos1, New StringFormat)
                    End If
                    yPos1 += 15
                    e.Graphics.DrawString(txtKarte4.Text, printFont, Brushes.Black, leftMargin, yPos1, New StringFormat)
                    e.Graphics.DrawString(txtKartennummer4.Text, printFont, Brushes.Black, leftMargin + 100, yPos1, New StringFormat)
                    e.Graphics.DrawString(txtPin4.Text, printFont, Brushes.Black, leftMargin + 300, yPos1, New StringFormat)
                    If optTechniker4.Checked Then
                        e.Graphics.DrawString(optTechniker4.Text.Trim, printFont, Brushes.Black, leftMargin + 400, yPos1, New StringFormat)
                    ElseIf optBetreuer4.Checked Then
                        e.Graphics.DrawString(optBetreuer4.Text.Trim, printFont, Brushes.Black, leftMargin + 400, yPos1, New StringFormat)
                    End If
                    yPos1 += 15
                    e.Graphics.DrawString(txtKarte5.Text, printFont, Brushes.Black, leftMargin, yPos1, New StringFormat)
                    e.Graphics.DrawString(txtKartennummer5.Text, printFont, Brushes.Black, leftMargin + 100, yPos1, New StringFormat)
                    e.Graphics.DrawString(txtPin5.Text, printFont, Brushes.Black, leftMargin + 300, yPos1, New StringFormat)
                    If optTechniker5.Checked Then
                        e.Graphics.DrawString(optTechniker5.Text.Trim, printFont, Brushes.Black, leftMargin + 400, yPos1, New StringFormat)
                    ElseIf optBetreuer5.Checked Then
                        e.Graphics.DrawString(optBetreuer5.Text.Trim, printFont, Brushes.Black, leftMargin + 400, yPos1, New StringFormat)
                    End If
                    yPos1 += 15
                    e.Graphics.DrawString(txtKarte6.Text, printFont, Brushes.Black, leftMargin, yPos1, New StringFormat)
                    e.Graphics.DrawString(txtKartennummer6.Text, printFont, Brushes.Black, leftMargin + 100, yPos1, New StringFormat)
                    e.Graphics.DrawString(txtPin6.Text, printFont, Brushes.Black, leftMargin + 300, yPos1, New StringFormat)
                    If optTechniker6.Checked Then
                        e.Graphics.DrawString(optTechniker6.Text.Trim, printFont, Brushes.Black, leftMargin + 400, yPos1, New StringFormat)
                    ElseIf optBetreuer6.Checked Then
                        e.Graphics.DrawString(optBetreuer6.Text.Trim, printFont, Brushes.Black, leftMargin + 400, yPos1, New StringFormat)
                    End If

                    ' Cards 7 to 10 repeat the row pattern, so the ten card rows take 150 units
                    ' below the column headers.
                    yPos1 += 15
                    e.Graphics.DrawString(txtKarte7.Text, printFont, Brushes.Black, leftMargin, yPos1, New StringFormat)
                    e.Graphics.DrawString(txtKartennummer7.Text, printFont, Brushes.Black, leftMargin + 100, yPos1, New StringFormat)
                    e.Graphics.DrawString(txtPin7.Text, printFont, Brushes.Black, leftMargin + 300, yPos1, New StringFormat)
                    If optTechniker7.Checked Then
                        e.Graphics.DrawString(optTechniker7.Text.Trim, printFont, Brushes.Black, leftMargin + 400, yPos1, New StringFormat)
                    ElseIf optBetreuer7.Checked Then
                        e.Graphics.DrawString(optBetreuer7.Text.Trim, printFont, Brushes.Black, leftMargin + 400, yPos1, New StringFormat)
                    End If
                    yPos1 += 15
                    e.Graphics.DrawString(txtKarte8.Text, printFont, Brushes.Black, leftMargin, yPos1, New StringFormat)
                    e.Graphics.DrawString(txtKartennummer8.Text, printFont, Brushes.Black, leftMargin + 100, yPos1, New StringFormat)
                    e.Graphics.DrawString(txtPin8.Text, printFont, Brushes.Black, leftMargin + 300, yPos1, New StringFormat)
                    If optTechniker8.Checked Then
                        e.Graphics.DrawString(optTechniker8.Text.Trim, printFont, Brushes.Black, leftMargin + 400, yPos1, New StringFormat)
                    ElseIf optBetreuer8.Checked Then
                        e.Graphics.DrawString(optBetreuer8.Text.Trim, printFont, Brushes.Black, leftMargin + 400, yPos1, New StringFormat)
                    End If
                    yPos1 += 15
                    e.Graphics.DrawString(txtKarte9.Text, printFont, Brushes.Black, leftMargin, yPos1, New StringFormat)
                    e.Graphics.DrawString(txtKartennummer9.Text, printFont, Brushes.Black, leftMargin + 100, yPos1, New StringFormat)
                    e.Graphics.DrawString(txtPin9.Text, printFont, Brushes.Black, leftMargin + 300, yPos1, New StringFormat)
                    If optTechniker9.Checked Then
                        e.Graphics.DrawString(optTechniker9.Text.Trim, printFont, Brushes.Black, leftMargin + 400, yPos1, New StringFormat)
                    ElseIf optBetreuer9.Checked Then
                        e.Graphics.DrawString(optBetreuer9.Text.Trim, printFont, Brushes.Black, leftMargin + 400, yPos1, New StringFormat)
                    End If
                    yPos1 += 15
                    e.Graphics.DrawString(txtKarte10.Text, printFont, Brushes.Black, leftMargin, yPos1, New StringFormat)
                    e.Graphics.DrawString(txtKartennummer10.Text, printFont, Brushes.Black, leftMargin + 100, yPos1, New StringFormat)
                    e.Graphics.DrawString(txtPin10.Text, printFont, Brushes.Black, leftMargin + 300, yPos1, New StringFormat)
                    If optTechniker10.Checked Then
                        e.Graphics.DrawString(optTechniker10.Text.Trim, printFont, Brushes.Black, leftMargin + 400, yPos1, New StringFormat)
                    ElseIf optBetreuer10.Checked Then
                        e.Graphics.DrawString(optBetreuer10.Text.Trim, printFont, Brushes.Black, leftMargin + 400, yPos1, New StringFormat)
                    End If

                    ' Ends the job after this single page, so PrintPage is not called again.
                    e.HasMorePages = False
            End Select
        Catch ex As Exception
            ' Layout or drawing errors are reported with the print caption and stop this page
            ' without rethrowing.
            FehlerMeldung.Fehler.Meldung(FehlerMeldung.Fehler.Art.Fehler, "DruckFehler", ex.Message, ex.StackTrace)
        End Try
    End Sub

End Class
