Imports System.IO
Imports BasisModul
Imports ModulLantario
Imports Xunit

' The statistics dialog with a file of other counts, opened as the frame opens it.
Partial Public Class ScreensTests

    ' A statistics file: header and ID1 record (machine number) with the given lines.
    Private Shared Function Statistikdatei(ByVal ParamArray Zeilen As String()) As String
        Dim Datei As String = Neu(".dts")
        File.WriteAllLines(Datei, {"DXS*SC20*VA*5*0", "ID1*7788*SC20*SC20/V1.00", "Waehrung*EUR", "Nachkommastellen*2"}.Concat(Zeilen))
        Return Datei
    End Function

    Private Shared Function Texte(ByVal Dialog As BasisDialog, ByVal ParamArray Namen As String()) As String()
        Return Namen.Select(Function(n) CType(Feld(Dialog, n), Control).Text).ToArray()
    End Function

    ' Three coins, a token, two notes, two tubes, three selections and eight journal lines: each tab
    ' shows them with their sums, the tube export reaches its sum row, reading changes nothing.
    <Fact>
    Public Sub Statistik_OwnFile_EachTabShowsItsCountsAndSums()
        Dim Daten As CIData = Nothing
        Using Dialog As BasisDialog = Öffnen(Statistikdatei(
            "Muenzannahme_1*10", "MuenzenRueckstellung_1*40", "MuenzenInitialisierung_1*120",
            "Muenzannahme_2*50", "MuenzenRueckstellung_2*12", "MuenzenInitialisierung_2*30",
            "Muenzannahme_3*200", "MuenzenRueckstellung_3*3", "MuenzenInitialisierung_3*8",
            "Tokenannahme_1*100", "TokenRueckstellung_1*4", "TokenInitialisierung_1*9",
            "Banknotenannahme_1*500", "BanknotenRueckstellung_1*2", "Banknotenannahme_2*1000", "BanknotenRueckstellung_2*1",
            "Tubenwert_1*10", "Inhalt_1*30", "Tubenwert_2*50", "Inhalt_2*20",
            "WahlPreis0_1*110", "Verkaufe_1*25", "Gesamtverkaufe_1*400", "WahlPreis0_2*90", "Verkaufe_2*10", "Gesamtverkaufe_2*150",
            "WahlPreis0_3*150", "Verkaufe_3*7", "Gesamtverkaufe_3*60",
            "EA1*PVD*20241105*071500*1*0*110*0*", "EA1*PVD*20241105*073000*2*1*100*3*S,1,100,3",
            "EA1*PVD*20241105*080000*3*2*150*19*", "EA1*PVD*20241105*081500*4*0*110*128*", "EA1*PVD*20241105*083000*5*1*90*64*",
            "EA1*EGC*20241105*090000*6****", "EA1*DEB*20241105*100000*7*0*3**", "EA1*EAR*20241105*110000*8*1*S1*1*"), Daten)
            Daten.resetNotSavedFlag()       ' as FileOpen ends
            Zeige(Dialog, "tpStatistik")
            Assert.Equal("7788", CType(Feld(Dialog, "StatAutomatennummer"), StatistikAnzeige).TextWert)
            Zeige(Dialog, "Annahmen")
            Assert.Equal({"16.00 €", "43.00 €", "4.00 €", "20.00 €"}, Texte(Dialog, "txtMünzenRückGesamt", "txtMünzenInitGesamt", "txtTokenRückGesamt", "txtNotenRückGesamt"))
            Zeige(Dialog, "Anwahl")
            Assert.Equal({"42", "610"}, Texte(Dialog, "txtGesamtverkäufeRück", "txtGesamtverkäufeInit"))
            Zeige(Dialog, "Tuben")
            Dim Datei As String = Neu(".xls")
            CType(Feld(Dialog, "SaveFileDialog1"), SaveFileDialog).FileName = Datei
            Dialog.OnDataExport()
            Assert.Equal("13.00 €", Zellen(Datei).Last())
            Zeige(Dialog, "Verkäufe")
            Assert.Equal(5, Zeilen(Dialog, "lsvBarverkäufe").Count)
            Assert.Equal("5.60 €", Texte(Dialog, "txtGesamtverkaufswertBar")(0))
            Zeige(Dialog, "JournalKomplett")
            ' The PVD line without a status still gets its message text.
            Assert.Contains("|1|PVD|Vending on selection", Zeilen(Dialog, "lsvJournal")(0))
            Assert.True(Daten.isDataSaved())
        End Using
    End Sub

    ' The last slot of each reading loop: coin and token _6, note _5, tube _6.
    <Fact>
    Public Sub Statistik_ReadsTheLastCoinTokenNoteAndTube()
        Dim Daten As CIData = Nothing
        Using Dialog As BasisDialog = Öffnen(Statistikdatei("Muenzannahme_6*200", "Tokenannahme_6*100", "Banknotenannahme_5*2000", "Tubenwert_6*200", "Inhalt_6*5"), Daten)
            Zeige(Dialog, "Annahmen")
            Assert.Equal({"2.00 €", "1.00 €", "20.00 €"}, {"lsvMünzen", "lsvToken", "lsvBanknoten"}.Select(Function(l) Zeilen(Dialog, l).Single().Split("|"c)(0)))
            Zeige(Dialog, "Tuben")
            Assert.Equal("2.00 €|10.00 €", Zeilen(Dialog, "lsvTuben").Single())
        End Using
    End Sub

    ' Every payment code below 64 is a cash sale: listed with the machine's currency and summed.
    <Fact>
    Public Sub Statistik_CashSalesOfEveryCodeBelow64AreListedAndSummed()
        Dim Daten As CIData = Nothing
        Using Dialog As BasisDialog = Öffnen(Statistikdatei("EA1*PVD*20241105*071500*1*0*110*0*", "EA1*PVD*20241105*073000*2*1*100*3*",
                                                           "EA1*PVD*20241105*080000*3*2*150*19*", "EA1*PVD*20241105*081500*4*0*20*63*"), Daten)
            Zeige(Dialog, "Verkäufe")
            CType(Feld(Dialog, "optBar"), RadioButton).Checked = True
            Assert.Equal({"1.10 €", "1.00 €", "1.50 €", "0.20 €"}, Zeilen(Dialog, "lsvBarverkäufe").Select(Function(z) z.Split("|"c)(4)))
            Assert.Equal("3.80 €", Texte(Dialog, "txtGesamtverkaufswertBar")(0))
        End Using
    End Sub

    ' A CIS 7401 (Sielector.ini names type and variant): the general tab shows them and the general sales,
    ' and each component row, the last one too, fills its empty column with "---".
    <Fact>
    Public Sub Statistik_GeneralTab_ShowsMachineTypeVariantAndGeneralSales()
        Dim Datei As String = Neu(".dts")
        File.WriteAllLines(Datei, {"DXS*HG2540*VA*5*0", "ID1*7788*CIS*HG2540/CISA0A10", "Variante*7401", "Gesamtverkaufe_101*500", "Verkaufe_101*20",
                                   "StundenAN*1520", "Serivcezaehler*12"})
        Dim Daten As CIData = Nothing
        Using Dialog As BasisDialog = Öffnen(Datei, Daten)
            Zeige(Dialog, "tpStatistik")
            Assert.Equal({"CIS", "7401"}, {"StatAutomatentyp", "StatVariante"}.Select(Function(n) CType(Feld(Dialog, n), StatistikAnzeige).TextWert))
            Assert.Equal("Number of vends with cup1|500|20", Zeilen(Dialog, "lsvAllgVerk")(0))
            Assert.Equal({"|1520|---", "|12|---"}, Zeilen(Dialog, "lsvAllgKomp").Select(Function(z) z.Substring(z.IndexOf("|"c))))
        End Using
    End Sub

End Class
