' Shows the information read out of a coffee machine, lets the user print it, and exports it to an
' Excel sheet. When the control becomes visible inside a Cis500 parent, it takes that form's data
' object into m_IData. InfoWerteLesen then fills the text boxes, the variant label and the picture
' from that object. InfoWerteLesen also leaves the picture's file path in ImagePath, and the print
' handlers and ExportOnExcel load that file again from disk. The CountryCode set in the
' constructor picks the German or English texts, and the English image names get the "gb_" prefix.
Imports System.ComponentModel
Imports System.Windows.Forms
Imports System.Drawing.Printing
Imports System.Drawing
Imports System.IO
Imports BasisModul.CIData
Imports BasisModul.DataObj
Imports BasisModul
Imports C1.C1Excel
Imports FehlerMeldung.Fehler
Imports System.Threading
Imports GarreZo.Codes
Imports Microsoft.VisualBasic.Compatibility.VB6

Partial Public Class InfoCis500
    ''' <summary>
    ''' The fonts are kept as fields so that each PrintPage call can dispose of the previous set
    ''' before it creates new ones.
    ''' </summary>
    Dim printFont As Font
    Dim ÜberschriftFont As Font
    Dim ZwischenüberschriftFont As Font
    Dim ZwischenüberschriftFont1 As Font
    Dim HeaderFont As Font
    ''' <summary>
    ''' Page counter for the print job. BeginPrint sets it to 0 and PrintPage increments it before
    ''' drawing. Only page 1 has any content.
    ''' </summary>
    Dim PrintPage As Integer
    ''' <summary>
    ''' Assigned in InfoCis500_VisibleChanged from the parent Cis500 form. InfoWerteLesen reads
    ''' every value from it, so it must be set before that method runs.
    ''' </summary>
    Private m_IData As BasisModul.CIData
    ''' <summary>
    ''' These DataObj fields hold the items last looked up in m_IData. Their text is read through
    ''' m_strValue.
    ''' </summary>
    Dim Automatentyp As DataObj
    Dim Variante As DataObj
    Dim Zusatz As DataObj
    Dim Version As DataObj
    Dim Nachkommastellen As DataObj
    Dim Watchdogzähler As DataObj
    Dim Reinigunszähler As DataObj
    Dim AnzahlSpülungen As DataObj
    Dim Datenwiederherstellungszähler As DataObj
    Dim Betriebsstundenzähler As DataObj
    Dim Kühlzeit As DataObj
    Dim Gesamtverkäufe As DataObj
    Dim GesamtFreiverkäufe As DataObj
    Dim GesamtTestverkäufe As DataObj
    Dim BoolÄnderung As Boolean
    Dim ToolTipInfo As New ToolTip
    Dim boolStart As Boolean
    ''' <summary>
    ''' Set by InfoWerteLesen to the variant picture or to the "Leer.tif" fallback. PrintPage and
    ''' ExportOnExcel open this path again with Image.FromFile whenever it is not Nothing.
    ''' </summary>
    Dim ImagePath As String


    Private Const BEHÄLTER_A As Integer = &HFFFF8001        'Bit 0 und 15
    Private Const BEHÄLTER_B As Integer = &HFFFF8000

    ''' <summary>
    ''' CountryCode is decided before InitializeComponent and is not changed anywhere in this class.
    ''' Every later language branch compares it with "Deutsch" or "Englisch".
    ''' </summary>
    Public Sub New()
        MyBase.New()

        Dim ThisCulture = Thread.CurrentThread.CurrentUICulture()
        CountryCode = ThisCulture.Name()
        ' The language decides, so a specific culture such as "de-DE" is mapped too. Any other
        ' culture keeps its own name and matches neither language branch used in this class.
        If ThisCulture.TwoLetterISOLanguageName = "de" Then
            CountryCode = "Deutsch"
        ElseIf ThisCulture.TwoLetterISOLanguageName = "en" Then
            CountryCode = "Englisch"
        End If

        'Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()

    End Sub

#Region " PrintDocument1_PrintPage "

