Imports FehlerMeldung

Partial Public Class ZuordnungHG

    ' Handlers of the SielCup, Sigusto32 and touch selection panels and of the HPE lock-state
    ' controls, after their siblings for the HPE price displays, Piacere texts and Sigusto32 B prices.

#Region "Helpers"
    ''' <summary>
    ''' Stores a price in the set chosen by the option buttons, as the sibling handlers do; in Eva6_1
    ''' price A is also the cash price.
    ''' </summary>
    Private Sub PreisSpeichern(ByVal i As Integer, ByVal Wert As String)
        ' Exactly one price set is written, picked by the first checked option button in the order
        ' A, B, list 1, list 2. With none checked the value is dropped. The text array is set
        ' before DataCompare, which reads the number back from it through DeFormatausgabe with
        ' intNachkommastellen decimals, so text and value agree.
        If optPreisA.Checked Then
            StrPreis1(i) = Wert
            DataCompare(Preis1(i), DeFormatausgabe(StrPreis1(i), intNachkommastellen))
            If EvaState = newEvaState.Eva6_1 Then
                StrPreisCash(i) = Wert
                DataCompare(PreisCash(i), DeFormatausgabe(StrPreisCash(i), intNachkommastellen))
            End If
        ElseIf optPreisB.Checked Then
            StrPreis2(i) = Wert
            DataCompare(Preis2(i), DeFormatausgabe(StrPreis2(i), intNachkommastellen))
        ElseIf optPreisliste1.Checked Then
            StrPreisListe1(i) = Wert
            DataCompare(PreisListe1(i), DeFormatausgabe(StrPreisListe1(i), intNachkommastellen))
        ElseIf optPreisliste2.Checked Then
            StrPreisListe2(i) = Wert
            DataCompare(PreisListe2(i), DeFormatausgabe(StrPreisListe2(i), intNachkommastellen))
        End If
    End Sub

    ''' <summary>
    ''' Steps a price display the way the edited one moved (text before, value after the change).
    ''' </summary>
    Private Shared Sub PreisMitziehen(ByVal Geändert As Preisanzeige, ByVal Anzeige As Preisanzeige)
        ' At most one step is made per call, whatever the size of the change, so a move from 1.00
        ' to 1.50 steps the other display once. Equal text and value leave it untouched.
        If Geändert.PreisText < Geändert.Value Then
            Anzeige.SetUpButton()
        ElseIf Geändert.PreisText > Geändert.Value Then
            Anzeige.SetDownButton()
        End If
    End Sub

    ''' <summary>
    ''' Stores a display text as Anwahl_Piacere1_TextChange does, cut to the 20 (CIT, CVT) or 16
    ''' characters of the machine display. Eigenschaft names the text property of the button.
    ''' </summary>
    Private Sub DisplaytextSpeichern(ByVal Wahl As Object, ByVal Eigenschaft As String, ByVal i As Integer)
        ' CallByName reads the property named in Eigenschaft at run time. The name must match a
        ' readable and writable property of the button, or the call throws into the caller's
        ' Catch.
        Dim Text As String = CallByName(Wahl, Eigenschaft, CallType.Get)
        ' Only CIT and CVT allow 20 characters. Every other machine type, HPE and SiCu included,
        ' gets 16.
        Dim Max As Integer = If(MachTyp = MACHTYPE_DEF.MT_CIT Or MachTyp = MACHTYPE_DEF.MT_CVT, 20, 16)
        ' The text is stored as read, before any cut. The shortening below changes only the
        ' button's property.
        StrDisplaybezeichnung(i) = Text
        If Text.Length > Max Then
            ' Any other CountryCode gets no message, but the text is still cut.
            If CountryCode = "Deutsch" Then
                MyMsg("Es können nur " & Max & " Zeichen am Display angezeigt werden!", MsgBoxStyle.Information)
            ElseIf CountryCode = "Englisch" Then
                MyMsg("It can only be shown " & Max & " signs in the display!", MsgBoxStyle.Information)
            End If
            ' Example: a 22-character text on a 16-character display is written back as its first
            ' 16 characters.
            CallByName(Wahl, Eigenschaft, CallType.Let, Text.Substring(0, Max))
        End If
    End Sub

    ''' <summary>
    ''' Lock state of a selection as in EinstellungenWahlen: 0 "0000", 1 "1000", 2 "0010", 3 "0001".
    ''' With Übernehmen it goes to the data at once (the panels raise no Leave for it).
    ''' </summary>
    Private Sub WahlStatusSetzen(ByVal i As Integer, ByVal State As Byte, ByVal Übernehmen As Boolean)
        ' A State outside 0 to 3 leaves WahlStatus(i) as it was. With Übernehmen that old status
        ' is still handed to DataCompare.
        Select Case State
            Case 0 : WahlStatus(i) = "0000"
            Case 1 : WahlStatus(i) = "1000"
            Case 2 : WahlStatus(i) = "0010"
            Case 3 : WahlStatus(i) = "0001"
        End Select
        ' Without Übernehmen the status stays only in WahlStatus until WahleinstellungLeave
        ' compares it.
        If Übernehmen Then DataCompare(SperrenWahl(i), WahlStatus(i))
    End Sub

    ''' <summary>
    ''' Index of a touch button in the price and text arrays: on the selection page with the level
    ''' (as PreiseForWahl and SetToolTip), on the add-on and espresso pages TabIndex alone.
    ''' </summary>
    Private Function TouchIndex(ByVal Wahl As AnwahlTouch) As Integer
        ' Example: with ErmittleEbene returning 2 and TabIndex 4, the index is 2*15+4 = 34. Unlike
        ' the SielCup handlers, TabIndex is used here without subtracting 1.
        If Wahl.Parent Is Anwahl_Touch1.pnlWahlen Then Return ErmittleEbene() * 15 + Wahl.TabIndex
        Return Wahl.TabIndex
    End Function
#End Region

#Region "HPE"
    ''' <summary>
    ''' Takes the one-based TabIndex of the late-bound sender and maps it through NewWahlindex. It
    ''' keeps the state only in WahlStatus, and WahleinstellungLeave later writes it to the data.
    ''' </summary>
    Private Sub WahleinstellungStateChange(ByVal sender As Object, ByVal State As Byte)
        Try
            WahlStatusSetzen(NewWahlindex(sender.TabIndex - 1), State, False)
        Catch ex As Exception
            ' Exceptions are reported through Fehler.Meldung and not rethrown.
            Fehler.Meldung(Fehler.Art.Fehler, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' This must map the sender to the same index as WahleinstellungStateChange, or the status
    ''' gathered there would be committed to another selection.
    ''' </summary>
    Private Sub WahleinstellungLeave(ByVal sender As Object, ByVal e As EventArgs)
        Try
            Dim i As Integer = NewWahlindex(sender.TabIndex - 1)
            DataCompare(SperrenWahl(i), WahlStatus(i))
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Fehler, "", ex.Message, ex.StackTrace)
        End Try
    End Sub
#End Region

#Region "SielCup"
    Private Sub Anwahl_SielCup1_PreisChange(ByVal sender As Object) Handles Anwahl_SielCup1.PreisChange
        Try
            ' Changes from an inactive display are ignored. On every active change, Abfrage is
            ' called before boolAllePreiseÄndern is read.
            If sender.Preisanzeige1.Aktiv Then
                Abfrage()
                If boolAllePreiseÄndern Then
                    ' Every SielCup button in the panel has its price stored, the sender included,
                    ' but only the others are stepped first. Example: raising one price steps each
                    ' other display up once and then saves its new value.
                    For Each Ctrl As Control In Anwahl_SielCup1.pnlWahl.Controls
                        If TypeOf Ctrl Is Wahl_SielCup Then
                            Dim Wahl As Wahl_SielCup = CType(Ctrl, Wahl_SielCup)
                            If Wahl IsNot sender Then PreisMitziehen(sender.Preisanzeige1, Wahl.Preisanzeige1)
                            PreisSpeichern(Wahl.TabIndex - 1, Wahl.Preisanzeige1.Value)
                        End If
                    Next
                Else
                    PreisSpeichern(sender.TabIndex - 1, sender.Preisanzeige1.Value)
                End If
            End If
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Laufzeit, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    Private Sub Anwahl_SielCup1_PreisLeave(ByVal sender As Object) Handles Anwahl_SielCup1.PreisLeave
        Try
            ' Leave stores the value again, so a price is saved even when its change events were
            ' skipped because the display was inactive.
            PreisSpeichern(sender.TabIndex - 1, sender.Preisanzeige1.Value)
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Laufzeit, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    Private Sub Anwahl_SielCup1_TextChange(ByVal sender As Object) Handles Anwahl_SielCup1.TextChange
        Try
            ' SielCup buttons map by TabIndex - 1 directly, without NewWahlindex, as in the price
            ' handlers.
            DisplaytextSpeichern(sender, "Anwahltext", sender.TabIndex - 1)
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Warnung, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    Private Sub Anwahl_SielCup1_WahleinstellungChange(ByVal sender As Object, ByVal State As Byte) Handles Anwahl_SielCup1.WahleinstellungChange
        Try
            WahlStatusSetzen(sender.TabIndex - 1, State, True)
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Fehler, "", ex.Message, ex.StackTrace)
        End Try
    End Sub
#End Region

#Region "Sigusto32"
    ''' <summary>
    ''' The twin of Anwahl_Sigusto32_1_PreisBChange with A and B swapped.
    ''' </summary>
    Private Sub Anwahl_Sigusto32_1_PreisAChange(ByVal sender As Object) Handles Anwahl_Sigusto32_1.PreisAChange
        Try
            If sender.PreisanzeigeA.Aktiv Then
                Abfrage()
                If boolAllePreiseÄndern Then
                    For Each Ctrl As Control In Anwahl_Sigusto32_1.pnlWahl.Controls
                        If TypeOf Ctrl Is Wahl_Sigusto32 Then
                            Dim Sigusto As Wahl_Sigusto32 = CType(Ctrl, Wahl_Sigusto32)
                            ' Each Sigusto32 button carries two selections. The sender's own A
                            ' display is not stepped, because it is matched by WahlAIndex rather
                            ' than by reference. Every B display, the sender's included, follows
                            ' the A change.
                            If Sigusto.WahlAIndex <> sender.WahlAIndex Then PreisMitziehen(sender.PreisanzeigeA, Sigusto.PreisanzeigeA)
                            PreisMitziehen(sender.PreisanzeigeA, Sigusto.PreisanzeigeB)
                            ' Both prices of every button are stored, A and B each at NewWahlindex
                            ' of its one-based selection number.
                            PreisSpeichern(NewWahlindex(Sigusto.WahlAIndex - 1), Sigusto.PreisanzeigeA.Value)
                            PreisSpeichern(NewWahlindex(Sigusto.WahlBIndex - 1), Sigusto.PreisanzeigeB.Value)
                        End If
                    Next
                Else
                    PreisSpeichern(NewWahlindex(sender.WahlAIndex - 1), sender.PreisanzeigeA.Value)
                End If
            End If
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Laufzeit, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    Private Sub Anwahl_Sigusto32_1_PreisALeave(ByVal sender As Object) Handles Anwahl_Sigusto32_1.PreisALeave
        Try
            PreisSpeichern(NewWahlindex(sender.WahlAIndex - 1), sender.PreisanzeigeA.Value)
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Laufzeit, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Text changes only fill StrDisplaybezeichnung. Displaybezeichnung is updated by the matching
    ''' Leave handler.
    ''' </summary>
    Private Sub Anwahl_Sigusto32_1_TextAChange(ByVal sender As Object) Handles Anwahl_Sigusto32_1.TextAChange
        Try
            DisplaytextSpeichern(sender, "AnwahltextA", NewWahlindex(sender.WahlAIndex - 1))
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Warnung, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    Private Sub Anwahl_Sigusto32_1_TextBChange(ByVal sender As Object) Handles Anwahl_Sigusto32_1.TextBChange
        Try
            DisplaytextSpeichern(sender, "AnwahltextB", NewWahlindex(sender.WahlBIndex - 1))
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Warnung, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    Private Sub Anwahl_Sigusto32_1_TextALeave(ByVal sender As Object) Handles Anwahl_Sigusto32_1.TextALeave
        Try
            Dim i As Integer = NewWahlindex(sender.WahlAIndex - 1)
            ' Commits the text gathered by the change handler. The index must be computed exactly
            ' as in TextAChange.
            DataCompare(Displaybezeichnung(i), StrDisplaybezeichnung(i))
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Warnung, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    Private Sub Anwahl_Sigusto32_1_TextBLeave(ByVal sender As Object) Handles Anwahl_Sigusto32_1.TextBLeave
        Try
            Dim i As Integer = NewWahlindex(sender.WahlBIndex - 1)
            DataCompare(Displaybezeichnung(i), StrDisplaybezeichnung(i))
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Warnung, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' The selection number comes from the event's Index rather than the sender, since one button
    ''' holds both an A and a B selection.
    ''' </summary>
    Private Sub Anwahl_Sigusto32_1_WahleinstellungChange(ByVal sender As Object, ByVal State As Byte, ByVal Index As Integer) Handles Anwahl_Sigusto32_1.WahleinstellungChange
        Try
            WahlStatusSetzen(NewWahlindex(Index - 1), State, True)
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Fehler, "", ex.Message, ex.StackTrace)
        End Try
    End Sub
