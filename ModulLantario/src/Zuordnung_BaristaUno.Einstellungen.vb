' Drives the selection settings panel of the Zuordnung_BaristaUno user control: it gates editing
' on the blocked-times setting, labels the slot checkboxes with tooltips, mirrors the slot
' assignment of the chosen selection onto those checkboxes, and loads each selection's state from
' WahlStatus. The selection controls and the checkboxes are linked only through TabIndex, which
' keys Schachtzuordnung, WahlStatus and the short-name lookup. The change handler relies on shared
' state across calls: i_buttonChecked records the last active selection, and Wahlnummer and
' ProduktSelection hold the current choice. Errors from each routine are passed to Fehler.Meldung
' rather than rethrown.
Option Strict Off
Option Explicit On

Imports C1.C1Excel
Imports FehlerMeldung

Partial Public Class Zuordnung_BaristaUno
    Inherits System.Windows.Forms.UserControl

#Region " Variablendeklaration "
#End Region

#Region "Vom Windows Form-Designer generierter Code "

#End Region

    ' ############################################################################################
    '
    ' ############################################################################################
    Private Sub Einstellungen_VisibleChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Einstellungen.VisibleChanged
        Try
            Dim ctl As Control
            Dim ctlWahlenzuordnen As Wahleinstellung
            Dim bSperrzeitenAktiv As Boolean
            Dim strSperrzeiten As String = ""

            ' The flag starts False, so any path that does not switch the blocked times on leaves
            ' the selection controls disabled below.
            bSperrzeitenAktiv = False
            ' Work happens only when the panel becomes visible; hiding it leaves the controls as
            ' they are.
            If Einstellungen.Visible = True Then
                ' Only the value "0" leads to the prompt; any other stored value counts as blocked
                ' times already on.
                If SperrzeitenAktiv.m_strValue = "0" Then
                    ' If CountryCode is neither "Deutsch" nor "Englisch", no prompt is shown and
                    ' strSperrzeiten stays empty, which the test below treats as No.
                    If CountryCode = "Deutsch" Then
                        strSperrzeiten = MyMsg("Die Einstellungen können nur bearbeitet werden, wenn die Sperrzeiten im Installationsmenü auf 1(ein) gestellt werden!" & _
                                               "Sollen die Sperrzeiten jetzt auf 1(ein) gestellt werden?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo)
                    ElseIf CountryCode = "Englisch" Then
                        strSperrzeiten = MyMsg("The settings can only be processed, if the blocked times in the installation menu are set on 1(on)!" & _
                                               "Set blocked times to 1(on)?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo)
                    End If
                    ' The MyMsg result is held as a string and, under Option Strict Off, compared
                    ' numerically with MsgBoxResult.Yes; AndAlso skips that conversion when no
                    ' prompt was shown.
                    If strSperrzeiten <> "" AndAlso strSperrzeiten = MsgBoxResult.Yes Then
                        ' Sperrzeiten auf 1(Eingeschaltet) setzen
                        SperrzeitenAktiv.m_bModified = True
                        ' Marking the setting as modified as well as changing its value flags it
                        ' as changed, not just displayed differently.
                        SperrzeitenAktiv.m_strValue = "1"
                        bSperrzeitenAktiv = True
                    End If
                Else
                    bSperrzeitenAktiv = True
                End If

                ' Enabled der Ctl. = Sperrzeitenaktiv
                For Each ctl In gbxAnwahl.Controls
                    If TypeOf ctl Is Wahleinstellung Then
                        ctlWahlenzuordnen = CType(ctl, Wahleinstellung)
                        ctlWahlenzuordnen.Enabled = bSperrzeitenAktiv
                    End If
                Next ctl

            End If
        Catch excep As Exception
            ' Errors are reported as a hint under "KeinAutomat" instead of reaching the caller.
            Fehler.Meldung(Fehler.Art.FehlerHinweis, "KeinAutomat", excep.Message, excep.StackTrace)
        End Try
    End Sub
    ' ######################################################################
    '
    ' ######################################################################
    Private Sub ToolTipSchächte()

        Dim ctl As Control
        Dim cHeissgetränke As CheckBox
        Dim cProdukte As CheckBox

        Try
            ' Each checkbox's TabIndex, converted to a string, is its key into HGKurzbezeichner,
            ' so TabIndex is also the slot number.
            For Each ctl In fraZuwahl.Controls
                If TypeOf (ctl) Is CheckBox Then
                    cHeissgetränke = CType(ctl, CheckBox)
                    ' Any CountryCode other than "Deutsch" gets the English text, unlike the
                    ' prompt above, which shows nothing for unknown codes.
                    If CountryCode = "Deutsch" Then
                        ToolTipInfo.SetToolTip(ctl, newKurzbezeichner.HGKurzbezeichner(Convert.ToString(cHeissgetränke.TabIndex)).BezeichnungDE)
                    Else
                        ToolTipInfo.SetToolTip(ctl, newKurzbezeichner.HGKurzbezeichner(Convert.ToString(cHeissgetränke.TabIndex)).BezeichnungEN)
                    End If
                End If
            Next ctl

            ' Product checkboxes use the same TabIndex lookup as the hot drink checkboxes above.
            For Each ctl In fraProdukte.Controls
                If TypeOf (ctl) Is CheckBox Then
                    cProdukte = CType(ctl, CheckBox)
                    If CountryCode = "Deutsch" Then
                        ToolTipInfo.SetToolTip(ctl, newKurzbezeichner.HGKurzbezeichner(Convert.ToString(cProdukte.TabIndex)).BezeichnungDE)
                    Else
                        ToolTipInfo.SetToolTip(ctl, newKurzbezeichner.HGKurzbezeichner(Convert.ToString(cProdukte.TabIndex)).BezeichnungEN)
                    End If
                End If
            Next ctl

        Catch excep As Exception
            Fehler.Meldung(Fehler.Art.FehlerWarnung, "", excep.Message, excep.StackTrace)
        End Try

    End Sub
    ' ############################################################################################################################
    '
    ' ############################################################################################################################
    Private Sub optAnwahl1_checkstatechange(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optAnwahl1.checkstatechange, optAnwahl2.checkstatechange, optAnwahl3.checkstatechange, optAnwahl4.checkstatechange, optAnwahl5.checkstatechange, optAnwahl6.checkstatechange, optAnwahl7.checkstatechange, optAnwahl8.checkstatechange, optAnwahl9.checkstatechange, optAnwahl10.checkstatechange, optAnwahl11.checkstatechange, optAnwahl12.checkstatechange, optAnwahl13.checkstatechange, optAnwahl15.checkstatechange, optAnwahl16.checkstatechange

        Dim ctl As Control
        Dim i As Integer
        Dim strSchachtzuordnung() As String
        Dim tbnr As Integer
        Dim strZuordnung As String
        Dim zeigt As Integer
        Dim cHeiss As CheckBox
        Dim cProdukte As CheckBox
        Dim optWahl As Userwahl

        Try
            ' The handler acts only when the Zuordnung panel is visible and the sender has just
            ' become Aktiv; a control set to Inaktiv below fails that test if its change comes
            ' back here.
            If Me.Zuordnung.Visible = True Then
                If sender.CurrentState = Userwahl.State.Aktiv Then
                    With Me
                        If .Zuordnung.Visible Then
                            ' jede option auf unchecked
                            For Each ctl In gbxAnwahl.Controls
                                If TypeOf ctl Is Userwahl Then
                                    optWahl = CType(ctl, Userwahl)
                                    ' überprüfen welcher zuletzt angeklickt wurde
                                    If optWahl.TabIndex = (i_buttonChecked - 1) Then
                                        If optWahl.CurrentState = Userwahl.State.Aktiv Then
                                            optWahl.CurrentState = Userwahl.State.Inaktiv
                                            optWahl.Refresh()
                                        End If
                                    End If
                                End If
                            Next ctl

                            ' All checkboxes are reset before the new assignment is applied, so no
                            ' marks from the previous selection remain; boxes without text stay
                            ' disabled.
                            For Each ctl In fraZuwahl.Controls
                                ' checkboxen in zeile 4 deaktivieren / dekucheck
                                If TypeOf ctl Is CheckBox Then
                                    cHeiss = CType(ctl, CheckBox)
                                    If cHeiss.Text <> Nothing Then
                                        cHeiss.Enabled = True
                                    Else
                                        cHeiss.Enabled = False
                                    End If
                                    cHeiss.BackColor = SystemColors.Control
                                    cHeiss.Checked = False
                                End If
                            Next ctl
                            For Each ctl In fraProdukte.Controls
                                If TypeOf ctl Is CheckBox Then
                                    cProdukte = CType(ctl, CheckBox)
                                    If cProdukte.Text <> Nothing Then
                                        cProdukte.Enabled = True
                                    Else
                                        cProdukte.Enabled = False
                                    End If
                                    cProdukte.BackColor = SystemColors.Control
                                    cProdukte.Checked = False
                                End If
                            Next ctl
                            ' Schachtzuordnung  checken
                            tbnr = 1
                            ' The sender's TabIndex is the index into Schachtzuordnung and is kept
                            ' in Wahlnummer for later use.
                            Wahlnummer = sender.TabIndex
                            strZuordnung = Schachtzuordnung(Wahlnummer)
                            ' The assignment string is read as two-character slot numbers:
                            ' "031720" has length 6, (6-2)/2 = 2, so the array holds indices 0 to
                            ' 2 for "03", "17" and "20".
                            ReDim strSchachtzuordnung(CInt((strZuordnung.Length - 2) / 2))
                            For i = 0 To CInt((strZuordnung.Length - 2) / 2)
                                strSchachtzuordnung(i) = strZuordnung.Substring(i * 2, 2)
                                ' Int on the string converts it numerically under Option Strict
                                ' Off, so "03" becomes 3.
                                zeigt = CInt(Int(strSchachtzuordnung(i)))
                                ' Numbers below 15 or from 80 up mark a hot drink checkbox in
                                ' fraZuwahl; 15 to 79 mark a product checkbox in fraProdukte,
                                ' matched by TabIndex.
                                If zeigt < 15 Or zeigt >= 80 Then
                                    ' checkboxen in zeile 4 aktivieren / checken
                                    For Each ctl In fraZuwahl.Controls
                                        If TypeOf ctl Is CheckBox Then
                                            cHeiss = CType(ctl, CheckBox)
                                            If zeigt = cHeiss.TabIndex Then
                                                cHeiss.Checked = True
                                                cHeiss.BackColor = Color.Yellow
                                            End If
                                        End If
                                    Next ctl
                                Else
                                    For Each ctl In fraProdukte.Controls
                                        If TypeOf ctl Is CheckBox Then
                                            cProdukte = CType(ctl, CheckBox)
                                            If zeigt = cProdukte.TabIndex Then
                                                cProdukte.Checked = True
                                                cProdukte.BackColor = Color.Yellow
                                                ' ProduktSelection counts products from 15, e.g.
                                                ' slot 17 gives 2; if several product slots match,
                                                ' the last one wins.
                                                ProduktSelection = cProdukte.TabIndex - 15
                                            End If
                                        End If
                                    Next ctl
                                End If
                                tbnr += 2
                            Next
                        End If
                    End With
                    ' i_buttonChecked is updated only after the loops, so the deselect step above
                    ' still finds the previous option; Mid from character 10 drops "optAnwahl",
                    ' e.g. "optAnwahl12" gives 12.
                    i_buttonChecked = Convert.ToInt32(Mid(sender.Name, 10))
                    txtDisplay.TextAlign = HorizontalAlignment.Left
                    ' The display is rebuilt once the new selection and its checkboxes are in
                    ' place.
                    DisplayanzeigeAutomat()
                End If
            End If
            Exit Sub
        Catch excep As Exception
            ' Any failure, such as a malformed assignment string, is reported as a warning and
            ' ends the handler.
            Fehler.Meldung(Fehler.Art.FehlerWarnung, "", excep.Message, excep.StackTrace)
        End Try
    End Sub
    ' ################################################################################
    '
    ' ################################################################################
    Private Sub EinstellungenWahlen()
        Dim ctl As Control
        Dim i As Integer
        Dim ctlWahlenzuordnen As Wahleinstellung

        Try
            ' Nothing is loaded while boolDrucken is True.
            If boolDrucken = False Then
                For Each ctl In gbxAnwahl.Controls
                    If TypeOf ctl Is Wahleinstellung Then
                        ctlWahlenzuordnen = CType(ctl, Wahleinstellung)
                        ' Each selection control receives the current EvaState before its
                        ' CheckState is set.
                        ctlWahlenzuordnen.EvaState = EvaState
                        ' The control's TabIndex picks its status string from WahlStatus, the same
                        ' index used for Schachtzuordnung.
                        i = ctlWahlenzuordnen.TabIndex
                        ' The lock flag at index 3 is tested first, so it wins over the flags at
                        ' index 0 and index 2. For example, "1011" gives 3, "1010" gives 1 and
                        ' "0010" gives 2. If no flag is set, the control's CheckState is 0
                        ' (frei). Each status string needs at least four characters.
                        If WahlStatus(i).Substring(3, 1) = 1 Then
                            ' Anwahl gesperrt; halbstunde
                            ctlWahlenzuordnen.CheckState = 3
                        ElseIf WahlStatus(i).Substring(0, 1) = 1 Then
                            ctlWahlenzuordnen.CheckState = 1
                        ElseIf WahlStatus(i).Substring(2, 1) = 1 Then
                            ' Schaltperiode Dauer
                            ctlWahlenzuordnen.CheckState = 2
                        Else
                            ctlWahlenzuordnen.CheckState = 0
                        End If
                    End If
                Next ctl

                ' Tooltips are set by explicit selection number; 14 is skipped, matching the list
                ' of options handled above.
                Wahleinstellung1.SetToolTip(1)
                Wahleinstellung2.SetToolTip(2)
                Wahleinstellung3.SetToolTip(3)
                Wahleinstellung4.SetToolTip(4)
                Wahleinstellung5.SetToolTip(5)
                Wahleinstellung6.SetToolTip(6)
                Wahleinstellung7.SetToolTip(7)
                Wahleinstellung8.SetToolTip(8)
                Wahleinstellung9.SetToolTip(9)
                Wahleinstellung10.SetToolTip(10)
                Wahleinstellung11.SetToolTip(11)
                Wahleinstellung12.SetToolTip(12)
                Wahleinstellung13.SetToolTip(13)
                Wahleinstellung15.SetToolTip(15)
                Wahleinstellung16.SetToolTip(16)


            End If
        Catch excep As Exception
            ' Failures while loading states or tooltips are reported as a warning and the routine
            ' ends.
            Fehler.Meldung(Fehler.Art.FehlerWarnung, "", excep.Message, excep.StackTrace)
        End Try
    End Sub
End Class
