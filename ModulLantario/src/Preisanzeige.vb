' Combines a price field (dupPreis) and a currency label into one user control. Price, text,
' decimal places and increment pass straight through to the inner field, while the currency symbol
' is kept here and mirrored onto the label. Each value change is forwarded as PreisChange, and
' exceptions in the step and tooltip methods are reported through Fehler.Meldung instead of
' thrown.
Imports FehlerMeldung

Partial Public Class Preisanzeige
    Inherits System.Windows.Forms.UserControl

#Region "Deklarationen"
    Public Delegate Sub newPreisChange(ByVal Sender As Object)
    ''' <summary>
    ''' Raised with this control as sender, not the inner field, so handlers can read Value or
    ''' PreisText from it.
    ''' </summary>
    Public Event PreisChange As newPreisChange

    Private _Währung As String = "€"
    Private _DefaultWährung As String = "€"
    Private _DecimalPlaces As Integer
    Private _Increment As Decimal
    Private _FontWährung As New Font("Microsoft Sans Serif", 11, FontStyle.Bold)
    Private ToolTipInfo As New ToolTip
#End Region

#Region "Eigenschaften"
    Public Property Währung() As String
        Get
            Return _Währung
        End Get
        Set(ByVal value As String)
            ' Surrounding spaces are stripped, and a blank result falls back to the default, e.g.
            ' "  " becomes "" and then "€".
            _Währung = value.Trim
            If _Währung = String.Empty Then _Währung = _DefaultWährung
            lblWährung.Text = _Währung
            ' Refresh redraws the label immediately instead of waiting for the next paint.
            lblWährung.Refresh()
        End Set
    End Property
    Public ReadOnly Property Defaultwährung() As String
        Get
            Return _DefaultWährung
        End Get
    End Property
    Public Property PreisText() As String
        Get
            Return dupPreis.Text
        End Get
        Set(ByVal value As String)
            dupPreis.Text = value
        End Set
    End Property
    Public Property Value() As Decimal
        Get
            Return dupPreis.Value
        End Get
        Set(ByVal value As Decimal)
            dupPreis.Value = value
        End Set
    End Property
    Public Property DecimalPlaces() As Integer
        Get
            Return dupPreis.DecimalPlaces
        End Get
        Set(ByVal value As Integer)
            dupPreis.DecimalPlaces = value
        End Set
    End Property
    Public Property Increment() As Decimal
        Get
            Return dupPreis.Increment
        End Get
        Set(ByVal value As Decimal)
            dupPreis.Increment = value
        End Set
    End Property
    Public ReadOnly Property Aktiv() As Boolean
        Get
            ' True only while the inner price field itself has focus.
            Return dupPreis.Focused
        End Get
    End Property

    Public Property FontWährung() As Font
        Get
            Return _FontWährung
        End Get
        Set(ByVal value As Font)
            _FontWährung = value
            ' The initial bold font reaches the label only through this setter; the constructor
            ' sets only the label's text.
            lblWährung.Font = _FontWährung
        End Set
    End Property

#End Region

    Sub New()
        InitializeComponent()
        ' Shows the default symbol until Währung is assigned.
        lblWährung.Text = _DefaultWährung
    End Sub

    Public Sub SetUpButton()
        Try
            dupPreis.UpButton()
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Nachricht, "", ex.Message, ex.StackTrace)
        End Try
    End Sub
    Public Sub SetDownButton()
        Try
            dupPreis.DownButton()
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Nachricht, "", ex.Message, ex.StackTrace)
        End Try
    End Sub
    Private Sub dupPreis_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dupPreis.ValueChanged
        Try
            ' Any exception thrown by a subscriber lands in the Catch below and is reported, not
            ' passed back to the inner field.
            RaiseEvent PreisChange(Me)
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Nachricht, "", ex.Message, ex.StackTrace)
        End Try
    End Sub
    Public Sub SetToolTip(ByVal Text As String)
        Try
            ToolTipInfo.SetToolTip(dupPreis, Text)
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Nachricht, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    Private Sub Preisanzeige_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        ' The tooltip is created by this class, not by the designer, so it is released here
        ' together with the control.
        ToolTipInfo.Dispose()
    End Sub
End Class
