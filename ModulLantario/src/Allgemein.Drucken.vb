' Handles the general-settings page of a user control. When an input control loses focus, its
' current value is turned into a string and handed, together with the matching stored setting, to
' DataCompare. The same settings are also printed as a one-page summary. Numeric fields pass
' through DeFormatausgabe with intNachkommastellen decimals, combo and checked-list boxes become
' index or 0/1 strings, and the date dialog yields YYMMDD and HHMM strings. Printing relies on
' BeginPrint resetting the shared PrintPage counter before PrintPage runs, and on font fields that
' PrintPage disposes and recreates on each call. Every handler catches its exceptions and passes
' the message and stack trace to FehlerMeldung.Fehler.Meldung instead of rethrowing.
Partial Public Class Allgemein
    Inherits System.Windows.Forms.UserControl

#Region "Allgemein"

    ''' <summary>
    ''' Runs on focus loss rather than on each value change, so the comparison sees only the value
    ''' the user leaves in the field. The control's Decimal is narrowed to Single before
    ''' DeFormatausgabe turns it, with intNachkommastellen decimals, into the string handed to
    ''' DataCompare alongside MaxAnnahme.
    ''' </summary>
    Private Sub numMaxAnnahme_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles numMaxAnnahme.Leave

        Try

            DataCompare(MaxAnnahme, DeFormatausgabe(CSng(numMaxAnnahme.Value), intNachkommastellen))

        Catch ex As Exception
            ' The second argument is left empty here, whereas the print handlers pass
            ' "DruckFehler".
            FehlerMeldung.Fehler.Meldung(FehlerMeldung.Fehler.Art.MELDUNG, "", ex.Message, ex.StackTrace)
        End Try

    End Sub

    ''' <summary>
    ''' Same pattern as the maximum acceptance field, applied to the maximum return value and its
    ''' stored counterpart MaxRückgabe.
    ''' </summary>
    Private Sub numMaxRückgabe_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles numMaxRückgabe.Leave

        Try

            DataCompare(MaxRückgabe, DeFormatausgabe(CSng(numMaxRückgabe.Value), intNachkommastellen))

        Catch ex As Exception
            FehlerMeldung.Fehler.Meldung(FehlerMeldung.Fehler.Art.MELDUNG, "", ex.Message, ex.StackTrace)
        End Try

    End Sub

    Private Sub cboTubenleermeldung_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboTubenleermeldung.Leave

        Try

            ' The stored value is one-based: the first list entry becomes "1" and the third
            ' becomes "3". With no selection, SelectedIndex is -1 and "0" is passed.
            DataCompare(Tubenleermeldung, CStr(cboTubenleermeldung.SelectedIndex + 1))

        Catch ex As Exception
            FehlerMeldung.Fehler.Meldung(FehlerMeldung.Fehler.Art.MELDUNG, "", ex.Message, ex.StackTrace)
        End Try

    End Sub

    ''' <summary>
    ''' One handler serves all three token fields, so the sender has to tell them apart.
    ''' </summary>
    Private Sub numToken1_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles numToken1.Leave, numToken2.Leave, numToken3.Leave

        Try

            ' sender is typed Object, so TabIndex is read late-bound. The mapping depends on the
            ' three controls keeping tab indices 0, 1 and 2; any other index falls through the
            ' Select with nothing compared.
            Select Case sender.TabIndex

                Case 0
                    DataCompare(Token1, DeFormatausgabe(CSng(numToken1.Value), intNachkommastellen))

                Case 1
                    DataCompare(Token2, DeFormatausgabe(CSng(numToken2.Value), intNachkommastellen))

                Case 2
                    DataCompare(Token3, DeFormatausgabe(CSng(numToken3.Value), intNachkommastellen))

            End Select

        Catch ex As Exception
            FehlerMeldung.Fehler.Meldung(FehlerMeldung.Fehler.Art.MELDUNG, "", ex.Message, ex.StackTrace)
        End Try

    End Sub

    ''' <summary>
    ''' Compares the coin locks for the with-change case once focus leaves the whole frame, not
    ''' after each checkbox click.
    ''' </summary>
    Private Sub fraBeiWechselgeld_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles fraBeiWechselgeld.Leave

        Dim intCount As Integer

        Try

            For intCount = 0 To clbMitWechsel.Items.Count - 1

                ' A checked item becomes "1" and an unchecked one "0" (Boolean to Int16 gives 1 or
                ' 0, then to String). MünzenSperrenMit needs at least as many entries as the list
                ' has items; a shorter array raises an index error that the Catch reports, leaving
                ' later items uncompared.
                DataCompare(MünzenSperrenMit(intCount), Convert.ToString(Convert.ToInt16(clbMitWechsel.GetItemChecked(intCount))))

                ' Only element 0 is tested, so a non-null first entry is taken to mean the GWS
                ' array is filled for every index used by the loop.
                If MünzenSperrenGWSMit(0) IsNot Nothing Then

                    DataCompare(MünzenSperrenGWSMit(intCount), Convert.ToString(Convert.ToInt16(clbMitWechsel.GetItemChecked(intCount))))

                End If

            Next

        Catch ex As Exception
            FehlerMeldung.Fehler.Meldung(FehlerMeldung.Fehler.Art.MELDUNG, "", ex.Message, ex.StackTrace)
        End Try

    End Sub

    ''' <summary>
    ''' Mirror of the with-change handler, for clbOhneWechsel, feeding MünzenSperrenOhne and, when
    ''' its first element is set, MünzenSperrenGWSOhne.
    ''' </summary>
    Private Sub fraOhneWechselgeld_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles fraOhneWechselgeld.Leave

        Dim intCount As Integer

        Try

            For intCount = 0 To clbOhneWechsel.Items.Count - 1

                ' Same 1/0 encoding of the checked state as in the with-change frame, indexed by
                ' list position.
                DataCompare(MünzenSperrenOhne(intCount), Convert.ToString(Convert.ToInt16(clbOhneWechsel.GetItemChecked(intCount))))

                If MünzenSperrenGWSOhne(0) IsNot Nothing Then

                    DataCompare(MünzenSperrenGWSOhne(intCount), Convert.ToString(Convert.ToInt16(clbOhneWechsel.GetItemChecked(intCount))))

                End If

            Next

        Catch ex As Exception
            FehlerMeldung.Fehler.Meldung(FehlerMeldung.Fehler.Art.MELDUNG, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

#End Region

#Region "Datum"

    ''' <summary>
    ''' Opens the Datum dialog modally on each click of the text box. Only an OK result updates the
    ''' displayed text and the two controller strings, which are read from EingestelltesDatum and
    ''' EingestellteUhrzeit after the dialog closes.
    ''' </summary>
    Private Sub txtDatum_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDatum.Click
        Try

            Dim frmDatum As New Datum

            If frmDatum.ShowDialog = Windows.Forms.DialogResult.OK Then

                ' The "d" and "t" formats follow the current culture's short date and short time
                ' patterns, joined by six spaces. The print page later prints this same text,
                ' trimmed.
                txtDatum.Text = String.Format("{0:d}", EingestelltesDatum) & "      " & String.Format("{0:t}", EingestellteUhrzeit)

                ' Packs the date as YYMMDD: (year minus 2000) times 10000, plus month times 100,
                ' plus day. The 000000 format pads to six digits, so a year offset below 10 keeps
                ' its leading zero; for example, offset 5, month 3 and day 9 give 50309, written
                ' "050309".
                strSteuerungsdatum = String.Format("{0:000000}", ((EingestelltesDatum.Year - 2000) * 10000) + (EingestelltesDatum.Month * 100) + EingestelltesDatum.Day)
                ' Packs the time as HHMM with seconds dropped: 9 hours 5 minutes gives 905, padded
                ' to "0905".
                strSteuerungsuhrzeit = String.Format("{0:0000}", (EingestellteUhrzeit.Hour * 100) + EingestellteUhrzeit.Minute)

                ' Both strings are kept in the shared fields before comparison, so the Cancel
                ' branch can later pass them to DatumUhrzeitAnzeigen.
                DataCompare(Steuerungsdatum, strSteuerungsdatum)
                DataCompare(Steuerungsuhrzeit, strSteuerungsuhrzeit)

            Else

                ' On cancel nothing is compared; the date and time strings already held are passed
                ' to DatumUhrzeitAnzeigen instead of the dialog values.
                DatumUhrzeitAnzeigen(strSteuerungsdatum, strSteuerungsuhrzeit)

            End If


        Catch ex As Exception
            FehlerMeldung.Fehler.Meldung(FehlerMeldung.Fehler.Art.MELDUNG, "", ex.Message, ex.StackTrace)
        End Try

    End Sub

