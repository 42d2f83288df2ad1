' Implements rubber-band selection and tooltip text for this control's buttons. A left press
' records start and current points and sets LeftMouseButtonPressed; each left-drag move updates
' the current point and repaints, so the Paint handler draws a dashed gray rectangle while that
' flag is set. Release clears the flag, orders the corners and selects each unchecked button of
' m_Frame and p_Frame whose frame-offset bounds overlap the rectangle, unless the rectangle lies
' strictly inside it. SetShftToolTip turns a frame and button number into a grid row by adding the
' button counts of earlier frames, promo frames starting from m_iIndexOfFirstPromo.
Partial Public Class ZuordnungFSSUE
    Inherits System.Windows.Forms.UserControl

#Region "Declarations"
#End Region

#Region "Objects"

    Private m_iIndexOfFirstPromo As Integer

    Public MouseDownXPos, MouseDownYPos, MouseActXPos, MouseActYPos As Integer
    Public LeftMouseButtonPressed As Boolean

#End Region

#Region "toolTip From Btn Nr for Read and Write Action"
    Public Function SetShftToolTip(ByVal Frm_Nr As Integer, _
                                    ByVal Btn_Nr As Integer, _
                                    ByVal IsPromo As Boolean) As String

        Dim i As Integer
        Dim ShiftBtn As Integer = Btn_Nr

        If (Not IsPromo) Then
            For i = 0 To (Frm_Nr - 1)
                ShiftBtn += m_Frame(i).btnCount
            Next i
        Else
            ShiftBtn += m_iIndexOfFirstPromo
            Frm_Nr -= m_Frame.Count

            For i = 0 To (Frm_Nr - 1)
                ShiftBtn += p_Frame(i).btnCount
            Next i
        End If

        Return resources.GetString("Bezeichnung") & ": " & Me.dgvPriceWahl.Item(2, ShiftBtn).Value & vbCrLf & _
                resources.GetString("Preis") & ": " & Me.dgvPriceWahl.Item(1, ShiftBtn).Value & " " & m_strCurrencySign
    End Function

    Private Function strSperren(ByVal Row As Integer) As String
        Dim strOutput As String = "{0}{1}{2}{3}{4}{5}{6}{7}"
        Dim Flagwerte(7) As Object
        Flagwerte(0) = Convert.ToInt16(Me.dgvPriceWahl.Item(6, Row).Value)
        Flagwerte(1) = Convert.ToInt16(Me.dgvPriceWahl.Item(7, Row).Value)
        Flagwerte(2) = Convert.ToInt16(Me.dgvPriceWahl.Item(8, Row).Value)
        Flagwerte(3) = Convert.ToInt16(Me.dgvPriceWahl.Item(9, Row).Value)
        Flagwerte(4) = Convert.ToInt16(Me.dgvPriceWahl.Item(COLUMN_FLAG5, Row).Value)
        Flagwerte(5) = Convert.ToInt16(Me.dgvPriceWahl.Item(COLUMN_FLAG6, Row).Value)
        Flagwerte(6) = Convert.ToInt16(Me.dgvPriceWahl.Item(COLUMN_FLAG7, Row).Value)
        Flagwerte(7) = Convert.ToInt16(Me.dgvPriceWahl.Item(COLUMN_FLAG8, Row).Value)
        Return String.Format(strOutput, Flagwerte)
    End Function
#End Region

