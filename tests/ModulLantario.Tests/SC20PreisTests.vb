Imports BasisModul
Imports Xunit

' A price changed on the SC20 screen reaches the data set in the stored unit.
Partial Public Class DialogsTests

    <Fact>
    Public Sub SC20_PriceIsStoredInTheSmallestUnit()
        Using Dialog As BasisDialog = Öffnen("SC20.dts")
            CType(Feld(Dialog, "optAnwahl2", "Wahlzuordnung"), RadioButton).PerformClick()
            Dim Preis As NumericUpDown = CType(Dialog.Controls.Find("dupPreis", True)(0), NumericUpDown)
            Preis.Focus()
            Preis.Value = 1.85D
            Dialog.Controls.Find("txtBezeichnung", True)(0).Focus()
            Application.DoEvents()
            Assert.Equal("185", Dialog.getDataObj()("WahlPreis_2").m_strChangedValue)
        End Using
    End Sub

End Class