#Region " InfoCis500_VisibleChanged "

    ''' <summary>
    ''' Fires on both show and hide, but the work is done only when Visible becomes True, so the
    ''' data is reloaded each time the control is shown. If the parent is not a Cis500, no values
    ''' are read, but the tooltips are still set.
    ''' </summary>
    Private Sub InfoCis500_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        Try
            ' DoEvents processes pending window messages before the data object is fetched.
            System.Windows.Forms.Application.DoEvents()
            If Me.Visible Then
                InputLog("Start InfoCis500")
                If TypeOf Me.ParentForm Is Cis500 Then
                    Dim f As Cis500 = Me.ParentForm
                    If Not (f Is Nothing) Then
                        ' m_IData is assigned before CisTyp and InfoWerteLesen are called, because
                        ' both take their values from it.
                        m_IData = f.getDataObj()
                        Call System.Windows.Forms.Application.DoEvents()
                        Call CisTyp(m_IData)
                        InfoWerteLesen()
                    End If
                End If
                Me.Cursor = Cursors.WaitCursor
                If CountryCode = "Deutsch" Then
                    ToolTipInfo.SetToolTip(Me.txtAutomatentyp, "Typ des ausgelesenen Kaffeeautomaten")
                    ToolTipInfo.SetToolTip(Me.txtVersion, "Version des ausgelesenen Kaffeeautomaten")
                    ToolTipInfo.SetToolTip(Me.txtNachkommastellen, "Nachkommastellen des ausgelesenen Kaffeeautomaten")
                    ToolTipInfo.SetToolTip(Me.txtWatchdog, "Watchdogzähler des ausgelesenen Kaffeeautomaten")
                    ToolTipInfo.SetToolTip(Me.txtReinigungszähler, "Reinigungszähler des ausgelesenen Kaffeeautomaten")
                    ToolTipInfo.SetToolTip(Me.txtAnzahlSpülungen, "Anzahl der Spülungen des ausgelesenen Kaffeeautomaten")
                    ToolTipInfo.SetToolTip(Me.txtDatenwiederherstellungszähler, "Datenwiederherstellungszähler des ausgelesenen Kaffeeautomaten")
                    ToolTipInfo.SetToolTip(Me.txtBetriebsstundenzähler, "Betriebsstundenzähler des ausgelesenen Kaffeeautomaten")
                    ToolTipInfo.SetToolTip(Me.txtGesamtverkäufe, "Alle Verkäufe die am Automat getätigt wurden")
                ElseIf CountryCode = "Englisch" Then
                    ToolTipInfo.SetToolTip(Me.txtAutomatentyp, "Typ of coffee machine being read out")
                    ToolTipInfo.SetToolTip(Me.txtVersion, "Version of coffee machine being read out")
                    ToolTipInfo.SetToolTip(Me.txtNachkommastellen, "Digits after period of coffee machine being read out")
                    ToolTipInfo.SetToolTip(Me.txtWatchdog, "Watchdog counter of coffee machine being read out")
                    ToolTipInfo.SetToolTip(Me.txtReinigungszähler, "Cleaning counter of coffee machine being read out")
                    ToolTipInfo.SetToolTip(Me.txtAnzahlSpülungen, "Number of rinses of coffee machine being read out")
                    ToolTipInfo.SetToolTip(Me.txtDatenwiederherstellungszähler, "Counter for data retrieval of coffee machine being read out")
                    ToolTipInfo.SetToolTip(Me.txtBetriebsstundenzähler, "Counter for hours of operation of coffee machine being read out")
                    ToolTipInfo.SetToolTip(Me.txtGesamtverkäufe, "All vends of machine")
                End If
                Me.Cursor = Cursors.Default
            End If

        Catch ex As Exception
            ' Any exception while showing the control is reported as Art.KeinAutomat, not as a
            ' general error.
            Meldung(Art.KeinAutomat, "KeinAutomat", ex.Message, ex.StackTrace)
        End Try

    End Sub
#End Region

#Region " InfoCis500_Leave "

    ''' <summary>
    ''' Only writes an entry to the input log.
    ''' </summary>
    Private Sub InfoCis500_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Leave
        Try
            InputLog("Start InfoCis500")
        Catch ex As Exception
            Meldung(Art.Fehler, "", ex.Message, ex.StackTrace)
        End Try
    End Sub
#End Region

#Region " PrintDocument1_BeginPrint "

    ''' <summary>
    ''' Resetting PrintPage for every print job matters. Without it, a second job would start at
    ''' page 2, and the Select Case in PrintPage would draw nothing.
    ''' </summary>
    Private Sub PrintDocument1_BeginPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles PrintDocument1.BeginPrint

        Try
            System.Windows.Forms.Application.DoEvents()
            PrintPage = 0

        Catch ex As Exception
            Meldung(Art.Fehler, "DruckFehler", ex.Message, ex.StackTrace)
        End Try

    End Sub
