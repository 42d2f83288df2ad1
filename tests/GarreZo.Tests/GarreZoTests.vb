Imports Xunit

' CountryCode is one module field in GarreZo, shared by all three classes, so every test sets it first.
Public Class GarreZoTests

    <Fact>
    Public Sub Debugcode_GibtDeutschenUndEnglischenText()
        Dim deb As New GarreZo.Debugcodes
        deb.SetCountryCode(0)
        Assert.Equal("Automat erfolgreich konfiguriert", deb.DebugAllgemein("1", "14", "0"))
        deb.SetCountryCode(1)
        Assert.Equal("Machine successful configured", deb.DebugAllgemein("1", "14", "0"))
    End Sub

    <Fact>
    Public Sub Debugcode_UnbekannteKennungOderFalscherWert_GibtLeerenText()
        Dim deb As New GarreZo.Debugcodes
        deb.SetCountryCode(0)
        Assert.Equal(String.Empty, deb.DebugAllgemein("0", "99999", "0"))
        ' Id 13 needs Wert1 as a number for (x3).
        Assert.Equal(String.Empty, deb.DebugAllgemein("abc", "13", "250"))
    End Sub

    ' A later row of an id is still found, and the command bits of 1000 are filled in (261: bits 1 and 4).
    <Fact>
    Public Sub DebugPL_FindetSpaetereZeileUndFuelltBefehle()
        Dim deb As New GarreZo.Debugcodes
        deb.SetCountryCode(0)
        Assert.Equal("Nummer unbekannt (1a)", deb.DebugPL("0", "1001", "26"))
        Assert.Equal("Anruftätigkeit - gd,gc", deb.DebugPL("0", "1000", "261"))
    End Sub

    ' TCP/IP commands are decoded like the GSM ones, and a menu entry without key bits keeps its text.
    <Fact>
    Public Sub DebugOnline_FuelltBefehleFuer1001UndBehaeltMenueOhneTaste()
        Dim deb As New GarreZo.Debugcodes
        deb.SetCountryCode(0)
        Assert.Equal("TCP/IP-Daten - gd,gc", deb.DebugOnline("0", "1001", "261"))
        Assert.Equal("OLM-Menü - Bereich ", deb.DebugOnline("0", "1003", "0"))
    End Sub

    <Fact>
    Public Sub Geraetemeldung_DeutschBehobenUndEnglischAufgetretenMitEva61Code()
        Dim mel As New GarreZo.Meldungcodes
        mel.SetCountryCode(0)
        Dim m = mel.HGGerätemeldung("0,0,G9_1", False)
        Assert.Equal("Becherkarussell leer - behoben", m.Meldungstext)
        Assert.False(m.Aktiv)

        mel.SetCountryCode(1)
        mel.EvaState = GarreZo.Meldungcodes.newEvaState.Eva6_1
        m = mel.HGGerätemeldung("0,1,G1_1", False)
        Assert.Equal("EIO", m.Meldungscode)
        Assert.Equal("Full flash in online modul", m.MeldungstextKurz)
        Assert.True(m.Aktiv)
        ' An HG state event outside the device groups is active when it occurred, too.
        Assert.True(mel.HGSonstigeMeldung("OAK", "0,1,S1_1").Aktiv)
    End Sub

    <Fact>
    Public Sub Meldung_UnbekannteGruppeOderFehlendeZeile_GibtKeinenText()
        Dim mel As New GarreZo.Meldungcodes
        mel.SetCountryCode(0)
        Assert.Null(mel.HGGerätemeldung("0,1,G999_9", False).Meldungstext)
        Assert.Null(mel.Allgemein("PFV", Nothing).Meldungstext)
    End Sub

    ' A vend paid by the first cashless system (payment 128) is not shown as cash; the second
    ' system (256) has its own text, and each payment set is named.
    <Fact>
    Public Sub Verkauf_BargeldlosBezahlt_ZeigtKeineBarzahlung()
        Dim mel As New GarreZo.Meldungcodes
        mel.SetCountryCode(0)
        Assert.EndsWith("Zahlung: BAR", mel.Allgemein("PVD", "S,1,100,3").Meldungstext)
        Assert.EndsWith("Zahlung: CARD BALANCE:  .HK -AKTUELLER SALDO", mel.Allgemein("PVD", "S,1,100,128").Meldungstext)
        Assert.EndsWith("Zahlung: Karten.ID  .HK-KARTEN.ID - Einzahl-Medaillen, Token", mel.Allgemein("PVD", "S,1,100,320").Meldungstext)
        Assert.EndsWith("Zahlung: CARD BALANCE:  .HK -AKTUELLER SALDO", mel.HGSonstigeMeldung("PVD", "S,1,100,128").Meldungstext)
        Assert.EndsWith("Zahlung: Karten.ID  .HK-KARTEN.ID", mel.HGSonstigeMeldung("PVD", "S,1,100,256").Meldungstext)
    End Sub

    ' An HG free vend names its selection one-based and its value in euros.
    <Fact>
    Public Sub HGFreiverkauf_ZeigtWahlUndWert()
        Dim mel As New GarreZo.Meldungcodes
        mel.SetCountryCode(0)
        Assert.Equal("Freiverkauf auf Wahl 5 - Wert 1.5 Euro", mel.HGSonstigeMeldung("PFT", "S,1,150,4").Meldungstext.Replace(",", "."))
        mel.SetCountryCode(1)
        Assert.Equal("Value 1.2 Euro", mel.HGSonstigeMeldung("PFV", "S,2,120,0").Meldungstext.Replace(",", "."))
    End Sub

    <Fact>
    Public Sub OnlinemodulErrorcode_WirdNachgeschlagen()
        Dim olm As New GarreZo.OnlinemodulErrorcodes
        olm.SetCountryCode(0)
        Dim text As String = "vorher"
        olm.Errorcodes("EBPI2", text)
        Assert.Equal("Keine Antwort vom Server", text)
    End Sub

    <Fact>
    Public Sub OnlinemodulErrorcode_UnbekanntBehaeltTextFehlerLeert()
        Dim olm As New GarreZo.OnlinemodulErrorcodes
        olm.SetCountryCode(1)
        Dim text As String = "vorher"
        olm.Errorcodes("XXXX9", text)
        Assert.Equal("vorher", text)
        olm.Errorcodes(Nothing, text)
        Assert.Equal(String.Empty, text)
    End Sub

End Class
