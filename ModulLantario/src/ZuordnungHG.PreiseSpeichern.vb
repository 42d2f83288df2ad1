' Shows prices and tooltips for the drink-selection buttons, edits display names, and handles
' saving of changed records for the ZuordnungHG control. PreiseForWahl reads which of the four
' price arrays (StrPreis1, StrPreis2, StrPreisListe1, StrPreisListe2) the radio buttons select. It
' then copies the matching entries into whichever button layout is in use: touch, HPE, SiCu, or
' CIS/CVS. UmToolTips and the TextLeave/TextChange handlers compute array positions the same way,
' as button TabIndex plus ErmittleEbene() * 15 where levels apply. Every method catches its own
' exceptions and reports them as a warning through Fehler.Meldung, so a failure stops that method
' part-way without reaching the caller.
Imports BasisModul
Imports FehlerMeldung

Partial Public Class ZuordnungHG
    Inherits System.Windows.Forms.UserControl

#Region "Variablen"
    'Für Nutzung in ZuordnungHG

#End Region

#Region "Methoden"
    ''' <summary>
    ''' Zuordnung der Preise zu den jeweiligen Wahlanzeigen
    ''' </summary>
    Private Sub PreiseForWahl()
        ' Any exception, for example an index outside a price array, aborts the remaining
        ' assignments, so displays processed before it keep their new values and later ones keep
        ' their old values.
        Try
            ' Stays empty when no price radio button is checked; tooltips then show only the
            ' number, and no PreisText is assigned anywhere below.
            Dim strPreisErweitert As String = String.Empty

            If optPreisA.Checked = True Then
                ' Price A uses a different resource text depending on EvaState; the other price
                ' choices do not depend on it.
                If EvaState = newEvaState.Eva5_0 Then
                    strPreisErweitert = MyResourcetext("strPreisAEva50")
                Else
                    strPreisErweitert = MyResourcetext("strPreisAEva61")
                End If
            ElseIf optPreisB.Checked = True Then
                strPreisErweitert = MyResourcetext("strPreisB")
            ElseIf optPreisliste1.Checked = True Then
                strPreisErweitert = MyResourcetext("strPreisListe1")
            ElseIf optPreisliste2.Checked = True Then
                strPreisErweitert = MyResourcetext("strPreisListe2")
            End If

            ' The touch layout replaces the separate price panel, so pnlPreise is hidden and
            ' prices are written into the price display inside each touch button.
            If boolMitTouch = True Then
                pnlPreise.Visible = False
                Dim i As Integer
                ' Main selections are level-dependent: the array index is level * 15 + TabIndex.
                ' For example, level 2 with TabIndex 3 reads entry 33, and the tooltip shows 33
                ' too.
                For Each ctlPreis As Control In Anwahl_Touch1.pnlWahlen.Controls
                    If TypeOf (ctlPreis) Is AnwahlTouch Then
                        Dim ctlAnwahl As AnwahlTouch = CType(ctlPreis, AnwahlTouch)
                        i = ctlAnwahl.TabIndex
                        ctlAnwahl.Preisanzeige1.SetToolTip(strPreisErweitert & CStr(ErmittleEbene() * 15 + ctlAnwahl.TabIndex))
                        If optPreisA.Checked = True Then
                            ctlAnwahl.Preisanzeige1.PreisText = StrPreis1(ErmittleEbene() * 15 + i)
                        ElseIf optPreisB.Checked = True Then
                            ctlAnwahl.Preisanzeige1.PreisText = StrPreis2(ErmittleEbene() * 15 + i)
                        ElseIf optPreisliste1.Checked = True Then
                            ctlAnwahl.Preisanzeige1.PreisText = StrPreisListe1(ErmittleEbene() * 15 + i)
                        ElseIf optPreisliste2.Checked = True Then
                            ctlAnwahl.Preisanzeige1.PreisText = StrPreisListe2(ErmittleEbene() * 15 + i)
                        End If
                    End If
                Next
                Dim j As Integer
                ' Additional selections use TabIndex directly as the array index, with no level
                ' offset.
                For Each ctlPreis As Control In Anwahl_Touch1.pnlZuwahlen.Controls
                    If TypeOf (ctlPreis) Is AnwahlTouch Then
                        Dim ctlAnwahl As AnwahlTouch = CType(ctlPreis, AnwahlTouch)
                        j = ctlAnwahl.TabIndex
                        ctlAnwahl.Preisanzeige1.SetToolTip(strPreisErweitert & CStr(ctlAnwahl.TabIndex))
                        If optPreisA.Checked = True Then
                            ctlAnwahl.Preisanzeige1.PreisText = StrPreis1(j)
                        ElseIf optPreisB.Checked = True Then
                            ctlAnwahl.Preisanzeige1.PreisText = StrPreis2(j)
                        ElseIf optPreisliste1.Checked = True Then
                            ctlAnwahl.Preisanzeige1.PreisText = StrPreisListe1(j)
                        ElseIf optPreisliste2.Checked = True Then
                            ctlAnwahl.Preisanzeige1.PreisText = StrPreisListe2(j)
                        End If
                    End If
                Next
                Dim v As Integer
                ' Espresso buttons also use TabIndex directly, without the level offset.
                For Each ctlPreis As Control In Anwahl_Touch1.pnlEspresso.Controls
                    If TypeOf (ctlPreis) Is AnwahlTouch Then
                        Dim ctlAnwahl As AnwahlTouch = CType(ctlPreis, AnwahlTouch)
                        v = ctlAnwahl.TabIndex
                        ctlAnwahl.Preisanzeige1.SetToolTip(strPreisErweitert & CStr(ctlAnwahl.TabIndex))
                        If optPreisA.Checked = True Then
                            ctlAnwahl.Preisanzeige1.PreisText = StrPreis1(v)
                        ElseIf optPreisB.Checked = True Then
                            ctlAnwahl.Preisanzeige1.PreisText = StrPreis2(v)
                        ElseIf optPreisliste1.Checked = True Then
                            ctlAnwahl.Preisanzeige1.PreisText = StrPreisListe1(v)
                        ElseIf optPreisliste2.Checked = True Then
                            ctlAnwahl.Preisanzeige1.PreisText = StrPreisListe2(v)
                        End If
                    End If
                Next
            Else
                ' HPE shows prices in pnlPreise. TabIndex - 1 is passed through NewWahlindex to
                ' get the array index, while the tooltip number is level * 15 + TabIndex. So the
                ' number shown need not equal the index actually read.
                If MachTyp = MACHTYPE_DEF.MT_HPE Then
                    Dim intCPIndex As Integer
                    pnlPreise.Visible = True
                    For Each ctlPreis As Control In pnlPreise.Controls
                        If TypeOf (ctlPreis) Is Preisanzeige Then
                            Dim ctlAnwahl As Preisanzeige = CType(ctlPreis, Preisanzeige)
                            intCPIndex = ctlAnwahl.TabIndex - 1
                            ctlAnwahl.SetToolTip(strPreisErweitert & CStr(ErmittleEbene() * 15 + ctlAnwahl.TabIndex))
                            If optPreisA.Checked = True Then
                                ctlAnwahl.PreisText = StrPreis1(NewWahlindex(intCPIndex))
                            ElseIf optPreisB.Checked = True Then
                                ctlAnwahl.PreisText = StrPreis2(NewWahlindex(intCPIndex))
                            ElseIf optPreisliste1.Checked = True Then
                                ctlAnwahl.PreisText = StrPreisListe1(NewWahlindex(intCPIndex))
                            ElseIf optPreisliste2.Checked = True Then
                                ctlAnwahl.PreisText = StrPreisListe2(NewWahlindex(intCPIndex))
                            End If
                        End If
                    Next
                ElseIf MachTyp = MACHTYPE_DEF.MT_SiCu Then
                    ' SiCu has no levels: TabIndex - 1 indexes the price arrays directly. For
                    ' example, TabIndex 1 reads entry 0, and its tooltip shows 1.
                    For Each ctlPreis As Control In Anwahl_SielCup1.pnlWahl.Controls
                        If TypeOf (ctlPreis) Is Wahl_SielCup Then
                            Dim ctlAnwahl As Wahl_SielCup = CType(ctlPreis, Wahl_SielCup)
                            Dim intCPIndex As Integer = ctlAnwahl.TabIndex - 1

                            ctlAnwahl.Preisanzeige1.SetToolTip(strPreisErweitert & CStr(ctlAnwahl.TabIndex))
                            If optPreisA.Checked Then
                                ctlAnwahl.Preisanzeige1.PreisText = StrPreis1(intCPIndex)
                            ElseIf optPreisB.Checked Then
                                ctlAnwahl.Preisanzeige1.PreisText = StrPreis2(intCPIndex)
                            ElseIf optPreisliste1.Checked Then
                                ctlAnwahl.Preisanzeige1.PreisText = StrPreisListe1(intCPIndex)
                            ElseIf optPreisliste2.Checked Then
                                ctlAnwahl.Preisanzeige1.PreisText = StrPreisListe2(intCPIndex)
                            End If
                        End If
                    Next
                ElseIf MachTyp = MACHTYPE_DEF.MT_CIS Or MachTyp = MACHTYPE_DEF.MT_CVS Then

                    ' Each CIS/CVS button holds two selections, A and B. Each one's 1-based index,
                    ' minus 1, is mapped through NewWahlindex, and its tooltip shows the unmapped
                    ' index.
                    For Each ctlPreis As Control In Anwahl_Sigusto32_1.pnlWahl.Controls
                        If TypeOf (ctlPreis) Is Wahl_Sigusto32 Then
                            Dim ctlAnwahl As Wahl_Sigusto32 = CType(ctlPreis, Wahl_Sigusto32)

                            ctlAnwahl.PreisanzeigeA.SetToolTip(strPreisErweitert & CStr(ctlAnwahl.WahlAIndex))
                            ctlAnwahl.PreisanzeigeB.SetToolTip(strPreisErweitert & CStr(ctlAnwahl.WahlBIndex))
                            If optPreisA.Checked Then
                                ctlAnwahl.PreisanzeigeA.PreisText = StrPreis1(NewWahlindex(ctlAnwahl.WahlAIndex - 1))
                                ctlAnwahl.PreisanzeigeB.PreisText = StrPreis1(NewWahlindex(ctlAnwahl.WahlBIndex - 1))
                            ElseIf optPreisB.Checked Then
                                ctlAnwahl.PreisanzeigeA.PreisText = StrPreis2(NewWahlindex(ctlAnwahl.WahlAIndex - 1))
                                ctlAnwahl.PreisanzeigeB.PreisText = StrPreis2(NewWahlindex(ctlAnwahl.WahlBIndex - 1))
                            ElseIf optPreisliste1.Checked Then
                                ctlAnwahl.PreisanzeigeA.PreisText = StrPreisListe1(NewWahlindex(ctlAnwahl.WahlAIndex - 1))
                                ctlAnwahl.PreisanzeigeB.PreisText = StrPreisListe1(NewWahlindex(ctlAnwahl.WahlBIndex - 1))
                            ElseIf optPreisliste2.Checked Then
                                ctlAnwahl.PreisanzeigeA.PreisText = StrPreisListe2(NewWahlindex(ctlAnwahl.WahlAIndex - 1))
                                ctlAnwahl.PreisanzeigeB.PreisText = StrPreisListe2(NewWahlindex(ctlAnwahl.WahlBIndex - 1))
                            End If
                        End If
                    Next
                End If
            End If

            ' The cup-price frame is only shown for CFS, CIS and CVS; for every other machine type
            ' it is hidden in the Else branch.
            If MachTyp = MACHTYPE_DEF.MT_CFS Or _
               MachTyp = MACHTYPE_DEF.MT_CIS Or _
               MachTyp = MACHTYPE_DEF.MT_CVS Then

                fraBecherpreis.Visible = True

                ' MitBecherwerk is stored as text and converted with CDbl, so a non-numeric value
                ' throws and ends up in the Catch. A value of 0 leaves the frame visible but
                ' disabled.
                If CDbl(m_IData("MitBecherwerk").m_strValue) = 0 Then
                    fraBecherpreis.Enabled = False
                Else
                    fraBecherpreis.Enabled = True

                    ' The cup price lives at BecherIndex in the same arrays as the selections, and
                    ' the tooltip shows it 1-based.
                    Becherpreis1.SetToolTip(strPreisErweitert & " " & CStr(BecherIndex + 1))
                    If optPreisA.Checked = True Then
                        Becherpreis1.PreisText = StrPreis1(BecherIndex)
                    ElseIf optPreisB.Checked = True Then
                        Becherpreis1.PreisText = StrPreis2(BecherIndex)
                    ElseIf optPreisliste1.Checked = True Then
                        Becherpreis1.PreisText = StrPreisListe1(BecherIndex)
                    ElseIf optPreisliste2.Checked = True Then
                        Becherpreis1.PreisText = StrPreisListe2(BecherIndex)
                    End If

                    ' A second cup is shown only when StrPreis1(60) is set and MitBecherwerk
                    ' equals 2. VB's Or evaluates both sides, so CDbl runs even when the first
                    ' test already decides the result.
                    If IsNothing(StrPreis1(60)) Or CDbl(m_IData("MitBecherwerk").m_strValue) <> 2 Then
                        pnlBecher2.Visible = False
                    Else
                        pnlBecher2.Visible = True
                        Becherpreis2.SetToolTip(strPreisErweitert & " " & CStr(Becher2Index + 1))
                        If optPreisA.Checked = True Then
                            Becherpreis2.PreisText = StrPreis1(Becher2Index)
                        ElseIf optPreisB.Checked = True Then
                            Becherpreis2.PreisText = StrPreis2(Becher2Index)
                        ElseIf optPreisliste1.Checked = True Then
                            Becherpreis2.PreisText = StrPreisListe1(Becher2Index)
                        ElseIf optPreisliste2.Checked = True Then
                            Becherpreis2.PreisText = StrPreisListe2(Becher2Index)
                        End If
                    End If
                End If

                ' Runs whether or not the frame was enabled above.
                pnlBecher1.Visible = True
            Else
                fraBecherpreis.Visible = False
            End If
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Warnung, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Ermittelt für die einzelnen Ebenen die Tooltips für die Umschaltung
    ''' </summary>
    Private Sub UmToolTips()
        ' Picks the starting number for the level-switch tooltips, then hands it to the active
        ' button layout together with the display names.
        Try
            Dim intTempWertUm As Integer
            ' The starting numbers are 1, 16, 31 or 33, and 46. Any level outside 0 to 3 leaves
            ' intTempWertUm at 0.
            Select Case ErmittleEbene()
                Case 0 ' normale Ebene
                    intTempWertUm = 1
                Case 1 'Kaffeeebene
                    intTempWertUm = 16
                Case 2 'Coldebene
                    ' On the cold level, 32-selection machines start at 33 instead of 31.
                    If WahlTyp = Wahl_Typen.Wahl_32 Then
                        intTempWertUm = 33
                    Else
                        intTempWertUm = 31
                    End If
                Case 3 'Aktionsebene
                    intTempWertUm = 46
            End Select

            ' The touch check comes first, so a touch setup uses Anwahl_Touch1 regardless of
            ' MachTyp.
            If boolMitTouch = True Then
                Anwahl_Touch1.SetToolTip(StrDisplaybezeichnung, intTempWertUm)
            ElseIf MachTyp = MACHTYPE_DEF.MT_HPE Then

                Anwahl_Piacere1.SetToolTip(StrDisplaybezeichnung, intTempWertUm)
            ElseIf MachTyp = MACHTYPE_DEF.MT_SiCu Then
                ' SiCu ignores levels and always starts at 0.
                Anwahl_SielCup1.SetToolTip(StrDisplaybezeichnung, 0)
            ElseIf MachTyp = MACHTYPE_DEF.MT_CIS Or MachTyp = MACHTYPE_DEF.MT_CVS Then
                If WahlTyp = Wahl_Typen.Wahl_32 Then
                    ' CIS/CVS pass the number 0-based, for example 32 instead of 33 on the cold
                    ' level. Only Wahl_32 machines get tooltips here.
                    Anwahl_Sigusto32_1.SetToolTip(StrDisplaybezeichnung, intTempWertUm - 1)
                End If
            End If

            ' Only the exact strings "Deutsch" and "Englisch" set the switch-checkbox tooltips;
            ' any other CountryCode leaves them unchanged.
            If CountryCode = "Deutsch" Then
                Me.ToolTipInfo.SetToolTip(Me.chkUm1, "Umschaltung 1 der Wahlebenen")
                Me.ToolTipInfo.SetToolTip(Me.chkUm2, "Umschaltung 2 der Wahlebenen")
            ElseIf CountryCode = "Englisch" Then
                Me.ToolTipInfo.SetToolTip(Me.chkUm1, "switching 1 for the levels")
                Me.ToolTipInfo.SetToolTip(Me.chkUm2, "switching 2 for the levels")
            End If
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Warnung, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Ermittelt ob Datensätze geändert wurden -> Dialog ändern oder verwerfen
    ''' </summary>
    Public Sub DataSave()
        ' Only asks the user when ÄnderungVorhanden reports changes in m_IData; otherwise it does
        ' nothing.
        Try
            If ÄnderungVorhanden(m_IData) Then
                Select Case Datenänderung()
                    ' Yes writes the changes through SetÄnderungen. Every other answer skips
                    ' writing and sets ProjektStart instead.
                    Case MsgBoxResult.Yes
                        SetÄnderungen(m_IData)
                    Case Else
                        ProjektStart = True
                End Select
                ' Change tracking is reset after either answer, so a discarded change is not
                ' reported again on the next call.
                ResetÄnderung(m_IData)
            End If
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Warnung, "", ex.Message, ex.StackTrace)
        End Try
    End Sub
    ''' <summary>
    ''' Setzt die Schächte zurück
    ''' </summary>
    Private Sub ResetSchächte()
        ' Every checkbox in fraZuwahl and fraProdukte is disabled, unchecked and given the default
        ' system background. Only direct children of the two frames are visited, so checkboxes
        ' nested in inner containers are not reset.
        Try
            For Each ctl As Control In fraZuwahl.Controls
                If TypeOf (ctl) Is CheckBox Then
                    Dim chkTemp As CheckBox = CType(ctl, CheckBox)
                    chkTemp.Enabled = False
                    chkTemp.BackColor = System.Drawing.SystemColors.Control
                    chkTemp.Checked = False
                End If
            Next
            For Each ctl As Control In fraProdukte.Controls
                If TypeOf (ctl) Is CheckBox Then
                    Dim chkTemp As CheckBox = CType(ctl, CheckBox)
                    chkTemp.Enabled = False
                    chkTemp.BackColor = System.Drawing.SystemColors.Control
                    chkTemp.Checked = False
                End If
            Next
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Warnung, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

