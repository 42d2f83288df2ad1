' Fills the selection screens for the level chosen with the chkUm1 toggle: prices, settings
' states, tooltips, display texts and a two-line display preview, for 21 selections per level. The
' toggle sets boolUm1, and ErmittleEbene turns that into level 0 or 1. Each method then maps the
' level to an array offset of 0 or Off_E1, so level-1 selections read the shared flat arrays
' starting at Off_E1. chkUm1_CheckedChanged clears the choice boxes, then calls the tooltip, price
' and settings refreshes in that order and copies the level's shaft assignment strings into
' WahlZuSchacht. Shaft assignments are strings of two-digit shaft numbers, and they drive both the
' default product names and the display preview. Every method reports errors through
' FehlerMeldung, with the mitProgrammabbruch kind for the layout methods and the mitWarnung kind
' for the display, save and blocked-time methods.
Option Explicit On

Imports C1.C1Excel
Imports System.IO
Imports System.Runtime.InteropServices

Partial Public Class ZuordnungCis500_21Wahlen
    Inherits System.Windows.Forms.UserControl

#Region "Preise auf Tabs verteilen"
    ''' <summary>
    ''' Shows the prices of the active level on each Preisanzeige in the panels of pnlAlleAnwahlen,
    ''' plus the separate cup price. The prices come from whichever of the four price arrays matches
    ''' the checked radio button. A control's TabIndex is its selection position within the level,
    ''' so at level 0 the control with TabIndex 4 shows array index 4 and tooltip number 5.
    ''' </summary>
    Private Sub PreiseForWahl()
        Try
            Dim E1 As Integer

            ' ErmittleEbene only returns 0 or 1, so E1 ends up either 0 or the level-1 offset
            ' Off_E1.
            Select Case ErmittleEbene()
                Case 0
                    E1 = 0
                Case 1
                    E1 = Off_E1
            End Select

            ' Preisart stays empty when no price radio button is checked; tooltips then show only
            ' a space and the number, and no PreisText is changed.
            Dim Preisart As String = String.Empty
            ' Price A takes a different resource label depending on EvaState; the prices
            ' themselves come from StrPreis1 in both cases.
            If optPreisA.Checked = True Then
                If EvaState = newEvaState.Eva5_0 Then
                    Preisart = MyResourcetext("strPreisAEva50")
                Else
                    Preisart = MyResourcetext("strPreisAEva61")
                End If
            ElseIf optPreisB.Checked = True Then
                Preisart = MyResourcetext("strPreisB")
            ElseIf optPreisliste1.Checked = True Then
                Preisart = MyResourcetext("strPreisListe1")
            ElseIf optPreisliste2.Checked = True Then
                Preisart = MyResourcetext("strPreisListe2")
            End If
            Dim ctlx As Control
            For Each ctlx In pnlAlleAnwahlen.Controls
                If TypeOf (ctlx) Is Panel Then
                    For Each ctl1 As Control In CType(ctlx, Panel).Controls
                        If TypeOf (ctl1) Is Preisanzeige Then
                            With CType(ctl1, Preisanzeige)
                                ' The tooltip number is one-based while the array index is
                                ' zero-based.
                                .SetToolTip(Preisart + " " + CStr(E1 + .TabIndex + 1))
                                If optPreisA.Checked = True Then
                                    .PreisText = StrPreis1(E1 + .TabIndex)
                                ElseIf optPreisB.Checked = True Then
                                    .PreisText = StrPreis2(E1 + .TabIndex)
                                ElseIf optPreisliste1.Checked = True Then
                                    .PreisText = StrPreisListe1(E1 + .TabIndex)
                                ElseIf optPreisliste2.Checked = True Then
                                    .PreisText = StrPreisListe2(E1 + .TabIndex)
                                End If
                            End With
                        End If
                    Next
                End If
            Next

            ' pnlBecher is shown in every case, but it is only enabled when the MitBecherwerk item
            ' is not 0.
            pnlBecher.Visible = True
            If m_IData.Item("MitBecherwerk").m_strValue = 0 Then
                pnlBecher.Enabled = False
            Else
                pnlBecher.Enabled = True
                ' The cup price sits at the fixed array index 29, labelled as number 30, with no
                ' level offset, so both levels show the same cup price.
                Becherpreis.SetToolTip(Preisart + " 30")
                If optPreisA.Checked = True Then
                    Becherpreis.PreisText = StrPreis1(29)
                ElseIf optPreisB.Checked = True Then
                    Becherpreis.PreisText = StrPreis2(29)
                ElseIf optPreisliste1.Checked = True Then
                    Becherpreis.PreisText = StrPreisListe1(29)
                ElseIf optPreisliste2.Checked = True Then
                    Becherpreis.PreisText = StrPreisListe2(29)
                End If
            End If
        Catch ex As Exception
            FehlerMeldung.Fehler.Meldung(FehlerMeldung.Fehler.Art.mitProgrammabbruch, , ex.Message, ex.StackTrace)
        End Try
    End Sub
