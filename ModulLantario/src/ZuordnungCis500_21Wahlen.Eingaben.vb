' Takes user edits on a control that assigns up to 21 selections to shafts, display texts, prices
' and lock states, and writes each edit into shared arrays indexed by the sending control's
' TabIndex. ErmittleEbene picks the active level. For texts and prices, level 1 adds Off_E1 to the
' index so both levels share one array in separate ranges; shaft and status arrays take the level
' as their first dimension instead. After storing a value, several handlers pass the stored slot
' and the new value to DataCompare, and some then refresh the machine display through
' DisplayanzeigeAutomat. Every handler catches exceptions and reports them through Fehler.Meldung,
' so an error never leaves the event. Option Strict Off lets members such as sender.TabIndex and
' sender.Text be called late-bound on Object.
#Region " Import-Anweisungen "
Option Strict Off
Option Explicit On 
Imports BasisModul
Imports BasisModul.DataObj
Imports System.Drawing.Printing
Imports GarreZo.CommandCode
Imports System.Windows.Forms
Imports FehlerMeldung


#End Region

Partial Public Class ZuordnungCis500_21Wahlen
    Inherits System.Windows.Forms.UserControl

#Region " Deklarationen "
    ''' <summary>
    ''' Index offset for level 1, so the same TabIndex reaches a different array slot on each level;
    ''' for example TabIndex 5 maps to slot 5 on level 0 and slot 35 on level 1.
    ''' </summary>
    Private Const Off_E1 As Integer = 30

#End Region

