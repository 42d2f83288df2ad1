' Builds a display row from a caption label, a value text box and a unit label. Each property
' keeps its value in a backing field and copies it straight onto the matching control. The
' constructor sets CountryCode from the UI culture, builds the controls, and then seeds the style
' fields from the text box. A ToolTip owned by the row is shared by all its parts and released
' when the row is disposed.
Imports System.Threading

Partial Public Class StatistikAnzeige

    Private _TextAnzeige As String
    ''' <summary>
    ''' This default is only stored; lblEinheit shows it only once TextEinheit is assigned.
    ''' </summary>
    Private _TextEinheit As String = "Einheit"
    Private _TextWert As String
    Private _MitEinheit As Boolean
    Private _BackColorValue As System.Drawing.Color
    Private _FontColorValue As System.Drawing.Color
    Private _FontValue As System.Drawing.Font
    Private _ReadOnly As Boolean
    Private _ToolTipText As String
    Private ToolTipInfo As New System.Windows.Forms.ToolTip()

    Public Sub New()
        MyBase.New()

        ' The languages "de" and "en" are mapped whatever the region (e.g. "de-DE"); any other
        ' language keeps its two-letter name.
        Dim culture = Thread.CurrentThread.CurrentUICulture
        CountryCode = culture.TwoLetterISOLanguageName
        If CountryCode = "de" Then
            CountryCode = "Deutsch"
        ElseIf CountryCode = "en" Then
            CountryCode = "Englisch"
        End If

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
        _BackColorValue = txtAnzeige.BackColor
        ' Read after InitializeComponent so the getters report the text box's own settings until a
        ' setter replaces them.
        _FontColorValue = txtAnzeige.ForeColor
        _FontValue = txtAnzeige.Font
        _ReadOnly = txtAnzeige.ReadOnly

        _MitEinheit = True
        ' The unit label starts 110 pixels right of the text box, 10 past its 100-pixel width.
        txtAnzeige.Location = New Point(200, 5)
        lblEinheit.Location = New Point(310, 8)

    End Sub

    Public Property TextAnzeige() As String
        Get       ' Text für Überschrift
            Return _TextAnzeige
        End Get
        Set(ByVal Value As String)
            _TextAnzeige = Value
            ' The field keeps the untrimmed value and the label shows the trimmed one; assigning
            ' Nothing throws on Trim.
            lblText.Text = _TextAnzeige.Trim
        End Set
    End Property

    Public Property TextEinheit() As String
        Get       ' Text für Einheit
            Return _TextEinheit
        End Get
        Set(ByVal Value As String)
            _TextEinheit = Value
            ' As with TextAnzeige, Nothing throws here and the getter returns the untrimmed text.
            lblEinheit.Text = _TextEinheit.Trim
        End Set
    End Property

    Public Property TextWert() As String
        Get       ' Text für Wert
            Return _TextWert
        End Get
        Set(ByVal Value As String)
            _TextWert = Value
            ' In VB, Nothing compares equal to String.Empty, so Nothing takes the else branch and
            ' is assigned without calling Trim.
            If _TextWert <> String.Empty Then
                txtAnzeige.Text = _TextWert.Trim
            Else
                txtAnzeige.Text = _TextWert
            End If
        End Set
    End Property

    Public Property MitEinheit() As Boolean
        Get
            Return _MitEinheit
        End Get
        Set(ByVal Value As Boolean)
            _MitEinheit = Value
            lblEinheit.Visible = _MitEinheit
            If _MitEinheit Then
                ' Without the unit the box widens from 100 to 165 pixels to use the hidden label's
                ' space.
                txtAnzeige.Size = New Size(100, txtAnzeige.Height)
            Else
                txtAnzeige.Size = New Size(165, txtAnzeige.Height)
            End If
            txtAnzeige.Location = New Point(205, 5)
            lblEinheit.Location = New Point(315, 8)
        End Set
    End Property

    Public Property BackColorValue() As System.Drawing.Color
        Get
            Return _BackColorValue
        End Get
        Set(ByVal Value As System.Drawing.Color)
            _BackColorValue = Value
            txtAnzeige.BackColor = _BackColorValue
        End Set
    End Property

    Public Property FontColorValue() As System.Drawing.Color
        Get
            Return _FontColorValue
        End Get
        Set(ByVal Value As System.Drawing.Color)
            _FontColorValue = Value
            txtAnzeige.ForeColor = _FontColorValue
        End Set
    End Property

    Public Property FontValue() As System.Drawing.Font
        Get
            Return _FontValue
        End Get
        Set(ByVal Value As System.Drawing.Font)
            _FontValue = Value
            txtAnzeige.Font = _FontValue
        End Set
    End Property

    Public Property ReadOnlyValue() As Boolean
        Get
            Return _ReadOnly
        End Get
        Set(ByVal Value As Boolean)
            _ReadOnly = Value
            ' The getter returns the field set just above, so this applies the new value.
            txtAnzeige.ReadOnly = ReadOnlyValue
        End Set
    End Property

    Public Property ToolTipText() As String
        Get
            Return _ToolTipText
        End Get
        Set(ByVal Value As String)
            _ToolTipText = Value
            ' Setting the same text on all three controls and the row itself shows the tip
            ' wherever the pointer rests.
            ToolTipInfo.SetToolTip(txtAnzeige, _ToolTipText)
            ToolTipInfo.SetToolTip(lblEinheit, _ToolTipText)
            ToolTipInfo.SetToolTip(lblText, _ToolTipText)
            ToolTipInfo.SetToolTip(Me, _ToolTipText)
        End Set
    End Property

    Private Sub StatistikAnzeige_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        ' The ToolTip is created by this instance, so it is disposed together with it.
        ToolTipInfo.Dispose()
    End Sub
End Class
