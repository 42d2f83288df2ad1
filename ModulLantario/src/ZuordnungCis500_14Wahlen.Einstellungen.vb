' Shows and edits the per-selection settings of a vending machine configuration on a UserControl,
' for one of four selection levels at a time. ErmittleEbene turns the two switch flags into level
' 0 to 3. The other methods turn that level into an offset into flat shared arrays: 15 slots per
' level, of which 14 selections are shown. They then fill prices, setting states, display texts
' and tooltips from those arrays. Several methods ask the user through message boxes before
' changing shaft assignments, default texts, blocked times or saved data, and every method reports
' exceptions through Fehler.Meldung instead of rethrowing.
Option Strict Off
Option Explicit On

Imports System
Imports ModulLantario.Wahleinstellung
Imports System.IO
Imports BasisModul
Imports FehlerMeldung
Imports FehlerMeldung.Fehler
Partial Public Class ZuordnungCis500_14Wahlen
    Inherits System.Windows.Forms.UserControl


    ''' <summary>
    ''' die Preise je nach Wahlebene
    ''' </summary>
    Private Sub PreiseForWahl()
        ' k is the zero-based offset of the level's first slot in the flat price arrays, 15 slots
        ' per level, so level 2 starts at slot 30.
        Dim k As Integer 'Zähler
        Try
            Select Case ErmittleEbene()
                Case 0
                    k = 0
                Case 1
                    k = 15
                Case 2
                    k = 30
                Case 3
                    k = 45
            End Select

            ' The tooltip prefix follows the checked price option, and option A also depends on
            ' EvaState. If no option is checked the prefix stays empty and the tooltips show only
            ' the number.
            Dim ToolTippreis As String = String.Empty

            If optPreisA.Checked Then
                If EvaState = newEvaState.Eva5_0 Then
                    ToolTippreis = MyResourcetext("strPreisAEva50")
                Else
                    ToolTippreis = MyResourcetext("strPreisAEva61")
                End If
            Else
                If optPreisB.Checked Then
                    ToolTippreis = MyResourcetext("strPreisB")
                Else
                    If optPreisliste1.Checked Then ToolTippreis = MyResourcetext("strPreisListe1") Else If optPreisliste2.Checked Then ToolTippreis = MyResourcetext("strPreisListe2")
                End If
            End If

            ' Each price display finds its price by TabIndex: the array slot is k + TabIndex, and
            ' the tooltip number is one higher so that it counts from 1. Example: level 1,
            ' TabIndex 4 gives slot 19 and tooltip " 20". Controls of other types are skipped.
            For Each Steuer In pnlPreise.Controls

                If TypeOf Steuer Is Preisanzeige Then
                    With CType(Steuer, Preisanzeige)
                        .SetToolTip(ToolTippreis & " " & k + .TabIndex + 1)
                        ' The same checked option decides which array is read. If none is checked,
                        ' PreisText keeps its previous value.
                        If optPreisA.Checked Then
                            .PreisText = StrPreis1(k + .TabIndex)
                        ElseIf optPreisB.Checked Then
                            .PreisText = StrPreis2(k + .TabIndex)
                        ElseIf optPreisliste1.Checked Then
                            .PreisText = StrPreisListe1(k + .TabIndex)
                        ElseIf optPreisliste2.Checked Then
                            .PreisText = StrPreisListe2(k + .TabIndex)
                        End If
                    End With
                End If
            Next Steuer


            ' The cup frame is always shown, and MitBecherwerk only decides whether it is enabled.
            ' Under Option Strict Off the stored value is converted to a number for this
            ' comparison.
            fraBecherpreis.Visible = True
            If m_IData.Item("MitBecherwerk").m_strValue = 0 Then
                fraBecherpreis.Enabled = False
            Else
                fraBecherpreis.Enabled = True

                ' The first cup price uses the fixed slot 29, labelled 30, whatever level is
                ' selected.
                Becherpreis1.SetToolTip(ToolTippreis & " 30")
                If optPreisA.Checked Then
                    Becherpreis1.PreisText = StrPreis1(29)
                ElseIf optPreisB.Checked Then
                    Becherpreis1.PreisText = StrPreis2(29)
                ElseIf optPreisliste1.Checked Then
                    Becherpreis1.PreisText = StrPreisListe1(29)
                ElseIf optPreisliste2.Checked Then
                    Becherpreis1.PreisText = StrPreisListe2(29)
                End If
                ' The second cup price, slot 60 labelled 61, is shown only when MitBecherwerk is 2
                ' and StrPreis1 has an entry there. Or evaluates both sides.
                If IsNothing(StrPreis1(60)) = True Or m_IData.Item("MitBecherwerk").m_strValue <> 2 Then
                    pnlBecher2.Visible = False
                Else
                    pnlBecher2.Visible = True
                    Becherpreis2.SetToolTip(ToolTippreis & " 61")
                    If optPreisA.Checked Then
                        Becherpreis2.PreisText = StrPreis1(60)
                    ElseIf optPreisB.Checked Then
                        Becherpreis2.PreisText = StrPreis2(60)
                    ElseIf optPreisliste1.Checked Then
                        Becherpreis2.PreisText = StrPreisListe1(60)
                    ElseIf optPreisliste2.Checked Then
                        Becherpreis2.PreisText = StrPreisListe2(60)
                    End If
                End If
            End If


        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Laufzeitfehler, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' die Wahleinstellungen der Wahlen für die gewählte Ebene anzeigen
    ''' </summary>
    Private Sub EinstellungenWahlen()

        ' Here k is the one-based number of the level's first selection, used only for tooltips:
        ' 1, 16, 31 or 46.
        Dim k As Integer 'Zähler
        Dim m As Integer
        Dim e As Integer
        Dim Steuer As Control


        Try
            ' While boolDrucken is set nothing is updated, and the controls keep their earlier
            ' state.
            If Not boolDrucken Then

                e = ErmittleEbene()
                Select Case e
                    Case 0
                        k = 1
                    Case 1
                        k = 16
                    Case 2
                        k = 31
                    Case 3
                        k = 46
                End Select

                For Each Steuer In Einstellungen.Controls
                    If TypeOf Steuer Is Wahleinstellung Then
                        With CType(Steuer, Wahleinstellung)
                            ' Each settings control gets EvaState before its state is set.
                            ' WahlStatus is read by level e and by the control's TabIndex, so a
                            ' TabIndex must equal the selection's position within the level.
                            .EvaState = EvaState
                            m = .TabIndex
                            ' Position 3 wins over position 0, which wins over position 2;
                            ' position 1 is not read. If none of them is 1, the box is set to
                            ' Unchecked (0, frei). Under Option Strict Off
                            ' the character is converted to a number, so a non-digit throws and
                            ' the remaining boxes stay unset.
                            If WahlStatus(e, m).Substring(3, 1) = 1 Then
                                .CheckState = System.Windows.Forms.CheckState.Checked
                            Else
                                If WahlStatus(e, m).Substring(0, 1) = 1 Then
                                    .CheckState = System.Windows.Forms.CheckState.Unchecked
                                Else
                                    If WahlStatus(e, m).Substring(2, 1) = 1 Then
                                        .CheckState = System.Windows.Forms.CheckState.Indeterminate
                                    Else
                                        .CheckState = System.Windows.Forms.CheckState.Unchecked
                                    End If
                                End If
                            End If
                        End With
                    End If
                Next


                ' The fourteen controls are numbered in a row starting at k, so level 3 gives 46
                ' to 59. Numbers 15, 30, 45 and 60 are not given to these controls.
                Wahleinstellung1.SetToolTip(k)
                Wahleinstellung2.SetToolTip(k + 1)
                Wahleinstellung3.SetToolTip(k + 2)
                Wahleinstellung4.SetToolTip(k + 3)
                Wahleinstellung5.SetToolTip(k + 4)
                Wahleinstellung6.SetToolTip(k + 5)
                Wahleinstellung7.SetToolTip(k + 6)
                Wahleinstellung8.SetToolTip(k + 7)
                Wahleinstellung9.SetToolTip(k + 8)
                Wahleinstellung10.SetToolTip(k + 9)
                Wahleinstellung11.SetToolTip(k + 10)
                Wahleinstellung12.SetToolTip(k + 11)
                Wahleinstellung13.SetToolTip(k + 12)
                Wahleinstellung14.SetToolTip(k + 13)
            End If
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Laufzeitfehler, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Produkttexte prüfen und ggf. übernehmen
    ''' </summary>
    Private Sub DefaultDisplayBezeichnungen()
        'Prüfen ob Displaybezeichnung in ÜBerschrift enthalten ist, wenn nicht schauen ob zuordnungsliste eine enthält
        ' und dies dann Standardmässig in die Zuordnungsliste eingestzt werden -> Abfragen mit MsgBox
        Dim schachtNummer As String
        Dim strTarget As String
        Dim strBezeichnung As String
        Dim intIndexBezeichnung As Integer
        Dim ebene As Integer
        Dim wahl As Integer
        Try

            strBezeichnung = String.Empty
            If CountryCode = "Deutsch" Then ebene = 0 Else ebene = 2
            'Wahlebenen 1 bis 4

            For e As Integer = 0 To 3
                ' Unlike the other methods, this one walks all four levels and not only the
                ' current one, using slot offsets 0, 15, 30 and 45 and the first 14 slots of each
                ' level.
                Select Case e
                    Case 0
                        wahl = 0
                    Case 1
                        wahl = 15
                    Case 2
                        wahl = 30
                    Case 3
                        wahl = 45
                End Select


                'Wahlen 1 bis 14
                Dim Änderung As Boolean = False
                ' Änderung is declared once per level but reset for each selection, so it only
                ' reflects the current selection.
                For i As Integer = 0 To 13
                    ' Only selections whose display text is empty are touched, so existing texts
                    ' are never overwritten.
                    If StrDisplaybezeichnung(wahl + i) = Nothing Then
                        strTarget = Schachtzuordnung(e, i)
                        ' This takes the last two characters, e.g. "0312" gives "12". A shorter
                        ' assignment is taken whole, and an empty one gives no default.
                        schachtNummer = Microsoft.VisualBasic.Strings.Right(strTarget, 2)

                        intIndexBezeichnung = -1
                        Änderung = False
                        strBezeichnung = String.Empty
                        If schachtNummer <> "00" Then

                            ' Val reads the digits, so "07" becomes 7, and subtracting one gives
                            ' index 6. The product name is then looked up under the key "7", and
                            ' "00" skips the selection.
                            intIndexBezeichnung = CInt(Int(Val(schachtNummer))) - 1

                            If intIndexBezeichnung >= 0 Then
                                'Flavor ersetzen
                                If newKurzbezeichner.HGKurzbezeichner.ContainsKey(Convert.ToString(intIndexBezeichnung + 1)) Then

                                    If CountryCode = "Deutsch" Then
                                        strBezeichnung = newKurzbezeichner.HGKurzbezeichner(Convert.ToString(intIndexBezeichnung + 1)).BezeichnungDE

                                    Else
                                        strBezeichnung = newKurzbezeichner.HGKurzbezeichner(Convert.ToString(intIndexBezeichnung + 1)).BezeichnungEN

                                    End If
                                End If
                                ' For file or received data the user is asked once per selection,
                                ' and otherwise the default is applied silently. The number in the
                                ' message counts from 1: level 2 with i = 2 gives "Wahl 33".
                                If DataTyp = Data_Type.FILE Or DataTyp = Data_Type.RECEIVED Then

                                    If CountryCode = "Deutsch" Then
                                        If MsgBox("Für Wahl " & wahl + i + 1 & " ist kein Produkttext enthalten! " & vbCr & _
                                                  "Soll hier der Defaulttext '" & strBezeichnung & "' eingesetzt werden?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then
                                            StrDisplaybezeichnung(wahl + i) = strBezeichnung
                                            Änderung = True
                                        Else
                                        End If
                                    Else
                                        If MsgBox("For selection " & wahl + i + 1 & " is not product text available!" & vbCr & _
                                                  "Should be used here the Defaulttext '" & strBezeichnung & "'?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then
                                            StrDisplaybezeichnung(wahl + i) = strBezeichnung
                                            Änderung = True
                                        Else
                                        End If
                                    End If
                                Else
                                    StrDisplaybezeichnung(wahl + i) = strBezeichnung
                                    Änderung = True
                                End If
                            Else
                                intIndexBezeichnung = -1
                            End If
                        End If
                        ' The new text is copied into the Displaybezeichnung entry only when
                        ' something changed and that entry exists. Value and changed value are set
                        ' alike, but the change flag is set only for file or received data.
                        If Änderung And Not IsNothing(Displaybezeichnung(wahl + i)) Then
                            If intIndexBezeichnung = -1 Then
                                StrDisplaybezeichnung(wahl + i) = " "
                            End If
                            Displaybezeichnung(wahl + i).m_strValue = StrDisplaybezeichnung(wahl + i)

                            Displaybezeichnung(wahl + i).m_strChangedValue = StrDisplaybezeichnung(wahl + i)
                            If DataTyp = Data_Type.FILE Or DataTyp = Data_Type.RECEIVED Then
                                Displaybezeichnung(wahl + i).m_bChangeValue = True
                            End If
                        End If
                    End If
                Next i
            Next e
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Laufzeitfehler, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' die Displayanzeige für die gewählte Wahlnummer
    ''' </summary>
    Public Sub DisplayanzeigeAutomat()

        Dim s(1) As String 'Zwischenspeicher
        Dim ebene As Integer
        Dim p As String 'Zwischenspeicher Produkttext
        Dim t As String 'Zwischenspeicher Displaytext
        Dim wahl As Integer
        Dim zeichen As Integer
        Dim strTarget As String
        Dim intPointer As Integer
        Dim temp As String
        Try

            t = ""
            p = ""

            ' Wahlnummer counts from zero within the level, and wahl is the level's slot offset,
            ' as in the other methods.
            ebene = ErmittleEbene()
            'Wahleben nach der Lage in der Liste
            Select Case ebene
                Case 0
                    wahl = 0
                Case 1
                    wahl = 15
                Case 2
                    wahl = 30
                Case 3
                    wahl = 45
            End Select

            strTarget = Schachtzuordnung(ebene, Wahlnummer)
            ' The assignment holds two-digit shaft numbers back to back, so "0312" gives two
            ' pairs, 3 and 12. intPointer is the number of pairs.
            intPointer = CInt(Len(strTarget) / 2)

            For i As Integer = 0 To intPointer - 1
                ' Convert.ToInt16 throws on a pair that is not a number. The handler below reports
                ' that as a warning, and the display is not updated.
                zeichen = Convert.ToInt16(strTarget.Substring(i * 2, 2))

                ' Zero pairs are ignored. Known shafts are joined with "+" in assignment order,
                ' always using the German short name whatever CountryCode is.
                If zeichen > 0 Then 'Kondition
                    If newKurzbezeichner.HGKurzbezeichner.ContainsKey(Convert.ToString(zeichen)) Then
                        p = newKurzbezeichner.HGKurzbezeichner(Convert.ToString(zeichen)).ProduktkurzbezeichnerDE
                        If t = String.Empty Then
                            t = p
                        Else
                            t = t & "+" & p
                        End If
                    Else
                        'Die Schlüsselnummer ist nicht in der Liste vorhanden -> Zuordnung ändern
                        If MsgBox("Schachtnummer " & zeichen & " ist bei diesem Automaten nicht zulässig!" & vbCrLf & "Soll dieser Schacht entfernt werden?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical) = MsgBoxResult.Yes Then
                            temp = String.Format("{0:00}", zeichen)
                            Schachtzuordnung(ebene, Wahlnummer) = EntferneSchacht(Schachtzuordnung(ebene, Wahlnummer), temp)

                            DataCompare(WahlZuSchacht(ErmittleEbene(), Wahlnummer), VergleichSchacht(ErmittleEbene(), Wahlnummer), Schachtzuordnung(ErmittleEbene(), Wahlnummer))
                        End If
                    End If
                End If
            Next i

            ' The display lines are replaced only when the selection has a first price. Otherwise
            ' txtDisplay keeps its earlier content, even if shafts were removed above.
            If StrPreis1(Wahlnummer + wahl) <> Nothing Then

                ' The first line is the one-based selection number with two digits, followed by
                ' prices right-aligned in width four and separated by "/". Eva5_0 shows price
                ' 1/price 2, and other states show price 1/list 1/list 2. Example: level 1,
                ' Wahlnummer 2 reads slot 17 and starts with "18:€".
                If EvaState = newEvaState.Eva5_0 Then
                    'Preise bei Eva50
                    s(0) = String.Format("{0:00}", Int(Wahlnummer + wahl + 1)) & ":€                              " & String.Format("{0,4:F}", StrPreis1(Wahlnummer + wahl)) & "/" & String.Format("{0,4:F}", StrPreis2(Wahlnummer + wahl))
                Else
                    'Preise bei Eva61
                    s(0) = String.Format("{0:00}", Int(Wahlnummer + wahl + 1)) & ":€                       " & String.Format("{0,4:F}", StrPreis1(Wahlnummer + wahl)) & "/" & String.Format("{0,4:F}", StrPreisListe1(Wahlnummer + wahl)) & "/" & String.Format("{0,4:F}", StrPreisListe2(Wahlnummer + wahl))
                End If

                ' The second line holds the joined short names, and it is empty when no known
                ' shaft was found.
                s(1) = t
                txtDisplay.Lines = s
            End If

        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Warnung, "", ex.Message, ex.StackTrace)
        End Try

    End Sub

    Public Sub DataSave()
        Dim a As MsgBoxResult
        Try
            ' The user is asked only when changes are pending. The change state is reset after the
            ' question whether the answer was Yes or not.
            If ÄnderungVorhanden(m_IData) Then
                a = Datenänderung()
                If a = MsgBoxResult.Yes Then
                    SetÄnderungen(m_IData)
                End If
                ResetÄnderung(m_IData)
            End If
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Warnung, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    Private Sub Einstellungen_VisibleChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Einstellungen.VisibleChanged
        Dim msg As String
        Try

            msg = ""
            ' The check runs only when the panel becomes visible, not when it is hidden, and only
            ' while SperrzeitenAktiv is "0".
            If Einstellungen.Visible Then
                ' Prüfen, ob die Voraussetzungen für diese Arbeit stimmen...
                If SperrzeitenAktiv.m_strValue = "0" Then
                    If CountryCode = "Deutsch" Then
                        msg = MyMsg("Die Einstellungen können nur bearbeitet werden, wenn die Sperrzeiten im Installationsmenü auf 1(ein) gestellt werden!Sollen die Sperrzeiten jetzt auf 1(ein) gestellt werden?", MsgBoxStyle.YesNo + MsgBoxStyle.Question)
                    ElseIf CountryCode = "Englisch" Then
                        msg = MyMsg("The settings can only be processed, if the blocked times in the installation menu are set on 1(on)!Set blocked times to 1(on)?", MsgBoxStyle.YesNo + MsgBoxStyle.Question)
                    End If

                    ' The answer is kept in a String and compared with MsgBoxResult.Yes, which
                    ' relies on the conversion allowed by Option Strict Off. On Yes, the value,
                    ' the changed value and the change flag are all set and the panel is enabled.
                    ' On No nothing changes.
                    If msg = MsgBoxResult.Yes Then
                        SperrzeitenAktiv.m_bChangeValue = True
                        SperrzeitenAktiv.m_strValue = "1"
                        SperrzeitenAktiv.m_strChangedValue = "1"
                        Einstellungen.Enabled = True
                    End If
                End If
            End If
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Warnung, "KeinAutomat", ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Relabels the controls for the current level, so it has to run after boolUm1 or boolUm2
    ''' change, because k comes from ErmittleEbene.
    ''' </summary>
    Private Sub UmToolTips()
        Dim k As Integer    'Zählvariable
        Dim n As Integer    'Zählvariable
        Dim Steuer As Control
        Try

            Select Case ErmittleEbene()
                Case 0
                    k = 1
                Case 1
                    k = 16
                Case 2
                    k = 31
                Case 3
                    k = 46
            End Select

            ' Each user control gets the one-based selection number TabIndex + k as its tooltip
            ' and a white background, and LetzterIndex is cleared. Example: level 2 with TabIndex
            ' 3 gives "Wahl 34".
            For Each Steuer In fraAnwahl.Controls
                If TypeOf Steuer Is UserControl Then
                    With CType(Steuer, UserControl)
                        n = .TabIndex
                        If CountryCode = "Deutsch" Then
                            ToolTipInfo.SetToolTip(Steuer, "Wahl " & n + k)
                        ElseIf CountryCode = "Englisch" Then
                            ToolTipInfo.SetToolTip(Steuer, "Selection " & n + k)
                        End If
                        .BackColor = Color.White
                        LetzterIndex = Nothing
                    End With
                End If
            Next


            ' A text box with TabIndex n reads the zero-based slot n + k - 1. Level 3 with
            ' TabIndex 2 reads slot 47 and is labelled 48. Empty entries show a blank box.
            For Each Steuer In Panel7.Controls
                If TypeOf Steuer Is TextBox Then
                    With CType(Steuer, TextBox)
                        n = .TabIndex
                        If StrDisplaybezeichnung(n + k - 1) <> Nothing Then
                            Steuer.Text = StrDisplaybezeichnung(n + k - 1)
                        Else
                            Steuer.Text = String.Empty
                        End If
                        If CountryCode = "Deutsch" Then
                            ToolTipInfo.SetToolTip(Steuer, "Displaytext für Wahl " & n + k)
                        ElseIf CountryCode = "Englisch" Then
                            ToolTipInfo.SetToolTip(Steuer, "Display text for selection " & n + k)
                        End If
                    End With
                End If
            Next

            ' For any CountryCode other than the two handled, these tooltips are left unchanged.
            If CountryCode = "Deutsch" Then
                ToolTipInfo.SetToolTip(chkUm1, "Umschaltung 1 der Wahlebenen")
                ToolTipInfo.SetToolTip(chkUm2, "Umschaltung 2 der Wahlebenen")
            ElseIf CountryCode = "Englisch" Then
                ToolTipInfo.SetToolTip(chkUm1, "switching 1 for the levels")
                ToolTipInfo.SetToolTip(chkUm2, "switching 2 for the levels")
            End If


        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Laufzeitfehler, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Ermittelt die aktuelle Wahlebene (Variable boolUm1 & boolUm2) und gibt sie als Integer zurück
    ''' </summary>
    ''' <returns>Ebene 0-3 (Wahlebene 1-4)</returns>
    Private Function ErmittleEbene() As Integer
        Dim Ebene As Integer
        Try

            ' boolUm2 adds 1 and boolUm1 adds 2: Um2 alone gives 1, Um1 alone gives 2 and both
            ' give 3. All four combinations are covered.
            If Not boolUm1 And Not boolUm2 Then
                Ebene = 0
            Else
                If Not boolUm1 And boolUm2 Then
                    Ebene = 1
                Else
                    If boolUm1 And Not boolUm2 Then
                        Ebene = 2
                    Else
                        If boolUm1 And boolUm2 Then
                            Ebene = 3
                        End If
                    End If
                End If
            End If

            ErmittleEbene = Ebene

        Catch ex As Exception
            ' After an exception the function returns the Integer default 0, which is the first
            ' level.
            Fehler.Meldung(Fehler.Art.Laufzeitfehler, "", ex.Message, ex.StackTrace)
            Exit Function
        End Try

    End Function


End Class