#End Region
#Region "DisplayBezeichnung"
    ''' <summary>
    ''' Schreibt die Bezeichnung für die Wahltasten in das Array.
    ''' </summary>
    ''' <param name="sender">Wahltaste</param>
    Private Sub Anwahl_Piacere1_TextLeave(ByVal sender As Object) Handles Anwahl_Piacere1.TextLeave
        ' sender is Object, so TabIndex and Text are resolved by late binding; a sender without
        ' these members throws and lands in the Catch.
        Try
            Dim intIndex As Integer = sender.TabIndex
            ' Same level offset as in PreiseForWahl, so the button with TabIndex 4 on level 1 maps
            ' to entry 19.
            Dim intTemp As Integer = ErmittleEbene() * 15
            ' Passes the entry at that index from both Displaybezeichnung and
            ' StrDisplaybezeichnung to DataCompare once editing of the button text ends.
            DataCompare(Displaybezeichnung(intIndex + intTemp), StrDisplaybezeichnung(intIndex + intTemp))
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Warnung, "", ex.Message, ex.StackTrace)
        End Try
    End Sub
    ''' <summary>
    ''' Trägt die Bezeichnung für die Wahltasten in das Array zum schreiben in die DB ein
    ''' </summary>
    ''' <param name="sender">Wahltaste</param>
    Private Sub Anwahl_Piacere1_TextChange(ByVal sender As Object) Handles Anwahl_Piacere1.TextChange
        ' Stores every keystroke's text into StrDisplaybezeichnung at level * 15 + TabIndex, then
        ' enforces the display length limit.
        Try
            Dim intIndex As Integer = sender.TabIndex
            Dim intTemp As Integer = ErmittleEbene() * 15
            StrDisplaybezeichnung(intIndex + intTemp) = sender.Text
            ' CIT and CVT displays allow 20 characters; all other machine types allow 16.
            If MachTyp = MACHTYPE_DEF.MT_CIT Or MachTyp = MACHTYPE_DEF.MT_CVT Then
                If sender.Text.Length > 20 Then
                    If CountryCode = "Deutsch" Then
                        MyMsg("Es können nur 20 Zeichen am Display angezeigt werden!", MsgBoxStyle.Information)
                    ElseIf CountryCode = "Englisch" Then
                        MyMsg("It can only be shown 20 signs in the display!", MsgBoxStyle.Information)
                    End If
                    ' The text is cut to the limit, then fully selected and focused, so the user
                    ' can retype it at once. The message is only shown for "Deutsch" or
                    ' "Englisch", but the text is cut for any CountryCode.
                    sender.Text = sender.Text.Substring(0, 20)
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
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Warnung, "", ex.Message, ex.StackTrace)
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' SiCu buttons have no levels, so the array index is TabIndex - 1, the same mapping
    ''' PreiseForWahl uses for SiCu prices.
    ''' </summary>
    Private Sub Anwahl_SielCup1_TextLeave(ByVal Sender As Object) Handles Anwahl_SielCup1.TextLeave
        Try
            Dim intIndex As Integer = Sender.TabIndex - 1
            DataCompare(Displaybezeichnung(intIndex), StrDisplaybezeichnung(intIndex))
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Warnung, "", ex.Message, ex.StackTrace)
        End Try
    End Sub
End Class