#End Region

#Region "Auf Einstellungstab Anzeigen"
    ''' <summary>
    ''' Sets each Wahleinstellung on the settings panels to the stored state of its selection in the
    ''' active level, then numbers their tooltips. Does nothing while boolDrucken is True.
    ''' </summary>
    Private Sub EinstellungenWahlen()
        Try
            If boolDrucken = True Then Exit Sub
            Dim Nummer As Integer
            Dim E As Integer
            E = ErmittleEbene()
            Select Case E
                Case 0 'E1
                    Nummer = 1
                Case 1
                    ' Nummer is the one-based number of the level's first selection.
                    Nummer = Off_E1 + 1
            End Select

            Dim i As Integer
            For Each cte As Control In Einstellungen.Controls
                If TypeOf (cte) Is Panel Then
                    For Each ctl1 As Control In CType(cte, Panel).Controls
                        If TypeOf ctl1 Is Wahleinstellung Then
                            With CType(ctl1, Wahleinstellung)
                                .EvaState = EvaState
                                ' The control's TabIndex is the selection index into the second
                                ' dimension of WahlStatus.
                                i = .TabIndex
                                ' A WahlStatus entry is a flag string read one character at a
                                ' time: position 3 means selected, 0 selectable and 2 blocked. The
                                ' checks run in that order, so the selected flag wins. For
                                ' example, "1001" gives 3, "1000" gives 1 and "0010" gives 2,
                                ' while "0000" leaves CheckState unchanged.
                                If WahlStatus(E, i).Substring(3, 1) = 1 Then  'Selected
                                    .CheckState = 3
                                ElseIf WahlStatus(E, i).Substring(0, 1) = 1 Then 'Selectable
                                    .CheckState = 1
                                ElseIf WahlStatus(E, i).Substring(2, 1) = 1 Then 'Blocked
                                    .CheckState = 2
                                End If
                            End With
                        End If
                    Next
                End If
            Next

            ' The 21 tooltips are numbered consecutively from Nummer; for example, Nummer 1 gives
            ' the numbers 1 to 21.
            Wahleinstellung1.SetToolTip(Nummer)
            Wahleinstellung2.SetToolTip(Nummer + 1)
            Wahleinstellung3.SetToolTip(Nummer + 2)
            Wahleinstellung4.SetToolTip(Nummer + 3)
            Wahleinstellung5.SetToolTip(Nummer + 4)
            Wahleinstellung6.SetToolTip(Nummer + 5)
            Wahleinstellung7.SetToolTip(Nummer + 6)
            Wahleinstellung8.SetToolTip(Nummer + 7)
            Wahleinstellung9.SetToolTip(Nummer + 8)
            Wahleinstellung10.SetToolTip(Nummer + 9)
            Wahleinstellung11.SetToolTip(Nummer + 10)
            Wahleinstellung12.SetToolTip(Nummer + 11)
            Wahleinstellung13.SetToolTip(Nummer + 12)
            Wahleinstellung14.SetToolTip(Nummer + 13)
            Wahleinstellung15.SetToolTip(Nummer + 14)
            Wahleinstellung16.SetToolTip(Nummer + 15)
            Wahleinstellung17.SetToolTip(Nummer + 16)
            Wahleinstellung18.SetToolTip(Nummer + 17)
            Wahleinstellung19.SetToolTip(Nummer + 18)
            Wahleinstellung20.SetToolTip(Nummer + 19)
            Wahleinstellung21.SetToolTip(Nummer + 20)

        Catch ex As Exception
            FehlerMeldung.Fehler.Meldung(FehlerMeldung.Fehler.Art.mitProgrammabbruch, , ex.Message, ex.StackTrace)
        End Try
    End Sub
#End Region

