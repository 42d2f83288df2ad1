' Backs the general-settings page of a Windows Forms user control: lighting schedule, vend mode,
' credit system, coin sorting, auto-configuration, preselection time and the audit transfer time.
' When the control becomes visible it fills the credit-system list according to the parent form's
' type and the language, takes the data object from the parent form, loads the stored values into
' the controls and sets tooltips. Each setting control's Leave handler turns the control's state
' into a string and passes it with the matching data item to mod_Declare.DataCompare. Leaving the
' whole control calls DataSave. Option Strict Off is what allows the late-bound calls on the
' parent form and on event senders below.
Option Strict Off
Option Explicit On
Imports BasisModul.Allgemeiner_Teil.Data_Allgemein
Imports BasisModul.Text
Imports FehlerMeldung.Fehler
Partial Public Class Allgemein
    Inherits System.Windows.Forms.UserControl

#Region "Property Letugn Zu Set Property"
    ''' <summary>
    ''' Fires both when the control is shown and when it is hidden; all of the work is inside the
    ''' Me.Visible = True branch.
    ''' </summary>
    Private Sub Allgemein_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        Try

            System.Windows.Forms.Application.DoEvents()

            If Me.Visible = True Then
                mod_Declare.InputLog("Start Allgemein")
                ' Clearing first keeps repeated show events from appending the same credit-system
                ' entries again.
                Me.cboKreditsystem.Items.Clear()

                ' The Or operators test all three types; when the parent is none of the six listed
                ' form types, both branches are skipped and the list stays empty. Any CountryCode
                ' other than "Deutsch" gets the English entries here.
                If TypeOf Me.ParentForm Is Cis500 Or TypeOf Me.ParentForm Is FSSUE Or TypeOf Me.ParentForm Is FK Then
                    If mod_Declare.CountryCode = "Deutsch" Then
                        Me.cboKreditsystem.Items.AddRange(destrKreditsystem1)
                    Else
                        Me.cboKreditsystem.Items.AddRange(enstrKreditsystem1)
                    End If
                ElseIf TypeOf Me.ParentForm Is SC20 Or TypeOf Me.ParentForm Is PL100 Or TypeOf Me.ParentForm Is SCPL Then
                    If mod_Declare.CountryCode = "Deutsch" Then
                        Me.cboKreditsystem.Items.AddRange(destrKreditsystem2)
                    Else
                        Me.cboKreditsystem.Items.AddRange(enstrKreditsystem2)
                    End If
                End If
                ' Without a parent form nothing is loaded, and m_IData keeps whatever it held
                ' before.
                If Not Me.ParentForm Is Nothing Then
                    With CObj(Me.ParentForm)
                        ' Late-bound call. It only works if the parent's runtime type exposes
                        ' getDataObj; otherwise the exception lands in the Catch below and is
                        ' shown as a warning.
                        m_IData = .getDataObj

                        System.Windows.Forms.Application.DoEvents()

                        ' Runs after m_IData has been taken from the current parent form, so the
                        ' controls are filled from that form's data object.
                        Me.AllgemeinWerteLesen()
                    End With
                End If
                Me.Cursor = Cursors.WaitCursor
                ' Tooltips are set only for "Deutsch" and "Englisch". For any other CountryCode
                ' the controls keep whatever tooltips they already had, although the credit-system
                ' list above falls back to the English entries.
                If mod_Declare.CountryCode = "Deutsch" Then

                    ToolTipInfo.SetToolTip(cboBeleuchtung, "Beleuchtung auf aus/ein/zeit setzen")
                    ToolTipInfo.SetToolTip(optVonMontag, "Erster Tag für Beleuchtung setzen")
                    ToolTipInfo.SetToolTip(optVonDienstag, "Erster Tag für Beleuchtung setzen")
                    ToolTipInfo.SetToolTip(optVonMittwoch, "Erster Tag für Beleuchtung setzen")
                    ToolTipInfo.SetToolTip(optVonDonnerstag, "Erster Tag für Beleuchtung setzen")
                    ToolTipInfo.SetToolTip(optVonFreitag, "Erster Tag für Beleuchtung setzen")
                    ToolTipInfo.SetToolTip(optVonSamstag, "Erster Tag für Beleuchtung setzen")
                    ToolTipInfo.SetToolTip(optVonSonntag, "Erster Tag für Beleuchtung setzen")
                    ToolTipInfo.SetToolTip(optBisMontag, "Letzter Tag für Beleuchtung setzen")
                    ToolTipInfo.SetToolTip(optBisDienstag, "Letzter Tag für Beleuchtung setzen")
                    ToolTipInfo.SetToolTip(optBisMittwoch, "Letzter Tag für Beleuchtung setzen")
                    ToolTipInfo.SetToolTip(optBisDonnerstag, "Letzter Tag für Beleuchtung setzen")
                    ToolTipInfo.SetToolTip(optBisFreitag, "Letzter Tag für Beleuchtung setzen")
                    ToolTipInfo.SetToolTip(optBisSamstag, "Letzter Tag für Beleuchtung setzen")
                    ToolTipInfo.SetToolTip(optBisSonntag, "Letzter Tag für Beleuchtung setzen")
                    ToolTipInfo.SetToolTip(dupBeleuchtungVonStd, "Beleuchtungszeit von Stunden")
                    ToolTipInfo.SetToolTip(dupBeleuchtungVonMin, "Beleuchtungszeit von Minuten")
                    ToolTipInfo.SetToolTip(dupBeleuchtungBisStd, "Beleuchtungszeit bis Stunden")
                    ToolTipInfo.SetToolTip(dupBeleuchtungBisMin, "Beleuchtungszeit bis Minuten")
                    ToolTipInfo.SetToolTip(optSingle, "SingleVend einstellen")
                    ToolTipInfo.SetToolTip(optMulti, "MultiVend einstellen")
                    ToolTipInfo.SetToolTip(optKaufzwang, "Kaufzwang einstellen")
                    ToolTipInfo.SetToolTip(optRückgabe, "Rückgabe einstellen")
                    ToolTipInfo.SetToolTip(cboKreditsystem, "Kommunikation des Automaten")
                    ToolTipInfo.SetToolTip(chkAutoKonfig, "Automatische Konfiguration für den Automaten einstellen")
                    ToolTipInfo.SetToolTip(cboVorwahlzeit, "Maximale Vorwahlzeit des Automaten in Sekunden")
                    ToolTipInfo.SetToolTip(numMaxAnnahme, "Einstellung der maximalen Geldannahme des Automaten in der Landeswährung")
                    ToolTipInfo.SetToolTip(numMaxRückgabe, "Einstellung der maximalen Geldrückgabe des Automaten in der Landeswährung")
                    ToolTipInfo.SetToolTip(cboTubenleermeldung, "Einstellung der Tubenleermeldung")
                    ToolTipInfo.SetToolTip(numToken1, "Einstellung des Token1 in der Ländeswährung")
                    ToolTipInfo.SetToolTip(numToken2, "Einstellung des Token2 in der Ländeswährung")
                    ToolTipInfo.SetToolTip(numToken3, "Einstellung des Token3 in der Ländeswährung")
                    ToolTipInfo.SetToolTip(clbMitWechsel, "Münzen sperren bei Wechselgeld")
                    ToolTipInfo.SetToolTip(clbOhneWechsel, "Münzen sperren ohne Wechselgeld")
                    ToolTipInfo.SetToolTip(cboMünzsortierung, "Art der Münzsortierung")
                    ToolTipInfo.SetToolTip(dupAuditstunden, "Übertragungsuhrzeit in Stunden")
                    ToolTipInfo.SetToolTip(dupAuditminuten, "Übertragungsuhrzeit in Minuten")
                    ToolTipInfo.SetToolTip(optOnline, "Hiermit wird der Automat Online gesetzt und es kann eine Uhrzeit eingestellt werden")
                    ToolTipInfo.SetToolTip(optOffline, "Hiermit wird der Automat Offline gesetzt und es kann keine Uhrzeit eingestellt werden, es wird fest die 99 für Autditstunden eingetragen")

                ElseIf mod_Declare.CountryCode = "Englisch" Then
                    ToolTipInfo.SetToolTip(cboBeleuchtung, "Set lighting to off/on time")
                    ToolTipInfo.SetToolTip(optVonMontag, "Set first day for lighting")
                    ToolTipInfo.SetToolTip(optVonDienstag, "Set first day for lighting")
                    ToolTipInfo.SetToolTip(optVonMittwoch, "Set first day for lighting")
                    ToolTipInfo.SetToolTip(optVonDonnerstag, "Set first day for lighting")
                    ToolTipInfo.SetToolTip(optVonFreitag, "Set first day for lighting")
                    ToolTipInfo.SetToolTip(optVonSamstag, "Set first day for lighting")
                    ToolTipInfo.SetToolTip(optVonSonntag, "Set first day for lighting")
                    ToolTipInfo.SetToolTip(optBisMontag, "Set last day for lighting")
                    ToolTipInfo.SetToolTip(optBisDienstag, "Set last day for lighting")
                    ToolTipInfo.SetToolTip(optBisMittwoch, "Set last day for lighting")
                    ToolTipInfo.SetToolTip(optBisDonnerstag, "Set last day for lighting")
                    ToolTipInfo.SetToolTip(optBisFreitag, "Set last day for lighting")
                    ToolTipInfo.SetToolTip(optBisSamstag, "Set last day for lighting")
                    ToolTipInfo.SetToolTip(optBisSonntag, "Set last day for lighting")
                    ToolTipInfo.SetToolTip(dupBeleuchtungVonStd, "Lighting time from hours")
                    ToolTipInfo.SetToolTip(dupBeleuchtungVonMin, "Lighting time from minutes")
                    ToolTipInfo.SetToolTip(dupBeleuchtungBisStd, "Lighting time until hours")
                    ToolTipInfo.SetToolTip(dupBeleuchtungBisMin, "Lighting time until minutes")
                    ToolTipInfo.SetToolTip(optSingle, "Set single vend")
                    ToolTipInfo.SetToolTip(optMulti, "Set multi vend")
                    ToolTipInfo.SetToolTip(optKaufzwang, "Set obligation to buy")
                    ToolTipInfo.SetToolTip(optRückgabe, "Set return")
                    ToolTipInfo.SetToolTip(cboKreditsystem, "Communication from the machine")
                    ToolTipInfo.SetToolTip(chkAutoKonfig, "Set automatic configuration for the machine")
                    ToolTipInfo.SetToolTip(cboVorwahlzeit, "Maximum preselection time of machine in seconds")
                    ToolTipInfo.SetToolTip(numMaxAnnahme, "Setting the machine to maximum coin amount accepted in local currency")
                    ToolTipInfo.SetToolTip(numMaxRückgabe, "Setting the machine to maximum coin amount returned in local currency")
                    ToolTipInfo.SetToolTip(cboTubenleermeldung, "Setting the tube empty reading")
                    ToolTipInfo.SetToolTip(numToken1, "Setting of token1 in the local currency")
                    ToolTipInfo.SetToolTip(numToken2, "Setting of token2 in the local currency")
                    ToolTipInfo.SetToolTip(numToken3, "Setting of token3 in the local currency")
                    ToolTipInfo.SetToolTip(clbMitWechsel, "Block coins when giving change")
                    ToolTipInfo.SetToolTip(clbOhneWechsel, "Block coins wotout change")
                    ToolTipInfo.SetToolTip(cboMünzsortierung, "Kind of coin sorter")
                    ToolTipInfo.SetToolTip(dupAuditstunden, "Time of data transfer in hours")
                    ToolTipInfo.SetToolTip(dupAuditminuten, "Time of data transfer in minutes")
                    ToolTipInfo.SetToolTip(optOnline, "Puts machine online, and a time can be set")
                    ToolTipInfo.SetToolTip(optOffline, "Puts machine offline, and no time can be set; 99 is entered for Audit hours")

                End If

                Me.Cursor = Cursors.Default
            End If
        Catch ex As Exception
            ' Unlike the other handlers in this file, a failure while showing the page is reported
            ' as a warning rather than an error.
            Meldung(Art.Warnung, "KeinAutomat", ex.Message, ex.StackTrace)
        End Try

    End Sub

    ''' <summary>
    ''' Runs when focus moves out of the whole page, so the values collected by the individual Leave
    ''' handlers are saved at that point.
    ''' </summary>
    Private Sub Allgemein_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Leave
        Try
            mod_Declare.InputLog("Ende Allgemein")
            System.Windows.Forms.Application.DoEvents()
            Me.DataSave()
        Catch ex As Exception
            Meldung(Art.Fehler, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    Private Sub optOnline_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles optOnline.Click
        Try

            System.Windows.Forms.Application.DoEvents()

            ' Minimum is lowered before Maximum so that the range always stays valid. The offline
            ' state pins both bounds to 99, and NumericUpDown clamps Value into the new 0..23
            ' range.
            Me.dupAuditstunden.Minimum = 0
            Me.dupAuditstunden.Maximum = 23
            ' 99 marks offline in the stored value, so it is not carried back into the online
            ' range. Example: if the stored value is "99", the field shows "0" and "0" is
            ' compared; if it is "14", then "14" is restored.
            If Auditstunden.m_strValue <> "99" Then Me.dupAuditstunden.Text = Auditstunden.m_strValue Else Me.dupAuditstunden.Text = "0"
            Me.dupAuditstunden.Enabled = True
            Me.dupAuditminuten.Enabled = True
            ' Passes Text, whereas the offline path and the Leave handler pass Value.
            mod_Declare.DataCompare(Auditstunden, Me.dupAuditstunden.Text)

        Catch ex As Exception
            Meldung(Art.Fehler, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    Private Sub optOffline_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles optOffline.Click
        Try

            System.Windows.Forms.Application.DoEvents()

            ' Setting Minimum to 99 while Maximum is still lower makes NumericUpDown raise Maximum
            ' as well, so the field is pinned to exactly 99 and cannot be changed while it is
            ' disabled.
            Me.dupAuditstunden.Minimum = 99
            Me.dupAuditstunden.Maximum = 99
            Me.dupAuditstunden.Text = "99"
            Me.dupAuditstunden.Enabled = False
            Me.dupAuditminuten.Enabled = False

            ' Value is 99 at this point because the range allows nothing else, so "99" is always
            ' the value compared.
            mod_Declare.DataCompare(Auditstunden, CStr(Me.dupAuditstunden.Value))

        Catch ex As Exception
            Meldung(Art.Fehler, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Also handles MouseLeave, so the comparison runs whenever the pointer leaves the field, even
    ''' if focus stays there.
    ''' </summary>
    Private Sub dupAuditstunden_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles dupAuditstunden.Leave, dupAuditstunden.MouseLeave
        Try
            mod_Declare.DataCompare(Auditstunden, CStr(Me.dupAuditstunden.Value))
        Catch ex As Exception
            Meldung(Art.Fehler, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    Private Sub dupAuditminuten_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles dupAuditminuten.Leave, dupAuditminuten.MouseLeave
        Try
            mod_Declare.DataCompare(Auditminuten, CStr(Me.dupAuditminuten.Value))
        Catch ex As Exception
            Meldung(Art.Fehler, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    Private Sub cboBeleuchtung_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboBeleuchtung.SelectedValueChanged
        Try

            System.Windows.Forms.Application.DoEvents()

            ' Indexes 0 and 1 disable both the from-day/time and to-day/time frames, while 2 and 3
            ' enable them. Any other index, including -1 when nothing is selected, leaves the
            ' frames as they were.
            If cboBeleuchtung.SelectedIndex = 0 Then
                fraBeleuchtungVon.Enabled = False
                fraBeleuchtungBis.Enabled = False
            ElseIf cboBeleuchtung.SelectedIndex = 1 Then
                fraBeleuchtungVon.Enabled = False
                fraBeleuchtungBis.Enabled = False
            ElseIf cboBeleuchtung.SelectedIndex = 2 Or cboBeleuchtung.SelectedIndex = 3 Then
                fraBeleuchtungVon.Enabled = True
                fraBeleuchtungBis.Enabled = True
            End If
        Catch ex As Exception
            Meldung(Art.Fehler, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    Private Sub cboBeleuchtung_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboBeleuchtung.Leave
        Try

            System.Windows.Forms.Application.DoEvents()

            ' Only the first character of the shown entry is compared, e.g. an entry whose text
            ' begins with "2" yields "2". The six checks are identical, and with any other parent
            ' type nothing is compared.
            If TypeOf Me.ParentForm Is Cis500 Then mod_Declare.DataCompare(Beleuchtung, Mid(cboBeleuchtung.Text, 1, 1)) : Exit Sub
            If TypeOf Me.ParentForm Is SC20 Then mod_Declare.DataCompare(Beleuchtung, Mid(cboBeleuchtung.Text, 1, 1)) : Exit Sub
            If TypeOf Me.ParentForm Is FSSUE Then mod_Declare.DataCompare(Beleuchtung, Mid(cboBeleuchtung.Text, 1, 1)) : Exit Sub
            If TypeOf Me.ParentForm Is FK Then mod_Declare.DataCompare(Beleuchtung, Mid(cboBeleuchtung.Text, 1, 1)) : Exit Sub
            If TypeOf Me.ParentForm Is PL100 Then mod_Declare.DataCompare(Beleuchtung, Mid(cboBeleuchtung.Text, 1, 1)) : Exit Sub
            If TypeOf Me.ParentForm Is SCPL Then mod_Declare.DataCompare(Beleuchtung, Mid(cboBeleuchtung.Text, 1, 1)) : Exit Sub

        Catch ex As Exception
            Meldung(Art.Fehler, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    Private Sub optVonMontag_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles optVonMontag.Leave, optVonDienstag.Leave, optVonMittwoch.Leave, optVonDonnerstag.Leave, optVonFreitag.Leave, optVonSamstag.Leave, optVonSonntag.Leave
        Try
            ' The day number comes from the TabIndex of the option that lost focus, plus one, read
            ' late-bound through sender. For example, TabIndex 0 gives "1" and TabIndex 6 gives
            ' "7", so the seven options' tab order within their frame defines the day numbering.
            ' The value comes from the option being left, not from whichever option is checked.
            strBeleuchtungVonTag = CStr((sender.TabIndex + 1))
            mod_Declare.DataCompare(BeleuchtungVonTag, strBeleuchtungVonTag)
        Catch ex As Exception
            Meldung(Art.Fehler, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    Private Sub optBisMontag_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles optBisMontag.Leave, optBisDienstag.Leave, optBisMittwoch.Leave, optBisDonnerstag.Leave, optBisFreitag.Leave, optBisSamstag.Leave, optBisSonntag.Leave
        Try
            ' Same TabIndex-plus-one numbering as the from-day options, kept in its own
            ' class-level field.
            strBeleuchtungBisTag = CStr((sender.TabIndex + 1))
            mod_Declare.DataCompare(BeleuchtungBisTag, strBeleuchtungBisTag)
        Catch ex As Exception
            Meldung(Art.Fehler, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    Private Sub dupBeleuchtungVonStd_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles dupBeleuchtungVonStd.Leave
        Try
            ' The field's Text is passed as typed, without going through Value.
            mod_Declare.DataCompare(BeleuchtungVonStd, Me.dupBeleuchtungVonStd.Text)
        Catch ex As Exception
            Meldung(Art.Fehler, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    Private Sub dupBeleuchtungVonMin_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles dupBeleuchtungVonMin.Leave
        Try
            mod_Declare.DataCompare(BeleuchtungVonMin, Me.dupBeleuchtungVonMin.Text)
        Catch ex As Exception
            Meldung(Art.Fehler, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    Private Sub dupBeleuchtungBisStd_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles dupBeleuchtungBisStd.Leave
        Try
            mod_Declare.DataCompare(BeleuchtungBisStd, Me.dupBeleuchtungBisStd.Text)
        Catch ex As Exception
            Meldung(Art.Fehler, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    Private Sub dupBeleuchtungBisMin_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles dupBeleuchtungBisMin.Leave
        Try
            mod_Declare.DataCompare(BeleuchtungBisMin, Me.dupBeleuchtungBisMin.Text)
        Catch ex As Exception
            Meldung(Art.Fehler, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' One handler serves all four vend options. Only optSingle and optRückgabe are read, so
    ''' optMulti and optKaufzwang affect the result only through those two Checked states.
    ''' </summary>
    Private Sub optSingle_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles optSingle.Leave, optMulti.Leave, optKaufzwang.Leave, optRückgabe.Leave
        Try
            ' Verkaufsart combines the two flags, and its result is converted to a string for the
            ' comparison.
            mod_Declare.DataCompare(Vend, CStr(Verkaufsart(Me.optSingle.Checked, Me.optRückgabe.Checked)))
        Catch ex As Exception
            Meldung(Art.Fehler, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    Private Sub cboKreditsystem_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboKreditsystem.Leave
        Try
            ' The stored value is the list position, not the text. The list is filled from
            ' different arrays depending on the parent form type, so the same index can stand for
            ' different entries. With nothing selected, "-1" is compared.
            Dim m_intKreditsystem As String = CStr(Me.cboKreditsystem.SelectedIndex)
            mod_Declare.DataCompare(Kommunikation, m_intKreditsystem)
        Catch ex As Exception
            Meldung(Art.Fehler, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    Private Sub cboMünzsortierung_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMünzsortierung.Leave
        Try
            ' Stores the position in the sorter list; "-1" if nothing is selected.
            mod_Declare.DataCompare(Muenzsortierer, cboMünzsortierung.SelectedIndex.ToString)
        Catch ex As Exception
            Meldung(Art.Fehler, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    Private Sub cboMünzsortierung_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMünzsortierung.SelectedIndexChanged
        Try

            ' Any index other than 0, including -1, shows the sort settings panel and reloads the
            ' grid.
            If cboMünzsortierung.SelectedIndex <> 0 Then
                Me.pnlSortiereinstellung.Visible = True
                ' Upper bound 15 gives 16 slots, indexes 0 to 15.
                Dim Münzdaten(15) As Sortiergrid.newMünzdaten
                Dim i As Integer
                For i = 0 To 15
                    ' Keys are numbered from 1, so slot 0 reads "Muenzwertigkeit_1" and
                    ' "Kassennummer_1", and slot 15 reads the "_16" items. Both class-level arrays
                    ' keep these items for Sortiergrid1_Leave.
                    Münzwertigkeit(i) = m_IData.Item("Muenzwertigkeit_" & i + 1)
                    Kassennummer(i) = m_IData.Item("Kassennummer_" & i + 1)
                    ' Only the coin-value item is checked for Nothing. A slot without it keeps the
                    ' value it got from the array declaration, and a present coin value with a
                    ' missing or non-numeric cash number makes CInt fail, which lands in the
                    ' Catch.
                    If Not IsNothing(Münzwertigkeit(i)) Then
                        Münzdaten(i).Kassenposition = CInt(Kassennummer(i).m_strValue)
                        Münzdaten(i).Münzwertigkeit = CInt(Münzwertigkeit(i).m_strValue)
                    End If
                Next
                ' The whole 16-slot array is handed to the grid at once.
                Me.Sortiergrid1.Münzdaten = Münzdaten
            Else
                Me.pnlSortiereinstellung.Visible = False
            End If
        Catch ex As Exception
            Meldung(Art.Fehler, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    Private Sub Sortiergrid1_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Sortiergrid1.Leave
        Try
            Dim Münzdaten() As Sortiergrid.newMünzdaten
            ' Expects the grid to return at least 16 slots and Kassennummer to have been filled by
            ' cboMünzsortierung_SelectedIndexChanged. Only the cash position is written back; coin
            ' values are not compared here.
            Münzdaten = Me.Sortiergrid1.Münzdaten
            Dim i As Integer
            For i = 0 To 15
                mod_Declare.DataCompare(Kassennummer(i), Convert.ToString(Münzdaten(i).Kassenposition))
            Next
        Catch ex As Exception
            Meldung(Art.Fehler, "", ex.Message, ex.StackTrace)
        End Try

    End Sub

    Private Sub chkAutoKonfig_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkAutoKonfig.Leave
        Try
            ' Convert.ToInt16 maps True to 1 and False to 0, so "1" or "0" is compared, not the -1
            ' that CInt(True) would give.
            mod_Declare.DataCompare(Autokonfig, Convert.ToString(Convert.ToInt16(Me.chkAutoKonfig.Checked)))
        Catch ex As Exception
            Meldung(Art.Fehler, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    Private Sub chkAutoKonfig_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkAutoKonfig.CheckedChanged
        Try

            System.Windows.Forms.Application.DoEvents()

            ' When auto-configuration is on, the maximum accept and return fields, the tube-empty
            ' setting and their five labels are hidden. Turning it off shows them again. Their
            ' values are not changed either way.
            If Me.chkAutoKonfig.Checked = True Then
                Me.Label75.Visible = False
                Me.Label76.Visible = False
                Me.Label77.Visible = False
                Me.Label78.Visible = False
                Me.Label79.Visible = False
                Me.numMaxAnnahme.Visible = False
                Me.numMaxRückgabe.Visible = False
                Me.cboTubenleermeldung.Visible = False
            Else
                Me.Label75.Visible = True
                Me.Label76.Visible = True
                Me.Label77.Visible = True
                Me.Label78.Visible = True
                Me.Label79.Visible = True
                Me.numMaxAnnahme.Visible = True
                Me.numMaxRückgabe.Visible = True
                Me.cboTubenleermeldung.Visible = True
            End If
        Catch ex As Exception
            Meldung(Art.Fehler, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    Private Sub cboVorwahlzeit_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboVorwahlzeit.Leave
        Try
            ' Passes the combo box Text, so a value typed by the user is compared as entered
            ' rather than as a list index.
            mod_Declare.DataCompare(Vorwahlzeit, Me.cboVorwahlzeit.Text)
        Catch ex As Exception
            Meldung(Art.Fehler, "", ex.Message, ex.StackTrace)
        End Try
    End Sub
#End Region

End Class
