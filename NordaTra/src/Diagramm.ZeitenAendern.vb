' Handles edits on the diagram's 27 timing-bar labels and turns them into stored times.
' ChangeLaufzeit and ChangeWartezeit open a Werte dialog at the mouse, seeded with the bar width
' divided by the scale varifx. They write the confirmed value into Dia_Laufzeit, Dia_Wartezeit or
' Dia_Vordosierlaufzeit, and ChangeWidth does the same live while a bar edge is dragged. After
' storing, the handlers call PrüfeMaxWidth and raise ValueChanged or VordosLZChanged so listeners
' pick up the new times. On the listed machine types the dialogs keep bar 7 within Dia_Laufzeit(1)
' and, after a brewer edit, shorten it in 0.1 s steps.
Imports FehlerMeldung

Partial Public Class Diagramm
    Inherits System.Windows.Forms.UserControl

    'Verwaltung Label mit Eigenschaften Laufzeit
    Private Sub newLabel1_ChangeLaufzeit(ByVal sender As Object) Handles newLabel1.ChangeLaufzeit, newLabel2.ChangeLaufzeit, newLabel3.ChangeLaufzeit, _
        newLabel4.ChangeLaufzeit, newLabel5.ChangeLaufzeit, newLabel6.ChangeLaufzeit, newLabel7.ChangeLaufzeit, _
        newLabel8.ChangeLaufzeit, newLabel9.ChangeLaufzeit, newLabel10.ChangeLaufzeit, newLabel11.ChangeLaufzeit, _
        newLabel12.ChangeLaufzeit, newLabel13.ChangeLaufzeit, newLabel14.ChangeLaufzeit, newLabel15.ChangeLaufzeit, _
        newLabel16.ChangeLaufzeit, newLabel17.ChangeLaufzeit, newLabel18.ChangeLaufzeit, newLabel19.ChangeLaufzeit, _
        newLabel20.ChangeLaufzeit, newLabel21.ChangeLaufzeit, newLabel22.ChangeLaufzeit, newLabel23.ChangeLaufzeit, _
        newLabel24.ChangeLaufzeit, newLabel25.ChangeLaufzeit, newLabel26.ChangeLaufzeit, newLabel27.ChangeLaufzeit
        ' Reacts only when the sender reports IsChanged. The dialog shows the bar width converted
        ' back to seconds (width / varifx, e.g. 150 px at varifx 10 gives 15.0). Any exception,
        ' including a failed conversion, is reported as WertFalsch instead of leaving the event
        ' handler.
        Try


            If sender.IsChanged = True Then
                Dim dlgwert As New Werte
                ' The caption is the menu text up to its first space plus a colon. Text without a
                ' space makes IndexOf return -1, so Substring throws and the Catch below reports
                ' it.
                dlgwert.lblBezeichnung.Text = sender.cmnLaufzeit.Text.Substring(0, sender.cmnLaufzeit.Text.IndexOf(" ")).Trim & ":"
                dlgwert.dupWert.Value = sender.lblLaufzeit.Width / varifx

                If sender.IsFlowmeter = True Then
                    dlgwert.lblAnhang.Text = ""
                    ' Only instant, non-milk, non-steam flowmeter bars with Index 1 get a
                    ' converted value. Other flowmeter bars keep width / varifx from above, just
                    ' without the unit.
                    If sender.Index = 1 And sender.IsInstant = True And sender.IsFrischMilch = False And sender.IsDampf = False Then
                        If MachTyp = MACHTYPE_DEF.MT_CVT Or MachTyp = MACHTYPE_DEF.MT_CVT_KP Or MachTyp = MACHTYPE_DEF.MT_HBU Then
                            dlgwert.dupWert.Value = (sender.lblLaufzeit.Width / FLOWMETER_FAKTOR) / varifx
                        ElseIf MachTyp = MACHTYPE_DEF.MT_HPE Then
                            If Dia_Ventillaufzeiten.Count > 0 Then
                                Dim ind As Integer = Dia_Motornummer(sender.TabIndex)
                                ' HPE scales by the valve run time of this bar's motor, e.g. width
                                ' 200, varifx 10 and valve time 50 give (20 * 5) / 20 = 5.
                                dlgwert.dupWert.Value = ((sender.lblLaufzeit.Width / varifx) * (Dia_Ventillaufzeiten(ind) / 10)) / 20
                            Else
                                ' Without valve data, HPE falls back to the plain flowmeter
                                ' factor, as the remaining machine types do below.
                                dlgwert.dupWert.Value = (sender.lblLaufzeit.Width / FLOWMETER_FAKTOR) / varifx
                            End If
                        Else
                            dlgwert.dupWert.Value = (sender.lblLaufzeit.Width / FLOWMETER_FAKTOR) / varifx
                        End If
                    End If
                Else
                    dlgwert.lblAnhang.Text = "s"
                End If

                dlgwert.dupWert.DecimalPlaces = 1
                dlgwert.dupWert.Increment = 0.1
                ' Location is honoured only because StartPosition is set to Manual before
                ' ShowDialog, so the dialog opens at the cursor.
                dlgwert.Location = Control.MousePosition


                dlgwert.StartPosition = FormStartPosition.Manual
                If dlgwert.ShowDialog() = DialogResult.OK Then
                    Dim zeit As Single
                    zeit = Convert.ToSingle(dlgwert.ReturnWert)
                    ' For bar 7 on these machine types, its end (wait plus run) may not pass
                    ' Dia_Laufzeit(1). For example, Dia_Laufzeit(1)=10, wait 3 and entered 8 would
                    ' end at 11, so 7 is stored.
                    If sender.tabindex = 7 Then
                        If MachTyp = MACHTYPE_DEF.MT_CVS Or MachTyp = MACHTYPE_DEF.MT_CVS_TS01 Or MachTyp = MACHTYPE_DEF.MT_CVT Or _
                            MachTyp = MACHTYPE_DEF.MT_CVT_KP Or MachTyp = MACHTYPE_DEF.MT_HBU Or MachTyp = MACHTYPE_DEF.MT_HPE Then
                            If Dia_Laufzeit(1) < Dia_Wartezeit(sender.tabindex) + zeit Then
                                zeit = Dia_Laufzeit(1) - Dia_Wartezeit(sender.tabindex)
                            End If
                        End If
                    End If
                    Dia_Laufzeit(sender.tabindex) = zeit

                    PrüfeMaxWidth()

                    RaiseEvent ValueChanged(sender.tabindex, sender.index, sender.produktindex, Dia_Wartezeit(sender.tabindex), Dia_Laufzeit(sender.tabindex))

                    'Abstimmung Brüher mit Füllventil
                    If MachTyp = MACHTYPE_DEF.MT_CVS Or MachTyp = MACHTYPE_DEF.MT_CVS_TS01 Or MachTyp = MACHTYPE_DEF.MT_CVT Or _
                        MachTyp = MACHTYPE_DEF.MT_CVT_KP Or MachTyp = MACHTYPE_DEF.MT_HBU Or MachTyp = MACHTYPE_DEF.MT_HPE Then
                        ' A brewer edit shortens bar 7's run time in 0.1 s steps until the
                        ' brewer's run time exceeds bar 7's end (Dia_Wartezeit(7) +
                        ' Dia_Laufzeit(7)). For example, brewer 10, wait 3 and run 7.05 go to
                        ' 6.95, since 9.95 < 10. Bar 7 is reported only when a step was taken.
                        If sender.IsBrüher = True Then
                            If Dia_Laufzeit(sender.tabindex) <= Dia_Wartezeit(7) + Dia_Laufzeit(7) Then