#End Region

#Region "Touch"
    Private Sub Anwahl_Touch1_PreisChange(ByVal sender As Object) Handles Anwahl_Touch1.PreisChange
        Try
            If sender.Preisanzeige1.Aktiv Then
                Abfrage()
                If boolAllePreiseÄndern Then
                    For Each Ctrl As Control In Anwahl_Touch1.pnlWahlen.Controls
                        ' Buttons with State 4 are neither stepped nor stored. AndAlso keeps the
                        ' cast from running on controls that are not AnwahlTouch.
                        If TypeOf Ctrl Is AnwahlTouch AndAlso CType(Ctrl, AnwahlTouch).State <> 4 Then
                            Dim Wahl As AnwahlTouch = CType(Ctrl, AnwahlTouch)
                            If Wahl IsNot sender Then PreisMitziehen(sender.Preisanzeige1, Wahl.Preisanzeige1)
                            ' TouchIndex adds the level offset on the selection page, so the same
                            ' button stores into a different slot on each level.
                            PreisSpeichern(TouchIndex(Wahl), Wahl.Preisanzeige1.Value)
                        End If
                    Next
                Else
                    PreisSpeichern(TouchIndex(sender), sender.Preisanzeige1.Value)
                End If
            End If
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Laufzeit, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    Private Sub Anwahl_Touch1_PreisLeave(ByVal sender As Object) Handles Anwahl_Touch1.PreisLeave
        Try
            PreisSpeichern(TouchIndex(sender), sender.Preisanzeige1.Value)
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Laufzeit, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    Private Sub Anwahl_Touch1_TextChange(ByVal sender As Object) Handles Anwahl_Touch1.TextChange
        Try
            ' Uses the same TouchIndex as the price handlers, so the name and the price land in
            ' the same slot.
            DisplaytextSpeichern(sender, "Anwahltext", TouchIndex(sender))
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Warnung, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    Private Sub Anwahl_Touch1_TextLeave(ByVal sender As Object) Handles Anwahl_Touch1.TextLeave
        Try
            Dim i As Integer = TouchIndex(sender)
            DataCompare(Displaybezeichnung(i), StrDisplaybezeichnung(i))
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Warnung, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' The lock states are read with NewWahlindex on the selection page (EinstellungenWahlen).
    ''' </summary>
    Private Sub Anwahl_Touch1_WahleinstellungChange(ByVal sender As Object, ByVal State As Byte) Handles Anwahl_Touch1.WahleinstellungChange
        Try
            ' TabIndex is used without subtracting 1 and, unlike TouchIndex, with no level offset.
            ' On the other panels it indexes WahlStatus directly.
            Dim i As Integer = sender.TabIndex
            If sender.Parent Is Anwahl_Touch1.pnlWahlen Then i = NewWahlindex(i)
            WahlStatusSetzen(i, State, True)
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Fehler, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' The touch panel switched pages and unchecked its buttons: clear the shafts until the next
    ''' selection is clicked, and ask again before changing all prices.
    ''' </summary>
    Private Sub Anwahl_Touch1_SetReset() Handles Anwahl_Touch1.SetReset
        Try
            ResetSchächte()
            boolAllePreiseÄndern = False
            boolÄnderungsabfrage = False
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Fehler, "", ex.Message, ex.StackTrace)
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' PrintPage counts pages from 1, so every print job and preview starts again at 0.
    ''' </summary>
    Private Sub PrintDocument1_BeginPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles PrintDocument1.BeginPrint
        Try
            ' DoEvents lets pending window messages be handled before the job starts.
            Application.DoEvents()
            PrintPage = 0
        Catch ex As Exception
            ' Errors here are reported under the DruckFehler caption and are not rethrown.
            Fehler.Meldung(Fehler.Art.Fehler, "DruckFehler", ex.Message, ex.StackTrace)
        End Try
    End Sub

End Class
