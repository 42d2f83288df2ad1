''' <summary>
''' Translates between text keys and integer values through a list of two-element string pairs that
''' every instance shares. addToMap overwrites the value of each pair whose key matches, or appends
''' a new pair when none does. P2W converts text without "P" straight to a number (Int16 range);
''' otherwise it returns the value of the first matching pair, or 0 when none matches. W2P returns
''' the key of the last matching pair, or the number as text when none matches.
''' </summary>
Public Class W2P_map

    Public Function P2W(ByVal P As String) As Integer
        Dim i As Integer
        If (P.IndexOf("P") = -1) Then
            P2W = Convert.ToInt16(P)
        Else
            For i = 0 To map.Count - 1
                If (map(i)(0) = P) Then
                    P2W = CType(map(i)(1), Integer)
                    Exit For
                End If
            Next i
        End If
    End Function

    Public Function W2P(ByVal W As Integer) As String
        Dim re As Boolean = False
        Dim i As Integer
        Dim Linie As String = ""

        For i = 0 To map.Count - 1
            If (map(i)(1) = W) Then
                re = True
                Linie = CType(map(i)(0), String)
            End If
        Next i

        If (Not re) Then
            Linie = Convert.ToString(W)
        End If

        Return Linie
    End Function

    Public Sub addToMap(ByVal P As String, ByVal W As String)
        Dim one(1) As String
        Dim erg As Boolean = False
        Dim i As Integer

        For i = 0 To map.Count - 1
            If (map(i)(0) = P) Then
                map(i)(1) = W
                erg = True
            End If
        Next i
        If (Not erg) Then
            one(0) = P
            one(1) = W
            map.Add(one)
        End If
    End Sub

    Public Sub clearMap()
        map.Clear()
    End Sub

    Private Shared map As New ArrayList
End Class
