' A user control that shows one of three inner views chosen by State: an editable text box (0), a
' price display (1) or a selection-settings panel (2), plus a disabled text mode (4). State must
' be set before Checked or Anwahltext, because both read _State to pick background colours. Events
' of the inner controls are raised again as this control's own events with Me as sender, so
' listeners never see the inner control. Text-box clicks go through the base OnClick into the
' control's own Click handler, and every handler reports exceptions through Fehler.Meldung instead
' of passing them on.
Imports FehlerMeldung

Partial Public Class AnwahlTouch
    Public Delegate Sub NewClick(ByVal Sender As Object)
    Public Delegate Sub newPreisChange(ByVal Sender As Object)
    Public Delegate Sub newStateChange(ByVal sender As Object, ByVal State As Byte)

    Event WahleinstellungChange As newStateChange
    Event PreisChange As newPreisChange ' wenn newpreis eingetragen wurde 
    Event PreisLeave As newPreisChange ' wenn Preisanzeige verlassen wurde
    Event TextChange As newPreisChange
    Event TextLeave As newPreisChange
    Event AnwahlClick As NewClick


    Public Sub New()

        MyBase.New()
        Me.InitializeComponent()
        ' State is set first so the other views are hidden and the text box is shown.
        ' MaxTextLength comes before Anwahltext so the empty text is checked against 16.
        Me.State = 0
        Me.MaxTextLength = 16
        Me.Anwahltext = String.Empty
        Me.BackColor = System.Drawing.SystemColors.ControlLight
        Me.txtAnwahl.BackColor = System.Drawing.SystemColors.ControlLight
    End Sub

    ''' <summary>
    ''' Upper limit for the text box content, enforced both in the Anwahltext setter and in
    ''' TextChanged.
    ''' </summary>
    Private _MaxTextLength As Integer = 16
    Private _State As Byte = 0
    Private _Checked As Boolean = False


    ''' <summary>
    ''' Zustand des Bildes 0= Textanwahl,1=Preisanzeige,2=Wahleinstellung
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property State() As Byte
        Get
            Return _State
        End Get
        Set(ByVal Value As Byte)
            ' Every view is hidden first, so at most one stays visible afterwards. A value other
            ' than 0, 1, 2 or 4 leaves all three hidden.
            _State = Value
            ' init 
            Me.txtAnwahl.Visible = False
            Me.Preisanzeige1.Visible = False
            Me.Wahleinstellung1.Visible = False

            Select Case _State
                Case 0
                    Me.txtAnwahl.Visible = True
                    Me.txtAnwahl.Enabled = True

                Case 1
                    Me.Preisanzeige1.Visible = True

                Case 2
                    Me.Wahleinstellung1.Visible = True
                    ''''''''''''''''' übergebe Lantario Versionstyp 
                    Me.Wahleinstellung1.EvaState = mod_Declare.EvaState
                    ' The normal and narrow layouts keep a 5 px margin on both sides. For example,
                    ' a control 200 px wide gives a 190 px panel at x = 5. They differ only in top
                    ' offset (15 or 5).
                    If Wahleinstellung1.ShowState = Wahleinstellung.Ausrichtung.vertikal_normal Then
                        Me.Wahleinstellung1.Size = New System.Drawing.Size(Me.Width - 10, Me.Wahleinstellung1.Height)
                        Me.Wahleinstellung1.Location = New System.Drawing.Point(5, 15)

                    ElseIf Me.Wahleinstellung1.ShowState = Wahleinstellung.Ausrichtung.vertikal_schmal Then
                        Me.Wahleinstellung1.Size = New System.Drawing.Size(Me.Width - 10, Me.Wahleinstellung1.Height)
                        Me.Wahleinstellung1.Location = New System.Drawing.Point(5, 5)

                    ElseIf Me.Wahleinstellung1.ShowState = Wahleinstellung.Ausrichtung.veritkal_extraschmal Then
                        ' The extra-narrow layout takes the full control width but starts at x =
                        ' 5.
                        Me.Wahleinstellung1.Size = New System.Drawing.Size(Me.Width, Me.Wahleinstellung1.Height)
                        Me.Wahleinstellung1.Location = New System.Drawing.Point(5, 0)

                    End If
                ' Mode 4 shows the text but disables editing, and switches to the darker Control
                ' colour, which Checked and Anwahltext also use for this state.
                Case 4
                    Me.txtAnwahl.Visible = True
                    Me.txtAnwahl.Enabled = False
                    Me.BackColor = SystemColors.Control
                    Me.txtAnwahl.BackColor = SystemColors.Control
            End Select
        End Set
    End Property
    ''' <summary>
    ''' Text der Anwahl setzen / lesen
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Anwahltext() As String
        Get
            Return Me.txtAnwahl.Text
        End Get
        Set(ByVal Value As String)
            ' Value must not be Nothing. Longer text is cut to the first _MaxTextLength
            ' characters, for example 20 characters with a limit of 16 keeps 16.
            If Value.Length > _MaxTextLength Then
                Me.txtAnwahl.Text = Value.Substring(0, _MaxTextLength)
            Else
                Me.txtAnwahl.Text = Value
            End If
            ' Wenn Focus.. hier nicht gesetzt werden , da kein Focus vorliegt!!!
            '' statt hier kann bei event Enter der MainForm unterschieden , welches Controlelement den Focus bekommen hat 
            ' anhand der Namen.. und  Lost foucs des anderen Elementes kann gespeichert werden 
            'von CurrentControl ( event GotFocus des Mainform ) 
            If Me._Checked Then
                Me.txtAnwahl.BackColor = If(_State = 4, Color.GreenYellow, Color.YELLOW)
            Else
                Me.txtAnwahl.BackColor = If(_State = 4, SystemColors.Control, System.Drawing.SystemColors.ControlLight)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Schriftgröße der Anwahltextbox
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property AnwahlFontSize() As Single
        Get
            Return Me.txtAnwahl.Font.Size
        End Get
        Set(ByVal Value As Single)
            ' The font is rebuilt from the current family only, so any style or unit other than
            ' the constructor's defaults is dropped.
            Me.txtAnwahl.Font = New Font(Me.txtAnwahl.Font.FontFamily, Value)
        End Set
    End Property
    ''' <summary>
    ''' Max mögliche Eingabe in Textbox
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property MaxTextLength() As Integer
        Get
            Return _MaxTextLength
        End Get
        Set(ByVal Value As Integer)
            ' Text already longer than the new limit is not shortened now. The limit applies from
            ' the next text change or Anwahltext assignment.
            _MaxTextLength = Value
        End Set
    End Property
    ''' <summary>
    ''' Wurde Element aktiviert (Angewahlt?)
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Checked() As Boolean
        Get
            Return _Checked
        End Get
        Set(ByVal Value As Boolean)
            ' Checked is shown by a single border and a highlight colour that depends on _State.
            _Checked = Value
            If _Checked Then
                BorderStyle = BorderStyle.FixedSingle
                If _State = 4 Then
                    Me.BackColor = Color.GREENYELLOW
                Else
                    Me.BackColor = Color.YELLOW

                End If
            Else
                BorderStyle = BorderStyle.None
                If _State = 4 Then
                    Me.BackColor = SystemColors.Control
                Else
                    Me.BackColor = System.Drawing.SystemColors.ControlLight
                End If
            End If
            ' Copied explicitly because BackColorChanged does not fire when the colour stays the
            ' same, and the text box may still carry the brightened hover colour.
            Me.txtAnwahl.BackColor = Me.BackColor
        End Set
    End Property


    Private Sub txtAnwahl_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAnwahl.Click

        Try

            ' Raises this control's Click, so a click on the text box runs AnwahlTouch_Click just
            ' like a click on the control itself.
            MyBase.OnClick(e)
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Programmierfehler, "", ex.Message, ex.StackTrace)

        End Try


    End Sub

    ''' <summary>
    ''' Wenn Anwahltextbox mit Löschen oder überschreiben fertig ist .. 
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub txtAnwahl_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAnwahl.Leave
        Try
            RaiseEvent TextLeave(Me)
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Programmierfehler, "", ex.Message, ex.StackTrace)

        End Try
    End Sub
    Private Sub txtAnwahl_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAnwahl.MouseLeave
        Try
            ' Undoes the hover brightening from MouseMove by restoring the control's own colour.
            txtAnwahl.BackColor = Me.BackColor
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Programmierfehler, "", ex.Message, ex.StackTrace)

        End Try
    End Sub


    Private Sub txtAnwahl_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtAnwahl.MouseMove
        Try
            ' Each mouse move adds 10 to every RGB channel and keeps alpha, so the colour steps
            ' towards white while the mouse moves. For example, a channel at 250 stops at 255.
            txtAnwahl.BackColor = Color.FromArgb(txtAnwahl.BackColor.A, NewFarbwert(txtAnwahl.BackColor.R, 10), NewFarbwert(txtAnwahl.BackColor.G, 10), NewFarbwert(txtAnwahl.BackColor.B, 10))
            Me.Cursor = Cursors.IBeam
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Programmierfehler, "", ex.Message, ex.StackTrace)

        End Try
    End Sub

    Private Sub txtAnwahl_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAnwahl.TextChanged
        Try


            ' Assigning the cut text fires TextChanged again inside this handler. Listeners
            ' therefore get TextChange twice: first for the shortened text, then once more when
            ' the outer call continues.
            If txtAnwahl.Text.Length > _MaxTextLength Then
                Me.txtAnwahl.Text = txtAnwahl.Text.Substring(0, _MaxTextLength)
            End If
            RaiseEvent TextChange(Me)


        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Programmierfehler, "", ex.Message, ex.StackTrace)

        End Try
    End Sub


    Private Sub Wahleinstellung1_StateChange(ByVal sender As Object, ByVal State As System.Byte) Handles Wahleinstellung1.StateChange
        Try

            ' The byte state of the settings panel is passed on unchanged.
            RaiseEvent WahleinstellungChange(Me, State)
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Programmierfehler, "", ex.Message, ex.StackTrace)

        End Try
    End Sub

    Private Sub Preisanzeige1_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Preisanzeige1.Leave
        Try
            RaiseEvent PreisLeave(Me)

        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Programmierfehler, "", ex.Message, ex.StackTrace)

        End Try
    End Sub


    Private Sub Preisanzeige1_PreisChange(ByVal Sender As Object) Handles Preisanzeige1.PreisChange
        Try

            RaiseEvent PreisChange(Me)
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Programmierfehler, "", ex.Message, ex.StackTrace)

        End Try
    End Sub

    Private Sub AnwahlTouch_BackColorChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.BackColorChanged
        Try
            ' sender is read late-bound; here it is this control, so the text box follows every
            ' change of the control's colour.
            txtAnwahl.BackColor = sender.BackColor

        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Programmierfehler, "", ex.Message, ex.StackTrace)

        End Try
    End Sub

    Private Sub AnwahlTouch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Click
        Try
            ' In text mode a click only selects: an already checked control stays checked and
            ' raises nothing, so it can only be cleared by setting Checked from outside. In mode 4
            ' every click toggles and raises AnwahlClick. States 1 and 2 ignore clicks.
            If Me._State = 0 Then
                If Not Me._Checked Then
                    Me.Checked = Not Me.Checked
                    RaiseEvent AnwahlClick(Me)
                End If
            ElseIf Me._State = 4 Then
                Me.Checked = Not Me.Checked
                RaiseEvent AnwahlClick(Me)
            End If

        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Programmierfehler, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Farbwert und prüfen  auf Begrenzung
    ''' </summary>
    ''' <param name="Farbwert"></param>
    ''' <param name="Änderung"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function NewFarbwert(ByVal Farbwert As Integer, ByVal Änderung As Integer) As Integer
        Dim FarbwertNeu As Integer = 0
        Try

            ' The sum is clamped to the colour range 0..255. For example, 250 + 10 = 260 becomes
            ' 255, and a result below zero becomes 0.
            FarbwertNeu = Farbwert + Änderung

            If FarbwertNeu > 255 Then
                FarbwertNeu = 255
            ElseIf FarbwertNeu < 0 Then
                FarbwertNeu = 0

            End If
            Return FarbwertNeu

        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Programmierfehler, "", ex.Message, ex.StackTrace)
        End Try

    End Function


End Class
