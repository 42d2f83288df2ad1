' Provides the price grid's context-menu and keyboard editing, the save and promotion preparation
' for this user control, and the Commit and Cancel buttons. A right click on dgvPriceWahl enables
' the copy items that fit the current column and opens the grid's context menu. The copy items
' pass the current column and a fixed target column to copyColumnData. That copy adds m_fOffset
' only while m_Item3 is checked, and item4_Click sets that offset. SaveData and InitPromos walk
' the p_Frame and m_Frame button collections and use map to translate between selection and
' product numbering.
Imports BasisModul
Imports FehlerMeldung
Imports LanveTec
Imports GarreZo
Partial Public Class ZuordnungFSSUE
    Inherits System.Windows.Forms.UserControl
#Region "Variables Declaration"

    ''' <summary>
    ''' Copy targets for columns 1, 3 and 4; dgvPriceWahl_MouseUp disables whichever one targets the
    ''' current column.
    ''' </summary>
    Private m_Item21 As MenuItem
    Private m_Item22 As MenuItem
    Private m_Item23 As MenuItem
    ''' <summary>
    ''' Its check state decides whether copyColumnData adds m_fOffset, and its text shows the offset
    ''' last accepted by item4_Click.
    ''' </summary>
    Private m_Item3 As MenuItem

    ''' <summary>
    ''' Grid columns 10 to 13 hold boolean flags, which are reset together with columns 6 to 9 on
    ''' Delete.
    ''' </summary>
    Private Const COLUMN_FLAG5 As Integer = 10
    Private Const COLUMN_FLAG6 As Integer = 11
    Private Const COLUMN_FLAG7 As Integer = 12
    Private Const COLUMN_FLAG8 As Integer = 13
    ''' <summary>
    ''' Stays zero until item4_Click accepts a valid dialog entry.
    ''' </summary>
    Private m_fOffset As Double

#End Region
    ''' <summary>
    ''' If the input fails CheckPriceInput, the user is warned and the default is returned divided
    ''' by 100, so a stored default of "250" yields 2.5 as text in the current culture.
    ''' </summary>
    Private Function DeError(ByVal input As String, ByVal EVAdefault As DataObj) As String
        If CheckPriceInput(input) Then
            Return input
        Else
            Meldung(Fehler.Art.TestFehlerStufe2, "FalscherPreis")
            Return CStr(CDbl(EVAdefault.m_strDefault) / 100)
        End If
    End Function

    Private Sub SaveData()
        Try
            ' Both operands of And are evaluated. The list is filled only once, from keys
            ' WahlPreis_PC7_1, WahlPreis_PC7_2 and onwards, until the first missing index.
            If m_IData.mach_EVA = "6.1" And Preis_PC7.Count = 0 Then
                Dim Index As Integer = 1
                While m_IData("WahlPreis_PC7_" & Index) IsNot Nothing
                    Preis_PC7.Add(m_IData("WahlPreis_PC7_" & Index))
                    DataCompare(Preis_PC7(Index), Preis(Index).m_strChangedValue)
                    Index += 1
                End While
            End If
            Dim frameIndex As Integer
            Dim btn As Integer
            Dim produktidx As Integer
            Dim BtnCount As Integer
            For frameIndex = 0 To p_Frame.Count - 1
                BtnCount = p_Frame(frameIndex).btnCount - 1
                For btn = 0 To BtnCount
                    If p_Frame(frameIndex).btn(btn).Disabled = False Then
                        ' Converts the button's selection to a zero-based index into ProduktName,
                        ' corrected by the data offset.
                        produktidx = map.P2W(p_Frame(frameIndex).btn(btn).selection) - 1 - m_IData.m_Offset
                        ' IndexOf returning 0 means the name already starts with "++", so each
                        ' name is prefixed only once even when several buttons point to it.
                        If ProduktName(produktidx).m_strValue.IndexOf("++") <> 0 Then
                            ProduktName(produktidx).m_strValue = "++" & map.W2P(produktidx + 1 + m_IData.m_Offset).Remove(0, 1) & ProduktName(produktidx).m_strValue
                        End If
                    End If
                Next
            Next
            For produktidx = 0 To ProduktName.Count - 1
                ' Empty names are replaced by a single space, so no product name is left as an
                ' empty string.
                If ProduktName(produktidx).m_strValue = "" Then ProduktName(produktidx).m_strValue = " "
            Next
        Catch ex As Exception
            ' Errors here are reported at level 1, while the UI handlers below use level 2.
            Meldung(Fehler.Art.TestFehlerStufe1, , ex.Message, ex.StackTrace)
        End Try

    End Sub

    Private Sub btCommit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCommit.Click
        Try
            DataCommit(False)
        Catch ex As Exception
            Meldung(Fehler.Art.TestFehlerStufe2, , ex.Message, ex.StackTrace)
        End Try
    End Sub

    Private Sub btCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCancel.Click
        Try
            ' Reloads the displayed values through RefreshValues, with nothing written.
            RefreshValues()


        Catch ex As Exception
            Meldung(Fehler.Art.TestFehlerStufe2, , ex.Message, ex.StackTrace)
        End Try

    End Sub

    Private Sub InitPromos()
        Dim motor As String
        Dim produkt As String
        produkt = ""
        motor = ""
        Dim frameIndex As Integer
        Dim btn As Integer
        Dim pFrameIndex As Integer
        Dim pBtn As Integer
        Dim BtnCount As Integer
        ' Clears all promotion selections first, so that stale links from a previous call cannot
        ' remain.
        For frameIndex = 0 To m_Frame.Count - 1
            BtnCount = m_Frame(frameIndex).btnCount - 1
            For btn = 0 To BtnCount
                m_Frame(frameIndex).btn(btn).clearPromoSelection()
            Next
        Next
        For pFrameIndex = 0 To p_Frame.Count - 1
            BtnCount = p_Frame(pFrameIndex).btnCount - 1
            For pBtn = 0 To BtnCount
                motor = p_Frame(pFrameIndex).btn(pBtn).motorList
                If motor <> "" Then
                    produkt = p_Frame(pFrameIndex).btn(pBtn).selection
                    For frameIndex = 0 To m_Frame.Count - 1
                        For btn = 0 To m_Frame(frameIndex).btnCount - 1
                            ' The match is a plain substring test, so a motor "M1" also matches a
                            ' list containing "M10".
                            If motor.IndexOf(m_Frame(frameIndex).btn(btn).motor) >= 0 Then
                                ' The product is passed in the numbering that map.W2P returns, not
                                ' as the raw selection.
                                m_Frame(frameIndex).btn(btn).addPromoSelection(map.W2P(produkt))
                            End If
                        Next
                    Next
                End If
            Next
        Next


    End Sub

    Private Sub dgvPriceWahl_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgvPriceWahl.MouseUp
        Try
            ' Enables the two copy targets other than the current column. Any other column
            ' disables all three, but the menu still opens. If there is no current cell, the
            ' exception is caught and reported.
            If e.Button = Windows.Forms.MouseButtons.Right Then
                If dgvPriceWahl.CurrentCell.ColumnIndex = 1 Then
                    m_Item21.Enabled = False
                    m_Item22.Enabled = True
                    m_Item23.Enabled = True
                ElseIf dgvPriceWahl.CurrentCell.ColumnIndex = 3 Then
                    m_Item21.Enabled = True
                    m_Item22.Enabled = False
                    m_Item23.Enabled = True
                ElseIf dgvPriceWahl.CurrentCell.ColumnIndex = 4 Then
                    m_Item21.Enabled = True
                    m_Item22.Enabled = True
                    m_Item23.Enabled = False
                Else
                    m_Item21.Enabled = False
                    m_Item22.Enabled = False
                    m_Item23.Enabled = False
                End If
                dgvPriceWahl.ContextMenu.Show(dgvPriceWahl, New System.Drawing.Point(e.X, e.Y))
            End If
        Catch ex As Exception
            Meldung(Fehler.Art.TestFehlerStufe2, , ex.Message, ex.StackTrace)

        End Try

    End Sub

    Private Sub dgvPriceWahl_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvPriceWahl.KeyDown
        Dim Column As DataGridViewColumn
        Try
            If dgvPriceWahl.SelectedCells.Count = 1 Then
                Column = dgvPriceWahl.SelectedCells(0).OwningColumn
                ' Acts only on a single, non-read-only selected cell. Text column 2 is emptied,
                ' price columns are set to "0,00" with a comma decimal, and flag columns are
                ' unchecked.
                If e.KeyValue = Keys.Delete And Not Column.ReadOnly Then
                    If Column.Index = 2 Then
                        dgvPriceWahl.SelectedCells(0).Value = ""
                    ElseIf Column.Index = 1 Or Column.Index = 3 Or Column.Index = 4 Then
                        dgvPriceWahl.SelectedCells(0).Value = "0,00"
                    ElseIf Column.Index = 6 Or Column.Index = 7 Or Column.Index = 8 Or Column.Index = 9 Or Column.Index = COLUMN_FLAG5 Or Column.Index = COLUMN_FLAG6 Or Column.Index = COLUMN_FLAG7 Or Column.Index = COLUMN_FLAG8 Then
                        dgvPriceWahl.SelectedCells(0).Value = False
                    End If
                End If
            End If
        Catch ex As Exception
            Meldung(Fehler.Art.TestFehlerStufe2, , ex.Message, ex.StackTrace)
        End Try

    End Sub

    Private Sub item1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim Value As Object
        Dim CurrColumn As Integer
        Dim Zeile As Integer
        Try
            ' Takes the value of the last entry in SelectedCells and copies it to every selected
            ' cell in that same column. Other columns in the selection are left as they are.
            If dgvPriceWahl.SelectedCells(dgvPriceWahl.SelectedCells.Count - 1).[ReadOnly] = False Then
                Value = dgvPriceWahl.SelectedCells(dgvPriceWahl.SelectedCells.Count - 1).Value
                CurrColumn = dgvPriceWahl.SelectedCells(dgvPriceWahl.SelectedCells.Count - 1).ColumnIndex
                For Zeile = 0 To dgvPriceWahl.SelectedCells.Count - 1
                    If dgvPriceWahl.SelectedCells(Zeile).ColumnIndex = CurrColumn Then dgvPriceWahl.SelectedCells(Zeile).Value = Value
                Next
                ' Commits the pending edit so the grid keeps the copied values.
                dgvPriceWahl.EndEdit()
            End If
        Catch ex As Exception
            Meldung(Fehler.Art.TestFehlerStufe2, , ex.Message, ex.StackTrace)
        End Try

    End Sub


    Private Sub m_Item21_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            ' The sender's Parent.Parent is taken as the context menu. Its SourceControl is the
            ' grid, and CurrentCellAddress.X gives the source column.
            copyColumnData(sender.Parent.Parent.SourceControl.CurrentCellAddress.X, 1)
        Catch ex As Exception
            Meldung(Fehler.Art.TestFehlerStufe2, , ex.Message, ex.StackTrace)
        End Try
    End Sub

    Private Sub m_Item22_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            copyColumnData(sender.Parent.Parent.SourceControl.CurrentCellAddress.X, 3)
        Catch ex As Exception
            Meldung(Fehler.Art.TestFehlerStufe2, , ex.Message, ex.StackTrace)
        End Try
    End Sub

    Private Sub m_Item23_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            copyColumnData(sender.Parent.Parent.SourceControl.CurrentCellAddress.X, 4)
        Catch ex As Exception
            Meldung(Fehler.Art.TestFehlerStufe2, , ex.Message, ex.StackTrace)
        End Try

    End Sub

    Private Sub m_Item3_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            ' Toggles the check by hand; copyColumnData reads it to decide whether to add the
            ' offset.
            If sender.Checked = True Then
                sender.Checked = False

            Else
                sender.Checked = True

            End If
        Catch ex As Exception
            Meldung(Fehler.Art.TestFehlerStufe2, , ex.Message, ex.StackTrace)
        End Try

    End Sub

    Private Sub item4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim offsetDialog As Offset = Nothing

        Try
            offsetDialog = New Offset
            ' Shows the dialog modally. The entry is read even after a cancel, but it is used only
            ' if CheckPriceInput accepts it.
            offsetDialog.ShowDialog()

            If CheckPriceInput(offsetDialog.offset) Then
                ' The offset is parsed from its currency-formatted text with the current culture,
                ' and the same text is shown in m_Item3 with the currency sign.
                m_fOffset = Convert.ToDouble(myFormatCurrency(offsetDialog.offset))
                m_Item3.Text = resources.GetString("Offset") & " " & myFormatCurrency(offsetDialog.offset) & " " & m_strCurrencySign
            End If
        Catch ex As Exception
            Meldung(Fehler.Art.TestFehlerStufe2, , ex.Message, ex.StackTrace)
        Finally
            ' Disposes the dialog whether or not an exception occurred.
            If offsetDialog IsNot Nothing Then offsetDialog.Dispose()
        End Try
    End Sub

    Private Sub copyColumnData(ByVal sourceCol As Integer, ByVal destCol As Integer)
        Dim Zeile As Integer
        Dim tmpVal As Double
        Dim prodIndex As Integer

        ' Walks only the selected cells of sourceCol and writes into destCol of the same row. With
        ' 2,50 in the source, an offset of 0,10 and m_Item3 checked, the target gets 2.6 as text
        ' in the current culture.
        For Zeile = 0 To dgvPriceWahl.SelectedCells.Count - 1
            If dgvPriceWahl.SelectedCells(Zeile).ColumnIndex = sourceCol Then
                If m_Item3.Checked = True Then
                    tmpVal = Convert.ToDouble(dgvPriceWahl.SelectedCells(Zeile).Value) + m_fOffset
                Else
                    tmpVal = Convert.ToDouble(dgvPriceWahl.SelectedCells(Zeile).Value)
                End If
                prodIndex = dgvPriceWahl.SelectedCells(Zeile).RowIndex
                dgvPriceWahl.Item(destCol, prodIndex).Value = Convert.ToString(tmpVal)
            End If
        Next Zeile
    End Sub

End Class
