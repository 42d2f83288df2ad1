Imports System.IO
Imports System.Reflection
Imports BasisModul
Imports FehlerMeldung
Imports ModulLantario
Imports NPOI.HSSF.UserModel
Imports Xunit

' The screens share the state of mod_Declare (machine type, language), so no two tests run at once.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' The jobs of the screens behind Cis500 and Statistik as the frame opens them: assignment,
' statistics, print (to the stand-in printer of stubs/Drucker or to a file), preview, Excel, help.
Public Class ScreensTests
    Implements IDisposable

    ''' <summary>
    ''' Gives the base path of the data files, the machine types and the language index to every
    ''' helper.
    ''' </summary>
    Private ReadOnly cfg As config
    ' Answers the modal dialogs (see Beantworte); a dialog is closed only once Fertig says so.
    Private ReadOnly Antworten As Timer
    ''' <summary>
    ''' By default every modal dialog other than a file dialog is answered on the next tick; a test
    ''' that must wait, such as the preview test, replaces this.
    ''' </summary>
    Private Fertig As Func(Of Boolean) = Function() True
    ' The button the answered dialogs return (OK unless a test needs Yes).
    Private Antwort As DialogResult = DialogResult.OK

    Public Sub New()
        ' English UI culture makes the screens load English resource texts, which the journal test
        ' compares word for word.
        Threading.Thread.CurrentThread.CurrentUICulture = New Globalization.CultureInfo("en")
        cfg = New config()
        Fehler.ParameterInit(True, False, cfg.m_BasePath)
        ' The timer starts before any test opens a dialog, so modal dialogs opened during a test's
        ' own calls are answered.
        Antworten = Beantworte()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Disposing the timer stops its ticks, so this instance does not answer dialogs after the
        ' test ends.
        Antworten.Dispose()
    End Sub

