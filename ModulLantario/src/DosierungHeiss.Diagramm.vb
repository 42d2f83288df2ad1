Imports System.Drawing.Printing
Imports BasisModul
Imports C1.C1Excel
Imports FehlerMeldung

Partial Public Class DosierungHeiss

#Region "Diagramm"

    ''' <summary>
    ''' Takes the chart off the Diagramm tab and disposes it. Errors are reported through
    ''' Fehler.Meldung and are not thrown to the caller.
    ''' </summary>
    Private Sub RemoveDiagramm()
        Try
            ' With no chart present the call does nothing, so DataForDiagramm can call it before
            ' every rebuild.
            If NewDiagramm IsNot Nothing Then
                Diagramm.Controls.Remove(NewDiagramm)
                NewDiagramm.Dispose()
                ' Clearing the field matters: DataForDiagramm tests NewDiagramm Is Nothing to
                ' decide whether to build a new chart, and the handlers below write to
                ' NewDiagramm.
                NewDiagramm = Nothing
            End If
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Fehler, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Draws the product shown as a NordaTra.Diagramm on the tab Diagramm (Neu: a new chart, else the
    ''' present one is redrawn). The chart works in seconds, the Display_ arrays in tenths.
    ''' </summary>
    Private Sub DataForDiagramm(ByVal Neu As Boolean)
        ' Zeilen starts at 0 and counts only the groups that get a row, which sets the chart's
        ' vertical scale.
        Dim i, Zeilen As Integer
        Try
            ' -1 means no product is selected, so no chart is built or redrawn.
            If Produktnummer = -1 Then Exit Sub
            ' A redraw request without an existing chart falls back to building a new one. Both
            ' operands of Or are evaluated, which does no harm here.
            If Neu Or NewDiagramm Is Nothing Then
                RemoveDiagramm()
                NewDiagramm = New NordaTra.Diagramm With {.Dock = DockStyle.Fill}
                Diagramm.Controls.Add(NewDiagramm)
            Else
                ' When the present chart is reused, its labels are cleared first so the values
                ' written below replace the old ones.
                NewDiagramm.ClearLabels()
            End If
            ' MotorNames must be rebuilt before the slot loop, which copies MotorNames(i) into the
            ' chart.
            Build_MotorNames()
            With NewDiagramm
                ' Sized before any Dia_ array is written. Both loops below run inclusive to
                ' AnzMotoren and AnzMotorgruppen.
                .ReDimValues(AnzMotoren, AnzMotorgruppen)
                .MachTyp = CType(CInt(MachTyp), NordaTra.Diagramm.MACHTYPE_DEF)
                ' Only the low four bits of the product type reach the chart; for example &H23
                ' gives 3.
                .Produkttyp = Display_ProduktTyp And &HF
                .MitFrischMilch = (Display_Zuwahlerlaubnis And HGF_ADDFRISCH) <> 0
                .Header = cboProdukt.Text
                .xBeschriftung = "[s]"
                .mx = 1
                ' Tenths to seconds, e.g. 45 becomes 4.5. The pre-dose water is passed unscaled.
                .Dia_Vordosierlaufzeit = CSng(Display_Vordosierlaufzeit / 10)
                .Dia_Vordosierwassermenge = Display_Vordosierwassermenge
                ' Slot loop, three slots per motor group. Times are converted from tenths to
                ' seconds; quantity, speed, motor number and label are passed as stored.
                For i = 0 To AnzMotoren
                    .Dia_Wartezeit(i) = CSng(Display_Wartezeit(i) / 10)
                    .Dia_Laufzeit(i) = Display_Laufzeit(i) / 10
                    .Dia_Menge(i) = Display_Mengenwert(i)
                    .Dia_Drehzahl(i) = Display_Drehzahl(i)
                    .Dia_Motornummer(i) = Display_Motornummer(i)
                    .Dia_Bezeichnung(i) = Display_Bezeichnung(i)
                    .Dia_MotorNames(i) = MotorNames(i)
                Next
                ' Group loop: group i owns slots i*3, i*3+1 and i*3+2, so group 2 covers slots 6,
                ' 7 and 8.
                For i = 0 To AnzMotorgruppen
                    .Dia_Sequenzindex(i) = Display_SeqIndex(i)
                    .Produkt(i) = Display_Motornamen(i)
                    ' Only groups with a motor get a row, as the chart draws their bars.
                    .ShowProdukt(i) = Display_Motornamen(i) <> Nothing And (Display_Motornummer(i * 3) <> WV_DUMMY Or Display_Motornummer(i * 3 + 1) <> WV_DUMMY Or Display_Motornummer(i * 3 + 2) <> WV_DUMMY)
                    If .ShowProdukt(i) Then Zeilen += 1
                Next
                ' Math.Max keeps the scale at one row even when no group is shown.
                .ySkala = Math.Max(Zeilen, 1)
                .DrawDiagramm()
            End With
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Fehler, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' After an edit of slot LabelIndex in the chart: its quantity from the calibration (product
    ''' motor) or the valve's water, the water sum and the checks of its group, and the chart's label.
    ''' </summary>
    Private Sub Diagramm_Übernehmen(ByVal LabelIndex As Integer)
        ' Motor is saved because the calls below work on the group whose first slot is in Motor.
        ' The Finally block restores it even when an exception occurs.
        Dim Gemerkt As Integer = Motor
        Try
            ' Integer division rounds down to the group's first slot, e.g. LabelIndex 7 gives 7\3
            ' = 2, then 6.
            Motor = (LabelIndex \ 3) * 3
            ' Recomputes the calibration quantities of the shown product before one of them is
            ' taken below.
            Produkt_CalcKalibriermenge(Produktnummer)
            ' Slot Mod 3 = 2 is the product motor. Its quantity follows the calibration only when
            ' it has a nonzero factor or two-point calibration; otherwise the typed quantity
            ' stays.
            If LabelIndex Mod 3 = 2 And (Display_Kalibrierfaktor(LabelIndex) <> 0 Or Display_ZweipunktKalib(LabelIndex)) Then
                Display_Mengenwert(LabelIndex) = Display_Kalibriermenge(LabelIndex)
            ElseIf LabelIndex Mod 3 = 1 And Display_Motornummer(LabelIndex) <> WV_DUMMY And Display_Motornummer(LabelIndex) <> WV_DAMPF Then
                Display_Mengenwert(LabelIndex) = TeilProdukt_CalcKalibriermenge()
            End If
            ' The water sum depends on every slot, so it is recomputed after any change to one of
            ' them.
            calc_watersum(False)
            ' The plausibility check runs only outside expert mode.
            If Not ModusExpert Then Plausibilitätsprüfung(False, Motor)
            ' The possibly recomputed quantity is pushed back, so the chart's label matches
            ' Display_Mengenwert.
            NewDiagramm.Dia_Menge(LabelIndex) = Display_Mengenwert(LabelIndex)
            NewDiagramm.LabelValue(LabelIndex)
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Fehler, "", ex.Message, ex.StackTrace)
        Finally
            Motor = Gemerkt
        End Try
    End Sub

    ''' <summary>
    ''' The chart reports seconds and the Display_ arrays hold tenths. Math.Round rounds halves to
    ''' even, so 1.25 s gives 12.5 and is stored as 12.
    ''' </summary>
    Private Sub NewDiagramm_ValueChanged(ByVal LabelIndex As Integer, ByVal Index As Integer, ByVal Produktindex As Integer, ByVal Wartezeit As Single, ByVal Laufzeit As Single) Handles NewDiagramm.ValueChanged
        Try
            Display_Wartezeit(LabelIndex) = Math.Round(Wartezeit * 10)
            Display_Laufzeit(LabelIndex) = Math.Round(Laufzeit * 10)
            Diagramm_Übernehmen(LabelIndex)
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Fehler, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>A quantity typed in the chart: the run time (product motor) or valve time follows it.</summary>
    Private Sub NewDiagramm_MengeChanged(ByVal LabelIndex As Integer, ByVal Index As Integer, ByVal Produktindex As Integer, ByVal Menge As Single) Handles NewDiagramm.MengeChanged
        ' Motor is saved and restored as in Diagramm_Übernehmen, because the calc_dup routines act
        ' on the group in Motor.
        Dim Gemerkt As Integer = Motor
        Try
            Motor = (LabelIndex \ 3) * 3
            ' Product motor slot; all other slots, the mixer included, go through
            ' calc_dupVentilmenge.
            If LabelIndex Mod 3 = 2 Then
                If Display_Kalibrierfaktor(LabelIndex) <> 0 Or Display_ZweipunktKalib(LabelIndex) Then
                    ' CInt also rounds halves to even, so 12.5 becomes 12 before the run time is
                    ' derived.
                    calc_dupProduktmotormenge(CInt(Menge))
                Else
                    ' Without calibration there is no rate to derive a run time from, so only the
                    ' quantity is stored.
                    Display_Mengenwert(LabelIndex) = CInt(Menge)
                End If
            Else
                calc_dupVentilmenge(CInt(Menge))
            End If
            ' Reads back the run time and speed the calc_dup routines may have changed, converting
            ' tenths to seconds for the chart.
            NewDiagramm.Dia_Laufzeit(LabelIndex) = Display_Laufzeit(LabelIndex) / 10
            NewDiagramm.Dia_Drehzahl(LabelIndex) = Display_Drehzahl(LabelIndex)
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Fehler, "", ex.Message, ex.StackTrace)
        Finally
            Motor = Gemerkt
        End Try
        ' Runs after Motor is restored. It sits outside the Try, but Diagramm_Übernehmen handles
        ' its own exceptions and sets Motor itself.
        Diagramm_Übernehmen(LabelIndex)
    End Sub

    ''' <summary>
    ''' The speed is stored unscaled, then the slot is processed as after any other chart edit.
    ''' </summary>
    Private Sub NewDiagramm_DrehzahlChanged(ByVal LabelIndex As Integer, ByVal Index As Integer, ByVal Produktindex As Integer, ByVal Drehzahl As Integer) Handles NewDiagramm.DrehzahlChanged
        Try
            Display_Drehzahl(LabelIndex) = Drehzahl
            Diagramm_Übernehmen(LabelIndex)
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Fehler, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Sequence indices are kept per group, so ProduktIndex is used here and LabelIndex is ignored.
    ''' Only the water sum is affected.
    ''' </summary>
    Private Sub NewDiagramm_SequenzChanged(ByVal LabelIndex As Integer, ByVal ProduktIndex As Integer, ByVal Sequenz As Integer) Handles NewDiagramm.SequenzChanged
        Try
            Display_SeqIndex(ProduktIndex) = Sequenz
            calc_watersum(False)
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Fehler, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Seconds to tenths via CInt, e.g. 2.5 s becomes 25. The water recomputed by
    ''' calc_dupVordosierlaufzeit is then read back into the chart.
    ''' </summary>
    Private Sub NewDiagramm_VordosLZChanged(ByVal LabelIndex As Integer, ByVal VordosLZ As Single) Handles NewDiagramm.VordosLZChanged
        Try
            Display_Vordosierlaufzeit = CInt(VordosLZ * 10)
            calc_dupVordosierlaufzeit()
            NewDiagramm.Dia_Vordosierwassermenge = Display_Vordosierwassermenge
            calc_watersum(False)
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Fehler, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>The pre-dose water typed in the chart; its run time follows as in calc_dupVentilmenge.</summary>
    Private Sub NewDiagramm_VordosMengeChanged(ByVal LabelIndex As Integer, ByVal VordosMenge As Single) Handles NewDiagramm.VordosMengeChanged
        ' Motor is set to 0 for the duration of the call because calc_dupVentilmenge acts on the
        ' group in Motor. The previous value is restored in Finally.
        Dim Gemerkt As Integer = Motor
        Try
            Motor = 0
            calc_dupVentilmenge(CInt(VordosMenge))
            ' The run time derived from the typed water is shown in seconds.
            NewDiagramm.Dia_Vordosierlaufzeit = CSng(Display_Vordosierlaufzeit / 10)
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Fehler, "", ex.Message, ex.StackTrace)
        Finally
            Motor = Gemerkt
        End Try
    End Sub

#End Region

#Region "Motoreinstellungen"

    ''' <summary>
    ''' DoEvents lets pending UI messages run before the slider value is read. Motor \ 3 turns the
    ''' group's first slot into its group index, e.g. 6 gives 2.
    ''' </summary>
    Private Sub DrehzahlExtra2_ScrollValue(ByVal sender As Object, ByVal e As System.EventArgs) Handles DrehzahlExtra2.ScrollValue
        Try
            Application.DoEvents()
            Display_Extra2Zeit(Motor \ 3) = DrehzahlExtra2.Value
            calc_DrehzahlExtra2(True)
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Fehler, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>The mocha water value of the reduction level chosen in fraMokka.</summary>
    Private Sub DrehzahlMokka_ScrollValue(ByVal sender As Object, ByVal e As System.EventArgs) Handles DrehzahlMokka.ScrollValue
        Try
            ' Display_Wasserreduzierwert, set by the option buttons below, decides which of the
            ' three mocha stores receives the value. Any other value stores nothing.
            Select Case Display_Wasserreduzierwert
                Case 1 : Display_Wasserwertmokka1 = DrehzahlMokka.Value
                Case 2 : Display_Wasserwertmokka2 = DrehzahlMokka.Value
                Case 3 : Display_Wasserwertmokka3 = DrehzahlMokka.Value
            End Select
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Fehler, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' One handler serves all three buttons. The button that loses its check also raises the event
    ''' and exits at the next line, so only the newly checked one acts.
    ''' </summary>
    Private Sub optReduzierwert1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optReduzierwert1.CheckedChanged, optReduzierwert2.CheckedChanged, optReduzierwert3.CheckedChanged
        Try
            If Not sender.Checked Then Exit Sub
            ' Senders are compared by reference. The Else branch covers optReduzierwert3.
            If sender Is optReduzierwert1 Then
                Display_Wasserreduzierwert = 1
                DrehzahlMokka.Value = Display_Wasserwertmokka1
            ElseIf sender Is optReduzierwert2 Then
                Display_Wasserreduzierwert = 2
                DrehzahlMokka.Value = Display_Wasserwertmokka2
            Else
                Display_Wasserreduzierwert = 3
                DrehzahlMokka.Value = Display_Wasserwertmokka3
            End If
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Fehler, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>The fresh brewer's times (CFS/CFT), as Display_Motorgruppe shows them, back into tenths.</summary>
    Private Sub dupVorbrühzeit_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dupVorbrühzeit.ValueChanged, dupBrühzeit.ValueChanged, dupNachblasen.ValueChanged
        Try
            ' Only edits in the focused control are stored. Values set by code, such as when
            ' Display_Motorgruppe loads a group, are not written back.
            If Not sender.Focused Then Exit Sub
            If sender Is dupVorbrühzeit Then
                ' Fixed slots: run time of slot 1, wait time of slot 3 and run time of slot 4.
                ' Seconds become tenths, e.g. 2.5 gives 25.
                Display_Laufzeit(1) = dupVorbrühzeit.Value * 10
            ElseIf sender Is dupBrühzeit Then
                Display_Wartezeit(3) = dupBrühzeit.Value * 10
            Else
                Display_Laufzeit(4) = dupNachblasen.Value * 10
            End If
            calc_watersum(False)
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Fehler, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>When the add-on frame appears it shows the add-on bits of the motor group.</summary>
    Private Sub fraZuwahl_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fraZuwahl.VisibleChanged
        Try
            ' Motor -1 means no group is selected, so the controls are left unchanged.
            If fraZuwahl.Visible And Motor <> -1 Then
                ' Bits 1, 2 and 4 of the group's add-on value drive three controls. For example, 5
                ' checks chkZuwahl and optAnpassung and leaves optOnTop unchecked.
                chkZuwahl.Checked = (Display_Zuwahl(Motor) And 1) <> 0
                ' The water frame can be edited only while add-on bit 1 is set.
                fraWasser.Enabled = chkZuwahl.Checked
                optOnTop.Checked = (Display_Zuwahl(Motor) And 2) <> 0
                optAnpassung.Checked = (Display_Zuwahl(Motor) And 4) <> 0
            End If
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Fehler, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>A click beside the add-on permission list closes it.</summary>
    Private Sub Motoreinstellungen_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Motoreinstellungen.MouseClick
        Try
            ' Unchecking chkZuwahlerlaubnis keeps the toggle consistent with the list just hidden.
            clbZuwahlen.Visible = False
            chkZuwahlerlaubnis.Checked = False
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Fehler, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>Shows the product with its quantities converted with the calibration values, or as stored.</summary>
    Private Sub chkKalibrierwerte_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkKalibrierwerte.CheckedChanged
        Try
            ' With no product selected there is nothing to reread.
            If Produktnummer = -1 Then Exit Sub
            ' Stores pending edits before Produkt_Wertelesen refills the Display_ arrays, which
            ' would otherwise discard them.
            DataSave(True)
            Produkt_Wertelesen(Produktnummer, chkKalibrierwerte.Checked)
            GetChanges()
            Build_MotorNames()
            ' Only the visible tab is refreshed. The chart is redrawn in place (Neu False) rather
            ' than rebuilt.
            If Diagramm.Visible Then
                DataForDiagramm(False)
            ElseIf Motoreinstellungen.Visible Then
                Display_Motorgruppe(Motor)
            End If
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Fehler, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>Remembers the motor group shown (Kopier_Motorgruppe) for mnuEinfügen.</summary>
    Private Sub mnuKopieren_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuKopieren.Click
        Try
            ' -1 means no group is selected, so nothing is remembered and paste stays as it was.
            If cboMotorgruppe.SelectedIndex = -1 Then Exit Sub
            ' A group index is stored here, not a slot. mnuEinfügen multiplies it by 3 for the
            ' slot arrays.
            Kopier_Motorgruppe = cboMotorgruppe.SelectedIndex
            mnuEinfügen.Enabled = True
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Fehler, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>Takes the motors, times, speeds, quantities and extras of the copied group into the group shown.</summary>
    Private Sub mnuEinfügen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuEinfügen.Click
        Try
            ' With no group shown there is no target for the paste.
            If Motor = -1 Then Exit Sub
            ' Slot arrays hold three entries per group. Pasting group 1 onto Motor 6 copies slots
            ' 3 to 5 onto 6 to 8. Copying a group onto itself changes nothing.
            For Each Feld As Array In New Array() {Display_Motornummer, Display_Wartezeit, Display_Laufzeit, Display_Drehzahl, Display_Mengenwert, Display_ExtraMenge1, Display_ExtraMenge2, Display_Zuwahl, Display_Bezeichnung, Display_Kalibrierfaktor, Display_Kalibriermenge, Display_ZweipunktKalib}
                Array.Copy(Feld, Kopier_Motorgruppe * 3, Feld, Motor, 3)
            Next
            ' These arrays hold one entry per group, so the source is the group index and the
            ' target is Motor \ 3.
            For Each Feld As Array In New Array() {Display_Extrazeit, Display_Extra2Zeit, Display_Extrazeiterlaubt, Display_ExtraProduktmenge, Display_ExtraProduktmenge2}
                Array.Copy(Feld, Kopier_Motorgruppe, Feld, Motor \ 3, 1)
            Next
            ' Names, panel and water sum are refreshed because all three depend on the copied
            ' slots.
            Build_MotorNames()
            Display_Motorgruppe(Motor)
            calc_watersum(False)
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Fehler, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>Product type from the expert menu of lblProdukttyp.</summary>
    Private Sub tsmBrüh_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmBrüh.Click, tsmInstant.Click, tsmKalt.Click
        Try
            ' Senders are compared by reference. Any other sender, tsmKalt, gives PT_COLD.
            If sender Is tsmBrüh Then
                Display_ProduktTyp = PT_BREW
            ElseIf sender Is tsmInstant Then
                Display_ProduktTyp = PT_INSTANT
            Else
                Display_ProduktTyp = PT_COLD
            End If
            ' The label shows the text of the chosen menu item.
            lblProdukttyp.Text = sender.Text
            Build_MotorNames()
            Display_Motorgruppe(Motor)
            calc_watersum(False)
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Fehler, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

#End Region

#Region "Ausdruck und Export"

    ''' <summary>
    ''' Counters are reset at the start of every print job, so a repeated print starts again from
    ''' zero.
    ''' </summary>
    Private Sub PrintDocument1_BeginPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles PrintDocument1.BeginPrint
        Try
            PrintPageNumber = 0
            PrintProductNumber = 0
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Fehler, "DruckFehler", ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Same reset for the second print document.
    ''' </summary>
    Private Sub PrintDocument2_BeginPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles PrintDocument2.BeginPrint
        Try
            PrintPageNumber = 0
            PrintProductNumber = 0
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Fehler, "DruckFehler", ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Prints the selected motor group as the panel shows it (the same frames as ExportOnExcel):
    ''' each visible frame with its times, quantities, speeds and switches.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        Try
            Dim printFont As New Font("Arial", 10)
            Dim HeadingFont As New Font("Arial", 10, FontStyle.Bold)
            Dim TitleFont As New Font("Arial", 12, FontStyle.Underline)
            Dim p1 As Single = e.MarginBounds.Left - 50
            Dim p2 As Single = p1 + 230
            Dim bott As Single = e.MarginBounds.Top - 75
            ' Zeile draws a label and, if Wert is not Nothing, a value, then moves down 15. It
            ' changes the captured bott, so every later line continues below it.
            Dim Zeile = Sub(Text As String, Wert As String, Schrift As Font)
                            e.Graphics.DrawString(Text, Schrift, Brushes.Black, p1, bott, New StringFormat)
                            If Wert IsNot Nothing Then e.Graphics.DrawString(Wert, printFont, Brushes.Black, p2, bott, New StringFormat)
                            bott += 15
                        End Sub

            PrintPageNumber += 1
            ' The title is indented 100 from the text column.
            e.Graphics.DrawString(MyResourcetext("DosierungHeader"), TitleFont, Brushes.Black, p1 + 100, bott, New StringFormat)
            bott += 30
            Zeile(Label86.Text.Trim, cboProdukt.Text.Trim, HeadingFont)
            ' SiCu machines get no water-sum line.
            If MachTyp <> MACHTYPE_DEF.MT_SiCu Then Zeile(lbWatersumText.Text.Trim, tbWatersum.Text.Trim & " " & lbWatersumUnit.Text.Trim, HeadingFont)
            Zeile(Label123.Text.Trim, cboMotorgruppe.Text.Trim, HeadingFont)
            If cbSeqIndex.Visible Then Zeile(lbSeqIndex.Text.Trim, cbSeqIndex.Text, printFont)
            bott += 15
            ' Frames are printed in this fixed order, and only the ones the panel currently shows.
            For Each Rahmen As GroupBox In New GroupBox() {fraMixer, fraVentil, fraProdukt, fraFrischbrüher, fraExtra, fraMokka, fraAllgemeinExtras, fraDruckwert1, fraDruckwert2, fraDruckwert3, fraExtrasAllgemein}
                If Rahmen.Visible Then
                    Zeile(Rahmen.Text.Trim, Nothing, HeadingFont)
                    ' Children are sorted by TabIndex so the printed order follows the tab order,
                    ' not the order they were added.
                    For Each Feld As Control In Rahmen.Controls.Cast(Of Control)().OrderBy(Function(c) c.TabIndex)
                        If Not Feld.Visible Then Continue For
                        ' Speed controls print their DefaultText with the value as a percentage.
                        If TypeOf Feld Is Drehzahl Then
                            Zeile(CType(Feld, Drehzahl).DefaultText.Trim, CType(Feld, Drehzahl).Value & " %", printFont)
                        ElseIf TypeOf Feld Is CheckBox Then
                            Zeile(Feld.Text.Trim, BooleanToString(CType(Feld, CheckBox).Checked), printFont)
                        ElseIf TypeOf Feld Is RadioButton Then
                            ' Of a radio group only the checked button is printed.
                            If CType(Feld, RadioButton).Checked Then Zeile(Feld.Text.Trim, BooleanToString(True), printFont)
                        ElseIf TypeOf Feld Is NumericUpDown Then
                            ' A bare number field prints with an empty label at the value column.
                            Zeile("", CType(Feld, NumericUpDown).Value.ToString(), printFont)
                        ElseIf TypeOf Feld Is GroupBox Then
                            ' A nested frame prints as its caption, its first number field and its
                            ' first label as the unit. Without a number field it is skipped.
                            Dim Zahlfeld As NumericUpDown = Feld.Controls.OfType(Of NumericUpDown)().FirstOrDefault()
                            Dim Einheit As Label = Feld.Controls.OfType(Of Label)().FirstOrDefault()
                            If Zahlfeld IsNot Nothing Then Zeile(Feld.Text.Trim, Zahlfeld.Value & " " & If(Einheit Is Nothing, "", Einheit.Text.Trim), printFont)
                        End If
                    Next
                    bott += 15
                End If
            Next
            ' The whole group fits one page, so printing ends after one page.
            e.HasMorePages = False
            printFont.Dispose()
            HeadingFont.Dispose()
            TitleFont.Dispose()
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Fehler, "DruckFehler", ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' The values of product Produktnummer for print and export. It is read into the Display_ arrays
    ''' for this; afterwards the product shown is read back.
    ''' </summary>
    Private Sub Export_Wertelesen(ByVal Produkt As ExportProduct, ByVal Produktnummer As Integer)
        Dim i As Integer
        Try
            ' Overwrites the Display_ arrays with the requested product; the shown product is
            ' restored at the end.
            Produkt_Wertelesen(Produktnummer, False)
            Build_MotorNames()
            With Produkt
                .ProduktTyp = Display_ProduktTyp And &HF
                ' Clones keep the exported arrays apart from the Display_ arrays, which are
                ' refilled when the shown product is read back.
                .Motornummer = CType(Display_Motornummer.Clone(), Integer())
                .Wartezeit = CType(Display_Wartezeit.Clone(), Double())
                .Laufzeit = CType(Display_Laufzeit.Clone(), Double())
                .Drehzahl = CType(Display_Drehzahl.Clone(), Integer())
                .Menge = CType(Display_Mengenwert.Clone(), Integer())
                ' Upper bound AnzMotoren gives AnzMotoren + 1 entries, matching the loop below.
                ReDim .Motorname(AnzMotoren), .ExtraDrehzahlStr(AnzMotoren), .ExtraMengeWertStr(AnzMotoren), .SeqIndex(AnzMotoren)
                For i = 0 To AnzMotoren
                    .Motorname(i) = MotorNames(i).mName
                    ' Each slot takes its group's sequence index, so slots 3, 4 and 5 all get
                    ' Display_SeqIndex(1).
                    .SeqIndex(i) = Display_SeqIndex(i \ 3)
                    ' Extra speeds and quantities exist only for product motor slots (Mod 3 = 2).
                    ' The other slots keep Nothing there.
                    If i Mod 3 = 2 Then
                        .ExtraDrehzahlStr(i) = String.Format("{0} / {1}", Display_Extrazeit(i \ 3), Display_Extra2Zeit(i \ 3))
                        ' Extra quantities are stored in tenths, so 125 prints as 12.5 in the
                        ' current culture's format.
                        .ExtraMengeWertStr(i) = String.Format("{0:0.0} / {1:0.0}", Display_ExtraMenge1(i) / 10, Display_ExtraMenge2(i) / 10)
                    End If
                Next
                .Vordosierlaufzeit = Display_Vordosierlaufzeit
                .Vordosierwassermenge = Display_Vordosierwassermenge
                .WaterSum = Display_Gesamtwassermenge
                .Druckwert1 = Display_Druckwert(0)
                .Druckwert2 = Display_Druckwert(1)
                .Druckwert3 = Display_Druckwert(2)
                .Druckwert1Str = fraDruckwert1.Text.Trim
                .Druckwert2Str = fraDruckwert2.Text.Trim
                .Druckwert3Str = fraDruckwert3.Text.Trim
                .SchwenkarmStr = fraSchwenkarmwartezeit.Text.Trim
                .Schwenkarmwartezeit = Display_Schwenkarmwartezeit
                ' CountryCode is "Englisch" only for an English UI language. Every other language
                ' gets the German texts.
                If CountryCode = "Englisch" Then
                    .MengeStr = "Quantity" : .ExtraMengeStr = "XQuantity [g]" : .VordosierStr = "Pre-dosing" : .WaterSumStr = "Total water:"
                Else
                    .MengeStr = "Menge" : .ExtraMengeStr = "XMenge [g]" : .VordosierStr = "Vordosierung" : .WaterSumStr = "Wassermenge gesamt:"
                End If
            End With
            ' The parameter hides the field, so Me.Produktnummer is the shown product. It is
            ' reread only if a product is shown and differs from the one exported.
            If Me.Produktnummer <> -1 And Me.Produktnummer <> Produktnummer Then
                Produkt_Wertelesen(Me.Produktnummer, False)
                Build_MotorNames()
            End If
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Fehler, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>The quantity of slot i as printed: product motors in g, valves in ml, none for mixers.</summary>
    Private Shared Function MengeText(ByVal Produkt As ExportProduct, ByVal i As Integer) As String
        ' Product motor quantities are in tenths of a gram (125 gives "12.5 g"), valve quantities
        ' in whole ml, and mixer slots print "---".
        If i Mod 3 = 2 Then Return String.Format("{0:0.0} g", Produkt.Menge(i) / 10)
        If i Mod 3 = 1 Then Return String.Format("{0} ml", Produkt.Menge(i))
        Return "---"
    End Function

    ''' <summary>Row YPos of the export: slot XPos with its times, speed, quantity, extras and sequence index.</summary>
    Private Sub ExportProdukt(ByVal Produkt As ExportProduct, ByVal xls As XLSheet, ByRef XPos As Integer, ByRef YPos As Integer)
        Try
            With Produkt
                ' Columns 0 to 6: name, wait and run time in seconds, speed, quantity text and the
                ' two extra strings.
                xls(YPos, 0).SetValue(.Motorname(XPos), Nothing)
                xls(YPos, 1).SetValue(.Wartezeit(XPos) / 10, Nothing)
                xls(YPos, 2).SetValue(.Laufzeit(XPos) / 10, Nothing)
                xls(YPos, 3).SetValue(.Drehzahl(XPos), Nothing)
                xls(YPos, 4).SetValue(MengeText(Produkt, XPos), Nothing)
                xls(YPos, 5).SetValue(.ExtraDrehzahlStr(XPos), Nothing)
                xls(YPos, 6).SetValue(.ExtraMengeWertStr(XPos), Nothing)
                ' The sequence column is written only for these four machine types.
                If MachTyp = MACHTYPE_DEF.MT_CVT Or MachTyp = MACHTYPE_DEF.MT_CVT_KP Or MachTyp = MACHTYPE_DEF.MT_HBU Or MachTyp = MACHTYPE_DEF.MT_HPE Then
                    xls(YPos, 7).SetValue(.SeqIndex(XPos), Nothing)
                End If
            End With
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Fehler, "ExcelFehler", ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>SielCup row: slot XPos with wait time, quantity and speed.</summary>
    Private Sub ExportProdukt_SielCup(ByVal Produkt As ExportProduct, ByVal xls As XLSheet, ByRef XPos As Integer, ByRef YPos As Integer)
        Try
            With Produkt
                ' The SielCup layout has four columns: name, wait time, quantity and speed.
                xls(YPos, 0).SetValue(.Motorname(XPos), Nothing)
                xls(YPos, 1).SetValue(.Wartezeit(XPos) / 10, Nothing)
                xls(YPos, 2).SetValue(MengeText(Produkt, XPos), Nothing)
                xls(YPos, 3).SetValue(.Drehzahl(XPos), Nothing)
            End With
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Fehler, "ExcelFehler", ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>Print row of slot i at bott, in the columns of PrintDocument2/3.</summary>
    Private Sub PrintProdukt(ByVal Produkt As ExportProduct, ByVal e As System.Drawing.Printing.PrintPageEventArgs, ByVal i As Integer, ByRef bott As Single)
        Try
            Dim printFont As New Font("Arial", 10)
            Dim p1 As Single = e.MarginBounds.Left - 50
            ' Value k is drawn at x position Spalten(k). The eighth position is used only when the
            ' sequence index is added. bott is not advanced here; the caller moves it.
            Dim Spalten() As Single = {p1, p1 + 180, p1 + 240, p1 + 300, p1 + 360, p1 + 450, p1 + 540, p1 + 660}
            Dim Werte As New List(Of String) From {Produkt.Motorname(i), String.Format("{0:0.0}", Produkt.Wartezeit(i) / 10), String.Format("{0:0.0}", Produkt.Laufzeit(i) / 10), CStr(Produkt.Drehzahl(i)), MengeText(Produkt, i), Produkt.ExtraDrehzahlStr(i), Produkt.ExtraMengeWertStr(i)}
            ' Same machine-type rule as the sequence column of ExportProdukt.
            If MachTyp = MACHTYPE_DEF.MT_CVT Or MachTyp = MACHTYPE_DEF.MT_CVT_KP Or MachTyp = MACHTYPE_DEF.MT_HBU Or MachTyp = MACHTYPE_DEF.MT_HPE Then Werte.Add(CStr(Produkt.SeqIndex(i)))
            For k As Integer = 0 To Werte.Count - 1
                e.Graphics.DrawString(Werte(k), printFont, Brushes.Black, Spalten(k), bott, New StringFormat)
            Next
            printFont.Dispose()
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Fehler, "DruckFehler", ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>SielCup print row of slot i: wait time, quantity and speed.</summary>
    Private Sub PrintProdukt_SielCup(ByVal Produkt As ExportProduct, ByVal e As System.Drawing.Printing.PrintPageEventArgs, ByVal i As Integer, ByRef bott As Single)
        Try
            Dim printFont As New Font("Arial", 10)
            Dim p1 As Single = e.MarginBounds.Left - 50
            ' Fixed offsets of 0, 180, 280 and 380 from the text column. bott is not advanced
            ' here.
            e.Graphics.DrawString(Produkt.Motorname(i), printFont, Brushes.Black, p1, bott, New StringFormat)
            e.Graphics.DrawString(String.Format("{0:0.0}", Produkt.Wartezeit(i) / 10), printFont, Brushes.Black, p1 + 180, bott, New StringFormat)
            e.Graphics.DrawString(MengeText(Produkt, i), printFont, Brushes.Black, p1 + 280, bott, New StringFormat)
            e.Graphics.DrawString(CStr(Produkt.Drehzahl(i)), printFont, Brushes.Black, p1 + 380, bott, New StringFormat)
            printFont.Dispose()
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Fehler, "DruckFehler", ex.Message, ex.StackTrace)
        End Try
    End Sub

#End Region

End Class