#Region "MOUSE EVENT"

    Protected Overrides Sub OnMouseDown(ByVal e As System.Windows.Forms.MouseEventArgs)
        Try
            If (e.Button = Windows.Forms.MouseButtons.Left) Then MouseDownSelect(e.X, e.Y)
        Catch ex As Exception
            FehlerMeldung.Fehler.Meldung(FehlerMeldung.Fehler.Art.Info, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    Public Sub MouseDownSelect(ByVal XPos As Integer, ByVal YPos As Integer)
        LeftMouseButtonPressed = True
        MouseDownXPos = XPos
        MouseDownYPos = YPos
        MouseActXPos = XPos
        MouseActYPos = YPos
    End Sub

    Protected Overrides Sub OnMouseUp(ByVal e As System.Windows.Forms.MouseEventArgs)
        Try
            If (e.Button = Windows.Forms.MouseButtons.Left) Then ProcessMouseSelect(e.X, e.Y)
        Catch ex As Exception
            FehlerMeldung.Fehler.Meldung(FehlerMeldung.Fehler.Art.Info, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    Protected Overrides Sub OnMouseMove(ByVal e As System.Windows.Forms.MouseEventArgs)
        Try
            If (e.Button = Windows.Forms.MouseButtons.Left) Then MouseMoved(e.X, e.Y)
        Catch ex As Exception
            FehlerMeldung.Fehler.Meldung(FehlerMeldung.Fehler.Art.Info, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    Public Sub MouseMoved(ByVal XPos As Integer, ByVal YPos As Integer)
        MouseActXPos = XPos
        MouseActYPos = YPos
        Me.Refresh()
    End Sub

    Public Sub ProcessMouseSelect(ByVal MouseUpXPos As Integer, ByVal MouseUpYPos As Integer)
        Dim tempXPos, tempBtnXPos, tempBtnXPos1, tempYPos, tempBtnYPos, tempBtnHight As Integer
        Dim j As Integer
        Dim MinimumX, MaximumX, MinimumY, MaximumY As Integer
        Dim indexFrame As Integer

        LeftMouseButtonPressed = False
        If (MouseUpXPos < MouseDownXPos) Then
            MinimumX = MouseUpXPos
            MaximumX = MouseDownXPos
        Else
            MinimumX = MouseDownXPos
            MaximumX = MouseUpXPos
        End If

        If (MouseUpYPos < MouseDownYPos) Then
            MinimumY = MouseUpYPos
            MaximumY = MouseDownYPos
        Else
            MinimumY = MouseDownYPos
            MaximumY = MouseUpYPos
        End If

        For indexFrame = 0 To (m_Frame.Count - 1)
            tempYPos = m_Frame(indexFrame).Bounds.Y
            tempXPos = m_Frame(indexFrame).Bounds.X
            For j = 0 To (m_Frame(indexFrame).btnCount - 1)
                tempBtnHight = m_Frame(indexFrame).btn(j).Bounds.Y + tempYPos
                tempBtnYPos = m_Frame(indexFrame).btn(j).Bounds.Height + tempBtnHight
                tempBtnXPos = m_Frame(indexFrame).btn(j).Bounds.X + tempXPos
                tempBtnXPos1 = m_Frame(indexFrame).btn(j).Bounds.Width + tempBtnXPos
                If (tempBtnXPos < MaximumX And MinimumX < tempBtnXPos1 And tempBtnHight < MaximumY And MinimumY < tempBtnYPos _
                    And Not (tempBtnXPos < MinimumX And MaximumX < tempBtnXPos1 And tempBtnHight < MinimumY _
                    And MaximumY < tempBtnYPos)) Then
                    If (m_Frame(indexFrame).btn(j).checked = False) Then
                        m_Frame(indexFrame).btn(j).Selected(True)
                    End If
                End If
            Next j
        Next indexFrame

        For indexFrame = 0 To (p_Frame.Count - 1)
            tempYPos = p_Frame(indexFrame).Bounds.Y
            tempXPos = p_Frame(indexFrame).Bounds.X
            For j = 0 To (p_Frame(indexFrame).btnCount - 1)
                tempBtnHight = p_Frame(indexFrame).btn(j).Bounds.Y + tempYPos
                tempBtnYPos = p_Frame(indexFrame).btn(j).Bounds.Height + tempBtnHight
                tempBtnXPos = p_Frame(indexFrame).btn(j).Bounds.X + tempXPos
                tempBtnXPos1 = p_Frame(indexFrame).btn(j).Bounds.Width + tempBtnXPos
                If (tempBtnXPos < MaximumX And MinimumX < tempBtnXPos1 And tempBtnHight < MaximumY And MinimumY < tempBtnYPos _
                    And Not (tempBtnXPos < MinimumX And MaximumX < tempBtnXPos1 And tempBtnHight < MinimumY _
                    And MaximumY < tempBtnYPos)) Then
                    If (p_Frame(indexFrame).btn(j).checked = False) Then
                        p_Frame(indexFrame).btn(j).Selected(True)
                    End If
                End If
            Next j
        Next indexFrame

        Me.Refresh()
    End Sub
#End Region

#Region "PAINT"
    Protected Sub PaintRectangle(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim statR As Drawing.Graphics
        Try
            If (LeftMouseButtonPressed) Then
                Dim myPen As Drawing.Pen

                myPen = New System.Drawing.Pen(System.Drawing.Color.Gray)
                myPen.DashStyle = System.Drawing.Drawing2D.DashStyle.Dash
                statR = e.Graphics
                statR.DrawLine(myPen, MouseDownXPos, MouseDownYPos, MouseDownXPos, MouseActYPos)
                statR.DrawLine(myPen, MouseActXPos, MouseDownYPos, MouseActXPos, MouseActYPos)
                statR.DrawLine(myPen, MouseDownXPos, MouseDownYPos, MouseActXPos, MouseDownYPos)
                statR.DrawLine(myPen, MouseDownXPos, MouseActYPos, MouseActXPos, MouseActYPos)
                myPen.Dispose()
            End If
        Catch ex As Exception
            FehlerMeldung.Fehler.Meldung(FehlerMeldung.Fehler.Art.Info, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

#End Region

End Class
