' Event handlers that copy edited prices from the selection and cup controls into parallel price
' tables. Each value is stored as text in a Str array and is then converted with CSng and
' DeFormatausgabe, using intNachkommastellen decimals, before it goes to DataCompare together with
' the matching numeric array element. The option buttons optPreisA, optPreisB, optPreisliste1 and
' optPreisliste2 choose the table; they are tested in that order, so only the first checked one is
' written. In state Eva6_1, a price-A write is also mirrored into the cash tables. Every handler
' reports exceptions through FehlerMeldung as a runtime error and does not rethrow.
Imports BasisModul
Partial Public Class ZuordnungHG
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' sender is untyped, so its members are late-bound. A missing member therefore fails at run
    ''' time and lands in the Catch below. Nothing happens unless the sender's B display is active.
    ''' </summary>
    Private Sub Anwahl_Sigusto32_1_PreisBChange(ByVal sender As Object) Handles Anwahl_Sigusto32_1.PreisBChange
        Try

            If sender.PreisanzeigeB.Aktiv = True Then
                ' Abfrage is called before boolAllePreiseÄndern is read, so anything it does comes
                ' before the choice between bulk and single update.
                Call Abfrage()

                If boolAllePreiseÄndern Then
                    ' Bulk mode goes over every Wahl_Sigusto32 on pnlWahl and skips other
                    ' controls. Each one is stepped and then stored, so the stored values are the
                    ' stepped ones.
                    For Each box As System.Windows.Forms.Control In Me.Anwahl_Sigusto32_1.pnlWahl.Controls
                        If TypeOf (box) Is Wahl_Sigusto32 Then

                            Dim Sigusto As Wahl_Sigusto32 = CType(box, Wahl_Sigusto32)

                            ' The sender is recognised by an equal WahlBIndex. Other controls step
                            ' both displays. The sender steps only A, because its B display
                            ' already holds the edited price. Any other control with the same
                            ' WahlBIndex is treated like the sender.
                            If Sigusto.WahlBIndex <> sender.WahlBIndex Then
                                ' The step direction comes from comparing PreisText with Value.
                                ' When PreisText is below Value it steps up, and when it is above
                                ' it steps down. When they are equal, no button is pressed but the
                                ' values are still stored.
                                If sender.PreisanzeigeB.PreisText < sender.PreisanzeigeB.Value Then
                                    Sigusto.PreisanzeigeA.SetUpButton()
                                    Sigusto.PreisanzeigeB.SetUpButton()
                                ElseIf sender.PreisanzeigeB.PreisText > sender.PreisanzeigeB.Value Then
                                    Sigusto.PreisanzeigeA.SetDownButton()
                                    Sigusto.PreisanzeigeB.SetDownButton()
                                End If
                            Else
                                If sender.PreisanzeigeB.PreisText < sender.PreisanzeigeB.Value Then
                                    Sigusto.PreisanzeigeA.SetUpButton()
                                ElseIf sender.PreisanzeigeB.PreisText > sender.PreisanzeigeB.Value Then
                                    Sigusto.PreisanzeigeA.SetDownButton()
                                End If
                            End If

                            ' The A and B indexes are reduced by one before NewWahlindex maps them
                            ' into the price arrays. For example, WahlAIndex 3 looks up
                            ' NewWahlindex(2).
                            Dim iA As Integer = NewWahlindex(Sigusto.WahlAIndex - 1)
                            Dim iB As Integer = NewWahlindex(Sigusto.WahlBIndex - 1)

                            ' If no option is checked, the control is stepped but nothing is
                            ' stored.
                            If optPreisA.Checked Then
                                StrPreis1(iA) = Sigusto.PreisanzeigeA.Value
                                ' CSng parses the stored text using the current culture settings.
                                ' Text it cannot parse throws, which ends the loop, and controls
                                ' already handled keep their new values.
                                DataCompare(Preis1(iA), DeFormatausgabe(CSng(StrPreis1(iA)), intNachkommastellen))

                                StrPreis1(iB) = Sigusto.PreisanzeigeB.Value
                                DataCompare(Preis1(iB), DeFormatausgabe(CSng(StrPreis1(iB)), intNachkommastellen))

                                ' Only in state Eva6_1 are both A and B prices copied into the
                                ' cash table as well.
                                If mod_Declare.EvaState = mod_Declare.newEvaState.Eva6_1 Then
                                    StrPreisCash(iA) = Sigusto.PreisanzeigeA.Value
                                    DataCompare(PreisCash(iA), DeFormatausgabe(CSng(StrPreisCash(iA)), intNachkommastellen))

                                    StrPreisCash(iB) = Sigusto.PreisanzeigeB.Value
                                    DataCompare(PreisCash(iB), DeFormatausgabe(CSng(StrPreisCash(iB)), intNachkommastellen))
                                End If

                            ElseIf optPreisB.Checked Then
                                StrPreis2(iA) = Sigusto.PreisanzeigeA.Value
                                DataCompare(Preis2(iA), DeFormatausgabe(CSng(StrPreis2(iA)), intNachkommastellen))

                                StrPreis2(iB) = Sigusto.PreisanzeigeB.Value
                                DataCompare(Preis2(iB), DeFormatausgabe(CSng(StrPreis2(iB)), intNachkommastellen))

                            ElseIf optPreisliste1.Checked Then
                                StrPreisListe1(iA) = Sigusto.PreisanzeigeA.Value
                                DataCompare(PreisListe1(iA), DeFormatausgabe(CSng(StrPreisListe1(iA)), intNachkommastellen))

                                StrPreisListe1(iB) = Sigusto.PreisanzeigeB.Value
                                DataCompare(PreisListe1(iB), DeFormatausgabe(CSng(StrPreisListe1(iB)), intNachkommastellen))

                            ElseIf optPreisliste2.Checked Then
                                StrPreisListe2(iA) = Sigusto.PreisanzeigeA.Value
                                DataCompare(PreisListe2(iA), DeFormatausgabe(CSng(StrPreisListe2(iA)), intNachkommastellen))

                                StrPreisListe2(iB) = Sigusto.PreisanzeigeB.Value
                                DataCompare(PreisListe2(iB), DeFormatausgabe(CSng(StrPreisListe2(iB)), intNachkommastellen))
                            End If
                        End If
                    Next
                Else
                    ' Without bulk mode, only the sender's B slot is written, and no display is
                    ' stepped.
                    Dim i As Integer = NewWahlindex(sender.WahlBIndex - 1)

                    If optPreisA.Checked Then
                        StrPreis1(i) = sender.PreisanzeigeB.Value
                        DataCompare(Preis1(i), DeFormatausgabe(CSng(StrPreis1(i)), intNachkommastellen))

                        If mod_Declare.EvaState = mod_Declare.newEvaState.Eva6_1 Then
                            StrPreisCash(i) = sender.PreisanzeigeB.Value
                            DataCompare(PreisCash(i), DeFormatausgabe(CSng(StrPreisCash(i)), intNachkommastellen))
                        End If

                    ElseIf optPreisB.Checked Then
                        StrPreis2(i) = sender.PreisanzeigeB.Value
                        DataCompare(Preis2(i), DeFormatausgabe(CSng(StrPreis2(i)), intNachkommastellen))

                    ElseIf optPreisliste1.Checked Then
                        StrPreisListe1(i) = sender.PreisanzeigeB.Value
                        DataCompare(PreisListe1(i), DeFormatausgabe(CSng(StrPreisListe1(i)), intNachkommastellen))

                    ElseIf optPreisliste2.Checked Then
                        StrPreisListe2(i) = sender.PreisanzeigeB.Value
                        DataCompare(PreisListe2(i), DeFormatausgabe(CSng(StrPreisListe2(i)), intNachkommastellen))

                    End If

                End If
            End If

        Catch ex As Exception
            ' Errors are only reported. Updates made before the failure are not rolled back.
            FehlerMeldung.Fehler.Meldung(FehlerMeldung.Fehler.Art.Laufzeit, "", ex.Message, ex.StackTrace)
        End Try

    End Sub

    ''' <summary>
    ''' Leaving the B display stores its value with the same single-slot logic as PreisBChange.
    ''' There is no Aktiv check and no call to Abfrage, so the value is written even when the
    ''' display is inactive.
    ''' </summary>
    Private Sub Anwahl_Sigusto32_1_PreisBLeave(ByVal Sender As Object) Handles Anwahl_Sigusto32_1.PreisBLeave
        Try
            Dim i As Integer = NewWahlindex(Sender.WahlBIndex - 1)

            If optPreisA.Checked Then
                StrPreis1(i) = Sender.PreisanzeigeB.Value
                DataCompare(Preis1(i), DeFormatausgabe(CSng(StrPreis1(i)), intNachkommastellen))

                If mod_Declare.EvaState = mod_Declare.newEvaState.Eva6_1 Then
                    StrPreisCash(i) = Sender.PreisanzeigeB.Value
                    DataCompare(PreisCash(i), DeFormatausgabe(CSng(StrPreisCash(i)), intNachkommastellen))
                End If

            ElseIf optPreisB.Checked Then
                StrPreis2(i) = Sender.PreisanzeigeB.Value
                DataCompare(Preis2(i), DeFormatausgabe(CSng(StrPreis2(i)), intNachkommastellen))

            ElseIf optPreisliste1.Checked Then
                StrPreisListe1(i) = Sender.PreisanzeigeB.Value
                DataCompare(PreisListe1(i), DeFormatausgabe(CSng(StrPreisListe1(i)), intNachkommastellen))

            ElseIf optPreisliste2.Checked Then
                StrPreisListe2(i) = Sender.PreisanzeigeB.Value
                DataCompare(PreisListe2(i), DeFormatausgabe(CSng(StrPreisListe2(i)), intNachkommastellen))

            End If
        Catch ex As Exception
            FehlerMeldung.Fehler.Meldung(FehlerMeldung.Fehler.Art.Laufzeit, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' The first cup price writes straight to BecherIndex without going through NewWahlindex. The
    ''' value is turned into text with CStr before storing.
    ''' </summary>
    Private Sub Becherpreis1_PreisChange(ByVal sender As Object) Handles Becherpreis1.PreisChange

        Try
            If optPreisA.Checked Then
                ' StrPreis1 is written with Me.BecherIndex and read back with BecherIndex. Both
                ' name the same member.
                StrPreis1(Me.BecherIndex) = CStr(sender.value)
                DataCompare(Preis1(BecherIndex), DeFormatausgabe(CSng(StrPreis1(BecherIndex)), intNachkommastellen))

                ' As with the selection prices, in Eva6_1 price A is also stored in the cash
                ' table.
                If mod_Declare.EvaState = mod_Declare.newEvaState.Eva6_1 Then
                    StrPreisCash(BecherIndex) = CStr(sender.value)
                    DataCompare(PreisCash(BecherIndex), DeFormatausgabe(CSng(StrPreisCash(BecherIndex)), intNachkommastellen))
                End If

            ElseIf optPreisB.Checked Then
                StrPreis2(BecherIndex) = CStr(sender.value)
                DataCompare(Preis2(BecherIndex), DeFormatausgabe(CSng(StrPreis2(BecherIndex)), intNachkommastellen))

            ElseIf optPreisliste1.Checked Then
                StrPreisListe1(BecherIndex) = CStr(sender.value)
                DataCompare(PreisListe1(BecherIndex), DeFormatausgabe(CSng(StrPreisListe1(BecherIndex)), intNachkommastellen))

            ElseIf optPreisliste2.Checked Then
                StrPreisListe2(BecherIndex) = CStr(sender.value)
                DataCompare(PreisListe2(BecherIndex), DeFormatausgabe(CSng(StrPreisListe2(BecherIndex)), intNachkommastellen))

            End If
        Catch ex As Exception
            FehlerMeldung.Fehler.Meldung(FehlerMeldung.Fehler.Art.Laufzeit, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' The second cup price follows the same pattern as the first, but at Becher2Index.
    ''' </summary>
    Private Sub Becherpreis2_PreisChange(ByVal sender As Object) Handles Becherpreis2.PreisChange
        Try
            If optPreisA.Checked Then
                StrPreis1(Me.Becher2Index) = CStr(sender.value)
                DataCompare(Preis1(Becher2Index), DeFormatausgabe(CSng(StrPreis1(Becher2Index)), intNachkommastellen))

                ' In Eva6_1 this mirrors price A into the cash table at Becher2Index.
                If mod_Declare.EvaState = mod_Declare.newEvaState.Eva6_1 Then
                    StrPreisCash(Becher2Index) = CStr(sender.value)
                    DataCompare(PreisCash(Becher2Index), DeFormatausgabe(CSng(StrPreisCash(Becher2Index)), intNachkommastellen))
                End If

            ElseIf optPreisB.Checked Then
                StrPreis2(Becher2Index) = CStr(sender.value)
                DataCompare(Preis2(Becher2Index), DeFormatausgabe(CSng(StrPreis2(Becher2Index)), intNachkommastellen))

            ElseIf optPreisliste1.Checked Then
                StrPreisListe1(Becher2Index) = CStr(sender.value)
                DataCompare(PreisListe1(Becher2Index), DeFormatausgabe(CSng(StrPreisListe1(Becher2Index)), intNachkommastellen))

            ElseIf optPreisliste2.Checked Then
                StrPreisListe2(Becher2Index) = CStr(sender.value)
                DataCompare(PreisListe2(Becher2Index), DeFormatausgabe(CSng(StrPreisListe2(Becher2Index)), intNachkommastellen))

            End If

        Catch ex As Exception
            FehlerMeldung.Fehler.Meldung(FehlerMeldung.Fehler.Art.Laufzeit, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' One handler serves all four price options. It refreshes the displayed prices through
    ''' PreiseForWahl only when the parent form is a Cis500. On any other parent the click changes
    ''' which table later edits go to, but the displays are not reloaded.
    ''' </summary>
    Private Sub optPreisA_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles optPreisB.Click, optPreisA.Click, optPreisliste1.Click, optPreisliste2.Click
        Try
            ' If the control is not yet on a form, ParentForm is Nothing, the TypeOf test is false
            ' and no refresh happens.
            If TypeOf (Me.ParentForm) Is Cis500 Then PreiseForWahl()
        Catch ex As Exception
            ' A failure in PreiseForWahl is reported here, so the option click itself still
            ' completes.
            FehlerMeldung.Fehler.Meldung(FehlerMeldung.Fehler.Art.Laufzeit, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

End Class
