' Partial code of a user control that gathers the checked buttons of the motor frames (m_Frame)
' and promo frames (p_Frame) and hands them back to the buttons to apply group actions. Each
' public routine first builds its lists from the current checked state and only then calls into
' the buttons. This way every button works from the same snapshot, even if earlier calls change a
' button's state. Failures are caught per routine and reported as warnings through Fehler.Meldung.
' The private click handlers at the end only forward to these routines.
Imports C1.C1Excel
Imports System.io
Imports FehlerMeldung

Partial Public Class ZuordnungFSSUE
    Inherits System.Windows.Forms.UserControl

#Region "Cross Frame Initialization"
    ''' <summary>
    ''' Builds two parallel lists, visiting frames in order and then buttons in order, so index k in
    ''' both lists belongs to the same checked motor button. Both lists are cleared first, so reused
    ''' lists never keep entries from an earlier call.
    ''' </summary>
    Private Sub getGroups(ByRef groupSelections As ArrayList, ByRef groupMotors As ArrayList)
        groupSelections.Clear()
        groupMotors.Clear()

        For m_i As Integer = 0 To m_Frame.Count - 1
            For m_j As Integer = 0 To m_Frame(m_i).btnCount - 1
                If (m_Frame(m_i).btn(m_j).checked) Then
                    groupSelections.Add(m_Frame(m_i).btn(m_j).selection)
                    groupMotors.Add(m_Frame(m_i).btn(m_j).motor)
                End If
            Next
        Next
    End Sub

    Public Sub crossFrame_SPC()
        Try
            Dim groupMotors As New ArrayList
            Dim groupSelections As New ArrayList

            ' The group is read before any button is touched, so later buttons are not affected by
            ' changes made to earlier ones in the loop below.
            getGroups(groupSelections, groupMotors)

            For m_i As Integer = 0 To m_Frame.Count - 1
                For m_j As Integer = 0 To m_Frame(m_i).btnCount - 1
                    ' Every button, checked or not, receives the same two lists.
                    m_Frame(m_i).btn(m_j).applyCrossFrame_SPC(groupSelections, groupMotors)
                Next
            Next
        Catch ex As Exception
            ' An exception stops the loops, so buttons after the failing one stay unprocessed
            ' while earlier ones keep their changes.
            Fehler.Meldung(Fehler.Art.Warnung, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    Public Sub crossFrame_RCC()
        Try
            Dim groupMotors As New ArrayList
            Dim groupSelections As New ArrayList

            getGroups(groupSelections, groupMotors)

            For m_i As Integer = 0 To m_Frame.Count - 1
                For m_j As Integer = 0 To m_Frame(m_i).btnCount - 1
                    ' Checked buttons are reset, and the others check their links against the
                    ' group. checkObsoleteLinks takes motors before selections, the reverse of
                    ' getGroups' argument order.
                    If (m_Frame(m_i).btn(m_j).checked) Then
                        m_Frame(m_i).btn(m_j).resetSelections(False)
                    Else
                        m_Frame(m_i).btn(m_j).checkObsoleteLinks(groupMotors, groupSelections)
                    End If
                Next
            Next
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Warnung, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    Public Sub crossFrame_ARM()
        Try
            Dim groupMotors As New ArrayList
            Dim groupSelections As New ArrayList

            getGroups(groupSelections, groupMotors)

            For m_i As Integer = 0 To m_Frame.Count - 1
                For m_j As Integer = 0 To m_Frame(m_i).btnCount - 1
                    If (m_Frame(m_i).btn(m_j).checked) Then
                        m_Frame(m_i).btn(m_j).addRemoveEnable()
                    Else
                        m_Frame(m_i).btn(m_j).checkObsoleteLinks(groupMotors, groupSelections)
                    End If
                Next
            Next

            ' Only this routine also runs the link check on the promo frames, using the motor
            ' group gathered from m_Frame.
            For m_i As Integer = 0 To p_Frame.Count - 1
                For m_j As Integer = 0 To p_Frame(m_i).btnCount - 1
                    p_Frame(m_i).btn(m_j).checkObsoleteLinks(groupMotors, groupSelections)
                Next
            Next
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Warnung, "", ex.Message, ex.StackTrace)
        End Try
    End Sub
#End Region

#Region "H¸llendefinition"
    Public Sub setPromo_Click()
        Try
            Dim objectList As New ArrayList
            Dim motorList As New ArrayList
            objectList.Clear()
            motorList.Clear()

            For m_i As Integer = 0 To p_Frame.Count - 1
                For m_j As Integer = 0 To p_Frame(m_i).btnCount - 1
                    If p_Frame(m_i).btn(m_j).checked = True Then
                        ' CInt throws on a selection that is not numeric, which ends the routine
                        ' through the Catch below.
                        objectList.Add(map.W2P(CInt(p_Frame(m_i).btn(m_j).selection)))
                    End If
                Next
            Next

            ' motorList is only complete after this loop finishes. That is why the promo buttons
            ' are served in a separate third pass rather than here.
            For m_i As Integer = 0 To m_Frame.Count - 1
                For m_j As Integer = 0 To m_Frame(m_i).btnCount - 1
                    If m_Frame(m_i).btn(m_j).checked = True Then
                        motorList.Add(m_Frame(m_i).btn(m_j).motor)
                    End If

                    ' Every motor button, checked or not, gets the full objectList from the first
                    ' pass.
                    m_Frame(m_i).btn(m_j).applyPromo_Click_n(objectList)
                Next
            Next

            For m_i As Integer = 0 To p_Frame.Count - 1
                For m_j As Integer = 0 To p_Frame(m_i).btnCount - 1
                    If p_Frame(m_i).btn(m_j).checked = True Then
                        ' Only checked promo buttons receive the motors gathered from the checked
                        ' motor buttons.
                        p_Frame(m_i).btn(m_j).applyPromo_Click_p(motorList)
                    End If
                Next
            Next
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Warnung, "", ex.Message, ex.StackTrace)
        End Try
    End Sub
#End Region

    ' Context menu of the motor frames (SameProdukt, CancelKombi, AddRemoveMotors) and of the
    ' promo frames (SetPromo, CancelPromo, AddRemovePromo), joined in ZuordnungWerteLesen.
    Private Sub kopiereZuFSSUEclick(ByVal sender As Object, ByVal e As EventArgs)
        crossFrame_SPC()
    End Sub

    Private Sub kopiereAktuelleFSSUEclick(ByVal sender As Object, ByVal e As EventArgs)
        crossFrame_RCC()
    End Sub

    Private Sub kopiereAlleScrollFSSUEclick(ByVal sender As Object, ByVal e As EventArgs)
        crossFrame_ARM()
    End Sub

    ''' <summary>
    ''' The handlers whose names end in "l" forward the promo frame menu items, while the three
    ''' above forward the motor frame items.
    ''' </summary>
    Private Sub kopiereZuFSSUElclick(ByVal sender As Object, ByVal e As EventArgs)
        setPromo_Click()
    End Sub

    Private Sub kopiereAktuelleFSSUElclick(ByVal sender As Object, ByVal e As EventArgs)
        cancelPromo_Click()
    End Sub

    Private Sub kopiereAlleScrollFSSUElclick(ByVal sender As Object, ByVal e As EventArgs)
        addRemovePromo_Click()
    End Sub

End Class
