' Implements a two-option selection control in which options A and B each have a clickable bar and
' three alternative editors: a text box, a price display and a selection-setting control. State
' picks which editor pair is visible, and clicks on the bars select an option only while State is
' 0. Selecting through Checked sets Status, which swaps the bar background images, and then
' recolours and borders the bars. Each child event is re-raised as a control-level event with the
' control itself as sender, and exceptions thrown by subscribers are caught and passed to
' Fehler.Meldung.
Imports FehlerMeldung
Partial Public Class Wahl_Sigusto32

    ''' <summary>
    ''' Handlers receive this control, not the inner child that fired, so subscribers can read
    ''' AnwahltextA, Checked or the index properties directly.
    ''' </summary>
    Public Delegate Sub NewClick(ByVal sender As Object)
    Public Delegate Sub newPreisChange(ByVal Sender As Object)
    ''' <summary>
    ''' State carries the byte reported by the WahleinstellungA or WahleinstellungB child unchanged.
    ''' </summary>
    Public Delegate Sub newStateChange(ByVal sender As Object, ByVal State As Byte)

    Public Event WahleinstellungAChange As newStateChange
    Public Event WahleinstellungBChange As newStateChange
    Public Event PreisAChange As newPreisChange
    Public Event PreisBChange As newPreisChange
    Public Event PreisALeave As newPreisChange
    Public Event PreisBLeave As newPreisChange
    Public Event TextAChange As newPreisChange
    Public Event TextBChange As newPreisChange
    Public Event TextALeave As newPreisChange
    Public Event TextBLeave As newPreisChange
    Public Event AnwahlAClick As NewClick
    Public Event AnwahlBClick As NewClick

    ''' <summary>
    ''' Backing field for Status, where 0 means neither bar is lit, 1 means A, 2 means B and 3 means
    ''' both. It starts at 0, but the images are only assigned once Status is set.
    ''' </summary>
    Private newStatus As Byte
    Public Enum Wahlchecked
        None
        WahlA
        WahlB
    End Enum

    Private _State As Byte
    ''' <summary>
    ''' This limit is used only by the AnwahltextA and AnwahltextB setters. Changing it does not
    ''' shorten text that is already shown.
    ''' </summary>
    Private _MaxTextLength As Integer = 16
    Private _Checked As Wahlchecked
    Private _WahlAIndex As Integer
    Private _WahlBIndex As Integer

    ''' <summary>
    ''' Shared font instances are swapped in by the TextChanged handlers, so no new Font is built on
    ''' each keystroke.
    ''' </summary>
    Private SmallFont As New Font("Microsoft Sans Serif", 7.13, FontStyle.Regular)
    Private LargeFont As New Font("Microsoft Sans Serif", 8.25, FontStyle.Regular)

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Zusatzproperty zum Setzen der beiden Wahlen
    ''' </summary>
    Public Property Status() As Byte
        Get
            Return newStatus
        End Get
        Set(ByVal value As Byte)
            ' Button images are looked up in the resources of Wahl_SielCup under the names
            ' button_on and button_off.
            Dim rm As New System.ComponentModel.ComponentResourceManager(GetType(Wahl_SielCup))
            newStatus = value
            ' Values above 3 are stored, but both images are left as they were.
            If newStatus = 0 Then
                WahlA.BackgroundImage = DirectCast(rm.GetObject("button_off"), System.Drawing.Image)
                WahlB.BackgroundImage = DirectCast(rm.GetObject("button_off"), System.Drawing.Image)
            ElseIf newStatus = 1 Then
                WahlA.BackgroundImage = DirectCast(rm.GetObject("button_on"), System.Drawing.Image)
                WahlB.BackgroundImage = DirectCast(rm.GetObject("button_off"), System.Drawing.Image)
            ElseIf newStatus = 2 Then
                WahlA.BackgroundImage = DirectCast(rm.GetObject("button_off"), System.Drawing.Image)
                WahlB.BackgroundImage = DirectCast(rm.GetObject("button_on"), System.Drawing.Image)
            ElseIf newStatus = 3 Then
                ' Only a direct Status assignment reaches 3, because Checked sets only 0, 1 or 2.
                WahlA.BackgroundImage = DirectCast(rm.GetObject("button_on"), System.Drawing.Image)
                WahlB.BackgroundImage = DirectCast(rm.GetObject("button_on"), System.Drawing.Image)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Setzen oder abfragen der Anzeigeart (Text, Preis oder Wahleinstellung)
    ''' </summary>
    Public Property State() As Byte
        Get
            Return _State
        End Get
        Set(ByVal value As Byte)
            _State = value
            ' All six editors are hidden first, so exactly one pair is visible for 0, 1 or 2, and
            ' none is visible for any other value.
            WahleinstellungA.Visible = False
            WahleinstellungB.Visible = False
            PreisanzeigeA.Visible = False
            PreisanzeigeB.Visible = False
            txtWahlA.Visible = False
            txtWahlB.Visible = False
            Select Case _State
                Case 0
                    txtWahlA.Visible = True
                    txtWahlB.Visible = True
                Case 1
                    PreisanzeigeA.Visible = True
                    PreisanzeigeB.Visible = True
                Case 2
                    WahleinstellungA.Visible = True
                    WahleinstellungB.Visible = True
            End Select
        End Set
    End Property

    ''' <summary>
    ''' Der Anwahltext der Wahl A
    ''' </summary>
    Public Property AnwahltextA() As String
        Get
            Return txtWahlA.Text
        End Get
        Set(ByVal value As String)
            ' A Nothing value throws here. For example, with the default limit of 16, a
            ' 20-character string keeps its first 16 characters. Typing in the text box itself
            ' bypasses this limit.
            If value.Length > _MaxTextLength Then
                txtWahlA.Text = value.Substring(0, _MaxTextLength)
            Else
                txtWahlA.Text = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Der Anwahltext der Wahl B
    ''' </summary>
    Public Property AnwahltextB() As String
        Get
            Return txtWahlB.Text
        End Get
        Set(ByVal value As String)
            ' Same truncation rule as AnwahltextA.
            If value.Length > _MaxTextLength Then
                txtWahlB.Text = value.Substring(0, _MaxTextLength)
            Else
                txtWahlB.Text = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Maximale Buchstaben Anzahl für die Anzeige
    ''' </summary>
    Public Property MaxTextLength() As Integer
        Get
            Return _MaxTextLength
        End Get
        Set(ByVal value As Integer)
            _MaxTextLength = value
        End Set
    End Property

    ''' <summary>
    ''' Setzt oder ruft den Aktiven Balken ab Wahlchecked
    ''' </summary>
    Public Property Checked() As Wahlchecked
        Get
            Return _Checked
        End Get
        Set(ByVal value As Wahlchecked)
            _Checked = value
            ' Status is set first, so the images change before the colours and borders. The
            ' selected bar turns yellow with a single border, and the other bar turns gray or dark
            ' gray.
            If _Checked = Wahlchecked.WahlA Then
                Status = 1
                WahlA.BackColor = Color.Yellow
                WahlB.BackColor = Color.Gray
                WahlA.BorderStyle = BorderStyle.FixedSingle
                WahlB.BorderStyle = BorderStyle.None
            ElseIf _Checked = Wahlchecked.WahlB Then
                Status = 2
                WahlB.BackColor = Color.Yellow
                WahlA.BackColor = Color.DarkGray
                WahlA.BorderStyle = BorderStyle.None
                WahlB.BorderStyle = BorderStyle.FixedSingle
            Else
                ' None and any value outside the enum clear both images and both borders.
                Status = 0
                WahlB.BackColor = Color.Gray
                WahlA.BackColor = Color.DarkGray
                WahlA.BorderStyle = BorderStyle.None
                WahlB.BorderStyle = BorderStyle.None
            End If
        End Set
    End Property

    ''' <summary>
    ''' Index der Wahl A für die Auswertung
    ''' </summary>
    Public Property WahlAIndex() As Integer
        Get
            Return _WahlAIndex
        End Get
        Set(ByVal value As Integer)
            ' The value is only stored here. Nothing in this control reads it, so the caller
            ' decides what the index refers to.
            _WahlAIndex = value
        End Set
    End Property

    ''' <summary>
    ''' Index der Wahl B für die Auswertung
    ''' </summary>
    Public Property WahlBIndex() As Integer
        Get
            Return _WahlBIndex
        End Get
        Set(ByVal value As Integer)
            _WahlBIndex = value
        End Set
    End Property

#Region "Events"
    Private Sub WahlA_Click(ByVal sender As Object, ByVal e As EventArgs) Handles WahlA.Click
        ' Clicks are ignored in price and setting mode. Checked is set before the event is raised,
        ' so subscribers already see the new selection.
        If _State = 0 Then
            Checked = Wahlchecked.WahlA
            RaiseEvent AnwahlAClick(Me)
        End If
    End Sub

    Private Sub WahlB_Click(ByVal sender As Object, ByVal e As EventArgs) Handles WahlB.Click
        If _State = 0 Then
            Checked = Wahlchecked.WahlB
            RaiseEvent AnwahlBClick(Me)
        End If
    End Sub

    Private Sub txtWahl_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtWahlA.Leave
        ' The handler's own sender and arguments are dropped, and subscribers get this control
        ' instead. Exceptions thrown by subscribers are reported and swallowed here rather than
        ' reaching the WinForms message loop.
        Try
            RaiseEvent TextALeave(Me)
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Fehler, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    Private Sub txtWahlB_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtWahlB.Leave
        Try
            RaiseEvent TextBLeave(Me)
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Fehler, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    Private Sub txtWahl_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtWahlA.TextChanged
        Try
            ' Text longer than 15 characters uses the smaller font. With the default limit of 16,
            ' only a full-length text switches: 15 characters stay at 8.25 pt, while 16 drop to
            ' 7.13 pt. Refresh repaints at once, and the font changes before the event is raised.
            If txtWahlA.Text.Length > 15 Then
                txtWahlA.Font = SmallFont
                txtWahlA.Refresh()
            Else
                txtWahlA.Font = LargeFont
                txtWahlA.Refresh()
            End If
            RaiseEvent TextAChange(Me)
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Fehler, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    Private Sub txtWahlB_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtWahlB.TextChanged
        Try
            ' Same 15-character threshold as the A text box, and it is independent of
            ' MaxTextLength.
            If txtWahlB.Text.Length > 15 Then
                txtWahlB.Font = SmallFont
                txtWahlB.Refresh()
            Else
                txtWahlB.Font = LargeFont
                txtWahlB.Refresh()
            End If
            RaiseEvent TextBChange(Me)
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Fehler, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    Private Sub WahleinstellungA_StateChange(ByVal sender As Object, ByVal State As Byte) Handles WahleinstellungA.StateChange
        Try
            ' Forwards the child's state byte unchanged.
            RaiseEvent WahleinstellungAChange(Me, State)
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Fehler, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    Private Sub WahleinstellungB_StateChange(ByVal sender As Object, ByVal State As Byte) Handles WahleinstellungB.StateChange
        Try
            RaiseEvent WahleinstellungBChange(Me, State)
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Fehler, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    Private Sub PreisanzeigeA_PreisChange(ByVal Sender As Object) Handles PreisanzeigeA.PreisChange
        Try
            ' Price changes are forwarded whether or not the price displays are visible, since
            ' State only toggles visibility.
            RaiseEvent PreisAChange(Me)
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Fehler, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    Private Sub PreisanzeigeA_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PreisanzeigeA.Leave
        Try
            RaiseEvent PreisALeave(Me)
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Fehler, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    Private Sub PreisanzeigeB_PreisChange(ByVal Sender As Object) Handles PreisanzeigeB.PreisChange
        Try
            RaiseEvent PreisBChange(Me)
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Fehler, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Leaving the B price display raises PreisBLeave. Like the other forwarders, it reports any
    ''' subscriber exception instead of rethrowing it.
    ''' </summary>
    Private Sub PreisanzeigeB_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PreisanzeigeB.Leave
        Try
            RaiseEvent PreisBLeave(Me)
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Fehler, "", ex.Message, ex.StackTrace)
        End Try
    End Sub
#End Region

End Class