#End Region

#Region "Drucken"

    ' Print
    ' PrintDocument.BeginPrint Event is raised after the Print method is called
    ' and before the first page of the document prints. 
    Private Sub PrintDocument1_BeginPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles PrintDocument1.BeginPrint

        Try

            ' Set the Page variable. 
            System.Windows.Forms.Application.DoEvents()
            ' Resetting to zero before each job makes the first PrintPage call of every print or
            ' preview run see page 1. Without it, a second run would count past 1 and reach no
            ' drawing case, giving a blank page.
            PrintPage = 0

        Catch ex As Exception
            FehlerMeldung.Fehler.Meldung(FehlerMeldung.Fehler.Art.MELDUNG, "DruckFehler", ex.Message, ex.StackTrace)
        End Try

    End Sub

    ' PrintDocument.PrintPage Event occurs when the Print method is called.
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage

        Dim leftMargin As Single
        Dim topMargin As Single
        Dim line As Integer
        Dim newXValue As Single
        Dim upperMargin As Single
        Dim YPos As Single
        Dim DifferenzXValue As Single

        Try

            YPos = 0
            DifferenzXValue = 0
            line = 0

            leftMargin = e.MarginBounds.Left
            ' Starts 75 units above the top margin, so the content begins higher than the printer
            ' margin. Positions are in the print Graphics units, which default to hundredths of an
            ' inch.
            topMargin = e.MarginBounds.Top - 75

            ' The value column sits 210 units right of the labels; most rows draw a caption at
            ' leftMargin and its value here.
            newXValue = leftMargin + 210

            ' Despite the name, this is an X coordinate, used only to indent the page title by 50
            ' units.
            upperMargin = e.MarginBounds.Left + 50

            System.Windows.Forms.Application.DoEvents()

            YPos = topMargin

            ' Set the various font types that we will use
            If printFont IsNot Nothing Then printFont.Dispose()
            ' The font fields persist between calls, so the null checks let the first call
            ' proceed, while later calls release the previous fonts before new ones replace them.
            If ÜberschriftFont IsNot Nothing Then ÜberschriftFont.Dispose()
            If ZwischenüberschriftFont IsNot Nothing Then ZwischenüberschriftFont.Dispose()
            If HeaderFont IsNot Nothing Then HeaderFont.Dispose()
            printFont = New System.Drawing.Font("Arial", 10)
            ÜberschriftFont = New System.Drawing.Font("Arial", 12, System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline)
            ZwischenüberschriftFont = New System.Drawing.Font("Arial", 10, System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline)
            HeaderFont = New System.Drawing.Font("Arial", 10, System.Drawing.FontStyle.Bold)

            ' Increment the page value by one and test to see if it is less 
            ' than the page to be printed (only one in this example).

            PrintPage = PrintPage + 1

            ' Only page 1 has a case. For any later number nothing is drawn and HasMorePages keeps
            ' its default False, so the job ends.
            Select Case PrintPage

                Case 1

                    ' Only "Deutsch" and "Englisch" produce a title; any other CountryCode leaves
                    ' the title out while the rest of the page still prints.
                    If CountryCode = "Deutsch" Then
                        e.Graphics.DrawString("Allgemein:", ÜberschriftFont, System.Drawing.Brushes.Black, upperMargin, YPos, New StringFormat)
                    ElseIf CountryCode = "Englisch" Then
                        e.Graphics.DrawString("General:", ÜberschriftFont, System.Drawing.Brushes.Black, upperMargin, YPos, New StringFormat)
                    End If

                    ' Rows advance 15 units, a 25-unit step separates sections and 30 units follow
                    ' the title; YPos only ever grows down the page.
                    YPos = YPos + 30

                    ' AllgemeinText

                    e.Graphics.DrawString(fraBeleuchtung.Text.Trim, ZwischenüberschriftFont, System.Drawing.Brushes.Black, leftMargin, YPos, New StringFormat)

                    YPos = YPos + 15

                    ' BeleuchtungText

                    e.Graphics.DrawString(Label39.Text.Trim, printFont, System.Drawing.Brushes.Black, leftMargin, YPos, New StringFormat)
                    ' The value column shows the combo's displayed text, not its index.
                    e.Graphics.DrawString(cboBeleuchtung.Text, printFont, System.Drawing.Brushes.Black, newXValue, YPos, New StringFormat)

                    YPos = YPos + 15

                    ' BeleuchtungVonText

                    e.Graphics.DrawString(fraBeleuchtungVon.Text.Trim, printFont, System.Drawing.Brushes.Black, leftMargin, YPos, New StringFormat)
                    ' The resource key is built from the fixed prefix plus strBeleuchtungVonTag,
                    ' so the day name comes from the resource texts rather than the control.
                    e.Graphics.DrawString(MyResourcetext("AllgemeinTag" & strBeleuchtungVonTag), printFont, System.Drawing.Brushes.Black, newXValue, YPos, New StringFormat)
                    ' Hours and minutes are zero-padded to two digits, so 7 and 5 print as "07:05
                    ' Uhr". The day name sits at the value column and the time another 100 units
                    ' to the right.
                    e.Graphics.DrawString(String.Format("{0:00}", dupBeleuchtungVonStd.Value) & ":" & String.Format("{0:00}", dupBeleuchtungVonMin.Value) & " Uhr", printFont, System.Drawing.Brushes.Black, newXValue + 100, YPos, New StringFormat)

                    YPos = YPos + 15

                    ' BeleuchtungBisText

                    e.Graphics.DrawString(fraBeleuchtungBis.Text.Trim, printFont, System.Drawing.Brushes.Black, leftMargin, YPos, New StringFormat)
                    e.Graphics.DrawString(MyResourcetext("AllgemeinTag" & strBeleuchtungBisTag), printFont, System.Drawing.Brushes.Black, newXValue, YPos, New StringFormat)
                    e.Graphics.DrawString(String.Format("{0:00}", dupBeleuchtungBisStd.Value) & ":" & String.Format("{0:00}", dupBeleuchtungBisMin.Value) & " Uhr", printFont, System.Drawing.Brushes.Black, newXValue + 100, YPos, New StringFormat)

                    YPos = YPos + 25

                    ' KreditsystemText

                    e.Graphics.DrawString(fraKreditsystem.Text.Trim, ZwischenüberschriftFont, System.Drawing.Brushes.Black, leftMargin, YPos, New StringFormat)

                    YPos = YPos + 15

                    ' KommunikationText

                    e.Graphics.DrawString(MyResourcetext("AllgemeinKommunikation"), printFont, System.Drawing.Brushes.Black, leftMargin, YPos, New StringFormat)
                    e.Graphics.DrawString(cboKreditsystem.Text.Trim, printFont, System.Drawing.Brushes.Black, newXValue, YPos, New StringFormat)

                    YPos = YPos + 15

                    ' VorwahlzeitText

                    e.Graphics.DrawString(Label74.Text.Trim, printFont, System.Drawing.Brushes.Black, leftMargin, YPos, New StringFormat)
                    ' The seconds suffix is fixed text appended to the combo's displayed value.
                    e.Graphics.DrawString(cboVorwahlzeit.Text & " (sek)", printFont, System.Drawing.Brushes.Black, newXValue, YPos, New StringFormat)

                    YPos = YPos + 15

                    ' Token1Text

                    e.Graphics.DrawString(Label81.Text.Trim, printFont, System.Drawing.Brushes.Black, leftMargin, YPos, New StringFormat)
                    ' Prints the control's displayed text rather than the stored Token1 value,
                    ' followed by the unit taken from the neighbouring label.
                    e.Graphics.DrawString(numToken1.Text & " " & Label80.Text, printFont, System.Drawing.Brushes.Black, newXValue, YPos, New StringFormat)

                    YPos = YPos + 15

                    ' Token2Text

                    e.Graphics.DrawString(Label83.Text.Trim, printFont, System.Drawing.Brushes.Black, leftMargin, YPos, New StringFormat)
                    e.Graphics.DrawString(numToken2.Text & " " & Label82.Text, printFont, System.Drawing.Brushes.Black, newXValue, YPos, New StringFormat)

                    YPos = YPos + 15

                    ' Token3Text

                    e.Graphics.DrawString(Label85.Text.Trim, printFont, System.Drawing.Brushes.Black, leftMargin, YPos, New StringFormat)
                    e.Graphics.DrawString(numToken3.Text & " " & Label84.Text, printFont, System.Drawing.Brushes.Black, newXValue, YPos, New StringFormat)

                    YPos = YPos + 25

                    ' VerkaufseinstellungenText

                    e.Graphics.DrawString(fraVerkaufseinstellungen.Text.Trim, ZwischenüberschriftFont, System.Drawing.Brushes.Black, leftMargin, YPos, New StringFormat)

                    YPos = YPos + 15

                    ' VendText

                    e.Graphics.DrawString(fraVend.Text.Trim, printFont, System.Drawing.Brushes.Black, leftMargin, YPos, New StringFormat)

                    ' Prints the first matching pairing of single or multi vend with Kaufzwang or
                    ' return. If none of the four pairs is checked, the value column stays empty
                    ' for this row.
                    If optSingle.Checked And optKaufzwang.Checked Then
                        e.Graphics.DrawString(optSingle.Text.Trim & " + " & optKaufzwang.Text.Trim, printFont, System.Drawing.Brushes.Black, newXValue, YPos, New StringFormat)
                    ElseIf optMulti.Checked And optKaufzwang.Checked Then
                        e.Graphics.DrawString(optMulti.Text.Trim & " + " & optKaufzwang.Text.Trim, printFont, System.Drawing.Brushes.Black, newXValue, YPos, New StringFormat)
                    ElseIf optMulti.Checked And optRückgabe.Checked Then
                        e.Graphics.DrawString(optMulti.Text.Trim & " + " & optRückgabe.Text.Trim, printFont, System.Drawing.Brushes.Black, newXValue, YPos, New StringFormat)
                    ElseIf optSingle.Checked And optRückgabe.Checked Then
                        e.Graphics.DrawString(optSingle.Text.Trim & " + " & optRückgabe.Text.Trim, printFont, System.Drawing.Brushes.Black, newXValue, YPos, New StringFormat)
                    End If

                    YPos = YPos + 25

                    ' KonfigurationText

                    e.Graphics.DrawString(fraKonfig.Text.Trim, ZwischenüberschriftFont, System.Drawing.Brushes.Black, leftMargin, YPos, New StringFormat)

                    YPos = YPos + 15

                    ' UnterpateueberwachungText

                    e.Graphics.DrawString(chkAutoKonfig.Text.Trim, printFont, System.Drawing.Brushes.Black, leftMargin, YPos, New StringFormat)

                    ' The on/off wording comes from resource texts, so it follows the resource
                    ' language rather than the checkbox caption.
                    If chkAutoKonfig.Checked = True Then
                        e.Graphics.DrawString(MyResourcetext("AllgemeinAn"), printFont, System.Drawing.Brushes.Black, newXValue, YPos, New StringFormat)
                    Else
                        e.Graphics.DrawString(MyResourcetext("AllgemeinAus"), printFont, System.Drawing.Brushes.Black, newXValue, YPos, New StringFormat)
                    End If

                    YPos = YPos + 15

                    ' MaxmünzenannahmeText

                    e.Graphics.DrawString(Label75.Text.Trim, printFont, System.Drawing.Brushes.Black, leftMargin, YPos, New StringFormat)
                    e.Graphics.DrawString(numMaxAnnahme.Text & " " & Label77.Text, printFont, System.Drawing.Brushes.Black, newXValue, YPos, New StringFormat)

                    YPos = YPos + 15

                    ' MaxmünzenrueckgabeText

                    e.Graphics.DrawString(Label76.Text.Trim, printFont, System.Drawing.Brushes.Black, leftMargin, YPos, New StringFormat)
                    e.Graphics.DrawString(numMaxRückgabe.Text & " " & Label78.Text, printFont, System.Drawing.Brushes.Black, newXValue, YPos, New StringFormat)

                    YPos = YPos + 15

                    ' TubenleermeldungText

                    e.Graphics.DrawString(Label79.Text.Trim, printFont, System.Drawing.Brushes.Black, leftMargin, YPos, New StringFormat)
                    ' Prints the visible entry text, whereas the Leave handler stores its
                    ' one-based index.
                    e.Graphics.DrawString(cboTubenleermeldung.Text, printFont, System.Drawing.Brushes.Black, newXValue, YPos, New StringFormat)

                    YPos = YPos + 25

                    ' MünzenSperrenText

                    e.Graphics.DrawString(tabSperren.Text.Trim, ZwischenüberschriftFont, System.Drawing.Brushes.Black, leftMargin, YPos, New StringFormat)

                    YPos = YPos + 20

                    ' BeiWechselgeldText

                    e.Graphics.DrawString(fraBeiWechselgeld.Text.Trim, ZwischenüberschriftFont, System.Drawing.Brushes.Black, leftMargin, YPos, New StringFormat)
                    ' The two coin-lock headings share one row: with-change at leftMargin and
                    ' without-change 300 units to the right, lined up with the status columns
                    ' below.
                    e.Graphics.DrawString(fraOhneWechselgeld.Text.Trim, ZwischenüberschriftFont, System.Drawing.Brushes.Black, leftMargin + 300, YPos, New StringFormat)

                    YPos = YPos + 15

                    ' MünzeText
                    'DruckHeader
                    e.Graphics.DrawString(MyResourcetext("AllgemeinMünze"), HeaderFont, System.Drawing.Brushes.Black, leftMargin, YPos, New StringFormat)
                    ' "Status" appears twice, at +150 for the with-change column and at +300 for
                    ' the without-change column.
                    e.Graphics.DrawString(MyResourcetext("AllgemeinStatus"), HeaderFont, System.Drawing.Brushes.Black, leftMargin + 150, YPos, New StringFormat)
                    e.Graphics.DrawString(MyResourcetext("AllgemeinStatus"), HeaderFont, System.Drawing.Brushes.Black, leftMargin + 300, YPos, New StringFormat)

                    YPos = YPos + 15

                    ' MünzeText
                    line = 0
                    ' Prints exactly 14 rows (0 to 13) regardless of Items.Count. Both checked
                    ' lists need at least 14 items; otherwise the index error jumps to the Catch
                    ' and the sorter, audit and date sections are not drawn. Coin names come only
                    ' from clbMitWechsel and are matched row by row with clbOhneWechsel.
                    Do Until line > 13
                        e.Graphics.DrawString(clbMitWechsel.Items.Item(line), printFont, System.Drawing.Brushes.Black, leftMargin, YPos, New StringFormat)

                        If clbMitWechsel.GetItemChecked(line) Then
                            e.Graphics.DrawString(MyResourcetext("Allgemeingesperrt"), printFont, System.Drawing.Brushes.Black, leftMargin + 150, YPos, New StringFormat)
                        Else
                            e.Graphics.DrawString(MyResourcetext("Allgemeinfrei"), printFont, System.Drawing.Brushes.Black, leftMargin + 150, YPos, New StringFormat)
                        End If

                        If clbOhneWechsel.GetItemChecked(line) Then
                            e.Graphics.DrawString(MyResourcetext("Allgemeingesperrt"), printFont, System.Drawing.Brushes.Black, leftMargin + 300, YPos, New StringFormat)
                        Else
                            e.Graphics.DrawString(MyResourcetext("Allgemeinfrei"), printFont, System.Drawing.Brushes.Black, leftMargin + 300, YPos, New StringFormat)
                        End If

                        YPos = YPos + 15

                        line = line + 1
                    Loop

                    ' The sorter table is added only for machine type MT_CVS_TS01; for every other
                    ' type the page goes straight from the coin locks to the audit section.
                    If MachTyp = MACHTYPE_DEF.MT_CVS_TS01 Then
                        ' SortiererText

                        YPos = YPos + 25
                        e.Graphics.DrawString(tabSortierer.Text.Trim, ZwischenüberschriftFont, System.Drawing.Brushes.Black, leftMargin, YPos, New StringFormat)

                        YPos = YPos + 20

                        ' Überschriften

                        e.Graphics.DrawString(Sortiergrid1.lblHeader1.Text, ZwischenüberschriftFont, System.Drawing.Brushes.Black, leftMargin, YPos, New StringFormat)
                        e.Graphics.DrawString(Sortiergrid1.lblHeader2.Text, ZwischenüberschriftFont, System.Drawing.Brushes.Black, leftMargin + 150, YPos, New StringFormat)
                        e.Graphics.DrawString(Sortiergrid1.lblHeader3.Text, ZwischenüberschriftFont, System.Drawing.Brushes.Black, leftMargin + 300, YPos, New StringFormat)

                        ' SortiererDaten

                        For line = 0 To 15

                            YPos = YPos + 15
                            ' The loop counter itself is printed as the row number, 0 to 15, so
                            ' Sortiergrid1.Münzdaten is read at 16 indices.
                            e.Graphics.DrawString(line, printFont, System.Drawing.Brushes.Black, leftMargin, YPos, New StringFormat)
                            e.Graphics.DrawString(Sortiergrid1.Münzdaten(line).Münzwertigkeit, printFont, System.Drawing.Brushes.Black, leftMargin + 150, YPos, New StringFormat)
                            e.Graphics.DrawString(Sortiergrid1.Münzdaten(line).Kassenposition, printFont, System.Drawing.Brushes.Black, leftMargin + 300, YPos, New StringFormat)

                        Next

                    End If
                    ' Applied whether or not the sorter table was printed, so the audit section
                    ' always starts 25 units below the last row.
                    YPos = YPos + 25

                    ' AuditText

                    e.Graphics.DrawString(fraAudit.Text.Trim, ZwischenüberschriftFont, System.Drawing.Brushes.Black, leftMargin, YPos, New StringFormat)

                    YPos = YPos + 15

                    ' StatusText

                    e.Graphics.DrawString(MyResourcetext("AllgemeinStatus"), printFont, System.Drawing.Brushes.Black, leftMargin, YPos, New StringFormat)

                    ' When optOnline is checked its caption is printed; in every other state,
                    ' including neither checked, optOffline's caption is printed.
                    If optOnline.Checked Then
                        e.Graphics.DrawString(optOnline.Text.Trim, printFont, System.Drawing.Brushes.Black, newXValue, YPos, New StringFormat)
                    Else
                        e.Graphics.DrawString(optOffline.Text.Trim, printFont, System.Drawing.Brushes.Black, newXValue, YPos, New StringFormat)
                    End If

                    YPos = YPos + 15

                    ' AuditzeitText

                    e.Graphics.DrawString(Label25.Text.Trim, printFont, System.Drawing.Brushes.Black, leftMargin, YPos, New StringFormat)
                    ' Audit hours and minutes are zero-padded like the lighting times, e.g. 2 and
                    ' 30 print as "02:30 (h:min)".
                    e.Graphics.DrawString(String.Format("{0:00}", dupAuditstunden.Value) & ":" & String.Format("{0:00}", dupAuditminuten.Value) & " " & "(h:min)", printFont, System.Drawing.Brushes.Black, newXValue, YPos, New StringFormat)

                    YPos = YPos + 25

                    ' DatumText

                    e.Graphics.DrawString(fraDatum.Text.Trim, ZwischenüberschriftFont, System.Drawing.Brushes.Black, leftMargin, YPos, New StringFormat)

                    YPos = YPos + 15

                    ' LetzteSteuerung

                    e.Graphics.DrawString(Label1.Text.Trim, printFont, System.Drawing.Brushes.Black, leftMargin, YPos, New StringFormat)
                    ' Reuses the date and time text built by the date click handler, with its
                    ' six-space gap, rather than reformatting the stored strings.
                    e.Graphics.DrawString(Trim(txtDatum.Text), printFont, System.Drawing.Brushes.Black, newXValue, YPos, New StringFormat)

                    ' Set explicitly after the single page so the PrintDocument stops requesting
                    ' further pages.
                    e.HasMorePages = False

            End Select

        Catch ex As Exception
            ' Drawing errors are reported with the "DruckFehler" title; whatever was drawn before
            ' the exception stays on the page, and no further page is requested.
            FehlerMeldung.Fehler.Meldung(FehlerMeldung.Fehler.Art.MELDUNG, "DruckFehler", ex.Message, ex.StackTrace)
        End Try

    End Sub

#End Region

End Class