#End Region

#Region " PrintDocument1_PrintPage "

    ''' <summary>
    ''' Draws the whole report on page 1. Labels go at the left margin and values 210 units to the
    ''' right of it. The two title lines are indented by 50 units. Rows advance by 15 units, and
    ''' headings advance by 30 units.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage

        Try

            Dim LeftMargin As Single = 0.0!
            Dim TopMargin As Single = 0.0!
            Dim Line As Integer = 0
            Dim LeftMargin1 As Single = 0.0!
            Dim TopMargin1 As Single = 0.0!


            LeftMargin = e.MarginBounds.Left
            ' Starts 75 units above the margin box. For example, with MarginBounds.Top = 100 the
            ' title is drawn at y 25, the variant at 55, the section heading at 85, the first data
            ' row at 100, and the twelfth data row (test vends) at 265.
            TopMargin = e.MarginBounds.Top - 75

            LeftMargin1 = LeftMargin + 210
            Dim LeftMarginBild As Single = e.MarginBounds.Left + 50

            System.Windows.Forms.Application.DoEvents()
            TopMargin1 = TopMargin

            ' Disposes of the fonts made for the previous page before new ones are created, so
            ' each page works with a fresh set.
            If printFont IsNot Nothing Then printFont.Dispose()
            If ÜberschriftFont IsNot Nothing Then ÜberschriftFont.Dispose()
            If ZwischenüberschriftFont IsNot Nothing Then ZwischenüberschriftFont.Dispose()
            If ZwischenüberschriftFont1 IsNot Nothing Then ZwischenüberschriftFont1.Dispose()
            printFont = New Font("Arial", 10)
            ÜberschriftFont = New Font("Arial", 12, FontStyle.Bold Or FontStyle.Underline)
            ZwischenüberschriftFont = New Font("Arial", 10, FontStyle.Bold Or FontStyle.Underline)
            ZwischenüberschriftFont1 = New Font("Arial", 10, FontStyle.Bold)

            PrintPage = PrintPage + 1

            ' Only case 1 draws anything. It then sets HasMorePages to False, which ends the job
            ' after one page.
            Select Case PrintPage

                Case 1
                    e.Graphics.DrawString(MyResourcetext("InfoHeader") & ":", ÜberschriftFont, Brushes.Black, LeftMarginBild, TopMargin1, New StringFormat)
                    TopMargin1 += 30
                    e.Graphics.DrawString(lblVariante.Text.Trim(), ÜberschriftFont, Brushes.Black, LeftMarginBild, TopMargin1, New StringFormat)
                    TopMargin1 += 30

                    e.Graphics.DrawString(fraAllgemein.Text.Trim(), ZwischenüberschriftFont, Brushes.Black, LeftMargin, TopMargin1, New StringFormat)
                    TopMargin1 += 15

                    e.Graphics.DrawString(Label1.Text.Trim(), printFont, Brushes.Black, LeftMargin, TopMargin1, New StringFormat)
                    e.Graphics.DrawString(txtAutomatentyp.Text, printFont, Brushes.Black, LeftMargin1, TopMargin1, New StringFormat)
                    TopMargin1 += 15

                    e.Graphics.DrawString(Label3.Text.Trim(), printFont, Brushes.Black, LeftMargin, TopMargin1, New StringFormat)
                    e.Graphics.DrawString(txtVersion.Text, printFont, Brushes.Black, LeftMargin1, TopMargin1, New StringFormat)
                    TopMargin1 += 15

                    e.Graphics.DrawString(Label8.Text.Trim(), printFont, Brushes.Black, LeftMargin, TopMargin1, New StringFormat)
                    e.Graphics.DrawString(txtNachkommastellen.Text, printFont, Brushes.Black, LeftMargin1, TopMargin1, New StringFormat)
                    TopMargin1 += 15

                    e.Graphics.DrawString(Label2.Text.Trim(), printFont, Brushes.Black, LeftMargin, TopMargin1, New StringFormat)
                    e.Graphics.DrawString(txtWatchdog.Text, printFont, Brushes.Black, LeftMargin1, TopMargin1, New StringFormat)
                    TopMargin1 += 15

                    e.Graphics.DrawString(Label12.Text.Trim(), printFont, Brushes.Black, LeftMargin, TopMargin1, New StringFormat)
                    e.Graphics.DrawString(txtReinigungszähler.Text, printFont, Brushes.Black, LeftMargin1, TopMargin1, New StringFormat)
                    TopMargin1 += 15

                    e.Graphics.DrawString(Label13.Text.Trim(), printFont, Brushes.Black, LeftMargin, TopMargin1, New StringFormat)
                    e.Graphics.DrawString(txtAnzahlSpülungen.Text, printFont, Brushes.Black, LeftMargin1, TopMargin1, New StringFormat)
                    TopMargin1 += 15

                    e.Graphics.DrawString(Label18.Text.Trim(), printFont, Brushes.Black, LeftMargin, TopMargin1, New StringFormat)
                    e.Graphics.DrawString(txtDatenwiederherstellungszähler.Text, printFont, Brushes.Black, LeftMargin1, TopMargin1, New StringFormat)
                    TopMargin1 += 15

                    e.Graphics.DrawString(Label19.Text.Trim(), printFont, Brushes.Black, LeftMargin, TopMargin1, New StringFormat)
                    e.Graphics.DrawString(txtBetriebsstundenzähler.Text, printFont, Brushes.Black, LeftMargin1, TopMargin1, New StringFormat)
                    TopMargin1 += 15

                    e.Graphics.DrawString(Label93.Text.Trim(), printFont, Brushes.Black, LeftMargin, TopMargin1, New StringFormat)
                    e.Graphics.DrawString(txtGesamtverkäufe.Text, printFont, Brushes.Black, LeftMargin1, TopMargin1, New StringFormat)
                    TopMargin1 += 15

                    e.Graphics.DrawString(Label4.Text.Trim(), printFont, Brushes.Black, LeftMargin, TopMargin1, New StringFormat)
                    e.Graphics.DrawString(txtFreiverkäufe.Text, printFont, Brushes.Black, LeftMargin1, TopMargin1, New StringFormat)
                    TopMargin1 += 15

                    e.Graphics.DrawString(Label5.Text.Trim(), printFont, Brushes.Black, LeftMargin, TopMargin1, New StringFormat)
                    e.Graphics.DrawString(txtTestverkäufe.Text, printFont, Brushes.Black, LeftMargin1, TopMargin1, New StringFormat)

                    TopMargin1 += 30


                    ' The picture goes 30 units below the last row. It is stretched into a fixed
                    ' 300 by 450 box, whatever its own aspect ratio.
                    If ImagePath <> Nothing Then
                        Dim Pic As Image = Image.FromFile(ImagePath)
                        Dim rectangle As New RectangleF(LeftMargin, TopMargin1, 300, 450)

                        e.Graphics.DrawImage(Pic, rectangle)
                    End If
                    e.HasMorePages = False
            End Select
        Catch ex As Exception
            Meldung(Art.Fehler, "DruckFehler", ex.Message, ex.StackTrace)
        End Try

    End Sub