' The GoTo loop always takes at least one step, because the If above already found the overlap.
Simple3:                        Dia_Laufzeit(7) = Dia_Laufzeit(7) - 0.1
                                If Dia_Laufzeit(sender.tabindex) <= Dia_Wartezeit(7) + Dia_Laufzeit(7) Then
                                    GoTo Simple3
                                End If
                                RaiseEvent ValueChanged(7, 2, 2, Dia_Wartezeit(7), Dia_Laufzeit(7))
                            End If
                        End If
                    End If

                End If
            End If
            ' Lets pending window messages run before the handler returns.
            Application.DoEvents()
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Fehler, "WertFalsch", ex.Message, ex.StackTrace)
        End Try
    End Sub

    'Verwaltung Label mit Eigenschaften Wartezeit
    Private Sub newLabel1_ChangeWartezeit(ByVal sender As Object) Handles newLabel1.ChangeWartezeit, newLabel2.ChangeWartezeit, _
        newLabel3.ChangeWartezeit, newLabel4.ChangeWartezeit, newLabel5.ChangeWartezeit, _
        newLabel6.ChangeWartezeit, newLabel7.ChangeWartezeit, newLabel8.ChangeWartezeit, _
        newLabel9.ChangeWartezeit, newLabel10.ChangeWartezeit, newLabel11.ChangeWartezeit, _
        newLabel12.ChangeWartezeit, newLabel13.ChangeWartezeit, newLabel14.ChangeWartezeit, _
        newLabel15.ChangeWartezeit, newLabel16.ChangeWartezeit, newLabel17.ChangeWartezeit, _
        newLabel18.ChangeWartezeit, newLabel19.ChangeWartezeit, newLabel20.ChangeWartezeit, _
        newLabel21.ChangeWartezeit, newLabel22.ChangeWartezeit, newLabel23.ChangeWartezeit, _
        newLabel24.ChangeWartezeit, newLabel25.ChangeWartezeit, newLabel26.ChangeWartezeit, _
        newLabel27.ChangeWartezeit
        ' Same dialog flow as ChangeLaufzeit, but always in seconds and without flowmeter scaling.
        ' A Vorbrühzeit label edits the pre-dosing time instead of its wait time.
        Try
            If sender.IsChanged = True Then
                Dim dlgwert As New Werte
                dlgwert.lblBezeichnung.Text = sender.cmnWartezeit.Text.Substring(0, sender.cmnWartezeit.Text.IndexOf(" ")).Trim & ":"
                dlgwert.lblAnhang.Text = "s"
                dlgwert.dupWert.Value = sender.lblWartezeit.Width / varifx

                dlgwert.dupWert.DecimalPlaces = 1
                dlgwert.dupWert.Increment = 0.1
                dlgwert.Location = Control.MousePosition


                dlgwert.StartPosition = FormStartPosition.Manual
                If dlgwert.ShowDialog() = DialogResult.OK Then
                    Dim zeit As Single
                    zeit = Convert.ToSingle(dlgwert.ReturnWert)
                    If sender.tabindex = 7 Then
                        If MachTyp = MACHTYPE_DEF.MT_CVS Or MachTyp = MACHTYPE_DEF.MT_CVS_TS01 Or MachTyp = MACHTYPE_DEF.MT_CVT Or _
                            MachTyp = MACHTYPE_DEF.MT_CVT_KP Or MachTyp = MACHTYPE_DEF.MT_HBU Or MachTyp = MACHTYPE_DEF.MT_HPE Then
                            ' For bar 7 the wait is capped so that Dia_Laufzeit(7) + wait does not
                            ' pass Dia_Laufzeit(1). For example, run 4, Dia_Laufzeit(1)=10 and
                            ' entered 8 give 12, so 6 is used.
                            If Dia_Laufzeit(1) < Dia_Laufzeit(sender.tabindex) + zeit Then
                                zeit = Dia_Laufzeit(1) - Dia_Laufzeit(sender.tabindex)
                            End If
                        End If
                    End If
                    ' The pre-dosing path raises VordosLZChanged and leaves at once, so it skips
                    ' ValueChanged, the bar-7 adjustment and Application.DoEvents.
                    If sender.IsVorbrühzeit Then
                        Dia_Vordosierlaufzeit = zeit
                        PrüfeMaxWidth()
                        RaiseEvent VordosLZChanged(sender.tabindex, Dia_Vordosierlaufzeit)
                        Exit Sub

                    Else
                        Dia_Wartezeit(sender.tabindex) = zeit
                    End If
                    PrüfeMaxWidth()
                    RaiseEvent ValueChanged(sender.tabindex, sender.index, sender.produktindex, Dia_Wartezeit(sender.tabindex), Dia_Laufzeit(sender.tabindex))

                    'Abstimmung Brüher mit Füllventil
                    If MachTyp = MACHTYPE_DEF.MT_CVS Or MachTyp = MACHTYPE_DEF.MT_CVS_TS01 Or MachTyp = MACHTYPE_DEF.MT_CVT Or _
                        MachTyp = MACHTYPE_DEF.MT_CVT_KP Or MachTyp = MACHTYPE_DEF.MT_HBU Or MachTyp = MACHTYPE_DEF.MT_HPE Then
                        If sender.IsBrüher = True Then
                            ' As in ChangeLaufzeit, the test compares the brewer's run time with
                            ' bar 7's end; the wait just stored does not enter it.
                            If Dia_Laufzeit(sender.tabindex) <= Dia_Wartezeit(7) + Dia_Laufzeit(7) Then
