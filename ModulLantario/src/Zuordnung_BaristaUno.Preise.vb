' Handles the price and selection setup screen of a user control whose state lives in shared
' arrays: string arrays hold what the displays show, and a parallel set of arrays holds the stored
' values. Price displays, selection buttons and display-text boxes sit in one group box, and each
' is bound to an array slot by its TabIndex. The option buttons A, B, list 1 and list 2 decide
' which price array is read and written. Each edit goes through mod_Declare.DataCompare and is
' only committed when DataSave is called. The tab handler decides which controls in the group box
' are shown.
Partial Public Class Zuordnung_BaristaUno
    Inherits System.Windows.Forms.UserControl

#Region " Vom Windows Form Designer generierter Code "

#End Region

    Private Sub TabControl3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl3.SelectedIndexChanged
        Try
            Dim Preisfeldsichtbar As Boolean
            Dim WahlfeldSichtbar As Boolean
            Dim Displayändern As Boolean
            Dim intAnwahlfelder As Boolean
            ' Each case sets only the flag it needs, so the other flags keep their default False.
            ' Tab 0 shows the text boxes and enables the selection buttons while hiding the price
            ' and selection editors. Tabs 1 and 2 show only their own editor. Any other index
            ' leaves the group box where it is and hides or disables everything.
            Select Case TabControl3.SelectedIndex() ' With Tabstates the location of controls and visibility are changed
                Case 0 'Preisliste
                    gbxAnwahl.Location = New Point(460, 20)
                    Displayändern = True
                    intAnwahlfelder = True
                Case 1 'Position einstellen
                    ' This centres the group box horizontally. With Width 900 and a group box 500
                    ' wide it is placed at x = (900 - 500) / 2 = 200, and its y stays unchanged.
                    gbxAnwahl.Location = New Point((Me.Width - gbxAnwahl.Width) / 2, gbxAnwahl.Location.Y)
                    Preisfeldsichtbar = True
                Case 2 'Wahl einstellen
                    gbxAnwahl.Location = New Point((Me.Width - gbxAnwahl.Width) / 2, gbxAnwahl.Location.Y)
                    WahlfeldSichtbar = True
            End Select
            'Enumerates objects to control visibility change for use in 3 different tabs
            'Anwahl enumerator is used for different Control objects
            For Each objObj As Object In Me.gbxAnwahl.Controls
                If TypeOf objObj Is Preisanzeige Then
                    Dim objPreis As Preisanzeige
                    objPreis = CType(objObj, Preisanzeige) 'Change type of the object to object type used
                    objPreis.Visible = Preisfeldsichtbar
                ElseIf TypeOf objObj Is Wahleinstellung Then
                    Dim objWahl As Wahleinstellung
                    objWahl = CType(objObj, Wahleinstellung) 'Change type of the object to object type used
                    objWahl.Visible = WahlfeldSichtbar
                ElseIf TypeOf objObj Is TextBox Then
                    Dim objRichTextBox As TextBox
                    objRichTextBox = CType(objObj, TextBox) 'Change type of the object to object type used
                    ' txtDisplay is left out, so its visibility stays the same on every tab.
                    If objRichTextBox.Name <> "txtDisplay" Then
                        objRichTextBox.Visible = Displayändern
                    End If
                ElseIf TypeOf objObj Is Userwahl Then
                    Dim objBTN As Userwahl
                    objBTN = CType(objObj, Userwahl) 'Change type of the object to object type used
                    ' Selection buttons are only enabled or disabled, never hidden, so they remain
                    ' visible but inactive on the position and selection tabs.
                    objBTN.Enabled = intAnwahlfelder
                End If
            Next

        Catch ex As Exception
            Call FehlerMeldung.Fehler.Meldung(FehlerMeldung.Fehler.Art.Fehler, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    'Event bei Mausklick im Produktcheckbox (Produktenfenster):

    Private Sub SchachtClick(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            Const s_strModulName As String = "Private Sub SchachtClick"
            Dim i_ctlKontrolle As System.Windows.Forms.Control
            Dim s_strSchacht As String
            Dim s_strZwischenSchacht As String
            ' Unchecking a box only resets its colour here. The slot string below is still rebuilt
            ' from the boxes that remain checked.
            If sender.Checked = False Then
                sender.Backcolor = System.Drawing.SystemColors.Control
                'Produkte
            ElseIf sender.TabIndex > 14 And sender.TabIndex < 48 Then
                If mod_Declare.ModusExpert = False Then
                    'Restliche Kontrollkästchen zurücksetzen
                    For Each i_ctlKontrolle In Me.fraProdukte.Controls
                        'den Kontrollkasten des nicht angeklickten Produktes suchen ...
                        If TypeOf i_ctlKontrolle Is CheckBox Then
                            Dim chk_Produkt As CheckBox
                            chk_Produkt = CType(i_ctlKontrolle, CheckBox)
                            If chk_Produkt.TabIndex <> sender.TabIndex Then
                                chk_Produkt.Checked = False
                                chk_Produkt.Backcolor = System.Drawing.SystemColors.Control
                            End If
                        End If
                    Next
                End If
            End If

            ' The slot string is rebuilt from scratch on every click from all checked boxes, so it
            ' never depends on earlier clicks.
            s_strZwischenSchacht = ""

            For Each i_ctlKontrolle In Me.fraZuwahl.Controls
                If TypeOf i_ctlKontrolle Is CheckBox Then
                    Dim chk_Zuwahl As CheckBox
                    chk_Zuwahl = i_ctlKontrolle
                    If chk_Zuwahl.Checked = True Then
                        s_strSchacht = String.Format("{0:00}", chk_Zuwahl.TabIndex)
                        chk_Zuwahl.BackColor = Color.Yellow
                        ' Extra-selection slots are prepended in the order the Controls collection
                        ' gives them. If boxes with TabIndex 3 and then 7 are checked, the result
                        ' is "03" and then "0703".
                        s_strZwischenSchacht = s_strSchacht & s_strZwischenSchacht
                    End If
                End If
            Next

            For Each i_ctlKontrolle In Me.fraProdukte.Controls
                If TypeOf i_ctlKontrolle Is CheckBox Then
                    Dim chk_Produkt As CheckBox
                    chk_Produkt = i_ctlKontrolle
                    If chk_Produkt.Checked = True Then
                        s_strSchacht = String.Format("{0:00}", chk_Produkt.TabIndex)
                        chk_Produkt.BackColor = Color.Yellow
                        ' Product slots are appended after the extra slots. Continuing the
                        ' example, a checked product at TabIndex 20 gives "070320". The "{0:00}"
                        ' format pads to two digits, so index 7 becomes "07".
                        s_strZwischenSchacht &= s_strSchacht
                        ' Product boxes start at TabIndex 15, so ProduktSelection is zero-based:
                        ' TabIndex 20 gives 5. If several products are checked (expert mode), the
                        ' last one visited wins.
                        mod_Declare.ProduktSelection = chk_Produkt.TabIndex - 15
                    End If
                End If
            Next

            ' When no box is checked the string stays empty and is stored as "00" for the current
            ' selection number.
            If s_strZwischenSchacht = Nothing Then s_strZwischenSchacht = "00"
            Schachtzuordnung(Wahlnummer) = s_strZwischenSchacht

            'Dateninhalt prüfen
            Call mod_Declare.DataCompare(WahlZuSchacht(Wahlnummer), VergleichSchacht(Wahlnummer), Schachtzuordnung(Wahlnummer))
            Call DisplayanzeigeAutomat() 'Transferdisplay neu beschreiben

        Catch ex As Exception
            Call FehlerMeldung.Fehler.Meldung(FehlerMeldung.Fehler.Art.Fehler, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    Private Sub Preisanzeige1_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Preisanzeige2.Leave, Preisanzeige1.Leave, Preisanzeige16.Leave, Preisanzeige15.Leave, Preisanzeige13.Leave, Preisanzeige12.Leave, Preisanzeige11.Leave, Preisanzeige10.Leave, Preisanzeige9.Leave, Preisanzeige8.Leave, Preisanzeige7.Leave, Preisanzeige6.Leave, Preisanzeige5.Leave, Preisanzeige4.Leave, Preisanzeige3.Leave
        Const s_strModulName As String = "Private Sub Preisanzeige1_Leave"
        Dim s_intPreisNummer As Integer
        Dim s_intVersatz As Integer
        Try
            ' The display's TabIndex is used directly as the price index. The offset variable is
            ' never assigned in this method, so it adds nothing.
            s_intPreisNummer = sender.TabIndex
            s_intPreisNummer += s_intVersatz
            ' Only the first checked option is used, and the option buttons select which of the
            ' four string/value array pairs receives the edit.
            If optPreisA.Checked() = True Then
                StrPreis1(s_intPreisNummer) = sender.PreisText 'Pattern, Color, Text
                ' The typed text is converted to Single and formatted with intNachkommastellen
                ' before it is compared with the stored value. Text that cannot be converted
                ' raises an exception, which is reported by the Catch block, and the string array
                ' keeps the text already written.
                Call mod_Declare.DataCompare(Preis1(s_intPreisNummer), mod_Declare.DeFormatausgabe(CType(StrPreis1(s_intPreisNummer), Single), intNachkommastellen))
            ElseIf optPreisB.Checked() = True Then
                StrPreis2(s_intPreisNummer) = sender.PreisText 'Pattern, Color, Text
                Call mod_Declare.DataCompare(Preis2(s_intPreisNummer), mod_Declare.DeFormatausgabe(CType(StrPreis2(s_intPreisNummer), Single), intNachkommastellen))
            ElseIf optPreisliste1.Checked() = True Then
                StrPreisListe1(s_intPreisNummer) = sender.PreisText 'Pattern, Color, Text
                Call mod_Declare.DataCompare(PreisListe1(s_intPreisNummer), mod_Declare.DeFormatausgabe(CType(StrPreisListe1(s_intPreisNummer), Single), intNachkommastellen))
            ElseIf optPreisliste2.Checked() = True Then
                StrPreisListe2(s_intPreisNummer) = sender.PreisText 'Pattern, Color, Text
                Call mod_Declare.DataCompare(PreisListe2(s_intPreisNummer), mod_Declare.DeFormatausgabe(CType(StrPreisListe2(s_intPreisNummer), Single), intNachkommastellen))
            End If
        Catch ex As Exception
            Call FehlerMeldung.Fehler.Meldung(FehlerMeldung.Fehler.Art.Fehler, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    Private Sub Preisanzeige1_PreisChange(ByVal Sender As Object) Handles Preisanzeige2.PreisChange, Preisanzeige1.PreisChange, Preisanzeige16.PreisChange, Preisanzeige15.PreisChange, Preisanzeige13.PreisChange, Preisanzeige12.PreisChange, Preisanzeige11.PreisChange, Preisanzeige10.PreisChange, Preisanzeige9.PreisChange, Preisanzeige8.PreisChange, Preisanzeige7.PreisChange, Preisanzeige6.PreisChange, Preisanzeige5.PreisChange, Preisanzeige4.PreisChange, Preisanzeige3.PreisChange
        Const s_strModulName As String = "Private Sub Preisanzeige1_PreisChange"
        Dim intPreisNummer As Integer
        Dim intVersatz As Integer
        Try
            intPreisNummer = Sender.TabIndex

            ' Only displays flagged Aktiv propagate changes. For inactive ones, only the display
            ' refresh at the end runs.
            If Sender.Aktiv = True Then
                ' The all-prices question is asked only while boolÄnderungsabfrage is False. After
                ' that, the stored answer is reused for every later change. For a CountryCode
                ' other than Deutsch or Englisch no question is shown, and boolAllePreiseÄndern
                ' keeps its previous value.
                If boolÄnderungsabfrage = False Then
                    boolÄnderungsabfrage = True
                    If CountryCode = "Deutsch" Then
                        If MyMsg("Sollen alle angezeigten Preise im gleichen Step mitverändert werden?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                            boolAllePreiseÄndern = True
                        Else
                            boolAllePreiseÄndern = False
                        End If
                    ElseIf CountryCode = "Englisch" Then
                        If MyMsg("Shall all shown prices be changed in the same step?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                            boolAllePreiseÄndern = True
                        Else
                            boolAllePreiseÄndern = False
                        End If
                    End If
                End If
                intPreisNummer += intVersatz
                If boolAllePreiseÄndern = True Then
                    For Each i_ctlKontrolle As Control In Me.gbxAnwahl.Controls
                        'den Kontrollkasten des nicht angeklickten Produktes suchen ...
                        If TypeOf i_ctlKontrolle Is Preisanzeige Then
                            Dim objPreisanzeige As Preisanzeige
                            objPreisanzeige = CType(i_ctlKontrolle, Preisanzeige)
                            If objPreisanzeige.TabIndex <> Sender.TabIndex Then
                                ' The sender's PreisText is compared with its Value to pick a
                                ' direction. Every other display is stepped up or down once in
                                ' that direction, and when the two are equal none is stepped.
                                If Sender.PreisText < Sender.Value Then

                                    objPreisanzeige.SetUpButton()
                                ElseIf Sender.PreisText > Sender.Value Then

                                    objPreisanzeige.SetDownButton()
                                End If
                            End If
                            ' This write runs for every price display, the sender included, so
                            ' after a bulk step each visible price is copied back into the
                            ' selected array at its own TabIndex.
                            Dim numberInt As Integer = objPreisanzeige.TabIndex + intVersatz
                            If optPreisA.Checked() = True Then
                                StrPreis1(numberInt) = objPreisanzeige.Value 'Pattern, Color, Text
                                Call mod_Declare.DataCompare(Preis1(numberInt), mod_Declare.DeFormatausgabe(CType(StrPreis1(numberInt), Single), intNachkommastellen))
                            ElseIf optPreisB.Checked() = True Then
                                StrPreis2(numberInt) = objPreisanzeige.Value 'Pattern, Color, Text
                                Call mod_Declare.DataCompare(Preis2(numberInt), mod_Declare.DeFormatausgabe(CType(StrPreis2(numberInt), Single), intNachkommastellen))
                            ElseIf optPreisliste1.Checked() = True Then
                                StrPreisListe1(numberInt) = objPreisanzeige.Value 'Pattern, Color, Text
                                Call mod_Declare.DataCompare(PreisListe1(numberInt), mod_Declare.DeFormatausgabe(CType(StrPreisListe1(numberInt), Single), intNachkommastellen))
                            ElseIf optPreisliste2.Checked() = True Then
                                StrPreisListe2(numberInt) = objPreisanzeige.Value 'Pattern, Color, Text
                                Call mod_Declare.DataCompare(PreisListe2(numberInt), mod_Declare.DeFormatausgabe(CType(StrPreisListe2(numberInt), Single), intNachkommastellen))
                            End If
                        End If
                    Next
                Else
                    ' Single-price path: only the sender's slot is updated, using its Value rather
                    ' than its PreisText as the Leave handler does.
                    If optPreisA.Checked() = True Then
                        StrPreis1(intPreisNummer) = Sender.Value 'Pattern, Color, Text
                        Call mod_Declare.DataCompare(Preis1(intPreisNummer), mod_Declare.DeFormatausgabe(CType(StrPreis1(intPreisNummer), Single), intNachkommastellen))
                    ElseIf optPreisB.Checked() = True Then
                        StrPreis2(intPreisNummer) = Sender.Value 'Pattern, Color, Text
                        Call mod_Declare.DataCompare(Preis2(intPreisNummer), mod_Declare.DeFormatausgabe(CType(StrPreis2(intPreisNummer), Single), intNachkommastellen))
                    ElseIf optPreisliste1.Checked() = True Then
                        StrPreisListe1(intPreisNummer) = Sender.Value 'Pattern, Color, Text
                        Call mod_Declare.DataCompare(PreisListe1(intPreisNummer), mod_Declare.DeFormatausgabe(CType(StrPreisListe1(intPreisNummer), Single), intNachkommastellen))
                    ElseIf optPreisliste2.Checked() = True Then
                        StrPreisListe2(intPreisNummer) = Sender.Value 'Pattern, Color, Text
                        Call mod_Declare.DataCompare(PreisListe2(intPreisNummer), mod_Declare.DeFormatausgabe(CType(StrPreisListe2(intPreisNummer), Single), intNachkommastellen))
                    End If
                End If
            End If
            ' The machine display is redrawn only when a selection is active and the changed price
            ' belongs to the selection currently shown.
            If Auswahlbetätigt = True Then
                If Wahlnummer = intPreisNummer Then
                    DisplayanzeigeAutomat() 'Transferdisplay neu beschreiben
                End If
            End If
        Catch ex As Exception
            Call FehlerMeldung.Fehler.Meldung(FehlerMeldung.Fehler.Art.Fehler, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    Private Sub PreiseForWahl()
        Const s_strModulName As String = "Private Sub PreiseForWahl"
        Dim s_strHelp As String
        Dim ctlControl As Control
        Try
            s_strHelp = String.Empty
            ' The tooltip prefix comes from resource text chosen by the checked option. For list A
            ' it also depends on EvaState. If no option is checked the prefix stays empty.
            If optPreisA.Checked Then
                If EvaState = newEvaState.Eva5_0 Then
                    s_strHelp = MyResourcetext("strPreisAEva50")
                Else
                    s_strHelp = MyResourcetext("strPreisAEva61")
                End If
            ElseIf optPreisB.Checked Then
                s_strHelp = MyResourcetext("strPreisB")
            ElseIf optPreisliste1.Checked Then
                s_strHelp = MyResourcetext("strPreisListe1")
            ElseIf optPreisliste2.Checked Then
                s_strHelp = MyResourcetext("strPreisListe2")
            End If
            For Each ctlControl In Me.gbxAnwahl.Controls
                If TypeOf ctlControl Is Preisanzeige Then
                    Dim objPreisanzeige As Preisanzeige
                    objPreisanzeige = CType(ctlControl, Preisanzeige)
                    ' In VB, + binds tighter than &, so the number is TabIndex + 1: the display at
                    ' TabIndex 0 gets the prefix followed by " 1".
                    objPreisanzeige.SetToolTip(s_strHelp & " " & objPreisanzeige.TabIndex + 1) 'Pattern, Color, Text
                    If optPreisA.Checked() = True Then
                        ' The display is loaded from the array of the checked option at its own
                        ' TabIndex. This is the same index the Leave and PreisChange handlers
                        ' write to, so switching options shows that list's stored text.
                        objPreisanzeige.PreisText = StrPreis1(objPreisanzeige.TabIndex)
                    ElseIf optPreisB.Checked() = True Then
                        objPreisanzeige.PreisText = StrPreis2(objPreisanzeige.TabIndex)
                    ElseIf optPreisliste1.Checked() = True Then
                        objPreisanzeige.PreisText = StrPreisListe1(objPreisanzeige.TabIndex)
                    ElseIf optPreisliste2.Checked() = True Then
                        objPreisanzeige.PreisText = StrPreisListe2(objPreisanzeige.TabIndex)
                    End If
                End If
            Next
        Catch ex As Exception
            Call FehlerMeldung.Fehler.Meldung(FehlerMeldung.Fehler.Art.Fehler, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    Private Sub UmToolTips() 'Beschreibungen der Userwahlbetätigungsfelder

        Const s_strModulName As String = "Private Sub UmToolTips"
        Dim ctlKontrolle As Control
        Dim intSchleife As Integer
        Try
            'Userwahl
            For Each ctlKontrolle In Me.gbxAnwahl.Controls
                If TypeOf ctlKontrolle Is Userwahl Then
                    Dim btnUserwahl As Userwahl
                    btnUserwahl = CType(ctlKontrolle, Userwahl)
                    intSchleife = btnUserwahl.TabIndex
                    ' Only selection buttons with TabIndex 0 to 15 get a tooltip, numbered from 1.
                    ' Buttons outside that range, or any CountryCode other than the two handled,
                    ' get no tooltip.
                    If intSchleife >= 0 And intSchleife < 16 Then
                        If CountryCode = "Deutsch" Then
                            Me.ToolTipInfo.SetToolTip(btnUserwahl, "Wahl " & intSchleife + 1)
                        ElseIf CountryCode = "Englisch" Then
                            Me.ToolTipInfo.SetToolTip(btnUserwahl, "Selection " & intSchleife + 1)
                        End If
                    End If
                End If
            Next
            'DisplayTexte
            For Each ctlKontrolle In Me.gbxAnwahl.Controls
                If TypeOf ctlKontrolle Is TextBox Then
                    Dim txtDisplay As TextBox
                    txtDisplay = CType(ctlKontrolle, TextBox)
                    intSchleife = txtDisplay.TabIndex
                    ' Only text boxes whose name contains "Wahl" are handled here. Their TabIndex
                    ' must be a valid index into StrDisplaybezeichnung.
                    If txtDisplay.Name.IndexOf("Wahl") <> -1 Then
                        ' A Nothing entry leaves the box text unchanged instead of clearing it.
                        If Not IsNothing(StrDisplaybezeichnung(intSchleife)) Then
                            txtDisplay.Text = (StrDisplaybezeichnung(intSchleife)).Trim
                        End If
                        If CountryCode = "Deutsch" Then
                            Me.ToolTipInfo.SetToolTip(txtDisplay, "Displaytext für Wahl " & intSchleife + 1)
                        ElseIf CountryCode = "Englisch" Then
                            Me.ToolTipInfo.SetToolTip(txtDisplay, "Display text for selection " & intSchleife + 1)
                        End If
                    End If
                End If
            Next
        Catch ex As Exception
            Call FehlerMeldung.Fehler.Meldung(FehlerMeldung.Fehler.Art.Fehler, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    Public Sub DataSave()
        Const s_strModulName As String = "Public Sub DataSave"
        Dim DiaErg As MsgBoxResult
        Try
            'Dateninhalt prüfen
            If mod_Declare.ÄnderungVorhanden(m_IData) = True Then
                DiaErg = Datenänderung()
                If DiaErg = MsgBoxResult.Yes Then
                    'ALTER Inhalt 0 und NEUER Inhalt <> 0:Datensatz aufnehmen
                    'ALTER Inhalt <> 0 und NEUER Inhalt <> 0:Datensatz aufnehmen
                    'ALTER Inhalt <> 0 und NEUER Inhalt = 0:Datensatz eliminieren und auffüllen mit 0
                    'ALTER Inhalt 0 und NEUER Inhalt = 0:kein Datensatz vorhanden
                    'ALTER Inhalt = NEUER Inhalt:kein Datensatz vorhanden
                    Call mod_Declare.SetÄnderungen(m_IData)
                End If
                ' The change tracking is reset whether or not the user confirmed. Declining
                ' therefore discards the pending changes instead of asking again on the next save.
                Call mod_Declare.ResetÄnderung(m_IData)
            End If

        Catch ex As Exception
            Call FehlerMeldung.Fehler.Meldung(FehlerMeldung.Fehler.Art.Fehler, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    Private Sub Wahl1_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtWahl1.Leave, txtWahl8.Leave, txtWahl7.Leave, txtWahl6.Leave, txtWahl5.Leave, txtWahl4.Leave, txtWahl3.Leave, txtWahl2.Leave
        Const s_strModulName As String = "Private Sub Wahl1_Leave"
        Dim s_intWahlNummer, s_intVersatz As Integer
        Try
            ' The text box's TabIndex picks the slot. The offset variable is never assigned here,
            ' so it adds nothing.
            s_intWahlNummer = sender.TabIndex
            Call mod_Declare.DataCompare(Displaybezeichnung(s_intWahlNummer + s_intVersatz), StrDisplaybezeichnung(s_intWahlNummer)) 'Displaytexte
            ' Each text box compares two consecutive entries, at TabIndex and TabIndex + 1, so
            ' both arrays must have a slot one past the box's TabIndex.
            Call mod_Declare.DataCompare(Displaybezeichnung((s_intWahlNummer + s_intVersatz) + 1), StrDisplaybezeichnung(s_intWahlNummer + 1))
        Catch ex As Exception
            Call FehlerMeldung.Fehler.Meldung(FehlerMeldung.Fehler.Art.Fehler, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

End Class
