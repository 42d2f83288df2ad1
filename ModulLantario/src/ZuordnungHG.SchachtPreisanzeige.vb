' Edits the assignment of selections to slots and prices, from three sources. Slot checkboxes
' build a string of two-digit codes that is stored for one selection. Price controls write their
' values into the price array chosen by the option buttons. A data string from Anwahl_Touch1
' rewrites slots, prices and display names in bulk. Each path records every changed field through
' DataCompare and then refreshes the machine display, or the tooltips and price view. Array
' positions come either from NewWahlindex(Wahlnummer) or from ErmittleEbene() times 15 plus a
' control's TabIndex.
Imports BasisModul.Sprache
Imports BasisModul.Gruppe
Imports FehlerMeldung.Fehler

Partial Public Class ZuordnungHG
    Inherits System.Windows.Forms.UserControl


#Region " Checkbox "

    ''' <summary>
    ''' Every click rebuilds the whole slot string from all checked boxes in both frames, not just
    ''' from the clicked box, and stores it for the current selection.
    ''' </summary>
    Private Sub SchachtClick(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            ' sender is typed as Object, so Checked, Backcolor and TabIndex are late-bound and
            ' need a sender that has these members.
            If sender.Checked = False Then
                sender.Backcolor = SystemColors.Control
            Else
                ' Single-product rule: with MehrfachProdukte and ModusExpert both off, checking a
                ' box whose TabIndex is 15 to 70 unchecks and resets every other checkbox in
                ' fraProdukte.
                If MehrfachProdukte = False Then
                    If sender.TabIndex > 14 And sender.TabIndex <= 70 Then
                        If ModusExpert = False Then
                            Dim myctrl As Control
                            For Each myctrl In fraProdukte.Controls
                                If TypeOf myctrl Is CheckBox Then
                                    With CType(myctrl, CheckBox)
                                        If .TabIndex <> sender.TabIndex Then
                                            .Checked = False
                                            .BackColor = SystemColors.Control
                                        End If
                                    End With
                                End If
                            Next
                        End If
                    End If
                End If
            End If

            Dim tmp As String

            Dim myWahlCtrl As Control
            Dim strSchachtBezeichnung As String = ""

            ' Checked fraZuwahl boxes are prepended, so their codes appear in reverse enumeration
            ' order. For example, boxes with TabIndex 3 and then 7 give "03" and then "0703".
            For Each myWahlCtrl In fraZuwahl.Controls
                If TypeOf myWahlCtrl Is CheckBox Then
                    With CType(myWahlCtrl, CheckBox)
                        If .Checked = True Then
                            tmp = String.Format("{0:00}", .TabIndex)
                            .BackColor = Color.Yellow
                            strSchachtBezeichnung = tmp & strSchachtBezeichnung
                        End If
                    End With
                End If
            Next

            ' Product codes are appended after the fraZuwahl part. Continuing the example, a
            ' checked product box with TabIndex 22 gives "070322". ProduktSelection is taken from
            ' the last checked product box enumerated.
            For Each myctrl As Control In fraProdukte.Controls
                If TypeOf myctrl Is CheckBox Then
                    With CType(myctrl, CheckBox)
                        If .Checked = True Then
                            tmp = String.Format("{0:00}", .TabIndex)
                            .BackColor = Color.Yellow
                            strSchachtBezeichnung += tmp
                            ProduktSelection = SelectProduktIndex(.TabIndex)
                        End If
                    End With
                End If
            Next

            ' If no box is checked the string stays empty, and VB string comparison treats an
            ' empty string as equal to Nothing, so "00" is stored instead.
            If strSchachtBezeichnung = Nothing Then strSchachtBezeichnung = "00"

            ' DataCompare receives the stored field, the comparison value and the new string.
            ' DisplayanzeigeAutomat then redraws from the updated assignment.
            Schachtzuordnung(NewWahlindex(Wahlnummer)) = strSchachtBezeichnung
            DataCompare(WahlZuSchacht(NewWahlindex(Wahlnummer)), VergleichSchacht(NewWahlindex(Wahlnummer)), Schachtzuordnung(NewWahlindex(Wahlnummer)))
            DisplayanzeigeAutomat()

        Catch ex As Exception
            Meldung(Art.[Nothing], "", ex.Message, ex.StackTrace)
        End Try
    End Sub

#End Region

#Region " Preisanzeige "

    ''' <summary>
    ''' Asks at most once, while boolÄnderungsabfrage is False, whether a price change applies to
    ''' all shown prices. The flag is set before the dialog, so later calls keep the earlier answer
    ''' until the flag is reset. For any CountryCode other than "Deutsch" or "Englisch" no dialog
    ''' appears and boolAllePreiseÄndern keeps its previous value.
    ''' </summary>
    Private Sub Abfrage()
        Try
            If boolÄnderungsabfrage = False Then
                boolÄnderungsabfrage = True
                If CountryCode = "Deutsch" Then
                    If MyMsg("Sollen alle angezeigten Preise im gleichen Step mitverändert werden?", vbYesNo) = MsgBoxResult.Yes Then
                        boolAllePreiseÄndern = True
                    Else
                        boolAllePreiseÄndern = False
                    End If
                ElseIf CountryCode = "Englisch" Then
                    If MyMsg("Shall all shown prices be changed in the same step?", vbYesNo) = MsgBoxResult.Yes Then
                        boolAllePreiseÄndern = True
                    Else
                        boolAllePreiseÄndern = False
                    End If
                End If
            End If
        Catch ex As Exception
            Meldung(Art.[Nothing], "Abfrage", ex.Message, ex.StackTrace)
        End Try
    End Sub
    Private Sub PreisanzeigeLeave(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            Dim pArray As Integer
            ' TabIndex counts from 1 within a block of 15 per ErmittleEbene() value. For example,
            ' 2 and TabIndex 4 give 2*15+4-1 = 33.
            pArray = ErmittleEbene() * 15 + sender.TabIndex - 1
            ' Only the first checked price option is written. Under Eva6_1, price A is also copied
            ' into the cash price arrays.
            If optPreisA.Checked = True Then
                StrPreis1(pArray) = sender.preistext
                DataCompare(Preis1(pArray), DeFormatausgabe(StrPreis1(pArray), intNachkommastellen))
                If EvaState = newEvaState.Eva6_1 Then
                    StrPreisCash(pArray) = sender.preistext
                    DataCompare(PreisCash(pArray), DeFormatausgabe(StrPreisCash(pArray), intNachkommastellen))
                End If
            ElseIf optPreisB.Checked = True Then
                StrPreis2(pArray) = sender.preistext
                DataCompare(Preis2(pArray), DeFormatausgabe(StrPreis2(pArray), intNachkommastellen))
            ElseIf optPreisliste1.Checked = True Then
                StrPreisListe1(pArray) = sender.preistext
                DataCompare(PreisListe1(pArray), DeFormatausgabe(StrPreisListe1(pArray), intNachkommastellen))
            ElseIf optPreisliste2.Checked = True Then
                StrPreisListe2(pArray) = sender.preistext
                DataCompare(PreisListe2(pArray), DeFormatausgabe(StrPreisListe2(pArray), intNachkommastellen))
            End If
        Catch ex As Exception
            Meldung(Art.[Nothing], "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    Private Sub PreisanzeigePreisChange(ByVal sender As Object)
        Try
            Dim pArray As Integer
            Dim pIndex As Integer
            ' Unlike pIndex, pArray has no -1. It is used only at the end, where it is compared
            ' with Wahlnummer to decide on a redraw.
            pArray = ErmittleEbene() * 15 + sender.TabIndex
            ' Nothing is stored unless the sender is Aktiv. Abfrage runs first so that
            ' boolAllePreiseÄndern is known before choosing between one price and all prices.
            If sender.Aktiv = True Then
                Abfrage()
                If boolAllePreiseÄndern = True Then
                    Dim myCtrl As Control
                    For Each myCtrl In pnlPreise.Controls
                        If TypeOf myCtrl Is Preisanzeige Then
                            With CType(myCtrl, Preisanzeige)
                                If .TabIndex <> sender.TabIndex Then
                                    ' Comparing the sender's preisText with its value sets the
                                    ' direction for every other Preisanzeige. A lower text presses
                                    ' SetUpButton, a higher one SetDownButton, and equal values
                                    ' press neither.
                                    If sender.preisText < sender.value Then
                                        .SetUpButton()
                                    ElseIf sender.preisText > sender.value Then
                                        .SetDownButton()
                                    End If
                                End If
                                ' Every Preisanzeige, the sender included, then stores its own
                                ' .value at its own index, in the array chosen by the option
                                ' buttons.
                                pIndex = ErmittleEbene() * 15 + .TabIndex - 1
                                If optPreisA.Checked = True Then
                                    StrPreis1(pIndex) = .value
                                    DataCompare(Preis1(pIndex), DeFormatausgabe(StrPreis1(pIndex), intNachkommastellen))
                                    If EvaState = newEvaState.Eva6_1 Then
                                        StrPreisCash(pIndex) = .value
                                        DataCompare(PreisCash(pIndex), DeFormatausgabe(StrPreisCash(pIndex), intNachkommastellen))
                                    End If
                                ElseIf optPreisB.Checked = True Then
                                    StrPreis2(pIndex) = .value
                                    DataCompare(Preis2(pIndex), DeFormatausgabe(StrPreis2(pIndex), intNachkommastellen))
                                ElseIf optPreisliste1.Checked = True Then
                                    StrPreisListe1(pIndex) = .value
                                    DataCompare(PreisListe1(pIndex), DeFormatausgabe(StrPreisListe1(pIndex), intNachkommastellen))
                                ElseIf optPreisliste2.Checked = True Then
                                    StrPreisListe2(pIndex) = .value
                                    DataCompare(PreisListe2(pIndex), DeFormatausgabe(StrPreisListe2(pIndex), intNachkommastellen))
                                End If
                            End With
                        End If
                    Next
                Else
                    ' Only the sender's value is stored when the user declined to change all
                    ' prices.
                    pIndex = ErmittleEbene() * 15 + sender.TabIndex - 1
                    If optPreisA.Checked = True Then
                        StrPreis1(pIndex) = sender.value
                        DataCompare(Preis1(pIndex), DeFormatausgabe(StrPreis1(pIndex), intNachkommastellen))
                        If EvaState = newEvaState.Eva6_1 Then
                            StrPreisCash(pIndex) = sender.value
                            DataCompare(PreisCash(pIndex), DeFormatausgabe(StrPreisCash(pIndex), intNachkommastellen))
                        End If
                    ElseIf optPreisB.Checked = True Then
                        StrPreis2(pIndex) = sender.value
                        DataCompare(Preis2(pIndex), DeFormatausgabe(StrPreis2(pIndex), intNachkommastellen))
                    ElseIf optPreisliste1.Checked = True Then
                        StrPreisListe1(pIndex) = sender.value
                        DataCompare(PreisListe1(pIndex), DeFormatausgabe(StrPreisListe1(pIndex), intNachkommastellen))
                    ElseIf optPreisliste2.Checked = True Then
                        StrPreisListe2(pIndex) = sender.value
                        DataCompare(PreisListe2(pIndex), DeFormatausgabe(StrPreisListe2(pIndex), intNachkommastellen))
                    End If
                End If
            End If

            ' The machine display is redrawn only when i_buttonChecked is positive and Wahlnummer
            ' equals pArray.
            If i_buttonChecked > 0 Then
                If Wahlnummer = pArray Then
                    DisplayanzeigeAutomat()
                End If
            End If
        Catch ex As Exception
            Meldung(Art.[Nothing], "", ex.Message, ex.StackTrace)
        End Try
    End Sub

#End Region

    ' Neue Daten von SieDesigner
    Private Sub Anwahl_Touch1_NewDataFromSieDesigner(ByVal Data As String) Handles Anwahl_Touch1.NewDataFromSieDesigner
        Try
            ' Lines are split on line feed and fields on semicolon.
            Dim strProdukteinstellung() As String = Data.Split(Chr(10))
            ' The loop starts at 1, so the first line is never applied. Empty lines are skipped.
            For i As Integer = 1 To strProdukteinstellung.Length - 1
                If Not strProdukteinstellung(i) = String.Empty Then
                    Dim strProduktEinst() As String = strProdukteinstellung(i).Split(Chr(59))

                    ' Field 0 is a one-based number, converted here to a zero-based index. A
                    ' missing or non-numeric field throws into the Catch below, but lines already
                    ' processed stay applied.
                    Dim Wahl As Integer = Convert.ToInt32(strProduktEinst(0)) - 1
                    Dim LengthSchacht As Integer = CInt(Schachtzuordnung(Wahl).Length / 2)

                    Dim strSchachtBezeichnung As String = String.Empty
                    Dim Schacht As Int16
                    ' The existing slot string is read two characters at a time. Codes 15 to 70
                    ' are replaced by field 2 and other codes are kept. For example, "0322" with
                    ' field 2 "45" becomes "0345", keeping the same number of codes.
                    For j As Integer = 0 To LengthSchacht - 1
                        Schacht = Convert.ToInt16(Schachtzuordnung(Wahl).Substring(j * 2, 2))
                        If Schacht >= 15 And Schacht <= 70 Then
                            strSchachtBezeichnung = strSchachtBezeichnung & String.Format("{0:00}", Convert.ToInt16(strProduktEinst(2)))
                        Else
                            strSchachtBezeichnung = strSchachtBezeichnung & String.Format("{0:00}", Schacht)
                        End If
                    Next
                    StrPreis1(Wahl) = strProduktEinst(3)
                    StrPreis2(Wahl) = strProduktEinst(4)
                    StrDisplaybezeichnung(Wahl) = strProduktEinst(5)
                    Schachtzuordnung(Wahl) = strSchachtBezeichnung

                    ' Each rewritten field goes through DataCompare with its new value, just as
                    ' the interactive paths do.
                    DataCompare(WahlZuSchacht(Wahl), VergleichSchacht(Wahl), Schachtzuordnung(Wahl))

                    DataCompare(Preis1(Wahl), DeFormatausgabe(StrPreis1(Wahl), intNachkommastellen))
                    DataCompare(Preis2(Wahl), DeFormatausgabe(StrPreis2(Wahl), intNachkommastellen))
                    DataCompare(Displaybezeichnung(Wahl), StrDisplaybezeichnung(Wahl))
                End If
            Next
            ' Control.Invoke runs each delegate synchronously on the thread that owns the control,
            ' so tooltips and the price view refresh only after all lines have been applied.
            Invoke(New DelUmTooltips(AddressOf UmToolTips))
            Invoke(New DelPreiseForWahl(AddressOf PreiseForWahl))
        Catch ex As Exception
            Meldung(Art.[Nothing], "", ex.Message, ex.StackTrace)
        End Try
    End Sub

End Class
