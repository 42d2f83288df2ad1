' Event handlers that let a user pick one of sixteen selection keys, view and edit that key's
' assignment of boxes in the fraZuwahl and fraProdukte frames, and edit prices for the current
' level. A key's assignment is kept in Schachtzuordnung(level, Wahlnummer) as a string of
' two-digit tab indexes. optAnwahl1_Click sets Wahlnummer and checks the listed boxes, and
' SchachtClick rebuilds and stores the string from the checked boxes, so a key must be clicked
' before its boxes are edited. Price displays write into one of four array pairs chosen by the
' price option buttons, with level 1 offset by 30. Every handler reports exceptions through
' Meldung instead of letting them leave the event.
Imports System.Math
Imports FehlerMeldung.Fehler


Partial Public Class zuordnung_dratera
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Shared CheckedChanged handler for the sixteen selection buttons. Members such as Checked and
    ''' BackgroundImage are reached late-bound through the Object sender. A checked button gets the
    ''' rbDummy image, and an unchecked one gets the optAnwahl1 image back. The key position is the
    ''' numeric tail of the control name, read from character NO_OF_KEYS_ON_PAD onward, plus 30 per
    ''' level from ErmittleEbene. The display is redrawn only when that position differs from the
    ''' one stored in i_buttonChecked.
    ''' </summary>
    Private Sub optAnwahl1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optAnwahl14.CheckedChanged, optAnwahl13.CheckedChanged, optAnwahl12.CheckedChanged, optAnwahl10.CheckedChanged, optAnwahl11.CheckedChanged, optAnwahl9.CheckedChanged, optAnwahl8.CheckedChanged, optAnwahl7.CheckedChanged, optAnwahl6.CheckedChanged, optAnwahl5.CheckedChanged, optAnwahl4.CheckedChanged, optAnwahl3.CheckedChanged, optAnwahl16.CheckedChanged, optAnwahl15.CheckedChanged, optAnwahl2.CheckedChanged, optAnwahl1.CheckedChanged
        ' LETZTE ÄNDERUNG  : 14.09.06
        Dim ButtonChecked As Boolean
        Try
            ButtonChecked = False
            If sender.checked Then
                ' The comparison with i_buttonChecked has to run before the new position is
                ' stored. If the two steps were swapped, ButtonChecked would always be False and
                ' the display would never be redrawn here.
                sender.backgroundImage = CType(resources.GetObject("rbDummy.BackgroundImage"), System.Drawing.Image)
                ' es wurde noch keine Wahltaste angeklickt
                ButtonChecked = Not (i_buttonChecked = Convert.ToInt32(Mid(sender.Name, NO_OF_KEYS_ON_PAD)) + ErmittleEbene() * 30)
                ' geklickten Button merken und auf aktiviert setzen
                i_buttonChecked = Convert.ToInt32(Mid(sender.Name, NO_OF_KEYS_ON_PAD)) + ErmittleEbene() * 30
                txtDisplay.TextAlign = HorizontalAlignment.Left
            Else ' es wird ein aktivierter Button deaktiviert
                ' Button auf nicht gedrückt setzen
                sender.BackgroundImage = CType(resources.GetObject("optAnwahl1.BackgroundImage"), System.Drawing.Image)
            End If

            If ButtonChecked Then
                DisplayanzeigeAutomat()
            End If
        Catch ex As Exception
            Meldung(Art.Fehler, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Places the gbxAnwahl group box by the selected tab. On the "Zuordnung" tab, or a tab with an
    ''' empty name, it goes to the fixed point (460, -20). On any other tab it is centred
    ''' horizontally and keeps its current Y.
    ''' </summary>
    Private Sub TabControl3_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl3.SelectedIndexChanged
        ' Letzte Änderung : 28.09.06
        ' Änderung 30.08.06: Else Zweig (Touchscreen)
        Dim i As Point
        Dim s_tabname As String
        Try
            s_tabname = TabControl3.SelectedTab.Name

            Select Case s_tabname
                Case "Zuordnung", ""
                    gbxAnwahl.Location = New Point(460, -20)
                Case Else
                    ' The division yields a Double, which becomes an Integer coordinate with
                    ' banker's rounding. For example, a control width of 800 and a box width of
                    ' 301 give 249.5, so the box is placed at X 250.
                    gbxAnwahl.Location = New Point((Me.Width - gbxAnwahl.Width) / 2, gbxAnwahl.Location.Y)
            End Select


        Catch ex As Exception
            Meldung(Art.Fehler, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Toggles boolUm1 and the colour of chkUm1. The display is cleared, and every checkbox in both
    ''' frames is disabled and unchecked. Then the tooltips and price views are rebuilt, and the
    ''' current level's assignment strings are copied into WahlZuSchacht. The boxes stay disabled
    ''' until a selection button click enables them again.
    ''' </summary>
    Private Sub chkUm1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkUm1.CheckedChanged
        ' Letzte Bearbeitung: 16.01.2007
        ' Änderung: Uminterpretation AN (24.3.05)
        ' Änderung: Schacht.txt (27.4.05)
        ' Änderung: neuen Table Item hinzufügen (13.5.05)
        ' Änderung: Optionbuttons werden deaktiviert(17.6. 05)

        Dim c As Control, cChk As CheckBox, cProd As CheckBox, s_strTemp As String
        Dim ebene As Integer, j As Integer, text As String

        Try
            ' Lets pending window messages, including queued clicks, run before the frames are
            ' reset.
            System.Windows.Forms.Application.DoEvents()

            txtDisplay.Text = Nothing
            ' Optionbuttons in Frame Zuordnung deaktivieren: 
            For Each c In fraZuwahl.Controls
                ' Checked boxes are unchecked and lose their highlight, so CheckedChanged is
                ' raised for each of them during this loop.
                If TypeOf c Is CheckBox Then
                    cChk = CType(c, CheckBox)
                    cChk.Enabled = False
                    If cChk.Checked Then
                        cChk.BackColor = SystemColors.Control
                        cChk.Checked = False
                    End If
                End If
            Next c
            For Each c In fraProdukte.Controls
                If TypeOf c Is CheckBox Then
                    cProd = CType(c, CheckBox)
                    cProd.Enabled = False
                    If cProd.Checked Then
                        cProd.BackColor = SystemColors.Control
                        cProd.Checked = False
                    End If
                End If
            Next c

            ' ÄNDERUNG: Buttonfarbe ebenfalls ändern:
            If chkUm1.Checked Then
                chkUm1.BackColor = SystemColors.ControlDark
                ' Änderung: für Uminterpretation AN (24.3.05)
                boolUm1 = True
            Else
                chkUm1.BackColor = SystemColors.Control
                boolUm1 = False
            End If

            ' neu:
            ToolTipInfo.RemoveAll()
            ToolTipSchächte() ' wahlnummer stimmt immer noch, d.h. hier der Schachtwert angezeigt wird, der zuletzt angeklickt wurde
            ' Clearing Auswahlbetätigt stops the PreisChange handler from redrawing the display
            ' until it is set True again.
            Auswahlbetätigt = False
            UmToolTips()
            PreiseForWahl()
            ' neu:
            EinstellungenWahlen()


            ' Only entries 0 to 9 of the current level are copied from Schachtzuordnung into
            ' WahlZuSchacht(...).m_strValue. Other levels and higher indexes keep their values.
            ebene = ErmittleEbene()
            For j = 0 To 9
                WahlZuSchacht(ebene, j).m_strValue = Schachtzuordnung(ebene, j)
            Next j

            ' For a CountryCode other than "Deutsch" or "Englisch" the prefix stays empty, so the
            ' frame shows only ":" and the label is blank. For example, level 1 with "Englisch"
            ' gives "Section 2:".
            s_strTemp = ""
            If CountryCode = "Deutsch" Then
                s_strTemp = "Ebene " & ebene + 1
            ElseIf CountryCode = "Englisch" Then
                s_strTemp = "Section " & ebene + 1
            End If
            fraSchacht.Text = s_strTemp & ":"
            lblEbene.Text = s_strTemp
        Catch ex As Exception
            Meldung(Art.Fehler, "", ex.Message, ex.StackTrace)
        End Try
    End Sub


    ''' <summary>
    ''' Rebuilds the assignment string of key Wahlnummer on the current level from the checked boxes
    ''' in both frames. It stores the string in Schachtzuordnung, hands it to DataCompare with the
    ''' matching WahlZuSchacht and VergleichSchacht entries, and redraws. Wahlnummer must already
    ''' have been set by optAnwahl1_Click.
    ''' </summary>
    Private Sub SchachtClick(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Letzte Bearbeitung: 01.03.2007
        ' Each Produktretrieval wird an Hauptfenster weitergegeben (14.4.05)
        ' Bei Anwahl eines Schachtes in Farbe yellow aufzeigen (28.4.05)
        ' Abfrage ob gdrücktes Wahltastenfeld () ist. 
        ' wenn gedrückt soll es auf enabled = false gestellt werden, da es keinen Sinn macht, auf eine Wahltaste  mehrere Schächte zuzuordnen 

        'Optionsfelder mit tabindex 15 bis 48
        ' Änderung: CountryCode (28.9.05)

        Dim c As Control, sString As String
        Dim ChkB As CheckBox, ChkP As CheckBox
        Dim s_index As String
        Try
            ' deaktivieren aller Produkt-Optionsbuttons 
            If sender.Checked = False Then
                sender.Backcolor = SystemColors.Control
            Else
                ' Outside expert mode, checking a product box with tab index 15 to 47 unchecks all
                ' other product boxes, so at most one product stays assigned per key. In
                ' ModusExpert several can stay checked.
                If sender.TabIndex > 14 And sender.TabIndex < 48 Then
                    If Not ModusExpert Then
                        For Each c In fraProdukte.Controls
                            If TypeOf c Is CheckBox Then
                                ChkP = CType(c, CheckBox)
                                If ChkP.TabIndex <> sender.TabIndex Then
                                    ChkP.Checked = False
                                    ChkP.BackColor = SystemColors.Control
                                End If
                            End If
                        Next c
                    End If
                End If
            End If


            ' Each checked box adds its tab index as two digits: fraZuwahl boxes are prepended and
            ' product boxes are appended. For example, fraZuwahl boxes 3 then 7 and product 20,
            ' visited in that order, give "03", then "0703", then "070320".
            sString = ""
            For Each c In fraZuwahl.Controls
                If TypeOf c Is CheckBox Then
                    ChkB = CType(c, CheckBox)
                    If (ChkB.Checked = True) Then
                        s_index = String.Format("{0:00}", ChkB.TabIndex)
                        ChkB.BackColor = Color.Yellow
                        sString = s_index & sString
                    End If
                End If
            Next c

            For Each c In fraProdukte.Controls
                If TypeOf c Is CheckBox Then
                    ChkP = CType(c, CheckBox)
                    If ChkP.Checked Then
                        s_index = String.Format("{0:00}", ChkP.TabIndex)
                        ChkP.BackColor = Color.Yellow
                        sString = sString & s_index
                        ' With several checked products, ProduktSelection ends at the last one
                        ' visited. Tab index 20 yields 5.
                        ProduktSelection = ChkP.TabIndex - 15
                    End If
                End If
            Next c


            ' In VB, comparing with Nothing is also True for an empty string, so a key with no
            ' checked box is stored as "00".
            If sString = Nothing Then
                sString = "00"
            End If


            ' The key index Wahlnummer is used without the offset of 30; the level is the first
            ' array index instead.
            Schachtzuordnung(ErmittleEbene(), Wahlnummer) = sString
            DataCompare(WahlZuSchacht(ErmittleEbene(), Wahlnummer), VergleichSchacht(ErmittleEbene(), Wahlnummer), Schachtzuordnung(ErmittleEbene(), Wahlnummer))

            DisplayanzeigeAutomat()
        Catch ex As Exception
            Meldung(Art.Fehler, "", ex.Message, ex.StackTrace)
        End Try
    End Sub


    ''' <summary>
    ''' While Zuordnung is visible, this clears both frames and enables only boxes that have a
    ''' caption. It stores the clicked key's tab index in Wahlnummer and re-checks the boxes listed
    ''' in that key's assignment string. The display is redrawn whether or not Zuordnung is visible.
    ''' </summary>
    Private Sub optAnwahl1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles optAnwahl1.Click, optAnwahl10.Click, optAnwahl11.Click, optAnwahl12.Click, optAnwahl13.Click, optAnwahl14.Click, optAnwahl15.Click, optAnwahl16.Click, optAnwahl2.Click, optAnwahl3.Click, optAnwahl4.Click, optAnwahl5.Click, optAnwahl6.Click, optAnwahl7.Click, optAnwahl8.Click, optAnwahl9.Click
        ' Letzte Bearbeitung:19.08.2005
        ' 10.7.05: Anzeige der Preise, wenn ausgeblendet 
        ' Änderung: Schacht wird angezeigt (7.6.05)
        ' Änderung: räumen und anzeigen der Kontrollkästchen (18.7.05)

        ' Optionbuttons in Frame Produkt mit tabindex 15 bis 48
        Dim c As Control, Chk As CheckBox, produktnummer As Integer, ProdZuSchacht() As String
        Dim i As Integer, hilf As Integer, s_produkt As String

        Try
            If Zuordnung.Visible Then
                ' vorhandene Kontrollkästchen in Zuordnung deaktivieren
                For Each c In fraZuwahl.Controls
                    If TypeOf c Is CheckBox Then
                        Chk = CType(c, CheckBox)
                        If Chk.Text <> Nothing Then
                            Chk.Enabled = True
                        Else
                            Chk.Enabled = False
                        End If
                        Chk.BackColor = SystemColors.Control
                        Chk.Checked = False
                    End If
                Next c
                ' vorhandene Kontrollkästchen in Produkt deaktivieren
                For Each c In fraProdukte.Controls
                    If TypeOf c Is CheckBox Then
                        Chk = CType(c, CheckBox)
                        If Chk.Text <> Nothing Then
                            Chk.Enabled = True
                        Else
                            Chk.Enabled = False
                        End If
                        Chk.BackColor = SystemColors.Control
                        Chk.Checked = False
                    End If
                Next c

                Dim z As Integer = 1
                Wahlnummer = sender.TabIndex

                s_produkt = Schachtzuordnung(ErmittleEbene(), Wahlnummer)
                ' The string is read as two-character pairs, and hilf is the index of the last
                ' pair. For example, "070320" has length 6, so hilf is 2 and the pairs are "07",
                ' "03" and "20". A two-character string gives hilf 0 and one pair.
                hilf = (s_produkt.Length - 2) / 2
                ReDim ProdZuSchacht(hilf)

                ' ÄNDERUNG: neue kreuze
                For i = 0 To hilf
                    ProdZuSchacht(i) = s_produkt.Substring(i * 2, 2)
                    ' Int on the pair string yields its numeric value, so "07" gives 7.
                    produktnummer = Int(ProdZuSchacht(i))

                    ' Numbers below 15 or from 80 up are looked for in fraZuwahl. Numbers from 15
                    ' to 79 are looked for in fraProdukte, where a match also sets
                    ' ProduktSelection to the tab index minus 15. A number that matches no box's
                    ' tab index checks nothing.
                    If produktnummer < 15 Or produktnummer >= 80 Then
                        For Each c In fraZuwahl.Controls
                            If TypeOf c Is CheckBox Then
                                Chk = CType(c, CheckBox)
                                If produktnummer = Chk.TabIndex Then
                                    Chk.Checked = True
                                    Chk.BackColor = Color.Yellow
                                End If
                            End If
                        Next c
                    Else
                        For Each c In fraProdukte.Controls
                            If TypeOf c Is CheckBox Then
                                Chk = CType(c, CheckBox)
                                If produktnummer = Chk.TabIndex Then
                                    Chk.Checked = True
                                    Chk.BackColor = Color.Yellow
                                    ProduktSelection = Chk.TabIndex - 15
                                End If
                            End If
                        Next c
                    End If

                    z = z + 2
                Next i
            End If
            DisplayanzeigeAutomat()
        Catch ex As Exception
            Meldung(Art.Fehler, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' When a price display loses focus, its PreisText is written into the string array of the
    ''' selected price kind. The value parsed by DeFormatausgabe with intNachkommastellen decimals
    ''' goes into the matching numeric array through DataCompare.
    ''' </summary>
    Private Sub Preisanzeige1_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Preisanzeige1.Leave, Preisanzeige2.Leave, Preisanzeige3.Leave, Preisanzeige4.Leave, Preisanzeige5.Leave, Preisanzeige6.Leave, Preisanzeige7.Leave, Preisanzeige8.Leave, Preisanzeige9.Leave, Preisanzeige10.Leave, Preisanzeige11.Leave, Preisanzeige12.Leave, Preisanzeige13.Leave, Preisanzeige14.Leave
        ' Letzte Bearbeitung: 12.05.05
        ' Änderung,26.4.05, Einstellung des Textwertes vor pbClick
        ' ÄNDERUNG: Variable für Tabindex-Nummer; Tabindex wird um VariableTabIndex erhöht, falls ein zweiter oder dritter Preis vorliegt

        Dim VariableTabIndex As Integer
        Dim s_tabindex As Integer
        Try
            s_tabindex = sender.TabIndex
            ' ÄNDERUNG: Preisanzeigen mit gleicher TabIndexposition, aber anderer Breite, die nur bei Ausgabe3=true angezeigt werden
            ' solange es nur ausgabe3-objekte gib, klappt es nicht:
            Select Case ErmittleEbene()
                ' Level 0 uses the tab index directly and level 1 adds 30. Any other level keeps
                ' VariableTabIndex at its default 0 and so writes into level 0's slots. For
                ' example, tab index 5 on level 1 is stored at index 35.
                Case 0
                    VariableTabIndex = 0
                Case 1
                    VariableTabIndex = 30
            End Select
            s_tabindex = s_tabindex + VariableTabIndex


            ' If none of the four price options is checked, nothing is stored.
            If optPreisA.Checked Then
                StrPreis1(s_tabindex) = sender.PreisText
                DataCompare(Preis1(s_tabindex), DeFormatausgabe(StrPreis1(s_tabindex), intNachkommastellen))
            ElseIf optPreisB.Checked Then
                StrPreis2(s_tabindex) = sender.PreisText
                DataCompare(Preis2(s_tabindex), DeFormatausgabe(StrPreis2(s_tabindex), intNachkommastellen))
            ElseIf optPreisliste1.Checked Then
                StrPreisListe1(s_tabindex) = sender.PreisText
                DataCompare(PreisListe1(s_tabindex), DeFormatausgabe(StrPreisListe1(s_tabindex), intNachkommastellen))
            ElseIf optPreisliste2.Checked Then
                StrPreisListe2(s_tabindex) = sender.PreisText
                DataCompare(PreisListe2(s_tabindex), DeFormatausgabe(StrPreisListe2(s_tabindex), intNachkommastellen))
            End If

        Catch ex As Exception
            Meldung(Art.Fehler, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Runs the update only for an active display. The question is asked only while
    ''' boolÄnderungsabfrage is False, and the flag is set True before the dialog. Later changes
    ''' therefore reuse the stored answer in boolAllePreiseÄndern.
    ''' </summary>
    Private Sub Preisanzeige1_PreisChange(ByVal Sender As Object) Handles Preisanzeige1.PreisChange, Preisanzeige2.PreisChange, Preisanzeige3.PreisChange, Preisanzeige4.PreisChange, Preisanzeige5.PreisChange, Preisanzeige6.PreisChange, Preisanzeige7.PreisChange, Preisanzeige8.PreisChange, Preisanzeige9.PreisChange, Preisanzeige10.PreisChange, Preisanzeige11.PreisChange, Preisanzeige12.PreisChange, Preisanzeige13.PreisChange, Preisanzeige14.PreisChange
        ' Letzte Bearbeitung: 11.10.2007
        ' Änderung: Abfrage, ob der Preis AKTIVIERT ist (20.1.05)
        ' ÄNDERUNG: alle Preise ändern (21.01.05)
        ' Änderung: nur preise ändern, die in Gui angezeigt sind

        ' ÄNDERUNG: alle Preise, die gerade angezeigt werden, zu ändern
        Dim contPreis As Control
        Dim rbP As Preisanzeige
        Dim TabIndexNach As Integer, s_tabindex As Integer
        Dim VariableTabIndex As Integer

        Try
            s_tabindex = Sender.TabIndex
            ' neu
            If Sender.Aktiv = True Then


                If Not boolÄnderungsabfrage Then
                    boolÄnderungsabfrage = True
                    ' For a CountryCode other than the two handled, no question is shown and
                    ' boolAllePreiseÄndern keeps its earlier value. The flag is still set.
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

                ' mögliche Preisposition ermitteln
                Select Case ErmittleEbene()
                    Case 0
                        VariableTabIndex = 0
                    Case 1
                        VariableTabIndex = 30
                End Select
                s_tabindex = s_tabindex + VariableTabIndex

                ' In all-prices mode, every Preisanzeige in pnlPreise, the sender included, has
                ' its Value written to the arrays at its own tab index plus the level offset.
                If boolAllePreiseÄndern Then
                    For Each contPreis In pnlPreise.Controls
                        If TypeOf (contPreis) Is Preisanzeige Then
                            rbP = CType(contPreis, Preisanzeige)
                            If rbP.TabIndex <> Sender.TabIndex Then
                                ' Other displays are stepped in the sender's direction: up when
                                ' its PreisText is below its Value, and down when above. They are
                                ' not stepped when the two are equal. Their Value is read after
                                ' the step.
                                If Sender.PreisText < Sender.Value Then
                                    rbP.SetUpButton()
                                ElseIf Sender.PreisText > Sender.Value Then
                                    rbP.SetDownButton()
                                End If
                            End If
                            ' neu:
                            TabIndexNach = rbP.TabIndex + VariableTabIndex


                            If optPreisA.Checked Then
                                StrPreis1(TabIndexNach) = rbP.Value
                                DataCompare(Preis1(TabIndexNach), DeFormatausgabe(StrPreis1(TabIndexNach), intNachkommastellen))
                            ElseIf optPreisB.Checked Then
                                StrPreis2(TabIndexNach) = rbP.Value
                                DataCompare(Preis2(TabIndexNach), DeFormatausgabe(StrPreis2(TabIndexNach), intNachkommastellen))
                            ElseIf optPreisliste1.Checked Then
                                StrPreisListe1(TabIndexNach) = rbP.Value
                                DataCompare(PreisListe1(TabIndexNach), DeFormatausgabe(StrPreisListe1(TabIndexNach), intNachkommastellen))
                            ElseIf optPreisliste2.Checked Then
                                StrPreisListe2(TabIndexNach) = rbP.Value
                                DataCompare(PreisListe2(TabIndexNach), DeFormatausgabe(StrPreisListe2(TabIndexNach), intNachkommastellen))
                            End If
                        End If
                    Next contPreis
                Else
                    ' Without all-prices mode, only the sender's own slot is written.
                    If optPreisA.Checked Then
                        StrPreis1(s_tabindex) = Sender.Value
                        DataCompare(Preis1(s_tabindex), DeFormatausgabe(StrPreis1(s_tabindex), intNachkommastellen))
                    ElseIf optPreisB.Checked Then
                        StrPreis2(s_tabindex) = Sender.Value
                        DataCompare(Preis2(s_tabindex), DeFormatausgabe(StrPreis2(s_tabindex), intNachkommastellen))
                    ElseIf optPreisliste1.Checked Then
                        StrPreisListe1(s_tabindex) = Sender.Value
                        DataCompare(PreisListe1(s_tabindex), DeFormatausgabe(StrPreisListe1(s_tabindex), intNachkommastellen))
                    ElseIf optPreisliste2.Checked Then
                        StrPreisListe2(s_tabindex) = Sender.Value
                        DataCompare(PreisListe2(s_tabindex), DeFormatausgabe(StrPreisListe2(s_tabindex), intNachkommastellen))
                    End If
                End If
            End If

            ' aktualisieren des Displays
            If Auswahlbetätigt Then
                ' s_tabindex already includes the level offset. The display is redrawn only when a
                ' selection was made and that adjusted position equals Wahlnummer plus the same
                ' offset.
                If Wahlnummer + VariableTabIndex = s_tabindex Then
                    DisplayanzeigeAutomat()
                End If
            End If

        Catch ex As Exception
            Meldung(Art.Fehler, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' The cup price always goes into slot 29 of StrPreis1 and Preis1, whatever level or price
    ''' option is selected.
    ''' </summary>
    Private Sub Becherpreis_PreisChange(ByVal sender As Object) Handles Becherpreis.PreisChange
        ' Letzte Bearbeitung: 13.05.05
        Try
            StrPreis1(29) = Becherpreis.Value

            DataCompare(Preis1(29), DeFormatausgabe(StrPreis1(29), intNachkommastellen))
        Catch ex As Exception
            Meldung(Art.Fehler, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Any of the four price-kind options reloads the price displays through PreiseForWahl, but
    ''' only when the hosting form is a Cis500.
    ''' </summary>
    Private Sub optPreisA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optPreisA.Click, optPreisB.Click, optPreisliste1.Click, optPreisliste2.Click
        ' Letzte Bearbeitung:16.08.05
        Try
            If TypeOf Me.ParentForm Is Cis500 Then
                PreiseForWahl()
            End If
        Catch ex As Exception
            Meldung(Art.Fehler, "", ex.Message, ex.StackTrace)
        End Try
    End Sub
End Class
