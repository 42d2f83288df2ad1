Imports System.IO
Imports BasisModul
Imports FehlerMeldung
Imports ModulLantario
Imports Xunit

' The dialogs as the frame creates them behind its licence checks, and the rules of mod_Declare.
Public Class ModulLantarioTests

    Private ReadOnly cfg As config

    Public Sub New()
        cfg = New config()
        ' Sets up error reporting with the base path before any data file is loaded, the same
        ' first step ScreensTests takes.
        Fehler.ParameterInit(True, False, cfg.m_BasePath)
    End Sub

    ' FileOpen of Form1: load, type by reflection, type file, compile, variant defaults, init.
    Private Function Öffnen(ByVal dts As String, ByRef Daten As CIData) As BasisDialog
        ' Data file names resolve against the configured base path, so the test data must sit
        ' there.
        Dim Datei As String = Path.Combine(cfg.m_BasePath, dts)
        Daten = New CIData()
        ' loadDataFile reports failure as False, and the assertion stops the test before any later
        ' step works on half-loaded data.
        Assert.True(Daten.loadDataFile(Datei))
        Daten.mach_EVA = Daten.getEVA()
        Daten.m_Identifier = Daten.getIdentifier()
        ' Statistics files get the statistics type and every other file gets the first configured
        ' machine type, so both tests depend on the order of cfg.m_AutomatenTypen.
        Dim typ As AutomatenType = If(Daten.m_fileType = CIData.FileType.Statistic, cfg.m_StatisticTyp, CType(cfg.m_AutomatenTypen(0), AutomatenType))
        ' The dialog class is created by reflection from the assembly and class names of the
        ' chosen type; the cast throws if that class is not a BasisDialog.
        Dim Dialog As BasisDialog = CType(Activator.CreateInstance(Reflection.Assembly.Load(typ.AssemblyDialog).GetType(typ.ClassDialog)), BasisDialog)
        Dialog.typ = typ
        ' The type file is loaded in the language of cfg.m_iLangIdx before CompileData, in the
        ' same order as the rest of FileOpen.
        Assert.True(Daten.LoadTypeFile(typ, cfg.m_iLangIdx))
        Daten.CompileData()
        ' Only configuration files get defaults and headers, both for the variant getVariante
        ' picks.
        If Daten.m_fileType = CIData.FileType.Config Then
            Dim v As Integer = Daten.getVariante(Nothing)
            Daten.SetDefaults(False, v)
            Daten.SetHeaders(v)
        End If
        ' init comes last, so the dialog receives data that is already compiled and defaulted,
        ' together with the full file path.
        Dialog.init(Daten, cfg, Datei)
        Return Dialog
    End Function

    <Fact>
    Public Sub Cis500_TakesAnHGDataSet()
        Dim Daten As CIData = Nothing
        Using Dialog As BasisDialog = Öffnen("HG2540.dts", Daten)
            Assert.IsType(Of Cis500)(Dialog)
            ' Same checks identity, so the dialog keeps the very CIData object it was given.
            Assert.Same(Daten, Dialog.getDataObj())
            ' CisTyp sets the shared MachTyp from the data, which any later test can see.
            CisTyp(Daten)
            Assert.Equal(LanveTec.HGPZKurzbezeichner.MACHTYPE_DEF.MT_CIS, MachTyp)
        End Using
    End Sub

    <Fact>
    Public Sub Statistik_TakesAStatisticsFile()
        Dim Daten As CIData = Nothing
        Using Dialog As BasisDialog = Öffnen("Statistik.dts", Daten)
            Assert.IsType(Of Statistik)(Dialog)
            Assert.Same(Daten, Dialog.getDataObj())
        End Using
    End Sub

    <Fact>
    Public Sub DataSave_TakesOverOnlyChangedValues()
        Dim Daten As CIData = Nothing
        Öffnen("HG2540.dts", Daten).Dispose()
        Dim Währung As DataObj = Daten("Waehrung")
        ' Comparing with the stored value "EUR" flags nothing; "CHF" sets the change flag that
        ' ÄnderungVorhanden finds.
        DataCompare(Währung, "EUR")
        Assert.False(ÄnderungVorhanden(Daten))
        DataCompare(Währung, "CHF")
        Assert.True(ÄnderungVorhanden(Daten))
        ' SetÄnderungen moves the changed value into m_strValue, and ResetÄnderung then clears the
        ' change flags.
        SetÄnderungen(Daten)
        ResetÄnderung(Daten)
        Assert.Equal("CHF", Währung.m_strValue)
        Assert.False(ÄnderungVorhanden(Daten))
    End Sub

    <Fact>
    Public Sub Formate_ConvertStoredAndShownValues()
        ' Stored values hold the number times 10^decimals: "150" with 2 decimals gives 1.5, and
        ' DeFormatausgabe turns 1.5 back into "150".
        Assert.Equal(1.5D, Formatausgabe("150", 2))
        Assert.Equal("150", DeFormatausgabe(1.5F, 2))
        Assert.Equal(String.Format("{0} €", 1.5D.ToString("N2")), FormatausgabeWährung("150", 2, ConvertWährung("EUR")))
        ' Binary strings are padded to eight digits: 5 becomes "00000101", and Bin_strToDec
        ' reverses this.
        Assert.Equal("00000101", DecToBin_str(5))
        Assert.Equal(5, Bin_strToDec("00000101"))
        ' The country code is the number inside the parentheses of the entry.
        Assert.Equal("41", StringToLändercode("Schweiz (41)"))
    End Sub

    <Fact>
    Public Sub CisTyp_MapsMachineNames()
        CisTyp("CVT-KP")
        Assert.Equal(LanveTec.HGPZKurzbezeichner.MACHTYPE_DEF.MT_CVT_KP, MachTyp)
        ' "CPM" maps to MT_CIS and also sets WahlTyp to Wahl_32, while an unknown name such as
        ' "Classe" gives MT_NONE.
        CisTyp("CPM")
        Assert.Equal(LanveTec.HGPZKurzbezeichner.MACHTYPE_DEF.MT_CIS, MachTyp)
        Assert.Equal(Wahl_Typen.Wahl_32, WahlTyp)
        CisTyp("Classe")
        Assert.Equal(LanveTec.HGPZKurzbezeichner.MACHTYPE_DEF.MT_NONE, MachTyp)
    End Sub

    <Fact>
    Public Sub GetPrivateProfileString_ReadsTheIniFile()
        Dim Datei As String = Path.GetTempFileName()
        File.WriteAllLines(Datei, {"[FS_25]", "OFFSET = 12"})
        Dim Text As New System.Text.StringBuilder(8)
        ' Section and key match whatever their case, and the spaces around "=" are dropped; the
        ' return value is the count of characters copied, 2 for "12".
        Assert.Equal(2, GetPrivateProfileString("fs_25", "Offset", Nothing, Text, Text.Capacity, Datei))
        Assert.Equal("12", Text.ToString())
        ' For a missing key the default is copied and its length, 1, is returned.
        Assert.Equal(1, GetPrivateProfileString("FS_25", "Fehlt", "9", Text, Text.Capacity, Datei))
        Assert.Equal("9", Text.ToString())
        File.Delete(Datei)
    End Sub

End Class
