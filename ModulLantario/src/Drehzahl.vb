''' <summary>
''' Speed slider of a motor in DosierungHeiss: its name (DefaultText), a track bar from Minimum to
''' Maximum and the value shown on AnzeigeBackColor. ScrollValue is raised only when the user
''' moves the bar.
''' </summary>
Public Class Drehzahl
    Inherits System.Windows.Forms.UserControl

    Public Event ScrollValue(ByVal sender As Object, ByVal e As EventArgs)

    Private ReadOnly lblText As New Label()
    Private ReadOnly trbWert As New TrackBar()
    Private ReadOnly lblAnzeige As New Label()
    Private ReadOnly tip As New ToolTip()

    ''' <summary>
    ''' Anzeigen runs last so that the value label shows the bar's starting value before any
    ''' property has been set.
    ''' </summary>
    Public Sub New()
        lblText.TextAlign = ContentAlignment.MiddleLeft
        lblAnzeige.TextAlign = ContentAlignment.MiddleCenter
        lblAnzeige.ForeColor = Color.Black
        trbWert.TickStyle = TickStyle.None
        AddHandler trbWert.Scroll, AddressOf trbWert_Scroll
        Controls.AddRange(New Control() {lblText, trbWert, lblAnzeige})
        Anzeigen()
    End Sub

    Public Property DefaultText() As String
        Get
            Return lblText.Text
        End Get
        Set(ByVal value As String)
            lblText.Text = value
        End Set
    End Property

    Public Property LabelForeColor() As Color
        Get
            Return lblText.ForeColor
        End Get
        Set(ByVal value As Color)
            lblText.ForeColor = value
        End Set
    End Property

    Public Property AnzeigeBackColor() As Color
        Get
            Return lblAnzeige.BackColor
        End Get
        Set(ByVal value As Color)
            lblAnzeige.BackColor = value
        End Set
    End Property

    Public Property Minimum() As Integer
        Get
            Return trbWert.Minimum
        End Get
        Set(ByVal value As Integer)
            trbWert.Minimum = value
            ' Setting TrackBar.Minimum can move Value up to the new minimum, so the label is
            ' refreshed to match. The same holds for Maximum below.
            Anzeigen()
        End Set
    End Property

    Public Property Maximum() As Integer
        Get
            Return trbWert.Maximum
        End Get
        Set(ByVal value As Integer)
            trbWert.Maximum = value
            Anzeigen()
        End Set
    End Property

    ''' <summary>A value outside Minimum..Maximum is shown at the nearest end of the bar.</summary>
    Public Property Value() As Integer
        Get
            Return trbWert.Value
        End Get
        Set(ByVal value As Integer)
            ' TrackBar.Value throws for a number outside its range, so the value is clamped first.
            ' With Minimum 0 and Maximum 100, 150 becomes 100 and -5 becomes 0. Setting Value in
            ' code does not raise ScrollValue.
            trbWert.Value = Math.Min(Math.Max(value, trbWert.Minimum), trbWert.Maximum)
            Anzeigen()
        End Set
    End Property

    Public Property ToolTip1() As String
        Get
            Return tip.GetToolTip(trbWert)
        End Get
        Set(ByVal value As String)
            tip.SetToolTip(trbWert, value)
        End Set
    End Property

    Public Property ToolTip2() As String
        Get
            Return tip.GetToolTip(lblAnzeige)
        End Get
        Set(ByVal value As String)
            tip.SetToolTip(lblAnzeige, value)
        End Set
    End Property

    Private Sub Anzeigen()
        lblAnzeige.Text = trbWert.Value.ToString()
    End Sub

    Private Sub trbWert_Scroll(ByVal sender As Object, ByVal e As EventArgs)
        Anzeigen()
        ' The label is updated before the event is raised, so handlers already see the new number
        ' displayed.
        RaiseEvent ScrollValue(Me, e)
    End Sub

    ''' <summary>Name on the left, value on the right, the bar between them.</summary>
    Protected Overrides Sub OnLayout(ByVal e As LayoutEventArgs)
        MyBase.OnLayout(e)
        ' In VB, field initializers run after the base constructor. A layout pass during base
        ' construction would otherwise find these labels still Nothing.
        If lblAnzeige Is Nothing Then Return
        Dim w As Integer = ClientSize.Width, h As Integer = ClientSize.Height
        ' The name takes 30 percent of the width, the bar 50 percent and the value the rest. With
        ' a width of 200, these are 0 to 60, 60 to 160 and 160 to 200.
        lblText.SetBounds(0, 0, w * 3 \ 10, h)
        trbWert.SetBounds(w * 3 \ 10, 0, w * 5 \ 10, h)
        lblAnzeige.SetBounds(w * 8 \ 10, 0, w - w * 8 \ 10, h)
    End Sub

    Private Sub Drehzahl_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        ' The ToolTip is not among Controls, so it is not disposed with the child controls and is
        ' released here.
        tip.Dispose()
    End Sub

End Class
