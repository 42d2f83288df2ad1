' Event handlers for a user control that edits the settings of 14 selections per level. The two
' recoding check boxes reset the selection and product check boxes and rebuild tooltips, prices
' and shaft assignments. The 14 price controls and two cup-price controls write their values into
' one of four price tables, chosen by option buttons. The selection-setting controls keep a
' four-character status code for each level and selection. Many handlers use the controls through
' late binding on `Object` (`sender.TabIndex`, `PreisText`, `Value`, `Aktiv`), so those members
' are looked up at run time and only fail when the handler runs. Every handler passes any
' exception to `Fehler.Meldung` instead of letting it escape the event.
Imports System.Drawing.Printing
Imports BasisModul
Imports FehlerMeldung
Imports FehlerMeldung.Fehler
Imports mod_Declare

Partial Public Class ZuordnungCis500_14Wahlen
    Inherits System.Windows.Forms.UserControl

    '-------------------------------------------------------------------------------------------------
    Private Sub chkUm1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkUm2.CheckedChanged, chkUm1.CheckedChanged
        Try
            ' Handles both recoding check boxes. Pending window messages are processed before the
            ' display is cleared and the selection flag is reset.
            Application.DoEvents()
            Dim ctl As Control
            ' CStr(Nothing) is an empty string, so the display text is emptied.
            txtDisplay.Text = CStr(Nothing)
            ' Clearing this flag stops the price handlers from refreshing the machine display
            ' until a new selection is made.
            Auswahlbetätigt = False

            ' Alle Felder auf disabled setzen
            For Each ctl In fraZuwahl.Controls
                ' Every check box in the selection and product frames is disabled and unchecked. A
                ' checked box also gets its normal background back, so no earlier highlight is
                ' left once the recoding state changes.
                If TypeOf ctl Is CheckBox Then
                    Dim Feld As CheckBox
                    Feld = ctl
                    Feld.Enabled = False
                    If Feld.Checked = True Then
                        Feld.BackColor = SystemColors.Control
                        Feld.Checked = False
                    End If
                End If
            Next
            For Each ctl In fraProdukte.Controls
                If TypeOf ctl Is CheckBox Then
                    Dim Feld1 As CheckBox
                    Feld1 = ctl
                    Feld1.Enabled = False
                    If Feld1.Checked = True Then
                        Feld1.BackColor = SystemColors.Control
                        Feld1.Checked = False
                    End If
                End If
            Next

            ' Umkodierung bestätigt?
            If chkUm1.Checked = True Then
                ' A checked recoding box is shown with the darker background, and its state is
                ' copied into `boolUm1`/`boolUm2` for the other routines to read.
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
            ' All existing tooltips are removed before the shaft and recoding tooltips are built
            ' again. Without this, the texts for the old recoding state would stay on the
            ' controls.
            ToolTipInfo.RemoveAll()

            ' Umkodierte Wahltexte darstellen
            Call ToolTipSchächte()
            ' The flag is cleared once more after the shaft tooltips are built, so it is false
            ' before `UmToolTips` and the price refresh run.
            Auswahlbetätigt = False
            Call UmToolTips()
            Call PreiseForWahl()

            ' After the selection settings are loaded, each of the 14 selections (indices 0 to 13)
            ' on the current level gets its shaft assignment copied into `WahlZuSchacht`.
            Call EinstellungenWahlen()
            Dim Etage As Integer
            Etage = ErmittleEbene()
            For lngLaufIndex As Integer = 0 To 13
                WahlZuSchacht(Etage, lngLaufIndex).m_strValue = Schachtzuordnung(Etage, lngLaufIndex)
            Next
            Dim strEtage As String = ""
            ' The level label is 1-based. For example, level index 2 reads "Ebene 3" or "Section
            ' 3". For any other `CountryCode` the text stays empty, and the frame caption becomes
            ' just ":".
            If CountryCode = "Deutsch" Then
                strEtage = "Ebene " & CStr(Etage + 1)
            ElseIf CountryCode = "Englisch" Then
                strEtage = "Section " & CStr(Etage + 1)
            End If
            fraSchacht.Text = strEtage & ":"
            lblEbene.Text = strEtage
        Catch exc As Exception
            Fehler.Meldung(Art.Fehler, "", exc.Message, exc.StackTrace)
        End Try

    End Sub
    '-------------------------------------------------------------------------------------------------
    Private Sub Preisanzeige1_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Preisanzeige14.Leave, Preisanzeige13.Leave, Preisanzeige12.Leave, Preisanzeige11.Leave, Preisanzeige10.Leave, Preisanzeige9.Leave, Preisanzeige8.Leave, Preisanzeige7.Leave, Preisanzeige6.Leave, Preisanzeige5.Leave, Preisanzeige4.Leave, Preisanzeige3.Leave, Preisanzeige2.Leave, Preisanzeige1.Leave
        Try
            Dim PreisIndex As Integer
            Dim Zeile As Integer
            ' The control's `TabIndex` is used as its selection number within the visible level.
            PreisIndex = CType(sender.TabIndex, Integer)
            ' Each level takes a block of 15 slots in the price arrays. Level 0 starts at 0, 1 at
            ' 15, 2 at 30 and 3 at 45. For example, `TabIndex` 3 on level 2 gives slot 33. Any
            ' other level value leaves the offset at 0.
            Select Case ErmittleEbene() ' Etage
                Case 0
                    Zeile = 0
                Case 1
                    Zeile = 15
                Case 2
                    Zeile = 30
                Case 3
                    Zeile = 45
            End Select
            PreisIndex = PreisIndex + Zeile
            ' Only the table whose option button is checked is written: price A, price B, price
            ' list 1 or price list 2.
            If optPreisA.Checked Then
                StrPreis1(PreisIndex) = CType(sender.PreisText, String)
                If EvaState = newEvaState.Eva6_1 Then

                End If
                ' The typed text is kept as a string, converted with `CSng`, formatted to
                ' `intNachkommastellen` decimals and compared with the stored price by
                ' `DataCompare`. Text that `CSng` cannot convert raises an exception, which goes
                ' to `Fehler.Meldung`.
                DataCompare(Preis1(PreisIndex), DeFormatausgabe(CSng(StrPreis1(PreisIndex)), intNachkommastellen))
            ElseIf optPreisB.Checked Then
                StrPreis2(PreisIndex) = CType(sender.PreisText, String)
                DataCompare(Preis2(PreisIndex), DeFormatausgabe(CSng(StrPreis2(PreisIndex)), intNachkommastellen))
            ElseIf optPreisliste1.Checked Then
                StrPreisListe1(PreisIndex) = CType(sender.PreisText, String)
                DataCompare(PreisListe1(PreisIndex), DeFormatausgabe(CSng(StrPreisListe1(PreisIndex)), intNachkommastellen))
            ElseIf optPreisliste2.Checked Then
                StrPreisListe2(PreisIndex) = CType(sender.PreisText, String)
                DataCompare(PreisListe2(PreisIndex), DeFormatausgabe(CSng(StrPreisListe2(PreisIndex)), intNachkommastellen))
            End If
        Catch exc As Exception
            Fehler.Meldung(Art.Fehler, "", exc.Message, exc.StackTrace)
        End Try
    End Sub
    '-------------------------------------------------------------------------------------------------
    Private Sub Preisanzeige1_PreisChange(ByVal Sender As Object) Handles Preisanzeige14.PreisChange, Preisanzeige13.PreisChange, Preisanzeige12.PreisChange, Preisanzeige11.PreisChange, Preisanzeige10.PreisChange, Preisanzeige9.PreisChange, Preisanzeige8.PreisChange, Preisanzeige7.PreisChange, Preisanzeige6.PreisChange, Preisanzeige5.PreisChange, Preisanzeige4.PreisChange, Preisanzeige3.PreisChange, Preisanzeige2.PreisChange, Preisanzeige1.PreisChange
        Try
            Dim PreisIndex As Integer
            Dim Zeile As Integer
            PreisIndex = CType(Sender.TabIndex, Integer)
            ' Only an active price control is processed. For an inactive one, `PreisIndex` keeps
            ' the raw `TabIndex` without the level offset when it is later compared with
            ' `Wahlnummer`.
            If Sender.Aktiv = True Then
                ' The user is asked only while `boolÄnderungsabfrage` is false, and it is set true
                ' at once, so later changes reuse the stored answer. If `CountryCode` is neither
                ' language, no question is shown and `boolAllePreiseÄndern` keeps its earlier
                ' value.
                If boolÄnderungsabfrage = False Then
                    boolÄnderungsabfrage = True
                    If CountryCode = "Deutsch" Then
                        If MyMsg("Sollen alle angezeigten Preise im gleichen Step mitverändert werden?", _
                            MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                            boolAllePreiseÄndern = True
                        Else
                            boolAllePreiseÄndern = False
                        End If
                    ElseIf CountryCode = "Englisch" Then
                        If MyMsg("Shall all shown prices be changed in the same step?", _
                            MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                            boolAllePreiseÄndern = True
                        Else
                            boolAllePreiseÄndern = False
                        End If
                    End If

                End If
                ' The same offset of 15 slots per level as in the Leave handler turns the control
                ' index into an array slot.
                Select Case ErmittleEbene() ' Etage
                    Case 0
                        Zeile = 0
                    Case 1
                        Zeile = 15
                    Case 2
                        Zeile = 30
                    Case 3
                        Zeile = 45
                End Select
                PreisIndex = PreisIndex + Zeile
                If boolAllePreiseÄndern = True Then
                    ' In "change all" mode, every other price control in the panel is stepped the
                    ' same way. If the sender's text is below its value, the others get an up
                    ' step; if above, a down step; if equal, none. The sender itself gets no step.
                    For Each ctl As Control In pnlPreise.Controls
                        If TypeOf (ctl) Is Preisanzeige Then
                            Dim Pre As Preisanzeige
                            Pre = ctl
                            If Pre.TabIndex <> Sender.TabIndex Then
                                If Sender.PreisText < Sender.Value Then
                                    Pre.SetUpButton()
                                ElseIf Sender.PreisText > Sender.Value Then
                                    Pre.SetDownButton()
                                End If
                            End If
                            Dim lngWahl As Integer
                            ' Every price control in the panel, the sender included, then has its
                            ' current `Value` stored at its own `TabIndex` plus the level offset
                            ' in the active table.
                            lngWahl = Pre.TabIndex + Zeile
                            If optPreisA.Checked Then
                                StrPreis1(lngWahl) = CType(Pre.Value, String)
                                DataCompare(Preis1(lngWahl), DeFormatausgabe(CSng(StrPreis1(lngWahl)), intNachkommastellen))
                            ElseIf optPreisB.Checked Then
                                StrPreis2(lngWahl) = CType(Pre.Value, String)
                                DataCompare(Preis2(lngWahl), DeFormatausgabe(CSng(StrPreis2(lngWahl)), intNachkommastellen))
                            ElseIf optPreisliste1.Checked Then
                                StrPreisListe1(lngWahl) = CType(Pre.Value, String)
                                DataCompare(PreisListe1(lngWahl), DeFormatausgabe(CSng(StrPreisListe1(lngWahl)), intNachkommastellen))
                            ElseIf optPreisliste2.Checked Then
                                StrPreisListe2(lngWahl) = CType(Pre.Value, String)
                                DataCompare(PreisListe2(lngWahl), DeFormatausgabe(CSng(StrPreisListe2(lngWahl)), intNachkommastellen))
                            End If
                        End If
                    Next
                Else
                    ' Otherwise only the sender's value is stored, at its offset slot. Unlike the
                    ' Leave handler, this path stores `Value` instead of `PreisText`.
                    If optPreisA.Checked Then
                        StrPreis1(PreisIndex) = CType(Sender.Value, String)
                        DataCompare(Preis1(PreisIndex), DeFormatausgabe(CSng(StrPreis1(PreisIndex)), intNachkommastellen))
                    ElseIf optPreisB.Checked Then
                        StrPreis2(PreisIndex) = CType(Sender.Value, String)
                        DataCompare(Preis2(PreisIndex), DeFormatausgabe(CSng(StrPreis2(PreisIndex)), intNachkommastellen))
                    ElseIf optPreisliste1.Checked Then
                        StrPreisListe1(PreisIndex) = CType(Sender.Value, String)
                        DataCompare(PreisListe1(PreisIndex), DeFormatausgabe(CSng(StrPreisListe1(PreisIndex)), intNachkommastellen))
                    ElseIf optPreisliste2.Checked Then
                        StrPreisListe2(PreisIndex) = CType(Sender.Value, String)
                        DataCompare(PreisListe2(PreisIndex), DeFormatausgabe(CSng(StrPreisListe2(PreisIndex)), intNachkommastellen))
                    End If
                End If
            End If
            ' The machine display is refreshed only while a selection is active and it is the one
            ' whose price just changed.
            If Auswahlbetätigt Then
                If Wahlnummer = PreisIndex Then
                    DisplayanzeigeAutomat()
                End If
            End If
        Catch exc As Exception
            Fehler.Meldung(Art.Fehler, "", exc.Message, exc.StackTrace)
        End Try
    End Sub
    '-------------------------------------------------------------------------------------------------
    Private Sub Becherpreis1_PreisChange(ByVal sender As Object) Handles Becherpreis1.PreisChange
        Try
            If optPreisA.Checked Then
                ' Cup price 1 always uses slot 29 of the active table, whatever the current level,
                ' because no level offset is added.
                StrPreis1(29) = CType(sender.value, String)
                DataCompare(Preis1(29), DeFormatausgabe(CSng(StrPreis1(29)), intNachkommastellen))  ' Becherpreis 1
            ElseIf optPreisB.Checked Then
                StrPreis2(29) = CType(sender.value, String)
                DataCompare(Preis2(29), DeFormatausgabe(CSng(StrPreis2(29)), intNachkommastellen))  ' Becherpreis 1
            ElseIf optPreisliste1.Checked Then
                StrPreisListe1(29) = CType(sender.value, String)
                DataCompare(PreisListe1(29), DeFormatausgabe(CSng(StrPreisListe1(29)), intNachkommastellen))  ' Becherpreis 1
            ElseIf optPreisliste2.Checked Then
                StrPreisListe2(29) = CType(sender.value, String)
                DataCompare(PreisListe2(29), DeFormatausgabe(CSng(StrPreisListe2(29)), intNachkommastellen))  ' Becherpreis 1
            End If
        Catch exc As Exception
            Fehler.Meldung(Art.Fehler, "", exc.Message, exc.StackTrace)
        End Try
    End Sub
    '-------------------------------------------------------------------------------------------------
    Private Sub Becherpreis2_PreisChange(ByVal sender As Object) Handles Becherpreis2.PreisChange
        Try
            If optPreisA.Checked Then
                ' Cup price 2 always uses slot 60 of the active table, with no level offset.
                StrPreis1(60) = CType(sender.value, String)
                DataCompare(Preis1(60), DeFormatausgabe(CSng(StrPreis1(60)), intNachkommastellen))  ' Becherpreis 2
            ElseIf optPreisB.Checked Then
                StrPreis2(60) = CType(sender.value, String)
                DataCompare(Preis2(60), DeFormatausgabe(CSng(StrPreis2(60)), intNachkommastellen))  ' Becherpreis 2
            ElseIf optPreisliste1.Checked Then
                StrPreisListe1(60) = CType(sender.value, String)
                DataCompare(PreisListe1(60), DeFormatausgabe(CSng(StrPreisListe1(60)), intNachkommastellen))  ' Becherpreis 2
            ElseIf optPreisliste2.Checked Then
                StrPreisListe2(60) = CType(sender.value, String)
                DataCompare(PreisListe2(60), DeFormatausgabe(CSng(StrPreisListe2(60)), intNachkommastellen))  ' Becherpreis 2
            End If
        Catch exc As Exception
            Fehler.Meldung(Art.Fehler, "", exc.Message, exc.StackTrace)
        End Try
    End Sub
    '-------------------------------------------------------------------------------------------------
    Private Sub optPreisA_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles optPreisliste1.Click, optPreisliste2.Click, optPreisB.Click, optPreisA.Click
        ' All four table option buttons share this handler. `TypeOf` on a `ParentForm` of
        ' `Nothing` yields `False`, so prices are reloaded only when the control sits on a
        ' `Cis500` form.
        Try
            'Erst prüfen, ob die ParentForm eine Instanz der Klasse Cis500 ist.
            If TypeOf Me.ParentForm Is Cis500 Then PreiseForWahl()

        Catch exc As Exception
            Fehler.Meldung(Art.Fehler, "", exc.Message, exc.StackTrace)
        End Try
    End Sub
    '-------------------------------------------------------------------------------------------------
    Private Sub Wahleinstellung1_StateChange(ByVal sender As Object, ByVal State As Byte) Handles Wahleinstellung14.StateChange, Wahleinstellung13.StateChange, Wahleinstellung12.StateChange, Wahleinstellung11.StateChange, Wahleinstellung10.StateChange, Wahleinstellung9.StateChange, Wahleinstellung8.StateChange, Wahleinstellung7.StateChange, Wahleinstellung6.StateChange, Wahleinstellung5.StateChange, Wahleinstellung4.StateChange, Wahleinstellung3.StateChange, Wahleinstellung2.StateChange, Wahleinstellung1.StateChange
        Try
            Dim intEbene As Integer
            Dim WahlIndex As Integer
            ' The selection index is the control's `TabIndex`, and the level is the first array
            ' dimension, so no 15-slot offset is used here.
            WahlIndex = CType(sender.TabIndex, Integer)
            intEbene = ErmittleEbene()
            ' State bytes map to status codes as follows: 0 gives "0000", 1 gives "1000", 2 gives
            ' "0010" and 3 gives "0001". Any other byte leaves the existing entry unchanged.
            If State = 0 Then
                WahlStatus(intEbene, WahlIndex) = "0000"
            ElseIf State = 3 Then
                WahlStatus(intEbene, WahlIndex) = "0001"
            ElseIf State = 2 Then
                WahlStatus(intEbene, WahlIndex) = "0010"
            ElseIf State = 1 Then
                WahlStatus(intEbene, WahlIndex) = "1000"
            End If
        Catch exc As Exception
            Fehler.Meldung(Art.Fehler, "", exc.Message, exc.StackTrace)
        End Try
    End Sub
    '-------------------------------------------------------------------------------------------------
    Private Sub Wahleinstellung1_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Wahleinstellung14.Leave, Wahleinstellung13.Leave, Wahleinstellung12.Leave, Wahleinstellung11.Leave, Wahleinstellung10.Leave, Wahleinstellung9.Leave, Wahleinstellung8.Leave, Wahleinstellung7.Leave, Wahleinstellung6.Leave, Wahleinstellung5.Leave, Wahleinstellung4.Leave, Wahleinstellung3.Leave, Wahleinstellung2.Leave, Wahleinstellung1.Leave
        Try
            Dim WahlIndex As Integer
            Dim intEbene As Integer
            WahlIndex = CType(sender.tabindex, Integer)
            intEbene = ErmittleEbene()
            ' The status gathered by `StateChange` is passed to `DataCompare` with the stored
            ' `SperrenWahl` entry only when the control loses focus, not on each state change.
            DataCompare(SperrenWahl(intEbene, WahlIndex), WahlStatus(intEbene, WahlIndex))
        Catch exc As Exception
            Fehler.Meldung(Art.Fehler, "", exc.Message, exc.StackTrace)
        End Try
    End Sub
    '-----------------------------------------------------------------------------------------------
    Private Sub PrintDocument1_BeginPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles PrintDocument1.BeginPrint
        Try
            Application.DoEvents()
            ' The page counter is reset at the start of each print job, so every printout starts
            ' counting from page zero.
            PrintPage = 0
        Catch exc As Exception
            Fehler.Meldung(Art.Fehler, "DruckFehler", exc.Message, exc.StackTrace)
        End Try

    End Sub
End Class