#Region "Helpers"
    ' Opens a data set as the frame does (Form1.FileOpen); Typ and Eva replace the machine type and
    ' EVA-DTS version it names.
    Private Function Öffnen(ByVal dts As String, ByRef Daten As CIData, Optional ByVal Typ As String = Nothing, Optional ByVal Eva As String = Nothing) As BasisDialog
        Dim Datei As String = Path.Combine(cfg.m_BasePath, dts)
        Daten = New CIData()
        Assert.True(Daten.loadDataFile(Datei))
        ' A given Eva replaces the EVA-DTS version read from the file.
        Daten.mach_EVA = If(Eva, Daten.getEVA())
        Daten.m_Identifier = Daten.getIdentifier()
        ' Statistics files get the statistics type and every other file gets the first configured
        ' machine type.
        Dim At As AutomatenType = If(Daten.m_fileType = CIData.FileType.Statistic, cfg.m_StatisticTyp, CType(cfg.m_AutomatenTypen(0), AutomatenType))
        ' Creates the dialog class named by the type through reflection.
        Dim Dialog As BasisDialog = CType(Activator.CreateInstance(Assembly.Load(At.AssemblyDialog).GetType(At.ClassDialog)), BasisDialog)
        Dialog.typ = At
        ' The type file in the configured language must load before CompileData runs.
        Assert.True(Daten.LoadTypeFile(At, cfg.m_iLangIdx))
        Daten.CompileData()
        If Daten.m_fileType = CIData.FileType.Config Then
            Dim v As Integer = Daten.getVariante(Nothing)
            Daten.SetDefaults(False, v)
            Daten.SetHeaders(v)
        End If
        ' The machine type is replaced after defaults and headers are set and before init, so init
        ' already sees the replaced type.
        If Typ IsNot Nothing Then Daten("Automatentyp").m_strValue = Typ
        Dialog.init(Daten, cfg, Datei)
        Return Dialog
    End Function

    ' The statistics file with more journal lines: a cash, a token and a card sale, a debug and an error entry.
    Private Function StatistikMitJournal() As String
        ' The file is written into the base path and rewritten on each call: Statistik.dts
        ' followed by the four extra EA1 lines.
        Dim Datei As String = Path.Combine(cfg.m_BasePath, "StatistikJournal.dts")
        File.WriteAllLines(Datei, File.ReadAllLines(Path.Combine(cfg.m_BasePath, "Statistik.dts")).Concat(
            {"EA1*PVD*20240314*101500*4*3*80*19*", "EA1*PVD*20240314*101600*5*4*200*64*",
             "EA1*DEB*20240314*130000*6*0*3**", "EA1*EAB*20240314*140000*7*1***0"}))
        Return Datei
    End Function

    ' Shows the dialog and the page named Seite with every tab page above it, as a user picks them.
    Private Shared Sub Zeige(ByVal Dialog As BasisDialog, ByVal Seite As String)
        ' DoEvents lets the shown form create its controls and lay them out before they are
        ' searched.
        If Not Dialog.Visible Then Dialog.Show()
        Application.DoEvents()
        ' Find searches all descendants, and (0) throws if no control has that name.
        Dim Ctl As Control = Dialog.Controls.Find(Seite, True)(0)
        Dim Pfad As New List(Of TabPage)
        ' Walks up to the dialog and inserts each tab page at the front, so the list runs from the
        ' outermost page inward.
        Do While Ctl IsNot Dialog
            If TypeOf Ctl Is TabPage Then Pfad.Insert(0, CType(Ctl, TabPage))
            Ctl = Ctl.Parent
        Loop
        For Each Page As TabPage In Pfad
            ' Outer pages are selected before inner ones, and DoEvents after each lets that page's
            ' handlers run before the next level is picked.
            CType(Page.Parent, TabControl).SelectedTab = Page
            Application.DoEvents()
        Next
    End Sub

    ' A member the program keeps Friend or Private.
    Private Shared Function Feld(ByVal o As Object, ByVal Name As String) As Object
        ' Public and non-public instance members are searched, properties before fields; an
        ' unknown name leaves GetField with Nothing, and GetValue then throws.
        Const F As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public
        Dim p As PropertyInfo = o.GetType().GetProperty(Name, F)
        If p IsNot Nothing Then Return p.GetValue(o)
        Return o.GetType().GetField(Name, F).GetValue(o)
    End Function

    ' Raises a control's own event (OnLeave, OnClick) as the user's action would.
    Private Shared Sub Löse(ByVal Ctl As Control, ByVal Ereignis As String)
        ' Finds the protected On method of Control by name and passes EventArgs.Empty, so it only
        ' works for handlers that take plain EventArgs.
        GetType(Control).GetMethod(Ereignis, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Ctl, {EventArgs.Empty})
    End Sub

    ' Answers the modal dialogs the jobs open: a file dialog with its Save button (the file name was
    ' set before), everything else with OK once Fertig says so.
    Private Function Beantworte() As Timer
        ' A Windows Forms timer ticks on the UI thread, so it keeps ticking every 100 ms inside a
        ' modal dialog's message loop.
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               ' The open forms are copied to a list because answering a form
                               ' closes it and changes the collection.
                               For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                   If Not f.Modal Then Continue For
                                   ' File dialogs are recognised by a child whose type name is
                                   ' MWFFileView; pressing their AcceptButton saves under the
                                   ' FileName the test set beforehand.
                                   If f.Controls.Cast(Of Control)().Any(Function(c) c.GetType().Name = "MWFFileView") Then
                                       CType(f.AcceptButton, Button).PerformClick()
                                   ElseIf Fertig() Then
                                       ' Setting DialogResult closes the modal form, and its
                                       ' ShowDialog returns Antwort.
                                       f.DialogResult = Antwort
                                   End If
                               Next
                           End Sub
        t.Start()
        Return t
    End Function

    ' Mono prints and previews only on an installed printer: stubs/Drucker/drucker.sh sets up the stand-in.
    Private Shared Sub Drucker()
        ' Printing tests call this first, so a missing printer fails here with a clear message
        ' rather than inside the print job.
        Assert.True(Printing.PrinterSettings.InstalledPrinters.Count > 0, "no printer: run stubs/Drucker/drucker.sh")
    End Sub

    ' A fresh file name in the temp folder.
    Private Shared Function Neu(ByVal Endung As String) As String
        ' A Guid in "N" format gives 32 hex digits with no hyphens, so names never collide; the
        ' files are not deleted.
        Dim Datei As String = Path.Combine(Path.GetTempPath(), "screens_" & Guid.NewGuid().ToString("N") & Endung)
        Return Datei
    End Function


    ' The changed data objects whose name starts with Name, as "name=new value".
    Private Shared Function Geändert(ByVal Daten As CIData, ByVal Name As String) As String()
        ' Only objects with m_bChangeValue set count, in the order of Components; for example, a
        ' lone changed selection 1 gives {"SperrenWahl_1=0001"}, and comparing whole arrays also
        ' proves no other object with that prefix changed.
        Return Daten.Components.Cast(Of DataObj)().Where(Function(d) d.m_bChangeValue AndAlso d.m_strId.StartsWith(Name)).Select(Function(d) d.m_strId & "=" & d.m_strChangedValue).ToArray()
    End Function

    ' All cell texts of the first sheet of an .xls file.
    Private Shared Function Zellen(ByVal Datei As String) As List(Of String)
        Dim Texte As New List(Of String)
        Using s As New FileStream(Datei, FileMode.Open, FileAccess.Read)
            ' HSSFWorkbook reads the binary .xls format, and only the first sheet is read.
            Dim Blatt = New HSSFWorkbook(s).GetSheetAt(0)
            For r As Integer = Blatt.FirstRowNum To Blatt.LastRowNum
                ' Rows with no cells are Nothing and are skipped; every cell of the other rows
                ' adds its text.
                If Blatt.GetRow(r) Is Nothing Then Continue For
                For Each z In Blatt.GetRow(r).Cells
                    Texte.Add(z.ToString())
                Next
            Next
        End Using
        Return Texte
    End Function

    ' The list on a statistics page as text, one line a row.
    Private Shared Function Zeilen(ByVal Dialog As BasisDialog, ByVal Liste As String) As List(Of String)
        ' The list is taken through Feld because it is not public; sub-items are joined with "|",
        ' so a row with the columns 1, 5, ... reads "1|5|...".
        Return CType(Feld(Dialog, Liste), ListView).Items.Cast(Of ListViewItem)().Select(
            Function(it) String.Join("|", it.SubItems.Cast(Of ListViewItem.ListViewSubItem)().Select(Function(x) x.Text))).ToList()
    End Function