#Region "DefaultDisplayBezeichnungen"
    ''' <summary>
    ''' For every selection of both levels whose display text is empty, fills in a default display
    ''' name: the product name of the last shaft in its assignment. For data from a file or received
    ''' data, the user confirms each default; otherwise the default is applied without asking. An
    ''' applied name is also written into the matching Displaybezeichnung entry, as both its value
    ''' and its changed value.
    ''' </summary>
    Private Sub DefaultDisplayBezeichnungen()
        Try
            Dim Country As Integer
            If CountryCode = "Deutsch" Then
                Country = 0
            Else
                Country = 2
            End If

            Dim strDis As String
            Dim AA As String

            Dim t As Integer
            Dim i As Integer
            Dim E1 As Integer
            Dim ProduktBez As String
            Dim intI As Integer
            Dim bolTextFound As Boolean

            ' t is the level index into Schachtzuordnung, and E1 is its offset into the flat
            ' per-selection arrays.
            For t = 0 To 1
                Select Case t
                    Case 0
                        E1 = 0
                    Case 1
                        E1 = Off_E1
                End Select
                bolTextFound = False
                For i = 0 To 20
                    ' Comparing a String with Nothing is also true for an empty string, so empty
                    ' texts are filled as well.
                    If StrDisplaybezeichnung(E1 + i) = Nothing Then
                        strDis = Schachtzuordnung(t, i)
                        ' Takes the last two characters, which is the last shaft assigned. "0512"
                        ' gives "12", and "00" means no shaft. A shorter string is taken whole, and
                        ' an empty one gives no default.
                        AA = Microsoft.VisualBasic.Strings.Right(strDis, 2)

                        intI = -1
                        bolTextFound = False
                        ProduktBez = String.Empty
                        If AA <> "00" Then
                            ' For example, "12" gives intI 11; a pair that Val reads as 0 gives -1
                            ' and is skipped by the next check.
                            intI = Int(Val(AA)) - 1 'Nach Array-Index gewandelt(-1)
                            If intI >= 0 Then

                                ' The key here is the shaft number as plain decimal text without
                                ' a leading zero, such as "5".
                                If newKurzbezeichner.HGKurzbezeichner.ContainsKey(Convert.ToString(intI + 1)) Then
                                    ' ProduktBez stays empty when the shaft has no
                                    ' HGKurzbezeichner entry, so an empty default can still be
                                    ' offered or applied.
                                    If CountryCode = "Deutsch" Then
                                        ProduktBez = newKurzbezeichner.HGKurzbezeichner(Convert.ToString(intI + 1)).BezeichnungDE
                                    Else
                                        ProduktBez = newKurzbezeichner.HGKurzbezeichner(Convert.ToString(intI + 1)).BezeichnungEN
                                    End If
                                End If
                                If DataTyp = Data_Type.FILE Or DataTyp = Data_Type.RECEIVED Then
                                    If CountryCode = "Deutsch" Then
                                        ' Answering No leaves the text empty and bolTextFound
                                        ' False, so the selection is found empty again the next
                                        ' time this method runs.
                                        If MsgBox("Für Wahl " + CStr(E1 + i + 1) + " ist kein Produkttext enthalten! " + vbCr + "Soll hier der Defaulttext '" + ProduktBez + "' eingesetzt werden?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then
                                            StrDisplaybezeichnung(E1 + i) = ProduktBez
                                            bolTextFound = True
                                        End If
                                    Else
                                        If MsgBox("For selection " + CStr(E1 + i + 1) + " is not product text available!" + vbCr + "Should be used here the Defaulttext '" + ProduktBez + "'?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then
                                            StrDisplaybezeichnung(E1 + i) = ProduktBez
                                            bolTextFound = True
                                        End If
                                    End If
                                Else
                                    StrDisplaybezeichnung(E1 + i) = ProduktBez
                                    bolTextFound = True
                                End If
                            Else
                                intI = -1
                            End If
                        End If
                        ' Only selections that received a default and have a Displaybezeichnung
                        ' entry are written back.
                        If bolTextFound = True And Not IsNothing(Displaybezeichnung(E1 + i)) Then
                            If intI = -1 Then
                                StrDisplaybezeichnung(E1 + i) = " "
                            End If
                            Displaybezeichnung(E1 + i).m_strValue = StrDisplaybezeichnung(E1 + i)
                            Displaybezeichnung(E1 + i).m_strChangedValue = StrDisplaybezeichnung(E1 + i)
                            ' The changed flag is set only for file or received data, marking the
                            ' confirmed default as a change of that entry.
                            If DataTyp = Data_Type.FILE Or DataTyp = Data_Type.RECEIVED Then
                                Displaybezeichnung(E1 + i).m_bChangeValue = True
                            End If

                        End If
                    End If
                Next
            Next

        Catch ex As Exception
            FehlerMeldung.Fehler.Meldung(FehlerMeldung.Fehler.Art.mitProgrammabbruch, , ex.Message, ex.StackTrace)
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Shows a two-line preview of the selection Wahlnummer in txtDisplay: first the zero-padded
    ''' selection number with both prices, then the short product names of its shafts. Shafts
    ''' unknown to HGKurzbezeichner can be removed from the assignment after the user confirms.
    ''' </summary>
    Public Sub DisplayanzeigeAutomat()
        Try

            Dim C As Integer
            Dim AktuelleWahl(1) As String
            Dim I3 As String
            Dim Schacht As Integer
            Dim Kurztexte As String
            Dim AnzahlSchaechte As Integer
            Dim Ebene As Integer
            Dim E As Integer
            Dim PText As String

            Kurztexte = ""
            PText = ""
            E = ErmittleEbene()
            Select Case E
                Case 0 'E1
                    Ebene = 0
                Case 1
                    Ebene = Off_E1
            End Select

            ' E indexes the level in Schachtzuordnung, while Ebene is the offset into the price
            ' arrays.
            I3 = Schachtzuordnung(E, Wahlnummer)
            ' Each shaft takes two characters, so "0512" gives two shafts, 5 and 12.
            AnzahlSchaechte = Len(I3) / 2
            For C = 0 To AnzahlSchaechte - 1
                Schacht = Convert.ToInt16(I3.Substring(C * 2, 2))
                ' A pair of "00" is an empty slot and is skipped.
                If Schacht > 0 Then
                    If newKurzbezeichner.HGKurzbezeichner.ContainsKey(Convert.ToString(Schacht)) Then
                        ' Only the German short texts are used, whatever CountryCode is; they are
                        ' joined with "+", as in "A+B" for two shafts.
                        PText = newKurzbezeichner.HGKurzbezeichner(Convert.ToString(Schacht)).ProduktkurzbezeichnerDE
                        If Kurztexte = String.Empty Then
                            Kurztexte = PText
                        Else
                            Kurztexte += "+" & PText
                        End If
                    Else
                        If MsgBox("Schachtnummer " + CStr(Schacht) + " ist bei diesem Automaten nicht zulässig!" + vbCrLf + "Soll dieser Schacht entfernt werden?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical) = MsgBoxResult.Yes Then

                            ' Automat modell nicht zulässige versteckte Produkte entfernen
                            Dim rmvString As String = String.Format("{0:00}", Schacht)
                            ' Removes every two-digit shaft entry equal to this shaft from the
                            ' assignment string. I3 still holds the old string, so the loop goes
                            ' on over all shafts that were read at the start.
                            Schachtzuordnung(E, Wahlnummer) = EntferneSchacht(Schachtzuordnung(E, Wahlnummer), rmvString)
                            ' After the removal, DataCompare gets the selection's WahlZuSchacht
                            ' and VergleichSchacht entries together with the shortened assignment
                            ' string.
                            DataCompare(WahlZuSchacht(ErmittleEbene(), Wahlnummer), VergleichSchacht(ErmittleEbene(), Wahlnummer), Schachtzuordnung(ErmittleEbene(), Wahlnummer))
                        End If
                    End If
                End If
            Next

            ' The display is only rewritten when the selection has a first price; otherwise
            ' txtDisplay keeps its previous content.
            If StrPreis1(Wahlnummer + Ebene) <> Nothing Then

                ' For example, Wahlnummer 4 at level 0 starts with "05:€". After the spaces, each
                ' price is right-aligned to at least four characters, separated by "/".
                AktuelleWahl(0) = String.Format("{0:00}", Int(Wahlnummer + Ebene + 1)) + ":€                              " + String.Format("{0,4:F}", StrPreis1(Wahlnummer + Ebene)) + "/" + String.Format("{0,4:F}", StrPreis2(Wahlnummer + Ebene))
                AktuelleWahl(1) = Kurztexte
                txtDisplay.Lines = AktuelleWahl
            End If

        Catch ex As Exception
            FehlerMeldung.Fehler.Meldung(FehlerMeldung.Fehler.Art.mitWarnung, , ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' When m_IData holds changes, asks through Datenänderung whether to keep them. ResetÄnderung
    ''' runs on either answer: Yes first applies the changes with SetÄnderungen and then resets,
    ''' while any other answer only resets.
    ''' </summary>
    Public Sub DataSave()
        Try
            If ÄnderungVorhanden(m_IData) = True Then
                Dim rlt As MsgBoxResult
                rlt = Datenänderung()
                If rlt = MsgBoxResult.Yes Then
                    SetÄnderungen(m_IData)
                    ResetÄnderung(m_IData)
                Else
                    ResetÄnderung(m_IData)
                End If
            End If
        Catch ex As Exception
            FehlerMeldung.Fehler.Meldung(FehlerMeldung.Fehler.Art.mitWarnung, , ex.Message, ex.StackTrace)
        End Try
    End Sub

#Region "Sperrzeiten abfragen"
    ''' <summary>
    ''' Each time the settings tab becomes visible while SperrzeitenAktiv is "0", asks whether
    ''' blocked times should be switched on. Yes sets the value and the changed value to "1", marks
    ''' the item changed and enables the settings tab.
    ''' </summary>
    Private Sub Einstellungen_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Einstellungen.VisibleChanged
        Try
            Dim strA As String = ""

            If Einstellungen.Visible = True Then
                If SperrzeitenAktiv.m_strValue = "0" Then
                    If CountryCode = "Deutsch" Then
                        strA = MyMsg("Die Einstellungen können nur bearbeitet werden, wenn die Sperrzeiten im Installationsmenü auf 1(ein) gestellt werden!" + "Sollen die Sperrzeiten jetzt auf 1(ein) gestellt werden?", MsgBoxStyle.Question + MsgBoxStyle.YesNo)
                    ElseIf CountryCode = "Englisch" Then
                        strA = MyMsg("The settings can only be processed, if the blocked times in the installation menu are set on 1(on)!" + "Set blocked times to 1(on)?", MsgBoxStyle.Question + MsgBoxStyle.YesNo)
                    End If

                    ' The answer from MyMsg is compared with 6, the numeric value of
                    ' MsgBoxResult.Yes.
                    If strA = 6 Then
                        SperrzeitenAktiv.m_bChangeValue = True
                        SperrzeitenAktiv.m_strChangedValue = "1"
                        SperrzeitenAktiv.m_strValue = "1"
                        Einstellungen.Enabled = True
                    End If
                End If
            End If
        Catch ex As Exception
            FehlerMeldung.Fehler.Meldung(FehlerMeldung.Fehler.Art.mitWarnung, "KeinAutomat", ex.Message, ex.StackTrace)
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Refreshes the tooltips and display texts of the selection panels for the active level. Here
    ''' E1 is one-based: 1 at level 0 and Off_E1 + 1 at level 1.
    ''' </summary>
    Private Sub UmToolTips()
        Try
            Dim E1 As Integer
            Select Case ErmittleEbene()
                Case 0
                    E1 = 1
                Case 1
                    E1 = Off_E1 + 1
            End Select
            Dim i As Integer
            For Each cte As Control In pnlAlleAnwahlen.Controls
                If TypeOf cte Is Panel Then
                    For Each ctl As Control In cte.Controls
                        ' Every user control in the panels gets its selection tooltip and a white
                        ' background, and LetzterIndex is cleared.
                        If TypeOf ctl Is UserControl Then
                            Dim fra As UserControl = CType(ctl, UserControl)
                            i = fra.TabIndex
                            If CountryCode = "Deutsch" Then
                                ToolTipInfo.SetToolTip(fra, "Wahl " + CStr(i + E1))
                            ElseIf CountryCode = "Englisch" Then
                                ToolTipInfo.SetToolTip(fra, "Selection " + CStr(i + E1))
                            End If
                            fra.BackColor = Color.White
                            LetzterIndex = Nothing
                        End If
                    Next
                End If
            Next
            For Each cte As Control In pnlAlleAnwahlen.Controls
                If TypeOf cte Is Panel Then
                    For Each ctl As Control In cte.Controls
                        If TypeOf ctl Is TextBox Then
                            Dim txt As TextBox = CType(ctl, TextBox)
                            i = txt.TabIndex
                            ' i + E1 - 1 converts back to the zero-based array index; for example,
                            ' TabIndex 0 at level 0 reads entry 0 and is labelled selection 1.
                            ctl.Text = StrDisplaybezeichnung(i + E1 - 1).Trim()
                            If CountryCode = "Deutsch" Then
                                ToolTipInfo.SetToolTip(txt, "Displaytext für Wahl " + CStr(i + E1))
                            ElseIf CountryCode = "Englisch" Then
                                ToolTipInfo.SetToolTip(txt, "Display text for selection " + CStr(i + E1))
                            End If
                        End If
                    Next
                End If
            Next
            If CountryCode = "Deutsch" Then
                ToolTipInfo.SetToolTip(chkUm1, "Umschaltung 1 der Wahlebenen")
            ElseIf CountryCode = "Englisch" Then
                ToolTipInfo.SetToolTip(chkUm1, "switching 1 for the levels")
            End If
        Catch ex As Exception
            FehlerMeldung.Fehler.Meldung(FehlerMeldung.Fehler.Art.mitProgrammabbruch, , ex.Message, ex.StackTrace)
        End Try
    End Sub
    ''' <summary>
    ''' Returns 0 when boolUm1 is False and 1 when it is True; callers use the result as the level
    ''' index and to choose the offset 0 or Off_E1.
    ''' </summary>
    Private Function ErmittleEbene() As Integer
        Try
            Dim E1 As Integer
            If boolUm1 = False Then
                E1 = 0
            Else
                E1 = 1
            End If
            ErmittleEbene = E1
        Catch ex As Exception
            FehlerMeldung.Fehler.Meldung(FehlerMeldung.Fehler.Art.mitProgrammabbruch, , ex.Message, ex.StackTrace)
        End Try
    End Function

#Region "Umschaltung1"
    ''' <summary>
    ''' Switches between the two levels. Clears the display and the choice boxes, stores the new
    ''' level in boolUm1, then rebuilds tooltips, prices and settings for that level.
    ''' </summary>
    Private Sub chkUm1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkUm1.CheckedChanged
        Try
            Application.DoEvents()
            Auswahlbetätigt = False
            txtDisplay.Text = Nothing
            ' Every checkbox in fraZuwahl and fraProdukte is disabled, and each checked one is
            ' unchecked and gets the normal back color, so no choice from the previous level
            ' carries over.
            For Each ctl As Control In fraZuwahl.Controls
                If TypeOf ctl Is CheckBox Then
                    With CType(ctl, CheckBox)
                        .Enabled = False
                        If .Checked = True Then
                            .BackColor = SystemColors.Control
                            .Checked = False
                        End If
                    End With
                End If
            Next

            Dim Kontrolle As Control
            For Each Kontrolle In fraProdukte.Controls
                If TypeOf (Kontrolle) Is CheckBox Then
                    With CType(Kontrolle, CheckBox)
                        .Enabled = False
                        If .Checked = True Then
                            .BackColor = SystemColors.Control
                            .Checked = False
                        End If
                    End With
                End If
            Next

            ' boolUm1 must be set before the refresh calls below, because each of them reads the
            ' level through ErmittleEbene.
            boolUm1 = chkUm1.Checked
            If chkUm1.Checked = True Then
                chkUm1.BackColor = SystemColors.ControlDark
            Else
                chkUm1.BackColor = SystemColors.Control
            End If
            ' All tooltips are removed first; ToolTipSchächte and UmToolTips then set them again
            ' for the active level.
            ToolTipInfo.RemoveAll()

            ToolTipSchächte()
            Auswahlbetätigt = False

            UmToolTips()

            PreiseForWahl()

            EinstellungenWahlen()

            Dim i As Integer
            Dim Ebene As Integer
            Ebene = ErmittleEbene()

            ' Copies the 21 assignment strings of the new level into the values of WahlZuSchacht.
            For i = 0 To 20
                WahlZuSchacht(Ebene, i).m_strValue = Schachtzuordnung(Ebene, i)
            Next
            Dim Index As String = ""
            If CountryCode = "Deutsch" Then
                ' The level label is one-based, so level index 1 shows as "Ebene 2".
                Index = "Ebene " + CStr(Ebene + 1)
            ElseIf CountryCode = "Englisch" Then
                Index = "Section " + CStr(Ebene + 1)
            End If

            fraSchacht.Text = Index + ":"
            lblEbene.Text = Index

        Catch ex As Exception
            FehlerMeldung.Fehler.Meldung(FehlerMeldung.Fehler.Art.mitProgrammabbruch, , ex.Message, ex.StackTrace)
        End Try
    End Sub
#End Region
End Class
