' A user control that gathers a set of radio buttons and text boxes in a group box and forwards
' their CheckedChanged, Click, Leave and TextChanged events as its own events, each carrying only
' the sender. SetToolTip labels the controls by tab index plus an offset and fills the boxes from
' a name array, while Wahltext fills them from a structure. The tooltip object lives as long as
' the control and is disposed with it.
Imports FehlerMeldung
Imports FehlerMeldung.Fehler

Partial Public Class Anwahl_Piacere
    'Events anzeigen
#Region "Events"
    ''' <summary>
    ''' Only the sender is passed, so subscribers find out which button or box fired by comparing it
    ''' with the control.
    ''' </summary>
    Public Delegate Sub DelAnwahlCheckChange(ByVal Sender As Object)
    Public Event AnwahlCheckChange As DelAnwahlCheckChange
    Public Event AnwahlClick As DelAnwahlCheckChange
    Public Event TextChange As DelAnwahlCheckChange
    Public Event TextLeave As DelAnwahlCheckChange

#End Region

    'global
#Region "Global"
    Dim _Textanzeige As String
    ''' <summary>
    ''' Holds the structure last assigned through Wahltext; typing in the boxes never writes back
    ''' here, so the getter returns the assigned values, not the current text.
    ''' </summary>
    Dim _Wahltexte As Anwahl_Piacere.newWahltexte

#Region "Strukt"
    'Strukt deklarieren für die Wahltexte
    Public Structure newWahltexte
        Dim Wahl1 As String
        Dim Wahl2 As String
        Dim Wahl3 As String
        Dim Wahl4 As String
        Dim Wahl5 As String
        Dim Wahl6 As String
        Dim Wahl7 As String
        Dim Wahl8 As String
        Dim Wahl9 As String
        Dim Wahl10 As String
    End Structure

#End Region

