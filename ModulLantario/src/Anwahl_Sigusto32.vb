' Combines the Wahl_Sigusto32 children on pnlWahl, named Wahl1 to Wahl16 in the Handles clauses,
' into one control where each child has an A and a B selection. Settings flow downward: the Load
' handler, SetToolTip, Reset and the Wahltext, Preiswerte and state setters walk pnlWahl.Controls
' and push the same values into every child found there. Events flow upward: each child event has
' one handler for all sixteen children, which re-raises it from this control with the child as
' sender, so a form subscribes only here. Clicking A or B on one child clears the check on the
' others, so only one selection stays checked across the panel.
Partial Public Class Anwahl_Sigusto32

    Public Delegate Sub DelAnwahlClick(ByVal Sender As Object)
    Public Delegate Sub DelTextChange(ByVal Sender As Object)
    ''' <summary>
    ''' Used by WahleinstellungChange for both halves, so Index (the sender's WahlAIndex or
    ''' WahlBIndex) is the only thing that tells an A change from a B change.
    ''' </summary>
    Public Delegate Sub newStateChange(ByVal sender As Object, ByVal State As Byte, ByVal Index As Integer)
    Public Delegate Sub newPreisChange(ByVal Sender As Object)
    Public Delegate Sub newSetReset()

    Public Event AnwahlClick As DelAnwahlClick
    Public Event TextAChange As DelTextChange
    Public Event TextBChange As DelTextChange
    Public Event TextALeave As DelTextChange
    Public Event TextBLeave As DelTextChange
    Public Event WahleinstellungChange As newStateChange
    Public Event PreisAChange As newPreisChange
    Public Event PreisBChange As newPreisChange
    Public Event PreisALeave As newPreisChange
    Public Event PreisBLeave As newPreisChange
    Public Event SetReset As newSetReset
    Private _Textanzeige As String
    ''' <summary>
    ''' Wahl is zero-based. Entry k holds the text for selection k + 1, looked up through each
    ''' button's WahlAIndex.
    ''' </summary>
    Public Structure newWahltexte
        Dim Wahl() As String
    End Structure

    ''' <summary>
    ''' Holds the last value given to Wahltext. The getter returns it as assigned, not the texts now
    ''' in the boxes, which SetToolTip or the user may have changed since.
    ''' </summary>
    Private _Wahltexte As newWahltexte

    ''' <summary>
    ''' Only the state setter writes this, so it holds the last value pushed to all children, not
    ''' any later change made on a single child.
    ''' </summary>
    Private _State As Byte

    ''' <summary>
    ''' Number format for every price display. The Preiswerte setter copies all three fields to both
    ''' PreisanzeigeA and PreisanzeigeB of each child.
    ''' </summary>
    Public Structure PreisDaten
        Dim Währung As String
        Dim Increment As Decimal
        Dim DecimalPlaces As Integer
    End Structure

    Private _Preiswerte As PreisDaten

    ''' <summary>
    ''' One ToolTip serves every child. It is created here with New and released in the Disposed
    ''' handler.
    ''' </summary>
    Private ToolTipInfo As New ToolTip

    Private WriteText As String

    Private ReadOnly BufferSize As Integer = 256

    ''' <summary>
    ''' Puts every child into a neutral start with Status 0, State 0 and nothing checked. An
    ''' exception stops the loop, so later children stay as they were, and it is reported to
    ''' FehlerMeldung as a hint.
    ''' </summary>
    Private Sub Anwahl_Sigusto_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            For Each C As Control In pnlWahl.Controls
                If TypeOf C Is Wahl_Sigusto32 Then
                    With CType(C, Wahl_Sigusto32)
                        .Status = 0
                        .State = 0
                        .Checked = ModulLantario.Wahl_Sigusto32.Wahlchecked.None
                    End With
                End If
            Next
        Catch ex As Exception
            FehlerMeldung.Fehler.Meldung(FehlerMeldung.Fehler.Art.Hinweis, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Numbers both halves of each child and fills their text boxes from Bezeichnung, shifted by
    ''' Erweiterung. Example: WahlAIndex 3 and Erweiterung 32 give the tooltips for selections 35
    ''' and 36 and the texts Bezeichnung(34) and Bezeichnung(35).
    ''' </summary>
    Public Sub SetToolTip(ByVal Bezeichnung() As String, ByVal Erweiterung As Integer)

        Try
            Dim Index As Integer
            For Each C As Control In pnlWahl.Controls
                If TypeOf C Is Wahl_Sigusto32 Then
                    With CType(C, Wahl_Sigusto32)
                        Index = .WahlAIndex
                        ' Tooltips are set only when CountryCode is "Deutsch" or "Englisch". For
                        ' any other value the old tooltips stay, but the texts below are still
                        ' replaced.
                        If CountryCode = "Deutsch" Then
                            ' & binds more loosely than +, so the number is summed before it is
                            ' appended. Index 3 with Erweiterung 0 gives "Wahl 3", and B gets
                            ' "Wahl 4".
                            ToolTipInfo.SetToolTip(.WahlA, "Wahl " & Index + Erweiterung) : ToolTipInfo.SetToolTip(.WahlB, "Wahl " & Index + 1 + Erweiterung)
                        ElseIf CountryCode = "Englisch" Then
                            ToolTipInfo.SetToolTip(.WahlA, "Selection " & Index + Erweiterung) : ToolTipInfo.SetToolTip(.WahlB, "Selection " & Index + 1 + Erweiterung)
                        End If
                        ' A Nothing entry clears the box. An index past the end of the array
                        ' throws; the Catch reports it, and the remaining children keep their old
                        ' texts and tooltips.
                        If Not IsNothing(Bezeichnung(Index + Erweiterung - 1)) Then
                            .txtWahlA.Text = Bezeichnung(Index + Erweiterung - 1).Trim
                        Else
                            .txtWahlA.Text = String.Empty
                        End If
                        ' B's number is taken as A's index plus one, not from WahlBIndex.
                        If Not IsNothing(Bezeichnung(Index + 1 + Erweiterung - 1)) Then
                            .txtWahlB.Text = Bezeichnung(Index + 1 + Erweiterung - 1).Trim
                        Else
                            .txtWahlB.Text = String.Empty
                        End If
                        If CountryCode = "Deutsch" Then
                            ToolTipInfo.SetToolTip(.txtWahlA, "Displaytext für Wahl " & Index + Erweiterung) : ToolTipInfo.SetToolTip(.txtWahlB, "Displaytext für Wahl " & Index + 1 + Erweiterung)
                        ElseIf CountryCode = "Englisch" Then
                            ToolTipInfo.SetToolTip(.txtWahlA, "Display text for selection " & Index + Erweiterung) : ToolTipInfo.SetToolTip(.txtWahlB, "Display text for selection " & Index + 1 + Erweiterung)
                        End If
                    End With
                End If
            Next
        Catch ex As Exception
            FehlerMeldung.Fehler.Meldung(FehlerMeldung.Fehler.Art.Hinweis, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    Public Property Wahltext() As newWahltexte
        Get
            Return _Wahltexte
        End Get
        Set(ByVal Value As newWahltexte)
            ' There is no Try here. A Nothing array, or one shorter than 32 entries, throws to the
            ' caller after earlier buttons in the loop are already updated.
            _Wahltexte = Value
            For Each C As Control In pnlWahl.Controls
                If TypeOf C Is Wahl_Sigusto32 Then
                    With CType(C, Wahl_Sigusto32)
                        ' Texts are taken by the button's WahlAIndex, which the click handlers do
                        ' not change. With WahlAIndex 1, Wahl(0) goes to A and Wahl(1) to B; with
                        ' 31 on Wahl16, Wahl(30) and Wahl(31) are used.
                        .txtWahlA.Text = _Wahltexte.Wahl(.WahlAIndex - 1)
                        .txtWahlB.Text = _Wahltexte.Wahl(.WahlAIndex)
                    End With
                End If
            Next
        End Set
    End Property

    Public Property Preiswerte() As PreisDaten
        Get
            Return _Preiswerte
        End Get
        Set(ByVal Value As PreisDaten)
            ' There is no Try, so a failure from a price display reaches the caller. Reading
            ' Preiswerte inside the loop returns the field just assigned, so A and B get identical
            ' values.
            _Preiswerte = Value
            For Each C In pnlWahl.Controls
                If TypeOf C Is Wahl_Sigusto32 Then
                    With CType(C, Wahl_Sigusto32)
                        .PreisanzeigeA.Währung = _Preiswerte.Währung
                        .PreisanzeigeA.DecimalPlaces = Preiswerte.DecimalPlaces
                        .PreisanzeigeA.Increment = Preiswerte.Increment
                        .PreisanzeigeB.Währung = _Preiswerte.Währung
                        .PreisanzeigeB.DecimalPlaces = Preiswerte.DecimalPlaces
                        .PreisanzeigeB.Increment = Preiswerte.Increment
                    End With
                End If
            Next
        End Set
    End Property

    Public Property state() As Byte
        Get
            Return _State
        End Get
        Set(ByVal Value As Byte)
            ' Pushes the same byte to every child's State. There is no Try, so exceptions reach
            ' the caller after the earlier children are already updated.
            _State = Value
            For Each C As Control In pnlWahl.Controls
                If TypeOf C Is Wahl_Sigusto32 Then
                    With CType(C, Wahl_Sigusto32)
                        .State = _State
                    End With
                End If
            Next
        End Set
    End Property

    ''' <summary>
    ''' Only clears the checks. It does not raise AnwahlClick and leaves State, texts and prices as
    ''' they are.
    ''' </summary>
    Public Sub Reset()
        Try
            For Each C As Control In pnlWahl.Controls
                If TypeOf C Is Wahl_Sigusto32 Then
                    With CType(C, Wahl_Sigusto32)
                        .Checked = ModulLantario.Wahl_Sigusto32.Wahlchecked.None
                    End With
                End If
            Next
        Catch ex As Exception
            FehlerMeldung.Fehler.Meldung(FehlerMeldung.Fehler.Art.Hinweis, "SetPreisChange", ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' The price and text relays pass the child on as sender unchanged, so a subscriber reads that
    ''' child's members to learn which selection changed. An exception thrown in a subscriber is
    ''' caught and reported here instead of reaching the child.
    ''' </summary>
    Private Sub Wahl1_PreisAChange(ByVal Sender As Object) Handles Wahl1.PreisAChange, Wahl2.PreisAChange, Wahl3.PreisAChange, Wahl4.PreisAChange, _
        Wahl5.PreisAChange, Wahl6.PreisAChange, Wahl7.PreisAChange, Wahl8.PreisAChange, Wahl9.PreisAChange, Wahl10.PreisAChange, Wahl11.PreisAChange, _
        Wahl12.PreisAChange, Wahl13.PreisAChange, Wahl14.PreisAChange, Wahl15.PreisAChange, Wahl16.PreisAChange
        Try
            RaiseEvent PreisAChange(Sender)
        Catch ex As Exception
            FehlerMeldung.Fehler.Meldung(FehlerMeldung.Fehler.Art.Hinweis, "SetPreisChange", ex.Message, ex.StackTrace)
        End Try
    End Sub

    Private Sub Wahl1_PreisALeave(ByVal Sender As Object) Handles Wahl1.PreisALeave, Wahl2.PreisALeave, Wahl3.PreisALeave, Wahl4.PreisALeave, _
Wahl5.PreisALeave, Wahl6.PreisALeave, Wahl7.PreisALeave, Wahl8.PreisALeave, Wahl9.PreisALeave, Wahl10.PreisALeave, Wahl11.PreisALeave, _
Wahl12.PreisALeave, Wahl13.PreisALeave, Wahl14.PreisALeave, Wahl15.PreisALeave, Wahl16.PreisALeave
        Try
            RaiseEvent PreisALeave(Sender)
        Catch ex As Exception
            FehlerMeldung.Fehler.Meldung(FehlerMeldung.Fehler.Art.Hinweis, "SetPreisChange", ex.Message, ex.StackTrace)
        End Try
    End Sub

    Private Sub Wahl1_PreisBChange(ByVal Sender As Object) Handles Wahl1.PreisBChange, Wahl2.PreisBChange, Wahl3.PreisBChange, Wahl4.PreisBChange, _
        Wahl5.PreisBChange, Wahl6.PreisBChange, Wahl7.PreisBChange, Wahl8.PreisBChange, Wahl9.PreisBChange, Wahl10.PreisBChange, Wahl11.PreisBChange, _
        Wahl12.PreisBChange, Wahl13.PreisBChange, Wahl14.PreisBChange, Wahl15.PreisBChange, Wahl16.PreisBChange
        Try
            RaiseEvent PreisBChange(Sender)
        Catch ex As Exception
            FehlerMeldung.Fehler.Meldung(FehlerMeldung.Fehler.Art.Hinweis, "SetPreisChange", ex.Message, ex.StackTrace)
        End Try
    End Sub

    Private Sub Wahl1_PreisBLeave(ByVal Sender As Object) Handles Wahl1.PreisBLeave, Wahl2.PreisBLeave, Wahl3.PreisBLeave, Wahl4.PreisBLeave, _
Wahl5.PreisBLeave, Wahl6.PreisBLeave, Wahl7.PreisBLeave, Wahl8.PreisBLeave, Wahl9.PreisBLeave, Wahl10.PreisBLeave, Wahl11.PreisBLeave, _
Wahl12.PreisBLeave, Wahl13.PreisBLeave, Wahl14.PreisBLeave, Wahl15.PreisBLeave, Wahl16.PreisBLeave
        Try
            RaiseEvent PreisBLeave(Sender)
        Catch ex As Exception
            FehlerMeldung.Fehler.Meldung(FehlerMeldung.Fehler.Art.Hinweis, "SetPreisChange", ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' sender is Object, so WahlAIndex is resolved late-bound at run time, and a sender without it
    ''' throws into the Catch. The A and B handlers raise the same WahleinstellungChange and differ
    ''' only in the index they pass.
    ''' </summary>
    Private Sub Wahl1_WahleinstellungAChange(ByVal sender As Object, ByVal State As Byte) Handles Wahl1.WahleinstellungAChange, _
    Wahl2.WahleinstellungAChange, Wahl3.WahleinstellungAChange, Wahl4.WahleinstellungAChange, _
Wahl5.WahleinstellungAChange, Wahl6.WahleinstellungAChange, Wahl7.WahleinstellungAChange, Wahl8.WahleinstellungAChange, Wahl9.WahleinstellungAChange, Wahl10.WahleinstellungAChange, Wahl11.WahleinstellungAChange, _
Wahl12.WahleinstellungAChange, Wahl13.WahleinstellungAChange, Wahl14.WahleinstellungAChange, Wahl15.WahleinstellungAChange, Wahl16.WahleinstellungAChange
        Try
            RaiseEvent WahleinstellungChange(sender, State, sender.WahlAIndex)
        Catch ex As Exception
            FehlerMeldung.Fehler.Meldung(FehlerMeldung.Fehler.Art.Hinweis, "SetEinstellungChange", ex.Message, ex.StackTrace)
        End Try
    End Sub

    Private Sub Wahl1_WahleinstellungBChange(ByVal sender As Object, ByVal State As Byte) Handles Wahl1.WahleinstellungBChange, _
    Wahl2.WahleinstellungBChange, Wahl3.WahleinstellungBChange, Wahl4.WahleinstellungBChange, _
Wahl5.WahleinstellungBChange, Wahl6.WahleinstellungBChange, Wahl7.WahleinstellungBChange, Wahl8.WahleinstellungBChange, Wahl9.WahleinstellungBChange, Wahl10.WahleinstellungBChange, Wahl11.WahleinstellungBChange, _
Wahl12.WahleinstellungBChange, Wahl13.WahleinstellungBChange, Wahl14.WahleinstellungBChange, Wahl15.WahleinstellungBChange, Wahl16.WahleinstellungBChange
        Try
            ' Passes WahlBIndex; otherwise it matches the A handler.
            RaiseEvent WahleinstellungChange(sender, State, sender.WahlBIndex)
        Catch ex As Exception
            FehlerMeldung.Fehler.Meldung(FehlerMeldung.Fehler.Art.Hinweis, "SetEinstellungChange", ex.Message, ex.StackTrace)
        End Try

    End Sub


    ''' <summary>
    ''' Unlike the state events, text and price events stay split into separate A and B events, so
    ''' subscribers need no index to tell the halves apart.
    ''' </summary>
    Private Sub Wahl1_TextALeave(ByVal sender As Object) Handles Wahl1.TextALeave, Wahl2.TextALeave, Wahl3.TextALeave, Wahl4.TextALeave, _
Wahl5.TextALeave, Wahl6.TextALeave, Wahl7.TextALeave, Wahl8.TextALeave, Wahl9.TextALeave, Wahl10.TextALeave, Wahl11.TextALeave, _
Wahl12.TextALeave, Wahl13.TextALeave, Wahl14.TextALeave, Wahl15.TextALeave, Wahl16.TextALeave
        Try
            RaiseEvent TextALeave(sender)
        Catch ex As Exception
            FehlerMeldung.Fehler.Meldung(FehlerMeldung.Fehler.Art.Hinweis, "SetTextLeave", ex.Message, ex.StackTrace)
        End Try
    End Sub

    Private Sub Wahl1_TextBLeave(ByVal sender As Object) Handles Wahl1.TextBLeave, Wahl2.TextBLeave, Wahl3.TextBLeave, Wahl4.TextBLeave, _
Wahl5.TextBLeave, Wahl6.TextBLeave, Wahl7.TextBLeave, Wahl8.TextBLeave, Wahl9.TextBLeave, Wahl10.TextBLeave, Wahl11.TextBLeave, _
Wahl12.TextBLeave, Wahl13.TextBLeave, Wahl14.TextBLeave, Wahl15.TextBLeave, Wahl16.TextBLeave
        Try
            RaiseEvent TextBLeave(sender)
        Catch ex As Exception
            FehlerMeldung.Fehler.Meldung(FehlerMeldung.Fehler.Art.Hinweis, "SetTextLeave", ex.Message, ex.StackTrace)
        End Try

    End Sub

    Private Sub Wahl1_TextAChange(ByVal sender As Object) Handles Wahl1.TextAChange, Wahl2.TextAChange, Wahl3.TextAChange, Wahl4.TextAChange, _
Wahl5.TextAChange, Wahl6.TextAChange, Wahl7.TextAChange, Wahl8.TextAChange, Wahl9.TextAChange, Wahl10.TextAChange, Wahl11.TextAChange, _
Wahl12.TextAChange, Wahl13.TextAChange, Wahl14.TextAChange, Wahl15.TextAChange, Wahl16.TextAChange
        Try
            RaiseEvent TextAChange(sender)
        Catch ex As Exception
            FehlerMeldung.Fehler.Meldung(FehlerMeldung.Fehler.Art.Hinweis, "SetTextChange", ex.Message, ex.StackTrace)
        End Try
    End Sub

    Private Sub Wahl1_TextBChange(ByVal sender As Object) Handles Wahl1.TextBChange, Wahl2.TextBChange, Wahl3.TextBChange, Wahl4.TextBChange, _
Wahl5.TextBChange, Wahl6.TextBChange, Wahl7.TextBChange, Wahl8.TextBChange, Wahl9.TextBChange, Wahl10.TextBChange, Wahl11.TextBChange, _
Wahl12.TextBChange, Wahl13.TextBChange, Wahl14.TextBChange, Wahl15.TextBChange, Wahl16.TextBChange
        Try
            RaiseEvent TextBChange(sender)
        Catch ex As Exception
            FehlerMeldung.Fehler.Meldung(FehlerMeldung.Fehler.Art.Hinweis, "SetTextChange", ex.Message, ex.StackTrace)
        End Try
    End Sub

    Private Sub Wahl1_AnwahlAClick(ByVal sender As Object) Handles Wahl1.AnwahlAClick, Wahl2.AnwahlAClick, Wahl3.AnwahlAClick, Wahl4.AnwahlAClick, _
Wahl5.AnwahlAClick, Wahl6.AnwahlAClick, Wahl7.AnwahlAClick, Wahl8.AnwahlAClick, Wahl9.AnwahlAClick, Wahl10.AnwahlAClick, Wahl11.AnwahlAClick, _
Wahl12.AnwahlAClick, Wahl13.AnwahlAClick, Wahl14.AnwahlAClick, Wahl15.AnwahlAClick, Wahl16.AnwahlAClick
        Try
            ' TabIndex is used as a marker. The clicked child takes its WahlAIndex, and every
            ' child whose TabIndex differs is cleared. Example: clicking A on a child with
            ' WahlAIndex 5 sets its TabIndex to 5, and every child whose TabIndex is not 5 loses
            ' its check. Any other child whose TabIndex is already 5 keeps its state as well.
            sender.TabIndex = sender.WahlAIndex
            For Each C As Control In pnlWahl.Controls
                If TypeOf C Is Wahl_Sigusto32 Then
                    With CType(C, Wahl_Sigusto32)
                        If .TabIndex <> sender.TabIndex Then
                            .Checked = Wahl_Sigusto32.Wahlchecked.None
                        End If
                    End With
                End If
            Next
            ' Raised after the loop, so subscribers already see the other children cleared. The
            ' sender's TabIndex now holds the selected number.
            RaiseEvent AnwahlClick(sender)
        Catch ex As Exception
            FehlerMeldung.Fehler.Meldung(FehlerMeldung.Fehler.Art.Hinweis, "", ex.Message, ex.StackTrace)
        End Try

    End Sub

    Private Sub Wahl1_AnwahlBClick(ByVal sender As Object) Handles Wahl1.AnwahlBClick, Wahl2.AnwahlBClick, Wahl3.AnwahlBClick, Wahl4.AnwahlBClick, _
Wahl5.AnwahlBClick, Wahl6.AnwahlBClick, Wahl7.AnwahlBClick, Wahl8.AnwahlBClick, Wahl9.AnwahlBClick, Wahl10.AnwahlBClick, Wahl11.AnwahlBClick, _
Wahl12.AnwahlBClick, Wahl13.AnwahlBClick, Wahl14.AnwahlBClick, Wahl15.AnwahlBClick, Wahl16.AnwahlBClick
        Try
            ' Marks the child with WahlBIndex instead of WahlAIndex. Both halves raise the same
            ' AnwahlClick, so the sender's TabIndex is what tells a subscriber which number was
            ' chosen.
            sender.TabIndex = sender.WahlBIndex
            For Each C As Control In pnlWahl.Controls
                If TypeOf C Is Wahl_Sigusto32 Then
                    With CType(C, Wahl_Sigusto32)
                        If .TabIndex <> sender.TabIndex Then
                            .Checked = Wahl_Sigusto32.Wahlchecked.None
                        End If
                    End With
                End If
            Next
            RaiseEvent AnwahlClick(sender)
        Catch ex As Exception
            FehlerMeldung.Fehler.Meldung(FehlerMeldung.Fehler.Art.Hinweis, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    Private Sub Anwahl_Sigusto32_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        ' ToolTipInfo was created by this class with New, so it is disposed here together with the
        ' control.
        ToolTipInfo.Dispose()
    End Sub

End Class
