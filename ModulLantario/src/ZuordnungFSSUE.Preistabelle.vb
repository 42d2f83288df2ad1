' Fills the price grid dgvPriceWahl with one row per button, first from the regular frames in
' m_Frame and then from the promo frames in p_Frame. Each row reads its price, product name, two
' list prices and lock flags from parallel lists at an index derived from the button's selection
' number and m_IData.m_Offset. A running counter numbers rows consecutively across all frames, and
' the row where promos begin is recorded in m_iIndexOfFirstPromo. Afterwards the change markers on
' Sperren are cleared and DataCommit(False) runs; any exception is passed to Fehler.Meldung.
Option Strict Off
Option Explicit On

Imports Anwahl
Imports System.Windows.Forms
Imports FehlerMeldung
Imports System.Data.OleDb
Imports System.ComponentModel.ComponentResourceManager
Imports GarreZo

Partial Public Class ZuordnungFSSUE
    Inherits UserControl

    ''' <summary>
    ''' The grid must already hold at least as many rows as all frames have buttons together,
    ''' otherwise the cell access throws and the rest of the fill is skipped by the Catch.
    ''' </summary>
    Private Sub DisplayPriceWahl()
        Try

            ' Running row offset across frames: with frames of 6 and 4 buttons, the first fills
            ' rows 0 to 5, the second rows 6 to 9, and the first promo row is 10.
            Dim iMergedBtnCount As Integer = 0
            For i As Integer = 0 To m_Frame.Count - 1
                For e As Integer = 0 To CInt(m_Frame.Item(i).btnCount - 1)
                    ' Turns the 1-based selection into a 0-based list index shifted by the offset,
                    ' e.g. selection 12 with m_Offset 10 gives index 1 into Preis, ProduktName,
                    ' PreisList1DA, PreisList2DA and Sperren.
                    Dim iTemp As Integer = CInt(m_Frame.Item(i).btn(e).selection - 1 - m_IData.m_Offset)
                    dgvPriceWahl.Item(0, e + iMergedBtnCount).Value = m_Frame.Item(i).btn(e).selection
                    ' The stored price text is converted with CSng and shown with
                    ' intNachkommastellen decimals; a non-numeric value throws here.
                    dgvPriceWahl.Item(1, e + iMergedBtnCount).Value = Formatausgabe(CSng(Preis.Item(iTemp).m_strValue), intNachkommastellen)
                    dgvPriceWahl.Item(2, e + iMergedBtnCount).Value = ProduktName.Item(iTemp).m_strValue

                    'NEUE seTTings
                    If Not hideE60 Then
                        dgvPriceWahl.Item(3, e + iMergedBtnCount).Value = Formatausgabe(CSng(PreisList1DA.Item(iTemp).m_strValue), intNachkommastellen)
                        dgvPriceWahl.Item(4, e + iMergedBtnCount).Value = Formatausgabe(CSng(PreisList2DA.Item(iTemp).m_strValue), intNachkommastellen)
                    End If

                    dgvPriceWahl.Item(5, e + iMergedBtnCount).Value = m_Frame.Item(i).btn(e).motorList
                    ' A 4-character Sperren value clears columns 6 to 9 and feeds its four
                    ' characters to the flag columns; any other length is read as 8 characters,
                    ' the first four for columns 6 to 9 and the next four for the flag columns.
                    ' Each character must convert with CBool, as "0" or "1" do.
                    If Sperren.Item(iTemp).m_strValue.Length = 4 Then
                        dgvPriceWahl.Item(6, e + iMergedBtnCount).Value = False
                        dgvPriceWahl.Item(7, e + iMergedBtnCount).Value = False
                        dgvPriceWahl.Item(8, e + iMergedBtnCount).Value = False
                        dgvPriceWahl.Item(9, e + iMergedBtnCount).Value = False


                        dgvPriceWahl.Item(COLUMN_FLAG5, e + iMergedBtnCount).Value = CBool(Sperren.Item(iTemp).m_strValue.Substring(0, 1))
                        dgvPriceWahl.Item(COLUMN_FLAG6, e + iMergedBtnCount).Value = CBool(Sperren.Item(iTemp).m_strValue.Substring(1, 1))
                        dgvPriceWahl.Item(COLUMN_FLAG7, e + iMergedBtnCount).Value = CBool(Sperren.Item(iTemp).m_strValue.Substring(2, 1))
                        dgvPriceWahl.Item(COLUMN_FLAG8, e + iMergedBtnCount).Value = CBool(Sperren.Item(iTemp).m_strValue.Substring(3, 1))
                    Else

                        dgvPriceWahl.Item(6, e + iMergedBtnCount).Value = CBool(Sperren.Item(iTemp).m_strValue.Substring(0, 1))
                        dgvPriceWahl.Item(7, e + iMergedBtnCount).Value = CBool(Sperren.Item(iTemp).m_strValue.Substring(1, 1))
                        dgvPriceWahl.Item(8, e + iMergedBtnCount).Value = CBool(Sperren.Item(iTemp).m_strValue.Substring(2, 1))
                        dgvPriceWahl.Item(9, e + iMergedBtnCount).Value = CBool(Sperren.Item(iTemp).m_strValue.Substring(3, 1))

                        dgvPriceWahl.Item(COLUMN_FLAG5, e + iMergedBtnCount).Value = CBool(Sperren.Item(iTemp).m_strValue.Substring(4, 1))
                        dgvPriceWahl.Item(COLUMN_FLAG6, e + iMergedBtnCount).Value = CBool(Sperren.Item(iTemp).m_strValue.Substring(5, 1))
                        dgvPriceWahl.Item(COLUMN_FLAG7, e + iMergedBtnCount).Value = CBool(Sperren.Item(iTemp).m_strValue.Substring(6, 1))
                        dgvPriceWahl.Item(COLUMN_FLAG8, e + iMergedBtnCount).Value = CBool(Sperren.Item(iTemp).m_strValue.Substring(7, 1))
                    End If
                Next

                ' Advances the row offset by this frame's button count, so the next frame starts
                ' directly below.
                iMergedBtnCount += m_Frame.Item(i).btnCount
            Next
            ' At this point the counter equals the total number of regular buttons, which is the
            ' index of the first promo row.
            m_iIndexOfFirstPromo = iMergedBtnCount

            'promos
            For i As Integer = 0 To p_Frame.Count - 1
                For e As Integer = 0 To CInt(p_Frame.Item(i).btnCount - 1)
                    Dim strTemp As String
                    ' Promo selections are passed through map.P2W before the same index
                    ' calculation as the regular rows.
                    Dim iTemp As Integer = map.P2W(CStr(p_Frame.Item(i).btn(e).selection)) - 1 - m_IData.m_Offset

                    strTemp = CStr(ProduktName.Item(iTemp).m_strValue)
                    ' Column 0 shows the selection converted by map.W2P, not the raw promo
                    ' selection.
                    dgvPriceWahl.Item(0, e + iMergedBtnCount).Value = map.W2P(CInt(p_Frame.Item(i).btn(e).selection))
                    dgvPriceWahl.Item(1, e + iMergedBtnCount).Value = Formatausgabe(CSng(Preis.Item(iTemp).m_strValue), intNachkommastellen)
                    ' Names starting with "++" lose their first three characters, so "++ Cola" is
                    ' shown as "Cola"; other names are shown unchanged.
                    If Not strTemp.IndexOf("++") = 0 Then
                        dgvPriceWahl.Item(2, e + iMergedBtnCount).Value = strTemp
                    Else
                        dgvPriceWahl.Item(2, e + iMergedBtnCount).Value = strTemp.Substring(3, CInt(ProduktName.Item(iTemp).m_strValue.Length - 3))
                    End If
                    'NEUE seTTings
                    If Not hideE60 Then
                        dgvPriceWahl.Item(3, e + iMergedBtnCount).Value = Formatausgabe(CSng(PreisList1DA.Item(iTemp).m_strValue), intNachkommastellen)
                        dgvPriceWahl.Item(4, e + iMergedBtnCount).Value = Formatausgabe(CSng(PreisList2DA.Item(iTemp).m_strValue), intNachkommastellen)
                    End If

                    ' A motor list of "00" is shown as an empty cell.
                    dgvPriceWahl.Item(5, e + iMergedBtnCount).Value = CStr(IIf(p_Frame.Item(i).btn(e).motorList <> "00", p_Frame.Item(i).btn(e).motorList, ""))

                    ' Same 4-or-8 character handling of the lock string as for the regular
                    ' buttons.
                    If Sperren.Item(iTemp).m_strValue.Length = 4 Then
                        dgvPriceWahl.Item(6, e + iMergedBtnCount).Value = False
                        dgvPriceWahl.Item(7, e + iMergedBtnCount).Value = False
                        dgvPriceWahl.Item(8, e + iMergedBtnCount).Value = False
                        dgvPriceWahl.Item(9, e + iMergedBtnCount).Value = False


                        dgvPriceWahl.Item(COLUMN_FLAG5, e + iMergedBtnCount).Value = CBool(Sperren.Item(iTemp).m_strValue.Substring(0, 1))
                        dgvPriceWahl.Item(COLUMN_FLAG6, e + iMergedBtnCount).Value = CBool(Sperren.Item(iTemp).m_strValue.Substring(1, 1))
                        dgvPriceWahl.Item(COLUMN_FLAG7, e + iMergedBtnCount).Value = CBool(Sperren.Item(iTemp).m_strValue.Substring(2, 1))
                        dgvPriceWahl.Item(COLUMN_FLAG8, e + iMergedBtnCount).Value = CBool(Sperren.Item(iTemp).m_strValue.Substring(3, 1))
                    Else
                        dgvPriceWahl.Item(6, e + iMergedBtnCount).Value = CBool(Sperren.Item(iTemp).m_strValue.Substring(0, 1))
                        dgvPriceWahl.Item(7, e + iMergedBtnCount).Value = CBool(Sperren.Item(iTemp).m_strValue.Substring(1, 1))
                        dgvPriceWahl.Item(8, e + iMergedBtnCount).Value = CBool(Sperren.Item(iTemp).m_strValue.Substring(2, 1))
                        dgvPriceWahl.Item(9, e + iMergedBtnCount).Value = CBool(Sperren.Item(iTemp).m_strValue.Substring(3, 1))

                        dgvPriceWahl.Item(COLUMN_FLAG5, e + iMergedBtnCount).Value = CBool(Sperren.Item(iTemp).m_strValue.Substring(4, 1))
                        dgvPriceWahl.Item(COLUMN_FLAG6, e + iMergedBtnCount).Value = CBool(Sperren.Item(iTemp).m_strValue.Substring(5, 1))
                        dgvPriceWahl.Item(COLUMN_FLAG7, e + iMergedBtnCount).Value = CBool(Sperren.Item(iTemp).m_strValue.Substring(6, 1))
                        dgvPriceWahl.Item(COLUMN_FLAG8, e + iMergedBtnCount).Value = CBool(Sperren.Item(iTemp).m_strValue.Substring(7, 1))

                    End If
                Next
                ' Promo rows continue the same counter, so they follow the regular rows without
                ' gaps.
                iMergedBtnCount += p_Frame.Item(i).btnCount
            Next

            dgvPriceWahl.Refresh()
            ' Runs only after every row is written, so the change marker of each Sperren entry is
            ' left False for the values just loaded.
            For e As Integer = 0 To Sperren.Count - 1
                Sperren.Item(e).m_bChangeValue = False
            Next

            DataCommit(False)

        Catch ex As Exception
            ' Rows written before the failure stay in the grid, and the reset and DataCommit are
            ' skipped.
            Fehler.Meldung(Fehler.Art.Exception, "", ex.Message, ex.StackTrace)

        End Try
    End Sub

End Class
