' Shows one step as two adjoining bars, a Wartezeit bar followed by a Laufzeit bar, which the user
' resizes by dragging their right edges with the left mouse button. The host sets the public Is*
' flags, Index and ProduktIndex, which decide which bars may be dragged and what SetToolTipInfo
' writes into the tooltips and context-menu entries. Each drag keeps lblLaufzeit directly after
' lblWartezeit and the control's width equal to the sum of both, and reports new widths through
' ChangeWidth. Context-menu clicks set IsChanged and raise the matching Change event.
' SetToolTipInfo relies on the captions loaded in OnLoad; before that they are Nothing and the
' menu texts stay unchanged.
Imports FehlerMeldung

Public Class Labels


    ''' <summary>
    ''' Step-type flags set by the host; their combinations, checked in the mouse handlers and
    ''' SetToolTipInfo, decide which bars can be dragged and which tooltip and menu layout is used.
    ''' </summary>
    Public IsInstant As Boolean
    ''' <summary>
    ''' Set to True by every context-menu click before its Change event is raised; nothing in this
    ''' class resets it.
    ''' </summary>
    Public IsChanged As Boolean
    Public IsMühle As Boolean
    Public IsAnpressen As Boolean
    Public IsNachpressen As Boolean
    Public IsBrüher As Boolean
    Public IsFrischbrüher As Boolean
    Public IsEspressobrüher As Boolean
    Public IsPreinfusion As Boolean
    Public IsNachblasen As Boolean
    Public IsAuslaufzeit As Boolean
    Public IsVorbrühzeit As Boolean
    ''' <summary>
    ''' When both Index and ProduktIndex are 1, a Frischbrüher step cannot have its Wartezeit
    ''' dragged. In the fallback tooltip layout, Index 1 shows the amount in ml, Index 2 shows it in
    ''' g, and any other value shows no amount line.
    ''' </summary>
    Public Index As Integer
    Public ProduktIndex As Integer
    ''' <summary>
    ''' Read on each Paint to show or hide both sequence menu entries.
    ''' </summary>
    Public MitSequenzindex As Boolean
    Public IsFlowmeter As Boolean
    Public IsFrischMilch As Boolean
    Public IsDampf As Boolean
    Public IsPiacere As Boolean
    Public IsImpulse As Boolean
    ''' <summary>
    ''' Localized captions loaded in OnLoad and reused by SetToolTipInfo for the tooltips and the
    ''' menu entries.
    ''' </summary>
    Private Laufzeitlabel As String
    Private Wartezeitlabel As String
    Private Drehzahllabel As String
    Private Anpresslabel As String
    Private Nachpresslabel As String
    Private Preinfusionlabel As String
    Private Vorbrühlabel As String
    Private Brühzeitlabel As String
    Private Auslaufzeitlabel As String
    Private Nachblaslabel As String
    Private Vordosierlabel As String
    Private VordosierMengeLabel As String
    Private Mengelabel As String
    Private Schrittelabel As String
    Private Wasserlaufzeitlabel As String
    ''' <summary>
    ''' allowResizeWartezeit drags the Wartezeit edge and allowResizeLaufzeit the Laufzeit edge.
    ''' Both are set only by a left-button press.
    ''' </summary>
    Private allowResizeWartezeit As Boolean
    Private allowResizeLaufzeit As Boolean
    ''' <summary>
    ''' When True, leaving lblWartezeit collapses it to zero width; every Wartezeit drag step clears
    ''' it.
    ''' </summary>
    Private NullWartezeit As Boolean
    Private ToolTipInfo As New ToolTip


    ''' <summary>
    ''' ChangeSender is the label that was resized, and Width is its new width in pixels.
    ''' </summary>
    Public Event ChangeWidth(ByVal sender As Object, ByVal ChangeSender As Object, ByVal Width As Integer)
    Public Event ChangeWartezeit(ByVal sender As Object)
    Public Event ChangeLaufzeit(ByVal sender As Object)
    Public Event ChangeMenge(ByVal sender As Object)
    Public Event ChangeDrehzahl(ByVal sender As Object)
    Public Event NewResize()
    Public Event ChangeSequenz(ByVal sender As Object)
    ''' <summary>
    ''' Raised on mouse-up, on leaving either bar, on moves outside the grip zones and after errors
    ''' caught in OnLoad and the mouse handlers.
    ''' </summary>
    Public Event ChangeEnde(ByVal sender As Object)

    Public Sub New()
        MyBase.New()

        'Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()

        'Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.

    End Sub


    ''' <summary>
    ''' Loads the captions by resource key before the base load runs. If a lookup fails, the error
    ''' is reported and ChangeEnde is raised, and MyBase.OnLoad is skipped because it sits inside
    ''' the Try.
    ''' </summary>
    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)


        Try
            Wartezeitlabel = MyResourcetext("strToolTip1")
            Laufzeitlabel = MyResourcetext("strToolTip2")
            Drehzahllabel = MyResourcetext("strToolTip3")
            Mengelabel = MyResourcetext("strToolTip4")
            Anpresslabel = MyResourcetext("strToolTip5")
            Nachpresslabel = MyResourcetext("strToolTip6")
            Preinfusionlabel = MyResourcetext("strToolTip7")
            Vorbrühlabel = MyResourcetext("strToolTip8")
            Brühzeitlabel = MyResourcetext("strToolTip9")
            Auslaufzeitlabel = MyResourcetext("strToolTip10")
            Nachblaslabel = MyResourcetext("strToolTip11")
            Schrittelabel = MyResourcetext("strToolTip13")
            Vordosierlabel = MyResourcetext("strToolTip12")
            VordosierMengeLabel = MyResourcetext("strToolTip15")
            Wasserlaufzeitlabel = MyResourcetext("strToolTip16")
            MyBase.OnLoad(e)

        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Programmfehler, "", ex.Message, ex.StackTrace)
            RaiseEvent ChangeEnde(Me)
        End Try

    End Sub

    ''' <summary>
    ''' Only a left-button release ends the Wartezeit drag; other buttons leave the flag as it is.
    ''' </summary>
    Private Sub lblWartezeit_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblWartezeit.MouseUp
        Try
            If e.Button = Windows.Forms.MouseButtons.Left Then
                allowResizeWartezeit = False
                RaiseEvent ChangeEnde(Me)
            End If
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Programmfehler, "MausKlickFehler", ex.Message, ex.StackTrace)
            allowResizeWartezeit = False
            RaiseEvent ChangeEnde(Me)
        End Try
    End Sub
    Private Sub lblWartezeit_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblWartezeit.MouseDown
        Try
            If e.Button = Windows.Forms.MouseButtons.Left Then allowResizeWartezeit = True
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Programmfehler, "MausKlickFehler", ex.Message, ex.StackTrace)
            allowResizeWartezeit = False
            RaiseEvent ChangeEnde(Me)
        End Try
    End Sub
    ''' <summary>
    ''' Leaving the bar always ends its drag, so a pointer that slips off the edge does not resume
    ''' resizing when it comes back without a new press.
    ''' </summary>
    Private Sub lblWartezeit_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblWartezeit.MouseLeave
        Try
            allowResizeWartezeit = False
            ' The collapsed width is reported first, then DoEvents processes pending window
            ' messages before NewResize is raised.
            If NullWartezeit Then
                lblWartezeit.Width = 0
                RaiseEvent ChangeWidth(Me, lblWartezeit, lblWartezeit.Width)
                Application.DoEvents()
                RaiseEvent NewResize()

            End If
            RaiseEvent ChangeEnde(Me)
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Programmfehler, "MausUeberFehler", ex.Message, ex.StackTrace)
            allowResizeWartezeit = False
            RaiseEvent ChangeEnde(Me)
        End Try
    End Sub
    ''' <summary>
    ''' Handles both the cursor feedback and the Wartezeit drag itself; the guards first rule out
    ''' step types whose Wartezeit is fixed.
    ''' </summary>
    Private Sub lblWartezeit_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblWartezeit.MouseMove
        Try
            ' Each guard clears both drag flags and returns before any cursor change or resize.
            If IsAnpressen And IsEspressobrüher Then
                allowResizeWartezeit = False
                allowResizeLaufzeit = False
                Exit Sub
            End If

            If IsBrüher And IsFrischbrüher And Not IsVorbrühzeit Then
                allowResizeWartezeit = False
                allowResizeLaufzeit = False
                Exit Sub
            End If
            If IsMühle Then
                allowResizeWartezeit = False
                allowResizeLaufzeit = False
                Exit Sub
            End If
            If ProduktIndex = 1 And Index = 1 Then
                If IsFrischbrüher Then
                    allowResizeWartezeit = False
                    allowResizeLaufzeit = False
                    Exit Sub
                End If
            End If

            ' The grip zone spans 5 px on either side of the right edge: with Width 40, X from 36
            ' to 45 counts. Moving outside it cancels the drag.
            If e.X > lblWartezeit.Width - 5 And e.X <= lblWartezeit.Width + 5 Then
                lblWartezeit.Cursor = Windows.Forms.Cursors.SizeWE
            Else
                allowResizeWartezeit = False
                lblWartezeit.Cursor = Windows.Forms.Cursors.Default
            End If

            If allowResizeWartezeit Then
                ' Moves under 2 px are ignored. Otherwise the edge jumps to the pointer: with
                ' Width 40 and X 44, Width becomes 44, lblLaufzeit moves to 44 px past
                ' lblWartezeit's left edge, and the control grows by 4.
                If Math.Abs(e.X - lblWartezeit.Width) >= 2 Then
                    NullWartezeit = False
                    lblWartezeit.Width = e.X
                    lblLaufzeit.Location() = New Point(lblWartezeit.Location.X + lblWartezeit.Width, 0)
                    Me.Width = lblWartezeit.Width + lblLaufzeit.Width
                    Me.Height = lblWartezeit.Height
                    RaiseEvent ChangeWidth(Me, lblWartezeit, lblWartezeit.Width)
                End If

            End If
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Programmfehler, "MausUeberFehler", ex.Message, ex.StackTrace)
            allowResizeWartezeit = False
            allowResizeLaufzeit = False
            RaiseEvent ChangeEnde(Me)
        End Try

    End Sub

    ''' <summary>
    ''' Ends both drags, which also covers a Wartezeit drag started from this bar's left edge.
    ''' </summary>
    Private Sub lblLaufzeit_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblLaufzeit.MouseUp
        Try
            If e.Button = Windows.Forms.MouseButtons.Left Then
                allowResizeLaufzeit = False
                allowResizeWartezeit = False
                RaiseEvent ChangeEnde(Me)
            End If

        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Programmfehler, "MausKlickFehler", ex.Message, ex.StackTrace)
            allowResizeLaufzeit = False
            RaiseEvent ChangeEnde(Me)
        End Try
    End Sub
    ''' <summary>
    ''' A left press in the first 5 px of lblLaufzeit while lblWartezeit is under 5 px wide starts a
    ''' Wartezeit drag instead of a Laufzeit drag, e.g. with Wartezeit Width 0 and X 3.
    ''' </summary>
    Private Sub lblLaufzeit_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblLaufzeit.MouseDown
        Try
            If e.Button = Windows.Forms.MouseButtons.Left Then
                If e.X < 5 And lblWartezeit.Width < 5 Then
                    allowResizeWartezeit = True
                Else

                    allowResizeLaufzeit = True
                End If
            End If
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Programmfehler, "MausKlickFehler", ex.Message, ex.StackTrace)
            allowResizeLaufzeit = False
            RaiseEvent ChangeEnde(Me)
        End Try
    End Sub
    ''' <summary>
    ''' Only the Laufzeit drag ends here; a Wartezeit drag begun from this bar stays armed.
    ''' </summary>
    Private Sub lblLaufzeit_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblLaufzeit.MouseLeave
        Try
            allowResizeLaufzeit = False
            RaiseEvent ChangeEnde(Me)
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Programmfehler, "MausUeberFehler", ex.Message, ex.StackTrace)
            allowResizeLaufzeit = False
            RaiseEvent ChangeEnde(Me)
        End Try
    End Sub
    ''' <summary>
    ''' Drives the Laufzeit drag and also grows a narrow Wartezeit from this bar's left edge. The
    ''' Laufzeit bar is fixed for Anpressen espresso steps and for Auslaufzeit steps.
    ''' </summary>
    Private Sub lblLaufzeit_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblLaufzeit.MouseMove
        Try
            If IsAnpressen And IsEspressobrüher Then
                allowResizeWartezeit = False
                allowResizeLaufzeit = False
                Exit Sub
            End If
            If IsAuslaufzeit Then
                allowResizeWartezeit = False
                allowResizeLaufzeit = False
                Exit Sub

            End If

            ' Uses the same ±5 px grip zone as lblWartezeit, measured at this bar's right edge.
            If e.X > lblLaufzeit.Width - 5 And e.X <= lblLaufzeit.Width + 5 Then
                lblLaufzeit.Cursor = Windows.Forms.Cursors.SizeWE
            Else
                lblLaufzeit.Cursor = Windows.Forms.Cursors.Default
                ' For these step types the Wartezeit cannot be grown from this bar, and outside the
                ' grip zone a Laufzeit drag ends.
                If IsMühle Or IsNachblasen Or (IsBrüher And IsFrischbrüher) Then
                    allowResizeLaufzeit = False
                Else
                    ' X is measured from lblLaufzeit, which moves right with each step, so the
                    ' Wartezeit grows by 1 px per move instead of following X. Growth stops at 5
                    ' px: the next move falls into the Else branch and ends both drags.
                    If e.X < 5 And lblWartezeit.Width < 5 Then
                        lblLaufzeit.Cursor = Windows.Forms.Cursors.SizeWE
                        If allowResizeWartezeit Then
                            NullWartezeit = False
                            lblWartezeit.Width += 1
                            lblLaufzeit.Location() = New Point(lblWartezeit.Location.X + lblWartezeit.Width, 0)
                            Me.Width = lblWartezeit.Width + lblLaufzeit.Width
                            Me.Height = lblWartezeit.Height
                            RaiseEvent ChangeWidth(Me, lblWartezeit, lblWartezeit.Width)
                        End If
                        Exit Sub
                    Else

                        ' Outside every grip zone both drags end and ChangeEnde is raised, on each
                        ' such move.
                        allowResizeWartezeit = False
                        allowResizeLaufzeit = False
                        RaiseEvent ChangeEnde(Me)
                    End If
                End If
            End If

            If allowResizeLaufzeit Then
                ' Uses the same 2 px threshold. X is measured from this bar's own left edge, so
                ' the Laufzeit width follows the pointer directly while lblWartezeit keeps its
                ' width.
                If Math.Abs(e.X - lblLaufzeit.Width) >= 2 Then
                    lblLaufzeit.Width = e.X
                    Me.Width = lblWartezeit.Width + lblLaufzeit.Width
                    Me.Height = lblLaufzeit.Height
                    RaiseEvent ChangeWidth(Me, lblLaufzeit, lblLaufzeit.Width)
                End If
            End If

        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Programmfehler, "MausUeberFehler", ex.Message, ex.StackTrace)
            allowResizeWartezeit = False
            allowResizeLaufzeit = False
            RaiseEvent ChangeEnde(Me)
        End Try

    End Sub

    ''' <summary>
    ''' Builds both tooltips from the given values and, in the same pass, relabels the menu entries
    ''' and shows only those the chosen layout uses. The first matching branch wins, so an espresso
    ''' step with IsAnpressen uses the press layout even when IsBrüher is also set. Times use "0.0",
    ''' so 7 becomes "7.0" with the current culture's separator. Amounts in ml go through
    ''' Convert.ToInt16, which rounds halves to even and throws OverflowException outside -32768 to
    ''' 32767.
    ''' </summary>
    Public Sub SetToolTipInfo(ByVal WertWartezeit As Single, ByVal WertLaufzeit As Double, ByVal WertMenge As Single, ByVal WertDrehzahl As Integer, ByVal Wasserlaufzeit As Single)
        Dim InfoText As String = String.Empty
        Dim LaufzeitText As String = String.Empty
        Dim DrehzahlText As String = String.Empty
        Dim MengeText As String = String.Empty
        Dim MengeLogo As String = String.Empty

        ' In the press layouts DrehzahlText has no leading line break and becomes the whole
        ' lblLaufzeit tooltip; of the four value entries, only cmnDrehzahl stays visible.
        If IsAnpressen And IsEspressobrüher Then
            DrehzahlText = Anpresslabel & " " & WertDrehzahl & "%"
            MenuItemText(cmnDrehzahl, Anpresslabel)
        ElseIf IsNachpressen And IsEspressobrüher Then
            DrehzahlText = Nachpresslabel & " " & WertDrehzahl & "%"
            MenuItemText(cmnDrehzahl, Nachpresslabel)

        Else
            ' In the Vorbrühzeit layout the amount line goes into lblWartezeit's tooltip through
            ' MengeLogo rather than MengeText, so cmnMenge is hidden and cmnMenge1 edits the
            ' amount instead.
            If IsVorbrühzeit And IsFrischbrüher Then
                LaufzeitText = Vorbrühlabel & ": " & String.Format("{0:0.0}", WertLaufzeit) & "s"
                InfoText = Vordosierlabel & ": " & String.Format("{0:0.0}", WertWartezeit) & "s"
                MengeLogo = vbNewLine & VordosierMengeLabel & ": " & String.Format("{0:0}", Convert.ToInt16(WertMenge)) & "ml"
                InfoText = InfoText & MengeLogo
                MenuItemText(cmnWartezeit, Vordosierlabel)
                MenuItemText(cmnLaufzeit, Vorbrühlabel)
                MenuItemText(cmnMenge1, VordosierMengeLabel)

            ElseIf IsAuslaufzeit And IsFrischbrüher Then
                InfoText = Brühzeitlabel & ": " & String.Format("{0:0.0}", WertWartezeit)
                LaufzeitText = Auslaufzeitlabel
                MenuItemText(cmnWartezeit, Brühzeitlabel)
            ElseIf (IsBrüher And IsEspressobrüher) Or IsFlowmeter Then
                ' Preinfusion captions are built by prefixing the generic captions with
                ' Preinfusionlabel, for both the tooltips and the menu entries.
                If IsPreinfusion Then
                    InfoText = Preinfusionlabel & Wartezeitlabel & ": " & String.Format("{0:0.0}", WertWartezeit) & "s"
                    LaufzeitText = Preinfusionlabel & Schrittelabel & ": " & String.Format("{0:0.0}", WertLaufzeit)
                    MengeText = vbNewLine & Preinfusionlabel & Mengelabel & ": " & String.Format("{0:0}", Convert.ToInt16(WertMenge)) & "ml"
                    MenuItemText(cmnWartezeit, Preinfusionlabel & Wartezeitlabel)
                    MenuItemText(cmnLaufzeit, Preinfusionlabel & Schrittelabel)
                    MenuItemText(cmnMenge, Preinfusionlabel & Mengelabel)
                Else
                    InfoText = Wartezeitlabel & ": " & String.Format("{0:0.0}", WertWartezeit) & "s"
                    MenuItemText(cmnWartezeit, Wartezeitlabel)
                    If IsFrischMilch Then
                        LaufzeitText = Laufzeitlabel & ": " & String.Format("{0:0.0}", WertLaufzeit) & "s"
                        MenuItemText(cmnLaufzeit, Laufzeitlabel)
                        MengeText = vbNewLine & Mengelabel & ": " & String.Format("{0:0}", Convert.ToInt16(WertMenge)) & "ml"
                        MenuItemText(cmnMenge, Mengelabel)
                    ElseIf IsDampf Then
                        LaufzeitText = Laufzeitlabel & ": " & String.Format("{0:0.0}", WertLaufzeit) & "s"
                        MenuItemText(cmnLaufzeit, Laufzeitlabel)
                    Else

                        ' The Schritte value has no unit; the Wasserlaufzeit line is added only
                        ' for non-zero values.
                        LaufzeitText = Schrittelabel & ": " & String.Format("{0:0.0}", WertLaufzeit)
                        If Wasserlaufzeit <> 0 Then
                            LaufzeitText = LaufzeitText & vbNewLine & Wasserlaufzeitlabel & ": " & String.Format("{0:0.0}", Wasserlaufzeit) & "s"
                        End If
                        MenuItemText(cmnLaufzeit, Schrittelabel)
                        MengeText = vbNewLine & Mengelabel & ": " & String.Format("{0:0}", Convert.ToInt16(WertMenge)) & "ml"
                        MenuItemText(cmnMenge, Mengelabel)
                    End If
                End If

            ElseIf IsNachblasen Then
                LaufzeitText = Nachblaslabel & ": " & String.Format("{0:0.0}", WertLaufzeit)
                MenuItemText(cmnLaufzeit, Nachblaslabel)
            ElseIf IsMühle And IsEspressobrüher Then
                LaufzeitText = Laufzeitlabel & ": " & String.Format("{0:0.0}", WertLaufzeit) & "s"
                MengeText = vbNewLine & Mengelabel & ": " & String.Format("{0:0.0}", WertMenge) & "g"
                MenuItemText(cmnLaufzeit, Laufzeitlabel)
                MenuItemText(cmnMenge, Mengelabel)
            Else
                InfoText = Wartezeitlabel & ": " & String.Format("{0:0.0}", WertWartezeit) & "s"
                LaufzeitText = Laufzeitlabel & ": " & String.Format("{0:0.0}", WertLaufzeit) & "s"
                DrehzahlText = vbNewLine & Drehzahllabel & ": " & WertDrehzahl & "%"
                MenuItemText(cmnWartezeit, Wartezeitlabel)
                MenuItemText(cmnLaufzeit, Laufzeitlabel)
                MenuItemText(cmnDrehzahl, Drehzahllabel)
                MenuItemText(cmnMenge, Mengelabel)
                If Index = 1 Then
                    MengeText = vbNewLine & Mengelabel & ": " & String.Format("{0:0}", Convert.ToInt16(WertMenge)) & "ml"
                ElseIf Index = 2 Then
                    MengeText = vbNewLine & Mengelabel & ": " & String.Format("{0:0.0}", WertMenge) & "g"
                End If
            End If
        End If

        ' Each value entry is visible only when its text is non-empty, so the branch above alone
        ' decides the menu contents.
        If InfoText = String.Empty Then
            cmnWartezeit.Visible = False
        Else
            cmnWartezeit.Visible = True
        End If
        If LaufzeitText = String.Empty Then
            cmnLaufzeit.Visible = False
        Else
            cmnLaufzeit.Visible = True
        End If
        If MengeText = String.Empty Then
            cmnMenge.Visible = False
        Else
            cmnMenge.Visible = True
        End If
        If DrehzahlText = String.Empty Then
            cmnDrehzahl.Visible = False
        Else
            cmnDrehzahl.Visible = True
        End If
        ' cmnMenge1 follows IsVorbrühzeit alone, whatever branch was taken.
        cmnMenge1.Visible = IsVorbrühzeit

        ' lblLaufzeit's tooltip combines the time, Drehzahl and amount lines; DrehzahlText and
        ' MengeText carry their own leading line breaks where the layout needs them.
        LaufzeitText = LaufzeitText & DrehzahlText & MengeText
        ToolTipInfo.RemoveAll()
        ToolTipInfo.SetToolTip(Me.lblWartezeit, InfoText)
        ToolTipInfo.SetToolTip(Me.lblLaufzeit, LaufzeitText)
    End Sub

    ''' <summary>
    ''' Re-applies the layout on every paint: lblLaufzeit sits right after lblWartezeit, both bars
    ''' take the control's height, and the control's width is their sum.
    ''' </summary>
    Private Sub Labels_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        ' Static, so it keeps its value across Paint calls. It is True only while an error is
        ' being reported, so a Paint raised during that report skips the layout.
        Static ThreatBeschäftigt As Boolean
        Try
            If Not ThreatBeschäftigt Then
                lblLaufzeit.Location() = New Point(lblWartezeit.Location.X + lblWartezeit.Width, 0)
                lblWartezeit.Height = Me.Height
                lblLaufzeit.Height = Me.Height
                Me.Width = lblWartezeit.Width + lblLaufzeit.Width
                Me.cmnSequenz1.Visible = MitSequenzindex
                Me.cmnSequenz2.Visible = MitSequenzindex
            End If

        Catch ex As Exception
            ThreatBeschäftigt = True
            Fehler.Meldung(Fehler.Art.Programmfehler, "DiagrammZeichenFehler", ex.Message, ex.StackTrace)
            ThreatBeschäftigt = False
        End Try
    End Sub

    ''' <summary>
    ''' The menu handlers mark the control changed and hand off to the host through the Change
    ''' events; a failure shows a message box instead of going through Fehler.Meldung.
    ''' </summary>
    Private Sub cmnWartezeit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnWartezeit.Click
        Try


            IsChanged = True
            RaiseEvent ChangeWartezeit(Me)
        Catch ex As Exception
            MsgBox(MyResourcetext("strMsg1"), MsgBoxStyle.Critical)
        End Try
    End Sub

    Private Sub cmnLaufzeit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnLaufzeit.Click
        Try


            IsChanged = True
            RaiseEvent ChangeLaufzeit(Me)
        Catch ex As Exception
            MsgBox(MyResourcetext("strMsg1"), MsgBoxStyle.Critical)
        End Try
    End Sub

    ''' <summary>
    ''' cmnMenge1, the Vorbrühzeit amount entry, shares this handler, so both entries raise
    ''' ChangeMenge.
    ''' </summary>
    Private Sub cmnMenge_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnMenge.Click, cmnMenge1.Click
        Try


            IsChanged = True
            RaiseEvent ChangeMenge(Me)
        Catch ex As Exception
            MsgBox(MyResourcetext("strMsg1"), MsgBoxStyle.Critical)
        End Try
    End Sub

    Private Sub cmnDrehzahl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnDrehzahl.Click
        Try


            IsChanged = True
            RaiseEvent ChangeDrehzahl(Me)
        Catch ex As Exception
            MsgBox(MyResourcetext("strMsg1"), MsgBoxStyle.Critical)
        End Try
    End Sub

    Private Sub Labels_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.SizeChanged
    End Sub

    ''' <summary>
    ''' Both sequence entries raise the same ChangeSequenz event with the same sender, so the event
    ''' alone does not tell them apart.
    ''' </summary>
    Private Sub cmnSequenz1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnSequenz1.Click
        IsChanged = True
        RaiseEvent ChangeSequenz(Me)
    End Sub

    Private Sub cmnSequenz2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnSequenz2.Click
        IsChanged = True
        RaiseEvent ChangeSequenz(Me)
    End Sub
    ''' <summary>
    ''' Replaces everything before the menu text's last word with Text: "Old caption edit" with Text
    ''' "New" becomes "New edit". Because the last word is kept, repeated calls only swap the
    ''' prefix. The menu text must contain a space, since LastIndexOf then returns -1 and Remove
    ''' throws. An empty Text equals Nothing in VB string comparison, so it leaves the entry
    ''' unchanged.
    ''' </summary>
    Private Sub MenuItemText(ByRef MyMenu As MenuItem, ByVal Text As String)
        If Text <> Nothing Then MyMenu.Text = MyMenu.Text.Remove(0, MyMenu.Text.LastIndexOf(" ")).Trim.Insert(0, Text & " ")
    End Sub
End Class