#End Region

#Region "Assignment"
    <Fact>
    Public Sub ZuordnungHG_Sigusto32_WritesPricesTextsAndLockState()
        Dim Daten As CIData = Nothing
        ' Opens the data as machine type CPM with EVA version 6.1, which shows the Sigusto32
        ' selections on ZuordnungHG.
        Using Dialog As BasisDialog = Öffnen("HG2540.dts", Daten, "CPM", "6.1")
            Zeige(Dialog, "Wahlzuordnung")
            Dim Hg As ZuordnungHG = CType(Feld(Dialog, "ZuordnungHG1"), ZuordnungHG)
            ' First picks the selection control whose A side is selection 3 and throws if there is
            ' none.
            Dim W As Wahl_Sigusto32 = CType(Feld(Feld(Hg, "Anwahl_Sigusto32_1"), "pnlWahl"), Panel).Controls.OfType(Of Wahl_Sigusto32)().First(Function(x) x.WahlAIndex = 3)

            W.AnwahltextA = "Kakao"
            ' The text reaches the data only when the text box raises Leave.
            Löse(CType(Feld(W, "txtWahlA"), Control), "OnLeave")
            Assert.Equal("Kakao", Daten("WahlBez_3").m_strChangedValue)

            Dim A As Preisanzeige = CType(Feld(W, "PreisanzeigeA"), Preisanzeige)
            ' 1.5 is stored as "150", and a single A price writes both the first price and the
            ' cash price of selection 3.
            A.Value = 1.5D
            Löse(A, "OnLeave")
            Assert.Equal("150", Daten("WahlPreis1_3").m_strChangedValue)
            Assert.Equal("150", Daten("WahlPreis_Cash_3").m_strChangedValue)

            ' With price list 1 chosen, the B side of the same control writes that list's price
            ' for selection 4: 2.2 becomes "220".
            CType(Feld(Hg, "optPreisliste1"), RadioButton).Checked = True
            Dim B As Preisanzeige = CType(Feld(W, "PreisanzeigeB"), Preisanzeige)
            B.Value = 2.2D
            Löse(B, "OnLeave")
            Assert.Equal("220", Daten("WahlPreis_PL1_4").m_strChangedValue)

            ' The fourth radio button of the A settings is the one whose click writes "0001".
            Dim Gesperrt As RadioButton = CType(Feld(W, "WahleinstellungA"), Wahleinstellung).Controls.OfType(Of RadioButton)()(3)
            Löse(Gesperrt, "OnClick")
            Assert.Equal("0001", Daten("SperrenWahl_3").m_strChangedValue)
        End Using
    End Sub

    ' 14 and 21 selections (CIS, 21 by bit 8 of SondereinstellungenF), Barista Uno (HBU) and dratera
    ' (CVT-KP): the lock state and price of selection 1 reach the data.
    <Theory>
    <InlineData(Nothing, "ZuordnungCis500_14Wahlen1", "0")>
    <InlineData(Nothing, "ZuordnungCis500_21Wahlen1", "8")>
    <InlineData("HBU", "Zuordnung_BaristaUno1", "0")>
    <InlineData("CVT-KP", "Zuordnung_dratera1", "0")>
    Public Sub Cis500_AssignmentScreens_WriteLockStateAndPrice(ByVal Typ As String, ByVal Name As String, ByVal SondereinstellungenF As String)
        Dim Daten As CIData = Nothing
        Using Dialog As BasisDialog = Öffnen("HG2540.dts", Daten, Typ)
            ' The special setting is set before the page is first shown, because it decides
            ' between the 14 and 21 selections screens.
            Daten("SondereinstellungenF").m_strValue = SondereinstellungenF
            Zeige(Dialog, "Wahlzuordnung")
            Dim Screen As Control = CType(Feld(Dialog, Name), Control)
            ' The screen is visible only if the machine type and setting selected it.
            Assert.True(Screen.Visible)
            Dim We As Wahleinstellung = CType(Feld(Screen, "Wahleinstellung1"), Wahleinstellung)
            Löse(We.Controls.OfType(Of RadioButton)()(3), "OnClick")
            Löse(We, "OnLeave")
            ' Comparing whole arrays proves that only selection 1 changed.
            Assert.Equal({"SperrenWahl_1=0001"}, Geändert(Daten, "SperrenWahl_"))
            Dim Pa As Preisanzeige = CType(Feld(Screen, "Preisanzeige1"), Preisanzeige)
            Pa.Value = 1.7D
            Löse(Pa, "OnLeave")
            Assert.Equal({"WahlPreis1_1=170"}, Geändert(Daten, "WahlPreis1_"))
        End Using
    End Sub

    ' Switching the level of the 14 selections and dratera screens shows a lock state "0000" (frei)
    ' of the other level, not the state of the level shown before.
    <Theory>
    <InlineData(Nothing, "ZuordnungCis500_14Wahlen1")>
    <InlineData("CVT-KP", "Zuordnung_dratera1")>
    Public Sub Cis500_AssignmentScreens_ShowAFreeSelectionOfTheOtherLevel(ByVal Typ As String, ByVal Name As String)
        Dim Daten As CIData = Nothing
        Using Dialog As BasisDialog = Öffnen("HG2540.dts", Daten, Typ)
            Daten("SondereinstellungenF").m_strValue = "0"
            ' With "0010" the selection shows CheckState 2 on the level that opens first.
            Daten("SperrenWahl_3").m_strValue = "0010"
            Zeige(Dialog, "Wahlzuordnung")
            Dim Screen As Control = CType(Feld(Dialog, Name), Control)
            Dim We As Wahleinstellung = CType(Feld(Screen, "Wahleinstellung3"), Wahleinstellung)
            ' Shows the state of the level displayed first.
            Assert.Equal(2, We.CheckState)
            ' Checking chkUm1 switches the level, so the control must show the free state 0.
            CType(Feld(Screen, "chkUm1"), CheckBox).Checked = True
            Assert.Equal(0, We.CheckState)
        End Using
    End Sub

    ' Data received while the Barista Uno (HBU) screen is open shows a lock state now "0000" (frei).
    <Fact>
    Public Sub BaristaUno_ReceivedDataShowsAFreeSelection()
        Dim Daten As CIData = Nothing
        Using Dialog As BasisDialog = Öffnen("HG2540.dts", Daten, "HBU")
            Daten("Variante").m_strValue = "BARISTA_UNO"
            Daten("SperrenWahl_3").m_strValue = "0010"
            Zeige(Dialog, "Wahlzuordnung")
            Dim We As Wahleinstellung = CType(Feld(Feld(Dialog, "Zuordnung_BaristaUno1"), "Wahleinstellung3"), Wahleinstellung)
            Assert.Equal(2, We.CheckState)
            Daten("SperrenWahl_3").m_strValue = "0000"
            ' Receiving runs OnReceiveStart and then OnReceive, as a transfer does, and showing
            ' the page again redraws it from the new data.
            Dialog.OnReceiveStart()
            Dialog.OnReceive()
            Zeige(Dialog, "Wahlzuordnung")
            Assert.Equal(0, We.CheckState)
        End Using
    End Sub

    ' The display preview of the dratera screen (CVT-KP) shows the prices of the key pressed.
    <Fact>
    Public Sub Dratera_PreviewShowsThePricesOfThePressedKey()
        Dim Daten As CIData = Nothing
        Using Dialog As BasisDialog = Öffnen("HG2540.dts", Daten, "CVT-KP")
            Zeige(Dialog, "Wahlzuordnung")
            Dim Screen As Control = CType(Feld(Dialog, "Zuordnung_dratera1"), Control)
            ' Choosing key 2 rewrites the first display line for that key.
            CType(Feld(Screen, "optAnwahl2"), RadioButton).Checked = True
            Dim Zeile As String = CType(Feld(Screen, "txtDisplay"), TextBox).Lines(0)
            Assert.StartsWith("02:", Zeile)
            ' CStr turns the prices into strings, so the F format is ignored and only the width of
            ' 4 applies; where the culture uses a decimal point, 1.5 and 1.4 end the line as "
            ' 1.5/ 1.4".
            Assert.EndsWith(String.Format("{0,4:F}/{1,4:F}", CStr(Formatausgabe(150, 2)), CStr(Formatausgabe(140, 2))), Zeile)
        End Using
    End Sub

    ' A Barista Uno (HBU) selection without text whose last shaft is 01 to 09 gets that shaft's text;
    ' one whose shaft has no text gets none, not the previous selection's; one with no shaft at all
    ' gets none and leaves the defaults of the selections after it.
    <Fact>
    Public Sub BaristaUno_DefaultTextOfAShaftBelowTen()
        Dim Daten As CIData = Nothing
        Using Dialog As BasisDialog = Öffnen("HG2540.dts", Daten, "HBU")
            Daten("Variante").m_strValue = "BARISTA_UNO"
            Daten("Wahl_1").m_strValue = "05"
            Daten("WahlBez_1").m_strValue = ""
            Daten("Wahl_2").m_strValue = "99"
            Daten("WahlBez_2").m_strValue = ""
            Daten("Wahl_3").m_strValue = ""
            Daten("WahlBez_3").m_strValue = ""
            Daten("Wahl_4").m_strValue = "05"
            Daten("WahlBez_4").m_strValue = ""
            ' The question the screen asks while filling in default texts is answered Yes, so the
            ' defaults are written.
            Antwort = DialogResult.Yes
            Zeige(Dialog, "Wahlzuordnung")
            Assert.Equal("POT", Daten("WahlBez_1").m_strChangedValue)
            Assert.Equal("", Daten("WahlBez_2").m_strChangedValue)
            Assert.Equal("POT", Daten("WahlBez_4").m_strChangedValue)
        End Using
    End Sub

    <Fact>
    Public Sub ZuordnungHG_SielCup_TakesATypedPriceAtOnce()
        Dim Daten As CIData = Nothing
        Using Dialog As BasisDialog = Öffnen("HG2540.dts", Daten, "SiCu")
            Zeige(Dialog, "Wahlzuordnung")
            Dim Hg As ZuordnungHG = CType(Feld(Dialog, "ZuordnungHG1"), ZuordnungHG)
            ' The second tab holds the SielCup selections, and DoEvents lets it build them before
            ' they are searched.
            CType(Feld(Hg, "TabControl3"), TabControl).SelectedIndex = 1
            Application.DoEvents()
            ' TabIndex 2 picks the control that writes selection 2.
            Dim W As Wahl_SielCup = CType(Feld(Feld(Hg, "Anwahl_SielCup1"), "pnlWahl"), Panel).Controls.OfType(Of Wahl_SielCup)().First(Function(x) x.TabIndex = 2)
            Dim Feldpreis As NumericUpDown = W.Preisanzeige1.Controls.OfType(Of NumericUpDown)().First()
            ' Focusing the inner NumericUpDown makes the price display active, and the assertion
            ' checks that before the value is set.
            Feldpreis.Focus()
            Application.DoEvents()
            Assert.True(W.Preisanzeige1.Aktiv)
            W.Preisanzeige1.Value = 0.8D
            ' While the display is active, a new value reaches the data at once, with no Leave:
            ' 0.8 becomes "80".
            Assert.Equal("80", Daten("WahlPreis1_2").m_strChangedValue)
        End Using
    End Sub

    <Fact>
    Public Sub ZuordnungHG_HPE_TakesTheLockStateOnLeave()
        Dim Daten As CIData = Nothing
        Using Dialog As BasisDialog = Öffnen("HG2540.dts", Daten, "HPE")
            Zeige(Dialog, "Wahlzuordnung")
            Dim Hg As ZuordnungHG = CType(Feld(Dialog, "ZuordnungHG1"), ZuordnungHG)
            Dim We As Wahleinstellung = CType(Feld(Hg, "pnlEinstellungen"), Panel).Controls.OfType(Of Wahleinstellung)().First(Function(x) x.TabIndex = 2)
            ' A click alone leaves the change flag clear; the state is written only when the
            ' settings control raises Leave, and for the second radio button it is "1000".
            Löse(We.Controls.OfType(Of RadioButton)()(1), "OnClick")
            Assert.False(Daten("SperrenWahl_2").m_bChangeValue)
            Löse(We, "OnLeave")
            Assert.Equal("1000", Daten("SperrenWahl_2").m_strChangedValue)
        End Using
    End Sub
