' A selection tile that shows one of three editors (a text box, a price display or a setting
' selector) and re-raises their change and leave notifications as its own events, passing itself
' as sender. State chooses which editor is visible. Checked sets the highlight and, through
' Status, the two indicator images. Clicking either image or the panel checks the tile and raises
' AnwahlClick, but only while State is 0. Each forwarding handler catches exceptions thrown by
' subscribers and reports them through FehlerMeldung, so they do not propagate out of the control.
Partial Public Class Wahl_SielCup

#Region "EventHandler"
    Public Delegate Sub NewClick(ByVal sender As Object)
    Public Delegate Sub newPreisChange(ByVal Sender As Object)
    Public Delegate Sub newStateChange(ByVal sender As Object, ByVal State As Byte)

    Public Event WahleinstellungChange As newStateChange
    Public Event PreisChange As newPreisChange
    Public Event PreisLeave As newPreisChange
    Public Event TextChange As newPreisChange
    Public Event TextLeave As newPreisChange
    Public Event AnwahlClick As NewClick
#End Region

    ''' <summary>
    ''' Backing value for Status: 0 turns both indicators off, 1 lights only WahlA, and 2 lights
    ''' both. Any other value is stored but leaves the images as they were.
    ''' </summary>
    Dim newStatus As Byte
    Public Property Status() As Byte
        Get
            Return newStatus
        End Get
        Set(ByVal value As Byte)

            ' Images are looked up by name in this control's resources, and a new manager is
            ' created on every set.
            Dim resources As New System.ComponentModel.ComponentResourceManager(GetType(Wahl_SielCup))

            newStatus = value
            If newStatus = 0 Then
                Me.WahlA.BackgroundImage = CType(resources.GetObject("button_off"), System.Drawing.Image)
                Me.WahlB.BackgroundImage = CType(resources.GetObject("button_off"), System.Drawing.Image)
            ElseIf newStatus = 1 Then
                Me.WahlA.BackgroundImage = CType(resources.GetObject("button_on"), System.Drawing.Image)
                Me.WahlB.BackgroundImage = CType(resources.GetObject("button_off"), System.Drawing.Image)
            ElseIf newStatus = 2 Then
                Me.WahlA.BackgroundImage = CType(resources.GetObject("button_on"), System.Drawing.Image)
                Me.WahlB.BackgroundImage = CType(resources.GetObject("button_on"), System.Drawing.Image)
            End If

        End Set
    End Property

    ''' <summary>
    ''' One handler serves both indicator images and the panel. Clicks do nothing while State is 1
    ''' or 2. Checked is set before the event is raised, so subscribers already see the tile
    ''' highlighted. Nothing here ever clears it.
    ''' </summary>
    Private Sub WahlA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WahlA.Click, WahlB.Click, pnlAnwahl.Click
        If _State = 0 Then
            Me.Checked = True
            RaiseEvent AnwahlClick(Me)
        End If
    End Sub
   
    Dim _State As Byte
    Public Property State() As Byte
        Get
            Return _State
        End Get
        Set(ByVal value As Byte)
            _State = value
            ' All three editors are hidden first, so a State of 0 to 2 leaves exactly one visible.
            ' A value above 2 leaves all three hidden.
            Me.Wahleinstellung1.Visible = False
            Me.Preisanzeige1.Visible = False
            Me.txtWahl.Visible = False

            Select Case _State
                Case 0
                    Me.txtWahl.Visible = True
                Case 1
                    Me.Preisanzeige1.Visible = True

                Case 2
                    Me.Wahleinstellung1.Visible = True
            End Select

        End Set
    End Property

    Public Property Anwahltext() As String
        Get
            Return txtWahl.Text
        End Get
        Set(ByVal value As String)
            ' Truncation uses the current MaxTextLength. With the default of 16, a 20-character
            ' value keeps only its first 16 characters. The value must not be Nothing, because
            ' Length is read on it.
            If value.Length > _MaxTextLength Then
                txtWahl.Text = value.Substring(0, _MaxTextLength)
            Else
                txtWahl.Text = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Only the Anwahltext setter applies this limit. Text typed into txtWahl is not limited by it,
    ''' and changing the limit does not shorten text already present.
    ''' </summary>
    Dim _MaxTextLength As Integer = 16
    Public Property MaxTextLength() As Integer
        Get
            Return _MaxTextLength
        End Get
        Set(ByVal value As Integer)
            _MaxTextLength = value
        End Set
    End Property

    Dim _Checked As Boolean = False
    Public Property Checked() As Boolean
        Get
            Return _Checked
        End Get
        Set(ByVal value As Boolean)
            ' This setter only ever assigns Status 2 or 0, so Status 1 comes only from outside
            ' callers.
            _Checked = value
            If _Checked Then
                Status = 2
                Me.pnlAnwahl.BackColor = System.Drawing.Color.Yellow
                Me.pnlAnwahl.BorderStyle = Windows.Forms.BorderStyle.FixedSingle
                Me.WahlA.BorderStyle = Windows.Forms.BorderStyle.FixedSingle
                Me.WahlB.BorderStyle = Windows.Forms.BorderStyle.FixedSingle
            Else
                Status = 0
                ' Unchecked background is RGB 145, 135, 125, with no borders.
                Me.pnlAnwahl.BackColor = System.Drawing.Color.FromArgb(CType(CType(145, Byte), Integer), CType(CType(135, Byte), Integer), CType(CType(125, Byte), Integer))
                Me.pnlAnwahl.BorderStyle = Windows.Forms.BorderStyle.None
                Me.WahlA.BorderStyle = Windows.Forms.BorderStyle.None
                Me.WahlB.BorderStyle = Windows.Forms.BorderStyle.None
            End If
        End Set
    End Property

    Private Sub txtWahl_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtWahl.Leave
        Try
            RaiseEvent TextLeave(Me)
        Catch ex As Exception
            FehlerMeldung.Fehler.Meldung(, , ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Both fonts are created once and reused, so TextChanged does not build a new font on every
    ''' keystroke.
    ''' </summary>
    Private SmallFont As New System.Drawing.Font("Microsoft Sans Serif", 7.13!, System.Drawing.FontStyle.Regular)
    Private LargeFont As New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular)


  
    Private Sub txtWahl_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtWahl.TextChanged

        Try
            ' This threshold of 15 does not follow MaxTextLength. With the default limit of 16, a
            ' 16-character text switches to the small font and a 15-character text keeps the large
            ' one.
            If txtWahl.Text.Length > 15 Then
                txtWahl.Font = SmallFont
                txtWahl.Refresh()
            Else
                txtWahl.Font = LargeFont
                txtWahl.Refresh()
            End If


            RaiseEvent TextChange(Me)
        Catch ex As Exception
            FehlerMeldung.Fehler.Meldung(, , ex.Message, ex.StackTrace)
        End Try
    End Sub

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Initialize any components within InitializeComponent.
    End Sub

    ''' <summary>
    ''' The inner State byte is passed through unchanged, but the sender becomes this tile.
    ''' </summary>
    Private Sub Wahleinstellung1_StateChange(ByVal sender As Object, ByVal State As Byte) Handles Wahleinstellung1.StateChange
        Try
            RaiseEvent WahleinstellungChange(Me, State)
        Catch ex As Exception
            FehlerMeldung.Fehler.Meldung(, , ex.Message, ex.StackTrace)
        End Try
    End Sub

    Private Sub Preisanzeige1_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Preisanzeige1.Leave

        Try
            RaiseEvent PreisLeave(Me)
        Catch ex As Exception
            FehlerMeldung.Fehler.Meldung(, , ex.Message, ex.StackTrace)
        End Try
    End Sub

    Private Sub Preisanzeige1_PreisChange(ByVal Sender As Object) Handles Preisanzeige1.PreisChange
        Try
            RaiseEvent PreisChange(Me)
        Catch ex As Exception
            FehlerMeldung.Fehler.Meldung(, , ex.Message, ex.StackTrace)
        End Try
    End Sub
End Class
