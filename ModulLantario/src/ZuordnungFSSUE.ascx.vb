' Keeps the selection and highlight state of buttons in two frame collections, m_Frame and
' p_Frame, in step with each other and with the dgvPriceWahl grid. ButtonMouseClick handles a left
' click in plain, Ctrl or Shift mode and then calls crossFrame_Highlight. crossFrame_Highlight
' highlights the m_Frame buttons whose selection lists contain the clicked button's selection, and
' scrolls the grid to the matching row. addRemovePromo_Click acts on the checked p_Frame buttons
' and then calls cancelPromo_Click, which hands their selections to every m_Frame button.
' change_Motorcolumn writes a button's motorList into grid column 5, finding the row by counting
' buttons across frames.
Imports BasisModul
Imports FehlerMeldung
Partial Public Class ZuordnungFSSUE
    Inherits System.Windows.Forms.UserControl


    
    'Deselects all Promo Buttons
    Public Sub cancelPromo_Click()
        Try
            Dim SelectionList As New ArrayList
            SelectionList.Clear()
           
            For pFrm = 0 To p_Frame.Count - 1
                For pBtn = 0 To p_Frame(pFrm).btnCount() - 1
                    ' The selection is collected before applyPromo_Click_p receives an empty list,
                    ' so the list keeps the selections of the buttons that were checked when this
                    ' method was called.
                    If p_Frame(pFrm).btn(pBtn).checked = True Then
                        SelectionList.Add(p_Frame(pFrm).btn(pBtn).selection)
                        p_Frame(pFrm).btn(pBtn).applyPromo_Click_p(New ArrayList)
                    End If
                Next
            Next
            ' Every m_Frame button is deselected and receives the same list, even when no p_Frame
            ' button was checked and the list is empty.
            For mFrm = 0 To m_Frame.Count - 1
                For mBtn = 0 To m_Frame(mFrm).btnCount() - 1
                    m_Frame(mFrm).btn(mBtn).Selected(False)
                    m_Frame(mFrm).btn(mBtn).applyPromo_Click_n(SelectionList)
                Next
            Next
        Catch ex As Exception
            Meldung(Art.Kein, "", ex.Message, ex.StackTrace)
        End Try
    End Sub
    Public Sub addRemovePromo_Click()
        Try
            Dim isTrue As Boolean = 0
            Dim refSel As Boolean = 0

            For pFrm = 0 To p_Frame.Count - 1
                For pBtn = 0 To p_Frame(pFrm).btnCount() - 1
                    If p_Frame(pFrm).btn(pBtn).checked Then
                        p_Frame(pFrm).btn(pBtn).addRemoveEnable()
                        p_Frame(pFrm).btn(pBtn).Selected(True)
                    End If
                Next
            Next

            ' Runs after the loop above, so the checked p_Frame buttons are then reset and their
            ' selections passed to all m_Frame buttons.
            cancelPromo_Click()
        Catch ex As Exception
            Meldung(Art.Kein, "", ex.Message, ex.StackTrace)
        End Try
    End Sub
    Public Sub crossFrame_Highlight(ByVal selected As Boolean, ByVal refSel As String, ByVal isPromo As Boolean)
        Dim isTrue As Boolean

        ' CInt throws on a non-numeric refSel; this method has no Try, so the exception reaches
        ' the caller, and ButtonMouseClick reports it through Meldung.
        If isPromo = True Then refSel = map.W2P(CInt(refSel)) 'Se estamos lidando com uma promo y con
        For mFrm = 0 To m_Frame.Count - 1
            For mBtn = 0 To m_Frame(mFrm).btnCount() - 1
                Dim arr As ArrayList
                isTrue = False
                If Not isPromo Then
                    arr = m_Frame(mFrm).btn(mBtn).selectionAll
                Else
                    arr = m_Frame(mFrm).btn(mBtn).selectionPromo
                End If
                ' ArrayList.Contains compares with Equals, so an entry matches only if it is a
                ' String equal to refSel.
                If arr.Contains(refSel) Then isTrue = True 'Buttons der associierten Selection werden verglichen
                ' When selected is False, every m_Frame highlight is cleared.
                m_Frame(mFrm).btn(mBtn).highlight(isTrue And selected)
            Next
            
        Next

        For pFrm = 0 To p_Frame.Count - 1
            For pBtn = 0 To p_Frame(pFrm).btnCount() - 1
                ' All p_Frame highlights are cleared every time; ButtonMouseClick highlights the
                ' sender again afterwards.
                p_Frame(pFrm).btn(pBtn).highlight(False)
            Next
        Next

        If selected Then
            For i = 0 To dgvPriceWahl.RowCount - 1
                ' The loop does not exit on a match, so the last matching row is the one that
                ' stays displayed first.
                If refSel = Convert.ToString(dgvPriceWahl(0, i).Value) Then
                    dgvPriceWahl.FirstDisplayedCell = dgvPriceWahl(0, i)
                End If
            Next
        End If
    End Sub
    Public Sub change_Motorcolumn(ByVal Frm_Nr As Int32, ByVal Btn_Nr As Int32, ByVal IsPromo As Boolean)
        'Description: Updates the displayed completion color code
        Dim Frm_Cnt As Int32 = 0
        ' Row index = buttons in the earlier frames + Btn_Nr; with m_Frame counts 4 and 3, Frm_Nr
        ' 1 and Btn_Nr 2 give row 4+2 = 6.
        Dim Counter As Int32 = Btn_Nr
        If IsPromo = False Then
            While Frm_Cnt < Frm_Nr
                Counter += m_Frame(Frm_Cnt).btnCount
                Frm_Cnt += 1
            End While

            dgvPriceWahl.Item(5, Counter).Value = m_Frame(Frm_Nr).btn(Btn_Nr).motorList

        Else
            ' Promo rows start at m_iIndexOfFirstPromo, and Frm_Nr comes in numbering that follows
            ' all m_Frames; with 2 m_Frames, Frm_Nr 3, Btn_Nr 1, first promo row 7 and 5 buttons
            ' in p_Frame(0), the row is 7+1+5 = 13.
            Counter = Counter + m_iIndexOfFirstPromo
            Frm_Nr = Frm_Nr - m_Frame.Count
            While Frm_Cnt < Frm_Nr
                Counter += p_Frame(Frm_Cnt).btnCount
                Frm_Cnt += 1
            End While
            dgvPriceWahl.Item(5, Counter).Value = p_Frame(Frm_Nr).btn(Btn_Nr).motorList

        End If
    End Sub
    Private Sub ButtonMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Try

            ' sender is late-bound, and this toggled value is computed before any Selected call
            ' changes the button.
            Dim selected As Boolean = Not sender.Checked
            Dim parent As MFrame = sender.Parent

            If e.Button = MouseButtons.Left Then
                If My.Computer.Keyboard.ShiftKeyDown Then

                    Dim start As Integer = parent.CurrentShiftCorner
                    Dim endBt As Integer = parent.LastShiftCorner
                    Dim xStart As Integer
                    Dim yStart As Integer
                    Dim xEnd As Integer
                    Dim yEnd As Integer
                    ' If there is no corner (-1), only the clicked button is selected and it is
                    ' recorded as the new corner.
                    If start > -1 Then
                        xStart = parent.btn(start).posX
                        yStart = parent.btn(start).posY
                        ' The previous rectangle from start to endBt is deselected first, so a
                        ' smaller Shift range drops buttons outside it.
                        If endBt > -1 Then
                            xEnd = parent.btn(endBt).posX
                            yEnd = parent.btn(endBt).posY
                            For i = 0 To parent.btnCount - 1
                                If (((parent.btn(i).posX >= xStart And parent.btn(i).posX <= xEnd) Or (parent.btn(i).posX >= xEnd And parent.btn(i).posX <= xStart)) And ((parent.btn(i).posY >= yStart And parent.btn(i).posY <= yEnd) Or (parent.btn(i).posY >= yEnd And parent.btn(i).posY <= yStart))) Then parent.btn(i).Selected(False)
                            Next

                        End If
                        Dim bx As Integer = sender.posX
                        Dim by As Integer = sender.posY
                        ' Selects every button inside the rectangle between the start corner and
                        ' the clicked button, borders included, whichever way the two lie.
                        For i = 0 To parent.btnCount - 1
                            If (((parent.btn(i).posX >= xStart And parent.btn(i).posX <= bx) Or (parent.btn(i).posX >= bx And parent.btn(i).posX <= xStart)) And ((parent.btn(i).posY >= yStart And parent.btn(i).posY <= by) Or (parent.btn(i).posY >= by And parent.btn(i).posY <= yStart))) Then parent.btn(i).Selected(True)
                        Next
                        parent.updateShiftCorners(sender.Id, True)
                    Else
                        sender.Selected(True)
                        parent.updateShiftCorners(sender.Id, False)
                    End If
                ElseIf My.Computer.Keyboard.CtrlKeyDown Then
                    sender.Selected(selected)
                    parent.updateShiftCorners(sender.Id, False)
                Else
                    ' A plain click deselects every button in both collections before the sender
                    ' takes its toggled state.
                    For fc = 0 To m_Frame.Count - 1
                        For i = 0 To m_Frame(fc).btnCount() - 1
                            m_Frame(fc).btn(i).Selected(False)
                        Next
                    Next
                    For fc = 0 To p_Frame.Count - 1
                        For i = 0 To p_Frame(fc).btnCount() - 1
                            p_Frame(fc).btn(i).Selected(False)
                        Next
                    Next

                    sender.Selected(selected)
                    parent.updateShiftCorners(sender.Id, False)
                End If

                ' Passes sender.Checked as it is after the Selected calls above, not the
                ' precomputed value.
                crossFrame_Highlight(sender.Checked, sender.Selection, sender.IsPromo)
                sender.highlight(selected)
            End If

        Catch ex As Exception
            Meldung(Art.Kein, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

End Class