#End Region

#Region "Statistics"
    <Fact>
    Public Sub Statistik_SalesTab_FiltersByPaymentType()
        Dim Daten As CIData = Nothing
        Using Dialog As BasisDialog = Öffnen(StatistikMitJournal(), Daten)
            Zeige(Dialog, "Verkäufe")
            ' With the default cash filter, the list shows four rows.
            Assert.Equal(4, Zeilen(Dialog, "lsvBarverkäufe").Count)
            CType(Feld(Dialog, "optToken"), RadioButton).Checked = True
            Dim Token As List(Of String) = Zeilen(Dialog, "lsvBarverkäufe")
            ' Single throws unless the token filter leaves exactly one row, and the first column
            ' counts that token sale as number 1.
            Assert.Equal("1|5", Token.Single().Substring(0, 3))
            Assert.Equal("2.00 €", CType(Feld(Dialog, "txtGesamtverkaufswertBar"), TextBox).Text)
            CType(Feld(Dialog, "optBar"), RadioButton).Checked = True
            ' Returning to the cash filter lists the rows again.
            Assert.EndsWith("0.80 €", Zeilen(Dialog, "lsvBarverkäufe")(1))
            ' Back from the fault list, the token sale is counted afresh: still number 1.
            Zeige(Dialog, "Fehler_")
            Zeige(Dialog, "Verkäufe")
            CType(Feld(Dialog, "optToken"), RadioButton).Checked = True
            Assert.Equal("1|5", Zeilen(Dialog, "lsvBarverkäufe").Single().Substring(0, 3))
        End Using
    End Sub

    <Fact>
    Public Sub Statistik_JournalTab_ShowsDebugAndErrorTexts()
        Dim Daten As CIData = Nothing
        Using Dialog As BasisDialog = Öffnen(StatistikMitJournal(), Daten)
            Zeige(Dialog, "JournalKomplett")
            ' The rows are joined with line feeds, so Contains can find a column bounded by "|" in
            ' any row.
            Dim Journal As String = String.Join(vbLf, Zeilen(Dialog, "lsvJournal"))
            Assert.Contains("|DEB|Displaylighting was switched off|", Journal)
            Assert.Contains("|EAB|interim cashbox could not return money to costumer|", Journal)
        End Using
    End Sub
