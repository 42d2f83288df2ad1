' Hosts the tabbed configuration dialog for one data set and routes the base dialog's commands
' (print, preview, export, save, defaults, receive, transmit) to whichever tab page or child
' control is visible. Machine and selection state lives in shared module values such as MachTyp,
' WahlTyp, PiaTyp, DataTyp and iniDatei. Load, OnDataNew and OnReceive set these values, and the
' Layout handlers read them to pick one of five assignment controls and a form size. Short-name
' data is held in newKurzbezeichner: Load and OnReceive create it, setKurzBezeichnerDaten fills
' it, and getZusatz supplies its option code. Transfers remove the editing pages and show the
' monitor page, then add the pages back when the transfer ends or breaks off.
' Wahlzuordnung_Version reads a date out of the data's software version, warns about older data
' and passes the result on to the dosing control.
Imports LanveTec.HGPZKurzbezeichner.MACHTYPE_DEF
Imports LanveTec.HGPZKurzbezeichner.versVARIANTE_DEF
Imports FehlerMeldung
Imports Microsoft.VisualBasic.Compatibility.VB6

Partial Public Class Cis500

    Inherits BasisModul.BasisDialog

    ''' <summary>
    ''' Compared in Wahlzuordnung_Version with the date read from the software version: an earlier
    ''' date makes boolExtraNeu False and asks the user whether to go on, and this date or a later
    ''' one makes it True without a question.
    ''' </summary>
    Const EVADTSDATUM As System.DateTime = #9/1/2006# 'wenn größer dann "ja"
    Dim printFont As Font
    Dim ÜberschriftFont As Font
    Dim ZwischenüberschriftFont As Font
    Dim PrintPage As Integer
    Dim obj As Cis500
    ''' <summary>
    ''' Created by its field initializer during construction, right after the base constructor, so
    ''' the constructor body can show it at once. Activated closes it, FrameStart would show it
    ''' modally, and Wahlzuordnung_Version sets its DialogResult before closing this form.
    ''' </summary>
    Private NeuerStart As New Start()

    ''' <summary>
    ''' Holds the "Version" entry of m_IData, refreshed each time Wahlzuordnung_Version runs; its
    ''' m_strValue carries the text that the version date is cut from.
    ''' </summary>
    Dim SoftwareVersion As BasisModul.DataObj
    ''' <summary>
    ''' Holds the "Variante" entry of m_IData; Load and setKurzBezeichnerDaten read it again, and
    ''' Wahlzuordnung_Layout uses whatever was read last. A missing entry leaves it Nothing, and the
    ''' code that reads its m_strValue then throws into its Catch.
    ''' </summary>
    Dim Variante As BasisModul.DataObj
    ''' <summary>
    ''' Holds the "SondereinstellungenF" entry, reread on every layout of the assignment page; only
    ''' its value 8 bit is tested there.
    ''' </summary>
    Dim SondereinstellungenF As BasisModul.DataObj
    Dim strSondereinstellungenF As String
    ''' <summary>
    ''' Set by Wahlzuordnung_Version from the version date and copied to
    ''' DosierungHeiss1.boolExtraNeu at the end of that method.
    ''' </summary>
    Dim boolExtraNeu As Boolean

    ''' <summary>
    ''' Both paths are built from GetPath() when the instance is created, before the constructor
    ''' body runs.
    ''' </summary>
    Dim fileName As String = GetPath() & "\Sielector.ini"
    Dim MyPath As String = GetPath() & "\Hilfe"
    ''' <summary>
    ''' Path of the touch INI file found for the current data, or empty when none applies. It starts
    ''' as Nothing, which VB string comparison treats like String.Empty, so every "iniDatei &lt;&gt;
    ''' String.Empty" test is False until a search finds a file.
    ''' </summary>
    Dim iniDatei As String

    ''' <summary>
    ''' The order matters: the start dialog is shown first, then the stored settings and the
    ''' language are read, and InitializeComponent runs last, so CountryCode is already set while
    ''' the designer code builds the child controls.
    ''' </summary>
    Public Sub New()

        MyBase.New()

        ' The start dialog shows while this form is being built; Activated and Dispose close it.
        ' It runs on this thread: a second UI thread deadlocks the drawing under Mono.
        NeuerStart.Show()
        ' Makes Load run its type and short-name block on the first load of this form.
        ProjektStart = True
        ' GetSetting returns the given default when no value is stored under the key;
        ' ExpandEnvironmentVariables replaces %userprofile% and leaves the text unchanged if that
        ' variable is not set.
        ExcelpfadKonfiguration = GetSetting("AppExcel", "SectionExcel", "KeyExcelKonfiguration", _
        Environment.ExpandEnvironmentVariables("%userprofile%") & "\Eigene Dateien")
        strPasswort = GetSetting("AppPasswort", "SectionPasswort", "KeyPasswort", "Lantario")

        'Anwahl der Sprache
        Dim objCultureInfo As System.Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentUICulture
        ' Cultures of the languages "de" and "en" are mapped. Any other culture name is kept as
        ' it is, and every branch below that picks a "Deutsch" or "Englisch" text then
        ' shows nothing.
        CountryCode = objCultureInfo.Name
        ' Only the language part counts, so "de-AT" and "de-CH" both give "Deutsch" and "en-GB"
        ' gives "Englisch", while "fr-FR" stays "fr-FR".
        If (objCultureInfo.TwoLetterISOLanguageName = "de") Then
            CountryCode = "Deutsch"
        ElseIf (objCultureInfo.TwoLetterISOLanguageName = "en") Then
            CountryCode = "Englisch"
        End If

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Runs on every layout pass of the form, so the expert-mode settings of DataGridSetzen are
    ''' applied again each time the form is laid out or resized.
    ''' </summary>
    Private Sub Cis500_Layout(ByVal sender As Object, ByVal e As System.Windows.Forms.LayoutEventArgs) Handles MyBase.Layout
        Try
            DataGridSetzen()
        Catch ex As Exception
            FehlerMeldung.Fehler.Meldung(Fehler.Art.ProgrammFehler, , ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Load decides the EVA version, the data source and, for the first start, the assignment
    ''' control and short-name data; later layouts of the assignment page pick the control again
    ''' with more cases.
    ''' </summary>
    Private Sub Cis500_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            'Kontrollieren ob EVA DTS 5.0 oder EVA DTS 6.1
            If m_IData.mach_EVA = "6.1" Then
                ' Only the exact text "6.1" selects Eva6_1; any other text, empty included, falls
                ' back to Eva5_0.
                EvaState = newEvaState.Eva6_1
            Else
                EvaState = newEvaState.Eva5_0
            End If

            'newKurzbezeichner wird am Start erzeugt, jedoch nicht intialisiert
            newKurzbezeichner = New LanveTec.HGPZKurzbezeichner

            'Falls eine Datei übergeben wurde (per Befehlszeile), hier den Pfad holen!
            DataFile = m_strDataFile
            ' DataTyp becomes FILE only when a path was passed; otherwise it stays NONE, which
            ' keeps the INI search and the quantity conversion below from running.
            DataTyp = Data_Type.NONE
            If Not IsNothing(DataFile) Then
                DataTyp = Data_Type.FILE
            End If
            Wahlzuordnung.Hide()

            Filebezeichnung = Nothing
            ' Unlike IsNothing above, this VB comparison is also False for an empty string, so an
            ' empty path gives DataTyp FILE but leaves Filebezeichnung Nothing.
            If DataFile <> Nothing Then
                Dim fInfo As New System.IO.FileInfo(DataFile)
                ' FileInfo.Name drops the folder, so "C:\Daten\a.dat" gives "a.dat".
                Filebezeichnung = fInfo.Name
            End If

            'Variante auslesen
            Variante = m_IData.Item("Variante")
            ' ProjektStart is set True in the constructor, so this block runs when the form loads.
            ' A receive shows the form before its data arrives; OnReceive then sets the type.
            If ProjektStart And Variante IsNot Nothing Then
                ' Runs before the type tests below, which read MachTyp, WahlTyp and PiaTyp.
                Call CisTyp(m_IData)
                ' Five flags, indexes 0 to 4, one per assignment control; at most one is set. The
                ' machine type is tested before the selection type, so for example MT_SiCu with
                ' Wahl_21 still gets flag 2, not flag 4.
                Dim topos(4) As Boolean
                topos(0) = False ' CVT-KP
                topos(1) = False ' HBU / Barista
                topos(2) = False ' HG / Touch
                topos(3) = False ' CIS 14 Wahlen
                topos(4) = False ' CIS 21 Wahlen
                If (MachTyp = MACHTYPE_DEF.MT_CVT_KP) Then
                    topos(0) = True
                ElseIf MachTyp = MACHTYPE_DEF.MT_HBU Then
                    topos(1) = True
                ElseIf MachTyp = MACHTYPE_DEF.MT_HPE Then
                    ' For MT_HPE with an empty or missing Variante text no flag is set, and all
                    ' five controls end up hidden.
                    If Variante.m_strValue <> Nothing Then
                        ' These two variant names use the Barista control; every other MT_HPE
                        ' variant uses the HG control.
                        If Variante.m_strValue = "BARISTA_UNO" Or Variante.m_strValue = "BARISTA_IN" Then
                            topos(1) = True
                        Else
                            topos(2) = True
                        End If
                    End If
                ElseIf MachTyp = MACHTYPE_DEF.MT_SiCu Then
                    topos(2) = True
                ElseIf WahlTyp = Mod_Declare.Wahl_Typen.Wahl_21 Then
                    topos(4) = True
                ElseIf WahlTyp = Mod_Declare.Wahl_Typen.Wahl_32 Then
                    topos(2) = True
                ElseIf WahlTyp = Mod_Declare.Wahl_Typen.Touch Or _
                    WahlTyp = Mod_Declare.Wahl_Typen.Touch_3x3 Or _
                    WahlTyp = Mod_Declare.Wahl_Typen.Touch_4x4 Then
                    topos(2) = True
                Else
                    topos(3) = True
                End If

                ' The INI search runs only for these four machine types, never for Wahl_32.
                If MachTyp = MACHTYPE_DEF.MT_CIS Or
                    MachTyp = MACHTYPE_DEF.MT_CVS Or
                    MachTyp = MACHTYPE_DEF.MT_CVS_TS01 Or
                    MachTyp = MACHTYPE_DEF.MT_HPE Then
                    If Not WahlTyp = Mod_Declare.Wahl_Typen.Wahl_32 Then
                        ' Within Load DataTyp can only be NONE or FILE, so this test passes only
                        ' for data opened from a file.
                        If DataTyp <> Data_Type.RECEIVED And
                            Not DataTyp = Data_Type.NONE Then
                            'Kontrollieren ob es eine INI Datei gibt, die im Zusammenhang
                            'mit den Touchtasten stehen
                            iniDatei = ZuordnungHG1.SearchForHmiIni(
                                Mod_Declare.DataFile)
                        End If

                    End If
                End If
                ' Applies the flags: each of the five controls is shown only when its own flag is
                ' set.
                Zuordnung_dratera1.Visible = topos(0)
                Zuordnung_BaristaUno1.Visible = topos(1)
                ZuordnungHG1.Visible = topos(2)
                ZuordnungCis500_14Wahlen1.Visible = topos(3)
                ZuordnungCis500_21Wahlen1.Visible = topos(4)
                ' Short names are loaded only when Variante has text; with none, newKurzbezeichner
                ' stays uninitialised until setKurzBezeichnerDaten succeeds.
                If Variante.m_strValue <> Nothing Then
                    Dim kurzbezeichnerVariante As LanveTec.HGPZKurzbezeichner.MACHTYPE_DEF

                    ' MT_CIS with Wahl_32 is looked up as MT_CPM, MT_HPE with Pia_SiamonieSmart as
                    ' MT_ESE, and every other type as MachTyp itself; setKurzBezeichnerDaten uses
                    ' the same mapping, so both must be changed together.
                    If MachTyp = MACHTYPE_DEF.MT_CIS And
                        WahlTyp = Wahl_Typen.Wahl_32 Then
                        kurzbezeichnerVariante = LanveTec.HGPZKurzbezeichner.MACHTYPE_DEF.MT_CPM
                    ElseIf MachTyp = MACHTYPE_DEF.MT_HPE And
                    PiaTyp = Piacere_Typen.Pia_SiamonieSmart Then
                        kurzbezeichnerVariante = LanveTec.HGPZKurzbezeichner.MACHTYPE_DEF.MT_ESE
                    Else
                        kurzbezeichnerVariante = MachTyp
                    End If

                    ' A False result means the variant was not found and is only reported;
                    ' b_newKurzbezeichner is not touched here, only setKurzBezeichnerDaten sets
                    ' it.
                    If Not newKurzbezeichner.setKurzbezeichner(kurzbezeichnerVariante,
                            Variante.m_strValue, getZusatz()) Then
                        FehlerMeldung.Fehler.Meldung(FehlerMeldung.Fehler.Art.ProgrammFehler, , _
                        "Variante " & Variante.m_strValue & " nicht vorhanden!", "")
                    End If

                End If
                ' Again only file data reaches this line; received data is converted in OnReceive,
                ' and new data is not converted.
                If (Not DataTyp = Data_Type.RECEIVED) And _
                    (Not DataTyp = Data_Type.NONE) Then
                    DosierungHeiss1.ConvertProduktmengen()
                End If

            End If

        Catch ex As Exception
            FehlerMeldung.Fehler.Meldung(Fehler.Art.ProgrammFehler, , ex.Message, ex.StackTrace)
        End Try

    End Sub

    ''' <summary>
    ''' Activated fires on every activation, not just the first, so the start dialog is closed and
    ''' the log entry written each time the form becomes active again.
    ''' </summary>
    Private Sub Cis500_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        Try
            Dim linuxvorhanden As String
            linuxvorhanden = Today
            'Sprachwahl nach DialogStart umstellen
            NeuerStart.Close()
            'Log
            InputLog("Start Cis500")

        Catch ex As Exception
            FehlerMeldung.Fehler.Meldung(Fehler.Art.ProgrammFehler, , ex.Message, ex.StackTrace)
        End Try

    End Sub

    Private Sub Cis500_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
    End Sub

    ''' <summary>
    ''' ShowDialog blocks until the start dialog closes, unlike the non-modal Show in the
    ''' constructor.
    ''' </summary>
    Private Sub FrameStart()
        Try
            'Starten
            NeuerStart.ShowDialog()
        Catch ex As Exception
            FehlerMeldung.Fehler.Meldung(Fehler.Art.ProgrammFehler, , ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Prints the page that is visible, testing the pages in a fixed order so that the first
    ''' visible one decides. In every branch the print dialog is shown first, and the document is
    ''' printed in portrait only when the user answers OK.
    ''' </summary>
    Public Overrides Sub OnPrint()

        Try
            ' DoEvents handles pending window messages before the visibility tests are made.
            System.Windows.Forms.Application.DoEvents()
            ' On the assignment page the control is chosen from MachTyp, PiaTyp and WahlTyp rather
            ' than from which control is visible; OnDataShow, OnDataExport, OnDefault and
            ' OnReceive use the same chain, so all of them must stay in step.
            If Wahlzuordnung.Visible Then
                If MachTyp = MACHTYPE_DEF.MT_CVT_KP Then
                    If Zuordnung_dratera1.PrintDialog1.ShowDialog() = DialogResult.OK Then
                        Zuordnung_dratera1.PrintDocument1.DefaultPageSettings.Landscape = False
                        Zuordnung_dratera1.PrintDocument1.Print()
                    End If
                ElseIf MachTyp = MACHTYPE_DEF.MT_HBU Or PiaTyp = Piacere_Typen.Pia_BaristaUno Then
                    ' Pia_BaristaUno is tested before MT_HPE, so an MT_HPE with that PiaTyp prints
                    ' from the Barista control.
                    If Zuordnung_BaristaUno1.PrintDialog1.ShowDialog() = DialogResult.OK Then
                        Zuordnung_BaristaUno1.PrintDocument1.DefaultPageSettings.Landscape = False
                        Zuordnung_BaristaUno1.PrintDocument1.Print()
                    End If
                ElseIf MachTyp = MACHTYPE_DEF.MT_HPE Or _
                    MachTyp = MACHTYPE_DEF.MT_SiCu Then
                    If ZuordnungHG1.PrintDialog1.ShowDialog() = DialogResult.OK Then
                        ZuordnungHG1.PrintDocument1.DefaultPageSettings.Landscape = False
                        ZuordnungHG1.PrintDocument1.Print()
                    End If
                ElseIf WahlTyp = Mod_Declare.Wahl_Typen.Wahl_21 Then
                    If ZuordnungCis500_21Wahlen1.PrintDialog1.ShowDialog() = DialogResult.OK Then
                        ZuordnungCis500_21Wahlen1.PrintDocument1.DefaultPageSettings.Landscape = False
                        ZuordnungCis500_21Wahlen1.PrintDocument1.Print()
                    End If
                ElseIf WahlTyp = Mod_Declare.Wahl_Typen.Wahl_32 Or _
                    WahlTyp = Mod_Declare.Wahl_Typen.Touch Or _
                    WahlTyp = Mod_Declare.Wahl_Typen.Touch_3x3 Or _
                    WahlTyp = Mod_Declare.Wahl_Typen.Touch_4x4 Then
                    If ZuordnungHG1.PrintDialog1.ShowDialog() = DialogResult.OK Then
                        ZuordnungHG1.PrintDocument1.DefaultPageSettings.Landscape = False
                        ZuordnungHG1.PrintDocument1.Print()
                    End If
                Else
                    If ZuordnungCis500_14Wahlen1.PrintDialog1.ShowDialog() = DialogResult.OK Then
                        ZuordnungCis500_14Wahlen1.PrintDocument1.DefaultPageSettings.Landscape = False
                        ZuordnungCis500_14Wahlen1.PrintDocument1.Print()
                    End If
                End If
            ElseIf SperrzeitenAutomat.Visible Then
                If Sperrzeiten1.PrintDialog1.ShowDialog() = DialogResult.OK Then
                    Sperrzeiten1.PrintDocument1.DefaultPageSettings.Landscape = False
                    Sperrzeiten1.PrintDocument1.Print()
                End If
            ElseIf AllgemeinAutomat.Visible Then
                If Allgemein1.PrintDialog1.ShowDialog() = DialogResult.OK Then
                    Allgemein1.PrintDocument1.DefaultPageSettings.Landscape = False
                    Allgemein1.PrintDocument1.Print()
                End If
            ElseIf AutomatenspezifischAutomat.Visible Then
                If AutomatenspezifischCis5001.PrintDialog1.ShowDialog() = DialogResult.OK Then
                    AutomatenspezifischCis5001.PrintDocument1.DefaultPageSettings.Landscape = False
                    AutomatenspezifischCis5001.PrintDocument1.Print()
                End If
            ElseIf RezeptID.Visible Then
                If RezeptID1.PrintDialog1.ShowDialog() = DialogResult.OK Then
                    RezeptID1.PrintDocument1.DefaultPageSettings.Landscape = False
                    RezeptID1.PrintDocument1.Print()
                End If
            ElseIf Info.Visible Then
                If InfoCis5001.PrintDialog1.ShowDialog() = DialogResult.OK Then
                    InfoCis5001.PrintDocument1.DefaultPageSettings.Landscape = False
                    InfoCis5001.PrintDocument1.Print()
                End If
            ElseIf Dosierung.Visible Then
                ' DataSave(True) runs before the export dialog, so whatever it stores is in place
                ' before any dosing document is printed.
                DosierungHeiss1.DataSave(True)

                'Neue Exportmöglichkeiten
                Dim objExport As New Export
                ' The VB comparison with Nothing is also True for an empty text, so when no motor
                ' group is selected, the option for the selected motor group cannot be chosen; the
                ' same holds for the product option below.
                If DosierungHeiss1.cboMotorgruppe.Text = Nothing Then
                    objExport.optAusgewähltemotorgruppe.Enabled = False
                End If
                If DosierungHeiss1.cboProdukt.Text = Nothing Then
                    objExport.optAusgewähltesProdukt.Enabled = False
                End If
                'Dialog für die Wahl der Zeilen
                If objExport.ShowDialog() = DialogResult.OK Then
                    ' Each option has its own document: all products use PrintDocument2, the
                    ' selected product PrintDocument3 and the selected motor group PrintDocument1.
                    ' PrintDialog1.Document is set each time so that the chosen printer settings
                    ' apply to that document; with no option checked, nothing prints.
                    If objExport.optAlleProdukte.Checked = True Then
                        'Alle Produkte
                        DosierungHeiss1.PrintDialog1.Document = DosierungHeiss1.PrintDocument2
                        If DosierungHeiss1.PrintDialog1.ShowDialog() = DialogResult.OK Then
                            DosierungHeiss1.PrintDocument2.DefaultPageSettings.Landscape = False
                            DosierungHeiss1.PrintDocument2.Print()
                        End If
                    ElseIf objExport.optAusgewähltesProdukt.Checked = True Then
                        ' ...und nach Produkt.
                        DosierungHeiss1.PrintDialog1.Document = DosierungHeiss1.PrintDocument3
                        If DosierungHeiss1.PrintDialog1.ShowDialog() = DialogResult.OK Then
                            DosierungHeiss1.PrintDocument3.DefaultPageSettings.Landscape = False
                            DosierungHeiss1.PrintDocument3.Print()
                        End If
                    ElseIf objExport.optAusgewähltemotorgruppe.Checked = True Then
                        DosierungHeiss1.PrintDialog1.Document = DosierungHeiss1.PrintDocument1

                        If DosierungHeiss1.PrintDialog1.ShowDialog() = DialogResult.OK Then
                            DosierungHeiss1.PrintDocument1.DefaultPageSettings.Landscape = False
                            DosierungHeiss1.PrintDocument1.Print()
                        End If
                    End If

                End If
            Else
                ' Reached when none of the tested pages is visible; for a CountryCode other than
                ' "Deutsch" or "Englisch" no message is shown at all.
                If CountryCode = "Deutsch" Then
                    MyMsg("Zuerst eine Registerkarte auswählen!", MsgBoxStyle.Information)
                ElseIf CountryCode = "Englisch" Then
                    MyMsg("First choose a register card!", MsgBoxStyle.Information)
                End If
            End If
        Catch ex As Exception
            ' Unlike the other handlers, this one passes "DruckFehler" as the second argument of
            ' the error report.
            FehlerMeldung.Fehler.Meldung(Fehler.Art.ProgrammFehler, "DruckFehler", ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Shows a print preview in place of printing, with the same page order and the same control
    ''' choice as OnPrint, so both must be changed together.
    ''' </summary>
    Public Overrides Sub OnDataShow()

        Try
            System.Windows.Forms.Application.DoEvents()
            ' Focus is moved to the form before the page tests.
            Me.Focus()
            If Wahlzuordnung.Visible Then
                If MachTyp = MACHTYPE_DEF.MT_CVT_KP Then

                    Zuordnung_dratera1.PrintDocument1.DefaultPageSettings.Landscape = False
                    Zuordnung_dratera1.PrintPreviewDialog1.ShowDialog()
                ElseIf MachTyp = MACHTYPE_DEF.MT_HBU Or PiaTyp = Piacere_Typen.Pia_BaristaUno Then
                    Zuordnung_BaristaUno1.PrintDocument1.DefaultPageSettings.Landscape = False
                    Zuordnung_BaristaUno1.PrintPreviewDialog1.ShowDialog()
                ElseIf MachTyp = MACHTYPE_DEF.MT_HPE Or MachTyp = MACHTYPE_DEF.MT_SiCu Then
                    ZuordnungHG1.PrintDocument1.DefaultPageSettings.Landscape = False
                    ZuordnungHG1.PrintPreviewDialog1.ShowDialog()
                ElseIf WahlTyp = Mod_Declare.Wahl_Typen.Wahl_21 Then
                    ZuordnungCis500_21Wahlen1.PrintDocument1.DefaultPageSettings.Landscape = False
                    ZuordnungCis500_21Wahlen1.PrintPreviewDialog1.ShowDialog()
                ElseIf WahlTyp = Mod_Declare.Wahl_Typen.Wahl_32 Or _
                    WahlTyp = Mod_Declare.Wahl_Typen.Touch Or _
                    WahlTyp = Mod_Declare.Wahl_Typen.Touch_3x3 Or _
                    WahlTyp = Mod_Declare.Wahl_Typen.Touch_4x4 Then
                    ZuordnungHG1.PrintDocument1.DefaultPageSettings.Landscape = False
                    ZuordnungHG1.PrintPreviewDialog1.ShowDialog()
                Else
                    ZuordnungCis500_14Wahlen1.PrintDocument1.DefaultPageSettings.Landscape = False
                    ZuordnungCis500_14Wahlen1.PrintPreviewDialog1.ShowDialog()
                End If

            ElseIf SperrzeitenAutomat.Visible Then
                Sperrzeiten1.PrintDocument1.DefaultPageSettings.Landscape = False
                Sperrzeiten1.PrintPreviewDialog1.ShowDialog()
            ElseIf AllgemeinAutomat.Visible Then
                Allgemein1.PrintDocument1.DefaultPageSettings.Landscape = False
                Allgemein1.PrintPreviewDialog1.ShowDialog()
            ElseIf AutomatenspezifischAutomat.Visible Then
                AutomatenspezifischCis5001.PrintDocument1.DefaultPageSettings.Landscape = False
                AutomatenspezifischCis5001.PrintPreviewDialog1.ShowDialog()
            ElseIf RezeptID.Visible Then
                RezeptID1.PrintDocument1.DefaultPageSettings.Landscape = False
                RezeptID1.PrintPreviewDialog1.ShowDialog()
            ElseIf Info.Visible Then
                InfoCis5001.PrintDocument1.DefaultPageSettings.Landscape = False
                InfoCis5001.PrintPreviewDialog1.ShowDialog()
            ElseIf Dosierung.Visible Then
                DosierungHeiss1.DataSave(True)
                'Neue Exportmöglichkeiten
                Dim objExport As New Export
                If DosierungHeiss1.cboMotorgruppe.Text = Nothing Then
                    objExport.optAusgewähltemotorgruppe.Enabled = False
                End If
                If DosierungHeiss1.cboProdukt.Text = Nothing Then
                    objExport.optAusgewähltesProdukt.Enabled = False
                End If
                'Dialog für die Wahl der Zeilen
                If objExport.ShowDialog() = DialogResult.OK Then
                    If objExport.optAlleProdukte.Checked = True Then
                        ' The preview dialog is pointed at the chosen document each time, just as
                        ' OnPrint does with PrintDialog1.
                        DosierungHeiss1.PrintPreviewDialog1.Document = DosierungHeiss1.PrintDocument2
                        DosierungHeiss1.PrintDocument2.DefaultPageSettings.Landscape = False
                        DosierungHeiss1.PrintPreviewDialog1.ShowDialog()
                    ElseIf objExport.optAusgewähltesProdukt.Checked = True Then
                        DosierungHeiss1.PrintPreviewDialog1.Document = DosierungHeiss1.PrintDocument3
                        DosierungHeiss1.PrintDocument3.DefaultPageSettings.Landscape = False
                        DosierungHeiss1.PrintPreviewDialog1.ShowDialog()
                    ElseIf objExport.optAusgewähltemotorgruppe.Checked = True Then
                        DosierungHeiss1.PrintPreviewDialog1.Document = DosierungHeiss1.PrintDocument1
                        DosierungHeiss1.PrintDocument1.DefaultPageSettings.Landscape = False
                        DosierungHeiss1.PrintPreviewDialog1.ShowDialog()
                    End If
                End If
            Else
                If CountryCode = "Deutsch" Then
                    MyMsg("Zuerst eine Registerkarte auswählen!", MsgBoxStyle.Information)
                ElseIf CountryCode = "Englisch" Then
                    MyMsg("First choose a register card!", MsgBoxStyle.Information)
                End If
            End If

        Catch ex As Exception
            FehlerMeldung.Fehler.Meldung(Fehler.Art.ProgrammFehler, , ex.Message, ex.StackTrace)
        End Try

    End Sub

    ''' <summary>
    ''' Each call creates and shows a new help window without waiting, so several can be open at
    ''' once.
    ''' </summary>
    Public Overrides Sub OnHelp()
        Try
            System.Windows.Forms.Application.DoEvents()
            Dim Hilfe As New Hilfe()
            Hilfe.Show()

        Catch ex As Exception
            FehlerMeldung.Fehler.Meldung(Fehler.Art.ProgrammFehler, , ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Sends the visible page to Excel. Here AllgemeinAutomat is tested before the assignment page,
    ''' unlike in OnPrint, so when both report Visible the general page wins.
    ''' </summary>
    Public Overrides Sub OnDataExport()
        Try
            System.Windows.Forms.Application.DoEvents()
            If AllgemeinAutomat.Visible Then
                Allgemein1.ExportOnExcel()
            ElseIf Wahlzuordnung.Visible Then
                If MachTyp = MACHTYPE_DEF.MT_CVT_KP Then
                    Zuordnung_dratera1.ExportOnExcel()
                ElseIf MachTyp = MACHTYPE_DEF.MT_HBU Or PiaTyp = Piacere_Typen.Pia_BaristaUno Then
                    Zuordnung_BaristaUno1.ExportOnExcel()
                ElseIf MachTyp = MACHTYPE_DEF.MT_HPE Or MachTyp = MACHTYPE_DEF.MT_SiCu Then
                    ZuordnungHG1.ExportOnExcel()
                ElseIf WahlTyp = Mod_Declare.Wahl_Typen.Wahl_21 Then
                    ZuordnungCis500_21Wahlen1.ExportOnExcel()
                ElseIf WahlTyp = Mod_Declare.Wahl_Typen.Wahl_32 Or _
                    WahlTyp = Mod_Declare.Wahl_Typen.Touch Or _
                    WahlTyp = Mod_Declare.Wahl_Typen.Touch_3x3 Or _
                    WahlTyp = Mod_Declare.Wahl_Typen.Touch_4x4 Then
                    ZuordnungHG1.ExportOnExcel()
                Else
                    ZuordnungCis500_14Wahlen1.ExportOnExcel()
                End If

            ElseIf SperrzeitenAutomat.Visible Then
                Sperrzeiten1.ExportOnExcel()
            ElseIf AutomatenspezifischAutomat.Visible Then
                AutomatenspezifischCis5001.ExportOnExcel()
            ElseIf RezeptID.Visible Then
                RezeptID1.ExportOnExcel()
            ElseIf Info.Visible Then
                InfoCis5001.ExportOnExcel()
            ElseIf Dosierung.Visible Then
                ' The dosing export uses the same option dialog as printing, with one export
                ' method per option: all products, selected product or selected motor group.
                DosierungHeiss1.DataSave(True)
                'Neue Exportmöglichkeiten
                Dim objExport As New Export
                If DosierungHeiss1.cboMotorgruppe.Text = Nothing Then
                    objExport.optAusgewähltemotorgruppe.Enabled = False
                End If
                If DosierungHeiss1.cboProdukt.Text = Nothing Then
                    objExport.optAusgewähltesProdukt.Enabled = False
                End If
                'Dialog für die Wahl der Zeilen
                If objExport.ShowDialog() = DialogResult.OK Then
                    If objExport.optAlleProdukte.Checked = True Then
                        DosierungHeiss1.ExportOnExcelGesamt()
                    ElseIf objExport.optAusgewähltesProdukt.Checked = True Then
                        DosierungHeiss1.ExportOnExcelProdukt()
                    ElseIf objExport.optAusgewähltemotorgruppe.Checked = True Then
                        DosierungHeiss1.ExportOnExcel()
                    End If

                End If
            Else
                If CountryCode = "Deutsch" Then
                    MyMsg("Zuerst eine Registerkarte auswählen!", MsgBoxStyle.Information)
                ElseIf CountryCode = "Englisch" Then
                    MyMsg("First choose a register card!", MsgBoxStyle.Information)
                End If
            End If

        Catch ex As Exception
            FehlerMeldung.Fehler.Meldung(Fehler.Art.ProgrammFehler, , ex.Message, ex.StackTrace)
        End Try

    End Sub

    ''' <summary>
    ''' Stores the edits of the visible page. Focus is first moved to a container of the target
    ''' control, so the field being edited loses focus and its Leave and validation handlers run
    ''' before DataSave.
    ''' </summary>
    Public Overrides Sub OnDataChangeSave()
        Try
            System.Windows.Forms.Application.DoEvents()
            If Wahlzuordnung.Visible Then
                ' Unlike printing, the assignment page is saved from whichever of the first three
                ' controls is visible, and only then by WahlTyp.
                If Zuordnung_dratera1.Visible Then
                    Zuordnung_dratera1.gbxAnwahl.Focus()
                    Zuordnung_dratera1.DataSave()
                ElseIf Zuordnung_BaristaUno1.Visible Then
                    Zuordnung_BaristaUno1.gbxAnwahl.Focus()
                    Zuordnung_BaristaUno1.DataSave()
                ElseIf ZuordnungHG1.Visible Then
                    ZuordnungHG1.fraZuwahl.Focus()
                    ZuordnungHG1.DataSave()
                ElseIf WahlTyp = Mod_Declare.Wahl_Typen.Wahl_21 Then
                    ZuordnungCis500_21Wahlen1.fraAnwahlgesamt.Focus()
                    ZuordnungCis500_21Wahlen1.DataSave()
                ElseIf WahlTyp = Mod_Declare.Wahl_Typen.Wahl_32 Or _
                    WahlTyp = Mod_Declare.Wahl_Typen.Touch Or _
                    WahlTyp = Mod_Declare.Wahl_Typen.Touch_3x3 Or _
                    WahlTyp = Mod_Declare.Wahl_Typen.Touch_4x4 Then
                    ZuordnungHG1.pnlEinstellungen.Focus()
                    ZuordnungHG1.DataSave()
                Else
                    ZuordnungCis500_14Wahlen1.fraAnwahl.Focus()
                    ZuordnungCis500_14Wahlen1.DataSave()
                End If

            ElseIf Dosierung.Visible Then
                ' After saving, setDisplay refreshes the dosing display from the stored values.
                DosierungHeiss1.fraDosierung.Focus()
                DosierungHeiss1.DataSave(True)
                DosierungHeiss1.setDisplay()
            ElseIf Installation.Visible Then

                ' Within Installation the sub-pages are tested in order; a second RezeptID test
                ' below is never reached, since the first one catches that case.
                If AllgemeinAutomat.Visible Then
                    Allgemein1.fraAudit.Focus()
                    Allgemein1.DataSave()

                ElseIf AutomatenspezifischAutomat.Visible Then
                    AutomatenspezifischCis5001.tabSpezifisch.Focus()
                    AutomatenspezifischCis5001.DataSave()

                ElseIf RezeptID.Visible Then
                    RezeptID1.txtRezeptID.Focus()
                    RezeptID1.DataSave()
                ElseIf SperrzeitenAutomat.Visible Then
                    Sperrzeiten1.fraSperrtage1.Focus()
                    Sperrzeiten1.DataSave()
                ElseIf RezeptID.Visible Then
                    RezeptID1.DataSave()
                End If
            End If

        Catch ex As Exception
            FehlerMeldung.Fehler.Meldung(Fehler.Art.ProgrammFehler, , ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Reads the values of the visible page again through its WerteLesen method; the Dosierung page
    ''' has no branch of its own here.
    ''' </summary>
    Public Overrides Sub OnDefault()
        Try
            System.Windows.Forms.Application.DoEvents()
            If AllgemeinAutomat.Visible Then

                Allgemein1.AllgemeinWerteLesen()
            ElseIf Wahlzuordnung.Visible Then
                If MachTyp = MACHTYPE_DEF.MT_CVT_KP Then

                    Zuordnung_dratera1.ZuordnungWerteLesen()
                ElseIf MachTyp = MACHTYPE_DEF.MT_HBU Or PiaTyp = Piacere_Typen.Pia_BaristaUno Then

                    Zuordnung_BaristaUno1.ZuordnungWerteLesen()
                ElseIf MachTyp = MACHTYPE_DEF.MT_HPE Or _
                    MachTyp = MACHTYPE_DEF.MT_SiCu Then
                    ZuordnungHG1.ZuordnungWerteLesen()
                ElseIf WahlTyp = Mod_Declare.Wahl_Typen.Wahl_21 Then
                    ZuordnungCis500_21Wahlen1.ZuordnungWerteLesen()
                ElseIf WahlTyp = Mod_Declare.Wahl_Typen.Wahl_32 Or _
                    WahlTyp = Mod_Declare.Wahl_Typen.Touch Or _
                    WahlTyp = Mod_Declare.Wahl_Typen.Touch_3x3 Or _
                    WahlTyp = Mod_Declare.Wahl_Typen.Touch_4x4 Then
                    ZuordnungHG1.ZuordnungWerteLesen()
                Else
                    ZuordnungCis500_14Wahlen1.ZuordnungWerteLesen()
                End If

            ElseIf SperrzeitenAutomat.Visible Then
                Sperrzeiten1.SperrzeitenWerteLesen()
            ElseIf AutomatenspezifischAutomat.Visible Then
                AutomatenspezifischCis5001.AutomatenspezifischWerteLesen()
            ElseIf RezeptID.Visible Then
                RezeptID1.RezeptIDWerteLesen()
            ElseIf Info.Visible Then
                InfoCis5001.InfoWerteLesen()
            End If
            ' Runs after every branch, so the dosing display is refreshed even when another page
            ' is visible.
            DosierungHeiss1.setDisplay()

        Catch ex As Exception
            FehlerMeldung.Fehler.Meldung(Fehler.Art.ProgrammFehler, , ex.Message, ex.StackTrace)
        End Try

    End Sub

    Public Overrides Sub OnClearData()
        Try
            ' Only the dosing control's product number is reset here, to -1; no other data is
            ' cleared.
            DosierungHeiss1.Produktnummer = -1
        Catch ex As Exception
            FehlerMeldung.Fehler.Meldung(Fehler.Art.ProgrammFehler, , ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Adds the editing pages back when a transmission ends, undoing OnTransmitStart.
    ''' </summary>
    Public Overrides Sub OnTransmit()
        Try
            ShowTabs(True)
        Catch ex As Exception
            FehlerMeldung.Fehler.Meldung(Fehler.Art.ProgrammFehler, , ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' The monitor page is selected before the pages are removed, so the selection does not land on
    ''' a page that is being taken away.
    ''' </summary>
    Public Overrides Sub OnTransmitStart()
        Try
            DisplayMonitor()
            ShowTabs(False)
        Catch ex As Exception
            FehlerMeldung.Fehler.Meldung(Fehler.Art.ProgrammFehler, , ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Adds the pages back when a transfer breaks off, so an aborted transfer does not leave them
    ''' hidden.
    ''' </summary>
    Public Overrides Sub OnIOBreak()
        Try
            ShowTabs(True)
        Catch ex As Exception
            FehlerMeldung.Fehler.Meldung(Fehler.Art.ProgrammFehler, , ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Selects the monitor page; used at the start of sending and receiving.
    ''' </summary>
    Public Sub DisplayMonitor()
        tabControl1.SelectedTab = PgMonitor
    End Sub

    ''' <summary>
    ''' TabPages.Add appends at the end, so after a remove and add cycle the four pages follow any
    ''' others, in the order Wahlzuordnung, Dosierung, Installation, Info. The Start handlers remove
    ''' them, and OnTransmit, OnIOBreak and OnReceive add them.
    ''' </summary>
    Private Sub ShowTabs(ByVal anzeigen As Boolean)
        Try
            If anzeigen = False Then
                tabControl1.TabPages.Remove(Wahlzuordnung)
                tabControl1.TabPages.Remove(Dosierung)
                tabControl1.TabPages.Remove(Installation)
                tabControl1.TabPages.Remove(Info)
            Else
                tabControl1.TabPages.Add(Wahlzuordnung)
                tabControl1.TabPages.Add(Dosierung)
                tabControl1.TabPages.Add(Installation)
                tabControl1.TabPages.Add(Info)
            End If

        Catch ex As Exception
            FehlerMeldung.Fehler.Meldung(Fehler.Art.ProgrammFehler, , ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Same steps as OnTransmitStart: show the monitor page and hide the editing pages while data
    ''' is received.
    ''' </summary>
    Public Overrides Sub OnReceiveStart()
        Try
            DisplayMonitor()
            ShowTabs(False)
        Catch ex As Exception
            FehlerMeldung.Fehler.Meldung(Fehler.Art.ProgrammFehler, , ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the form's state from newly received data in a fixed order: EVA version, machine
    ''' type, a fresh short-name object, the pages back, input blocked, DataTyp, short names,
    ''' version check, dosing grid and conversion, then the visible page is read again.
    ''' </summary>
    Public Overrides Sub OnReceive()
        Try

            'Kontrollieren ob EVA DTS 5.0 oder EVA DTS 6.1
            If m_IData.mach_EVA = "6.1" Then
                EvaState = newEvaState.Eva6_1
            Else
                EvaState = newEvaState.Eva5_0
            End If
            ' Machine type and short names follow the received data, not the data shown before.
            Call CisTyp(m_IData)
            ' A fresh object replaces the old one, so short names from the data shown before are
            ' not reused.
            newKurzbezeichner = New LanveTec.HGPZKurzbezeichner

            ' Me.Enabled False blocks user input until the reading ends, and DoEvents lets the
            ' disabled state be shown first.
            ShowTabs(True)

            'Programm kann nicht bedient werden 
            Me.Enabled = False
            System.Windows.Forms.Application.DoEvents()
            ' With RECEIVED, Load skips the INI search and the conversion, and
            ' Wahlzuordnung_Layout clears iniDatei, so received data is never switched to Touch
            ' through an INI file.
            DataTyp = Data_Type.RECEIVED
            'In jedem Fall wird die iniDatei zurück gesetzt
            iniDatei = String.Empty
            ' Short names are loaded before the version check, which calls DataGridSetzen and may
            ' ask the user whether to go on or even close the form.
            Call setKurzBezeichnerDaten()
            Call Wahlzuordnung_Version()

            'Dosiergrid leeren
            DosierungHeiss1.Display_Motorgruppe(-1)
            System.Windows.Forms.Application.DoEvents()
            'Falls neue Daten empfangen wurden, Datenpunkte in Gramm umrechnen
            DosierungHeiss1.ConvertProduktmengen()

            'Kontrollieren, welche Tabelle angezeigt wird.
            If AllgemeinAutomat.Visible Then
                ' Reads the received values into whichever page is visible, with the same control
                ' choice as OnDefault.
                Allgemein1.AllgemeinWerteLesen()
            ElseIf Wahlzuordnung.Visible Then
                If MachTyp = MACHTYPE_DEF.MT_CVT_KP Then
                    Zuordnung_dratera1.ZuordnungWerteLesen()
                ElseIf MachTyp = MACHTYPE_DEF.MT_HBU Or PiaTyp = Piacere_Typen.Pia_BaristaUno Then

                    Zuordnung_BaristaUno1.ZuordnungWerteLesen()
                ElseIf MachTyp = MACHTYPE_DEF.MT_HPE Or _
                    MachTyp = MACHTYPE_DEF.MT_SiCu Then
                    ZuordnungHG1.ZuordnungWerteLesen()
                ElseIf WahlTyp = Mod_Declare.Wahl_Typen.Wahl_21 Then
                    ZuordnungCis500_21Wahlen1.ZuordnungWerteLesen()
                ElseIf WahlTyp = Mod_Declare.Wahl_Typen.Wahl_32 Or _
                    WahlTyp = Mod_Declare.Wahl_Typen.Touch Or _
                    WahlTyp = Mod_Declare.Wahl_Typen.Touch_3x3 Or _
                    WahlTyp = Mod_Declare.Wahl_Typen.Touch_4x4 Then
                    ZuordnungHG1.ZuordnungWerteLesen()
                Else
                    ZuordnungCis500_14Wahlen1.ZuordnungWerteLesen()
                End If
            ElseIf SperrzeitenAutomat.Visible Then
                Sperrzeiten1.SperrzeitenWerteLesen()

            ElseIf AutomatenspezifischAutomat.Visible Then
                AutomatenspezifischCis5001.AutomatenspezifischWerteLesen()
            ElseIf RezeptID.Visible Then
                RezeptID1.RezeptIDWerteLesen()
            ElseIf Info.Visible Then
                InfoCis5001.InfoWerteLesen()
            ElseIf Dosierung.Visible Then
            End If
            ' Input is allowed again only after all steps above have finished.
            Me.Enabled = True

        Catch ex As Exception
            FehlerMeldung.Fehler.Meldung(Fehler.Art.ProgrammFehler, , ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the mode dialog; only an OK applies the mode to the grid and the dosing display.
    ''' </summary>
    Public Overrides Sub OnMode()
        Try
            Dim Modus As New Modus
            If Modus.ShowDialog = DialogResult.OK Then
                ' DataGridSetzen applies the expert settings again, and the current motor group is
                ' shown again only while the dosing control is visible.
                Call DataGridSetzen()
                If DosierungHeiss1.Visible Then
                    DosierungHeiss1.Display_Motorgruppe(DosierungHeiss1.Motor)
                End If

            End If
        Catch ex As Exception
            FehlerMeldung.Fehler.Meldung(Fehler.Art.ProgrammFehler, , ex.Message, ex.StackTrace)
        End Try
    End Sub

    Public Overrides Sub OnCountryCode(ByVal NewCountryCode As String)
        Try
            If NewCountryCode <> CountryCode Then

            End If
        Catch ex As Exception
            FehlerMeldung.Fehler.Meldung(Fehler.Art.ProgrammFehler, , ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Runs the version check and, through it, DataGridSetzen for data that was just opened.
    ''' </summary>
    Public Overrides Sub OnDataOpened()
        Try
            Wahlzuordnung_Version()
        Catch ex As Exception
            FehlerMeldung.Fehler.Meldung(Fehler.Art.ProgrammFehler, , ex.Message, ex.StackTrace)
        End Try
    End Sub

    Public Overrides Sub OnDataNew()
        'Bei neuen Daten kann der User nun abfragen, ob die iniDatei verwendet wird.
        'Nur bei Automat nötig, der mit Touchtasten bestückt werden kann.
        Try
            ' DataTyp NEWDATA makes Wahlzuordnung_Layout use NewDataWithTouch to decide whether an
            ' INI file found here switches the data to Touch.
            DataTyp = Data_Type.NEWDATA
            If (MachTyp = MACHTYPE_DEF.MT_CIS Or _
                        MachTyp = MACHTYPE_DEF.MT_CVS Or _
                        MachTyp = MACHTYPE_DEF.MT_CVS_TS01 Or _
                        MachTyp = MACHTYPE_DEF.MT_HPE) Then
                ' Wahl_32 always turns touch off; Pia_BaristaUno leaves NewDataWithTouch as it was
                ' and skips the INI search.
                If WahlTyp = Mod_Declare.Wahl_Typen.Wahl_32 Then
                    'kein Touch
                    ZuordnungHG1.NewDataWithTouch = False
                ElseIf Not PiaTyp = Piacere_Typen.Pia_BaristaUno Then
                    ' An empty result means no INI file was found, and then NewDataWithTouch keeps
                    ' its earlier value.
                    iniDatei = ZuordnungHG1.SearchForHmiIni(
                                Mod_Declare.DataFile)
                    If iniDatei <> String.Empty Then

                        ' MT_CVS_TS01 takes touch without asking; its grid type, Touch_3x3 or
                        ' Touch_4x4, is set later by Wahlzuordnung_Layout.
                        If MachTyp = MACHTYPE_DEF.MT_CVS_TS01 Then
                            ZuordnungHG1.NewDataWithTouch = True
                        Else
                            ' Set False first, so for a CountryCode other than "Deutsch" or
                            ' "Englisch", where no question is asked, touch stays off.
                            ZuordnungHG1.NewDataWithTouch = False
                            If CountryCode = "Deutsch" Then
                                If MyMsg("Soll der Datensatz mit Touchoberfläche erstellt werden",
                                            MsgBoxStyle.Question Or MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                                    ' A Yes switches WahlTyp to Touch at once and sets
                                    ' NewDataWithTouch, which Wahlzuordnung_Layout then checks
                                    ' together with iniDatei.
                                    WahlTyp = Wahl_Typen.Touch
                                    ZuordnungHG1.NewDataWithTouch = True
                                Else
                                    ZuordnungHG1.NewDataWithTouch = False
                                End If
                            ElseIf CountryCode = "Englisch" Then
                                If MyMsg("If the record can be created with touch surface",
                                            MsgBoxStyle.Question Or MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                                    WahlTyp = Wahl_Typen.Touch
                                    ZuordnungHG1.NewDataWithTouch = True
                                Else
                                    ZuordnungHG1.NewDataWithTouch = False
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            FehlerMeldung.Fehler.Meldung(Fehler.Art.ProgrammFehler, , ex.Message, ex.StackTrace)
        End Try
    End Sub

    Private Sub Dosierung_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Dosierung.Leave
        Try
            System.Windows.Forms.Application.DoEvents()
            ' Leaving the dosing page marks the product selection as invalid; the Info, RezeptID
            ' and Installation pages do the same below.
            ProduktSelection = Produkt_Selection.Invalid
        Catch ex As Exception
            FehlerMeldung.Fehler.Meldung(Fehler.Art.ProgrammFehler, , ex.Message, ex.StackTrace)
        End Try
    End Sub

    Private Sub Info_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Info.Leave, RezeptID.Leave
        Try
            System.Windows.Forms.Application.DoEvents()
            ProduktSelection = Produkt_Selection.Invalid
        Catch ex As Exception
            FehlerMeldung.Fehler.Meldung(Fehler.Art.ProgrammFehler, , ex.Message, ex.StackTrace)
        End Try
    End Sub

    Private Sub Installation_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Installation.Leave
        Try
            System.Windows.Forms.Application.DoEvents()
            ProduktSelection = Produkt_Selection.Invalid
        Catch ex As Exception
            FehlerMeldung.Fehler.Meldung(Fehler.Art.ProgrammFehler, , ex.Message, ex.StackTrace)
        End Try
    End Sub

    Private Sub Installation_Layout(ByVal sender As Object, ByVal e As System.Windows.Forms.LayoutEventArgs) Handles Installation.Layout, Info.Layout, RezeptID.Layout
        Try
            ' Installation, Info and RezeptID share one form size; SizeMe ignores the call while
            ' the page is hidden.
            SizeMe(sender, 910, 695)
        Catch ex As Exception
            FehlerMeldung.Fehler.Meldung(Fehler.Art.ProgrammFehler, , ex.Message, ex.StackTrace)
        End Try
    End Sub

    Private Sub Dosierung_Layout(ByVal sender As Object, ByVal e As System.Windows.Forms.LayoutEventArgs) Handles Dosierung.Layout
        Try
            'Wegen Überschreiben der Daten bei Dosierung
            setKurzBezeichnerDaten()
            ' Short names are reloaded on each layout pass before the form is sized;
            ' setKurzBezeichnerDaten does nothing unless no short names are loaded yet or Zusatz
            ' was changed.
            SizeMe(Dosierung, 960, 670)
        Catch ex As Exception
            FehlerMeldung.Fehler.Meldung(Fehler.Art.ProgrammFehler, , ex.Message, ex.StackTrace)
        End Try
    End Sub

    Private Sub Wahlzuordnung_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Wahlzuordnung.Leave
        Try
            System.Windows.Forms.Application.DoEvents()
            ' Clearing the flag on leaving the page means a Zusatz change forces a short-name
            ' reload only until the assignment page is left.
            b_ZusatzChanged = False
        Catch ex As Exception
            FehlerMeldung.Fehler.Meldung(Fehler.Art.ProgrammFehler, , ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Runs on every layout pass of the page, so it reads SondereinstellungenF again and may change
    ''' WahlTyp each time, and the form size while the page is shown. The five flags pick exactly one
    ''' assignment control. For MT_HPE with an empty Variante none is set, and all five are hidden.
    ''' </summary>
    Private Sub Wahlzuordnung_Layout(ByVal sender As Object, ByVal e As System.Windows.Forms.LayoutEventArgs) Handles Wahlzuordnung.Layout
        Try
            'Neu eintragen Kurzbezeichner und maxAnzahl motoren
            setKurzBezeichnerDaten()
            Dim topos(4) As Boolean
            topos(0) = False ' CVT-KP
            topos(1) = False ' HBU / Barista
            topos(2) = False ' HG / Touch
            topos(3) = False ' CIS 14 Wahlen
            topos(4) = False ' CIS 21 Wahlen

            SondereinstellungenF = m_IData.Item("SondereinstellungenF")
            ' With no such entry the method ends here: no flags are applied, the visibility of the
            ' five controls and the form size stay as they were.
            If SondereinstellungenF Is Nothing Then Exit Sub
            ' CLng of an empty or non-numeric text throws; the Catch reports it and again leaves
            ' visibility and size as they were.
            strSondereinstellungenF = SondereinstellungenF.m_strValue

            ' The machine type is tested first; only the final Else branch looks at
            ' SondereinstellungenF and WahlTyp.
            If MachTyp = MACHTYPE_DEF.MT_CVT_KP Then
                topos(0) = True
                SizeMe(Wahlzuordnung, 1005, 750)

            ElseIf MachTyp = MACHTYPE_DEF.MT_HBU Then
                topos(1) = True
                SizeMe(Wahlzuordnung, 1000, 730)

            ElseIf MachTyp = MACHTYPE_DEF.MT_HPE Then
                ' A Variante of Nothing, left by a missing entry, throws here and ends in the
                ' Catch.
                If Variante.m_strValue <> Nothing Then
                    If Variante.m_strValue = "BARISTA_UNO" Or Variante.m_strValue = "BARISTA_IN" Then
                        topos(1) = True
                        SizeMe(Wahlzuordnung, 1000, 730)
                    Else
                        'Kontrollieren ob Datei INI entdeckt wurde
                        If iniDatei <> String.Empty Then
                            Mod_Declare.WahlTyp = Mod_Declare.Wahl_Typen.Touch
                        End If
                        ' The HG control is shown for every variant that is not a Barista one,
                        ' whether or not an INI file was found.
                        topos(2) = True
                        SizeMe(Wahlzuordnung, 960, 750)
                    End If
                End If

            ElseIf MachTyp = MACHTYPE_DEF.MT_SiCu Then
                topos(2) = True
                SizeMe(Wahlzuordnung, 960, 750)

            Else
                ' The value 8 bit only ever sets Wahl_21 and never clears it: "12" (8 + 4) gives
                ' Wahl_21, while "4" leaves WahlTyp as it was.
                If (CLng(strSondereinstellungenF) And 8) <> 0 Then
                    Mod_Declare.WahlTyp = Mod_Declare.Wahl_Typen.Wahl_21
                End If

                ' The order decides: Wahl_21 and Wahl_32 keep their controls; every other WahlTyp
                ' goes on to the touch checks below.
                If WahlTyp = Mod_Declare.Wahl_Typen.Wahl_21 Then
                    topos(4) = True
                    SizeMe(Wahlzuordnung, 1090, 775)

                ElseIf WahlTyp = Mod_Declare.Wahl_Typen.Wahl_32 Then
                    topos(2) = True
                    SizeMe(Wahlzuordnung, 1030, 750)

                Else
                    ' Other machine types switch to Touch only when an INI file was found: always
                    ' for FILE data, and for NEWDATA only when the user chose touch; NEWDATA
                    ' without touch and every other DataTyp clear iniDatei.
                    If Not MachTyp = MACHTYPE_DEF.MT_CVS_TS01 Then
                        If Mod_Declare.DataTyp = Data_Type.FILE Then
                            If iniDatei <> String.Empty Then
                                WahlTyp = Mod_Declare.Wahl_Typen.Touch
                            End If
                        ElseIf Mod_Declare.DataTyp = Data_Type.NEWDATA Then
                            ' For new data both conditions are needed: the user chose touch in
                            ' OnDataNew and the search there found a file.
                            If ZuordnungHG1.NewDataWithTouch = True Then
                                If iniDatei <> String.Empty Then
                                    WahlTyp = Mod_Declare.Wahl_Typen.Touch
                                End If
                            Else
                                iniDatei = String.Empty
                            End If
                        Else
                            ' NONE and RECEIVED both end here, so for them iniDatei is emptied on
                            ' every layout pass.
                            iniDatei = String.Empty
                        End If

                    Else
                        ' For MT_CVS_TS01 only the exact Variante text "6406" gives the 4x4 grid;
                        ' every other text gives 3x3.
                        If Variante.m_strValue = "6406" Then
                            'Wahltyp4x4
                            WahlTyp = Mod_Declare.Wahl_Typen.Touch_4x4
                        Else
                            'Wahltyp3x3
                            WahlTyp = Mod_Declare.Wahl_Typen.Touch_3x3
                        End If

                    End If
                    ' The touch types use the HG control at one of two widths, and any remaining
                    ' WahlTyp uses the 14-selection control.
                    If WahlTyp = Mod_Declare.Wahl_Typen.Touch Then
                        topos(2) = True
                        SizeMe(Wahlzuordnung, 960, 750)
                    ElseIf WahlTyp = Mod_Declare.Wahl_Typen.Touch_3x3 Or WahlTyp = Mod_Declare.Wahl_Typen.Touch_4x4 Then
                        topos(2) = True
                        SizeMe(Wahlzuordnung, 1180, 750)
                    Else
                        topos(3) = True
                        SizeMe(Wahlzuordnung, 960, 685)
                    End If
                End If
            End If
            ' All five controls are set on every pass, so only the chosen one stays visible.
            Zuordnung_dratera1.Visible = topos(0)
            Zuordnung_BaristaUno1.Visible = topos(1)
            ZuordnungHG1.Visible = topos(2)
            ZuordnungCis500_14Wahlen1.Visible = topos(3)
            ZuordnungCis500_21Wahlen1.Visible = topos(4)
        Catch ex As Exception
            FehlerMeldung.Fehler.Meldung(Fehler.Art.ProgrammFehler, , ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Cuts a date out of the software version, sets boolExtraNeu from it and may ask whether to go
    ''' on. The version text must have at least eight characters after the last "/"; a shorter one
    ''' makes Substring throw. That throw, a version entry that is missing or a date that does not
    ''' exist all end in the Catch. There no question is asked, and DosierungHeiss1.boolExtraNeu is
    ''' left as it was.
    ''' </summary>
    Private Sub Wahlzuordnung_Version()
        Dim FileDateTime As DateTime
        Dim strYear As String
        Dim strJulianDateGroup As String
        Dim strJulianDate As String
        Dim blnErweiterParam As Boolean
        Dim strSoftwareVersion As String
        Try
            ' Static keeps one Regex object for this form instance across calls; each test applies
            ' it to a single character, so a match means the character is a digit.
            Static regex As New System.Text.RegularExpressions.Regex("^\d+$") ' ist zum Überprüfen ob Zahl
            blnErweiterParam = False
            'Alle Zuordnungen initialisieren
            DataGridSetzen()
            'Aus der DAT Datei die SoftwareVersion holen
            SoftwareVersion = m_IData.Item("Version")
            ' Without version text the user is asked as for an old version, but boolExtraNeu is
            ' still set True.
            If Not SoftwareVersion.m_strValue = Nothing Then

                'Strings nach dem letzten Slash holen
                strSoftwareVersion = SoftwareVersion.m_strValue.Substring(SoftwareVersion.m_strValue.LastIndexOf("/") + 1)
                ' The text is read by position: the two characters at indexes 6 and 7, the one at
                ' index 5 and the one at index 3 become the three parts of the date.
                strYear = strSoftwareVersion.Substring(6, 2)
                strJulianDateGroup = strSoftwareVersion.Substring(5, 1)

                ' A digit is padded to two places, so "7" gives "07"; a letter is turned into a
                ' number below.
                If regex.IsMatch(strJulianDateGroup) Then
                    strJulianDateGroup = String.Format("{0:00}", Convert.ToInt64(strJulianDateGroup))
                Else
                    ' Asc of the upper-case letter minus 55 gives A = 10, B = 11, C = 12, so "c"
                    ' gives "12"; a letter past C yields a number above 12, which cannot be a
                    ' month and makes ParseExact throw.
                    strJulianDateGroup = String.Format("{0:00}", Asc(strJulianDateGroup.ToUpper) - 55)
                End If
                ' The character at index 3 gets the same digit or letter treatment as the one at
                ' index 5.
                strJulianDate = strSoftwareVersion.Substring(3, 1)

                If regex.IsMatch(strJulianDate) Then
                    strJulianDate = String.Format("{0:00}", Convert.ToInt64(strJulianDate))
                Else
                    strJulianDate = String.Format("{0:00}", Asc(strJulianDate.ToUpper) - 55)
                End If

                ' The parts are joined in the order strYear, group, date. For "abc7dC07" that is
                ' "07", "12" and "07", giving "07.12.07". The text is read as day, month and
                ' year in that order, whatever the current culture, so "...6s901" gives
                ' "01.09.06", the 1 September 2006 of EVADTSDATUM.
                FileDateTime = DateTime.ParseExact(strYear & "." & strJulianDateGroup & "." & strJulianDate, "dd.MM.yy", System.Globalization.CultureInfo.InvariantCulture)

                ' Older versions ask the user before going on, and boolExtraNeu follows the
                ' version of the data just read.
                If FileDateTime < EVADTSDATUM Then
                    ' An older version leaves boolExtraNeu False, so the dosing control gets False
                    ' for this data.
                    blnErweiterParam = True
                    boolExtraNeu = False
                Else
                    blnErweiterParam = False
                    boolExtraNeu = True
                End If
            Else
                blnErweiterParam = True
                boolExtraNeu = True
            End If

            ' Answering No sets the start dialog's DialogResult to OK and closes this form; Yes,
            ' or a CountryCode other than "Deutsch" or "Englisch", goes on without closing.
            If blnErweiterParam Then
                If CountryCode = "Deutsch" Then
                    If MyMsg("Eine Bearbeitung der Konfigurationsdaten funktioniert erst ab dem " & _
                        "Softwarestand '...6s901' einwandfrei, wollen Sie trotzdem fortfahren?", _
                        MsgBoxStyle.Question Or MsgBoxStyle.YesNo Or MsgBoxStyle.Critical) = MsgBoxResult.No Then
                        NeuerStart.DialogResult = DialogResult.OK
                        System.Windows.Forms.Application.DoEvents()
                        ' DoEvents before and after Close lets the pending window messages of the
                        ' closing run.
                        Me.Close()
                        System.Windows.Forms.Application.DoEvents()
                    End If

                ElseIf CountryCode = "Englisch" Then
                    If MyMsg("Processing of configuration data only works without problems starting " & _
                        "with software stand '...6s901', do you want to coninue?", MsgBoxStyle.Question _
                        Or MsgBoxStyle.YesNo Or MsgBoxStyle.Critical) = MsgBoxResult.No Then
                        NeuerStart.DialogResult = DialogResult.OK
                        System.Windows.Forms.Application.DoEvents()
                        Me.Close()
                        System.Windows.Forms.Application.DoEvents()
                    End If
                End If
            End If

            'Dosierung sorgt für die Info, welche Produktdaten umgerechnet werden sollen.
            DosierungHeiss1.boolExtraNeu = boolExtraNeu

        Catch ex As Exception
            FehlerMeldung.Fehler.Meldung(Fehler.Art.ProgrammFehler, , ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Applies the mode to the dosing controls and the data grid; Layout, OnMode and
    ''' Wahlzuordnung_Version call it, so it runs often.
    ''' </summary>
    Public Sub DataGridSetzen()
        Try
            ' In expert mode every control on the first two levels under Motoreinstellungen is
            ' shown and enabled; deeper nested controls are not touched.
            If ModusExpert Then
                For Each ctrlMutter As Control In DosierungHeiss1.Motoreinstellungen.Controls
                    Dim strMutter As String = ctrlMutter.Name
                    ctrlMutter.Visible = True
                    ctrlMutter.Enabled = True

                    For Each ctrlKind As Control In ctrlMutter.Controls
                        Dim strKind As String = ctrlKind.Name
                        ctrlKind.Visible = True
                        ctrlKind.Enabled = True
                    Next
                Next
                ' Expert mode shows the three replace buttons, gives the four time fields a white
                ' background and makes the grid editable.
                DosierungHeiss1.cmdErsetzenMixer.Visible = True
                DosierungHeiss1.cmdErsetzenProdukt.Visible = True
                DosierungHeiss1.cmdErsetzenVentil.Visible = True

                DosierungHeiss1.dupProduktmotorwartezeit.BackColor = Color.White
                DosierungHeiss1.dupProduktmotorlaufzeit.BackColor = Color.White
                DosierungHeiss1.dupVentilwartezeit.BackColor = Color.White
                DosierungHeiss1.dupVentillaufzeit.BackColor = Color.White
                dataGrid1.ReadOnly = False
            Else
                ' This branch changes only the three buttons and the grid, so the
                ' Motoreinstellungen controls and the four time fields keep whatever state they
                ' had before.
                DosierungHeiss1.cmdErsetzenMixer.Visible = False
                DosierungHeiss1.cmdErsetzenProdukt.Visible = False
                DosierungHeiss1.cmdErsetzenVentil.Visible = False
                dataGrid1.ReadOnly = True
            End If
            ' Called in both modes, after the visibility changes above.
            DosierungHeiss1.Change_Motorgruppe()
        Catch ex As Exception
            FehlerMeldung.Fehler.Meldung(Fehler.Art.ProgrammFehler, , ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Only the shown page sizes the form: under Mono hidden pages get Layout too when the form is
    ''' resized, and their sizes would chase each other.
    ''' </summary>
    Private Sub SizeMe(ByVal page As Control, ByVal newWidth As Integer, ByVal newHeight As Integer)
        Try
            ' A hidden page leaves the form size alone; only a visible page resizes the form to
            ' the given width and height in pixels.
            If Not page.Visible Then Exit Sub
            'An dieser Stelle nicht umrechnen, sondern nur in der Klasse

            '* Change Size to newWidth and newHeight
            Me.Size = New Size(newWidth, newHeight)
        Catch ex As Exception
            FehlerMeldung.Fehler.Meldung(Fehler.Art.ProgrammFehler, , ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Turns the value 4 and value 8 bits of the "Zusatz" entry into a code from 0 to 3: 4 only
    ''' gives 1, 8 only gives 2, both give 3, neither gives 0. So "12" gives 3, "8" gives 2 and "3"
    ''' gives 0.
    ''' </summary>
    Private Function getZusatz() As Byte
        Dim myZusatz As Byte
        Dim DataZusatz As BasisModul.DataObj
        Try
            ' A missing entry throws at the first bit test and a non-numeric text throws in
            ' Convert.ToInt32; the Catch reports it and the function returns the Byte default 0.
            DataZusatz = m_IData.Item("Zusatz")
            myZusatz = 0
            If (Convert.ToInt32(DataZusatz.m_strValue) And 4) <> 0 Then
                If (Convert.ToInt32(DataZusatz.m_strValue) And 8) <> 0 Then
                    myZusatz = 3
                Else
                    myZusatz = 1
                End If
            Else
                If (Convert.ToInt32(DataZusatz.m_strValue) And 8) <> 0 Then
                    myZusatz = 2
                End If
            End If
            getZusatz = myZusatz
        Catch ex As Exception
            FehlerMeldung.Fehler.Meldung(Fehler.Art.ProgrammFehler, , ex.Message, ex.StackTrace)
        End Try
    End Function

    ''' <summary>
    ''' Loads the short-name data for the current machine and variant into newKurzbezeichner. It
    ''' does so only when none is loaded yet (AnzahlMainSchächte is 0) or Zusatz was changed.
    ''' A load clears b_newKurzbezeichner first and sets it again only if it succeeds; without a
    ''' load the flag stays, so the page that shows the short names can still rebuild from them.
    ''' </summary>
    Private Sub setKurzBezeichnerDaten()
        'new Kurzbezeichner
        Try
            Variante = m_IData.Item("Variante")
            If Not IsNothing(Variante) Then
                If Variante.m_strValue <> Nothing Then
                    Dim Datenpunktanzahl As Integer
                    If Not IsNothing(newKurzbezeichner) Then
                        Datenpunktanzahl = newKurzbezeichner.MaxAnzMotore

                        ' Or evaluates both sides; either a count of 0 or a changed Zusatz forces
                        ' the reload.
                        If newKurzbezeichner.AnzahlMainSchächte = 0 Or b_ZusatzChanged Then
                            'muss neu gesetzt werden
                            b_newKurzbezeichner = False
                            Dim machtype As LanveTec.HGPZKurzbezeichner.MACHTYPE_DEF
                            ' The same type mapping as in Load: MT_CIS with Wahl_32 as MT_CPM,
                            ' MT_HPE with Pia_SiamonieSmart as MT_ESE, otherwise MachTyp.
                            If MachTyp = MACHTYPE_DEF.MT_CIS And WahlTyp = Mod_Declare.Wahl_Typen.Wahl_32 Then
                                machtype = LanveTec.HGPZKurzbezeichner.MACHTYPE_DEF.MT_CPM
                            ElseIf MachTyp = MACHTYPE_DEF.MT_HPE And PiaTyp = Piacere_Typen.Pia_SiamonieSmart Then
                                machtype = LanveTec.HGPZKurzbezeichner.MACHTYPE_DEF.MT_ESE
                            Else
                                machtype = MachTyp
                            End If
                            ' getZusatz supplies the option code; an unknown variant is reported
                            ' and leaves b_newKurzbezeichner False.
                            If Not newKurzbezeichner.setKurzbezeichner(machtype, Variante.m_strValue, getZusatz()) Then
                                FehlerMeldung.Fehler.Meldung(Fehler.Art.ProgrammFehler, , "Variante " & Variante.m_strValue & " nicht vorhanden!", "")
                            Else
                                'newKurzbezeichner kann im ganzen Programm gezogen werden
                                b_newKurzbezeichner = True
                            End If
                        End If
                    End If

                End If
            End If
        Catch ex As Exception
            FehlerMeldung.Fehler.Meldung(Fehler.Art.ProgrammFehler, , ex.Message, ex.StackTrace)
        End Try

    End Sub

End Class
