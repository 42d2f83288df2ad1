' Rebuilds, for each two-character motor code, the list of motor-list numbers that buttons
' currently select, then pushes those lists and entries back into the buttons. An entry's number
' is its index plus one plus the offset.
Option Explicit On 

Imports BasisModul
Imports FehlerMeldung
Imports Microsoft.VisualBasic.Compatibility
Imports C1.C1Excel
Imports System.data.sqlclient

Partial Public Class ZuordnungFSSUE
    Inherits UserControl

    Public Sub RefreshMotor(ByVal Number As Integer)
        Dim i As Integer, j As Integer, k As Integer, l As Integer, m As Integer
        Dim n As Object
        Dim s As String
        Dim Nummer As String
        Dim selected As Boolean

        'delete the content of the drop down list for the selected row
        MoWa.Item(Number + 1 + m_IData.m_Offset).Clear()
        selected = False
        ' Every list is emptied so each refresh starts without assignments; MoWa is only grown,
        ' never shrunk.
        For m = 0 To MoWa.Count - 1
            MoWa.Item(m).Clear()
        Next
        For j = 0 To Motorliste.Count
            selected = False
            ' An entry counts as selected when any button in any frame holds its number.
            For i = 0 To (m_Frame.Count - 1)
                For l = 0 To (m_Frame.Item(i).btnCount - 1)
                    If (m_Frame.Item(i).btn(l).selection = j + 1 + m_IData.m_Offset) Then
                        selected = True
                    End If
                Next
            Next
            If (selected = True) Then
                If (Motorliste.Item(j).m_bChangeValue = True) Then
                    s = Motorliste.Item(j).m_strChangedValue
                Else
                    s = Motorliste.Item(j).m_strValue
                End If
                Nummer = j + 1 + m_IData.m_Offset
                ' For example, s "0305" with Nummer "4" adds "4" to MoWa(3) and MoWa(5), growing
                ' MoWa to six lists first.
                While (Not (s = ""))
                    While (s.Substring(0, 2) >= MoWa.Count)
                        MoWa.Add(New ArrayList)
                    End While
                    MoWa.Item(s.Substring(0, 2)).Add(Nummer)
                    s = s.Remove(0, 2)
                End While
            End If
        Next

        ' Each button receives the list for its own motor code and the entry behind its selection;
        ' a changed value disables the motor.
        For n = 0 To (m_Frame.Item(k).btnCount - 1)
            m_Frame.Item(0).btn(n).Selected(False)
            m_Frame.Item(0).btn(n).setSelection(MoWa.Item(m_Frame.Item(k).btn(n).motor))
            m_Frame.Item(0).btn(n).setMotorList(Motorliste.Item((m_Frame.Item(k).btn(n).selection) - 1 - m_IData.m_Offset))
            If (Motorliste.Item((m_Frame.Item(k).btn(n).selection) - 1 - m_IData.m_Offset).m_strChangedValue <> Nothing) Then
                m_Frame.Item(0).btn(n).DisableMotor()
            End If
            m_Frame.Item(0).btn(n).clearPromoSelection()
        Next

    End Sub
End Class