#End Region

#Region "Print, preview, Excel, help"
    <Fact>
    Public Sub Cis500_Print_PrintsTheAssignmentToAFile()
        Drucker()
        Dim Daten As CIData = Nothing
        Using Dialog As BasisDialog = Öffnen("HG2540.dts", Daten, "CPM")
            Zeige(Dialog, "Wahlzuordnung")
            ' The PrintDocument of the assignment control is reached through two non-public
            ' members.
            Dim Doc As Printing.PrintDocument = CType(Feld(Feld(Dialog, "ZuordnungHG1"), "PrintDocument1"), Printing.PrintDocument)
            Dim Seiten As Integer = 0
            AddHandler Doc.PrintPage, Sub(s, e) Seiten += 1
            ' Printing to a file in the temp folder sends nothing to paper, and the file size is
            ' checked afterwards.
            Doc.PrinterSettings.PrintToFile = True
            Doc.PrinterSettings.PrintFileName = Neu(".ps")
            ' The page count runs over both print jobs, so 4 is the total of the two runs.
            For Each Druck As Integer In {1, 2}
                Dialog.OnPrint()
            Next
            Assert.Equal(4, Seiten)
            Assert.True(New FileInfo(Doc.PrinterSettings.PrintFileName).Length > 0)
        End Using
    End Sub

    <Fact>
    Public Sub Statistik_Preview_ShowsTheJournalPages()
        Drucker()
        Dim Daten As CIData = Nothing
        Using Dialog As BasisDialog = Öffnen(StatistikMitJournal(), Daten)
            Zeige(Dialog, "JournalKomplett")
            Dim Doc As Printing.PrintDocument = CType(Feld(Dialog, "PrintDocument1"), Printing.PrintDocument)
            Dim Seiten As Integer = 0
            ' BeginPrint resets the count each time the preview renders, so only the last
            ' rendering is counted.
            AddHandler Doc.BeginPrint, Sub(s, e) Seiten = 0
            AddHandler Doc.PrintPage, Sub(s, e) Seiten += 1
            ' The preview window stays open until at least one page is counted, and only then does
            ' the timer close it.
            Fertig = Function() Seiten > 0
            Dialog.OnDataShow()
            Assert.Equal(1, Seiten)
        End Using
    End Sub

    <Fact>
    Public Sub Cis500_Export_WritesTheAssignmentToExcel()
        Dim Daten As CIData = Nothing
        Using Dialog As BasisDialog = Öffnen("HG2540.dts", Daten, "CPM")
            Zeige(Dialog, "Wahlzuordnung")
            Dim Datei As String = Neu(".xls")
            ' The file name is set before the export, so the Save click of the timer writes to it.
            CType(Feld(Feld(Dialog, "ZuordnungHG1"), "SaveFileDialog1"), SaveFileDialog).FileName = Datei
            Dialog.OnDataExport()
            ' The text of selection 1 must appear among the cells of the exported sheet.
            Assert.Contains(Daten("WahlBez_1").m_strValue, Zellen(Datei))
        End Using
    End Sub

    ' An export of the dratera screen whose file cannot be written closes its progress window.
    <Fact>
    Public Sub Dratera_FailedExportClosesTheProgressWindow()
        Dim Daten As CIData = Nothing
        Using Dialog As BasisDialog = Öffnen("HG2540.dts", Daten, "CVT-KP")
            Zeige(Dialog, "Wahlzuordnung")
            ' A 300-character file name cannot be written, so the export fails.
            CType(Feld(Feld(Dialog, "Zuordnung_dratera1"), "SaveFileDialog1"), SaveFileDialog).FileName = Path.Combine(Path.GetTempPath(), New String("x"c, 300) & ".xls")
            Dialog.OnDataExport()
            ' No Status window may remain open after the failed export.
            Assert.Empty(Application.OpenForms.OfType(Of Status)())
        End Using
    End Sub

    <Fact>
    Public Sub Statistik_Export_WritesTheSalesToExcel()
        Dim Daten As CIData = Nothing
        Using Dialog As BasisDialog = Öffnen(StatistikMitJournal(), Daten)
            Zeige(Dialog, "Verkäufe")
            Dim Datei As String = Neu(".xls")
            CType(Feld(Dialog, "SaveFileDialog1"), SaveFileDialog).FileName = Datei
            Dialog.OnDataExport()
            ' The exported sheet holds the token sales total the sales tab shows.
            Assert.Contains("2.00 €", Zellen(Datei))
        End Using
    End Sub

    <Fact>
    Public Sub Help_OpensTheHelpChoice()
        Dim Daten As CIData = Nothing
        Using Dialog As BasisDialog = Öffnen("Statistik.dts", Daten)
            Dialog.OnHelp()
            ' Single also checks that exactly one help window is open.
            Dim Hilfe As Hilfe = Application.OpenForms.OfType(Of Hilfe)().Single()
            Application.DoEvents()
            Assert.True(CType(Feld(Hilfe, "optHtml"), RadioButton).Checked)
            ' Closing the window keeps it out of the later tests.
            Hilfe.Close()
        End Using
    End Sub
