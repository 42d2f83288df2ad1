' Checks the wait and run times of a motor's added selections and keeps the sequence index and the
' selection-permission bit masks of the DosierungHeiss control. The three Test_ functions take a
' motor number, find its group of three slots with Motor \ 3, and read the shared Display_ arrays
' at index group*3+slot. They return 0 when a timing rule is broken and -1 otherwise. The
' sequence-index handler stores one index per group, asking before it reuses one, and then calls
' calc_watersum. The permission checkbox builds a checked list whose positions map to bit numbers
' through SelectedIndex, and ItemCheck writes each change back to a mask through that map.
Option Strict Off
Option Explicit On
Imports FehlerMeldung

Partial Public Class DosierungHeiss
    Inherits System.Windows.Forms.UserControl


    'Testet ob eine Zuwahl LNR1 innerhalb einer anderen Dosierung liegt (1)
    'Testet ob eine Zuwahl LNR3 innerhalb der Zahnradlaufzeit liegt (2)
    'Teste ob eine Preinfusion zu lang ist Motor 4 (3)(nicht mehr getestet)
    'Teste ob Zuwahl während einer Zugabe zwischen Zahnradanfang und Ende
    '! Da Teste 1 Teste 2 überflüssig gestrichen
    '(nur sollize Teste auf die ISTZeiten angewendet, sonst geht's nicht!!!)
    'Gibt UserControl nur zurück wenn alles OK, bei allen anderen fällen " " (4) weil der Controlarray-Index mit -1 Angegeben wird

    Function Test_ZuwahlWZLZ(ByVal Motor As Integer) As Integer

        ' Returns 0 when the rule for the motor's group fails and -1 when it passes or does not
        ' apply; Motor = -1 and motors outside 3..8 (groups other than 1 and 2) fall straight
        ' through to -1.
        Try
            Dim AnzPhasen, Anzahl, i As Integer
            Dim ZuwGrp, AnrGrp As Integer
            Dim ZuwStart, ZuwEnde As Integer
            ' Six rows of start/end pairs, one per phase group 0..5; only groups 0, 3, 4 and 5 can
            ' fill a row, so at most four rows are written here.
            Dim Intervals(5, 1) As Integer
            Dim Ergebnis As Integer
            ' -1 is the pass value; a branch that detects a conflict sets 0.
            Ergebnis = -1
            ' Lets pending window messages run before the Display_ arrays are read.
            Application.DoEvents()

            'die ersten drei sind ausgebucht
            If Motor <> -1 Then

                ' Three motor slots form one group, so motors 3..5 give group 1 and motors 6..8
                ' give group 2; the value is scaled back to the group's first slot below.
                ZuwGrp = (Motor \ 3)
                If ZuwGrp = 1 Or ZuwGrp = 2 Then

                    ' 181099 TESTE1
                    'Testet ob eine Zuwahl LNR1 innerhalb einer anderen Dosierung liegt
                    ZuwGrp = ZuwGrp * 3
                    ' Product types 0, 16 and 32 skip the containment test and use the Else
                    ' branch, which has the preinfusion and end-time rules.
                    If Display_ProduktTyp <> 0 And Display_ProduktTyp <> 16 And Display_ProduktTyp <> 32 Then
                        ' Both slot +1 and slot +2 must hold a real motor; if either is WV_DUMMY,
                        ' nothing is tested and the result stays -1.
                        If Display_Motornummer(ZuwGrp + 1) <> WV_DUMMY And Display_Motornummer(ZuwGrp + 2) <> WV_DUMMY Then 'Lnr 1 muss geprüft werden
                            ZuwStart = CInt(Display_Wartezeit(ZuwGrp + 1))
                            ' The selection runs from its wait time to wait plus run time, for
                            ' example wait 10 and run 5 give 10..15.
                            ZuwEnde = CInt(ZuwStart + Display_Laufzeit(ZuwGrp + 1))
                            init_calcintervals(Intervals)
                            Anzahl = 0
                            ' Groups 1 and 2 are the selection groups themselves, so they are left
                            ' out of the intervals they are compared against.
                            For AnzPhasen = 0 To 5
                                If AnzPhasen <> 1 And AnzPhasen <> 2 Then
                                    AnrGrp = AnzPhasen * 3
                                    ' A group adds an interval only if both of its slots are real
                                    ' motors and its run time is positive; rows left unfilled keep
                                    ' what init_calcintervals set.
                                    If Display_Motornummer(AnrGrp + 1) <> WV_DUMMY And Display_Motornummer(AnrGrp + 2) <> WV_DUMMY Then
                                        If Display_Laufzeit(AnrGrp + 1) > 0 Then
                                            Intervals(Anzahl, 0) = CInt(Display_Wartezeit(AnrGrp + 1))
                                            Intervals(Anzahl, 1) = Intervals(Anzahl, 0) + Display_Laufzeit(AnrGrp + 1)
                                            Anzahl = Anzahl + 1
                                        End If
                                    End If
                                End If
                            Next

                            ' The rows are processed by calcintervals before the containment scan,
                            ' which reads all six rows.
                            calcintervals(Intervals)
                            Ergebnis = 0
                            For i = 0 To 5
                                ' Passes only when the selection lies wholly inside one row, for
                                ' example 12..14 inside 10..15; an overlap that reaches past
                                ' either end leaves the result at 0.
                                If ZuwStart >= Intervals(i, 0) And ZuwEnde <= Intervals(i, 1) Then
                                    Ergebnis = -1
                                    Exit For
                                End If

                            Next

                        End If
                    Else

                        'Teste ob eine Preinfusion zu lang ist Motor 4
                        If ZuwGrp = 3 Then
                            ' The returned position picks the branch: 3, 4 or 5 names the group to
                            ' compare against, and 8 leads to the end-time limit below.
                            ZuwGrp = CalcBrewer_PositionZuwahl1()
                            If ZuwGrp = 3 Or ZuwGrp = 4 Or ZuwGrp = 5 Then
                                ' Turns the group number into its first slot, so 3, 4, 5 become 9,
                                ' 12, 15 and the compared slot is 10, 13 or 16.
                                ZuwGrp = ZuwGrp * 3

                                ' A target group whose slot +2 holds MTP_WEISSER or MTP_TOPPING is
                                ' not compared, and the result stays -1.
                                If Display_Motornummer(ZuwGrp + 2) <> MTP_WEISSER Then
                                    If Display_Motornummer(ZuwGrp + 2) <> MTP_TOPPING Then

                                        ' Slot 7 (group 2, slot 1) is compared with the target's
                                        ' slot 1 in the two tests below.
                                        AnzPhasen = 6
                                        ' Fails if slot 7 starts before the target or ends after
                                        ' it, so slot 7 must lie within the target's
                                        ' wait..wait+run window; for example, target 5..20 and
                                        ' slot 7 at 8..22 give 0.
                                        If Display_Wartezeit(AnzPhasen + 1) < Display_Wartezeit(ZuwGrp + 1) Then Ergebnis = 0
                                        If Display_Wartezeit(AnzPhasen + 1) + Display_Laufzeit(AnzPhasen + 1) > Display_Wartezeit(ZuwGrp + 1) + Display_Laufzeit(ZuwGrp + 1) Then
                                            Ergebnis = 0
                                        End If
                                    End If
                                End If


                            Else
                                'teste ob eine Zuwahl während einer Zugabe liegt (bzw. überlappt)
                                'in Phase 3

                                'KAKAO freischalten 170300
                                'start suchen
                                If ZuwGrp = 8 Then
                                    ZuwGrp = 6
                                    ' The limit uses floating division and CInt rounding; for
                                    ' example, Laufzeit(1) = 20 gives 560/13 - 14 ≈ 29.08 → 29, so
                                    ' slot 7 ending at 30 gives 0.
                                    If CInt(Display_Wartezeit(ZuwGrp + 1) + Display_Laufzeit(ZuwGrp + 1)) > CInt(Display_Laufzeit(1) * 28 / 13 - 14) Then
                                        Ergebnis = 0
                                    End If
                                End If
                            End If

                        Else
                            'HWasser
                            If ZuwGrp = 6 Then
                                ' Motor group 2 uses the second position lookup, and only position
                                ' 8 has a rule here: the same end-time limit on slot 7 as above.
                                ZuwGrp = CalcBrewer_PositionZuwahl2()
                                If ZuwGrp = 8 Then
                                    ZuwGrp = 6
                                    If CInt(Display_Wartezeit(ZuwGrp + 1) + Display_Laufzeit(ZuwGrp + 1)) > CInt(Display_Laufzeit(1) * 28 / 13 - 14) Then
                                        Ergebnis = 0
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            End If
            ' If an exception is caught, the function reports a warning and reaches End Function
            ' with the Integer default 0, the same value as a failed check.
            Return Ergebnis
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Warning, "", ex.Message, ex.StackTrace)
        End Try
    End Function


    ''' <summary>
    ''' For product types 0, 16 and 32 and motor group 2 (motors 6..8), returns 0 when position
    ''' lookup 2 gives 8 and slot 7's run time is over 40; otherwise -1.
    ''' </summary>
    Function Test_BrewZuwahlMax(ByVal Motor As Integer) As Integer

        Try

            Dim Ergebnis As Integer
            Dim ZuwahlGrp As Integer
            Ergebnis = -1
            Application.DoEvents()
            ' Integer division followed by multiplication rounds the motor down to its group's
            ' first slot, for example motor 7 → 6.
            ZuwahlGrp = Motor \ 3
            ZuwahlGrp = (ZuwahlGrp * 3)
            If Display_ProduktTyp = 0 Or Display_ProduktTyp = 16 Or Display_ProduktTyp = 32 Then
                If ZuwahlGrp = 6 Then 'Hwasser
                    ZuwahlGrp = CalcBrewer_PositionZuwahl2()
                    If ZuwahlGrp = 8 Then
                        If Display_Laufzeit(7) > 40 Then
                            Ergebnis = 0
                        End If
                    End If
                End If
            End If
            Return Ergebnis
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Warning, "", ex.Message, ex.StackTrace)
        End Try
    End Function

    ''' <summary>
    ''' Same pattern as Test_BrewZuwahlMax but for motor group 1 (motors 3..5) and lookup 1: with
    ''' position 8, a run time in slot 4 (3+1) above 50 gives 0.
    ''' </summary>
    Function Test_Preinfusion(ByVal Motor As Integer) As Integer
        Try
            Dim Ergebnis As Integer
            Dim ZuwahlGrp As Integer
            Ergebnis = -1
            Application.DoEvents()
            ZuwahlGrp = Motor \ 3
            ZuwahlGrp = (ZuwahlGrp * 3)
            If Display_ProduktTyp = 0 Or Display_ProduktTyp = 16 Or Display_ProduktTyp = 32 Then
                If ZuwahlGrp = 3 Then
                    ZuwahlGrp = CalcBrewer_PositionZuwahl1()
                    If ZuwahlGrp = 8 Then
                        If Display_Laufzeit(4) > 50 Then
                            Ergebnis = 0
                        End If
                    End If
                End If
            End If
            Return Ergebnis
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Warning, "", ex.Message, ex.StackTrace)
        End Try
    End Function

    ''' <summary>
    ''' Motor here is the control's current motor, not a parameter; the selected index is stored per
    ''' group, Display_SeqIndex(Motor \ 3).
    ''' </summary>
    Private Sub cbSeqIndex_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbSeqIndex.SelectedValueChanged
        Dim i, k As Integer
        Try

            If Motor <> -1 Then
                ' For machine types MT_CVT_KP and MT_HPE, duplicates are checked only for groups
                ' other than 1 and 2, and groups 1 and 2 are stored directly; MT_CVT always stores
                ' directly; other machine types store nothing.
                If MachTyp = MACHTYPE_DEF.MT_CVT_KP Or MachTyp = MACHTYPE_DEF.MT_HPE Then
                    i = Motor \ 3
                    If i <> 1 And i <> 2 Then
                        ' The own group's entry differs from the new index, so it can never match
                        ' in the loop below.
                        If Display_SeqIndex(Motor \ 3) <> cbSeqIndex.SelectedIndex Then
                            ' Groups 1 and 2 are excluded from the duplicate search as well; the
                            ' first duplicate found ends the loop.
                            For k = 0 To AnzMotorgruppen
                                If Display_SeqIndex(k) = cbSeqIndex.SelectedIndex And (k <> 1 And k <> 2) Then
                                    ' Only the "Deutsch" and "Englisch" country codes prompt; with
                                    ' any other code a duplicate is skipped, the loop runs to its
                                    ' end, and the index is stored below without asking.
                                    If CountryCode = "Deutsch" Then
                                        If MyMsg("Sequenzindex bereits vergeben, möchten Sie diesen trotzdem verwenden?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical) = MsgBoxResult.Yes Then
                                            Display_SeqIndex(Motor \ 3) = cbSeqIndex.SelectedIndex
                                            Exit For
                                        Else
                                            ' Restores the stored index to the combo, which raises
                                            ' this handler again; the value then equals the stored
                                            ' one, so that pass changes nothing.
                                            cbSeqIndex.SelectedIndex = Display_SeqIndex(Motor \ 3)
                                            Exit For
                                        End If
                                    ElseIf CountryCode = "Englisch" Then
                                        If MyMsg("Sequenzindex were choice again, to you want do use it?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical) = MsgBoxResult.Yes Then
                                            Display_SeqIndex(Motor \ 3) = cbSeqIndex.SelectedIndex
                                            Exit For
                                        Else
                                            cbSeqIndex.SelectedIndex = Display_SeqIndex(Motor \ 3)
                                            Exit For
                                        End If
                                    End If
                                End If
                            Next
                            ' After a full loop without Exit For, k is AnzMotorgruppen + 1, which
                            ' means nothing was accepted or rejected, so the new index is stored.
                            If k = AnzMotorgruppen + 1 Then 'bei der letzen Prüfung keine Übereinstimmung gefunden
                                Display_SeqIndex(Motor \ 3) = cbSeqIndex.SelectedIndex
                            End If
                        End If
                    Else
                        ' 110800
                        Display_SeqIndex(Motor \ 3) = cbSeqIndex.SelectedIndex
                    End If
                ElseIf MachTyp = MACHTYPE_DEF.MT_CVT Then
                    Display_SeqIndex(Motor \ 3) = cbSeqIndex.SelectedIndex
                End If
            End If
            ' Runs on every change, including when Motor is -1 or nothing was stored.
            calc_watersum(False)

        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Warning, "", ex.Message, ex.StackTrace)
        End Try
    End Sub


    Private Sub chkZuwahlerlaubniss_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkZuwahlerlaubnis.Click
        Try
            ' The list's visibility follows the checkbox; it is rebuilt only when it becomes
            ' visible.
            clbZuwahlen.Visible = chkZuwahlerlaubnis.Checked
            If clbZuwahlen.Visible Then
                Dim Count, Anz, k As Integer
                Dim Bez() As String

                ' SelectedIndex maps each visible list position to its label's position in Bez,
                ' which is also the bit number passed to Werte.
                clbZuwahlen.Items.Clear()
                SelectedIndex.Clear()
                Bez = Nothing
                If MachTyp = MACHTYPE_DEF.MT_HPE Then
                    ' Each label table is indexed by bit number, and empty strings mark bits with
                    ' no selection; for example, "Topping" at position 2 becomes list item 0,
                    ' which maps to bit 2.
                    clbZuwahlen.Size = New System.Drawing.Size(clbZuwahlen.Width, 210)
                    If PiaTyp = Piacere_Typen.Pia_SiamonieSmart Then
                        If CountryCode = "Deutsch" Then
                            Bez = New String() {"", "", "Topping", "Milch", "Kakao", "", "", "", "", "", "", "nur Frischmilch", "", "Doppeltasse", "", "Start direkt", "", "Zucker steppen", "Weisser steppen", "Grosse/Kleine Portion", "", "Premium", "Zucker", "Weisser", "Stärker", "", "Kanne", "Schwächer", "Start", ""}
                        Else
                            Bez = New String() {"", "", "Topping", "milk", "cocoa", "", "", "", "", "", "", "Only fresh milk", "", "Double cup", "", "Start directly", "", "More sugar", "More whitener", "Big/small cup", "", "Premium", "Sugar", "Whitener", "Stronger", "", "Pot", "Weaker", "start", ""}
                        End If

                    Else
                        If CountryCode = "Deutsch" Then
                            Bez = New String() {"", "", "Topping", "Milch", "Kakao", "", "", "", "", "", "", "nur Frischmilch", "", "Doppeltasse", "", "Start direkt", "", "", "", "Grosse/Kleine Portion", "", "Premium", "", "Frischmilch1", "", "", "Stärker", "", "Kanne", "Schwächer", "Start", ""}
                        Else
                            Bez = New String() {"", "", "Topping", "milk", "cocoa", "", "", "", "", "", "", "Only fresh milk", "", "Double cup", "", "Start directly", "", "", "", "Big/small cup", "", "Premium", "", "Fresh milk1", "", "", "Stronger", "", "Pot", "Weaker", "start", ""}
                        End If
                    End If
                ElseIf (MachTyp = MACHTYPE_DEF.MT_CIS) Or _
                       (MachTyp = MACHTYPE_DEF.MT_CVS) Or _
                       (MachTyp = MACHTYPE_DEF.MT_CVS_TS01) Then
                    clbZuwahlen.Size = New System.Drawing.Size(clbZuwahlen.Width, 210)
                    If CountryCode = "Deutsch" Then
                        Bez = New String() {"Mokkazuwahl", "Zucker steppen", "Weisser steppen", "Grosse/Kleine Portion", "Zuckerabwahl", "", "Umschaltung2", "", "Zucker", "Weisser", "Stärker", "Stick", "", "Schwächer", "Start", "Becher Storno"}

                    Else
                        Bez = New String() {"Mocha coffee addition", "More sugar", "More whitener", "Big/small cup", "Sugar deselection", "", "Switching2", "", "Sugar", "Whitener", "Stronger", "Stick", "", "Weaker", "Start", "Mug deletion"}
                    End If
                End If
                ' Machine types without a table leave Bez as Nothing, so the list is shown empty.
                If Not IsNothing(Bez) Then
                    Count = 0
                    Anz = Bez.Length - 1
                    For k = 0 To Anz
                        If Bez(k) <> String.Empty Then
                            clbZuwahlen.Items.Add(Bez(k))
                            ' The mapping is added before SetItemChecked, because setting the
                            ' check raises ItemCheck, which looks the item up in SelectedIndex.
                            SelectedIndex.Add(Count, k)
                            If Not IsNothing(Display_ZuwahlerlaubnisLow) Then

                                ' Bits 0..15 are read from the low mask and higher bits from
                                ' Display_Zuwahlerlaubnis; the MT_CIS/MT_CVS tables have exactly
                                ' 16 entries, so they only use bits 0..15.
                                If k <= 15 Then
                                    clbZuwahlen.SetItemChecked(Count, CBool(Display_ZuwahlerlaubnisLow And Werte(k)))
                                Else
                                    clbZuwahlen.SetItemChecked(Count, CBool(Display_Zuwahlerlaubnis And Werte(k)))
                                End If

                            Else
                                clbZuwahlen.SetItemChecked(Count, CBool(Display_Zuwahlerlaubnis And Werte(k)))
                            End If
                            Count += 1
                        End If
                    Next
                End If

                clbZuwahlen.BringToFront()
            End If
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Warning, "", ex.Message, ex.StackTrace)
        End Try
    End Sub
    ''' <summary>
    ''' Runs before the check state changes, so it acts on e.NewValue rather than the list's current
    ''' state.
    ''' </summary>
    Private Sub clbZuwahlen_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles clbZuwahlen.ItemCheck
        Dim Value As Integer
        Try
            ' Converts the list position back to its bit number and that bit's mask value.
            Value = Werte(SelectedIndex.Item(e.Index))
            ' Uses the same split as when the list is built: bits up to 15 change the low mask,
            ' and the rest change Display_Zuwahlerlaubnis; setting a bit uses Or, and clearing it
            ' uses And Not.
            If SelectedIndex.Item(e.Index) <= 15 Then
                If e.NewValue = CheckState.Checked Then
                    Display_ZuwahlerlaubnisLow = Display_ZuwahlerlaubnisLow Or Value
                Else
                    Display_ZuwahlerlaubnisLow = Display_ZuwahlerlaubnisLow And Not Value
                End If
            Else

                If e.NewValue = CheckState.Checked Then
                    Display_Zuwahlerlaubnis = Display_Zuwahlerlaubnis Or Value
                Else
                    Display_Zuwahlerlaubnis = Display_Zuwahlerlaubnis And Not Value
                End If
            End If
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Warning, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Leaving the list does nothing; it is hidden again by the checkbox Click handler when the box
    ''' is unchecked.
    ''' </summary>
    Private Sub clbZuwahlen_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles clbZuwahlen.MouseLeave
        Try

        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Warning, "", ex.Message, ex.StackTrace)
        End Try
    End Sub
End Class
