Imports System.IO
Imports System.Reflection
Imports BasisModul
Imports FehlerMeldung
Imports ModulLantario
Imports Xunit

' The dialogs of the SC20, PL100, SC/PL, FS/SUE and FK machine types as the frame creates them
' behind its licence checks: an opened and a new data set of the type show the dialog's screens,
' and an edit of the machine number is saved back to the data.
Public Class DialogsTests

    Private ReadOnly cfg As config

    Public Sub New()
        Threading.Thread.CurrentThread.CurrentUICulture = New Globalization.CultureInfo("de")
        cfg = New config()
        Fehler.ParameterInit(True, False, cfg.m_BasePath)
    End Sub

    ' FileOpen of Form1: the type is the one whose identifier the file names.
    Private Function Öffnen(ByVal dts As String) As BasisDialog
        Dim Datei As String = Path.Combine(cfg.m_BasePath, dts)
        Dim Daten As New CIData()
        Assert.True(Daten.loadDataFile(Datei))
        Daten.mach_EVA = Daten.getEVA()
        Daten.m_Identifier = Daten.getIdentifier()
        Daten.searchfor_emptyWZ()
        Daten.searchfor_SCPL_FSSUELM_AUSTERD()
        Dim Typ As AutomatenType = cfg.m_AutomatenTypen.Cast(Of AutomatenType)().First(Function(t) t.IdentifierList.Cast(Of Identifier)().Any(Function(i) i.text = Daten.searchTypeString()))
        Return Zeigen(Typ, Daten, Datei, Nothing)
    End Function

    ' FileNew of Form1 with the machine type (of the KG list), its identifier and first variant chosen.
    Private Function Neu(ByVal Name As String) As BasisDialog
        Dim Typ As AutomatenType = cfg.m_AutomatenTypenKG.Cast(Of AutomatenType)().First(Function(t) t.Name = Name)
        Dim Daten As New CIData With {.m_fileType = CIData.FileType.Config, .mach_EVA = "5.0", .m_Identifier = CType(Typ.IdentifierList(0), Identifier).text}
        Return Zeigen(Typ, Daten, Nothing, CType(Typ.VariantenList(0), Variante).text)
    End Function

    ' createBasisDialog, the type file, the variant's defaults, init and Show.
    Private Function Zeigen(ByVal Typ As AutomatenType, ByVal Daten As CIData, ByVal Datei As String, ByVal Variante As String) As BasisDialog
        Dim Dialog As BasisDialog = CType(Activator.CreateInstance(Assembly.Load(Typ.AssemblyDialog).GetType(Typ.ClassDialog)), BasisDialog)
        Dialog.typ = Typ
        Assert.True(Daten.LoadTypeFile(Dialog.typ, cfg.m_iLangIdx))
        Daten.CompileData()
        If Datei IsNot Nothing And (Typ.Name = "FS/SUE-LM" Or Typ.Name = "FS/SUE/Robimat/Robimat XL") Then Daten.checkEVA61Flag()
        Dim v As Integer = Daten.getVariante(Variante)
        Daten.SetDefaults(False, v)
        Daten.SetHeaders(v)
        Dialog.init(Daten, cfg, Datei)
        Dialog.Show()
        Return Dialog
    End Function

    ' Clicks the tabs of the pages in turn and gives the control of the last page by its name.
    Private Shared Function Feld(ByVal Dialog As BasisDialog, ByVal Name As String, ParamArray Seiten() As String) As Control
        Dim Seite As TabPage = Nothing
        For Each s As String In Seiten
            Seite = CType(Dialog.Controls.Find(s, True)(0), TabPage)
            CType(Seite.Parent, TabControl).SelectedTab = Seite
        Next
        Application.DoEvents()
        Return Seite.Controls.Find(Name, True)(0)
    End Function

    ' The machine number shown (from the file or the descriptor's default) is typed over and the
    ' frame's save runs; its question is answered Yes.
    Private Shared Sub NummerÄndern(ByVal Dialog As BasisDialog, ByVal Nummer As String)
        Dim Nr As Control = Feld(Dialog, "txtAutomatenNr", "Installation", "AutomatenspezifischAutomat")
        Assert.Equal(Nummer, Nr.Text)
        Nr.Focus()
        Nr.Text = "2001"
        Using Ja As New Timer With {.Interval = 100}
            AddHandler Ja.Tick, Sub()
                                    For Each f As Form In Application.OpenForms.Cast(Of Form)().Where(Function(o) o.Modal).ToList()
                                        f.DialogResult = DialogResult.Yes
                                    Next
                                End Sub
            Ja.Start()
            Dialog.OnDataChangeSave()
        End Using
        Assert.Equal("2001", Dialog.getDataObj()("AutomatenNr").m_strValue)
    End Sub

    <Fact>
    Public Sub SC20_ShowsTheChutesAndCardsOfItsDataSets()
        Using Dialog As BasisDialog = Öffnen("SC20.dts")
            Assert.IsType(Of SC20)(Dialog)
            Assert.Equal("1)       Cola", Feld(Dialog, "optAnwahl1", "Wahlzuordnung").Text)
            Assert.Equal("4711", Feld(Dialog, "txtPin1", "Installation", "AutomatenspezifischAutomat").Text)
            NummerÄndern(Dialog, "1001")
        End Using
        Using Dialog As BasisDialog = Neu("SU742")
            Assert.Equal("25)       Wahl 25", Feld(Dialog, "optAnwahl25", "Wahlzuordnung").Text)
            NummerÄndern(Dialog, "0")
        End Using
    End Sub

    <Fact>
    Public Sub PL100_ShowsTheSelectionsAndPrinterData()
        Using Dialog As BasisDialog = Öffnen("PL100.dts")
            Assert.IsType(Of PL100)(Dialog)
            Assert.Equal("2)       Karte 25", Feld(Dialog, "optAnwahl2", "Wahlzuordnung").Text)
            Assert.Equal("Musterstadt", Feld(Dialog, "txtFirmaOrt", "Installation", "AutomatenspezifischAutomat").Text)
            NummerÄndern(Dialog, "1002")
        End Using
        Using Dialog As BasisDialog = Neu("PL100")
            NummerÄndern(Dialog, "0")
        End Using
    End Sub

    <Fact>
    Public Sub SCPL_ShowsTheScAndPlSelections()
        Using Dialog As BasisDialog = Öffnen("SCPL.dts")
            Assert.IsType(Of SCPL)(Dialog)
            Assert.Equal("1)       Cola", Feld(Dialog, "optAnwahl1", "WahlzuordnungSC").Text)
            Assert.Equal("31)       Karte 15", Feld(Dialog, "optAnwahl1", "WahlzuordnungPL").Text)
            NummerÄndern(Dialog, "1003")
        End Using
        Using Dialog As BasisDialog = Neu("SC/PL")
            Assert.Equal("31)       Wahl 31", Feld(Dialog, "optAnwahl1", "WahlzuordnungPL").Text)
        End Using
    End Sub

    <Fact>
    Public Sub FSSUE_ShowsTheMotorFramesOfTheVariant()
        Using Dialog As BasisDialog = Öffnen("FSSUE.dts")
            Assert.IsType(Of FSSUE)(Dialog)
            Dim Raster As DataGridView = CType(Feld(Dialog, "dgvPriceWahl", "Wahlzuordnung"), DataGridView)
            Assert.Equal(8, Raster.RowCount)
            Assert.Equal("Cola", Raster(2, 0).Value)
            Assert.Equal("01,02", Raster(5, 0).Value)
            Dialog.OnDefault()
            Assert.Single(Raster.Parent.Parent.Controls.OfType(Of MFrame)())
            Assert.Equal("1", Dialog.getDataObj()("Control Flag 20").m_strValue)
            NummerÄndern(Dialog, "1004")
        End Using
        Using Dialog As BasisDialog = Neu("FS/SUE-LM")
            Assert.Equal("Wahl 2", CType(Feld(Dialog, "dgvPriceWahl", "Wahlzuordnung"), DataGridView)(2, 1).Value)
        End Using
    End Sub

    ' A control flag switched on in the flag grid reaches the data set as 1.
    <Fact>
    Public Sub FSSUE_ControlFlagSwitchedOnIsStoredAsOne()
        Using Dialog As BasisDialog = Öffnen("FSSUE.dts")
            Dim Raster As DataGridView = CType(Feld(Dialog, "dgvE60Opt", "Installation", "AutomatenspezifischAutomat"), DataGridView)
            Raster(1, 3).Value = MyResourcetext("E60Flag_3_set")
            GetType(DataGridView).GetMethod("OnCellEndEdit", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Raster, {New DataGridViewCellEventArgs(1, 3)})
            Assert.Equal("1", Dialog.getDataObj()("Control Flag 3").m_strChangedValue)
        End Using
    End Sub

    ' A price cell cleared on the FS/SUE screen is marked as invalid input and not stored.
    <Fact>
    Public Sub FSSUE_MarksAClearedPriceAsInvalid()
        Using Dialog As BasisDialog = Öffnen("FSSUE.dts")
            Dim Raster As DataGridView = CType(Feld(Dialog, "dgvPriceWahl", "Wahlzuordnung"), DataGridView)
            Raster(1, 0).Value = Nothing
            Assert.Equal("???", Raster(1, 0).Value)
        End Using
    End Sub

    <Fact>
    Public Sub FK_ShowsItsTwelveSelections()
        Using Dialog As BasisDialog = Öffnen("FK.dts")
            Assert.IsType(Of FK)(Dialog)
            Assert.Equal("Wasser", Feld(Dialog, "txtWahl2", "Wahlzuordnung").Text)
            NummerÄndern(Dialog, "1005")
        End Using
        Using Dialog As BasisDialog = Neu("FK")
            Assert.Equal("Wahl 12", Feld(Dialog, "txtWahl12", "Wahlzuordnung").Text)
        End Using
    End Sub

    ' A price changed on the SC20 screen reaches the data set in the stored unit.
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