#End Region

    <Fact>
    Public Sub Cis500_PrintsAndExportsItsPages()
        Drucker()
        Dim Daten As CIData = Nothing
        Using Dialog As BasisDialog = Öffnen("HG2540.dts", Daten)
            ' Each pair names a tab page and the screen control on it whose PrintDocument1 and
            ' SaveFileDialog1 are used.
            For Each Seite As String() In {New String() {"AllgemeinAutomat", "Allgemein1"}, New String() {"SperrzeitenAutomat", "Sperrzeiten1"},
                                           New String() {"AutomatenspezifischAutomat", "AutomatenspezifischCis5001"}, New String() {"RezeptID", "RezeptID1"}, New String() {"Wahlzuordnung", "ZuordnungCis500_14Wahlen1"}}
                Zeige(Dialog, Seite(0))
                Dim Ctl As Object = Feld(Dialog, Seite(1))
                Dim Doc As Printing.PrintDocument = CType(Feld(Ctl, "PrintDocument1"), Printing.PrintDocument)
                Dim Seiten As Integer = 0
                ' A new counter and handler per screen make each screen's print count on its own.
                AddHandler Doc.PrintPage, Sub(s, e) Seiten += 1
                Doc.PrinterSettings.PrintToFile = True
                Doc.PrinterSettings.PrintFileName = Neu(".ps")
                Dialog.OnPrint()
                Dim Datei As String = Neu(".xls")
                CType(Feld(Ctl, "SaveFileDialog1"), SaveFileDialog).FileName = Datei
                Dialog.OnDataExport()
                ' Each screen prints exactly one page.
                Assert.Equal(1, Seiten)
                Assert.True(New FileInfo(Doc.PrinterSettings.PrintFileName).Length > 0, Seite(0))
                Assert.NotEmpty(Zellen(Datei))
            Next
        End Using
    End Sub

