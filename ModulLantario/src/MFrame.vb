' Builds one framed panel of buttons from settings read out of an INI file with
' GetPrivateProfileString. init reads the frame's position, grid size, header text and colour,
' then either readButtonData (M_ keys) or readPromoButtonData (P_ keys) creates the child buttons,
' and init places the frame. Placement uses the Shared FramePos array, so the order in which
' frames are initialised decides where each one lands. The parent ZuordnungFSSUE is taken from
' Parent in init, so the frame must be added to that parent before init and before any paint or
' mouse event. Left-mouse events are passed to the parent in parent coordinates, and OnPaint draws
' the parent's current drag rectangle over this frame.
Imports System.Runtime.InteropServices
Imports System.IO
Imports System.Drawing.Imaging
Imports FehlerMeldung

Partial Public Class MFrame
    Inherits System.Windows.Forms.Control

    'Motormatrixhandling: Sichtbare Teile

    Private resources As New System.ComponentModel.ComponentResourceManager(GetType(ModulLantario.ZuordnungFSSUE))

    Const BTN_ELEMENT_COUNT As Integer = 5
    ''' <summary>
    ''' Height in pixels of the title strip. It is added to the frame height, to every button's Y
    ''' position, and is the starting X and Y of a frame that begins a new column.
    ''' </summary>
    Const HEADER_HEIGHT As Integer = 30

    ''' <summary>
    ''' VB does not treat a backslash as an escape, so this string really holds two backslashes;
    ''' Windows path resolution accepts the doubled separator. loadLanguage looks for this relative
    ''' path first.
    ''' </summary>
    Const INI_FILE As String = ".\\motor.ini"

    ''' <summary>
    ''' Together with MOTOR_CAST, readButtonData probes the keys M_000 to M_255.
    ''' </summary>
    Const MAX_MOTOR_NUM As Integer = 255
    Const MOTOR_CAST As String = "000"

    ''' <summary>
    ''' Together with PROMO_CAST, readPromoButtonData probes the keys P_00 to P_09.
    ''' </summary>
    Const MAX_PROMO_NUM As Integer = 9
    Const PROMO_CAST As String = "00"

    ''' <summary>
    ''' Fallback body colour when the F_COLOR_n entry of a normal frame is missing or cannot be
    ''' parsed.
    ''' </summary>
    Dim DEFAULT_FRAME_COLOR_BACK() As Integer = {192, 192, 255} 'Standard-Hintergrundfarbe Frame (gr2)
    ''' <summary>
    ''' Same fallback for promo frames, used only in the promo branch of init.
    ''' </summary>
    Dim DEFAULT_PROMOFRAME_COLOR_BACK() As Integer = {255, 192, 192} 'Standard-Hintergrundfarbe Frame (gr2)
    ''' <summary>
    ''' Fallback values in the order width, height, horizontal gap, vertical gap and row span for
    ''' type 3 buttons. They are used when the MOTOR_TYP_ entry of a button type cannot be read.
    ''' </summary>
    Dim DEFAULT_BTN_SIZE() As Integer = {65, 35, 10, 8, 2} 'Standard-Breite/Hoehe einer Aufstell-Matrix-Taste und Abstand
    ''' <summary>
    ''' Fallback for the frame entry itself. Its Y value of 1 is not 0, so a frame that falls back
    ''' continues the current column below the previous frame, and init also reports Frame_PX_1 for
    ''' it.
    ''' </summary>
    Dim DEFAULT_FRAME_SIZE() As Integer = {1, 1, 8, 7} 'Feste Frame-Positionierungs- und groessen-angabe: x, y, NrX, NrY
    Const DEFAULT_FRAME_NAME As String = "UNNAMED"
    Dim DEFAULT_BTN_COLOR_NORM() As Integer = {192, 192, 192} 'Standard-Farbangabe matrixbutton-auswaehlbar
    Dim DEFAULT_BTN_COLOR_SEL() As Integer = {127, 127, 127} 'Standard-Farbangabe matrixbutton-gewaehlt
    ''' <summary>
    ''' The two sizes are passed to setFonts in this order.
    ''' </summary>
    Dim DEFAULT_BTN_FONT() As Integer = {12, 8} 'Schrifttypgroessen
    Dim DEFAULT_PROMOBTN_COLOR_NORM() As Integer = {192, 192, 192} 'Standard-Farbangabe matrixbutton-auswaehlbar
    Dim DEFAULT_PROMOBTN_COLOR_SEL() As Integer = {127, 127, 127} 'Standard-Farbangabe matrixbutton-gewaehlt
    Dim DEFAULT_PROMOBTN_FONT() As Integer = {12, 8} 'Schrifttypgroessen

    ''' <summary>
    ''' Offsets read from the frame entry. A Y of 0 makes init start a new column at the top, and an
    ''' X of 0 in that case puts the column back at the left edge.
    ''' </summary>
    Dim m_iFramePosX As Integer
    Dim m_iFramePosY As Integer

    ''' <summary>
    ''' Grid columns and rows. init only uses them to compute the frame's Size.
    ''' </summary>
    Dim m_iFrameDx As Integer
    Dim m_iFrameDy As Integer
    ''' <summary>
    ''' Taken from the digits after the underscore in the frame key, so "F_3" gives 3. It chooses
    ''' the F_COLOR_n key, and button entries are kept only when their first field equals it.
    ''' </summary>
    Dim m_iFrameNo As Integer
    ''' <summary>
    ''' After init this holds the text looked up through loadLanguage, not the raw value from the
    ''' INI file.
    ''' </summary>
    Dim m_strFrameInfo As String

    ''' <summary>
    ''' Button metrics are overwritten for each button from its type's MOTOR_TYP_ entry, so init
    ''' sizes the frame from the last button read, or from zeros if there were none. Size is
    ''' cols*(w+sx)+sx by rows*(h+sy)+sy+HEADER_HEIGHT; with the fallback metrics and an 8x7 grid
    ''' that is 8*75+10 = 610 by 7*43+8+30 = 339.
    ''' </summary>
    Dim m_iBtnWidth As Integer
    Dim m_iSpaceWidth As Integer
    Dim m_iBtnHeight As Integer
    Dim m_iSpaceHeight As Integer
    ''' <summary>
    ''' Set only for type 3 buttons or by the fallback, so for other types it keeps whatever an
    ''' earlier button left in it.
    ''' </summary>
    Dim m_iBtnRowHeigth As Integer

    ''' <summary>
    ''' RGB components of the body fill. Each must be 0..255, or Color.FromArgb throws inside
    ''' OnPaint.
    ''' </summary>
    Dim m_ColorBack(2) As Integer

    ''' <summary>
    ''' Assigned in init. OnPaint and the mouse handlers read it without a check, so it must not be
    ''' Nothing by then.
    ''' </summary>
    Dim Vater As ZuordnungFSSUE

    '----------------------------------
    'Moegliche Verschiebescheckboxen
    'der Tasten im Frame
    '----------------------------------

    Dim m_Btn As New ArrayList

    ''' <summary>
    ''' The three entries of the shared context menu. Their texts come from different resource keys
    ''' for promo and normal frames.
    ''' </summary>
    Private m_item1 As MenuItem
    Private m_item2 As MenuItem
    Private m_item3 As MenuItem
    Private m_bIsPromoFrame As Boolean
    ''' <summary>
    ''' -1 means no button; only updateShiftCorners changes these.
    ''' </summary>
    Private m_iCurrentShiftCorner As Integer = -1
    Private m_iLastShiftCorner As Integer = -1
    ''' <summary>
    ''' Filled by readPromoButtonData, which also calls its W2P lookup.
    ''' </summary>
    Private map As New W2P_map

    ''' <summary>
    ''' Win32 WritePrivateProfileString. With SetLastError, a failed call can be inspected through
    ''' Marshal.GetLastWin32Error.
    ''' </summary>
    <DllImport("kernel32.dll", EntryPoint:="WritePrivateProfileString", SetLastError:=True)> _
    Private Shared Function WritePrivateProfileString(ByVal lpAppName As String, ByVal lpKeyName As String, ByVal lpString As String, ByVal lpFileName As String) As Integer
    End Function

    ''' <summary>
    ''' Shared by every MFrame: (0) X origin of the current column, (1) right edge of the frame that
    ''' opened that column, (2) bottom of the frame placed last. For example, a first frame with
    ''' offsets 0,0 and size 600x300 gives FramePos {30,630,330} and Location (30,30). The next
    ''' frame with offsets 10,5 goes to (40,335).
    ''' </summary>
    Shared FramePos() As Integer = {30, 30, 30}

    ''' <summary>
    ''' Draws the header outline and a slightly darker header fill, the centred title, then the body
    ''' outline and fill. After that it draws the parent's dashed selection rectangle while the left
    ''' button is held. All GDI objects are released in Finally, even when drawing fails.
    ''' </summary>
    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)

        Dim p As Pen = Nothing
        Dim b As SolidBrush = Nothing, b2 As SolidBrush = Nothing
        Dim f1 As Font = Nothing, f2 As Font = Nothing

        Try

            ' Runs the base handler first, which raises the Paint event, before the frame draws
            ' over the surface.
            MyBase.OnPaint(e)
            p = New Pen(Color.Black)
            ' An out-of-range entry in m_ColorBack makes this throw, and the Catch below then
            ' reports it.
            b = New SolidBrush(Color.FromArgb(m_ColorBack(0), m_ColorBack(1), m_ColorBack(2)))
            ' The header is the body colour with green and blue lowered by 10, but not below 0.
            ' Colour components must be 0..255, or FromArgb throws and the rest of
            ' the paint is skipped.
            b2 = New SolidBrush(Color.FromArgb(m_ColorBack(0), Math.Max(m_ColorBack(1) - 10, 0), Math.Max(m_ColorBack(2) - 10, 0)))

            ' f2 is created and disposed but no text is drawn with it here.
            f1 = New Font("Arial", 12, FontStyle.Bold)
            f2 = New Font("Arial", 9, FontStyle.Bold)

            With e.Graphics

                ' Outlines rows 0..29, which is HEADER_HEIGHT-1. The fill below starts at 1 and is
                ' 2 pixels smaller, so it leaves the one-pixel border visible.
                .DrawLine(p, 0, 0, Me.Width - 1, 0)
                .DrawLine(p, Me.Width - 1, 0, Me.Width - 1, 29)
                .DrawLine(p, Me.Width - 1, 29, 0, 29)
                .DrawLine(p, 0, 29, 0, 0)
                .FillRectangle(b2, 1, 1, Me.Width - 2, HEADER_HEIGHT - 2)

                '----------------------
                'Framename schreiben
                '----------------------
                Dim sizetextinfo As SizeF = .MeasureString(m_strFrameInfo, f1)
                ' Centres the text: with a width of 600 and a text width of 100, x = 300 - 50 =
                ' 250. The "/" operator yields a Double, which is then converted to Single for
                ' DrawString.
                .DrawString(m_strFrameInfo, f1, Brushes.Black, _
                            CType((Me.Width / 2 - sizetextinfo.Width / 2), Single), _
                            CType(HEADER_HEIGHT / 2 - sizetextinfo.Height / 2, Single))

                ' The body outline shares row 29 with the bottom edge of the header outline.
                .DrawLine(p, 0, 29, Me.Width - 1, 29)
                .DrawLine(p, Me.Width - 1, 29, Me.Width - 1, Me.Height - 1)
                .DrawLine(p, Me.Width - 1, Me.Height - 1, 0, Me.Height - 1)
                .DrawLine(p, 0, Me.Height - 1, 0, 29)

                ' Fills from row HEADER_HEIGHT with height Height-HEADER_HEIGHT-1, so for a height
                ' of 339 it covers rows 30..337 and leaves row 338 as the border.
                .FillRectangle(b, 1, HEADER_HEIGHT, Me.Width - 2, Me.Height - HEADER_HEIGHT - 1)

            End With

            ' The parent keeps the mouse positions in its own coordinates, and subtracting Bounds
            ' turns them into this frame's coordinates. Points outside the frame are clipped by
            ' the Graphics surface.
            If Vater.LeftMouseButtonPressed Then
                Dim h0, h1, h7, h8 As Integer
                Dim h As Pen
                'Falls Button nur angeklickt wurde ist der Startpunkt
                'gleich dem Endpunkt
                h0 = Vater.MouseDownXPos - Bounds.X 'X-Position des MouseDown-Events
                h1 = Vater.MouseActXPos - Bounds.X 'X-Position des MouseOver-Events
                h7 = Vater.MouseDownYPos - Bounds.Y 'Y-Position des MouseDown-Events
                h8 = Vater.MouseActYPos - Bounds.Y 'Y-Position des MouseActu-Events
                h = New Pen(Color.Gray)
                h.DashStyle = System.Drawing.Drawing2D.DashStyle.Dash
                'Waagrechte-Position des Auswahlrechteckes zeichnen
                e.Graphics.DrawLine(h, h0, h7, h0, h8)
                e.Graphics.DrawLine(h, h1, h7, h1, h8)
                'Senkrechte-Position des Auswahlrechteckes zeichnen
                e.Graphics.DrawLine(h, h0, h7, h1, h7)
                e.Graphics.DrawLine(h, h0, h8, h1, h8)
                ' This pen is not in the Finally list, so it is released here.
                h.Dispose()
            End If

        Catch ex As Exception
            ' Any drawing failure, including an invalid colour, is reported instead of escaping
            ' the paint handler.
            Fehler.Meldung(Fehler.Art.Extern, "", ex.Message, ex.StackTrace)
        Finally
            If p IsNot Nothing Then p.Dispose()
            If b IsNot Nothing Then b.Dispose()
            If b2 IsNot Nothing Then b2.Dispose()
            If f1 IsNot Nothing Then f1.Dispose()
            If f2 IsNot Nothing Then f2.Dispose()
        End Try 'Zeichnen des Shiftframes
    End Sub

    ''' <summary>
    ''' Configures the frame from section strType of strFile: frame entry, translated header, frame
    ''' number, colour, context menu, buttons, size and then position. strFrame must contain "_"
    ''' followed by an integer; otherwise the conversion below throws and leaves init, because that
    ''' step has no Catch. A missing motor.ini makes loadLanguage throw out of init as well.
    ''' </summary>
    Public Sub init(ByVal strType As String, ByVal strFrame As String, ByVal strFile As String, ByVal bIsPromo As Boolean)

        ' Values longer than the 255 characters that fit this buffer are cut off by the API.
        Dim buf As New System.Text.StringBuilder("", 256)

        'Vater-Steuerelement setzen
        Vater = CType(Me.Parent, ModulLantario.ZuordnungFSSUE)

        ' Drawing goes to an off-screen buffer first, so the repeated repaints while dragging do
        ' not flicker.
        DoubleBuffered = True

        '----------------------------
        'Framedaten auslesen
        '----------------------------

        GetPrivateProfileString(strType, strFrame, Nothing, buf, buf.Capacity, strFile)

        Try

            Dim splitFrame() As String
            ' Expected format is "x,y,cols,rows,title". A missing key leaves the buffer empty, so
            ' Convert.ToInt32("") throws FormatException and all five fields fall back, including
            ' any fields already assigned before the failure.
            splitFrame = buf.ToString.Split(",")

            m_iFramePosX = Convert.ToInt32(splitFrame(0))
            m_iFramePosY = Convert.ToInt32(splitFrame(1))
            m_iFrameDx = Convert.ToInt32(splitFrame(2))
            m_iFrameDy = Convert.ToInt32(splitFrame(3))
            m_strFrameInfo = splitFrame(4)

        Catch Ex As Exception
            m_iFramePosX = DEFAULT_FRAME_SIZE(0)
            m_iFramePosY = DEFAULT_FRAME_SIZE(1)
            m_iFrameDx = DEFAULT_FRAME_SIZE(2)
            m_iFrameDy = DEFAULT_FRAME_SIZE(3)
            m_strFrameInfo = DEFAULT_FRAME_NAME
            Fehler.Meldung(Fehler.Art.Extern, "MotorIniFehler+", strFrame, Ex.Message, Ex.StackTrace)
        End Try

        ' Replaces the title with its entry in the country-code section of motor.ini. A title
        ' without an entry becomes the empty string.
        m_strFrameInfo = loadLanguage(m_strFrameInfo)

        m_bIsPromoFrame = bIsPromo

        '--------------------------------------
        'Framenummer aus Framename auslesen
        '--------------------------------------

        Dim splitFrameName() As String
        ' For example, "F_3" splits into {"F","3"}, so the frame number is 3.
        splitFrameName = strFrame.Split("_")

        m_iFrameNo = Convert.ToInt32(splitFrameName(1))

        ' Both branches read the colour the same way and build a three-entry menu. They differ in
        ' the colour fallback, the menu texts and which button reader runs.
        If bIsPromo = False Then


            '------------------------------------------------------------
            'Farbdaten auslesen
            '------------------------------------------------------------

            Dim buffer As String = "F_COLOR_" & (m_iFrameNo).ToString("0")

            GetPrivateProfileString(strType, buffer, Nothing, buf, buf.Capacity, strFile)

            Try
                Dim splitFrame() As String
                splitFrame = buf.ToString.Split(",")

                m_ColorBack(0) = CInt(splitFrame(0))
                m_ColorBack(1) = CInt(splitFrame(1))
                m_ColorBack(2) = CInt(splitFrame(2))

            Catch Ex As Exception
                ' Partial reads are overwritten, so the colour is always either fully read or
                ' fully the fallback.
                m_ColorBack(0) = DEFAULT_FRAME_COLOR_BACK(0)
                m_ColorBack(1) = DEFAULT_FRAME_COLOR_BACK(1)
                m_ColorBack(2) = DEFAULT_FRAME_COLOR_BACK(2)
                Fehler.Meldung(Fehler.Art.Extern, "MotorIniFehler+", buffer, Ex.Message, Ex.StackTrace)
            End Try


            '------------------------------------------------------------
            'Nur zur Kontextmenüverwendung
            'Die Namen der Teile werden überschrieben
            '------------------------------------------------------------

            m_ContextMenu = New ContextMenu
            m_item1 = New MenuItem(resources.GetString("SameProdukt"))
            m_item2 = New MenuItem(resources.GetString("CancelKombi"))
            m_item3 = New MenuItem(resources.GetString("AddRemoveMotors"))
            m_ContextMenu.MenuItems.Add(m_item1)
            m_ContextMenu.MenuItems.Add(m_item2)
            m_ContextMenu.MenuItems.Add(m_item3)

            '------------------------------------------------------------
            'Buttondaten auslesen
            '------------------------------------------------------------

            readButtonData(strType, strFile)

        Else

            '------------------------------------------------------------
            'Farbdaten auslesen
            '------------------------------------------------------------
            Dim buffer As String = "F_COLOR_" & (m_iFrameNo).ToString("0")

            GetPrivateProfileString(strType, buffer, Nothing, buf, buf.Capacity, strFile)

            Try
                Dim splitFrame() As String
                splitFrame = buf.ToString.Split(",")

                m_ColorBack(0) = CInt(splitFrame(0))
                m_ColorBack(1) = CInt(splitFrame(1))
                m_ColorBack(2) = CInt(splitFrame(2))

            Catch Ex As Exception
                m_ColorBack(0) = DEFAULT_PROMOFRAME_COLOR_BACK(0)
                m_ColorBack(1) = DEFAULT_PROMOFRAME_COLOR_BACK(1)
                m_ColorBack(2) = DEFAULT_PROMOFRAME_COLOR_BACK(2)
                Fehler.Meldung(Fehler.Art.Extern, "MotorIniFehler+", buffer, Ex.Message, Ex.StackTrace)
            End Try

            '------------------------------------------------------------
            'Nur zur Kontextmenüverwendung
            'Die Namen der Teile werden überschrieben
            '------------------------------------------------------------

            m_ContextMenu = New ContextMenu
            m_item1 = New MenuItem(resources.GetString("SetPromo"))
            m_item2 = New MenuItem(resources.GetString("CancelPromo"))
            m_item3 = New MenuItem(resources.GetString("AddRemovePromo"))
            m_ContextMenu.MenuItems.Add(m_item1)
            m_ContextMenu.MenuItems.Add(m_item2)
            m_ContextMenu.MenuItems.Add(m_item3)

            '------------------------------------------------------------
            'Buttondaten auslesen
            '------------------------------------------------------------

            readPromoButtonData(strType, strFile)


        End If

        'Framegroesse = Buttongroesse

        Size = New Size(m_iFrameDx * (m_iBtnWidth + m_iSpaceWidth) + m_iSpaceWidth, _
                        m_iFrameDy * (m_iBtnHeight + m_iSpaceHeight) + m_iSpaceHeight + HEADER_HEIGHT)

        '-------------------------------------------
        'Framepositionierung aus m_ini-Data lesen
        '------------------------------------------

        If m_iFramePosY = 1 Then Fehler.Meldung(Fehler.Art.Extern, "Frame_PX_1", strType & " / " & strFrame, "", "")


        ' Size is already set, so the stacking below can use the frame's final width and height.
        Dim PosY As Integer

        ' A Y offset of 0 opens a new column at the top, at Y = HEADER_HEIGHT, and records this
        ' frame's bottom as the next Y.
        If m_iFramePosY = 0 Then
            PosY = HEADER_HEIGHT
            'Y-Punkte werden absolut vom oberen Rand
            'An Pos gelegt
            FramePos(2) = HEADER_HEIGHT + Size.Height

            If m_iFramePosX = 0 Then
                ' X of 0 puts the column back at the left edge, which is HEADER_HEIGHT.
                FramePos(0) = HEADER_HEIGHT
            Else
                ' Otherwise the new column starts at the right edge of the frame that opened the
                ' previous column.
                FramePos(0) = FramePos(1)
            End If

            ' Records this frame's right edge for the next column. With an origin of 30, offset 0
            ' and width 600 this is 630.
            FramePos(1) = FramePos(0) + m_iFramePosX + Size.Width

        Else
            ' Continues the current column: Y lies m_iFramePosY below the previous frame, and the
            ' column's X origin is kept.
            PosY = FramePos(2) + m_iFramePosY
            FramePos(2) = FramePos(2) + Size.Height + m_iFramePosY
        End If

        ' X always uses the column origin plus this frame's own X offset, in both branches.
        Location = New System.Drawing.Point(FramePos(0) + m_iFramePosX, PosY)

    End Sub

    ''' <summary>
    ''' Adding Bounds turns frame coordinates into parent coordinates before they are passed on.
    ''' Refresh repaints at once so the parent's new drag state shows.
    ''' </summary>
    Protected Overrides Sub OnMouseDown(ByVal e As System.Windows.Forms.MouseEventArgs)
        Try
            If e.Button = MouseButtons.Left Then Vater.MouseDownSelect(e.X + Bounds.X, e.Y + Bounds.Y)
            Refresh()
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Extern, "MausKlickFehler", ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Only the left button is passed on; the right button is handled by the ContextMenu assigned
    ''' to the buttons.
    ''' </summary>
    Protected Overrides Sub OnMouseUp(ByVal e As System.Windows.Forms.MouseEventArgs)
        Try
            If e.Button = MouseButtons.Left Then Vater.ProcessMouseSelect(e.X + Bounds.X, e.Y + Bounds.Y)
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Extern, "MausKlickFehler", ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Passes moves on only while the left button is held, so the parent updates the drag end point
    ''' only during a drag.
    ''' </summary>
    Protected Overrides Sub OnMouseMove(ByVal e As System.Windows.Forms.MouseEventArgs)
        'Fehlermeldung auded am 13.5.2009:
        'Der Klick durch frame2 bzw. frame3 verursacht eine Array-Fehlermeldung
        Try
            If e.Button = MouseButtons.Left Then Vater.MouseMoved(e.X + Bounds.X, e.Y + Bounds.Y)
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Extern, "", ex.Message, ex.StackTrace)
        End Try

    End Sub

    ''' <summary>
    ''' Probes M_000..M_255 in section strType. Each entry has the format
    ''' "frameNo,type,column,row,label", and only entries whose frameNo equals this frame become
    ''' buttons. Each created button receives colours, fonts and metrics from its type's MOTOR_ keys
    ''' and is placed on a 1-based grid below the header. Buttons are numbered 0,1,2… in file order
    ''' through bnr, which is also their order in m_Btn.
    ''' </summary>
    Public Sub readButtonData(ByVal strType As String, ByVal strFile As String)

        Dim buf As New System.Text.StringBuilder("", 256)
        ' Number of characters copied. It is 0 when the key is missing or its value is empty.
        Dim result As Long
        Dim inr As Integer
        Dim bnr As Integer = 0

        For inr = 0 To MAX_MOTOR_NUM

            '--------------------------------------------
            'Motordaten auslesen, lesen/schreiben/test:
            '--------------------------------------------

            Dim buffer As String = "M_" & (inr).ToString(MOTOR_CAST)
            Dim splitMatrixButton() As String
            Dim strTyp As String
            Dim bx As Integer
            Dim by As Integer
            Dim btn As CustomControl1

            result = GetPrivateProfileString(strType, buffer, Nothing, buf, buf.Capacity, strFile)

            ' Missing keys are skipped silently; only present entries cost a parse.
            If result > 0 Then

                '--------------------------------------------
                'Buttondaten einlesen
                '--------------------------------------------

                Try
                    splitMatrixButton = buf.ToString.Split(",")

                    ' The section holds buttons for every frame, so entries belonging to other
                    ' frames are ignored here.
                    If m_iFrameNo = Convert.ToInt32(splitMatrixButton(0)) Then

                        strTyp = splitMatrixButton(1)
                        bx = Convert.ToInt32(splitMatrixButton(2))
                        by = Convert.ToInt32(splitMatrixButton(3))

                        '--------------------------------------------
                        'Button in FrameArray einfügen
                        '--------------------------------------------

                        Dim iTyp As Integer = CInt(strTyp)
                        btn = New CustomControl1   ' Button erzeugen
                        ' Adding the button to this frame's Controls makes its Location below
                        ' relative to the frame.
                        Controls.Add(btn)         ' und in Panel eintragen
                        ' Passes the zero-based frame index, the button's running number, its grid
                        ' cell, the label field and the INI slot number inr.
                        btn.init(bnr, m_iFrameNo - 1, bx, by, splitMatrixButton(4), inr, iTyp, False)

                        bnr = bnr + 1

                        '--------------------------------------------------------------------------
                        'Die restlichen Buttondaten einlesen
                        '--------------------------------------------------------------------------
                        'Farbdaten einlesen
                        '--------------------------------------------------------------------------

                        buffer = "MOTOR_COLOR_NORMAL_" & strTyp

                        result = GetPrivateProfileString(strType, buffer, Nothing, buf, buf.Capacity, strFile)

                        Try
                            'Farbe Normal einlesen
                            splitMatrixButton = buf.ToString.Split(",")
                            btn.setColorNorm(CInt(splitMatrixButton(0)), _
                                             CInt(splitMatrixButton(1)), _
                                             CInt(splitMatrixButton(2)))

                        Catch Ex As Exception
                            ' Overload that takes the three-element fallback array.
                            btn.setColorNorm(DEFAULT_BTN_COLOR_NORM)
                            Fehler.Meldung(Fehler.Art.Extern, "MotorIniFehler+", buffer, Ex.Message, Ex.StackTrace)
                        End Try

                        buffer = "MOTOR_COLOR_SEL_" & strTyp

                        result = GetPrivateProfileString(strType, buffer, Nothing, buf, buf.Capacity, strFile)

                        Try
                            'Farbe selektiert einlesen
                            splitMatrixButton = buf.ToString.Split(",")
                            btn.setColorSelected(CInt(splitMatrixButton(0)), _
                                                 CInt(splitMatrixButton(1)), _
                                                 CInt(splitMatrixButton(2)))
                        Catch Ex As Exception
                            btn.setColorSelected(DEFAULT_BTN_COLOR_SEL)
                            Fehler.Meldung(Fehler.Art.Extern, "MotorIniFehler+", buffer, Ex.Message, Ex.StackTrace)
                        End Try

                        buffer = "MOTOR_FONTS_" & strTyp

                        result = GetPrivateProfileString(strType, buffer, Nothing, buf, buf.Capacity, strFile)

                        Try
                            'Fonts einlesen
                            splitMatrixButton = buf.ToString.Split(",")
                            btn.setFonts(CInt(splitMatrixButton(0)), CInt(splitMatrixButton(1)))
                        Catch Ex As Exception
                            btn.setFonts(DEFAULT_BTN_FONT(0), DEFAULT_BTN_FONT(1))
                            Fehler.Meldung(Fehler.Art.Extern, "MotorIniFehler+", buffer, Ex.Message, Ex.StackTrace)
                        End Try

                        buffer = "MOTOR_TYP_" & strTyp

                        result = GetPrivateProfileString(strType, buffer, Nothing, buf, buf.Capacity, strFile)

                        Try
                            'Größe der Sonderbuttons einlesen

                            splitMatrixButton = buf.ToString.Split(",")

                            ' Overwrites the frame-wide metrics, so the last button's type decides
                            ' the frame size computed in init.
                            m_iBtnWidth = Convert.ToInt32(splitMatrixButton(0))
                            m_iBtnHeight = Convert.ToInt32(splitMatrixButton(1))
                            m_iSpaceWidth = Convert.ToInt32(splitMatrixButton(2))
                            m_iSpaceHeight = Convert.ToInt32(splitMatrixButton(3))

                            ' Only type 3 reads a fifth field; for other types m_iBtnRowHeigth
                            ' keeps its earlier value.
                            If strTyp = "3" Then
                                m_iBtnRowHeigth = Convert.ToInt32(splitMatrixButton(4))
                            End If

                        Catch Ex As Exception
                            m_iBtnWidth = DEFAULT_BTN_SIZE(0)
                            m_iBtnHeight = DEFAULT_BTN_SIZE(1)
                            m_iSpaceWidth = DEFAULT_BTN_SIZE(2)
                            m_iSpaceHeight = DEFAULT_BTN_SIZE(3)
                            m_iBtnRowHeigth = DEFAULT_BTN_SIZE(4)
                            Fehler.Meldung(Fehler.Art.Extern, "MotorIniFehler+", buffer, Ex.Message, Ex.StackTrace)
                        End Try

                        If strTyp = "3" Then
                            ' Type 3 covers rh+1 rows ending at row by. With w=65, sx=10, h=35,
                            ' sy=8, rh=2, bx=1, by=3 it gives x = -65+75 = 10, y = -35+43+30 = 38
                            ' and height 3*43-8 = 121. Its bottom is 159, the same as that of a
                            ' normal button in row 3.
                            btn.Location = New Point(-1 * m_iBtnWidth + bx * (m_iBtnWidth + m_iSpaceWidth), _
                                                    -1 * m_iBtnHeight + ((by - m_iBtnRowHeigth) * (m_iBtnHeight + m_iSpaceHeight)) + _
                                                    HEADER_HEIGHT)

                            btn.Size = New Size(m_iBtnWidth, _
                                                (m_iBtnRowHeigth + 1) * (m_iBtnHeight + m_iSpaceHeight) - m_iSpaceHeight)

                        ElseIf strTyp = "2" Then
                            ' Type 2 always starts at row 1, at y = -35+43+30 = 38, and is by rows
                            ' tall: by*43-8.
                            btn.Location = New Point(-1 * m_iBtnWidth + bx * (m_iBtnWidth + m_iSpaceWidth), _
                                                    -1 * m_iBtnHeight + 1 * (m_iBtnHeight + m_iSpaceHeight) + _
                                                    HEADER_HEIGHT)

                            btn.Size = New Size(m_iBtnWidth, _
                                                by * (m_iBtnHeight + m_iSpaceHeight) - m_iSpaceHeight)

                        Else
                            ' Normal buttons sit in one cell. Column 1 and row 1 give (10,38),
                            ' which leaves one gap on the left and one below the header.
                            btn.Location = New Point(-1 * m_iBtnWidth + bx * (m_iBtnWidth + m_iSpaceWidth), _
                                                    -1 * m_iBtnHeight + by * (m_iBtnHeight + m_iSpaceHeight) + _
                                                    HEADER_HEIGHT)

                            btn.Size = New Size(m_iBtnWidth, m_iBtnHeight)
                        End If

                        ' The name carries the INI slot number, not the running button number.
                        btn.Name = "ButtonArray" & inr.ToString

                        btn.Show()

                        ' ContextMenu_Popup indexes m_Btn by the source button's TabIndex, so that
                        ' lookup hits the right button only when TabIndex equals this list
                        ' position.
                        btn.ContextMenu = Me.m_ContextMenu
                        AddHandler btn.ContextMenu.Popup, AddressOf Me.ContextMenu_Popup
                        ' List position equals the bnr passed to init, because both grow together
                        ' only on this path.
                        m_Btn.Add(btn)

                    End If

                Catch Ex As Exception
                    ' A malformed main entry skips only this slot, and the scan continues with the
                    ' next key.
                    Fehler.Meldung(Fehler.Art.Extern, "MotorIniFehler+", buffer, Ex.Message, Ex.StackTrace)
                End Try

            End If

        Next


    End Sub

    ''' <summary>
    ''' Same process as readButtonData for P_00..P_09, marked as promo buttons in init. Colours and
    ''' fonts come from PROMO_ keys, while the metrics still come from the MOTOR_TYP_ keys. Each
    ''' accepted entry is also recorded in map under "P" plus the unpadded slot number, such as
    ''' "P3".
    ''' </summary>
    Public Sub readPromoButtonData(ByVal strType As String, ByVal strFile As String)

        Dim buf As New System.Text.StringBuilder("", 256)
        Dim result As Long
        Dim inr As Integer
        Dim bnr As Integer = 0

        For inr = 0 To MAX_PROMO_NUM

            '--------------------------------------------
            'Promodaten auslesen, lesen/schreiben/test:
            '--------------------------------------------

            Dim buffer As String = "P_" & (inr).ToString(PROMO_CAST)
            Dim splitMatrixButton() As String
            Dim strTyp As String
            Dim bx As Integer
            Dim by As Integer
            Dim btn As CustomControl1

            result = GetPrivateProfileString(strType, buffer, Nothing, buf, buf.Capacity, strFile)

            If result > 0 Then

                '--------------------------------------------
                'Buttondaten einlesen
                '--------------------------------------------

                Try

                    splitMatrixButton = buf.ToString.Split(",")

                    If m_iFrameNo = Convert.ToInt32(splitMatrixButton(0)) Then

                        strTyp = splitMatrixButton(1)
                        bx = Convert.ToInt32(splitMatrixButton(2))
                        by = Convert.ToInt32(splitMatrixButton(3))

                        'Schiebebuttonnummer = Frame-nummer + _ + SchiebeButton-Platz 

                        buffer = splitMatrixButton(4)
                        map.addToMap("P" & inr, splitMatrixButton(4))
                        ' CInt requires the label field to be an integer. Otherwise the outer
                        ' Catch skips this entry before any button is created.
                        buffer = map.W2P(CInt(buffer))

                        '--------------------------------------------
                        'Button in FrameArray einfügen
                        '--------------------------------------------

                        Dim iTyp As Integer = CInt(strTyp)
                        btn = New CustomControl1   ' Button erzeugen
                        Controls.Add(btn)         ' und in Panel eintragen
                        ' The final True marks the button as a promo button, in contrast to
                        ' readButtonData.
                        btn.init(bnr, m_iFrameNo - 1, bx, by, splitMatrixButton(4), inr, iTyp, True)

                        bnr = bnr + 1

                        '--------------------------------------------------------------------------
                        'Die restlichen Buttondaten einlesen
                        '--------------------------------------------------------------------------
                        'Farbdaten einlesen
                        '--------------------------------------------------------------------------

                        buffer = "PROMO_COLOR_NORMAL_" & strTyp

                        result = GetPrivateProfileString(strType, buffer, Nothing, buf, buf.Capacity, strFile)

                        Try
                            'Farbe Normal einlesen
                            splitMatrixButton = buf.ToString.Split(",")
                            btn.setColorNorm(CInt(splitMatrixButton(0)), _
                                             CInt(splitMatrixButton(1)), _
                                             CInt(splitMatrixButton(2)))

                        Catch Ex As Exception
                            btn.setColorNorm(DEFAULT_PROMOBTN_COLOR_NORM)
                            Fehler.Meldung(Fehler.Art.Extern, "MotorIniFehler+", buffer, Ex.Message, Ex.StackTrace)
                        End Try

                        buffer = "PROMO_COLOR_SEL_" & strTyp

                        result = GetPrivateProfileString(strType, buffer, Nothing, buf, buf.Capacity, strFile)

                        Try
                            'Farbe selektiert einlesen
                            splitMatrixButton = buf.ToString.Split(",")
                            btn.setColorSelected(CInt(splitMatrixButton(0)), _
                                                 CInt(splitMatrixButton(1)), _
                                                 CInt(splitMatrixButton(2)))
                        Catch Ex As Exception
                            btn.setColorSelected(DEFAULT_PROMOBTN_COLOR_SEL)
                            Fehler.Meldung(Fehler.Art.Extern, "MotorIniFehler+", buffer, Ex.Message, Ex.StackTrace)
                        End Try

                        buffer = "PROMO_FONTS_" & strTyp

                        result = GetPrivateProfileString(strType, buffer, Nothing, buf, buf.Capacity, strFile)

                        Try
                            'Fonts einlesen
                            splitMatrixButton = buf.ToString.Split(",")
                            btn.setFonts(CInt(splitMatrixButton(0)), CInt(splitMatrixButton(1)))
                        Catch Ex As Exception
                            btn.setFonts(DEFAULT_PROMOBTN_FONT(0), DEFAULT_BTN_FONT(1))
                            Fehler.Meldung(Fehler.Art.Extern, "MotorIniFehler+", buffer, Ex.Message, Ex.StackTrace)
                        End Try

                        ' Promo buttons share the MOTOR_TYP_ size entries with motor buttons of
                        ' the same type.
                        buffer = "MOTOR_TYP_" & strTyp

                        result = GetPrivateProfileString(strType, buffer, Nothing, buf, buf.Capacity, strFile)

                        Try
                            'Größe der Sonderbuttons einlesen

                            splitMatrixButton = buf.ToString.Split(",")

                            m_iBtnWidth = Convert.ToInt32(splitMatrixButton(0))
                            m_iBtnHeight = Convert.ToInt32(splitMatrixButton(1))
                            m_iSpaceWidth = Convert.ToInt32(splitMatrixButton(2))
                            m_iSpaceHeight = Convert.ToInt32(splitMatrixButton(3))

                            If strTyp = "3" Then
                                m_iBtnRowHeigth = Convert.ToInt32(splitMatrixButton(4))
                            End If

                        Catch Ex As Exception
                            m_iBtnWidth = DEFAULT_BTN_SIZE(0)
                            m_iBtnHeight = DEFAULT_BTN_SIZE(1)
                            m_iSpaceWidth = DEFAULT_BTN_SIZE(2)
                            m_iSpaceHeight = DEFAULT_BTN_SIZE(3)
                            m_iBtnRowHeigth = DEFAULT_BTN_SIZE(4)
                            Fehler.Meldung(Fehler.Art.Extern, "MotorIniFehler+", buffer, Ex.Message, Ex.StackTrace)
                        End Try

                        If strTyp = "3" Then
                            btn.Location = New Point(-1 * m_iBtnWidth + bx * (m_iBtnWidth + m_iSpaceWidth), _
                                                    -1 * m_iBtnHeight + ((by - m_iBtnRowHeigth) * (m_iBtnHeight + m_iSpaceHeight)) + _
                                                    HEADER_HEIGHT)

                            btn.Size = New Size(m_iBtnWidth, _
                                                (m_iBtnRowHeigth + 1) * (m_iBtnHeight + m_iSpaceHeight) - m_iSpaceHeight)

                        ElseIf strTyp = "2" Then
                            btn.Location = New Point(-1 * m_iBtnWidth + bx * (m_iBtnWidth + m_iSpaceWidth), _
                                                    -1 * m_iBtnHeight + 1 * (m_iBtnHeight + m_iSpaceHeight) + _
                                                    HEADER_HEIGHT)

                            btn.Size = New Size(m_iBtnWidth, _
                                                by * (m_iBtnHeight + m_iSpaceHeight) - m_iSpaceHeight)
                        Else
                            btn.Location = New Point(-1 * m_iBtnWidth + bx * (m_iBtnWidth + m_iSpaceWidth), _
                                                    -1 * m_iBtnHeight + by * (m_iBtnHeight + m_iSpaceHeight) + _
                                                    HEADER_HEIGHT)

                            btn.Size = New Size(m_iBtnWidth, m_iBtnHeight)
                        End If

                        btn.Name = "ButtonArray" & inr.ToString

                        btn.Show()

                        btn.ContextMenu = Me.m_ContextMenu
                        AddHandler btn.ContextMenu.Popup, AddressOf Me.ContextMenu_Popup
                        m_Btn.Add(btn)

                    End If

                Catch Ex As Exception
                    ' The reported key is whichever key the buffer variable last held when the
                    ' failure happened.
                    Fehler.Meldung(Fehler.Art.Extern, "MotorIniFehler+", buffer, Ex.Message, Ex.StackTrace)
                End Try

            End If

        Next


    End Sub

    ''' <summary>
    ''' Looks strEntry up in the section named by mod_Declare.CountryCode of motor.ini. It searches
    ''' the current directory first, then the application's startup folder. It returns "" when the
    ''' entry is missing and throws after reporting when neither file exists.
    ''' </summary>
    Function loadLanguage(ByVal strEntry As String) As String

        Dim buf As New System.Text.StringBuilder("", 256)
        Dim result As Long

        'Überprüfung, ob Ini-File im Projektverzeichnis vorhanden ist,
        'dort auslesen, ansonsten nachsehen, ob im Programmverzeichnis vorhanden
        Dim Pfad As String = INI_FILE
        ' Dir returns "" when no file matches the path.
        If Dir(INI_FILE) = "" Then
            ' With a startup path of C:\App this builds C:\\App\\.\\motor.ini; Windows accepts the
            ' doubled separators and the "." segment.
            Pfad = (Application.StartupPath & "\").Replace("\", "\\") & INI_FILE
            If Dir(Pfad) = "" Then
                Fehler.Meldung(Fehler.Art.Systemfehler, "KeineMotorIni")
                Throw New System.Exception("Error: File motor.ini not found.")
            End If
        End If
        result = GetPrivateProfileString(mod_Declare.CountryCode, strEntry, "", buf, buf.Capacity, Pfad)

        Return (buf.ToString)

    End Function

    ''' <summary>
    ''' Bottom-right corner of the frame in the parent's coordinates.
    ''' </summary>
    Public Function rightCorner() As Point
        Return New Point(Me.Location.X + Me.Size.Width, Me.Location.Y + Me.Size.Height)
    End Function

    Function btnCount() As Integer
        btnCount = m_Btn.Count
    End Function

    ''' <summary>
    ''' idx must lie in 0..btnCount()-1; the ArrayList throws otherwise.
    ''' </summary>
    Function btn(ByVal idx As Integer) As CustomControl1
        btn = CType(m_Btn(idx), CustomControl1)
    End Function

    Function isPromo() As Boolean
        Return m_bIsPromoFrame
    End Function

    Function CurrentShiftCorner() As Integer
        Return m_iCurrentShiftCorner
    End Function

    Function LastShiftCorner() As Integer
        Return m_iLastShiftCorner
    End Function

    ''' <summary>
    ''' SourceControl is the button that was right-clicked. Its TabIndex is used as the index into
    ''' m_Btn, and that button is marked selected before the menu appears. A failed cast or index is
    ''' reported rather than thrown.
    ''' </summary>
    Private Sub ContextMenu_Popup(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            btn(CType(CType(sender, System.Windows.Forms.ContextMenu).SourceControl, CustomControl1).TabIndex).Selected(True)
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Extern, "MausKlickFehler", ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' A plain click makes the button the anchor and clears the end. A Shift click only moves the
    ''' end, so the anchor is kept: clicking 4 gives (4,-1), then Shift-clicking 9 gives (4,9), then
    ''' Shift-clicking 2 gives (4,2).
    ''' </summary>
    Sub updateShiftCorners(ByVal ButtonNr As Integer, ByVal ShiftPressed As Boolean)
        If Not ShiftPressed Then
            m_iCurrentShiftCorner = ButtonNr
            m_iLastShiftCorner = -1
        Else
            m_iLastShiftCorner = ButtonNr
        End If
    End Sub

End Class
