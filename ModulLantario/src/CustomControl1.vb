' Implements one cell of a grid as a custom WinForms control. The cell holds a base selection with
' added selections, promo selections and a list of two-digit motor codes. It paints a border, a
' fill and a selection label whose font shrinks to fit, with the motor code in the lower right
' corner. Mouse input is passed to the grandparent ZuordnungFSSUE in its coordinates, and it draws
' that parent's drag rectangle. init must run once the control sits inside an MFrame within a
' ZuordnungFSSUE, and colours and font sizes must be set before the first paint. Most list changes
' are followed by Grossvater.change_Motorcolumn and a repaint.
Imports BasisModul.Globals
Imports BasisModul
Imports FehlerMeldung
Imports ModulLantario.mod_Declare

Partial Public Class CustomControl1
    Inherits Control

    ''' <summary>
    ''' Top offset in pixels of the selection label; the motor text is placed from the bottom edge
    ''' instead.
    ''' </summary>
    Const TEXT_MOTOR_Y As Integer = 3&
    ''' <summary>
    ''' Lower bound for the shrink loop in OnPaint; steps of 2 can still end below it, e.g. 11 → 9 →
    ''' 7 → 5.
    ''' </summary>
    Const MIN_FONTSIZE As Integer = 6
    ''' <summary>
    ''' Step width in setMotorList, since each motor code in a packed value takes two characters.
    ''' </summary>
    Const MOTOR_DIGITS As Integer = 2
    ''' <summary>
    ''' Format pattern for Integer.ToString that pads to two digits, so 7 becomes "07" and 123 stays
    ''' "123".
    ''' </summary>
    Const MOTOR_CAST As String = "00"
    Const MOTOR_NULL As String = "00"

    ''' <summary>
    ''' True for a non-promo cell whose motor is 0; paints the cell text dark gray and makes the
    ''' tooltip show "-".
    ''' </summary>
    Private m_bDisabledMotor As Boolean
    Private m_bSelected As Boolean
    Private m_bHighlighted As Boolean
    Private m_bIsPromo As Boolean
    ''' <summary>
    ''' Default motor as formatted text; resetSelections and addRemoveEnable rebuild m_strMotors
    ''' from it.
    ''' </summary>
    Private m_strMotor As String
    Private m_iMotorType As Integer
    ''' <summary>
    ''' Base selection; several methods reset m_strSelections to this single entry.
    ''' </summary>
    Private m_strWahl As String
    Private m_strSelections As New ArrayList
    Private m_strPromoSelections As New ArrayList
    Private m_strMotors As New ArrayList
    Private m_iId As Integer
    ''' <summary>
    ''' Frame number passed with m_iId to every Grossvater callback so the grandparent can find this
    ''' cell.
    ''' </summary>
    Private m_ParentFrame As Integer

    Private WithEvents m_ToolTip As New ToolTip

    Private m_iPosX As Integer
    Private m_iPosY As Integer

    Private m_iFontSizeSelection As Integer
    Private m_iFontSizeMotor As Integer

    ''' <summary>
    ''' RGB components for Color.FromArgb; until set they are 0, giving black. Values outside 0–255
    ''' make painting fail into the error handler.
    ''' </summary>
    Private m_iColorNorm(2) As Integer
    Private m_iColorSel(2) As Integer

    ''' <summary>
    ''' Set in init from the Parent chain; painting and mouse handling read this cell's offsets from
    ''' these parents.
    ''' </summary>
    Private Vater As MFrame
    Private Grossvater As ZuordnungFSSUE
    Private map As New W2P_map

    Public Overloads Sub init(ByVal id As Integer, ByVal parent As Integer, ByVal posX As Integer, _
                    ByVal posY As Integer, ByVal sel As String, ByVal mot As Integer, ByVal mType As Integer, _
                    ByVal promo As Boolean)

        ' If the parent is not an MFrame the cast throws; with no parent, Vater is Nothing and the
        ' next line throws.
        Vater = CType(Me.Parent, MFrame)            'Achtung Cast !!!!
        Grossvater = CType(Vater.Parent, ZuordnungFSSUE)

        DoubleBuffered = True
        InitializeComponent()

        m_iId = id
        m_ParentFrame = parent
        m_iPosX = posX
        m_iPosY = posY

        m_strWahl = sel
        m_strSelections.Clear()
        m_strSelections.Add(sel)
        m_strPromoSelections.Clear()

        ' Only the displayed default motor; the motor list below stays empty for promo cells.
        m_strMotor = mot.ToString(MOTOR_CAST)
        m_iMotorType = mType

        m_strMotors.Clear()
        If Not promo Then
            m_strMotors.Add(mot.ToString(MOTOR_CAST))
        End If

        ' A zero motor disables only non-promo cells; promo cells start enabled.
        If mot = 0 And promo = False Then
            m_bDisabledMotor = True
        Else
            m_bDisabledMotor = False
        End If

        m_bSelected = False
        m_bHighlighted = False
        m_bIsPromo = promo
    End Sub


    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        Try
            MyBase.OnPaint(e)

            ' jeweils einen Pen oder Brush instanzieren...
            Dim GraphPen As Pen = New Pen(Color.Black)
            Dim GraphBrush As New SolidBrush(Color.FromArgb(m_iColorNorm(0), m_iColorNorm(1), m_iColorNorm(2)))
            Dim GraphBrushSel As New SolidBrush(Color.FromArgb(m_iColorSel(0), m_iColorSel(1), m_iColorSel(2)))
            Dim GraphHatchBrush As New Drawing2D.HatchBrush(Drawing2D.HatchStyle.DiagonalCross, Color.Chocolate, Color.LightGray)

            ' Fonts....
            Dim FontNormal As New Font("Arial", m_iFontSizeMotor)
            Dim FontSelected As New Font("Arial", m_iFontSizeSelection, FontStyle.Bold)
            Dim FontFinal As Font

            ' wider fontSizes?
            Dim iFontSizeLocal As Integer = m_iFontSizeSelection
            ' MotorPostfix...
            Dim tmpTextMotor As String = m_strMotor

            ' A highlighted cell gets a white border instead of black.
            If m_bHighlighted Then
                GraphPen.Dispose()
                GraphPen = New Pen(Color.White)
            End If

            Dim e0 As Graphics = e.Graphics

            With e0
                ' The border runs along Width-1 and Height-1 because pixel coordinates start at 0.
                .DrawLine(GraphPen, 0, 0, Width - 1, 0)
                .DrawLine(GraphPen, Width - 1, 0, Width - 1, Height - 1)
                .DrawLine(GraphPen, Width - 1, Height - 1, 0, Height - 1)
                .DrawLine(GraphPen, 0, Height - 1, 0, 0)

                If m_bSelected Then
                    ' The fill is inset by one pixel so it leaves the border visible.
                    .FillRectangle(GraphBrushSel, 1, 1, Width - 2, Height - 2)
                Else
                    .FillRectangle(GraphBrush, 1, 1, Width - 2, Height - 2)
                End If

                ' One selection is shown through map.W2P. Two are shown as "12,14". Three or more
                ' show only the ends, as "12..18". An empty list leaves the label empty.
                Dim WahlKonZei As String = ""
                If m_strSelections.Count = 1 Then
                    WahlKonZei = map.W2P(CInt(m_strSelections(0)))
                ElseIf m_strSelections.Count = 2 Then
                    WahlKonZei = CStr(m_strSelections(0)) & "," & CStr(m_strSelections(1))
                ElseIf m_strSelections.Count > 2 Then
                    WahlKonZei = CStr(m_strSelections(0)) & ".." & CStr(m_strSelections(m_strSelections.Count - 1))
                End If

                Dim TextImage As SizeF
                TextImage = .MeasureString(String.Format("{0}", WahlKonZei), FontSelected)

                ' Shrinks the bold label font by 2 until the text fits the control width or the
                ' floor is reached; e.g. size 12 on a narrow cell tries 10, 8, then stops at 6.
                While TextImage.Width > Width And iFontSizeLocal > MIN_FONTSIZE
                    iFontSizeLocal -= 2
                    Using FontTest As New Font("Arial", iFontSizeLocal, FontStyle.Bold)
                        TextImage = .MeasureString(String.Format("{0}", WahlKonZei), FontTest)
                    End Using
                End While

                FontFinal = New Font("Arial", iFontSizeLocal, FontStyle.Bold)

                ' Promo cells show no motor code.
                If m_bIsPromo Then tmpTextMotor = ""

                ' Measured so the motor text can be right-aligned at Width minus its width and sit
                ' on the bottom edge.
                TextImage = .MeasureString(String.Format("{0}", System.Convert.ToString(tmpTextMotor)), FontNormal)

                If m_bDisabledMotor Then
                    .DrawString(String.Format("{0}", WahlKonZei), FontFinal, Brushes.DarkGray, 4, TEXT_MOTOR_Y)
                    .DrawString(String.Format("{0}", System.Convert.ToString(tmpTextMotor)), FontNormal, Brushes.DarkGray, Width - TextImage.Width, Height - FontNormal.Height)
                Else
                    .DrawString(String.Format("{0}", WahlKonZei), FontFinal, Brushes.Red, 4, TEXT_MOTOR_Y)
                    .DrawString(String.Format("{0}", System.Convert.ToString(tmpTextMotor)), FontNormal, Brushes.Black, Width - TextImage.Width, Height - FontNormal.Height)
                End If

            End With

            ' Grossvater stores the mouse-down and current drag positions in its own coordinates;
            ' subtracting the MFrame and cell offsets gives local ones, e.g. 150 − 100 − 30 = 20.
            ' Each cell draws its clipped part of the shared rectangle.
            If Grossvater.LeftMouseButtonPressed Then
                Dim BoxVaterLeft As Integer = Grossvater.MouseDownXPos - Vater.Bounds.X - Bounds.X
                Dim BoxVaterRight As Integer = Grossvater.MouseActXPos - Vater.Bounds.X - Bounds.X
                Dim BoxVaterTop As Integer = Grossvater.MouseDownYPos - Vater.Bounds.Y - Bounds.Y
                Dim BoxVaterBottom As Integer = Grossvater.MouseActYPos - Vater.Bounds.Y - Bounds.Y

                GraphPen.Dispose()
                GraphPen = New Pen(Color.Gray)
                GraphPen.DashStyle = Drawing2D.DashStyle.Dash

                e0.DrawLine(GraphPen, BoxVaterLeft, BoxVaterTop, BoxVaterLeft, BoxVaterBottom)
                e0.DrawLine(GraphPen, BoxVaterRight, BoxVaterTop, BoxVaterRight, BoxVaterBottom)
                e0.DrawLine(GraphPen, BoxVaterLeft, BoxVaterTop, BoxVaterRight, BoxVaterTop)
                e0.DrawLine(GraphPen, BoxVaterLeft, BoxVaterBottom, BoxVaterRight, BoxVaterBottom)
            End If

            ' All pens, brushes and fonts are created anew on each paint and released here.
            GraphPen.Dispose()
            GraphBrush.Dispose()
            GraphBrushSel.Dispose()
            GraphHatchBrush.Dispose()
            FontNormal.Dispose()
            FontSelected.Dispose()
            FontFinal.Dispose()

        Catch ex As Exception
            ' Paint errors are reported through Fehler.Meldung instead of propagating out of the
            ' paint event.
            Fehler.Meldung(Fehler.Art.Behebar, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' checked
    ''' </summary>
    Public Function [checked]() As Boolean
        [checked] = m_bSelected
    End Function

    ''' <summary>
    ''' disabled
    ''' </summary>
    Public Function disabled() As Boolean
        disabled = m_bDisabledMotor
    End Function

    Public Function isPromo() As Boolean
        Return m_bIsPromo
    End Function

    ''' <summary>
    ''' id
    ''' </summary>
    Public Function id() As Integer
        id = m_iId
    End Function

    Public Function getParentFrame() As Integer
        getParentFrame = m_ParentFrame
    End Function

    ''' <summary>
    ''' motor
    ''' </summary>
    Public Function motor() As String
        motor = m_strMotor
    End Function

    ''' <summary>
    ''' motorType
    ''' </summary>
    Public Function motorType() As Integer
        motorType = m_iMotorType
    End Function

    ''' <summary>
    ''' posX
    ''' </summary>
    Public Function posX() As Integer
        posX = m_iPosX
    End Function

    ''' <summary>
    ''' posY
    ''' </summary>
    Public Function posY() As Integer
        Return m_iPosY
    End Function

    Public Function selection() As String
        Return m_strWahl
    End Function

    ''' <summary>
    ''' Returns the live list, not a copy, so a caller's changes show on the next paint.
    ''' </summary>
    Public Function selectionAll() As ArrayList
        selectionAll = m_strSelections
    End Function

    ''' <summary>
    ''' Returns the live promo list, so caller changes affect the tooltip directly.
    ''' </summary>
    Public Function selectionPromo() As ArrayList
        Return m_strPromoSelections
    End Function

    ''' <summary>
    ''' motorList
    ''' </summary>
    Public Function motorList() As String
        Dim i As Integer
        Dim tmpString As String = ""

        ' Builds "07,12" from "07" and "12": every entry gets a leading comma, and the first comma
        ' is cut off. An empty list gives an empty string.
        If m_strMotors.Count = 0 Then Return ""

        For i = 0 To m_strMotors.Count - 1
            tmpString += "," & m_strMotors(i).ToString
        Next
        Return tmpString.Remove(0, 1)
    End Function

    ''' <summary>
    ''' Stores the caller's array reference, so later changes to that array recolour the cell; it
    ''' needs at least three elements.
    ''' </summary>
    Public Sub setColorNorm(ByVal iColor() As Int32)
        m_iColorNorm = iColor
    End Sub

    ''' <summary>
    ''' Writes into whichever array is held, which may be one passed earlier to the array overload.
    ''' </summary>
    Public Sub setColorNorm(ByVal iColor_R As Int32, ByVal iColor_G As Int32, ByVal iColor_B As Int32)
        m_iColorNorm(0) = iColor_R
        m_iColorNorm(1) = iColor_G
        m_iColorNorm(2) = iColor_B
    End Sub

    Public Sub setColorSelected(ByVal iColor() As Int32)
        m_iColorSel = iColor
    End Sub

    Public Sub setColorSelected(ByVal iColor_R As Int32, ByVal iColor_G As Int32, ByVal iColor_B As Int32)
        m_iColorSel(0) = iColor_R
        m_iColorSel(1) = iColor_G
        m_iColorSel(2) = iColor_B
    End Sub

    ''' <summary>
    ''' The sizes are only read during painting; the selection size is the start value for the
    ''' shrink loop.
    ''' </summary>
    Public Sub setFonts(ByVal iSel As Integer, ByVal iMotor As Integer)
        m_iFontSizeSelection = iSel
        m_iFontSizeMotor = iMotor
    End Sub

    Public Sub setId(ByVal iId As Integer)
        m_iId = iId
    End Sub

    ''' <summary>
    ''' setMotor
    ''' </summary>
    Public Sub setMotor(ByVal iMotor As Integer)
        ' Changes only the displayed default, not m_strMotors.
        m_strMotor = iMotor.ToString(MOTOR_CAST)
        ' Equivalent to (iMotor = 0) And Not m_bIsPromo, e.g. 0 on a non-promo cell disables and 0
        ' on a promo cell does not.
        m_bDisabledMotor = Not (Not (iMotor = 0) Or m_bIsPromo)
    End Sub

    Public Sub setMotorType(ByVal iType As Integer)
        m_iMotorType = iType
    End Sub

    Public Sub setPosX(ByVal iPos As Integer)
        m_iPosX = iPos
    End Sub

    Public Sub setPosY(ByVal iPos As Integer)
        m_iPosY = iPos
    End Sub

    ''' <summary>
    ''' Unless the grandparent flag is set: a non-empty list whose first entry parses as non-zero
    ''' replaces the selections with a shallow copy; a first entry of 0 keeps them; an empty list
    ''' disables the cell.
    ''' </summary>
    Public Sub setSelection(ByVal MoWa As ArrayList)
        If Not Grossvater.dontUseMotorValuesTheyAreBrokenDefaults Then
            If MoWa.Count Then
                If CInt(MoWa(0)) Then
                    m_strSelections = MoWa.Clone()
                End If
                Refresh()
            Else
                m_bDisabledMotor = True
                Refresh()
            End If
            Exit Sub
        End If


        ' With the flag set, the selections fall back to the base selection without a repaint.
        m_strSelections.Clear()
        m_strSelections.Add(m_strWahl)
    End Sub

    Public Sub Selected(ByVal newValue As Boolean)
        m_bSelected = newValue
        ' Selecting or deselecting always clears the highlight.
        m_bHighlighted = False
        Refresh()
    End Sub

    Public Sub setParentFrame(ByVal m_iFrameNo As Integer)
        m_ParentFrame = m_iFrameNo
    End Sub

    Public Sub highlight(ByVal bVal As Boolean)
        m_bHighlighted = bVal
        Refresh()
    End Sub


    ' Resets motor to default and deselects item
    Public Sub resetSelections(ByVal preserveRemove As Boolean)
        m_strSelections.Clear()
        m_strSelections.Add(m_strWahl)
        m_strMotors.Clear()

        If Not m_bIsPromo Then
            m_strMotors.Add(m_strMotor)
        End If

        m_bSelected = False
        ' Called after the lists are rebuilt and the cell is deselected.
        Grossvater.change_Motorcolumn(m_ParentFrame, m_iId, m_bIsPromo)

        If Not preserveRemove And Not m_bIsPromo Then
            m_bDisabledMotor = False
        End If

        m_bHighlighted = False
        Refresh()
    End Sub

    Public Sub clearPromoSelection()
        m_strPromoSelections.Clear()
    End Sub

    Public Sub addSelection(ByVal strWahl As String)
        ' Duplicates are not checked; insertion order decides which entries the "first..last"
        ' label shows.
        m_strSelections.Add(strWahl)
        Refresh()
    End Sub

    Public Sub addPromoSelection(ByVal strPromo As String)
        ' No repaint, because promo selections appear only in the tooltip.
        m_strPromoSelections.Add(strPromo)
    End Sub

    ''' <summary>
    ''' addMotor
    ''' </summary>
    Public Sub addMotor(ByVal iMotor As Integer)
        ' Duplicates are kept and no repaint follows.
        m_strMotors.Add(iMotor.ToString(MOTOR_CAST))
        Grossvater.change_Motorcolumn(m_ParentFrame, m_iId, m_bIsPromo)
    End Sub

    ''' <summary>
    ''' EINMAL Motor, Motor ggf. ohne
    ''' </summary>
    Public Sub setMotorList(ByVal Motorliste As DataObj)
        m_strMotors.Clear()

        ' VB compares a String with Nothing as if it were "", so an empty value also takes the
        ' fallback branch. The packed string is split into two-character codes, e.g. "0712" gives
        ' "07" and "12".
        If Not (Motorliste.m_strValue = Nothing) And (Motorliste.m_bAvailable Or Motorliste.m_bModified) And Not Grossvater.dontUseMotorValuesTheyAreBrokenDefaults Then
            Dim i As Integer
            ' The loop length comes from m_strValue while the changed value may be the one cut, so
            ' both must hold enough characters; an odd length makes Substring throw.
            For i = 0 To Motorliste.m_strValue.Length - 1 Step MOTOR_DIGITS
                If Motorliste.m_bChangeValue Then
                    m_strMotors.Add(Motorliste.m_strChangedValue.Substring(i, 2))
                Else
                    m_strMotors.Add(Motorliste.m_strValue.Substring(i, 2))
                End If
            Next
        Else
            ' Fallback: a non-promo cell keeps only its default motor, a promo cell is compared
            ' against "00".
            If Not m_bIsPromo Then
                m_strMotors.Add(m_strMotor)
                DataCompare(Motorliste, CStr(m_strMotors(0)))
            Else
                DataCompare(Motorliste, 0.ToString(MOTOR_CAST))
            End If
        End If
        Refresh()
    End Sub

    ''' <summary>
    ''' Selected cells take shallow copies of the group lists, so later edits to those lists do not
    ''' reach this cell; unselected cells have the group entries removed instead.
    ''' </summary>
    Public Sub applyCrossFrame_SPC(ByVal groupSelections As ArrayList, ByVal groupMotors As ArrayList)
        If m_bSelected Then

            ' kopieren notwendig weil der referenztyp beim declarieren eingetragen wurde (daher kopieren)
            m_strSelections = groupSelections.Clone()
            m_strMotors = groupMotors.Clone()

            m_bSelected = False
            m_bHighlighted = False
            m_bDisabledMotor = False

            Grossvater.change_Motorcolumn(m_ParentFrame, m_iId, m_bIsPromo)
            Refresh()
        Else
            checkObsoleteLinks(groupMotors, groupSelections)
        End If
    End Sub

    ''' <summary>
    ''' Removes the group entries from every cell first, then selected cells add them back once,
    ''' leaving no duplicates there and none in unselected cells.
    ''' </summary>
    Public Sub applyPromo_Click_n(ByVal groupPromoSelections As ArrayList)
        Dim i As Integer
        For i = 0 To groupPromoSelections.Count - 1
            m_strPromoSelections.Remove(groupPromoSelections(i))
        Next
        If m_bSelected Then
            m_strPromoSelections.AddRange(groupPromoSelections)
            m_bSelected = False
            m_bDisabledMotor = False
        End If
        m_bHighlighted = False
        Refresh()
    End Sub

    ''' <summary>
    ''' Replaces the motor list whether or not the cell is selected; an empty list leaves the
    ''' disabled flag as it was.
    ''' </summary>
    Public Sub applyPromo_Click_p(ByVal groupMotors As ArrayList)
        m_strMotors = groupMotors.Clone()
        Grossvater.change_Motorcolumn(m_ParentFrame, m_iId, m_bIsPromo)
        m_bSelected = False
        m_bHighlighted = False
        If m_strMotors.Count Then
            m_bDisabledMotor = False
        End If
        Refresh()
    End Sub

    Public Sub checkObsoleteLinks(ByVal groupMotors As ArrayList, ByVal groupSelections As ArrayList)
        m_bHighlighted = False

        ' Nothing is removed unless both lists have entries. ArrayList.Remove drops only the first
        ' match, e.g. "12","14","12" minus "12" gives "14","12".
        If groupMotors.Count > 0 And groupSelections.Count > 0 Then
            Dim i As Integer

            For i = 0 To groupSelections.Count - 1
                m_strSelections.Remove(groupSelections(i))
            Next
            For i = 0 To groupMotors.Count - 1
                m_strMotors.Remove(groupMotors(i))
            Next
            Grossvater.change_Motorcolumn(m_ParentFrame, m_iId, m_bIsPromo)
        End If

        Refresh()
    End Sub

    ''' <summary>
    ''' addRemoveEnable
    ''' </summary>
    Public Sub addRemoveEnable()
        m_bDisabledMotor = Not m_bDisabledMotor
        m_bSelected = False
        m_strMotors.Clear()

        If Not m_bIsPromo Then
            If m_bDisabledMotor Then
                m_strMotors.Add(0.ToString(MOTOR_CAST))
            Else
                m_strMotors.Add(m_strMotor)
            End If
        End If

        m_bHighlighted = False

        m_strSelections.Clear()
        m_strSelections.Add(m_strWahl)

        m_strPromoSelections.Clear()
        Grossvater.change_Motorcolumn(m_ParentFrame, m_iId, m_bIsPromo)
        Refresh()

    End Sub

    ''' <summary>
    ''' DisableMotor
    ''' </summary>
    Public Sub DisableMotor()
        m_bDisabledMotor = True
        m_strMotors.Add(0.ToString(MOTOR_CAST))
        m_strSelections.Clear()
        m_strSelections.Add(m_strWahl)
        m_strPromoSelections.Clear()
    End Sub

    Protected Overrides Sub OnMouseDown(ByVal e As System.Windows.Forms.MouseEventArgs)

        Try

            If e.Button = Windows.Forms.MouseButtons.Left Then
                ' Adds the cell and MFrame offsets to reach the grandparent's coordinates, the
                ' reverse of the step in OnPaint; e.g. 5 + 30 + 100 = 135.
                Grossvater.MouseDownSelect(e.X + Bounds.X + Vater.Bounds.X, e.Y + Bounds.Y + Vater.Bounds.Y)
            End If

            ' Repaints after any button, not only the left one.
            Refresh()
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Behebar, "MausKlickFehler", ex.Message, ex.StackTrace)
        End Try
    End Sub

    Protected Overrides Sub OnMouseUp(ByVal e As System.Windows.Forms.MouseEventArgs)
        Try
            If e.Button = Windows.Forms.MouseButtons.Left Then
                Grossvater.ProcessMouseSelect(e.X + Bounds.X + Vater.Bounds.X, e.Y + Bounds.Y + Vater.Bounds.Y)
            End If
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Behebar, "MausKlickFehler", ex.Message, ex.StackTrace)
        End Try
    End Sub

    Protected Overrides Sub OnMouseMove(ByVal e As System.Windows.Forms.MouseEventArgs)
        Try
            If e.Button = Windows.Forms.MouseButtons.Left Then
                ' Mouse moves are forwarded only while the left button is held, which is when the
                ' drag rectangle is updated.
                Grossvater.MouseMoved(e.X + Bounds.X + Vater.Bounds.X, e.Y + Bounds.Y + Vater.Bounds.Y)
            End If
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Behebar, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    Protected Overrides Sub OnMouseEnter(ByVal e As System.EventArgs)
        Try
            Dim i As Integer

            ' Label texts for the tooltip come from ZuordnungFSSUE's resources.
            Dim MFresources As New Resources.ResourceManager(GetType(ZuordnungFSSUE))

            Dim s_Wahl As String = ""
            Dim s_Motor As String = ""
            Dim s_PromoWahl As String = ""

            ' With Shift held or Caps Lock on, the grandparent supplies the whole tooltip text.
            If My.Computer.Keyboard.ShiftKeyDown Or My.Computer.Keyboard.CapsLock Then
                s_Wahl = Grossvater.SetShftToolTip(m_ParentFrame, m_iId, m_bIsPromo)
                Me.m_ToolTip.SetToolTip(Me, String.Format("{0}", s_Wahl))
            Else

                Dim WahlLines As String = ""
                For i = 0 To m_strSelections.Count - 1
                    WahlLines &= m_strSelections(i) & ", "
                Next
                If Not WahlLines = String.Empty Then
                    ' Removes the trailing ", " left by the loop.
                    WahlLines = WahlLines.Remove(WahlLines.Length - 2, 2)
                End If

                Dim PromoLines As String = ""
                For i = 0 To m_strPromoSelections.Count - 1
                    PromoLines &= "," & CStr(m_strPromoSelections(i))
                Next
                ' The promo line appears only when there are promo selections; its entries are
                ' joined by a comma with no space.
                If Not PromoLines = "" Then
                    PromoLines = PromoLines.Remove(0, 1)
                    s_PromoWahl = MFresources.GetString("PromoWahlen") & ": " & PromoLines & vbCrLf
                End If

                Dim MotorLines As String = ""
                For i = 0 To m_strMotors.Count - 1
                    MotorLines &= m_strMotors(i) & ", "
                Next
                If Not MotorLines = String.Empty Then
                    MotorLines = MotorLines.Remove(MotorLines.Length - 2, 2)
                End If
                ' A disabled cell shows "-" for both lines; a promo cell puts its mapped base
                ' selection before the list.
                If Not m_bDisabledMotor Then
                    If Not m_bIsPromo Then
                        s_Wahl = MFresources.GetString("Wahl") & ": " & WahlLines & vbCrLf
                        s_Motor = MFresources.GetString("MotorListe") & ": " & MotorLines
                    Else
                        s_Wahl = MFresources.GetString("Wahl") & ": " & map.W2P(CInt(m_strWahl)) & " " & WahlLines & vbCrLf
                        s_Motor = MFresources.GetString("MotorListe") & ": - " & MotorLines
                    End If
                Else
                    s_Wahl = MFresources.GetString("Wahl") & ": " & "-" & vbCrLf
                    s_Motor = MFresources.GetString("MotorListe") & ": " & "-"
                End If

                Me.m_ToolTip.SetToolTip(Me, String.Format("{0}", s_Wahl & s_PromoWahl & s_Motor))
            End If
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Behebar, "MausUeberFehler", ex.Message, ex.StackTrace)
        End Try
    End Sub

End Class