Simple2:                        Dia_Laufzeit(7) = Dia_Laufzeit(7) - 0.1
                                If Dia_Laufzeit(sender.tabindex) <= Dia_Wartezeit(7) + Dia_Laufzeit(7) Then
                                    GoTo Simple2
                                End If
                                RaiseEvent ValueChanged(7, 2, 2, Dia_Wartezeit(7), Dia_Laufzeit(7))
                            End If
                        End If
                    End If

                End If
            End If
            Application.DoEvents()
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Fehler, "WertFalsch", ex.Message, ex.StackTrace)
        End Try

    End Sub

    'Verwaltung Label beim Ziehen der Balkenkante: Breite in Zeit umrechnen und speichern
    Private Sub newLabel1_ChangeWidth(ByVal sender As Object, ByVal ChangeSender As Object, ByVal Width As Integer) Handles newLabel1.ChangeWidth, newLabel2.ChangeWidth, newLabel3.ChangeWidth, _
        newLabel4.ChangeWidth, newLabel5.ChangeWidth, newLabel6.ChangeWidth, newLabel7.ChangeWidth, _
        newLabel8.ChangeWidth, newLabel9.ChangeWidth, newLabel10.ChangeWidth, newLabel11.ChangeWidth, _
        newLabel12.ChangeWidth, newLabel13.ChangeWidth, newLabel14.ChangeWidth, newLabel15.ChangeWidth, _
        newLabel16.ChangeWidth, newLabel17.ChangeWidth, newLabel18.ChangeWidth, newLabel19.ChangeWidth, _
        newLabel20.ChangeWidth, newLabel21.ChangeWidth, newLabel22.ChangeWidth, newLabel23.ChangeWidth, _
        newLabel24.ChangeWidth, newLabel25.ChangeWidth, newLabel26.ChangeWidth, newLabel27.ChangeWidth
        ' Runs on each width change while a bar edge is dragged, with ChangeSender telling which
        ' inner label moved. Unlike the dialogs, it applies no bar-7 cap and no brewer adjustment.
        Try
            Dim zeit As Single = Width / varifx
            ' A run-time edge is stored in Dia_Laufzeit. Any other edge goes to the pre-dosing
            ' time on Vorbrühzeit labels and to the wait time otherwise.
            If ChangeSender Is sender.lblLaufzeit Then
                ' Same conversion as the Laufzeit dialog for flowmeter impulse bars.
                If sender.IsFlowmeter = True And sender.Index = 1 And sender.IsInstant = True And sender.IsFrischMilch = False And sender.IsDampf = False Then
                    ' Same outcomes as the dialog: HPE with valve data uses the motor's valve
                    ' time, and every other case of this bar divides by FLOWMETER_FAKTOR.
                    If MachTyp = MACHTYPE_DEF.MT_HPE And Dia_Ventillaufzeiten.Count > 0 Then
                        zeit = ((Width / varifx) * (Dia_Ventillaufzeiten(Dia_Motornummer(sender.TabIndex)) / 10)) / 20
                    Else
                        zeit = (Width / FLOWMETER_FAKTOR) / varifx
                    End If
                End If
                Dia_Laufzeit(sender.TabIndex) = zeit
            ElseIf sender.IsVorbrühzeit Then
                Dia_Vordosierlaufzeit = zeit
                RaiseEvent VordosLZChanged(sender.TabIndex, Dia_Vordosierlaufzeit)
            Else
                Dia_Wartezeit(sender.TabIndex) = zeit
            End If

            ' Shows the value beside the dragged edge; ChangeEnde hides it again.
            myTextlabel.Text = String.Format("{0:0.0}", zeit)
            ' x = sender.Left + ChangeSender.Left + Width puts the text at the dragged edge (e.g.
            ' 100 + 20 + 50 = 170), and y sits one text height above the bar.
            myTextlabel.Location = New Point(sender.Left + ChangeSender.Left + Width, sender.Top - myTextlabel.Height)
            myTextlabel.Visible = True
            myTextlabel.BringToFront()

            ' Pre-dosing edges are reported only through VordosLZChanged above; all other edges go
            ' through ValueChanged.
            If ChangeSender Is sender.lblLaufzeit Or Not sender.IsVorbrühzeit Then
                RaiseEvent ValueChanged(sender.TabIndex, sender.Index, sender.ProduktIndex, Dia_Wartezeit(sender.TabIndex), Dia_Laufzeit(sender.TabIndex))
            End If
            ' SetValueForLabel receives the bar's Dia_Menge entry, and PrüfeMaxWidth runs after
            ' it.
            SetValueForLabel(sender, Dia_Menge(sender.TabIndex))
            PrüfeMaxWidth()
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Fehler, "WertFalsch", ex.Message, ex.StackTrace)
        End Try
    End Sub

    'Nach dem Zurücksetzen einer Wartezeit alle Labels neu anordnen
    Private Sub newLabel1_NewResize() Handles newLabel1.NewResize, newLabel2.NewResize, newLabel3.NewResize, _
        newLabel4.NewResize, newLabel5.NewResize, newLabel6.NewResize, newLabel7.NewResize, _
        newLabel8.NewResize, newLabel9.NewResize, newLabel10.NewResize, newLabel11.NewResize, _
        newLabel12.NewResize, newLabel13.NewResize, newLabel14.NewResize, newLabel15.NewResize, _
        newLabel16.NewResize, newLabel17.NewResize, newLabel18.NewResize, newLabel19.NewResize, _
        newLabel20.NewResize, newLabel21.NewResize, newLabel22.NewResize, newLabel23.NewResize, _
        newLabel24.NewResize, newLabel25.NewResize, newLabel26.NewResize, newLabel27.NewResize
        ' Calls ChangeLabelWidth first, then PrüfeMaxWidth, the check each edit handler above also
        ' runs.
        ChangeLabelWidth()
        PrüfeMaxWidth()
    End Sub


End Class