#Region "Rules"
    ' The version date in the data is read as day, month and year whatever the machine's culture:
    ' the software stand "...6s901" counts as new, and older data received next as old.
    <Fact>
    Public Sub Cis500_VersionOfTheDataDecidesTheDosingConversion()
        ' The thread culture is saved and restored in Finally, so later tests keep their culture;
        ' en-US puts the month first in dates.
        Dim Kultur As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("en-US")
        Try
            Dim Daten As CIData = Nothing
            Using Dialog As BasisDialog = Öffnen("HG2540.dts", Daten)
                Daten("Version").m_strValue = "HG2540/CIS6s901"
                Zeige(Dialog, "AllgemeinAutomat")
                ' OnDataOpened reads the version, and the stand ending in 6s901 switches on the
                ' new conversion.
                Dialog.OnDataOpened()
                Dim Dosierung As DosierungHeiss = CType(Feld(Dialog, "DosierungHeiss1"), DosierungHeiss)
                Assert.True(Dosierung.boolExtraNeu)
                Daten("Version").m_strValue = "HG2540/CIS5s901"
                Dialog.OnReceiveStart()
                ' Older data arriving through OnReceiveStart and OnReceive switches the conversion
                ' back.
                Dialog.OnReceive()
                Assert.False(Dosierung.boolExtraNeu)
            End Using
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = Kultur
        End Try
    End Sub

    ' Special settings read again follow the data: a bit now clear is no longer checked.
    <Fact>
    Public Sub Cis500_SpecialSettingsFollowTheDataReadAgain()
        Dim Daten As CIData = Nothing
        Using Dialog As BasisDialog = Öffnen("HG2540.dts", Daten)
            ' "5" sets bits 0 and 2, so entries 0 and 2 are checked; after "1" and OnDefault, only
            ' entry 0 remains.
            Daten("SondereinstellungenA").m_strValue = "5"
            Zeige(Dialog, "AutomatenspezifischAutomat")
            Dim Liste As CheckedListBox = CType(Feld(Feld(Dialog, "AutomatenspezifischCis5001"), "clbSondereinstellungenA"), CheckedListBox)
            Assert.Equal({0, 2}, Liste.CheckedIndices.Cast(Of Integer)().ToArray())
            Daten("SondereinstellungenA").m_strValue = "1"
            Dialog.OnDefault()
            Assert.Equal({0}, Liste.CheckedIndices.Cast(Of Integer)().ToArray())
        End Using
    End Sub

    ' The index-bearing boxes take their number from the resources (TabIndex): window 3 writes window 3.
    <Fact>
    Public Sub Sperrzeiten_WritesTheWindowOfTheEditedBox()
        Dim Daten As CIData = Nothing
        Using Dialog As BasisDialog = Öffnen("HG2540.dts", Daten)
            Zeige(Dialog, "SperrzeitenAutomat")
            Dim Von As NumericUpDown = CType(Feld(Feld(Dialog, "Sperrzeiten1"), "dupSperrzeit3VonStd"), NumericUpDown)
            ' The value is changed from whatever it was, 7 to 8 and anything else to 7, so a
            ' change is always flagged.
            Von.Value = If(Von.Value = 7, 8, 7)
            Löse(Von, "OnLeave")
            ' Only window 3's field may change, with the value just set.
            Assert.Equal({"SperrzeitvonStd_3=" & Von.Value}, Geändert(Daten, "SperrzeitvonStd_"))
        End Using
    End Sub

    <Fact>
    Public Sub Allgemein_ShowsTheControllerDateAndTime()
        Dim Daten As CIData = Nothing
        Using Dialog As BasisDialog = Öffnen("HG2540.dts", Daten)
            Zeige(Dialog, "AllgemeinAutomat")
            ' EingestellteUhrzeit is set from the data once the page is shown.
            Assert.Equal(New Date(2024, 3, 15, 9, 30, 0), EingestellteUhrzeit)
            ' The text is the short date, six spaces and the short time in the current culture.
            Assert.Equal(String.Format("{0:d}      {1:t}", EingestelltesDatum, EingestellteUhrzeit), CType(Feld(Feld(Dialog, "Allgemein1"), "txtDatum"), Control).Text)
        End Using
    End Sub
#End Region

End Class