#End Region


#End Region

#Region " ExportOnExcel "

    ''' <summary>
    ''' Writes the same label and value pairs as the printout into the first sheet of a new
    ''' workbook. Labels go in column 0 and values in column 1, rows 2 to 15, with the picture at
    ''' row 17. Nothing is written if the save dialog is cancelled.
    ''' </summary>
    Public Sub ExportOnExcel()
        Dim Status As New Status
        Try
            Dim MyC1XLBook As New C1XLBook

            ' These styles belong to MyC1XLBook and are passed to SetValue for each cell written
            ' below.
            Dim GrossÜberschriftStyle As New XLStyle(MyC1XLBook)
            GrossÜberschriftStyle.Font = New Font("Arial", 12, FontStyle.Bold Or FontStyle.Underline)
            GrossÜberschriftStyle.ForeColor = Color.Brown

            Dim ÜberschriftStyle As New XLStyle(MyC1XLBook)
            ÜberschriftStyle.Font = New Font("Arial", 11, FontStyle.Bold Or FontStyle.Underline)
            ÜberschriftStyle.ForeColor = Color.Blue

            Dim ZwischenÜberschriftStyle As New XLStyle(MyC1XLBook)
            ZwischenÜberschriftStyle.Font = New Font("Arial", 10, FontStyle.Bold Or FontStyle.Underline)
            ZwischenÜberschriftStyle.ForeColor = Color.Black

            Dim ZwischenÜberschriftStyle1 As New XLStyle(MyC1XLBook)
            ZwischenÜberschriftStyle1.Font = New Font("Arial", 10, FontStyle.Bold)
            ZwischenÜberschriftStyle1.ForeColor = Color.Black

            Dim EingabeStyle As New XLStyle(MyC1XLBook)
            EingabeStyle.Font = New Font("Arial", 10, FontStyle.Regular)
            EingabeStyle.ForeColor = Color.Black

            Dim RabatteingabeStyle As New XLStyle(MyC1XLBook)
            RabatteingabeStyle.Font = New Font("Arial", 10, FontStyle.Regular)
            RabatteingabeStyle.ForeColor = Color.Black
            RabatteingabeStyle.SetBorderStyle(XLLineStyleEnum.Thin)


            ' Clears the book, which leaves it with the sheet that is taken as Sheets(0) below.
            MyC1XLBook.Clear()

            SaveFileDialog1.Filter = "Exceldatei (*.xls)|*.xls|All files (*.*)|*.*"
            SaveFileDialog1.FilterIndex = 1
            SaveFileDialog1.OverwritePrompt = True
            SaveFileDialog1.RestoreDirectory = False
            ' Starts in the folder remembered from the last export. After OK, the chosen file's
            ' directory is stored back and saved with SaveSetting, so the next export opens there.
            SaveFileDialog1.InitialDirectory = ExcelpfadKonfiguration

            If SaveFileDialog1.ShowDialog() = DialogResult.OK Then
                ' The status window is shown only after the user confirms a file name. The Catch
                ' block closes it again if writing fails.
                Status.Show()
                Dim MyfileInfo As New FileInfo(SaveFileDialog1.FileName)

                Dim FileName As String = SaveFileDialog1.FileName

                ExcelpfadKonfiguration = MyfileInfo.DirectoryName
                SaveSetting("AppExcel", "SectionExcel", "KeyExcelKonfiguration", ExcelpfadKonfiguration)

                Dim MyC1XLSheet As XLSheet = MyC1XLBook.Sheets(0)
                MyC1XLSheet.Name = "Tabelle1"
                System.Windows.Forms.Application.DoEvents()

                Dim I As Integer = 0
                Dim MxLA As XLColumn = MyC1XLSheet.Columns(2)
                For Each cols As XLColumn In MyC1XLSheet.Columns
                    Select Case I
                        Case 0
                            cols.Width = 70 * 60
                        Case 1
                            cols.Width = 35 * 60
                    End Select
                    I += 1
                Next cols

                ' The progress bar is advanced in ten steps of 10 before the file is saved.
                Status.prgStatus.Value += 10

                ' Row 0 holds the title and row 2 holds the variant line. Row 4 holds the section
                ' heading, and rows 5 to 15 hold the data pairs.
                MyC1XLSheet(0, 0).SetValue(MyResourcetext("InfoHeader") & ":", GrossÜberschriftStyle)

                MyC1XLSheet(2, 0).SetValue(lblVariante.Text.Trim(), GrossÜberschriftStyle)

                Status.prgStatus.Value += 10

                MyC1XLSheet(4, 0).SetValue(fraAllgemein.Text.Trim(), ÜberschriftStyle)

                MyC1XLSheet(5, 0).SetValue(Label1.Text.Trim(), ZwischenÜberschriftStyle1)

                Status.prgStatus.Value += 10

                MyC1XLSheet(5, 1).SetValue(txtAutomatentyp.Text.Trim(), EingabeStyle)

                MyC1XLSheet(6, 0).SetValue(Label3.Text.Trim(), ZwischenÜberschriftStyle1)
                MyC1XLSheet(6, 1).SetValue(txtVersion.Text.Trim(), EingabeStyle)

                Status.prgStatus.Value += 10

                MyC1XLSheet(7, 0).SetValue(Label8.Text.Trim(), ZwischenÜberschriftStyle1)
                MyC1XLSheet(7, 1).SetValue(txtNachkommastellen.Text.Trim(), EingabeStyle)

                MyC1XLSheet(8, 0).SetValue(Label2.Text.Trim(), ZwischenÜberschriftStyle1)
                MyC1XLSheet(8, 1).SetValue(txtWatchdog.Text.Trim(), EingabeStyle)

                Status.prgStatus.Value += 10

                MyC1XLSheet(9, 0).SetValue(Label12.Text.Trim(), ZwischenÜberschriftStyle1)
                MyC1XLSheet(9, 1).SetValue(txtReinigungszähler.Text.Trim(), EingabeStyle)

                MyC1XLSheet(10, 0).SetValue(Label13.Text.Trim(), ZwischenÜberschriftStyle1)
                Status.prgStatus.Value += 10
                MyC1XLSheet(10, 1).SetValue(txtAnzahlSpülungen.Text.Trim(), EingabeStyle)

                MyC1XLSheet(11, 0).SetValue(Label18.Text.Trim(), ZwischenÜberschriftStyle1)
                MyC1XLSheet(11, 1).SetValue(txtDatenwiederherstellungszähler.Text.Trim(), EingabeStyle)

                Status.prgStatus.Value += 10

                MyC1XLSheet(12, 0).SetValue(Label19.Text.Trim(), ZwischenÜberschriftStyle1)
                MyC1XLSheet(12, 1).SetValue(txtBetriebsstundenzähler.Text.Trim(), EingabeStyle)

                Status.prgStatus.Value += 10

                MyC1XLSheet(13, 0).SetValue(Label93.Text.Trim(), ZwischenÜberschriftStyle1)
                MyC1XLSheet(13, 1).SetValue(txtGesamtverkäufe.Text.Trim(), EingabeStyle)


                MyC1XLSheet(14, 0).SetValue(Label4.Text.Trim(), ZwischenÜberschriftStyle1)

                Status.prgStatus.Value += 10

                MyC1XLSheet(14, 1).SetValue(txtFreiverkäufe.Text.Trim(), EingabeStyle)

                MyC1XLSheet(15, 0).SetValue(Label5.Text.Trim(), ZwischenÜberschriftStyle1)
                MyC1XLSheet(15, 1).SetValue(txtTestverkäufe.Text.Trim(), EingabeStyle)

                If ImagePath <> Nothing Then
                    Dim Pic As Image = Image.FromFile(ImagePath)
                    ' The picture shape is sized 6000 by 7000 and placed as the value of cell row
                    ' 17, column 0, below the data rows.
                    Dim Xlp As XLPictureShape = New XLPictureShape(Pic, 0, 0, 6000, 7000)
                    MyC1XLSheet(17, 0).Value = Xlp
                End If

                Status.prgStatus.Value += 10

                System.Windows.Forms.Application.DoEvents()

                ' The dialog has already confirmed overwriting. The old file is removed only here,
                ' just before the book is written, so a failure above leaves it as it was.
                If File.Exists(FileName) Then
                    File.Delete(FileName)
                End If
                MyC1XLBook.Save(FileName)
                Status.Close()
                ' The success message appears only after Save returns without throwing.
                MyMsg(MyResourcetext("Excelnachricht"), MsgBoxStyle.Information)

            End If
        Catch ex As Exception
            ' On any failure the status window is closed and the error is reported as
            ' "ExcelFehler".
            Status.Close()
            Meldung(Art.Fehler, "ExcelFehler", ex.Message, ex.StackTrace)
        End Try


    End Sub
#End Region

#Region " InfoWerteLesen "

    ''' <summary>
    ''' Fills the controls from m_IData and works out the variant label and the picture path. The
    ''' path depends on MachTyp, on the Variante and Zusatz items, and on CountryCode.
    ''' </summary>
    Public Sub InfoWerteLesen()
        Try
            Dim strvariante As String
            Dim bildzusatz As String
            Dim ZusatzIR As String
            strvariante = ""
            ZusatzIR = ""
            System.Windows.Forms.Application.DoEvents()
            ' The first items are used without a Nothing check. If a key is missing, reading
            ' m_strValue throws, the Catch block reports it, and the remaining controls keep their
            ' earlier text.
            Automatentyp = m_IData.Item("Automatentyp")
            Version = m_IData.Item("Version")
            Nachkommastellen = m_IData.Item("Nachkommastellen")
            txtAutomatentyp.Text = Trim(Automatentyp.m_strValue)
            txtVersion.Text = Trim(Version.m_strValue)
            txtNachkommastellen.Text = Trim(Nachkommastellen.m_strValue)
            Watchdogzähler = m_IData.Item("Watchdogzaehler")
            Reinigunszähler = m_IData.Item("Reinigungszaehler")
            AnzahlSpülungen = m_IData.Item("AnzahlSpuelungen")
            Datenwiederherstellungszähler = m_IData.Item("ZaehlerDatenwiederherstellung")
            Betriebsstundenzähler = m_IData.Item("Betriebsstundenzaehler")
            Variante = m_IData.Item("Variante")
            Zusatz = m_IData.Item("Zusatz")


            ' For HPE, the bit with value 16 in Zusatz chooses the prefix. For example, Zusatz
            ' "20" gives 20 And 16 = 16, so with Variante "3" the result is "Duo 3".
            ' Convert.ToInt32 throws if Zusatz is not numeric.
            If MachTyp = MACHTYPE_DEF.MT_HPE _
            Then
                If (Convert.ToInt32(Zusatz.m_strValue) And 16) Then
                    bildzusatz = "Duo " & Variante.m_strValue
                Else
                    bildzusatz = "Mono " & Variante.m_strValue
                End If
            Else
                bildzusatz = Variante.m_strValue
            End If

            ' The constructor maps only German and English cultures. For any other language,
            ' neither branch runs, so image names get no prefix and the variant label stays empty.
            If CountryCode = "Deutsch" Then
                strvariante = ""
                ZusatzIR = "Variante: " & bildzusatz
            ElseIf CountryCode = "Englisch" Then
                strvariante = "gb_"
                ZusatzIR = "Variant: " & bildzusatz
            End If

            ' The bit with value 64 adds a year text, and the bit with value 128 chooses which
            ' one. For example, Zusatz "192" has both bits set and appends " MS 2013", while "64"
            ' appends " MS 2012".
            If (Convert.ToInt32(Zusatz.m_strValue) And 64) Then
                If (Convert.ToInt32(Zusatz.m_strValue) And 128) _
                    Then
                    ZusatzIR = ZusatzIR & " MS 2013"
                Else
                    ZusatzIR = ZusatzIR & " MS 2012"
                End If
            End If
            Dim strBehälter, behälter As String
            strBehälter = String.Empty
            behälter = String.Empty
            ' For CVT, the bit with value 1 in Zusatz chooses container A or B. That sets both the
            ' label text and the " A"/" B" suffix used in the image name below. The Trim at the
            ' end removes the trailing spaces when no container text was set.
            If MachTyp = MACHTYPE_DEF.MT_CVT Then
                If (Convert.ToInt32(Zusatz.m_strValue) And 1) Then
                    If CountryCode = "Deutsch" Then
                        strBehälter = "Behälter: A"
                    ElseIf CountryCode = "Englisch" Then
                        strBehälter = "Container: A"
                    End If
                    behälter = " A"
                Else
                    If CountryCode = "Deutsch" Then
                        strBehälter = "Behälter: B"
                    ElseIf CountryCode = "Englisch" Then
                        strBehälter = "Container: B"
                    End If
                    behälter = " B"

                End If
                lblVariante.Text = (ZusatzIR & "   " & strBehälter).Trim
            Else
                lblVariante.Text = ZusatzIR
            End If
            txtWatchdog.Text = Trim(Watchdogzähler.m_strValue)
            txtReinigungszähler.Text = Trim(Reinigunszähler.m_strValue)
            txtAnzahlSpülungen.Text = Trim(AnzahlSpülungen.m_strValue)
            ' These two counters are written only when their value is not Nothing. Otherwise the
            ' text box keeps whatever it showed before.
            If Datenwiederherstellungszähler.m_strValue <> Nothing Then
                txtDatenwiederherstellungszähler.Text = Trim(Datenwiederherstellungszähler.m_strValue)
            End If
            If Betriebsstundenzähler.m_strValue <> Nothing Then
                ' The stored value is divided by 3600 and shown with two decimals. For example,
                ' 7200 gives "2.00", but 1800 gives ".50", because "#" drops the leading zero.
                ' CDbl and the decimal separator follow the current culture.
                txtBetriebsstundenzähler.Text = String.Format("{0:#.00}", CDbl(Betriebsstundenzähler.m_strValue) / 3600)
            End If
            ' The path pattern is GetPath\Bilder\<type folder>\<prefix><variant>.tif. For example,
            ' CVS in English with Variante "12" gives Cvs_Varianten\gb_12.tif. For HBU and for any
            ' type not listed here, ImagePath is not assigned in this chain.
            If MachTyp = MACHTYPE_DEF.MT_CIS Or MachTyp = MACHTYPE_DEF.MT_EXT Or MachTyp = MACHTYPE_DEF.MT_COOL Then
                ImagePath = GetPath & "\Bilder\Cis_Varianten\" & strvariante & Trim(bildzusatz) & ".tif"

            ElseIf MachTyp = MACHTYPE_DEF.MT_CVS Then
                ImagePath = GetPath & "\Bilder\Cvs_Varianten\" & strvariante & Trim(bildzusatz) & ".tif"
            ElseIf MachTyp = MACHTYPE_DEF.MT_CVS_TS01 Then
                ImagePath = GetPath & "\Bilder\Cvs_TS01_Varianten\" & strvariante & Trim(bildzusatz) & ".tif"
            ElseIf MachTyp = MACHTYPE_DEF.MT_CIT Then
                ImagePath = GetPath & "\Bilder\Cit_Varianten\" & strvariante & Trim(bildzusatz) & ".tif"

            ElseIf MachTyp = MACHTYPE_DEF.MT_CVT Then
                ' CVT first tries the name with the container suffix, such as "5 A.tif". If that
                ' file does not exist, it uses the name without the suffix, "5.tif".
                ImagePath = GetPath & "\Bilder\Cvt_Varianten\" & strvariante & Trim(bildzusatz) & behälter & ".tif"
                If Not File.Exists(ImagePath) Then
                    ImagePath = GetPath & "\Bilder\Cvt_Varianten\" & strvariante & Trim(bildzusatz) & ".tif"
                End If
            ElseIf MachTyp = MACHTYPE_DEF.MT_CVT_KP Then
                ImagePath = GetPath & "\Bilder\Cvt_KP_Varianten\" & strvariante & Trim(bildzusatz) & ".tif"

            ElseIf MachTyp = MACHTYPE_DEF.MT_CFT Then
                ImagePath = GetPath & "\Bilder\Cft_Varianten\" & strvariante & Trim(bildzusatz) & ".tif"
            ElseIf MachTyp = MACHTYPE_DEF.MT_CFS Then
                ImagePath = GetPath & "\Bilder\Cfs_Varianten\" & strvariante & Trim(bildzusatz) & ".tif"
            ElseIf MachTyp = MACHTYPE_DEF.MT_HBU Then

            ElseIf MachTyp = MACHTYPE_DEF.MT_HPE Then
                ImagePath = GetPath & "\Bilder\HPE_Varianten\" & strvariante & Trim(bildzusatz) & ".tif"
            End If

            ' The old picture is cleared first, so if no file is found the box stays empty instead
            ' of showing the previous machine's image.
            Me.PictureBox2.Image = Nothing
            ' Image.FromFile hands the path to the native library, which takes no backslashes under Mono.
            If ImagePath <> Nothing Then ImagePath = ImagePath.Replace("\"c, IO.Path.DirectorySeparatorChar)
            If System.IO.File.Exists(ImagePath) = True Then
                Me.PictureBox2.Image = Image.FromFile(ImagePath)
            Else
                ' Falls back to "Leer.tif" in the Bilder root, with the same language prefix. If
                ' that file is missing too, the picture box stays empty, but ImagePath still holds
                ' this path.
                ImagePath = IO.Path.Combine(GetPath, "Bilder", strvariante & "Leer.tif")
                If System.IO.File.Exists(ImagePath) = True Then
                    Me.PictureBox2.Image = Image.FromFile(ImagePath)
                End If
            End If

            ' Unlike the earlier items, the three sales counters are checked for Nothing before
            ' use. If one is missing, its text box keeps its previous value. These values are not
            ' trimmed.
            Gesamtverkäufe = m_IData.Item("AnzahlVerkauf")
            GesamtFreiverkäufe = m_IData.Item("AnzahlFreiverkauf")
            GesamtTestverkäufe = m_IData.Item("AnzahlTestverkauf")

            If Not IsNothing(Gesamtverkäufe) Then
                Me.txtGesamtverkäufe.Text = Gesamtverkäufe.m_strValue
            End If
            If Not IsNothing(GesamtFreiverkäufe) Then
                Me.txtFreiverkäufe.Text = GesamtFreiverkäufe.m_strValue
            End If

            If Not IsNothing(GesamtTestverkäufe) Then
                Me.txtTestverkäufe.Text = GesamtTestverkäufe.m_strValue
            End If
        Catch ex As Exception
            ' Any error while reading is reported as a general error. Controls set before the
            ' failing line keep their new values.
            Meldung(Art.Fehler, "", ex.Message, ex.StackTrace)
        End Try

    End Sub
#End Region

End Class
