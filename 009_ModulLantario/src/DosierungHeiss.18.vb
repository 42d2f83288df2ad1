Partial Public Class DosierungHeiss

    ' The dosing calculations, the product read-in, print and export pieces and the chart that
    ' the screen calls are not written yet (issue 7). Each one reports that it is missing.

    Private Function Kalibrierrechnung(ByVal Motor1 As Integer, ByVal Motor As Integer, ByVal Drehzahl As Integer, ByVal Laufzeit As Double) As Double
        Throw New NotImplementedException("Kalibrierrechnung")
    End Function

    Private Function Kalibrierrechnung_cool(ByVal Motor1 As Integer, ByVal Drehzahl As Integer, ByVal Laufzeit As Double) As Double
        Throw New NotImplementedException("Kalibrierrechnung_cool")
    End Function

    Private Function Produkt_CalcZweipunktMenge(ByVal KalibIndex As Integer, ByVal Laufzeit As Double, ByVal Drehzahl As Integer) As Integer
        Throw New NotImplementedException("Produkt_CalcZweipunktMenge")
    End Function

    Private Function Produkt_CalcZweipunktDZ(ByVal KalibIndex As Integer, ByVal Menge As Double, ByVal Laufzeit As Double) As Integer
        Throw New NotImplementedException("Produkt_CalcZweipunktDZ")
    End Function

    Private Function Produkt_CalcZweipunktLZ(ByVal KalibIndex As Integer, ByVal Menge As Double, ByVal Drehzahl As Integer) As Double
        Throw New NotImplementedException("Produkt_CalcZweipunktLZ")
    End Function

    Private Sub Produkt_CalcKalibriermenge(ByVal Produktnummer As Integer)
        Throw New NotImplementedException("Produkt_CalcKalibriermenge")
    End Sub

    Private Function TeilProdukt_CalcKalibriermenge() As Integer
        Throw New NotImplementedException("TeilProdukt_CalcKalibriermenge")
    End Function

    Private Sub Produkt_CalcZuwahlerlaubnis(ByVal Motorgruppe As Integer)
        Throw New NotImplementedException("Produkt_CalcZuwahlerlaubnis")
    End Sub

    Private Function CalcBrewer_PositionZuwahl1() As Integer
        Throw New NotImplementedException("CalcBrewer_PositionZuwahl1")
    End Function

    Private Function CalcBrewer_PositionZuwahl2() As Integer
        Throw New NotImplementedException("CalcBrewer_PositionZuwahl2")
    End Function

    Private Sub Produkt_Wertelesen(ByVal Produktnummer As Integer, ByVal MitUmrechnung As Boolean)
        Throw New NotImplementedException("Produkt_Wertelesen")
    End Sub

    Private Sub Export_Wertelesen(ByVal Produkt As ExportProduct, ByVal Produktnummer As Integer)
        Throw New NotImplementedException("Export_Wertelesen")
    End Sub

    Private Sub ExportProdukt(ByVal Produkt As ExportProduct, ByVal xls As C1.C1Excel.XLSheet, ByRef XPos As Integer, ByRef YPos As Integer)
        Throw New NotImplementedException("ExportProdukt")
    End Sub

    Private Sub ExportProdukt_SielCup(ByVal Produkt As ExportProduct, ByVal xls As C1.C1Excel.XLSheet, ByRef XPos As Integer, ByRef YPos As Integer)
        Throw New NotImplementedException("ExportProdukt_SielCup")
    End Sub

    Private Sub PrintProdukt(ByVal Produkt As ExportProduct, ByVal e As System.Drawing.Printing.PrintPageEventArgs, ByVal i As Integer, ByRef bott As Single)
        Throw New NotImplementedException("PrintProdukt")
    End Sub

    Private Sub PrintProdukt_SielCup(ByVal Produkt As ExportProduct, ByVal e As System.Drawing.Printing.PrintPageEventArgs, ByVal i As Integer, ByRef bott As Single)
        Throw New NotImplementedException("PrintProdukt_SielCup")
    End Sub

    Private Sub DataForDiagramm(ByVal Neu As Boolean)
        Throw New NotImplementedException("DataForDiagramm")
    End Sub

    Private Sub RemoveDiagramm()
        Throw New NotImplementedException("RemoveDiagramm")
    End Sub

    Private Sub Kaltwasseroption()
        Throw New NotImplementedException("Kaltwasseroption")
    End Sub

    Public Sub Change_Motorgruppe()
        Throw New NotImplementedException("Change_Motorgruppe")
    End Sub

    Private Sub calc_DrehzahlExtra2(ByVal MitEintrag As Boolean)
        Throw New NotImplementedException("calc_DrehzahlExtra2")
    End Sub

    Private Function calc_Water_Instant() As Integer
        Throw New NotImplementedException("calc_Water_Instant")
    End Function

    Private Function calc_Water_Instant(ByVal Index As Integer) As Integer
        Throw New NotImplementedException("calc_Water_Instant")
    End Function

End Class
