' Acts as a single front for the Wahl_SielCup child controls placed in pnlWahl, using each child's
' TabIndex as its 1-based position. Property setters and SetToolTip walk pnlWahl.Controls and push
' shared texts, price format and state into every child. The events of children Wahl1 to Wahl16
' are re-raised unchanged from this control. A click on one child unchecks all the others, so at
' most one stays checked. Exceptions in the Try blocks go to Fehler.Meldung instead of reaching
' the caller.
Imports FehlerMeldung

Partial Public Class Anwahl_SielCup

    Public Delegate Sub DelAnwahlCheckChange(ByVal Sender As Object)
    Public Delegate Sub newPreisChange(ByVal Sender As Object)
    Public Delegate Sub newSetReset()
    Public Delegate Sub newStateChange(ByVal sender As Object, ByVal State As Byte)

    Public Event AnwahlCheckChange As DelAnwahlCheckChange
    Public Event AnwahlClick As DelAnwahlCheckChange
    Public Event TextChange As DelAnwahlCheckChange
    Public Event TextLeave As DelAnwahlCheckChange
    Public Event WahleinstellungChange As newStateChange
    Public Event PreisChange As newPreisChange
    Public Event PreisLeave As newPreisChange
    Public Event SetReset As newSetReset


    Private _Textanzeige As String
    ''' <summary>
    ''' Last array assigned through Wahltext; the getter returns this and does not read the
    ''' children's current text.
    ''' </summary>
    Private _Wahltexte As newWahltexte
    Private _State As Byte
    Private _Preiswerte As PreisDaten


    ''' <summary>
    ''' One ToolTip instance serves every child; it is disposed in Anwahl_SielCup_Disposed.
    ''' </summary>
    Private ToolTipInfo As New ToolTip

    Private WriteText As String
    Private ReadOnly BufferSize As Integer = 256

    ''' <summary>
    ''' Sets Status and State of every child to 0 when the control loads, before any caller sets
    ''' state.
    ''' </summary>
    Private Sub Anwahl_SielCup_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            For Each Wahl As Control In pnlWahl.Controls
                If TypeOf Wahl Is Wahl_SielCup Then
                    With DirectCast(Wahl, Wahl_SielCup)
                        .Status = 0
                        .State = 0
                    End With
                End If
            Next

        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Fehler, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Each child reads Bezeichnung(TabIndex + Erweiterung - 1), so Erweiterung shifts numbering
    ''' and lookup together. Bezeichnung must reach the highest TabIndex plus Erweiterung; a shorter
    ''' array raises IndexOutOfRange, which is reported, and the children not yet visited are left
    ''' unchanged.
    ''' </summary>
    Public Sub SetToolTip(ByVal Bezeichnung() As String, ByVal Erweiterung As Integer)
        Try
            Dim Tabindex As Integer
            For Each Wahl As Control In pnlWahl.Controls
                If TypeOf Wahl Is Wahl_SielCup Then
                    With DirectCast(Wahl, Wahl_SielCup)
                        Tabindex = .TabIndex
                        ' Addition binds tighter than &, so TabIndex 3 with Erweiterung 16 gives
                        ' "Wahl 19". With a CountryCode other than these two values no tooltip is
                        ' set, but the text below is still written.
                        If CountryCode = "Deutsch" Then
                            ToolTipInfo.SetToolTip(.pnlAnwahl, "Wahl " & Tabindex + Erweiterung)
                        ElseIf CountryCode = "Englisch" Then
                            ToolTipInfo.SetToolTip(.pnlAnwahl, "Selection " & Tabindex + Erweiterung)
                        End If
                        ' Same index as the tooltip: TabIndex 3 with Erweiterung 16 reads
                        ' Bezeichnung(18). A Nothing entry clears the text box; any other entry is
                        ' trimmed.
                        If Not IsNothing(Bezeichnung(Tabindex + Erweiterung - 1)) Then
                            .txtWahl.Text = Bezeichnung(Tabindex + Erweiterung - 1).Trim
                        Else
                            .txtWahl.Text = String.Empty
                        End If
                        If CountryCode = "Deutsch" Then
                            ToolTipInfo.SetToolTip(.txtWahl, "Displaytext für Wahl " & Tabindex + Erweiterung)
                        ElseIf CountryCode = "Englisch" Then
                            ToolTipInfo.SetToolTip(.txtWahl, "Display text for selection " & Tabindex + Erweiterung)
                        End If
                    End With
                End If
            Next


        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Fehler, "", ex.Message, ex.StackTrace)
        End Try


    End Sub

    ''' <summary>
    ''' The setter has no Try, so a Nothing Wahl array or one shorter than the highest TabIndex
    ''' throws to the caller.
    ''' </summary>
    Public Property Wahltext() As newWahltexte
        Get
            Return _Wahltexte
        End Get
        Set(ByVal value As newWahltexte)
            _Wahltexte = value
            For Each Wahl As Control In pnlWahl.Controls
                If TypeOf Wahl Is Wahl_SielCup Then
                    With DirectCast(Wahl, Wahl_SielCup)
                        ' TabIndex n takes Wahl(n - 1), so array index 0 belongs to the child with
                        ' TabIndex 1.
                        .txtWahl.Text = _Wahltexte.Wahl(.TabIndex - 1)
                    End With
                End If
            Next
        End Set
    End Property

    ''' <summary>
    ''' The structure is stored first, then its currency, decimal places and increment are copied
    ''' into each child's Preisanzeige1.
    ''' </summary>
    Public Property Preiswerte() As PreisDaten
        Get
            Return _Preiswerte
        End Get
        Set(ByVal value As PreisDaten)
            _Preiswerte = value
            For Each Wahl As Object In pnlWahl.Controls
                If TypeOf Wahl Is Wahl_SielCup Then
                    With DirectCast(Wahl, Wahl_SielCup)
                        .Preisanzeige1.Währung = _Preiswerte.Währung
                        ' Reading through the Preiswerte getter returns the _Preiswerte just
                        ' stored, so it matches the value passed in.
                        .Preisanzeige1.DecimalPlaces = Preiswerte.DecimalPlaces
                        .Preisanzeige1.Increment = Preiswerte.Increment
                    End With
                End If
            Next

        End Set
    End Property

    ''' <summary>
    ''' The setter broadcasts the value to every child; the getter returns only the last value set
    ''' here, even if a child later changed its own State.
    ''' </summary>
    Public Property state() As Byte
        Get
            Return _State
        End Get
        Set(ByVal value As Byte)
            _State = value
            For Each Wahl As Control In pnlWahl.Controls
                If TypeOf Wahl Is Wahl_SielCup Then
                    With DirectCast(Wahl, Wahl_SielCup)
                        .State = _State
                    End With
                End If
            Next
        End Set
    End Property

    ''' <summary>
    ''' Unchecks every child and raises no event of this control.
    ''' </summary>
    Public Sub Reset()
        Try
            For Each Wahl As Control In pnlWahl.Controls
                If TypeOf Wahl Is Wahl_SielCup Then
                    With DirectCast(Wahl, Wahl_SielCup)
                        .Checked = False
                    End With

                End If
            Next
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Fehler, "SetPreisChange", ex.Message, ex.StackTrace)
        End Try
    End Sub


    ''' <summary>
    ''' Forwards a price change from any of the sixteen children; Sender is the child, so
    ''' subscribers can tell which selection changed.
    ''' </summary>
    Private Sub Wahl1_PreisChange(ByVal Sender As Object) Handles Wahl1.PreisChange, Wahl2.PreisChange, Wahl3.PreisChange, Wahl4.PreisChange, _
        Wahl5.PreisChange, Wahl6.PreisChange, Wahl7.PreisChange, Wahl8.PreisChange, Wahl9.PreisChange, Wahl10.PreisChange, Wahl11.PreisChange, _
        Wahl12.PreisChange, Wahl13.PreisChange, Wahl14.PreisChange, Wahl15.PreisChange, Wahl16.PreisChange
        Try
            RaiseEvent PreisChange(Sender)
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Fehler, "SetPreisChange", ex.Message, ex.StackTrace)
        End Try
    End Sub


    Private Sub Wahl1_PreisLeave(ByVal Sender As Object) Handles Wahl1.PreisLeave, Wahl2.PreisLeave, Wahl3.PreisLeave, Wahl4.PreisLeave, _
        Wahl5.PreisLeave, Wahl6.PreisLeave, Wahl7.PreisLeave, Wahl8.PreisLeave, Wahl9.PreisLeave, Wahl10.PreisLeave, Wahl11.PreisLeave, _
        Wahl12.PreisLeave, Wahl13.PreisLeave, Wahl14.PreisLeave, Wahl15.PreisLeave, Wahl16.PreisLeave
        Try
            RaiseEvent PreisLeave(Sender)
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Fehler, "SetPreisChange", ex.Message, ex.StackTrace)
        End Try

    End Sub

    ''' <summary>
    ''' Passes the child's State through unchanged together with the child as sender.
    ''' </summary>
    Private Sub Wahl1_WahleinstellungChange(ByVal sender As Object, ByVal State As Byte) Handles Wahl1.WahleinstellungChange, Wahl2.WahleinstellungChange, Wahl3.WahleinstellungChange, Wahl4.WahleinstellungChange, _
        Wahl5.WahleinstellungChange, Wahl6.WahleinstellungChange, Wahl7.WahleinstellungChange, Wahl8.WahleinstellungChange, Wahl9.WahleinstellungChange, Wahl10.WahleinstellungChange, Wahl11.WahleinstellungChange, _
        Wahl12.WahleinstellungChange, Wahl13.WahleinstellungChange, Wahl14.WahleinstellungChange, Wahl15.WahleinstellungChange, Wahl16.WahleinstellungChange
        Try
            RaiseEvent WahleinstellungChange(sender, State)
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Fehler, "SetEinstellungChange", ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' TextLeave and TextChange below pass the child as sender, so a subscriber can read its
    ''' txtWahl.
    ''' </summary>
    Private Sub Wahl1_TextLeave(ByVal sender As Object) Handles Wahl1.TextLeave, Wahl2.TextLeave, Wahl3.TextLeave, Wahl4.TextLeave, _
        Wahl5.TextLeave, Wahl6.TextLeave, Wahl7.TextLeave, Wahl8.TextLeave, Wahl9.TextLeave, Wahl10.TextLeave, Wahl11.TextLeave, _
        Wahl12.TextLeave, Wahl13.TextLeave, Wahl14.TextLeave, Wahl15.TextLeave, Wahl16.TextLeave
        Try
            RaiseEvent TextLeave(sender)
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Fehler, "SetTextLeave", ex.Message, ex.StackTrace)
        End Try
    End Sub

    Private Sub Wahl1_TextChange(ByVal sender As Object) Handles Wahl1.TextChange, Wahl2.TextChange, Wahl3.TextChange, Wahl4.TextChange, _
        Wahl5.TextChange, Wahl6.TextChange, Wahl7.TextChange, Wahl8.TextChange, Wahl9.TextChange, Wahl10.TextChange, Wahl11.TextChange, _
        Wahl12.TextChange, Wahl13.TextChange, Wahl14.TextChange, Wahl15.TextChange, Wahl16.TextChange
        Try
            RaiseEvent TextChange(sender)
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Fehler, "SetTextChange", ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Gives single-choice behaviour: every child whose TabIndex differs from the sender's is
    ''' unchecked, and the clicked child keeps its own Checked value. This depends on children
    ''' having distinct TabIndex values; two children with equal TabIndex would both stay checked.
    ''' </summary>
    Private Sub Wahl1_AnwahlClick(ByVal sender As Object) Handles Wahl1.AnwahlClick, Wahl2.AnwahlClick, Wahl3.AnwahlClick, Wahl4.AnwahlClick, _
        Wahl5.AnwahlClick, Wahl6.AnwahlClick, Wahl7.AnwahlClick, Wahl8.AnwahlClick, Wahl9.AnwahlClick, Wahl10.AnwahlClick, Wahl11.AnwahlClick, _
        Wahl12.AnwahlClick, Wahl13.AnwahlClick, Wahl14.AnwahlClick, Wahl15.AnwahlClick, Wahl16.AnwahlClick
        Try
            For Each Wahl As Control In pnlWahl.Controls
                If TypeOf Wahl Is Wahl_SielCup Then
                    With DirectCast(Wahl, Wahl_SielCup)
                        ' sender is typed Object, so tabindex is resolved by late binding at run
                        ' time.
                        If (.TabIndex <> sender.tabindex) Then
                            .Checked = False
                        End If
                    End With
                End If
            Next
            ' Raised after the loop, so subscribers already see the other selections unchecked.
            RaiseEvent AnwahlClick(sender)

        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Fehler, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Texts for the children in TabIndex order, starting at index 0.
    ''' </summary>
    Public Structure newWahltexte
        Dim Wahl() As String
    End Structure

    ''' <summary>
    ''' Display settings copied into each child's Preisanzeige1 by the Preiswerte setter.
    ''' </summary>
    Public Structure PreisDaten
        Dim Währung As String
        Dim Increment As Decimal
        Dim DecimalPlaces As Integer
    End Structure

    ''' <summary>
    ''' Frees the shared ToolTip together with this control.
    ''' </summary>
    Private Sub Anwahl_SielCup_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        ToolTipInfo.Dispose()
    End Sub

End Class
