' Builds a statistics table and shows it in a ListView. GetListViewData picks the available data
' objects whose display key matches an ID and turns each into a sorted text line
' "row_column#label#value#flag". DisplayListView reads those lines back and places each value in a
' row and column of the list. Lines of one row must be adjacent and in ascending column order, and
' empty cells are filled with "---".
Imports C1.C1Excel
Imports System.Data.OleDb
Imports BasisModul


Partial Public Class Statistik
    Inherits BasisModul.BasisDialog


    Public Function GetListViewData(ByVal strID As String) As Collection

        Dim strArr2(3) As String
        Dim i As Integer = 0
        Dim strArr(m_IData.Count) As String
        Dim strArr1(1) As String
        Dim IData As Collection = Nothing
        Dim strZeile As String
        Dim strAuswahl As String
        Dim IDat As BasisModul.DataObj
        For o As Integer = 0 To m_IData.Count - 1
            IDat = m_IData(o)
            strAuswahl = IDat.m_strDisplay
            If IDat.m_bAvailable Then
                If strAuswahl <> "" Then
                    ' m_strDisplay is split as key#cell#flag, where the cell part is the
                    ' "row_column" position.
                    strArr2 = strAuswahl.Split("#")
                    If strArr2(0) = strID Then
                        ' The label is the part of m_strName before the first "/".
                        strArr1 = IDat.m_strName.Split("/")
                        strZeile = strArr2(1) & "#" & strArr1(0)
                        ' The flag "w" marks a currency value. An empty value becomes "0" before
                        ' it is formatted with IntNachkommastellen and strWährung, and the line
                        ' keeps "w" so the item can be tagged later.
                        If strArr2(2) = "w" Then
                            strAuswahl = IDat.m_strValue
                            If strAuswahl = "" Then strAuswahl = "0"
                            strZeile = strZeile & "#" & mod_Declare.FormatausgabeWährungStatistik(strAuswahl, IntNachkommastellen, strWährung) & "#w"
                        Else
                            strZeile = strZeile & "#" & IDat.m_strValue & "#"
                        End If
                        ' strArr has one slot per data object plus a spare, and i counts the
                        ' filled slots.
                        strArr(i) = strZeile.Trim
                        i = i + 1
                    End If
                End If
            End If
        Next
        ' Selection sort over the first i lines by plain text comparison, so "1_2#..." comes
        ' before "1_3#..." and the cells of one row stay together.
        Dim j As Integer
        Dim k As Integer
        Dim p As Integer
        For j = 0 To i - 1
            p = j
            For k = j + 1 To i - 1
                If strArr(k) < strArr(p) Then p = k
            Next
            strAuswahl = strArr(j).Trim
            strArr(j) = strArr(p).Trim
            strArr(p) = strAuswahl.Trim
        Next
        IData = New Collection
        For j = 0 To i - 1
            IData.Add(strArr(j).Trim)
        Next
        Return IData
    End Function


    Public Sub DisplayListView(ByVal lsv As ListView, ByVal clctn As Collection)


        Dim i As Integer
        Dim j As Integer
        Dim lsvi As ListViewItem
        Dim intI As Integer
        Dim strArr(3) As String
        lsvi = New ListViewItem
        intI = 0
        Dim intHalt1 As Integer = -1
        Dim intHalt2 As Integer = -1
        Dim strArr1(1) As String

        ' Nothing happens for a missing ListView.
        If Not lsv Is Nothing Then
            lsv.Items.Clear()
            'Spaltenanzahl ermitteln
            i = lsv.Columns.Count

            For j = 1 To clctn.Count
                strArr = clctn.Item(j).Split("#")
                strArr1 = strArr(0).Split("_")
                ' Cells whose column is not below the ListView's column count are dropped.
                If Convert.ToInt32(strArr1(1)) < i Then
                    ' A new row number starts a new item, after the previous item has been padded
                    ' with "---".
                    If Convert.ToInt32(strArr1(0)) <> intHalt1 Then
                        If intHalt2 <> -1 Then
                            For k As Integer = intHalt2 + 1 To i - 1
                                lsvi.SubItems.Add("---")
                            Next
                        End If
                        lsvi = lsv.Items.Add(strArr(1))
                        If strArr(3) = "w" Then
                            lsvi.Tag = "w"
                        Else
                            lsvi.Tag = ""
                        End If
                        ' Every second row gets a beige background.
                        If (intI And 1) <> 0 Then
                            lsvi.BackColor = Color.Beige
                        End If
                        intI = intI + 1
                        intHalt1 = CInt(strArr1(0))
                        intHalt2 = 0
                    End If
                    ' intHalt2 is the next unfilled cell column. For example, a new row whose
                    ' first cell is column 2 gets two "---" and then the value, which lands in
                    ' list column 3 because the item text fills column 0. intHalt2 then becomes 3.
                    For k As Integer = intHalt2 To Convert.ToInt32(strArr1(1)) - 1
                        lsvi.SubItems.Add("---")
                    Next
                    lsvi.SubItems.Add(strArr(2))
                    intHalt2 = Convert.ToInt32(strArr1(1)) + 1
                End If
            Next
            ' Pads the last row, which the loop never closes.
            If intHalt2 <> -1 Then
                For k As Integer = intHalt2 + 1 To i - 1
                    lsvi.SubItems.Add("---")
                Next
            End If
        End If

    End Sub

End Class