#End Region

    Private Sub Anwahl_Piacere_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The label is shown only for the Pia_Siamonie type and hidden for every other type.
        If PiaTyp = Piacere_Typen.Pia_Siamonie Then
            lblAblendung.Visible = True
        Else
            lblAblendung.Visible = False
        End If
    End Sub

    'Events Öffentlich machen
    Private Sub optAnwahl1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optAnwahl10.CheckedChanged, optAnwahl9.CheckedChanged, optAnwahl8.CheckedChanged, optAnwahl7.CheckedChanged, optAnwahl6.CheckedChanged, optAnwahl5.CheckedChanged, optAnwahl4.CheckedChanged, optAnwahl3.CheckedChanged, optAnwahl2.CheckedChanged, optAnwahl1.CheckedChanged
        ' Exceptions thrown by subscribers are caught here and reported through Meldung instead of
        ' escaping the control's event handler.
        Try
            RaiseEvent AnwahlCheckChange(sender)

        Catch ex As Exception
            Meldung(Fehler.Art.Err, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Click is forwarded separately because CheckedChanged also fires for the button that loses
    ''' its check, while Click fires only for the clicked one.
    ''' </summary>
    Private Sub optAnwahl1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles optAnwahl10.Click, optAnwahl9.Click, optAnwahl8.Click, optAnwahl7.Click, optAnwahl6.Click, optAnwahl5.Click, optAnwahl4.Click, optAnwahl3.Click, optAnwahl2.Click, optAnwahl1.Click
        Try

            RaiseEvent AnwahlClick(sender)

        Catch ex As Exception
            Meldung(Fehler.Art.Err, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    Private Sub txtWahl1_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtWahl1.Leave, txtWahl10.Leave, txtWahl9.Leave, txtWahl8.Leave, txtWahl7.Leave, txtWahl6.Leave, txtWahl5.Leave, txtWahl4.Leave, txtWahl3.Leave, txtWahl2.Leave
        Try

            RaiseEvent TextLeave(sender)

        Catch ex As Exception
            Meldung(Fehler.Art.Err, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' This also fires when SetToolTip or the Wahltext setter assigns Text, so subscribers see
    ''' programmatic changes too.
    ''' </summary>
    Private Sub txtWahl1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtWahl1.TextChanged, txtWahl10.TextChanged, txtWahl9.TextChanged, txtWahl8.TextChanged, txtWahl7.TextChanged, txtWahl6.TextChanged, txtWahl5.TextChanged, txtWahl4.TextChanged, txtWahl3.TextChanged, txtWahl2.TextChanged
        Try

            RaiseEvent TextChange(sender)

        Catch ex As Exception
            Meldung(Fehler.Art.Err, "", ex.Message, ex.StackTrace)
        End Try
    End Sub


    Dim ToolTipInfo As New ToolTip
    ''' <summary>
    ''' The tab index gives each control's position and Erweiterung shifts it; with Erweiterung 11,
    ''' tab index 0 shows "Wahl 11" and reads Bezeichnung(10). The array must reach index
    ''' Erweiterung + 8 for tab index 9, otherwise the exception is reported and the remaining boxes
    ''' keep their old text.
    ''' </summary>
    Public Sub SetToolTip(ByVal Bezeichnung() As String, ByVal Erweiterung As Integer)
        Try
            Dim Nr As Integer
            For Each ctl As Object In gbxAnwahl.Controls
                If TypeOf (ctl) Is RadioButton Then
                    Dim opt As RadioButton = DirectCast(ctl, RadioButton)
                    Nr = opt.TabIndex
                    ' If CountryCode matches neither value, the tooltip is left as it was.
                    If CountryCode = "Deutsch" Then
                        ToolTipInfo.SetToolTip(opt, "Wahl " & Nr + Erweiterung)
                    ElseIf CountryCode = "Englisch" Then
                        ToolTipInfo.SetToolTip(opt, "Selection " & Nr + Erweiterung)
                    End If
                    opt.BackColor = Color.White
                End If
            Next

            For Each ctl As Object In gbxAnwahl.Controls
                If TypeOf (ctl) Is TextBox Then
                    Dim txt As TextBox = DirectCast(ctl, TextBox)
                    Nr = txt.TabIndex
                    ' Only text boxes with tab index 0 to 9 are filled; any other text box in the
                    ' group is skipped.
                    If Nr >= 0 And Nr < 10 Then
                        ' An element that is Nothing clears the box instead of calling Trim on it.
                        If Not IsNothing(Bezeichnung(Nr + Erweiterung - 1)) Then
                            txt.Text = Bezeichnung(Nr + Erweiterung - 1).Trim
                        Else
                            txt.Text = String.Empty
                        End If
                        If CountryCode = "Deutsch" Then
                            ToolTipInfo.SetToolTip(txt, "Displaytext für Wahl " & Nr + Erweiterung)
                        ElseIf CountryCode = "Englisch" Then
                            ToolTipInfo.SetToolTip(txt, "Display text for selection " & Nr + Erweiterung)
                        End If
                    End If
                End If
            Next

        Catch ex As Exception
            Meldung(Fehler.Art.Err, "", ex.Message, ex.StackTrace)
        End Try
    End Sub


    Public Property Textanzeige() As String
        Get
            Return _Textanzeige
        End Get
        Set(ByVal value As String)
            _Textanzeige = value
            ' The display box changes only when this property is set; reading it does not pick up
            ' edits made in the box.
            txtDisplay.Text = _Textanzeige
        End Set

    End Property

    Public Property Wahltext() As Anwahl_Piacere.newWahltexte
        Get
            Return _Wahltexte
        End Get
        Set(ByVal value As Anwahl_Piacere.newWahltexte)
            ' Each field goes to the text box with the same number, which raises TextChange for
            ' every box whose text changes.
            _Wahltexte = value
            txtWahl1.Text = _Wahltexte.Wahl1
            txtWahl2.Text = _Wahltexte.Wahl2
            txtWahl3.Text = _Wahltexte.Wahl3
            txtWahl4.Text = _Wahltexte.Wahl4
            txtWahl5.Text = _Wahltexte.Wahl5
            txtWahl6.Text = _Wahltexte.Wahl6
            txtWahl7.Text = _Wahltexte.Wahl7
            txtWahl8.Text = _Wahltexte.Wahl8
            txtWahl9.Text = _Wahltexte.Wahl9
            txtWahl10.Text = _Wahltexte.Wahl10
        End Set
    End Property

    Public Sub ResetWahlen()
        Try
            ' Each button that was checked raises CheckedChanged, so AnwahlCheckChange is raised
            ' during a reset as well.
            For Each ctl As Control In gbxAnwahl.Controls
                If TypeOf ctl Is RadioButton Then
                    Dim opt As RadioButton = ctl
                    opt.Checked = False
                End If
            Next

        Catch ex As Exception
            Meldung(Fehler.Art.Err, "", ex.Message, ex.StackTrace)
        End Try
    End Sub


    Private Sub Anwahl_Piacere_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        ' The shared tooltip is created with the control and released here.
        ToolTipInfo.Dispose()
    End Sub

End Class