#Region " Tastaturfunktion TextChange "
    ''' <summary>
    ''' Shared TextChanged handler for all 21 display-name boxes. It stores the typed text and caps
    ''' its length at 20 characters for MT_CIT and MT_CVT machines and at 16 for all others.
    ''' </summary>
    Sub txtWahl1_TextChanged(ByVal sender As System.Object,
                             ByVal e As System.EventArgs) Handles _
                             txtWahl21.TextChanged, txtWahl20.TextChanged,
                             txtWahl19.TextChanged, txtWahl18.TextChanged,
                             txtWahl17.TextChanged, txtWahl16.TextChanged,
                             txtWahl15.TextChanged, txtWahl14.TextChanged,
                             txtWahl13.TextChanged, txtWahl12.TextChanged,
                             txtWahl11.TextChanged, txtWahl10.TextChanged,
                             txtWahl9.TextChanged, txtWahl8.TextChanged,
                             txtWahl7.TextChanged, txtWahl6.TextChanged,
                             txtWahl5.TextChanged, txtWahl4.TextChanged,
                             txtWahl3.TextChanged, txtWahl2.TextChanged,
                             txtWahl1.TextChanged
        Try
            Dim Indexboxes As Integer 'Position der Controls in den Arrays (0-19 oder 30-49)
            Dim Ebene As Integer 'Schmiermizettel

            ' The TabIndex serves directly as the array position, so each box's tab order must
            ' equal its selection number.
            Indexboxes = sender.TabIndex 'Index ermitteln !!
            ' Any level other than 0 or 1 leaves Ebene at its default 0, so such values write into
            ' the level-0 range.
            Select Case ErmittleEbene()
                Case 0
                    Ebene = 0
                Case 1
                    Ebene = Off_E1
            End Select
            ' The text is stored before the length check. When it is too long, the shortened Text
            ' set below raises TextChanged again, and that second call overwrites this slot with
            ' the truncated text.
            StrDisplaybezeichnung(Indexboxes + Ebene) = sender.Text

            If MachTyp = MACHTYPE_DEF.MT_CIT Or MachTyp = MACHTYPE_DEF.MT_CVT Then
                If sender.Text.Length > 20 Then
                    ' Only these two language values produce a message; with any other CountryCode
                    ' the text is still truncated, just silently.
                    If CountryCode = "Deutsch" Then
                        MyMsg("Es können nur 20 Zeichen am Display angezeigt werden!", MsgBoxStyle.Information)
                    ElseIf CountryCode = "Englisch" Then
                        MyMsg("It can only be shown 20 signs in the display!", MsgBoxStyle.Information)
                    End If
                    ' Keeps the first 20 characters, then selects the whole remaining text and
                    ' focuses the box so the user sees what was kept.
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
            Fehler.Meldung(Fehler.Art.FehlerFkt, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the shaft code of the current selection from every checked CheckBox in fraZuwahl
    ''' and fraProdukte. It stores that code in Schachtzuordnung, compares it with DataCompare and
    ''' refreshes the display.
    ''' </summary>
    Private Sub SchachtClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            Dim ctlFeld As Control
            Dim sender_Neu As System.Windows.Forms.CheckBox
            Dim Summationsschachtzuordnung, VerallgemeinerterWert As String
            Dim SenderChecked As CheckBox

            ' Unchecking only resets the colour. Checking a box whose TabIndex lies between 15 and
            ' 69 outside expert mode makes the product choice exclusive.
            If sender.Checked = False Then
                sender.Backcolor = SystemColors.Control
            ElseIf sender.TabIndex > 14 And sender.TabIndex < 70 Then
                If ModusExpert = False Then
                    ' Every other CheckBox in fraProdukte is cleared, whichever frame the sender
                    ' belongs to, so at most the sender stays checked there.
                    For Each ctlFeld In fraProdukte.Controls
                        If TypeOf ctlFeld Is CheckBox Then
                            SenderChecked = CType(ctlFeld, CheckBox)
                            'Anzeige Bedingung
                            If SenderChecked.TabIndex <> sender.TabIndex Then
                                SenderChecked.Checked = False
                                SenderChecked.Backcolor = SystemColors.Control

                            End If
                        End If
                    Next
                End If
            End If
            ' If anything below throws before the code is written back, this slot stays empty.
            Schachtzuordnung(ErmittleEbene(), Wahlnummer) = "" 'Null setzen für Neuberechnung wichtig!
            VerallgemeinerterWert = ""

            ' Zuwahl codes are prepended, so they end up in reverse enumeration order. With boxes
            ' 03 and then 05 checked, the value becomes "0503".
            For Each ctlFeld In fraZuwahl.Controls 'Zuwahl ermitteln
                If TypeOf ctlFeld Is CheckBox Then
                    sender_Neu = CType(ctlFeld, CheckBox)

                    If sender_Neu.Checked = True Then
                        ' Pads the TabIndex to two digits, for example 7 becomes "07", so every
                        ' box adds exactly two characters to the code.
                        Summationsschachtzuordnung = String.Format("{0:00}", sender_Neu.TabIndex)
                        sender_Neu.BackColor = System.Drawing.Color.Yellow
                        VerallgemeinerterWert = Summationsschachtzuordnung + VerallgemeinerterWert
                    End If
                End If
            Next

            ' Product codes are appended after the Zuwahl part; continuing the example, checked
            ' product 20 gives "050320". ProduktSelection ends up holding the last checked product
            ' that was enumerated.
            For Each ctlFeld In fraProdukte.Controls 'Produkte ermitteln, mehrere produkte gleichzeitig erlaubt !!!!
                If TypeOf ctlFeld Is CheckBox Then
                    sender_Neu = CType(ctlFeld, CheckBox)
                    If sender_Neu.Checked = True Then
                        Summationsschachtzuordnung = String.Format("{0:00}", sender_Neu.TabIndex)
                        sender_Neu.BackColor = System.Drawing.Color.Yellow
                        VerallgemeinerterWert += Summationsschachtzuordnung
                        ProduktSelection = SelectProduktIndex(sender_Neu.TabIndex)
                    End If
                End If
            Next
            ' In VB an empty string equals Nothing, so when no box is checked the code becomes
            ' "00".
            If VerallgemeinerterWert = Nothing Then VerallgemeinerterWert = "00" 'bei reiner Fahrtrichtung 

            Schachtzuordnung(ErmittleEbene(), Wahlnummer) = VerallgemeinerterWert 'Zuordnung ist ein Code!!!

            ' Hands the stored slot, the comparison value and the newly built code to DataCompare,
            ' all taken for the current level and Wahlnummer.
            Call DataCompare(WahlZuSchacht(ErmittleEbene(), Wahlnummer),
                             VergleichSchacht(ErmittleEbene(), Wahlnummer),
                             Schachtzuordnung(ErmittleEbene(), Wahlnummer))

            DisplayanzeigeAutomat()
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.FehlerFkt, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

#End Region

#Region " Preise ändern "

    ''' <summary>
    ''' When a price field loses focus, its PreisText is stored at TabIndex plus level offset in the
    ''' string array of whichever price set is selected. That text is then converted to Single,
    ''' formatted with intNachkommastellen and passed to DataCompare.
    ''' </summary>
    Private Sub Preisanzeige1_Leave(ByVal Sender As System.Object, ByVal e As System.EventArgs) _
    Handles Preisanzeige1.Leave, Preisanzeige21.Leave, Preisanzeige20.Leave,
        Preisanzeige19.Leave, Preisanzeige18.Leave, Preisanzeige17.Leave,
        Preisanzeige16.Leave, Preisanzeige15.Leave, Preisanzeige14.Leave,
        Preisanzeige13.Leave, Preisanzeige12.Leave, Preisanzeige11.Leave,
        Preisanzeige10.Leave, Preisanzeige9.Leave, Preisanzeige8.Leave,
        Preisanzeige7.Leave, Preisanzeige6.Leave, Preisanzeige5.Leave,
        Preisanzeige4.Leave, Preisanzeige3.Leave, Preisanzeige2.Leave
        Try
            Dim TabIndexControl As Integer
            Dim Ebene As Integer

            TabIndexControl = Sender.TabIndex

            Select Case ErmittleEbene()
                Case 0
                    Ebene = 0
                Case 1
                    Ebene = Off_E1
            End Select
            TabIndexControl = TabIndexControl + Ebene

            ' Only one of the four option buttons is expected to be checked. If none is, nothing
            ' is stored.
            If optPreisA.Checked Then
                StrPreis1(TabIndexControl) = Sender.PreisText
                If EvaState = newEvaState.Eva6_1 Then

                End If
                ' CType to Single throws on text that is not numeric; the Catch below reports it
                ' and the string slot keeps the unconverted text.
                DataCompare(Preis1(TabIndexControl), DeFormatausgabe(CType(StrPreis1(TabIndexControl), Single), intNachkommastellen))
            ElseIf optPreisB.Checked Then
                StrPreis2(TabIndexControl) = Sender.PreisText
                DataCompare(Preis2(TabIndexControl), DeFormatausgabe(CType(StrPreis2(TabIndexControl), Single), intNachkommastellen))
            ElseIf optPreisliste1.Checked Then
                StrPreisListe1(TabIndexControl) = Sender.PreisText
                DataCompare(PreisListe1(TabIndexControl), DeFormatausgabe(CType(StrPreisListe1(TabIndexControl), Single), intNachkommastellen))
            ElseIf optPreisliste2.Checked Then
                StrPreisListe2(TabIndexControl) = Sender.PreisText
                DataCompare(PreisListe2(TabIndexControl), DeFormatausgabe(CType(StrPreisListe2(TabIndexControl), Single), intNachkommastellen))
            End If
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.FehlerFkt, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Reacts to a price being stepped. Only while Sender.Aktiv is True, it stores either the
    ''' sender's value alone or the value of every price control, depending on the user's answer.
    ''' </summary>
    Private Sub Preisanzeige1_PreisChange(ByVal Sender As Object) _
    Handles Preisanzeige21.PreisChange,
        Preisanzeige20.PreisChange, Preisanzeige19.PreisChange,
        Preisanzeige18.PreisChange, Preisanzeige17.PreisChange,
        Preisanzeige16.PreisChange, Preisanzeige15.PreisChange,
        Preisanzeige14.PreisChange, Preisanzeige13.PreisChange,
        Preisanzeige12.PreisChange, Preisanzeige11.PreisChange,
        Preisanzeige10.PreisChange, Preisanzeige9.PreisChange,
        Preisanzeige8.PreisChange, Preisanzeige7.PreisChange,
        Preisanzeige6.PreisChange, Preisanzeige5.PreisChange,
        Preisanzeige4.PreisChange, Preisanzeige3.PreisChange,
        Preisanzeige2.PreisChange, Preisanzeige1.PreisChange

        Try
            Dim SCResult As Control
            Dim SCObjekt As Object
            Dim SCPreis As Preisanzeige
            Dim TabIndexControl As Integer
            Dim EbenenNummer As Integer

            TabIndexControl = Sender.TabIndex

            If Sender.Aktiv = True Then
                ' The question is asked only while boolÄnderungsabfrage is False. Because it is
                ' set True here, later changes reuse the stored answer in boolAllePreiseÄndern.
                If Not boolÄnderungsabfrage Then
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
                Select Case ErmittleEbene()
                    Case 0
                        EbenenNummer = 0
                    Case 1
                        EbenenNummer = Off_E1
                End Select
                ' Example: TabIndex 4 on level 1 becomes 34; the unshifted TabIndex is still used
                ' below for the control comparisons.
                TabIndexControl += EbenenNummer
                If boolAllePreiseÄndern Then ' obere 6 Zeilen
                    ' Walks every Preisanzeige inside each Panel of pnlAlleAnwahlen, so the price
                    ' controls must sit one panel deep.
                    For Each SCResult In pnlAlleAnwahlen.Controls
                        If TypeOf SCResult Is Panel Then
                            For Each SCObjekt In CType(SCResult, Panel).Controls
                                If TypeOf SCObjekt Is Preisanzeige Then
                                    SCPreis = CType(SCObjekt, Preisanzeige)
                                    ' The sender is not stepped again. Every other control is
                                    ' stepped up when PreisText is below Value and down when it is
                                    ' above; when they are equal, none is stepped.
                                    If SCPreis.TabIndex <> Sender.TabIndex Then
                                        If Sender.PreisText < Sender.Value Then
                                            SCPreis.SetUpButton()
                                        ElseIf Sender.PreisText > Sender.Value Then
                                            SCPreis.SetDownButton()
                                        End If
                                    End If
                                    ' Every control, the sender included, is then stored at its
                                    ' own TabIndex plus the level offset.
                                    Dim SetTabByEbene As Integer = SCPreis.TabIndex + EbenenNummer
                                    If optPreisA.Checked Then
                                        StrPreis1(SetTabByEbene) = SCPreis.Value
                                        DataCompare(Preis1(SetTabByEbene), DeFormatausgabe(CType(StrPreis1(SetTabByEbene), Single), intNachkommastellen))
                                    ElseIf optPreisB.Checked Then
                                        StrPreis2(SetTabByEbene) = SCPreis.Value
                                        DataCompare(Preis2(SetTabByEbene), DeFormatausgabe(CType(StrPreis2(SetTabByEbene), Single), intNachkommastellen))
                                    ElseIf optPreisliste1.Checked Then
                                        StrPreisListe1(SetTabByEbene) = SCPreis.Value
                                        DataCompare(PreisListe1(SetTabByEbene), DeFormatausgabe(CType(StrPreisListe1(SetTabByEbene), Single), intNachkommastellen))
                                    ElseIf optPreisliste2.Checked Then
                                        StrPreisListe2(SetTabByEbene) = SCPreis.Value
                                        DataCompare(PreisListe2(SetTabByEbene), DeFormatausgabe(CType(StrPreisListe2(SetTabByEbene), Single), intNachkommastellen))
                                    End If
                                End If
                            Next
                        End If
                    Next
                Else
                    If optPreisA.Checked Then
                        StrPreis1(TabIndexControl) = Sender.Value
                        DataCompare(Preis1(TabIndexControl), DeFormatausgabe(CType(StrPreis1(TabIndexControl), Single), intNachkommastellen))
                    ElseIf optPreisB.Checked Then
                        StrPreis2(TabIndexControl) = Sender.Value
                        DataCompare(Preis2(TabIndexControl), DeFormatausgabe(CType(StrPreis2(TabIndexControl), Single), intNachkommastellen))
                    ElseIf optPreisliste1.Checked Then
                        StrPreisListe1(TabIndexControl) = Sender.Value
                        DataCompare(PreisListe1(TabIndexControl), DeFormatausgabe(CType(StrPreisListe1(TabIndexControl), Single), intNachkommastellen))
                    ElseIf optPreisliste2.Checked Then
                        StrPreisListe2(TabIndexControl) = Sender.Value
                        DataCompare(PreisListe2(TabIndexControl), DeFormatausgabe(CType(StrPreisListe2(TabIndexControl), Single), intNachkommastellen))
                    End If
                End If
            End If
            ' Refreshes the display only when the changed price belongs to the currently chosen
            ' selection; the comparison uses the unshifted TabIndex.
            If Auswahlbetätigt Then
                If Wahlnummer = Sender.TabIndex Then
                    DisplayanzeigeAutomat()
                End If
            End If
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.FehlerFkt, "", ex.Message, ex.StackTrace)
        End Try
    End Sub
    ''' <summary>
    ''' The cup price always goes into slot 29 of the price-A arrays, regardless of level or of
    ''' which price option is selected.
    ''' </summary>
    Private Sub Becherpreis_PreisChange(ByVal sender As Object) Handles Becherpreis.PreisChange
        Try
            Const intPreisIndex As Integer = 29
            StrPreis1(intPreisIndex) = sender.Value
            DataCompare(Preis1(intPreisIndex), DeFormatausgabe(CType(StrPreis1(intPreisIndex), Single), intNachkommastellen))
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.FehlerFkt, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Switching between the four price sets reloads the displayed prices only when the control
    ''' sits on a Cis500 form. Under any other parent, or with no parent, the click does nothing.
    ''' </summary>
    Private Sub optPreisA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles optPreisA.Click, optPreisB.Click, optPreisliste1.Click, optPreisliste2.Click
        Try
            If TypeOf ParentForm Is Cis500 Then
                PreiseForWahl()
            End If
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.FehlerFkt, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Translates the selection's state byte into a four-character status code for the current
    ''' level. Any state outside 0 to 3 leaves the previous code in place.
    ''' </summary>
    Private Sub Wahleinstellung1_StateChange(ByVal sender As Object, ByVal state As Byte) _
    Handles Wahleinstellung1.StateChange, Wahleinstellung2.StateChange,
    Wahleinstellung3.StateChange, Wahleinstellung4.StateChange,
    Wahleinstellung5.StateChange, Wahleinstellung6.StateChange,
    Wahleinstellung7.StateChange, Wahleinstellung8.StateChange,
    Wahleinstellung9.StateChange, Wahleinstellung10.StateChange,
    Wahleinstellung11.StateChange, Wahleinstellung12.StateChange,
    Wahleinstellung13.StateChange, Wahleinstellung14.StateChange,
    Wahleinstellung15.StateChange, Wahleinstellung16.StateChange,
    Wahleinstellung17.StateChange, Wahleinstellung18.StateChange,
    Wahleinstellung19.StateChange, Wahleinstellung20.StateChange,
    Wahleinstellung21.StateChange
        Try
            Dim intIndex As Integer
            Dim intEbeneWert As Integer
            ' Event wird beim Wechsel des Index als erstes ausgelöst !!
            intIndex = sender.TabIndex
            intEbeneWert = ErmittleEbene()

            ' Mapping: 0 gives "0000", 1 gives "1000", 2 gives "0010" and 3 gives "0001".
            If state = 0 Then WahlStatus(intEbeneWert, intIndex) = "0000"
            If state = 3 Then WahlStatus(intEbeneWert, intIndex) = "0001"
            If state = 2 Then WahlStatus(intEbeneWert, intIndex) = "0010"
            If state = 1 Then WahlStatus(intEbeneWert, intIndex) = "1000"
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.FehlerFkt, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' The status code written by StateChange is compared with SperrenWahl only when the control
    ''' loses focus, so a state change counts only after that Leave has fired.
    ''' </summary>
    Private Sub Wahleinstellung1_Leave(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles Wahleinstellung1.Leave, Wahleinstellung2.Leave, Wahleinstellung3.Leave,
    Wahleinstellung4.Leave, Wahleinstellung5.Leave, Wahleinstellung6.Leave, Wahleinstellung7.Leave,
    Wahleinstellung8.Leave, Wahleinstellung9.Leave, Wahleinstellung10.Leave, Wahleinstellung11.Leave,
    Wahleinstellung12.Leave, Wahleinstellung13.Leave, Wahleinstellung14.Leave, Wahleinstellung15.Leave,
    Wahleinstellung16.Leave, Wahleinstellung17.Leave, Wahleinstellung18.Leave, Wahleinstellung19.Leave,
    Wahleinstellung20.Leave, Wahleinstellung21.Leave
        Try
            Dim intIndex As Integer
            Dim intEbeneWert As Integer

            intIndex = sender.TabIndex
            intEbeneWert = ErmittleEbene()
            ' Uses the level as the first dimension and the raw TabIndex as the second, without
            ' Off_E1.
            DataCompare(SperrenWahl(intEbeneWert, intIndex), WahlStatus(intEbeneWert, intIndex))
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.FehlerFkt, "", ex.Message, ex.StackTrace)
        End Try
    End Sub
#End Region

#Region " Printverbindung "

    ''' <summary>
    ''' Runs once at the start of each print job, before any page is printed.
    ''' </summary>
    Private Sub PrintDocument1_BeginPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) _
                           Handles PrintDocument1.BeginPrint
        Try
            ' Processes pending window messages first, so the UI repaints before the print job
            ' starts.
            Application.DoEvents()
            ' Resets the page counter, so each new print job starts again at the first page.
            PrintPage = 0 'Falls es zwei Seiten sind.
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.FehlerFkt, "DruckFehler", ex.Message, ex.StackTrace)
        End Try
    End Sub

#End Region

End Class
