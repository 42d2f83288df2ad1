Imports System.Drawing.Printing
Imports System.Globalization
Imports System.IO
Imports System.Reflection
Imports BasisModul
Imports FehlerMeldung
Imports ModulLantario
Imports Xunit

' The Dosierung tab of Cis500 as the frame opens it (Xvfb): product 15 of a CIS 7401 with coffee
' (group 0: mixer 0, valve 20, motor 9) and cocoa (group 3: mixer 2, valve 22, motor 11, at
' position 3), each 0.5 s wait, 3.0 s run, speed 80; warm pump 150 ml in 9 s at speed 100.
Public Class DosierungTests
    Implements IDisposable

    ''' <summary>
    ''' Points to the program folder that holds HG2540.dts and Sielector.ini, and gives the machine
    ''' types.
    ''' </summary>
    Private ReadOnly cfg As New config()
    ''' <summary>
    ''' The data set the dialog works on; tests read stored values back through
    ''' Daten(key).m_strValue.
    ''' </summary>
    Private ReadOnly Daten As New CIData()
    Private ReadOnly Dialog As BasisDialog
    ''' <summary>
    ''' Set only by Zeige, so Feld, Teil, Wähle and Gespeichert need Zeige to have run first.
    ''' </summary>
    Private Dos As DosierungHeiss
    ''' <summary>
    ''' Ticks only while the message loop runs (DoEvents or a modal dialog), and then answers
    ''' whatever window is open so the test does not hang.
    ''' </summary>
    Private ReadOnly Wächter As New Timer With {.Interval = 100}
    Private ReadOnly Meldungen As New List(Of String)
    ''' <summary>
    ''' What the chart's value dialog is given. It must be set before the menu item that opens the
    ''' dialog is clicked.
    ''' </summary>
    Private Eingabe As Decimal
    ''' <summary>
    ''' Prüfung turns True only after Plausibilität has changed Sielector.ini; Ini keeps the file's
    ''' original bytes for Dispose.
    ''' </summary>
    Private Prüfung As Boolean
    Private Ini As Byte()
    Private ReadOnly Exportdatei As String = Path.Combine(Path.GetTempPath(), "DosierungTest.xls")
    ''' <summary>
    ''' Field initialisers run before the constructor body, so this keeps the culture from before
    ''' the switch to German.
    ''' </summary>
    Private ReadOnly Sprache As CultureInfo = Threading.Thread.CurrentThread.CurrentUICulture

    Public Sub New()
        ' German UI texts are what the assertions compare, such as "Kakao" and "1,5 Sekunden".
        Threading.Thread.CurrentThread.CurrentUICulture = New CultureInfo("de")
        Fehler.ParameterInit(True, False, cfg.m_BasePath)
        Dim Datei As String = Path.Combine(cfg.m_BasePath, "HG2540.dts")
        Daten.loadDataFile(Datei)
        Daten.mach_EVA = Daten.getEVA()
        Daten.m_Identifier = Daten.getIdentifier()
        Dim typ As AutomatenType = CType(cfg.m_AutomatenTypen(0), AutomatenType)
        ' The first machine type's dialog class is loaded by name from its assembly, as the frame
        ' does.
        Dialog = CType(Activator.CreateInstance(Assembly.Load(typ.AssemblyDialog).GetType(typ.ClassDialog)), BasisDialog)
        Dialog.typ = typ
        ' The order follows the frame: type file, compile, variant defaults and headers, then
        ' init.
        Daten.LoadTypeFile(typ, cfg.m_iLangIdx)
        Daten.CompileData()
        Dim v As Integer = Daten.getVariante(Nothing)
        Daten.SetDefaults(False, v)
        Daten.SetHeaders(v)
        Dialog.init(Daten, cfg, Datei)
        ' These are set after init but before Zeige, so the screen reads them when it is shown.
        Daten("Variante").m_strValue = "7401"
        Daten("ProduktTyp_15").m_strValue = "01"
        ' The 18 positions hold three per motor group, and 17 marks an unused one that gets zero
        ' times. Group 0 is positions 1 to 3 and group 3 is 10 to 12, so the cocoa motor 11 sits
        ' under key _15_12.
        Dim Motoren() As Integer = {0, 20, 9, 17, 17, 17, 17, 17, 17, 2, 22, 11, 17, 17, 17, 17, 17, 17}
        For i As Integer = 0 To 17
            Dim aktiv As Boolean = Motoren(i) <> 17
            Setze("Motornummer_15_" & (i + 1), Motoren(i).ToString("000"))
            ' Times are tenths of a second as three-digit text: "005" is 0.5 s and "030" is 3.0 s.
            Setze("Wartezeit_15_" & (i + 1), If(aktiv, "005", "000"))
            Setze("Laufzeit_15_" & (i + 1), If(aktiv, "030", "000"))
            Setze("Drehzahl_15_" & (i + 1), If(aktiv, "080", "000"))
        Next
        ' Ties the cocoa motor to calibration set 3, whose KalMenge of 200 the amount tests divide
        ' by.
        Setze("Motor_12", "3")
        Setze("KalMenge_ProduktMotor_3", "200")
        ' The warm pump's calibration speed, which scales the 150 ml per 9 s to the valve's speed.
        Setze("KalDZ_PumpeWarm", "100")
        AddHandler Wächter.Tick, AddressOf Antworten
        ' Started here so it also answers boxes raised while Zeige loads the screen.
        Wächter.Start()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Dialog.Dispose()
        Wächter.Stop()
        Threading.Thread.CurrentThread.CurrentUICulture = Sprache
        ' The ini is written back only when this test changed it. ReadIniFile reloads it so later
        ' tests see the shipped settings.
        If Prüfung Then
            File.WriteAllBytes(Path.Combine(cfg.m_BasePath, "Sielector.ini"), Ini)
            ReadIniFile()
        End If
    End Sub

    ' Switches the plausibility checks on in the shipped Sielector.ini of the program's folder.
    Private Sub Plausibilität()
        ' The bytes are kept before appending, so Dispose can restore the file exactly.
        Ini = File.ReadAllBytes(Path.Combine(cfg.m_BasePath, "Sielector.ini"))
        File.AppendAllLines(Path.Combine(cfg.m_BasePath, "Sielector.ini"), {"[Sielector]", "SetPlausibilität=1", "MaxMixerDrehzahl=100"}, Text.Encoding.Default)
        ReadIniFile()
        Prüfung = True
    End Sub

    Private Sub Setze(ByVal Schlüssel As String, ByVal Wert As String)
        Daten(Schlüssel).m_strValue = Wert
    End Sub

    ' Answers what the screen asks: message boxes (Yes/OK, text kept), the save dialog of the
    ' Excel export, the value dialog of the chart.
    Private Sub Antworten(ByVal sender As Object, ByVal e As EventArgs)
        ' ToList takes a snapshot, because clicking a button closes forms and changes OpenForms
        ' during the loop.
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If f.GetType().Name = "MessageBoxForm" Then
                ' The box text sits in a non-public field, so it is read by reflection.
                Meldungen.Add(CStr(f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)))
                f.Controls.OfType(Of Button)().First().PerformClick()
            ElseIf f.GetType().FullName.Contains("CommonDialog+DialogForm") Then
                ' The save dialog's path box is the combo box lying level with the "File name:"
                ' label; this relies on English dialog texts.
                Dim Name As Label = f.Controls.OfType(Of Label)().First(Function(l) l.Text = "File name:")
                f.Controls.OfType(Of ComboBox)().OrderBy(Function(c) Math.Abs(c.Top - Name.Top)).First().Text = Exportdatei
                f.Controls.OfType(Of Button)().First(Function(b) b.Text = "Save").PerformClick()
            ElseIf TypeOf f Is NordaTra.Werte Then
                CType(f.Controls("dupWert"), NumericUpDown).Value = Eingabe
                CType(f.Controls("cmdOK"), Button).PerformClick()
            End If
        Next
    End Sub

    ' Shows the dialog on its Dosierung tab with product 15 and motor group Gruppe selected.
    Private Sub Zeige(Optional ByVal Gruppe As Integer = 3)
        ' Show creates the controls; DoEvents after the tab switch lets DosierungHeiss1 be built
        ' before it is looked up.
        Dialog.Show()
        Dim Reiter As TabControl = CType(Dialog.Controls.Find("tabControl1", True)(0), TabControl)
        Reiter.SelectedTab = Reiter.TabPages("Dosierung")
        Application.DoEvents()
        Dos = CType(Dialog.Controls.Find("DosierungHeiss1", True)(0), DosierungHeiss)
        ' Index 0 is product 15, the one the constructor filled.
        Feld(Of ComboBox)("cboProdukt").SelectedIndex = 0
        Wähle(Gruppe)
    End Sub

    Private Sub Wähle(ByVal Gruppe As Integer)
        Feld(Of ComboBox)("cboMotorgruppe").SelectedIndex = Gruppe
        ' Setting SelectedIndex from code does not raise SelectionChangeCommitted, so the handler
        ' is called directly.
        Dos.cboMotorgruppe_SelectionChangeCommitted(Nothing, EventArgs.Empty)
        Application.DoEvents()
    End Sub

    Private Function Feld(Of T As Control)(ByVal Name As String) As T
        ' Searches Dos and all its children and takes the first match; an unknown name throws.
        Return CType(Dos.Controls.Find(Name, True)(0), T)
    End Function

    Private Function Teil(ByVal Name As String) As Object
        ' Reads non-public properties such as NewDiagramm, the menu items and the print documents.
        Return GetType(DosierungHeiss).GetProperty(Name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Dos)
    End Function

    Private Shared Sub Rufe(ByVal Ziel As Object, ByVal Methode As String, ByVal ParamArray Argumente() As Object)
        Dim Typ As Type = Ziel.GetType()
        ' Protected handlers such as OnLeave are declared on base classes, so the search climbs
        ' until a type declares the method.
        While Typ.GetMethod(Methode, BindingFlags.NonPublic Or BindingFlags.Instance) Is Nothing
            Typ = Typ.BaseType
        End While
        Typ.GetMethod(Methode, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Ziel, Argumente)
    End Sub

    ' Typing a value and leaving the box.
    Private Sub Tippe(ByVal Name As String, ByVal Wert As Decimal)
        Feld(Of NumericUpDown)(Name).Value = Wert
        ' Setting Value does not raise Leave, so OnLeave is raised to run the checks done on
        ' leaving the box.
        Rufe(Feld(Of NumericUpDown)(Name), "OnLeave", EventArgs.Empty)
    End Sub

    ' Takes the screen's values into the data set, as DataSave does without asking.
    Private Function Gespeichert(ByVal Schlüssel As String) As String
        ' DataSave(False) writes the screen into Daten, and only then is the key read.
        Dos.DataSave(False)
        Return Daten(Schlüssel).m_strValue
    End Function

    <Fact>
    Public Sub Produkt_und_Motorgruppe_zeigen_ihre_Dosierung()
        Zeige()
        ' ProduktTyp "01" is shown as Instant.
        Assert.Equal("Instant", Feld(Of Label)("lblProdukttyp").Text)
        Assert.Equal("Kakao", Feld(Of ComboBox)("cboMotorgruppe").Text)
        Assert.Contains("(Kakao)", Feld(Of GroupBox)("fraProdukt").Text)
        Assert.Equal(0.5D, Feld(Of NumericUpDown)("dupProduktmotorwartezeit").Value)
        Assert.Equal(3D, Feld(Of NumericUpDown)("dupProduktmotorlaufzeit").Value)
        Assert.Equal(80, Feld(Of Drehzahl)("DrehzahlProdukt").Value)
        ' 3 s at speed 80 with 150 ml per 9 s at 100: 40 ml; both valves run together.
        Assert.Equal(40D, Feld(Of NumericUpDown)("dupVentilMenge").Value)
        Assert.Equal("40", Feld(Of TextBox)("tbWatersum").Text)
    End Sub

    <Fact>
    Public Sub Laufzeit_unter_1_5_Sekunden_wird_gemeldet()
        ' Switched on before Zeige, so the checks are active when the screen loads.
        Plausibilität()
        Zeige()
        Tippe("dupProduktmotorlaufzeit", 1D)
        Assert.Contains(Meldungen, Function(m) m.Contains("1,5 Sekunden"))
        Assert.Equal(Color.Red, Feld(Of NumericUpDown)("dupProduktmotorlaufzeit").BackColor)
        ' The value is reported and coloured red but still stored as 10 tenths.
        Assert.Equal("010", Gespeichert("Laufzeit_15_12"))
    End Sub

    <Fact>
    Public Sub Produktwartezeit_vor_der_Ventilwartezeit_wird_gemeldet()
        Plausibilität()
        Zeige()
        Tippe("dupProduktmotorwartezeit", 0.2D)
        ' Choosing the group again is what brings the message about the 0.2 s product wait against
        ' the valve's 0.5 s.
        Wähle(3)
        Assert.Contains(Meldungen, Function(m) m.Contains("Produktwartezeit darf nicht kleiner als die Ventilwartezeit"))
        Assert.Equal("002", Gespeichert("Wartezeit_15_12"))
    End Sub

    <Fact>
    Public Sub Drehzahl_aendert_die_kalibrierte_Menge()
        Zeige()
        Dim Balken As TrackBar = Feld(Of Drehzahl)("DrehzahlProdukt").Controls.OfType(Of TrackBar)().First()
        Balken.Value = 60
        ' Setting Value does not raise Scroll, so OnScroll is raised to run the speed handler.
        Rufe(Balken, "OnScroll", EventArgs.Empty)
        ' 200 (0.1 g) in 100 (0.1 s) at speed 100: 0.02 per tenth and speed; 30 * 60 * 0.02 = 36.
        Assert.Equal(3.6D, Feld(Of NumericUpDown)("dupProduktmotormenge").Value)
        Assert.Equal("060", Gespeichert("Drehzahl_15_12"))
        ' Amounts are stored in tenths of a gram, so 3.6 g is "036".
        Assert.Equal("036", Daten("Mengenwert_15_12").m_strValue)
    End Sub

    <Fact>
    Public Sub Wassermenge_bestimmt_die_Ventillaufzeit()
        Zeige()
        Tippe("dupVentilMenge", 80D)
        ' The valve runs at speed 80, so the pump gives 150 / 9 * 0.8 = 13.33 ml/s, and 80 ml take
        ' 6.0 s, stored as "060".
        Assert.Equal(6D, Feld(Of NumericUpDown)("dupVentillaufzeit").Value)
        Assert.Equal("060", Gespeichert("Laufzeit_15_11"))
        Assert.Equal("080", Daten("Mengenwert_15_11").m_strValue)
    End Sub

    <Fact>
    Public Sub Wassermenge_ohne_Kalibrierung_wird_mit_Enter_uebernommen()
        Setze("Automatentyp", "CFS")
        Setze("Variante", "8405")
        Setze("ProduktTyp_15", "00")
        Setze("Laufzeit_15_11", "000")
        Zeige()
        ' The valve has no run time, so the calibration gives 0 for it.
        Feld(Of NumericUpDown)("dupVentilMenge").Value = 80D
        ' A KeyPress with carriage return is what commits the typed amount here.
        Rufe(Feld(Of NumericUpDown)("dupVentilMenge"), "OnKeyPress", New KeyPressEventArgs(Chr(13)))
        Assert.Equal("080", Gespeichert("Mengenwert_15_11"))
    End Sub

    <Fact>
    Public Sub Motorgruppe_wird_durch_eine_andere_ersetzt()
        Zeige()
        ' Choosing "Tee" swaps positions 10 to 12 to mixer 3, valve 23 and motor 12.
        Dim Ersatz As ComboBox = Feld(Of ComboBox)("cboErsatzMotor")
        Ersatz.SelectedIndex = Ersatz.Items.IndexOf("Tee")
        Rufe(Ersatz, "OnSelectionChangeCommitted", EventArgs.Empty)
        Assert.Contains("(Tee)", Feld(Of GroupBox)("fraProdukt").Text)
        Assert.Equal("012", Gespeichert("Motornummer_15_12"))
        Assert.Equal("023", Daten("Motornummer_15_11").m_strValue)
        Assert.Equal("003", Daten("Motornummer_15_10").m_strValue)
    End Sub

    <Fact>
    Public Sub Diagramm_Balken_ziehen_und_Menge_eingeben()
        Zeige()
        Feld(Of TabControl)("TabMotor").SelectedIndex = 1
        Application.DoEvents()
        ' The bar with TabIndex 11 is position 12, the cocoa motor.
        Dim Kakao As NordaTra.Labels = CType(Teil("NewDiagramm"), Control).Controls.OfType(Of NordaTra.Labels)().First(Function(l) l.TabIndex = 11)
        Dim Breite As Integer = Kakao.lblLaufzeit.Width
        ' A press 2 pixels inside the right edge and a move 5 pixels past it drag the run time
        ' longer.
        Rufe(Kakao.lblLaufzeit, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, Breite - 2, 2, 0))
        Rufe(Kakao.lblLaufzeit, "OnMouseMove", New MouseEventArgs(MouseButtons.Left, 1, Breite + 5, 2, 0))
        Assert.True(CInt(Gespeichert("Laufzeit_15_12")) > 30)
        ' 6.0 g at 3.0 s: speed 100 with the calibration.
        Tippe("dupProduktmotorlaufzeit", 3D)
        Eingabe = 6D
        Kakao.cmnMenge.PerformClick()
        Assert.Equal("100", Gespeichert("Drehzahl_15_12"))
        ' With the calibration's 0.02 per tenth and speed, 30 tenths at speed 100 give 60 tenths
        ' of a gram.
        Assert.Equal("060", Daten("Mengenwert_15_12").m_strValue)
    End Sub

    <Fact>
    Public Sub Motorgruppe_kopieren_und_einfuegen()
        Zeige(0)
        ' Copies group 0, coffee, and pastes it over group 4, positions 13 to 15.
        CType(Teil("mnuKopieren"), MenuItem).PerformClick()
        Wähle(4)
        CType(Teil("mnuEinfügen"), MenuItem).PerformClick()
        Assert.Equal("Kaffee 1", Feld(Of ComboBox)("cboMotorgruppe").Text)
        Assert.Equal("009", Gespeichert("Motornummer_15_15"))
        Assert.Equal("020", Daten("Motornummer_15_14").m_strValue)
        Assert.Equal("030", Daten("Laufzeit_15_15").m_strValue)
    End Sub

    <Fact>
    Public Sub Produkttyp_kalt_rechnet_mit_der_kalten_Pumpe()
        Setze("KalDZ_PumpeKalt", "50")
        Zeige()
        CType(Teil("tsmKalt"), ToolStripMenuItem).PerformClick()
        Assert.Equal("Kalt", Feld(Of Label)("lblProdukttyp").Text)
        ' 150 ml in 9 s at speed 50: 3 s at 80 give 80 ml.
        Assert.Equal("80", Feld(Of TextBox)("tbWatersum").Text)
        ' Cold is stored as product type "02".
        Assert.Equal("02", Gespeichert("ProduktTyp_15"))
    End Sub

    <Fact>
    Public Sub Kalte_Wassermenge_ohne_Laufzeit_wird_mit_Enter_uebernommen()
        Setze("KalDZ_PumpeKalt", "50")
        Setze("Laufzeit_15_11", "000")
        Zeige()
        CType(Teil("tsmKalt"), ToolStripMenuItem).PerformClick()
        Feld(Of NumericUpDown)("dupVentilMenge").Value = 80D
        Rufe(Feld(Of NumericUpDown)("dupVentilMenge"), "OnKeyPress", New KeyPressEventArgs(Chr(13)))
        Assert.Equal("080", Gespeichert("Mengenwert_15_11"))
    End Sub

    ' Stand-in printer: each page is a bitmap.
    Private Class Bilddrucker
        Inherits PrintController
        Public ReadOnly Seiten As New List(Of Bitmap)
        Public Overrides Function OnStartPage(ByVal document As PrintDocument, ByVal e As PrintPageEventArgs) As Graphics
            ' Each started page gets a new white 850 by 1100 bitmap, and what the page draws lands
            ' in it.
            Seiten.Add(New Bitmap(850, 1100))
            Dim g As Graphics = Graphics.FromImage(Seiten.Last())
            g.Clear(Color.White)
            Return g
        End Function
    End Class

    Private Shared Function Tinte(ByVal Seite As Bitmap) As Integer
        Dim n As Integer
        ' Every fourth pixel in each direction is sampled, and those with a red value below 128
        ' count as ink.
        For y As Integer = 0 To Seite.Height - 1 Step 4
            For x As Integer = 0 To Seite.Width - 1 Step 4
                If Seite.GetPixel(x, y).R < 128 Then n += 1
            Next
        Next
        Return n
    End Function

    <Fact>
    Public Sub Drucken_der_Motorgruppe_und_aller_Produkte()
        Zeige()
        For Each Name As String In {"PrintDocument1", "PrintDocument2"}
            Dim Drucker As New Bilddrucker()
            Dim Dokument As PrintDocument = CType(Teil(Name), PrintDocument)
            ' With the controller replaced, Print draws into bitmaps and needs no printer.
            Dokument.PrintController = Drucker
            Dokument.Print()
            Assert.NotEmpty(Drucker.Seiten)
            Assert.True(Tinte(Drucker.Seiten(0)) > 100, Name)
        Next
        ' Printing all products reads each one; the product shown is read back.
        Assert.Equal("030", Gespeichert("Laufzeit_15_12"))
    End Sub

    <Fact>
    Public Sub Excel_Export_des_Produkts()
        ' Deleted first so a file left over from an earlier run cannot make the test pass.
        File.Delete(Exportdatei)
        Zeige()
        ' The save dialog this opens is answered by Antworten with Exportdatei.
        Dos.ExportOnExcelProdukt()
        Using s As New FileStream(Exportdatei, FileMode.Open, FileAccess.Read)
            Dim Blatt = New NPOI.HSSF.UserModel.HSSFWorkbook(s).GetSheetAt(0)
            Assert.Equal("CAF1", Blatt.GetRow(0).GetCell(0).StringCellValue)
            Dim Kakao = Enumerable.Range(0, Blatt.LastRowNum + 1).Select(Function(r) Blatt.GetRow(r)).First(Function(r) r IsNot Nothing AndAlso r.GetCell(0)?.ToString() = "Kakao")
            ' In the cocoa row, column 2 holds the run time in seconds and column 3 the speed.
            Assert.Equal(3.0, Kakao.GetCell(2).NumericCellValue)
            Assert.Equal(80.0, Kakao.GetCell(3).NumericCellValue)
        End Using
        Assert.Contains(Meldungen, Function(m) m.Contains("Excel"))
        File.Delete(Exportdatei)
    End Sub

    <Fact>
    Public Sub Kalibrierwerte_rechnen_die_Produktmenge_um()
        Zeige()
        ' Without calibration values shown, the amount reads 0.
        Assert.Equal(0D, Feld(Of NumericUpDown)("dupProduktmotormenge").Value)
        Feld(Of CheckBox)("chkKalibrierwerte").Checked = True
        ' 0.02 per tenth and speed: 30 * 80 * 0.02 = 48.
        Assert.Equal(4.8D, Feld(Of NumericUpDown)("dupProduktmotormenge").Value)
        Assert.Equal("048", Gespeichert("Mengenwert_15_12"))
    End Sub

    <Fact>
    Public Sub Produktmenge_null_setzt_die_Laufzeit_auf_null()
        Zeige()
        Feld(Of CheckBox)("chkKalibrierwerte").Checked = True
        Tippe("dupProduktmotormenge", 0D)
        Assert.Equal(0D, Feld(Of NumericUpDown)("dupProduktmotormenge").Value)
        Assert.Equal("000", Gespeichert("Laufzeit_15_12"))
        Assert.Equal("000", Daten("Mengenwert_15_12").m_strValue)
    End Sub

    <Fact>
    Public Sub Feste_Drehzahl_kappt_Menge_und_Laufzeit_bei_50_Sekunden()
        Setze("ProduktTyp_15", "00")
        Setze("Motor_10", "9")
        Setze("KalMenge_ProduktMotor_9", "050")
        Zeige(0)
        Feld(Of CheckBox)("chkKalibrierwerte").Checked = True
        ' Motor 9 doses at speed 100 with 0.005 per tenth and speed: 30 g would take 60 s.
        Tippe("dupProduktmotormenge", 30D)
        ' The run time is capped at 50 s: 500 tenths * 100 * 0.005 = 250 tenths, 25.0 g.
        Assert.Equal(25D, Feld(Of NumericUpDown)("dupProduktmotormenge").Value)
        Assert.Equal(50D, Feld(Of NumericUpDown)("dupProduktmotorlaufzeit").Value)
        Assert.Equal("250", Gespeichert("Mengenwert_15_3"))
        Assert.Equal("1", Daten("LaufzeitHigh_15_3").m_strValue)
        ' 500 tenths are stored as a high byte 1 and a low byte 244, since 256 + 244 = 500.
        Assert.Equal("244", Daten("Laufzeit_15_3").m_strValue)
    End Sub

    <Fact>
    Public Sub Feste_Drehzahl_mit_Zweipunktkalibrierung()
        Setze("ProduktTyp_15", "00")
        Setze("Motor_10", "9")
        ' 128 in SondereinstellungenG switches on the two-point calibration.
        Setze("SondereinstellungenG", "128")
        Zeige(0)
        Feld(Of CheckBox)("chkKalibrierwerte").Checked = True
        ' Both points of motor 9 give 100 in 100 tenths at speed 100: 5.0 g take 5.0 s.
        Tippe("dupProduktmotormenge", 5D)
        Assert.Equal(5D, Feld(Of NumericUpDown)("dupProduktmotormenge").Value)
        Assert.Equal(5D, Feld(Of NumericUpDown)("dupProduktmotorlaufzeit").Value)
        Assert.Equal("050", Gespeichert("Laufzeit_15_3"))
        Assert.Equal("050", Daten("Mengenwert_15_3").m_strValue)
    End Sub

    <Fact>
    Public Sub Zweipunktkalibrierung_und_ihre_Umkehrungen()
        Setze("SondereinstellungenG", "128")
        Setze("KalDZ_ProduktMotor_3", "50")
        Setze("KalMenge_ProduktMotor_3", "250")
        Setze("KalXMenge_ProduktMotor_3", "400")
        Zeige()
        Feld(Of CheckBox)("chkKalibrierwerte").Checked = True
        ' 250 at speed 50 and 400 at 100 in 100 tenths: 1 + 0.03 * speed per tenth; 30 * 3.4 = 102.
        Assert.Equal(10.2D, Feld(Of NumericUpDown)("dupProduktmotormenge").Value)
        Dim Methode = Function(n As String) GetType(DosierungHeiss).GetMethod(n, BindingFlags.NonPublic Or BindingFlags.Instance)
        ' The reverse step: 102 / 30 = 3.4 = 1 + 0.03 * 80, so speed 80. The first argument 2 is
        ' passed as is.
        Assert.Equal(80, Methode("Produkt_CalcZweipunktDZ").Invoke(Dos, New Object() {2, 102.0, 30.0}))
        ' The run time comes back as 30 tenths: 102 / (1 + 0.03 * 80).
        Assert.Equal(30.0, CDbl(Methode("Produkt_CalcZweipunktLZ").Invoke(Dos, New Object() {2, 102.0, 80})), 6)
    End Sub

    <Fact>
    Public Sub Zweipunktkalibrierung_an_der_letzten_Motorposition()
        Setze("Automatentyp", "HPE")
        Setze("Variante", "2101")
        Setze("SondereinstellungenG", "128")
        Setze("Motor_12", "10")
        Setze("KalDZ_ProduktMotor_10", "50")
        Setze("KalMenge_ProduktMotor_10", "250")
        Setze("KalXMenge_ProduktMotor_10", "400")
        Zeige()
        Feld(Of CheckBox)("chkKalibrierwerte").Checked = True
        Assert.Equal(10.2D, Feld(Of NumericUpDown)("dupProduktmotormenge").Value)
        Assert.Equal(60D, Feld(Of NumericUpDown)("dupExtraProduktMenge").Maximum)
        ' 1 + 0.03 * speed per tenth: 6.0 g in 3.0 s need speed 33, and 2.0 s at 33 give 4.0 g.
        Tippe("dupProduktmotormenge", 6D)
        ' 60 / 30 = 2 = 1 + 0.03 * speed gives 33.3, stored as 33.
        Assert.Equal("033", Gespeichert("Drehzahl_15_12"))
        Assert.Equal("060", Daten("Mengenwert_15_12").m_strValue)
        Tippe("dupProduktmotorlaufzeit", 2D)
        ' 20 tenths * (1 + 0.03 * 33) = 39.8, rounded to 40.
        Assert.Equal("040", Gespeichert("Mengenwert_15_12"))
    End Sub

    <Fact>
    Public Sub Zucker_beim_Bruehprodukt_startet_nicht_vor_seinem_Wasser()
        Setze("ProduktTyp_15", "00")
        Setze("Motornummer_15_6", "015")
        Setze("Motornummer_15_7", "007")
        ' Position 8 holds valve 27, and its wait of 1.0 s is the one the sugar is measured
        ' against.
        Setze("Motornummer_15_8", "027")
        Setze("Wartezeit_15_6", "005")
        Setze("Wartezeit_15_8", "010")
        Zeige(1)
        ' Sugar mixes in the whitener mixer with water of valve 27 (slot 7), which waits 1.0 s.
        Assert.Equal(0, Dos.Test_WZ(3))
        Tippe("dupProduktmotorwartezeit", 1.5D)
        ' The test expects -1 once the product wait of 1.5 s passes the valve's 1.0 s.
        Assert.Equal(-1, Dos.Test_WZ(3))
    End Sub

    <Fact>
    Public Sub Ventil_wartet_beim_Bruehprodukt_laenger_als_der_Kakao()
        Setze("ProduktTyp_15", "00")
        Setze("Wartezeit_15_11", "010")
        Zeige()
        ' Cocoa valve 22 waits 1.0 s, its product motor only 0.5 s.
        Assert.Equal(0, Dos.Test_WZ(9))
    End Sub

    <Fact>
    Public Sub Laufzeit_ueber_25_5_Sekunden_uebersteht_Speichern_und_Laden()
        Zeige()
        Tippe("dupProduktmotorlaufzeit", 30D)
        Gespeichert("Laufzeit_15_12")
        Dim Datei As String = Path.Combine(Path.GetTempPath(), "DosierungTest.dts")
        Daten.SaveDataFile(Datei, False)
        Dim Geladen As New CIData()
        ' The type file is loaded before the data file, and the data is compiled after both.
        Geladen.LoadTypeFile(Dialog.typ, cfg.m_iLangIdx)
        Geladen.loadDataFile(Datei)
        Geladen.CompileData()
        ' Deleted before the assertions, so a failing one leaves no file behind.
        File.Delete(Datei)
        ' 300 tenths: low byte 44, high byte 1.
        Assert.Equal("044", Geladen("Laufzeit_15_12").m_strValue)
        ' 300 tenths = 256 + 44.
        Assert.Equal("1", Geladen("LaufzeitHigh_15_12").m_strValue)
    End Sub

End Class
