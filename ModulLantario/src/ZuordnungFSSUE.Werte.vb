' Rebuilds which selections use each motor, shows that on the frame buttons, and saves the
' control's pending changes. RefreshValues reads each Motorliste entry as a run of two-character
' motor codes and collects in MoWa the selection numbers that use each motor. It then pushes that
' mapping, and the promo links from p_Frame, onto the m_Frame buttons, and relabels the price grid
' with the current currency sign. DataCommit calls SaveData only when ÄnderungVorhanden reports
' changes, and can ask the user first.
Imports System.Data.SqlClient
Imports FehlerMeldung
Imports BasisModul
Imports GarreZo.GarreZo
Imports NordaTra
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.Text

Partial Public Class ZuordnungFSSUE
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Supplies the localized column titles and menu text used in RefreshValues, so it has to be
    ''' assigned before that method runs.
    ''' </summary>
    Dim resources As System.Resources.ResourceManager


    Sub RefreshValues()
        Dim selected As Boolean

        ' MoWa is rebuilt from scratch: each motor code's list is emptied before the loop below
        ' refills it.
        For i As Integer = 0 To MoWa.Count - 1
            MoWa.Item(i).Clear()
        Next

        For i As Integer = 0 To Motorliste.Count
            selected = False
            For p As Integer = 0 To m_Frame.Count - 1
                For k As Integer = 0 To m_Frame(p).btnCount - 1
                    ' Selection numbers are 1-based and shifted by m_IData.m_Offset, so Motorliste
                    ' index i matches selection i + 1 + m_Offset.
                    If m_Frame(p).btn(k).selection = i + 1 + m_IData.m_Offset Then
                        selected = True
                    End If
                Next
            Next
            If selected = True Then
                Dim strMotorliste As String
                strMotorliste = Motorliste(i).m_strValue
                Dim strSelection As String
                strSelection = i + 1 + m_IData.m_Offset
                ' Example: with m_Offset 10 and i = 2, a value "0305" adds "13" to MoWa(3) and
                ' MoWa(5), because each pass removes two characters until the string is empty.
                Do While Not strMotorliste = ""
                    ' The two-character code is compared as a number, and MoWa grows until that
                    ' code is a valid index.
                    Do While strMotorliste.Substring(0, 2) >= MoWa.Count
                        MoWa.Add(New ArrayList)
                    Loop
                    MoWa.Item(strMotorliste.Substring(0, 2)).Add(strSelection)
                    strMotorliste = strMotorliste.Remove(0, 2)
                Loop
            End If
        Next
        ' Code "00" stands for no motor, so the selections collected under it are dropped.
        MoWa.Item(0).Clear()
        For p As Integer = 0 To m_Frame.Count - 1
            For i As Integer = 0 To m_Frame(p).btnCount - 1
                m_Frame(p).btn(i).Selected(False)
                m_Frame(p).btn(i).setSelection(MoWa.Item(CInt(m_Frame(p).btn(i).motor)))
                m_Frame(p).btn(i).setMotorList(Motorliste.Item(m_Frame(p).btn(i).selection - 1 - m_IData.m_Offset))
                m_Frame(p).btn(i).clearPromoSelection()
            Next
        Next
        For p As Integer = 0 To p_Frame.Count - 1
            For k As Integer = 0 To p_Frame(p).btnCount - 1
                p_Frame.Item(p).btn(k).Selected(False)
                ' P2W translates the p_Frame selection into Motorliste numbering before the offset
                ' is removed, and an entry of "00" leaves the button's motor list unchanged.
                If Motorliste.Item(map.P2W(p_Frame.Item(p).btn(k).selection) - 1 - m_IData.m_Offset).m_strValue <> "00" Then
                    p_Frame.Item(p).btn(k).setMotorList(Motorliste.Item(map.P2W(p_Frame.Item(p).btn(k).selection) - 1 - m_IData.m_Offset))
                End If

                Dim sHelp As String
                sHelp = Motorliste.Item(map.P2W(p_Frame.Item(p).btn(k).selection) - 1 - m_IData.m_Offset).m_strValue
                Do While sHelp.Length > 0
                    Dim motor As String
                    motor = sHelp.Substring(0, 2)
                    sHelp = sHelp.Substring(2, sHelp.Length - 2)
                    For p2 As Integer = 0 To m_Frame.Count - 1
                        For i As Integer = 0 To m_Frame(p2).btnCount - 1
                            If m_Frame(p2).btn(i).motor = motor Then
                                ' For each motor named in the p_Frame entry, every m_Frame button
                                ' with that motor is linked to this selection, translated back
                                ' with W2P.
                                m_Frame(p2).btn(i).addPromoSelection(map.W2P(p_Frame.Item(p).btn(k).selection))
                            End If
                        Next
                    Next

                Loop
            Next
        Next
        m_strCurrencySign = mod_Declare.ConvertWährung(Währung.m_strValue)
        ' Only when hideE60 is False are the two price list columns (3 and 4) relabelled and
        ' showPriceLists switched on.
        If hideE60 = False Then
            showPriceLists = True
            ' The headers are rewritten only when they don't already contain the current sign.
            If dgvPriceWahl.Columns(1).HeaderCell.Value.IndexOf(m_strCurrencySign) < 0 Then
                dgvPriceWahl.Columns(1).HeaderCell.Value = resources.GetString("Preis") & " " & m_strCurrencySign
                dgvPriceWahl.Columns(3).HeaderCell.Value = resources.GetString("PreisListe1DA") & " " & m_strCurrencySign
                dgvPriceWahl.Columns(4).HeaderCell.Value = resources.GetString("PreisListe2DA") & " " & m_strCurrencySign
                dgvPriceWahl.ContextMenu.MenuItems(2).Text = resources.GetString("Offset") & "  0,0 " & m_strCurrencySign
            End If
        Else
            If dgvPriceWahl.Columns(1).HeaderCell.Value.IndexOf(m_strCurrencySign) < 0 Then
                dgvPriceWahl.Columns(1).HeaderCell.Value = resources.GetString("Preis") & " " & m_strCurrencySign
                dgvPriceWahl.ContextMenu.MenuItems(2).Text = resources.GetString("Offset") & "  0,0 " & m_strCurrencySign
            End If

        End If
        DisplayPriceWahl()
    End Sub

    Sub DataCommit(ByVal doAsk As Boolean)

        Try

            Dim replyAntwort As Microsoft.VisualBasic.MsgBoxResult

            replyAntwort = MsgBoxResult.No
            System.Windows.Forms.Application.DoEvents()

            If ÄnderungVorhanden(m_IData) Then
                If doAsk Then replyAntwort = Datenänderung()

                If (Not doAsk) Or (replyAntwort = MsgBoxResult.Yes) Then
                    SaveData()
                    Call SetÄnderungen(m_IData)
                End If
                ' The change flag is reset whatever the answer, so a No drops the pending changes
                ' without saving, and SetÄnderungen runs only after a save.
                ResetÄnderung(m_IData)
            End If
        Catch ex As Exception
            ' Any failure while asking, saving or handling the flags is reported through
            ' Fehler.Meldung instead of reaching the caller.
            Call Fehler.Meldung(Fehler.Art.Exception, "", ex.Message, ex.StackTrace)
        End Try


    End Sub

End Class
