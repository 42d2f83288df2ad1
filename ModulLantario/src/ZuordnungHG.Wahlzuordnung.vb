' Maps machine selections to slots and products on the assignment view of this user control. Each
' of the 60 selections has an assignment string in Schachtzuordnung made of two-digit codes, and
' the last pair is the slot number. The two level checkboxes set boolUm1 and boolUm2,
' ErmittleEbene turns these into a level, and NewWahlindex uses that level to turn a clicked
' selection button into an index into the 60 entries. A selection click clears the extras and
' products frames and highlights the checkboxes named by the codes, a level change clears both
' frames and rebuilds level-dependent data, and a tab change repositions the selection panel. The
' level flags must be set before any index is computed, and OldTabIndex carries the last clicked
' button from the click handler to WahlReset.
Imports System.XML
Imports System.IO
Imports C1.C1Excel
Imports BasisModul
Imports BasisModul.Logbuch
Imports FehlerMeldung

Partial Public Class ZuordnungHG
    Inherits System.Windows.Forms.UserControl

    ' Objekte 

#Region "Zuordnung"

    ''' <summary>
    ''' Für jede nicht belegte Auswahl wird von Defaultdisplaypreisen der Bestückungstext in das Display übertragen
    ''' </summary>
    ''' <remarks>
    ''' </remarks>
    Private Sub DefaultDisplayBezeichnungen()
        Dim i As Integer
        Dim Nullsetzen As Boolean
        Dim strKurzbez As String
        Try
            strKurzbez = String.Empty

            If CountryCode = "Deutsch" Then
                i = Displaybeznr.DE_HG
            Else
                i = Displaybeznr.EN_HG
            End If

            Nullsetzen = False
            ' Walks all 60 selection entries, but only entries whose display text is Nothing or
            ' empty get a default. In VB a String compared with Nothing also matches "", so a text
            ' that is already present is never overwritten.
            For Wahlnr As Integer = 0 To 59

                If StrDisplaybezeichnung(Wahlnr) = Nothing Then

                    ' Check Schachtzuordnung

                    Dim strSchachtZuo As String
                    Dim strSchachtnr As String
                    Dim Schachtnummer As Integer

                    strSchachtZuo = Schachtzuordnung(Wahlnr)

                    ' The last two characters of the assignment string are the slot number, and
                    ' "00" means no slot. A string shorter than two characters is taken whole.
                    strSchachtnr = Microsoft.VisualBasic.Strings.Right(strSchachtZuo, 2)

                    Schachtnummer = -1
                    ' These values are reset for each entry, so a text or flag from the previous
                    ' selection cannot carry over into this one.
                    Nullsetzen = False
                    strKurzbez = String.Empty

                    ' Example: the assignment "161207" gives "07". Val then gives 7, so
                    ' Schachtnummer is 6 and the lookup key is "7", without the leading zero. A
                    ' non-numeric tail gives Val 0 and therefore -1, which skips the lookup.
                    If strSchachtnr <> "00" Then

                        Schachtnummer = Int(Val(strSchachtnr)) - 1

                        If Schachtnummer >= 0 Then

                            ' If the slot has no entry in the label table, the default text stays
                            ' empty, and that empty text is still written below.
                            If newKurzbezeichner.HGKurzbezeichner.ContainsKey(Convert.ToString(Schachtnummer + 1)) Then
                                If CountryCode = "Deutsch" Then
                                    strKurzbez = newKurzbezeichner.HGKurzbezeichner(Convert.ToString(Schachtnummer + 1)).BezeichnungDE
                                Else
                                    strKurzbez = newKurzbezeichner.HGKurzbezeichner(Convert.ToString(Schachtnummer + 1)).BezeichnungEN
                                End If
                            End If

                            ' For data loaded from a file, the user is asked about each selection
                            ' before the default is inserted. For every other data type the
                            ' default is inserted without asking. Nullsetzen is set only when the
                            ' text was actually taken over.
                            If DataTyp = Data_Type.FILE Then

                                If CountryCode = "Deutsch" Then
                                    If MsgBox("Für Wahl " & (Wahlnr + 1) & " ist kein Produkttext enthalten! " + Chr(13) + "Soll hier der Defaulttext '" & strKurzbez & "' eingesetzt werden?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, Nothing) = MsgBoxResult.Yes Then
                                        StrDisplaybezeichnung(Wahlnr) = strKurzbez
                                        Nullsetzen = True
                                    End If
                                Else
                                    If MsgBox("For selection " & (Wahlnr + 1) & " is not product text available!" + Chr(13) + "Should be used here the Defaulttext '" & strKurzbez & "'?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, Nothing) = MsgBoxResult.Yes Then
                                        StrDisplaybezeichnung(Wahlnr) = strKurzbez
                                        Nullsetzen = True
                                    End If
                                End If

                            Else
                                StrDisplaybezeichnung(Wahlnr) = strKurzbez
                                Nullsetzen = True

                            End If

                        Else
                            Schachtnummer = -1
                        End If


                    End If

                    ' Only entries that received a default reach this block, and only when the
                    ' matching data object exists. The text is written to both m_strValue and
                    ' m_strChangedValue so that the two agree.
                    If Nullsetzen = True And Not IsNothing(Displaybezeichnung(Wahlnr)) Then
                        ' Check auf Leerschacht
                        If Schachtnummer = -1 Then
                            StrDisplaybezeichnung(Wahlnr) = " "
                        End If
                        ' ggf auf Defaulttext setzen
                        Displaybezeichnung(Wahlnr).m_strValue = StrDisplaybezeichnung(Wahlnr)
                        Displaybezeichnung(Wahlnr).m_strChangedValue = StrDisplaybezeichnung(Wahlnr)
                        ' Neue Daten ggf. änderbar machen
                        If (DataTyp <> Data_Type.NEWDATA And DataTyp <> Data_Type.NONE) Then
                            Displaybezeichnung(Wahlnr).m_bChangeValue = True
                        End If
                    End If

                End If

            Next

        Catch ex As Exception
            ' An exception ends the whole loop, so later selections get no default. The error is
            ' reported through Fehler.Meldung and is not rethrown.
            Fehler.Meldung(Fehler.Art.interneFehler, , ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Encodes the two level checkboxes as a number from 0 to 3, with boolUm1 as the high bit and
    ''' boolUm2 as the low bit. Neither set gives 0, only Um2 gives 1, only Um1 gives 2, and both
    ''' give 3. The four tests cover every combination.
    ''' </summary>
    Private Function ErmittleEbene() As Integer
        Try
            If boolUm1 = False And boolUm2 = False Then
                ErmittleEbene = 0
                Exit Function
            End If

            If boolUm1 = False And boolUm2 = True Then
                ErmittleEbene = 1
                Exit Function
            End If

            If boolUm1 = True And boolUm2 = False Then
                ErmittleEbene = 2
                Exit Function
            End If

            If boolUm1 = True And boolUm2 = True Then
                ErmittleEbene = 3
                Exit Function
            End If

        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.interneFehler, , ex.Message, ex.StackTrace)
        End Try
    End Function

    ''' <summary>
    ''' Turns a selection number on the current level into an index into the 60-entry assignment
    ''' arrays by adding a per-level offset. Example: level 2 with Wahl_32 and selection 5 gives 32
    ''' + 5 = 37, and level 3 gives 45 + 5 = 50. If an exception occurs, the function returns 0, the
    ''' default of an unassigned Integer result.
    ''' </summary>
    Private Function NewWahlindex(ByVal Wahl As Integer) As Integer

        Dim Ebene As Integer
        Dim index As Integer

        Try
            index = 0

            ' On an HPE machine with a touch panel, selections 11 and above keep offset 0 and are
            ' returned unchanged on every level.
            If boolMitTouch = False Or Wahl < 11 Or MachTyp <> MACHTYPE_DEF.MT_HPE Then

                Ebene = ErmittleEbene()
                Select Case Ebene
                    Case 0
                        index = 0
                    Case 1
                        index = 15
                    Case 2
                        If WahlTyp = Wahl_Typen.Wahl_32 Then
                            index = 32
                        Else
                            index = 30
                        End If

                    Case 3
                        index = 45
                End Select
            End If

            NewWahlindex = index + Wahl
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.interneFehler, , ex.Message, ex.StackTrace)
        End Try
    End Function
