' Prints the settings shown on this user control as a report, with one PrintPage event for each
' page. Each event reads the current text, values and check states straight from the form's
' controls. It draws label and value rows at fixed X positions while a local y cursor moves down
' the page. The class field PrintPage counts these events. When the Automat area is visible, one
' page of machine data is drawn; otherwise page 1 holds the general settings, and pages 2 and 3
' walk the tabSonderEinstellungen tab pages, split by TabIndex. Only e.HasMorePages asks for
' further pages, and any exception is caught and reported through Fehler.Meldung.
#Region "Imports"
Imports System.Windows.Forms
Imports C1.C1Excel
Imports System.IO.Directory
Imports Microsoft.Win32
Imports FehlerMeldung
#End Region

Partial Public Class AutomatenspezifischCis500
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Runs once per page the print system asks for and draws that page from the live control
    ''' state, so the printout matches what the form shows at that moment, including which frames
    ''' and panels are visible.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage

        Try
            Dim x As Single = 0
            Dim y As Single = 0
            Dim count As Integer = 0
            ' All labels, headings and list items are drawn at the left margin, and every other X
            ' position is measured from it.
            Dim leftMargin As Single = e.MarginBounds.Left
            ' Drawing starts 75 units above the top margin edge, so with MarginBounds.Top at 100
            ' the first row is drawn at y = 25.
            Dim topMargin As Single = e.MarginBounds.Top - 75
            Dim WerteX As Single
            Dim Ctrl, Ctrl1, Ctrl2, Ctrl3 As Control
            Dim Gbx As GroupBox
            Dim Clb As CheckedListBox
            Dim Gbx1 As GroupBox
            Dim Clb1 As CheckedListBox
            Dim LoopControl As Integer
            Dim StartX As Single

            ' The value column sits 210 units right of the labels, and page titles sit 50 units
            ' in. With MarginBounds.Left at 100, values start at x = 310 and the title starts at x
            ' = 150.
            WerteX = leftMargin + 210
            StartX = e.MarginBounds.Left + 50

            ' Processes pending window messages before any control is read, so any handler that
            ' runs here can still change what gets printed.
            System.Windows.Forms.Application.DoEvents()
            y = topMargin
            ' The four font fields are shared with the rest of the class and rebuilt on every page
            ' event. The previous instances are disposed first, so only one set exists at a time,
            ' and the last set stays assigned after the job ends.
            If printFont IsNot Nothing Then printFont.Dispose()
            If ÜberschriftFont IsNot Nothing Then ÜberschriftFont.Dispose()
            If ZwischenüberschriftFont IsNot Nothing Then ZwischenüberschriftFont.Dispose()
            If ZwischenüberschriftFont1 IsNot Nothing Then ZwischenüberschriftFont1.Dispose()
            ' Arial 10 is used for rows, 12 bold underlined for the page title, 10 bold underlined
            ' for section headings and 10 bold for subheadings.
            printFont = New System.Drawing.Font("Arial", 10)
            ÜberschriftFont = New System.Drawing.Font("Arial", 12, System.Drawing.FontStyle.Bold Or FontStyle.Underline)
            ZwischenüberschriftFont = New System.Drawing.Font("Arial", 10, System.Drawing.FontStyle.Bold Or FontStyle.Underline)
            ZwischenüberschriftFont1 = New System.Drawing.Font("Arial", 10, System.Drawing.FontStyle.Bold)


            ' Counts page events across calls. The Select below treats the first event as page 1,
            ' so the field must be 0 when a print job starts. In the Automat branch the count is
            ' raised but not read.
            PrintPage += 1
            ' When the Automat area is visible, only machine and heating data are printed and
            ' e.HasMorePages is never set, so the job ends after this single page.
            If Automat.Visible Then
                e.Graphics.DrawString(MyResourcetext("AutomatenspezifischHeader") & " - " & Automat.Text.Trim & ":", ÜberschriftFont, System.Drawing.Brushes.Black, StartX, y, New StringFormat())
                ' Rows are placed by fixed increments and y is never compared with the bottom
                ' margin. Page breaks come only from the page cases, so added rows must still fit
                ' on their page.
                y += 30
                e.Graphics.DrawString(fraAutomat.Text.Trim, ZwischenüberschriftFont, System.Drawing.Brushes.Black, leftMargin, y, New StringFormat())
                y += 15
                e.Graphics.DrawString(Label4.Text.Trim, printFont, System.Drawing.Brushes.Black, leftMargin, y, New StringFormat())
                e.Graphics.DrawString(txtAutomatenNr.Text, printFont, System.Drawing.Brushes.Black, WerteX, y, New StringFormat())
                y += 15
                e.Graphics.DrawString(Label5.Text.Trim, printFont, System.Drawing.Brushes.Black, leftMargin, y, New StringFormat())
                e.Graphics.DrawString(cboVariante.Text, printFont, System.Drawing.Brushes.Black, WerteX, y, New StringFormat())
                ' For HPE machines the extra value shares the Variante row, 100 units right of the
                ' value column, because y has not been advanced yet.
                If MachTyp = MACHTYPE_DEF.MT_HPE Then
                    e.Graphics.DrawString(cboZusatz.Text, printFont, System.Drawing.Brushes.Black, WerteX + 100, y, New StringFormat())
                End If
                y += 15
                e.Graphics.DrawString(Label6.Text.Trim, printFont, System.Drawing.Brushes.Black, leftMargin, y, New StringFormat())
                e.Graphics.DrawString(txtCodeA.Text, printFont, System.Drawing.Brushes.Black, WerteX, y, New StringFormat())
                y += 15
                e.Graphics.DrawString(Label7.Text.Trim, printFont, System.Drawing.Brushes.Black, leftMargin, y, New StringFormat())
                e.Graphics.DrawString(txtCodeB.Text, printFont, System.Drawing.Brushes.Black, WerteX, y, New StringFormat())
                y += 15
                e.Graphics.DrawString(Label9.Text.Trim, printFont, System.Drawing.Brushes.Black, leftMargin, y, New StringFormat())
                e.Graphics.DrawString(txtTelefonnummer.Text, printFont, System.Drawing.Brushes.Black, WerteX, y, New StringFormat())
                y += 15
                e.Graphics.DrawString(Label1.Text.Trim, printFont, System.Drawing.Brushes.Black, leftMargin, y, New StringFormat())
                e.Graphics.DrawString(txtTelefonnummerRZ.Text, printFont, System.Drawing.Brushes.Black, WerteX, y, New StringFormat())
                y += 15
                e.Graphics.DrawString(Label11.Text.Trim, printFont, System.Drawing.Brushes.Black, leftMargin, y, New StringFormat())
                e.Graphics.DrawString(cboLändercode.Text, printFont, System.Drawing.Brushes.Black, WerteX, y, New StringFormat())
                y += 15
                e.Graphics.DrawString(Label10.Text.Trim, printFont, System.Drawing.Brushes.Black, leftMargin, y, New StringFormat())
                e.Graphics.DrawString(cboWährung.Text, printFont, System.Drawing.Brushes.Black, WerteX, y, New StringFormat())
                ' The valve-count row is printed only for EXT machines, and it adds its own
                ' 15-unit step before it.
                If MachTyp = MACHTYPE_DEF.MT_EXT Then
                    y += 15
                    e.Graphics.DrawString(Label2.Text.Trim, printFont, System.Drawing.Brushes.Black, leftMargin, y, New StringFormat())
                    e.Graphics.DrawString(cboVentilanzahl.Text, printFont, System.Drawing.Brushes.Black, WerteX, y, New StringFormat())
                End If
                ' A 25-unit gap separates the heating block from the machine rows. Inside a block,
                ' rows advance by 15.
                y += 25
                e.Graphics.DrawString(fraHeizung.Text.Trim, ZwischenüberschriftFont, System.Drawing.Brushes.Black, leftMargin, y, New StringFormat())
                y += 15
                e.Graphics.DrawString(fraTemp1.Text.Trim, ZwischenüberschriftFont1, System.Drawing.Brushes.Black, leftMargin, y, New StringFormat())
                y += 15
                e.Graphics.DrawString(Label28.Text.Trim, printFont, System.Drawing.Brushes.Black, leftMargin, y, New StringFormat())
                ' The combo text is printed as displayed, with a temperature unit appended.
                e.Graphics.DrawString(cboTempBoiler1.Text & " (C°)", printFont, System.Drawing.Brushes.Black, WerteX, y, New StringFormat())
                y += 15
                e.Graphics.DrawString(Label30.Text.Trim, printFont, System.Drawing.Brushes.Black, leftMargin, y, New StringFormat())
                e.Graphics.DrawString(cboTemperaturerhöhung.Text & " (C°)", printFont, System.Drawing.Brushes.Black, WerteX, y, New StringFormat())
                ' The second boiler block is printed only when its frame is visible. Its y steps
                ' sit inside the If, so a hidden frame leaves no blank rows.
                If fraTemp2.Visible = True Then
                    y += 15
                    e.Graphics.DrawString(fraTemp2.Text.Trim, ZwischenüberschriftFont1, System.Drawing.Brushes.Black, leftMargin, y, New StringFormat())
                    y += 15
                    e.Graphics.DrawString(Label19.Text.Trim, printFont, System.Drawing.Brushes.Black, leftMargin, y, New StringFormat())
                    e.Graphics.DrawString(cboTempBoiler2.Text & " (C°)", printFont, System.Drawing.Brushes.Black, WerteX, y, New StringFormat())
                    y += 15
                    e.Graphics.DrawString(Label18.Text.Trim, printFont, System.Drawing.Brushes.Black, leftMargin, y, New StringFormat())
                    e.Graphics.DrawString(cboTemperaturerhöhung2.Text & " (C°)", printFont, System.Drawing.Brushes.Black, WerteX, y, New StringFormat())
                End If
                y += 15
                e.Graphics.DrawString(fraHeizzeit.Text.Trim, ZwischenüberschriftFont1, System.Drawing.Brushes.Black, leftMargin, y, New StringFormat())
                y += 15
                e.Graphics.DrawString(Label35.Text.Trim, printFont, System.Drawing.Brushes.Black, leftMargin, y, New StringFormat())
                ' Hours and minutes come from separate up-down values, each padded to two digits,
                ' so 7 and 5 print as 07:05 (h:min).
                e.Graphics.DrawString(String.Format("{0:00}", dupHeizzeitVonStd.Value) & ":" & String.Format("{0:00}", dupHeizzeitVonMin.Value) & " (h:min)", printFont, System.Drawing.Brushes.Black, WerteX, y, New StringFormat())
                y += 15
                e.Graphics.DrawString(Label33.Text.Trim, printFont, System.Drawing.Brushes.Black, leftMargin, y, New StringFormat())
                e.Graphics.DrawString(String.Format("{0:00}", dupHeizzeitBisStd.Value) & ":" & String.Format("{0:00}", dupHeizzeitBisMin.Value) & " (h:min)", printFont, System.Drawing.Brushes.Black, WerteX, y, New StringFormat())
                y += 15
                e.Graphics.DrawString(fraHeiztage.Text.Trim, ZwischenüberschriftFont1, System.Drawing.Brushes.Black, leftMargin, y, New StringFormat())
                y += 15
                ' Weekday names come from resource keys AllgemeinTag1 to AllgemeinTag7 in that
                ' order. Each is paired with the check state of the matching day box, converted to
                ' text by BooleanToString.
                e.Graphics.DrawString("- " & MyResourcetext("AllgemeinTag1") & ":", printFont, System.Drawing.Brushes.Black, leftMargin, y, New StringFormat())
                e.Graphics.DrawString(BooleanToString(chkMontag.Checked), printFont, System.Drawing.Brushes.Black, WerteX, y, New StringFormat())
                y += 15
                e.Graphics.DrawString("- " & MyResourcetext("AllgemeinTag2") & ":", printFont, System.Drawing.Brushes.Black, leftMargin, y, New StringFormat())
                e.Graphics.DrawString(BooleanToString(chkDienstag.Checked), printFont, System.Drawing.Brushes.Black, WerteX, y, New StringFormat())
                y += 15
                e.Graphics.DrawString("- " & MyResourcetext("AllgemeinTag3") & ":", printFont, System.Drawing.Brushes.Black, leftMargin, y, New StringFormat())
                e.Graphics.DrawString(BooleanToString(chkMittwoch.Checked), printFont, System.Drawing.Brushes.Black, WerteX, y, New StringFormat())
                y += 15
                e.Graphics.DrawString("- " & MyResourcetext("AllgemeinTag4") & ":", printFont, System.Drawing.Brushes.Black, leftMargin, y, New StringFormat())
                e.Graphics.DrawString(BooleanToString(chkDonnerstag.Checked), printFont, System.Drawing.Brushes.Black, WerteX, y, New StringFormat())
                y += 15
                e.Graphics.DrawString("- " & MyResourcetext("AllgemeinTag5") & ":", printFont, System.Drawing.Brushes.Black, leftMargin, y, New StringFormat())
                e.Graphics.DrawString(BooleanToString(chkFreitag.Checked), printFont, System.Drawing.Brushes.Black, WerteX, y, New StringFormat())
                y += 15
                e.Graphics.DrawString("- " & MyResourcetext("AllgemeinTag6") & ":", printFont, System.Drawing.Brushes.Black, leftMargin, y, New StringFormat())
                e.Graphics.DrawString(BooleanToString(chkSamstag.Checked), printFont, System.Drawing.Brushes.Black, WerteX, y, New StringFormat())
                y += 15
                e.Graphics.DrawString("- " & MyResourcetext("AllgemeinTag7") & ":", printFont, System.Drawing.Brushes.Black, leftMargin, y, New StringFormat())
                e.Graphics.DrawString(BooleanToString(chkSonntag.Checked), printFont, System.Drawing.Brushes.Black, WerteX, y, New StringFormat())
                If pnlHeizung1.Visible = True Then
                    y += 15
                    e.Graphics.DrawString(Label41.Text.Trim, printFont, System.Drawing.Brushes.Black, leftMargin, y, New StringFormat())
                    ' The value is followed by the unit label shown next to it on the form.
                    e.Graphics.DrawString(dupHeizung1.Value & " " & Label42.Text.Trim, printFont, System.Drawing.Brushes.Black, WerteX, y, New StringFormat())
                End If
                ' The second heating row needs both a CVS machine type and a visible panel.
                If MachTyp = MACHTYPE_DEF.MT_CVS Or MachTyp = MACHTYPE_DEF.MT_CVS_TS01 Then
                    If pnlHeizung2.Visible = True Then
                        y += 15
                        e.Graphics.DrawString(Label49.Text.Trim, printFont, System.Drawing.Brushes.Black, leftMargin, y, New StringFormat())
                        e.Graphics.DrawString(dupHeizung2.Value & " " & Label48.Text.Trim, printFont, System.Drawing.Brushes.Black, WerteX, y, New StringFormat())
                    End If
                End If


            Else

                ' Without the Automat area the report spans up to three pages, chosen by the
                ' running PrintPage count. A count above 3 matches no case and draws nothing.
                Select Case PrintPage
                    Case 1
                        ' Page 1 holds general settings: circulation, sensors and the optional
                        ' service, filter, cup, fan and extra sections.
                        e.Graphics.DrawString(MyResourcetext("AutomatenspezifischHeader") & " - " & Einstellungen.Text.Trim & ":", ÜberschriftFont, System.Drawing.Brushes.Black, StartX, y, New StringFormat())
                        y += 30
                        e.Graphics.DrawString(fraEinstellungen.Text.Trim, ZwischenüberschriftFont, System.Drawing.Brushes.Black, leftMargin, y, New StringFormat())
                        y += 20
                        e.Graphics.DrawString(fraWarmzirkulation.Text.Trim, ZwischenüberschriftFont1, System.Drawing.Brushes.Black, leftMargin, y, New StringFormat())
                        y += 15
                        e.Graphics.DrawString(Label21.Text.Trim, printFont, System.Drawing.Brushes.Black, leftMargin, y, New StringFormat())
                        e.Graphics.DrawString(cboZirkulation.Text & " " & Label15.Text.Trim, printFont, System.Drawing.Brushes.Black, WerteX, y, New StringFormat())
                        ' Cold-circulation rows appear only when that frame is visible, and the
                        ' 20-unit gap before them is part of the same condition.
                        If fraKaltzirkulation.Visible = True Then
                            y += 20
                            e.Graphics.DrawString(fraKaltzirkulation.Text.Trim, ZwischenüberschriftFont1, System.Drawing.Brushes.Black, leftMargin, y, New StringFormat())
                            y += 15
                            e.Graphics.DrawString(Label23.Text.Trim, printFont, System.Drawing.Brushes.Black, leftMargin, y, New StringFormat())
                            e.Graphics.DrawString(cboZirkulationKalt.Text & " " & Label22.Text.Trim, printFont, System.Drawing.Brushes.Black, WerteX, y, New StringFormat())
                            y += 15
                            e.Graphics.DrawString(Label25.Text.Trim, printFont, System.Drawing.Brushes.Black, leftMargin, y, New StringFormat())
                            e.Graphics.DrawString(cboZirkulationDauer.Text & " " & Label24.Text.Trim, printFont, System.Drawing.Brushes.Black, WerteX, y, New StringFormat())
                        End If
                        y += 20
                        e.Graphics.DrawString(fraSensoren.Text.Trim, ZwischenüberschriftFont1, System.Drawing.Brushes.Black, leftMargin, y, New StringFormat())
                        y += 15
                        ' Both sensor lists print one row per item, in list order: the item text
                        ' plus a colon on the left and its checked state in the value column. An
                        ' empty list adds no rows.
                        For LoopControl = 0 To clbSensoren1.Items.Count - 1
                            ' Items holds objects, and the & operator turns each into its string
                            ' form before the colon is appended.
                            e.Graphics.DrawString(clbSensoren1.Items(LoopControl) & ":", printFont, System.Drawing.Brushes.Black, leftMargin, y, New StringFormat())
                            e.Graphics.DrawString(BooleanToString(clbSensoren1.GetItemChecked(LoopControl)), printFont, System.Drawing.Brushes.Black, WerteX, y, New StringFormat())
                            y += 15
                        Next
                        For LoopControl = 0 To clbSensoren2.Items.Count - 1
                            e.Graphics.DrawString(clbSensoren2.Items(LoopControl) & ":", printFont, System.Drawing.Brushes.Black, leftMargin, y, New StringFormat())
                            e.Graphics.DrawString(BooleanToString(clbSensoren2.GetItemChecked(LoopControl)), printFont, System.Drawing.Brushes.Black, WerteX, y, New StringFormat())
                            y += 15
                        Next
                        ' Adds a small gap after the sensor rows. Each later section adds its own
                        ' trailing 20 units inside its If, so hidden sections take no space.
                        y += 5
                        If fraSpülen.Visible = True Then
                            e.Graphics.DrawString(fraSpülen.Text.Trim, ZwischenüberschriftFont1, System.Drawing.Brushes.Black, leftMargin, y, New StringFormat())
                            y += 15
                            e.Graphics.DrawString(chkSpülen.Text.Trim, printFont, System.Drawing.Brushes.Black, leftMargin, y, New StringFormat())
                            e.Graphics.DrawString(BooleanToString(chkSpülen.Checked), printFont, System.Drawing.Brushes.Black, WerteX, y, New StringFormat())
                            y += 15
                            e.Graphics.DrawString(Label16.Text.Trim, printFont, System.Drawing.Brushes.Black, leftMargin, y, New StringFormat())
                            ' Cycle and time use the controls' displayed text, followed by the
                            ' unit label beside them on the form.
                            e.Graphics.DrawString(dupSpülzyklus.Text & " " & Label14.Text.Trim, printFont, System.Drawing.Brushes.Black, WerteX, y, New StringFormat())
                            y += 15
                            e.Graphics.DrawString(Label3.Text.Trim, printFont, System.Drawing.Brushes.Black, leftMargin, y, New StringFormat())
                            e.Graphics.DrawString(dupSpülzeit.Text & " " & Label8.Text.Trim, printFont, System.Drawing.Brushes.Black, WerteX, y, New StringFormat())
                            y += 20
                        End If
                        If fraFilter.Visible = True Then
                            e.Graphics.DrawString(fraFilter.Text.Trim, ZwischenüberschriftFont1, System.Drawing.Brushes.Black, leftMargin, y, New StringFormat())
                            y += 15
                            e.Graphics.DrawString(chkFiltermeldung.Text.Trim, printFont, System.Drawing.Brushes.Black, leftMargin, y, New StringFormat())
                            e.Graphics.DrawString(BooleanToString(chkFiltermeldung.Checked), printFont, System.Drawing.Brushes.Black, WerteX, y, New StringFormat())
                            y += 15
                            e.Graphics.DrawString(Label17.Text.Trim, printFont, System.Drawing.Brushes.Black, leftMargin, y, New StringFormat())
                            e.Graphics.DrawString(dupFilterzähler.Value & " " & Label20.Text.Trim, printFont, System.Drawing.Brushes.Black, WerteX, y, New StringFormat())
                            y += 15
                            e.Graphics.DrawString(Label26.Text.Trim, printFont, System.Drawing.Brushes.Black, leftMargin, y, New StringFormat())
                            ' Counter values are converted with CStr and printed without a unit.
                            e.Graphics.DrawString(CStr(dupFilterRück.Value), printFont, System.Drawing.Brushes.Black, WerteX, y, New StringFormat())
                            y += 20
                        End If
                        ' The cleaning block is nested in this condition, so its rows print only
                        ' when fraService is visible.
                        If fraService.Visible = True Then
                            e.Graphics.DrawString(fraService.Text.Trim, ZwischenüberschriftFont1, System.Drawing.Brushes.Black, leftMargin, y, New StringFormat())
                            y += 15
                            e.Graphics.DrawString(Label37.Text.Trim, printFont, System.Drawing.Brushes.Black, leftMargin, y, New StringFormat())
                            e.Graphics.DrawString(CStr(dupServicezähler.Value), printFont, System.Drawing.Brushes.Black, WerteX, y, New StringFormat())
                            y += 15
                            e.Graphics.DrawString(Label29.Text.Trim, printFont, System.Drawing.Brushes.Black, leftMargin, y, New StringFormat())
                            e.Graphics.DrawString(CStr(dupServiceRück.Value), printFont, System.Drawing.Brushes.Black, WerteX, y, New StringFormat())
                            y += 20
                            e.Graphics.DrawString(fraReinigung.Text.Trim, ZwischenüberschriftFont1, System.Drawing.Brushes.Black, leftMargin, y, New StringFormat())
                            y += 15
                            e.Graphics.DrawString(chkReinigungszwang.Text.Trim, printFont, System.Drawing.Brushes.Black, leftMargin, y, New StringFormat())
                            e.Graphics.DrawString(BooleanToString(chkReinigungszwang.Checked), printFont, System.Drawing.Brushes.Black, WerteX, y, New StringFormat())
                            y += 15
                            e.Graphics.DrawString(Label39.Text.Trim, printFont, System.Drawing.Brushes.Black, leftMargin, y, New StringFormat())
                            e.Graphics.DrawString(CStr(dupMaxVerkäufe.Value), printFont, System.Drawing.Brushes.Black, WerteX, y, New StringFormat())
                            y += 15
                            e.Graphics.DrawString(Label40.Text.Trim, printFont, System.Drawing.Brushes.Black, leftMargin, y, New StringFormat())
                            e.Graphics.DrawString(CStr(dupMaxPortionen.Value), printFont, System.Drawing.Brushes.Black, WerteX, y, New StringFormat())
                        End If
                        If fraBecherwerk.Visible = True Then
                            y += 20
                            e.Graphics.DrawString(fraBecherwerk.Text.Trim, ZwischenüberschriftFont, System.Drawing.Brushes.Black, leftMargin, y, New StringFormat())
                            y += 15
                            e.Graphics.DrawString(chkBecherzwang.Text.Trim, printFont, System.Drawing.Brushes.Black, leftMargin, y, New StringFormat())
                            e.Graphics.DrawString(BooleanToString(chkBecherzwang.Checked), printFont, System.Drawing.Brushes.Black, WerteX, y, New StringFormat())
                            y += 15
                            ' Only the first checked option of the three is printed, tested in
                            ' this order. If none is checked, the row stays empty, but y has
                            ' already moved down 15.
                            If optKeinBecherwerk.Checked Then
                                e.Graphics.DrawString(" - " & optKeinBecherwerk.Text.Trim(), printFont, System.Drawing.Brushes.Black, leftMargin, y, New StringFormat())
                            Else
                                If optAltesBecherwerk.Checked Then
                                    e.Graphics.DrawString(" - " & optAltesBecherwerk.Text.Trim(), printFont, System.Drawing.Brushes.Black, leftMargin, y, New StringFormat())
                                Else
                                    If optNeuesBecherwerk.Checked Then
                                        e.Graphics.DrawString(" - " & optNeuesBecherwerk.Text.Trim(), printFont, System.Drawing.Brushes.Black, leftMargin, y, New StringFormat())
                                    End If
                                End If
                            End If
                        End If
                        If fraLüfter.Visible = True Then
                            y += 20
                            e.Graphics.DrawString(fraLüfter.Text.Trim, ZwischenüberschriftFont, System.Drawing.Brushes.Black, leftMargin, y, New StringFormat())
                            y += 15
                            e.Graphics.DrawString(Label89.Text.Trim, printFont, System.Drawing.Brushes.Black, leftMargin, y, New StringFormat())
                            ' Fan speeds are printed with a percent unit, and the run-on time with
                            ' the unit label next to it.
                            e.Graphics.DrawString(dupLüfterdrehzahlVerkauf.Text & " (%)", printFont, System.Drawing.Brushes.Black, WerteX, y, New StringFormat())
                            y += 15
                            e.Graphics.DrawString(Label91.Text.Trim, printFont, System.Drawing.Brushes.Black, leftMargin, y, New StringFormat())
                            e.Graphics.DrawString(dupLüfterdrehzahlStandby.Text & " (%)", printFont, System.Drawing.Brushes.Black, WerteX, y, New StringFormat())
                            y += 15
                            e.Graphics.DrawString(Label92.Text.Trim, printFont, System.Drawing.Brushes.Black, leftMargin, y, New StringFormat())
                            e.Graphics.DrawString(dupLüfternachLaufzeit.Text & " " & Label96.Text.Trim, printFont, System.Drawing.Brushes.Black, WerteX, y, New StringFormat())
                            y += 20
                        End If


                        If fraZusatz.Visible = True Then
                            y += 5
                            e.Graphics.DrawString(fraZusatz.Text.Trim, ZwischenüberschriftFont, System.Drawing.Brushes.Black, leftMargin, y, New StringFormat())
                            y += 15

                            ' Extra-option states are drawn at leftMargin + 500 rather than in the
                            ' value column at leftMargin + 210. With MarginBounds.Left at 100,
                            ' each state appears at x = 600.
                            For LoopControl = 0 To clbZusatz.Items.Count - 1
                                e.Graphics.DrawString("- " & clbZusatz.Items(LoopControl) & ":", printFont, System.Drawing.Brushes.Black, leftMargin, y, New StringFormat())
                                e.Graphics.DrawString(BooleanToString(clbZusatz.GetItemChecked(LoopControl)), printFont, System.Drawing.Brushes.Black, leftMargin + 500, y, New StringFormat())
                                y += 15
                            Next
                        End If


                        ' Page 1 asks for another page only when the special-settings frame is
                        ' visible. Otherwise the job ends after this page.
                        If fraSondereinstellungen.Visible Then
                            e.HasMorePages = True
                        Else
                            e.HasMorePages = False
                        End If
                    ' Page 2 prints special settings from tab pages whose TabIndex is below 8, in
                    ' the order of the tab control's Controls collection.
                    Case 2
                        ' Pages 2 and 3 each start with the same special-settings heading, so a
                        ' reader can tell the continuation belongs to it.
                        e.Graphics.DrawString(fraSondereinstellungen.Text.Trim, ZwischenüberschriftFont, System.Drawing.Brushes.Black, leftMargin, y, New StringFormat())
                        y += 20

                        ' Only TabPage children of the tab control are considered; any other child
                        ' is skipped without output.
                        For Each Ctrl In tabSonderEinstellungen.Controls
                            If TypeOf Ctrl Is TabPage Then
                                If Ctrl.TabIndex < 8 Then
                                    For Each Ctrl1 In Ctrl.Controls
                                        ' A group box on the tab page gets a bold subheading.
                                        ' Other child controls get no heading but are still
                                        ' searched below.
                                        If TypeOf Ctrl1 Is GroupBox Then
                                            Gbx = CType(Ctrl1, GroupBox)
                                            e.Graphics.DrawString(Gbx.Text.Trim, ZwischenüberschriftFont1, System.Drawing.Brushes.Black, leftMargin, y, New StringFormat())
                                            y += 15
                                        End If

                                        ' Every direct child of the tab page is searched one level
                                        ' down for CheckedListBox controls, whether or not it is a
                                        ' group box. A list placed directly on a tab page, or
                                        ' nested deeper, is not printed.
                                        For Each Ctrl2 In Ctrl1.Controls
                                            If TypeOf Ctrl2 Is CheckedListBox Then
                                                Clb = CType(Ctrl2, CheckedListBox)

                                                ' One row per list item: text and colon on the left,
                                                ' checked state at leftMargin + 500.
                                                For LoopControl = 0 To Clb.Items.Count - 1
                                                    e.Graphics.DrawString("- " & Clb.Items(LoopControl) & ":", printFont, System.Drawing.Brushes.Black, leftMargin, y, New StringFormat())
                                                    e.Graphics.DrawString(BooleanToString(Clb.GetItemChecked(LoopControl)), printFont, System.Drawing.Brushes.Black, leftMargin + 500, y, New StringFormat())
                                                    y += 15
                                                Next

                                            End If
                                        Next
                                    Next
                                Else
                                    ' The first tab page with TabIndex 8 or more asks for page 3
                                    ' and stops the scan. Tab pages below 8 that come after it in
                                    ' the collection are printed on neither page. If no such tab
                                    ' page exists, HasMorePages stays false and the job ends after
                                    ' page 2.
                                    e.HasMorePages = True
                                    Exit For
                                End If
                            End If
                        Next


                    ' Page 3 repeats the page 2 scan for tab pages with TabIndex 8 or more. It
                    ' never sets HasMorePages, so the job always ends here.
                    Case 3
                        e.Graphics.DrawString(fraSondereinstellungen.Text.Trim, ZwischenüberschriftFont, System.Drawing.Brushes.Black, leftMargin, y, New StringFormat())
                        y += 20

                        For Each Ctrl In tabSonderEinstellungen.Controls
                            If TypeOf Ctrl Is TabPage Then
                                If Ctrl.TabIndex >= 8 Then
                                    ' Every matching tab page is visited, with no early exit, so
                                    ' all tab pages at 8 and above share this one page.
                                    For Each Ctrl3 In Ctrl.Controls
                                        If TypeOf Ctrl3 Is GroupBox Then
                                            Gbx1 = CType(Ctrl3, GroupBox)
                                            e.Graphics.DrawString(Gbx1.Text.Trim, ZwischenüberschriftFont1, System.Drawing.Brushes.Black, leftMargin, y, New StringFormat())
                                            y += 15
                                        End If

                                        ' Uses the same one-level search as page 2, so only lists
                                        ' sitting directly inside a child of the tab page are
                                        ' printed.
                                        For Each Ctrl1 In Ctrl3.Controls
                                            If TypeOf Ctrl1 Is CheckedListBox Then
                                                Clb1 = CType(Ctrl1, CheckedListBox)

                                                For LoopControl = 0 To Clb1.Items.Count - 1
                                                    e.Graphics.DrawString("- " & Clb1.Items(LoopControl) & ":", printFont, System.Drawing.Brushes.Black, leftMargin, y, New StringFormat())
                                                    e.Graphics.DrawString(BooleanToString(Clb1.GetItemChecked(LoopControl)), printFont, System.Drawing.Brushes.Black, leftMargin + 500, y, New StringFormat())
                                                    y += 15
                                                Next

                                            End If
                                        Next
                                    Next
                                End If
                            End If
                        Next

                End Select
            End If

        Catch exp As Exception
            ' Any exception while drawing is reported as information with the key DruckFehler, the
            ' message and the stack trace, and is not rethrown. e.HasMorePages keeps whatever
            ' value it had, so an error before it is set ends the job with a partly drawn page.
            Fehler.Meldung(Fehler.Art.Information, "DruckFehler", exp.Message, exp.StackTrace)
        End Try

    End Sub

End Class