#Region "Panel1---------------------------------------------------------------------------------------------------"
    ''' <summary>
    ''' Swaps style and image when an HPE selection button changes its checked state. The button id
    ''' is the number read from the button name starting at its tenth character, plus 15 per level.
    ''' Example: a name whose text from the tenth character on is 12 gives 12 + 15 = 27 on level 1.
    ''' </summary>
    Private Sub Anwahl_Piacere1_AnwahlCheckChange(ByVal Sender As Object) Handles Anwahl_Piacere1.AnwahlCheckChange
        Dim boolchecked As Boolean

        Try
            boolchecked = False

            If Sender.checked = True Then
                Sender.FlatStyle = FlatStyle.Popup
                Sender.backgroundImage = CType(resources.GetObject("optAnwahl1.BackgroundImage"), System.Drawing.Image)
                ' True only when a button id different from the stored one becomes checked.
                ' Checking the same button again on the same level therefore does not redraw the
                ' display.
                boolchecked = Not (i_buttonChecked = Convert.ToInt32(Mid(Sender.Name, 10)) + (ErmittleEbene() * 15))

                i_buttonChecked = Convert.ToInt32(Mid(Sender.Name, 10)) + (ErmittleEbene() * 15)
                Me.Anwahl_Piacere1.txtDisplay.TextAlign = HorizontalAlignment.Left
            Else
                Sender.FlatStyle = FlatStyle.Flat
                Sender.BackgroundImage = CType(resources.GetObject("optAnwahl1.Image"), System.Drawing.Image)

            End If

            If boolchecked = True Then

                DisplayanzeigeAutomat()

            End If
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.interneFehler, , ex.Message, ex.StackTrace)
        End Try
    End Sub


    ''' <summary>
    ''' Shared click handler for all four selection panels. It resets both checkbox frames, reads
    ''' the assignment string of the clicked selection on the current level, and checks and
    ''' highlights in yellow each checkbox whose TabIndex matches one of the string's two-digit
    ''' codes.
    ''' </summary>
    Private Sub Anwahl_Piacere1_AnwahlClick(ByVal sender As Object) Handles Anwahl_Touch1.AnwahlClick, Anwahl_Piacere1.AnwahlClick, Anwahl_SielCup1.AnwahlClick, Anwahl_Sigusto32_1.AnwahlClick
        Dim cntrl As Control
        Dim Index As Integer
        Dim Bitarray() As String
        Dim Wert As Integer
        Dim Bitstring As String
        Dim Wortanzahl As Integer
        Dim Chkbox1 As CheckBox
        Dim Chkbox2 As CheckBox
        Try

            ' While the Zuordnung view is hidden, the checkbox frames are left untouched.
            If Zuordnung.Visible = True Then

                ' Stored so that WahlReset can check the same touch button again after a tab
                ' change.
                OldTabIndex = sender.TabIndex

                ' Alle Checkboxen löschen

                For Each cntrl In fraZuwahl.Controls
                    'Only check control, if it is a CheckBox
                    If TypeOf (cntrl) Is CheckBox Then
                        Chkbox1 = cntrl
                        If Chkbox1.Text <> Nothing Then
                            ' On machines other than HPE and SiCu, the extras with TabIndex 75,
                            ' 76, 78 and 81 are enabled only when MitBecherwerk is 2, and 79
                            ' whenever it is non-zero. Checkboxes without text are disabled on
                            ' every machine type.
                            If (MachTyp <> MACHTYPE_DEF.MT_HPE) And (MachTyp <> MACHTYPE_DEF.MT_SiCu) Then
                                If Chkbox1.TabIndex = 75 Or Chkbox1.TabIndex = 76 Or Chkbox1.TabIndex = 78 Or Chkbox1.TabIndex = 81 Then
                                    If m_IData("MitBecherwerk").m_strValue = 2 Then
                                        Chkbox1.Enabled = True
                                    Else
                                        Chkbox1.Enabled = False
                                    End If
                                ElseIf Chkbox1.TabIndex = 79 Then
                                    If m_IData("MitBecherwerk").m_strValue <> 0 Then
                                        Chkbox1.Enabled = True
                                    Else
                                        Chkbox1.Enabled = False
                                    End If
                                Else
                                    Chkbox1.Enabled = True
                                End If
                            Else
                                Chkbox1.Enabled = True
                            End If
                        Else
                            Chkbox1.Enabled = False
                        End If
                        Chkbox1.BackColor = SystemColors.Control
                        Chkbox1.Checked = False
                    End If
                Next cntrl


                For Each cntrl In fraProdukte.Controls
                    'Only check control, if it is a CheckBox
                    If TypeOf (cntrl) Is CheckBox Then
                        Chkbox2 = cntrl
                        If Chkbox2.Text <> Nothing Then
                            Chkbox2.Enabled = True
                        Else
                            Chkbox2.Enabled = False
                        End If
                        Chkbox2.BackColor = SystemColors.Control
                        Chkbox2.Checked = False
                    End If
                Next cntrl

                Wert = 1

                ' get Wahlnummer

                Wahlnummer = sender.TabIndex
                ' For SiCu machines and 32-selection layouts, the TabIndex is reduced by one
                ' before it is used as the selection number.
                If MachTyp = MACHTYPE_DEF.MT_SiCu Or WahlTyp = Wahl_Typen.Wahl_32 Then
                    Wahlnummer = Wahlnummer - 1
                End If

                ' Schachtzuordnung2Integer
                Bitstring = Schachtzuordnung(NewWahlindex(Wahlnummer))
                ' With Option Strict off, the division result is rounded to an Integer. A length
                ' of 8 gives 3, so pairs 0 to 3 cover the whole string, including the final slot
                ' pair. An empty string gives -1, which produces an empty array and no loop pass.
                ' A Nothing entry throws here, and the error is reported.
                Wortanzahl = (Bitstring.Length - 2) / 2

                Dim i As Integer
                ReDim Bitarray(Wortanzahl)

                For i = 0 To Wortanzahl
                    Bitarray(i) = Bitstring.Substring(i * 2, 2)
                    Index = Int(Bitarray(i))

                    ' Codes below 15 or from 75 upward address the extras frame, and codes 15 to
                    ' 74 address the products frame. Each matched product also sets
                    ' ProduktSelection, so when there are several product codes, the last one in
                    ' the string wins.
                    If Index < 15 Or Index >= 75 Then
                        For Each cntrl In fraZuwahl.Controls
                            'Only check control, if it is a CheckBox
                            If TypeOf (cntrl) Is CheckBox Then
                                Chkbox1 = cntrl

                                If Index = Chkbox1.TabIndex Then
                                    Chkbox1.Checked = True
                                    Chkbox1.BackColor = Color.Yellow
                                End If
                            End If
                        Next cntrl
                    Else
                        For Each cntrl In fraProdukte.Controls
                            'Only check control, if it is a CheckBox
                            If TypeOf (cntrl) Is CheckBox Then
                                Chkbox2 = cntrl

                                If Index = Chkbox2.TabIndex Then
                                    Chkbox2.Checked = True
                                    Chkbox2.BackColor = Color.Yellow
                                    ProduktSelection = SelectProduktIndex(Chkbox2.TabIndex)
                                End If
                            End If
                        Next cntrl
                    End If

                    Wert = Wert + 2

                Next

            End If
            ' The display is refreshed after every click, whether or not the Zuordnung view is
            ' visible.
            DisplayanzeigeAutomat()
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.interneFehler, , ex.Message, ex.StackTrace)
        End Try
    End Sub

#End Region

#End Region

    ''' <summary>
    ''' A tab change uses the partial reset. Touch panels are always reset, while SiCu and
    ''' 32-selection panels keep their state and only receive the new tab index.
    ''' </summary>
    Private Sub TabControl3_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl3.SelectedIndexChanged
        WahlReset(False)
    End Sub

    ''' <summary>
    ''' Positions and resets the active selection panel for the selected tab. kpl decides whether
    ''' SiCu and 32-selection panels are fully reset. The touch and non-touch paths are separate,
    ''' and both change-prompt flags are cleared at the end of either path unless an exception
    ''' occurs.
    ''' </summary>
    Private Sub WahlReset(ByVal kpl As Boolean)
        Dim cntrl As Control
        Dim G360 As AnwahlTouch

        Try

            If boolMitTouch = True Then
                Anwahl_Touch1.Reset()
                Anwahl_Touch1.State = TabControl3.SelectedIndex
                If TabControl3.SelectedIndex = 2 Then
                    pnlEinstellungen.Visible = False
                End If
                If TabControl3.SelectedIndex = 0 Then
                    If MachTyp = MACHTYPE_DEF.MT_CVS_TS01 Then
                        Anwahl_Touch1.Location = New Point(460, 40)
                    Else
                        Anwahl_Touch1.Location = New Point(460, 0)
                    End If
                    ' On tab 0, the touch button whose TabIndex equals OldTabIndex, as stored by
                    ' the click handler, is checked again. This restores the selection that Reset
                    ' cleared.
                    For Each cntrl In Anwahl_Touch1.pnlWahlen.Controls
                        If TypeOf (cntrl) Is AnwahlTouch Then
                            G360 = cntrl
                            If G360.TabIndex = OldTabIndex Then
                                G360.Checked = True
                            End If
                        End If
                    Next cntrl
                Else
                    If MachTyp = MACHTYPE_DEF.MT_CVS_TS01 Then
                        Anwahl_Touch1.Location = New Point(300, 40)
                    Else
                        Anwahl_Touch1.Location = New Point(274, 0)
                    End If
                End If

            Else

                ' On tab 2, the settings panel is shown only for non-touch HPE machines, whereas
                ' the touch path hides it on that tab.
                If Me.TabControl3.SelectedIndex = 2 Then
                    If MachTyp = MACHTYPE_DEF.MT_HPE Then
                        pnlEinstellungen.Visible = True
                    End If
                End If

                If TabControl3.SelectedIndex = 0 Then
                    If MachTyp = MACHTYPE_DEF.MT_HPE Then
                        Anwahl_Piacere1.Location = New Point(460, -20)
                    ElseIf MachTyp = MACHTYPE_DEF.MT_SiCu Then
                        Anwahl_SielCup1.Location = New Point(465, 0)
                    ElseIf MachTyp = MACHTYPE_DEF.MT_CIS Or MachTyp = MACHTYPE_DEF.MT_CVS Then
                        If WahlTyp = Wahl_Typen.Wahl_32 Then
                            Anwahl_Sigusto32_1.Location = New Point(465, 0)
                        End If
                    End If
                Else
                    If MachTyp = MACHTYPE_DEF.MT_HPE Then
                        Anwahl_Piacere1.Location = New Point(274, -20)
                    ElseIf MachTyp = MACHTYPE_DEF.MT_SiCu Then
                        Anwahl_SielCup1.Location = New Point(274, 0)
                    ElseIf MachTyp = MACHTYPE_DEF.MT_CIS Or MachTyp = MACHTYPE_DEF.MT_CVS Then
                        Anwahl_Sigusto32_1.Location = New Point(350, 0)
                    End If
                End If

                If MachTyp = MACHTYPE_DEF.MT_SiCu Then
                    If kpl = True Then
                        Anwahl_SielCup1.Reset()
                    End If
                    Anwahl_SielCup1.state = TabControl3.SelectedIndex
                ElseIf MachTyp = MACHTYPE_DEF.MT_CIS Or MachTyp = MACHTYPE_DEF.MT_CVS Then
                    If WahlTyp = Wahl_Typen.Wahl_32 Then
                        If kpl = True Then
                            Anwahl_Sigusto32_1.Reset()
                        End If
                        Anwahl_Sigusto32_1.state = TabControl3.SelectedIndex
                    End If
                End If

            End If

            boolAllePreiseÄndern = False
            boolÄnderungsabfrage = False

        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.interneFehler, , ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Handles a change of either level checkbox. It clears the displays, disables and unchecks
    ''' every checkbox in both frames, and updates boolUm1 and boolUm2. It then rebuilds tooltips,
    ''' prices and settings for the new level and copies all 60 assignments into WahlZuSchacht.
    ''' </summary>
    Private Sub chkUm1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkUm1.CheckedChanged, chkUm2.CheckedChanged
        Dim cntrl As System.Windows.Forms.Control
        Dim chkbox1 As CheckBox
        Dim chkbox2 As CheckBox
        Dim ebene As Integer
        Dim Usmsg As String
        Dim i As Integer


        Try
            ' Lets pending window messages be processed before the rebuild starts.
            System.Windows.Forms.Application.DoEvents()

            If boolMitTouch = False Then
                If MachTyp = MACHTYPE_DEF.MT_HPE Then
                    Anwahl_Piacere1.txtDisplay.Text = Nothing
                    Anwahl_Piacere1.ResetWahlen()
                ElseIf MachTyp = MACHTYPE_DEF.MT_CIS Or MachTyp = MACHTYPE_DEF.MT_CVS Then
                    If WahlTyp = Wahl_Typen.Wahl_32 Then
                        Anwahl_Sigusto32_1.txtDisplay.Text = Nothing
                        Anwahl_Sigusto32_1.Reset()
                    End If
                End If
            End If

            ' Produktschaltknöpfe in jedem Fall zurücksetzen

            '============================================================
            ' Alle Checkboxen löschen


            ' Zuwahlen löschen
            For Each cntrl In fraZuwahl.Controls
                'Only check control, if it is a CheckBox
                If TypeOf (cntrl) Is CheckBox Then
                    chkbox1 = cntrl
                    ' Checkboxes stay disabled until the next selection click enables them again
                    ' according to their text and the machine type.
                    chkbox1.Enabled = False

                    If chkbox1.Checked = True Then
                        chkbox1.BackColor = SystemColors.Control
                        chkbox1.Checked = False
                    End If
                End If

            Next cntrl

            ' Produkte löschen
            For Each cntrl In fraProdukte.Controls
                'Only check control, if it is a CheckBox
                If TypeOf (cntrl) Is CheckBox Then
                    chkbox2 = cntrl
                    chkbox2.Enabled = False

                    If chkbox2.Checked = True Then
                        chkbox2.BackColor = SystemColors.Control
                        chkbox2.Checked = False
                    End If
                End If
            Next cntrl

            ' The flags must be updated from the checkboxes before ErmittleEbene is called below,
            ' because it reads only these flags.
            If chkUm1.Checked = True Then
                chkUm1.BackColor = SystemColors.ControlDark
                boolUm1 = True
            Else
                chkUm1.BackColor = SystemColors.Control
                boolUm1 = False
            End If

            If chkUm2.Checked = True Then
                chkUm2.BackColor = SystemColors.ControlDark
                boolUm2 = True
            Else
                chkUm2.BackColor = SystemColors.Control
                boolUm2 = False
            End If

            ToolTipInfo.RemoveAll()

            ToolTipSchächte()
            Auswahlbetätigt = False
            UmToolTips()

            PreiseForWahl()

            EinstellungenWahlen()

            ebene = ErmittleEbene()
            ' All 60 entries are copied, not just those of the current level.
            For i = 0 To 59
                WahlZuSchacht(i).m_strValue = Schachtzuordnung(i)
            Next

            Usmsg = ""

            ' The label is one-based: with both checkboxes set the level is 3, which gives the
            ' text "Ebene 4". Because + binds tighter than &, ebene + 1 is computed first. For any
            ' other CountryCode the text stays empty and the frame shows only a colon.
            If CountryCode = "Deutsch" Then
                Usmsg = "Ebene " & ebene + 1
            Else
                If CountryCode = "Englisch" Then
                    Usmsg = "Section " & ebene + 1
                End If
            End If
            fraSchacht.Text = Usmsg & ":"
            lblEbene.Text = Usmsg
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.interneFehler, , ex.Message, ex.StackTrace)
        End Try
    End Sub

End Class
