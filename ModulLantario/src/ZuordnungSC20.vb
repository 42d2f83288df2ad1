' Edits, for each of up to 25 selections of an SC20 machine, which chutes it feeds, its product
' text, its price and a set of lock flags. All of these are read from and written back to the
' parent form's data object. When the form becomes visible it reads the variant's default chute
' lists to hide unused chute check boxes, then loads the per-selection values into parallel arrays
' indexed by Wahlnummer. Clicking a selection radio button makes it current and fills the editors
' from those arrays. The editor handlers write back into the arrays and, when focus leaves an
' editor or its group, pass the new value to DataCompare against the matching data object. Leaving
' the form runs DataSave, while printing and Excel export render the same arrays as a table.
Imports BasisModul.mod_Declare
Imports BasisModul.mod_Declare.HELP
Imports System.IO
Imports FehlerMeldung
Partial Public Class ZuordnungSC20
    ''' <summary>
    ''' Print fonts are created on the first printed page, while printFont is still Nothing, and
    ''' reused for later print jobs.
    ''' </summary>
    Private printFont As Font
    Private ÜberschriftFont As Font
    Private ZwischenüberschriftFont As Font
    Private ZwischenüberschriftFont1 As Font
    Private HeaderFont As Font

    ''' <summary>
    ''' Page counter that BeginPrint sets to 0 and each PrintPage call increments; only page 1 draws
    ''' anything.
    ''' </summary>
    Private PrintPage As Integer

    ''' <summary>
    ''' Parent form, assigned whenever this control becomes visible or chutes are hidden; it
    ''' supplies the data object.
    ''' </summary>
    Private obj As SC20

    ''' <summary>
    ''' Data object of the parent form: ZuordnungWerteLesen reads items from it by key, and DataSave
    ''' checks, applies or resets its changes.
    ''' </summary>
    Private m_IData As BasisModul.CIData

    Private ToolTipInfo As New ToolTip()

    ''' <summary>
    ''' True only while a page is being drawn in PrintDocument1_PrintPage.
    ''' </summary>
    Private boolDrucken As Boolean

    Private SperrzeitenAktiv As BasisModul.DataObj
    ''' <summary>
    ''' Data objects per selection: index 0..24 stands for selection 1..25 and for keys with suffix
    ''' 1..25, such as "WahlSchacht_1".
    ''' </summary>
    Private WahlZuSchacht(24) As BasisModul.DataObj
    Private Produkttext(24) As BasisModul.DataObj
    Private Preis(24) As BasisModul.DataObj
    Private Einstellung(24) As BasisModul.DataObj
    Private Variante As BasisModul.DataObj
    Private Nachkommastellen As BasisModul.DataObj
    Private Ländercode As BasisModul.DataObj
    Private Währung As BasisModul.DataObj

    ''' <summary>
    ''' Chute string per selection, made of two-digit chute numbers joined together, e.g. "0312" for
    ''' chutes 3 and 12, and "00" when no chute is checked.
    ''' </summary>
    Private Schachtzuordnung(24) As String
    ''' <summary>
    ''' Chute strings as first loaded, passed to DataCompare as the comparison value when the chute
    ''' assignment is edited.
    ''' </summary>
    Private VergleichSchacht(24) As String
    ''' <summary>
    ''' Lock bits per selection, decoded from the binary string of Einstellung and turned back into
    ''' one by DecToBin_str when committed, printed or exported.
    ''' </summary>
    Private intSperrFlags(24) As Integer
    Private WahlPreis(24) As String
    Private Bezeichnung(24) As String
    ''' <summary>
    ''' TabIndex of the previously selected radio button, held as a String and compared with
    ''' TabIndex so that button can be greyed on the next click.
    ''' </summary>
    Private LetzterIndex As String
    ''' <summary>
    ''' Index 0..24 of the current selection, taken from the clicked radio button's TabIndex; every
    ''' editor handler reads and writes the arrays at this index.
    ''' </summary>
    Private Wahlnummer As Integer
    Private intNachkommastellen As Integer
    Private strWährung As String
    Private strVariante As String
    ''' <summary>
    ''' Default chute strings "WahlSchacht_1".."WahlSchacht_32" of the current variant;
    ''' Schachtausblendung uses them to decide which chute boxes to show.
    ''' </summary>
    Private Schächte(31) As String

    ''' <summary>
    ''' Jugendschutz16detect makes the enable decision in ZuordnungWerteLesen happen only once per
    ''' instance; Jugendschutz16enable keeps its result.
    ''' </summary>
    Public Jugendschutz16enable As Boolean = False
    Public Jugendschutz16detect As Boolean = False

    ''' <summary>
    ''' Bit masks within intSperrFlags; the Freiverkauf and Sperren click handlers keep those two
    ''' bits from being set at the same time.
    ''' </summary>
    Private Const SPF_JS18aus As Integer = 64
    Private Const SPF_JS16aus As Integer = 32
    Private Const SPF_Freiverkauf As Integer = 8
    Private Const SPF_Prepaid As Integer = 4
    Private Const SPF_ELoad As Integer = 2
    Private Const SPF_Sperren As Integer = 1

    ''' <summary>
    ''' CountryCode is chosen from the UI culture before InitializeComponent; it later selects the
    ''' tooltip language.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'Ländercode festlegen--------
        Dim currentCulture As System.Globalization.CultureInfo = System.Threading.Thread.CurrentThread.CurrentUICulture()
        ' The languages "de" and "en" are mapped whatever the region (e.g. "de-DE"). Any other
        ' culture matches neither and gets no tooltips.
        CountryCode = currentCulture.Name
        If currentCulture.TwoLetterISOLanguageName = "de" Then
            CountryCode = "Deutsch"
        Else
            If currentCulture.TwoLetterISOLanguageName = "en" Then
                CountryCode = "Englisch"
            End If

        End If

        'Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Runs on every visibility change but does its work only when the control becomes visible; any
    ''' exception there is reported as critical and the control is disposed.
    ''' </summary>
    Private Sub ZuordnungSC20_VisibleChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged

        Try

            Application.DoEvents()
            If Me.Visible = True Then


                InputLog("Start ZuordnungSC")

                ' The wait cursor stays until the tooltips are set; if an exception occurs it is
                ' not reset here.
                Cursor = Cursors.WaitCursor
                'Prüfen ob Ursprungsform vom Typ SC20 ist------------
                If TypeOf Me.ParentForm Is SC20 Then
                    'Datenobjekt Array des Parent holen---
                    obj = Me.ParentForm
                    If Not obj Is Nothing Then
                        'DataObJekt gleich dem Iteration setzen
                        m_IData = obj.getDataObj()
                        'Mit Doevents allle anderen Prozesse duchlaufen lassen
                        Application.DoEvents()

                        ' Variante must be read first because getDefault looks defaults up by
                        ' variant; strVariante must be set before Schachtausblendung, which does
                        ' nothing while it is Nothing.
                        Variante = m_IData.Item("Variante")
                        For i As Integer = 0 To 31
                            ' Default chute list for chute check box i + 1, read from key
                            ' "WahlSchacht_1" to "WahlSchacht_32".
                            Schächte(i) = m_IData.getDefault(Variante.m_strValue, "WahlSchacht_" & i + 1)
                        Next
                        strVariante = Variante.m_strValue
                        Call Schachtausblendung()
                    End If
                    ' Fills the arrays, the price editor setup and the radio button labels from
                    ' m_IData.
                    Call ZuordnungWerteLesen()
                End If


                '------------------Tooltips für UserControls-------------------------
                ToolTipInfo.RemoveAll()

                If CountryCode = "Deutsch" Then

                    For Each ctl As Control In Me.pnlAnwahl.Controls
                        If TypeOf ctl Is RadioButton Then
                            Dim rdb As RadioButton = ctl
                            ' Radio button TabIndex is zero-based, so the label adds 1; chute
                            ' check box TabIndex already equals the chute number 1..32 and is used
                            ' as is.
                            Dim i As Integer = rdb.TabIndex
                            ToolTipInfo.SetToolTip(rdb, "Wahl " & i + 1)
                        End If
                    Next
                    For Each ctl As Control In Me.fraSchacht.Controls
                        If TypeOf ctl Is CheckBox Then
                            Dim chk As CheckBox = ctl
                            Dim i As Integer = chk.TabIndex
                            ToolTipInfo.SetToolTip(chk, "Schacht " & i)
                        End If
                    Next

                    ToolTipInfo.SetToolTip(Me.dupPreis, "Preis für die Wahl")
                    ToolTipInfo.SetToolTip(Me.chkFreiverkauf, "Einstellung auf Freiverkauf setzen")
                    ToolTipInfo.SetToolTip(Me.chkSperren, "Einstellung auf Sperren setzen")
                    ToolTipInfo.SetToolTip(Me.chkJugendschutz16, "Einstellung auf Jugendschutz aus setzen")
                    ToolTipInfo.SetToolTip(Me.txtDisplay, "Displayanzeige am Automat")
                    ToolTipInfo.SetToolTip(Me.txtBezeichnung, "Artikelbezeichnung mit der die Wahl hinterlegt ist")

                ElseIf CountryCode = "Englisch" Then
                    For Each ctl As Control In Me.pnlAnwahl.Controls
                        If TypeOf ctl Is RadioButton Then
                            Dim rdb As RadioButton = ctl
                            Dim i As Integer = rdb.TabIndex
                            ToolTipInfo.SetToolTip(rdb, "Selection " & i + 1)
                        End If
                    Next
                    For Each ctl As Control In Me.fraSchacht.Controls
                        If TypeOf ctl Is CheckBox Then
                            Dim chk As CheckBox = ctl
                            Dim i As Integer = chk.TabIndex
                            ToolTipInfo.SetToolTip(chk, "Chute " & i)
                        End If
                    Next

                    ToolTipInfo.SetToolTip(Me.dupPreis, "Price for selection")
                    ToolTipInfo.SetToolTip(Me.chkFreiverkauf, "Set to free vend")
                    ToolTipInfo.SetToolTip(Me.chkSperren, "Set to locking")
                    ToolTipInfo.SetToolTip(Me.chkJugendschutz16, "Set to disable youth protection")
                    ToolTipInfo.SetToolTip(Me.txtDisplay, "Display text on machine")
                    ToolTipInfo.SetToolTip(Me.txtBezeichnung, "Part description specifying the selection")

                End If

                Cursor = Cursors.Default
                ' Clearing ProjektStart lets the price handlers refresh the display preview from
                ' now on.
                ProjektStart = False
            End If
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Kritisch, "KeinAutomat", ex.Message, ex.StackTrace)
            Me.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Leaving the control is where pending data-object changes are offered for saving.
    ''' </summary>
    Sub ZuordnungCis500_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Leave
        Try
            InputLog("Ende ZuordnungSC")
            Application.DoEvents()
            Call DataSave()
        Catch excpt As Exception
            Fehler.Meldung(Fehler.Art.Warnung, , excpt.Message, excpt.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Shared handler for all 25 selection radio buttons: makes the clicked one current and loads
    ''' its values into the editors.
    ''' </summary>
    Private Sub optAnwahl1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optAnwahl24.Click, optAnwahl9.Click, optAnwahl8.Click, optAnwahl7.Click, optAnwahl6.Click, optAnwahl5.Click, optAnwahl4.Click, optAnwahl3.Click, optAnwahl25.Click, optAnwahl23.Click, optAnwahl22.Click, optAnwahl21.Click, optAnwahl20.Click, optAnwahl2.Click, optAnwahl19.Click, optAnwahl18.Click, optAnwahl17.Click, optAnwahl16.Click, optAnwahl15.Click, optAnwahl14.Click, optAnwahl13.Click, optAnwahl12.Click, optAnwahl11.Click, optAnwahl10.Click, optAnwahl1.Click
        Dim i As Integer
        Try
            Application.DoEvents()
            ' All chute boxes are reset first, so only the chutes of the new selection end up
            ' checked and yellow.
            For Each ctl As Control In Me.fraSchacht.Controls
                If TypeOf ctl Is CheckBox Then
                    Dim chk As CheckBox = ctl
                    chk.Enabled = True
                    chk.BackColor = Color.FromKnownColor(System.Drawing.KnownColor.Control)
                    chk.Checked = False
                End If
            Next

            ' The previously current radio button is greyed; on the first click LetzterIndex is
            ' still Nothing and nothing is recoloured.
            For Each ctl As Control In Me.pnlAnwahl.Controls
                If TypeOf ctl Is RadioButton Then
                    Dim rdb As RadioButton = ctl
                    If LetzterIndex <> Nothing Then
                        If rdb.TabIndex = LetzterIndex Then
                            rdb.BackColor = System.Drawing.Color.LightGray
                        End If
                    End If
                End If
            Next

            Dim Chute As String
            Dim j As Integer = 1

            ' TabIndex is read late-bound from sender, which is always one of the radio buttons
            ' wired to this handler.
            Wahlnummer = sender.TabIndex
            LetzterIndex = Wahlnummer
            sender.Backcolor = Color.Yellow

            Chute = Schachtzuordnung(Wahlnummer)
            txtBezeichnung.Text = Bezeichnung(Wahlnummer)

            ' A check box is checked when its bit is set, e.g. flags 9 (8 + 1) check both
            ' Freiverkauf and Sperren.
            If ((intSperrFlags(Wahlnummer) And SPF_Freiverkauf) <> Nothing) Then
                chkFreiverkauf.Checked = True
            Else
                chkFreiverkauf.Checked = False
            End If
            If ((intSperrFlags(Wahlnummer) And SPF_Sperren) <> Nothing) Then
                chkSperren.Checked = True
            Else
                chkSperren.Checked = False
            End If
            If ((intSperrFlags(Wahlnummer) And SPF_JS16aus) <> Nothing) Then
                chkJugendschutz16.Checked = True
            Else
                chkJugendschutz16.Checked = False
            End If

            ' Splits the chute string into two-character pairs: for "030712" the length is 6, i =
            ' (6 - 2) / 2 = 2, and the pairs "03", "07" and "12" become "3", "7" and "12".
            i = Len(Chute)
            i = (i - 2) / 2
            Dim Schacht(i) As String
            ' The loop end value is evaluated once before the loop, so it uses the pair count
            ' computed above even though i is reused as the counter.
            For i = 0 To i
                Schacht(i) = Mid(Chute, j, 2)
                If Mid(Schacht(i), 1, 1) = "0" Then
                    Schacht(i) = Mid(Schacht(i), 2, 1)
                End If
                For Each ctl As Control In Me.fraSchacht.Controls
                    If TypeOf ctl Is CheckBox Then
                        Dim chk As CheckBox = ctl
                        ' The pair is turned into a number and matched against each box's
                        ' TabIndex, which is the chute number.
                        Dim SchachtNr As Integer = Int(Schacht(i))
                        If SchachtNr = chk.TabIndex Then
                            chk.Checked = True
                            chk.BackColor = Color.Yellow
                        End If
                    End If
                Next
                j = j + 2
            Next
            ' Assigning the price raises dupPreis_ValueChanged, which writes the same value back
            ' to WahlPreis.
            dupPreis.Value = WahlPreis(Wahlnummer)
            Displayanzeige()

        Catch excpt As Exception
            Fehler.Meldung(Fehler.Art.Warnung, , excpt.Message, excpt.StackTrace)
        End Try

    End Sub

    ''' <summary>
    ''' Shared handler for the chute check boxes: rebuilds the current selection's chute string from
    ''' every checked box and reports it to DataCompare.
    ''' </summary>
    Private Sub chkSchacht1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSchacht32.Click, chkSchacht31.Click, chkSchacht30.Click, chkSchacht29.Click, chkSchacht28.Click, chkSchacht27.Click, chkSchacht26.Click, chkSchacht25.Click, chkSchacht24.Click, chkSchacht23.Click, chkSchacht22.Click, chkSchacht21.Click, chkSchacht20.Click, chkSchacht19.Click, chkSchacht18.Click, chkSchacht17.Click, chkSchacht16.Click, chkSchacht15.Click, chkSchacht14.Click, chkSchacht13.Click, chkSchacht12.Click, chkSchacht11.Click, chkSchacht10.Click, chkSchacht9.Click, chkSchacht8.Click, chkSchacht7.Click, chkSchacht7.Click, chkSchacht6.Click, chkSchacht5.Click, chkSchacht4.Click, chkSchacht3.Click, chkSchacht2.Click, chkSchacht1.Click
        Try
            Application.DoEvents()
            If sender.Checked = False Then
                sender.Backcolor = Color.FromKnownColor(KnownColor.Control)
            End If
            Schachtzuordnung(Wahlnummer) = Nothing

            Dim Schachtnr As String
            Dim Schacht = ""
            For Each ctl As Control In Me.fraSchacht.Controls
                If TypeOf ctl Is CheckBox Then
                    Dim chk As CheckBox
                    chk = ctl
                    If chk.Checked Then
                        ' TabIndex is padded to two digits, so chute 5 becomes "05" and chute 12
                        ' stays "12".
                        Schachtnr = chk.TabIndex
                        If Len(Schachtnr) = 1 Then
                            Schachtnr = "0" & Schachtnr
                        End If
                        chk.BackColor = Color.Yellow
                        ' Each new pair is put in front, so the string lists chutes in the reverse
                        ' of the Controls collection's order.
                        Schacht = Schachtnr & Schacht
                    End If
                End If
            Next
            ' With no box checked the string becomes "00", which ZuordnungWerteLesen treats as
            ' unassigned when it hides radio buttons.
            If Schacht = Nothing Then
                Schacht = "00"
            End If

            Schachtzuordnung(Wahlnummer) = Schacht
            ' Passes the data object, the originally loaded string and the new string to
            ' DataCompare.
            Call DataCompare(WahlZuSchacht(Wahlnummer), VergleichSchacht(Wahlnummer), Schachtzuordnung(Wahlnummer))
            Call Displayanzeige()
        Catch excpt As Exception
            Fehler.Meldung(Fehler.Art.Warnung, , excpt.Message, excpt.StackTrace)
        End Try

    End Sub

    Private Sub chkFreiverkauf_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkFreiverkauf.Click
        Try
            Application.DoEvents()
            If chkFreiverkauf.Checked Then
                ' Setting Freiverkauf also clears the Sperren bit: flags 1 give (1 Or 8) And Not 1
                ' = 8.
                intSperrFlags(Wahlnummer) = (intSperrFlags(Wahlnummer) Or SPF_Freiverkauf) And (Not SPF_Sperren)
                chkSperren.Checked = False
            Else
                intSperrFlags(Wahlnummer) = intSperrFlags(Wahlnummer) And (Not SPF_Freiverkauf)
            End If
        Catch excpt As Exception
            Fehler.Meldung(Fehler.Art.Warnung, , excpt.Message, excpt.StackTrace)
        End Try

    End Sub

    Private Sub chkSperren_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSperren.Click
        Try
            Application.DoEvents()
            If chkSperren.Checked Then
                ' Mirror image of Freiverkauf: flags 8 give (8 Or 1) And Not 8 = 1.
                intSperrFlags(Wahlnummer) = (intSperrFlags(Wahlnummer) Or SPF_Sperren) And (Not SPF_Freiverkauf)
                chkFreiverkauf.Checked = False
            Else
                intSperrFlags(Wahlnummer) = intSperrFlags(Wahlnummer) And (Not SPF_Sperren)
            End If
        Catch excpt As Exception
            Fehler.Meldung(Fehler.Art.Warnung, , excpt.Message, excpt.StackTrace)
        End Try

    End Sub

    Private Sub chkJugendschutz16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkJugendschutz16.Click
        Try
            Application.DoEvents()
            If chkJugendschutz16.Checked = True Then
                ' The youth protection bit is set or cleared on its own, with no effect on the
                ' other bits.
                intSperrFlags(Wahlnummer) = intSperrFlags(Wahlnummer) Or SPF_JS16aus
            Else
                intSperrFlags(Wahlnummer) = intSperrFlags(Wahlnummer) And (Not SPF_JS16aus)
            End If
        Catch excpt As Exception
            Fehler.Meldung(Fehler.Art.Warnung, , excpt.Message, excpt.StackTrace)
        End Try

    End Sub

    ''' <summary>
    ''' Flag edits reach the data object only when focus leaves the settings frame, as the binary
    ''' string made by DecToBin_str.
    ''' </summary>
    Private Sub fraEinstellung_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fraEinstellung.Leave
        Try
            Call DataCompare(Einstellung(Wahlnummer), DecToBin_str(intSperrFlags(Wahlnummer)))
        Catch excpt As Exception
            Fehler.Meldung(Fehler.Art.Warnung, , excpt.Message, excpt.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Keeps the price array in step with the editor; the display preview is skipped while
    ''' ProjektStart is still true during loading.
    ''' </summary>
    Private Sub dupPreis_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dupPreis.ValueChanged
        Try
            Application.DoEvents()
            WahlPreis(Wahlnummer) = dupPreis.Value
            If ProjektStart = False Then
                Call Displayanzeige()
            End If
        Catch excpt As Exception
            Fehler.Meldung(Fehler.Art.Warnung, , excpt.Message, excpt.StackTrace)
        End Try

    End Sub
    Private Sub dupPreis_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dupPreis.Leave
        Try
            Application.DoEvents()
            WahlPreis(Wahlnummer) = dupPreis.Value
            If ProjektStart = False Then
                Call Displayanzeige()
            End If
        Catch excpt As Exception
            Fehler.Meldung(Fehler.Art.Warnung, , excpt.Message, excpt.StackTrace)
        End Try

    End Sub

    ''' <summary>
    ''' The price is committed when focus leaves the price frame, converted by DeFormatausgabe with
    ''' the configured number of decimals.
    ''' </summary>
    Private Sub fraPreis_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fraPreis.Leave
        Try
            Call DataCompare(Preis(Wahlnummer), DeFormatausgabe(CSng(WahlPreis(Wahlnummer)), intNachkommastellen))
        Catch excpt As Exception
            Fehler.Meldung(Fehler.Art.Warnung, , excpt.Message, excpt.StackTrace)
        End Try

    End Sub

    Private Sub txtBezeichnung_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBezeichnung.Leave
        Try
            ' The product text is committed only on Leave; TextChanged updates just the radio
            ' button label.
            Bezeichnung(Wahlnummer) = txtBezeichnung.Text
            Call DataCompare(Produkttext(Wahlnummer), Bezeichnung(Wahlnummer))
        Catch excpt As Exception
            Fehler.Meldung(Fehler.Art.Warnung, , excpt.Message, excpt.StackTrace)
        End Try

    End Sub

    ''' <summary>
    ''' Mirrors the typed text into the checked radio button's label in the form "n)       text".
    ''' </summary>
    Private Sub txtBezeichnung_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBezeichnung.TextChanged
        Try
            Application.DoEvents()
            For Each ctl As Control In Me.pnlAnwahl.Controls
                If TypeOf ctl Is RadioButton Then
                    Dim rdb As RadioButton = ctl
                    If rdb.Checked Then
                        rdb.Text = rdb.TabIndex + 1 & ")       " & txtBezeichnung.Text
                    End If
                End If
            Next
        Catch excpt As Exception
            Fehler.Meldung(Fehler.Art.Warnung, , excpt.Message, excpt.StackTrace)
        End Try

    End Sub

    Private Sub PrintDocument1_BeginPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles PrintDocument1.BeginPrint
        Try
            Application.DoEvents()
            ' Resetting the counter makes each print job start again at page 1.
            PrintPage = 0
        Catch excpt As Exception
            Fehler.Meldung(Fehler.Art.Warnung, "DruckFehler", excpt.Message, excpt.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Draws one page: a title, a header row, then one row per selection, with columns at xpos
    ''' offsets 0, 75, 200, 300 and 400 and rows 15 units apart.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        Try
            Dim ZahlX As Single = 0
            Dim ZahlY As Single = 0
            Dim ZeileNo As Integer = 0
            Dim xpos As Single = e.MarginBounds.Left
            ' Drawing starts 75 units above the top margin.
            Dim ypos As Single = e.MarginBounds.Top - 75
            Dim MaxLineWidth As Single = xpos + 210
            Dim NLXpos As Single = e.MarginBounds.Left + 50

            Application.DoEvents()

            boolDrucken = True
            ZahlY = ypos

            If printFont Is Nothing Then
                printFont = New System.Drawing.Font("Arial", 10)
                ÜberschriftFont = New System.Drawing.Font("Arial", 12, (FontStyle.Bold Or FontStyle.Underline))
                ZwischenüberschriftFont = New System.Drawing.Font("Arial", 10, (FontStyle.Bold Or FontStyle.Underline))
                ZwischenüberschriftFont1 = New System.Drawing.Font("Arial", 10, FontStyle.Bold)
                HeaderFont = New System.Drawing.Font("Arial", 10, FontStyle.Bold)
            End If

            PrintPage += 1

            Select Case PrintPage

                Case 1
                    e.Graphics.DrawString(MyResourcetext("ZuordnungHeader"), ÜberschriftFont, Brushes.Black, NLXpos, ZahlY, New StringFormat)
                    ZahlY += 30


                    'Wahl
                    e.Graphics.DrawString(MyResourcetext("ZuordnungExcel1"), HeaderFont, Brushes.Black, xpos, ZahlY, New StringFormat)
                    'Bezeichnung
                    e.Graphics.DrawString(fraBezeichnung.Text.Trim(), HeaderFont, Brushes.Black, xpos + 75, ZahlY, New StringFormat)
                    'Schacht
                    e.Graphics.DrawString(fraSchacht.Text.Trim(), HeaderFont, Brushes.Black, xpos + 200, ZahlY, New StringFormat)
                    'Preis
                    e.Graphics.DrawString(fraPreis.Text.Trim(), HeaderFont, Brushes.Black, xpos + 300, ZahlY, New StringFormat)
                    'Einstellung
                    e.Graphics.DrawString(fraEinstellung.Text.Trim(), HeaderFont, Brushes.Black, xpos + 400, ZahlY, New StringFormat)

                    ZahlY += 15

                    ' ZahlY advances for skipped selections too, so selection n always sits at
                    ' header + 15 + (n - 1) * 15, leaving blank lines for selections whose chute
                    ' string is Nothing.
                    For i As Integer = 0 To 24
                        If Schachtzuordnung(i) <> Nothing Then
                            'Wahl
                            e.Graphics.DrawString(i + 1, printFont, Brushes.Black, xpos, ZahlY, New StringFormat)
                            'Bezeichnung
                            e.Graphics.DrawString(Bezeichnung(i), printFont, Brushes.Black, xpos + 75, ZahlY, New StringFormat)
                            'Schacht
                            e.Graphics.DrawString(Schachtzuordnung(i), printFont, Brushes.Black, xpos + 200, ZahlY, New StringFormat)
                            'Preis
                            e.Graphics.DrawString(WahlPreis(i) & " " & strWährung, printFont, Brushes.Black, xpos + 300, ZahlY, New StringFormat)
                            'Einstellung
                            e.Graphics.DrawString(DecToBin_str(intSperrFlags(i)), printFont, Brushes.Black, xpos + 400, ZahlY, New StringFormat)

                        End If
                        ZahlY += 15
                    Next
                    ' Everything fits on one page, so printing ends after page 1.
                    e.HasMorePages = False

            End Select
            boolDrucken = False
        Catch excpt As Exception
            Fehler.Meldung(Fehler.Art.Warnung, "DruckFehler", excpt.Message, excpt.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Writes the selection table to an .xls file chosen by the user, using C1Excel styles, and
    ''' remembers the chosen folder.
    ''' </summary>
    Public Sub ExportOnExcel()
        Dim XlBook As C1.C1Excel.C1XLBook

        Dim Header1 As C1.C1Excel.XLStyle
        Dim Header2 As C1.C1Excel.XLStyle
        Dim Header3 As C1.C1Excel.XLStyle
        Dim Zwischenüberschrift As C1.C1Excel.XLStyle
        Dim Rahmenüberschrift As C1.C1Excel.XLStyle
        Dim Inhalt As C1.C1Excel.XLStyle
        Dim frmStatus As Status = Nothing



        Try
            Dim ZeileNo As Integer = 2
            frmStatus = New Status()

            'Schriftarteinstellungen------------------------------------------------
            XlBook = New C1.C1Excel.C1XLBook

            Header1 = New C1.C1Excel.XLStyle(XlBook)
            Header1.Font = New System.Drawing.Font("Arial", 12, System.Drawing.FontStyle.Underline Or System.Drawing.FontStyle.Bold)
            Header1.ForeColor = Color.Brown

            Header2 = New C1.C1Excel.XLStyle(XlBook)
            Header2.Font = New System.Drawing.Font("Arial", 11, System.Drawing.FontStyle.Underline Or System.Drawing.FontStyle.Bold)
            Header2.ForeColor = Color.Blue

            Header3 = New C1.C1Excel.XLStyle(XlBook)
            Header3.Font = New System.Drawing.Font("Arial", 10, System.Drawing.FontStyle.Underline Or System.Drawing.FontStyle.Bold)
            Header3.ForeColor = Color.Black

            Zwischenüberschrift = New C1.C1Excel.XLStyle(XlBook)
            Zwischenüberschrift.Font = New System.Drawing.Font("Arial", 10, System.Drawing.FontStyle.Bold)
            Zwischenüberschrift.ForeColor = Color.Black

            Inhalt = New C1.C1Excel.XLStyle(XlBook)
            Inhalt.Font = New System.Drawing.Font("Arial", 10, System.Drawing.FontStyle.Regular)
            Inhalt.ForeColor = Color.Black

            Rahmenüberschrift = New C1.C1Excel.XLStyle(XlBook)
            Rahmenüberschrift.Font = New System.Drawing.Font("Arial", 10, System.Drawing.FontStyle.Regular)
            Rahmenüberschrift.ForeColor = Color.Black
            Rahmenüberschrift.SetBorderStyle(C1.C1Excel.XLLineStyleEnum.Thin)

            XlBook.Clear()

            SaveFileDialog1.Filter = "Exceldatei (*.xls)|*.xls|All files (*.*)|*.*"
            SaveFileDialog1.FilterIndex = 1
            SaveFileDialog1.OverwritePrompt = True
            SaveFileDialog1.RestoreDirectory = False
            SaveFileDialog1.InitialDirectory = ExcelpfadKonfiguration

            If SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
                frmStatus.Show()
                Dim fi As FileInfo = New FileInfo(SaveFileDialog1.FileName)
                Dim strFilePath As String = SaveFileDialog1.FileName
                ' The folder is kept both in ExcelpfadKonfiguration and, through SaveSetting, for
                ' later sessions.
                ExcelpfadKonfiguration = fi.DirectoryName
                SaveSetting("AppExcel", "SectionExcel", "KeyExcelKonfiguration", ExcelpfadKonfiguration)

                Dim Sheet As C1.C1Excel.XLSheet = XlBook.Sheets(0)
                Sheet.Name = "Tabelle1"
                ' Progress adds 10 here, 3 for each of the 25 selections and 15 before saving: 10
                ' + 75 + 15 = 100.
                frmStatus.prgStatus.Value += 10
                Application.DoEvents()

                Dim i As Integer = 0
                Dim letzteSpalte As C1.C1Excel.XLColumn = Sheet.Columns(4)
                ' Only the first five columns get widths; later columns keep their default width.
                For Each col As C1.C1Excel.XLColumn In Sheet.Columns
                    Select Case i
                        Case 0
                            col.Width = 1400
                        Case 1
                            col.Width = 2000
                        Case 2
                            col.Width = 1500
                        Case 3
                            col.Width = 1400
                        Case 4
                            col.Width = 1800
                    End Select
                    i = i + 1
                Next
                Sheet(0, 0).SetValue(MyResourcetext("ZuordnungHeader"), Header1)
                'Wahl
                Sheet(ZeileNo, 0).SetValue(MyResourcetext("ZuordnungExcel1"), Zwischenüberschrift)
                'Bezeichnung
                Sheet(ZeileNo, 1).SetValue(fraBezeichnung.Text.Trim(), Zwischenüberschrift)
                'Schacht
                Sheet(ZeileNo, 2).SetValue(fraSchacht.Text.Trim(), Zwischenüberschrift)
                'Preis
                Sheet(ZeileNo, 3).SetValue(fraPreis.Text.Trim(), Zwischenüberschrift)
                'Einstellung
                Sheet(ZeileNo, 4).SetValue(fraEinstellung.Text.Trim(), Zwischenüberschrift)

                ' Unlike printing, rows are written one after another only for selections that
                ' have a chute string, so there are no gaps.
                For i = 0 To 24
                    frmStatus.prgStatus.Value += 3


                    If Schachtzuordnung(i) <> Nothing Then
                        ZeileNo += 1
                        'Wahl
                        Sheet(ZeileNo, 0).SetValue(Convert.ToString(i + 1), Rahmenüberschrift)
                        'Bezeichnung
                        Sheet(ZeileNo, 1).SetValue(Bezeichnung(i), Rahmenüberschrift)
                        'Schacht
                        Sheet(ZeileNo, 2).SetValue(Schachtzuordnung(i), Rahmenüberschrift)
                        'Preis
                        Sheet(ZeileNo, 3).SetValue(WahlPreis(i) & " " & strWährung, Rahmenüberschrift)
                        'Einstellung
                        Sheet(ZeileNo, 4).SetValue(DecToBin_str(intSperrFlags(i)), Rahmenüberschrift)

                    End If
                Next
                frmStatus.prgStatus.Value += 15
                Application.DoEvents()
                ' Any existing file is deleted before saving.
                If File.Exists(strFilePath) Then
                    File.Delete(strFilePath)
                End If
                XlBook.Save(strFilePath)
                frmStatus.Close()

                MyMsg(MyResourcetext("Excelnachricht"), MsgBoxStyle.Information)
            End If

        Catch excpt As Exception
            Fehler.Meldung(Fehler.Art.Warnung, "ExcelSchreibFehler", excpt.Message, excpt.StackTrace)
        Finally
            ' The status form is disposed on every path, including errors and a cancelled dialog.
            If frmStatus IsNot Nothing Then
                frmStatus.Dispose()
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Loads currency, decimals and per-selection values from m_IData into the arrays, decides
    ''' whether the youth protection box is enabled, and labels and hides the radio buttons.
    ''' </summary>
    Sub ZuordnungWerteLesen()
        Dim i As Integer
        Dim count As Integer = 0

        Try
            Nachkommastellen = m_IData.Item("Nachkommastellen")
            Währung = m_IData.Item("Waehrung")
            ' The decimals setting drives both the editor's DecimalPlaces and its step size from
            ' PreisincrementGalravan.
            intNachkommastellen = Nachkommastellen.m_strValue
            strWährung = ConvertWährung(Währung.m_strValue)
            Label2.Text = strWährung
            dupPreis.DecimalPlaces = intNachkommastellen
            dupPreis.Increment = PreisincrementGalravan(intNachkommastellen)

            Application.DoEvents()

            SperrzeitenAktiv = m_IData.Item("Sperrzeiten0")

            ' Keys with suffix 1..25 map to array index 0..24.
            For i = 0 To 24
                WahlZuSchacht(i) = m_IData.Item("WahlSchacht_" & i + 1)
                Produkttext(i) = m_IData.Item("WahlBez_" & i + 1)
                Preis(i) = m_IData.Item("WahlPreis_" & i + 1)
                Einstellung(i) = m_IData.Item("SperrenWahl_" & i + 1)

                Schachtzuordnung(i) = WahlZuSchacht(i).m_strValue
                ' A copy of the loaded chute string becomes the baseline that chute edits are
                ' compared against.
                VergleichSchacht(i) = WahlZuSchacht(i).m_strValue
                intSperrFlags(i) = Bin_strToDec(Einstellung(i).m_strValue)
                WahlPreis(i) = Formatausgabe(Preis(i).m_strValue, intNachkommastellen)
                Bezeichnung(i) = Produkttext(i).m_strValue
                ' Counts selections whose lock string is exactly 8 characters long after trimming.
                If Einstellung(i).m_strValue <> Nothing Then
                    If Einstellung(i).m_strValue.Trim.Length = 8 Then
                        count = count + 1
                    End If

                End If
            Next

            ' The decision is made only once per instance: 4 or more such selections, or expert
            ' mode, enable the youth protection box.
            If Jugendschutz16detect = False Then
                If count >= 4 Or ModusExpert = True Then
                    Jugendschutz16enable = True
                    chkJugendschutz16.Enabled = True
                Else
                    Jugendschutz16enable = False
                    chkJugendschutz16.Enabled = False
                End If
                Jugendschutz16detect = True
            End If

            ' A value of "0" disables the settings frame, so the lock flags cannot be edited.
            If SperrzeitenAktiv.m_strValue = "0" Then
                fraEinstellung.Enabled = False
            Else
                fraEinstellung.Enabled = True
            End If

            For Each ctl As Control In Me.pnlAnwahl.Controls
                If TypeOf ctl Is RadioButton Then
                    Dim rdb As RadioButton = ctl
                    rdb.Text = rdb.TabIndex + 1 & ")       " & Bezeichnung(rdb.TabIndex)

                    ' Hiding is applied only when selection 1 has a chute string; then selections
                    ' with Nothing or "00" are hidden.
                    If WahlZuSchacht(0).m_strValue <> Nothing Then
                        If WahlZuSchacht(rdb.TabIndex).m_strValue = Nothing Or WahlZuSchacht(rdb.TabIndex).m_strValue = "00" Then
                            rdb.Visible = False
                        Else
                            rdb.Visible = True
                        End If
                    End If

                End If
            Next

        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Kritisch, , ex.Message, ex.StackTrace)
        End Try

    End Sub

    ''' <summary>
    ''' Builds the two-line preview of the machine display: selection number and price, then the
    ''' chutes joined with " + ".
    ''' </summary>
    Sub Displayanzeige()
        Try
            Dim i As Integer
            Dim strZeile As String = Nothing
            Dim strAnzeige(1) As String
            Application.DoEvents()
            ' Half the string length is the pair count: "0312" gives 2 and the line "03 + 12".
            Dim iLänge = Len(Schachtzuordnung(Wahlnummer)) / 2
            Dim sSchacht As String = Schachtzuordnung(Wahlnummer)
            For i = 1 To iLänge
                If strZeile = Nothing Then
                    strZeile = Mid(sSchacht, 1, 2)
                Else
                    strZeile = strZeile + " + " & Mid(sSchacht, 1, 2)
                End If
                ' The first pair is cut off only while more than 3 characters remain, so the last
                ' pair is kept for the final pass.
                If Len(sSchacht) > 3 Then
                    sSchacht = Mid(sSchacht, 3)
                End If
            Next
            ' The padding differs by two spaces, so the price lines up for one- and two-digit
            ' selection numbers.
            If Wahlnummer + 1 < 10 Then
                ' "{0,4:F}" right-aligns the price in at least 4 characters, with the culture's
                ' default number of decimals.
                strAnzeige(0) = "Wahl " & Wahlnummer + 1 & "                                       " & _
                                    String.Format("{0,4:F}", dupPreis.Value) & " " & strWährung
                strAnzeige(1) = "zuSchacht: " & strZeile
                txtDisplay.Lines = strAnzeige
            Else
                strAnzeige(0) = "Wahl " & Wahlnummer + 1 & "                                     " & _
                                   String.Format("{0,4:F}", dupPreis.Value) & " " & strWährung
                strAnzeige(1) = "zuSchacht: " & strZeile
                txtDisplay.Lines = strAnzeige
            End If

        Catch excpt As Exception
            Fehler.Meldung(Fehler.Art.Kritisch, , excpt.Message, excpt.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' When any change is pending, asks the user; Yes applies the changes, any other answer
    ''' discards them, and the change markers are reset in both cases.
    ''' </summary>
    Public Sub DataSave()
        Try
            Dim Antwort As MsgBoxResult
            Application.DoEvents()
            'Prüfung in Mod_Declare auf irgendeine Datenänderung--------------- 
            If ÄnderungVorhanden(m_IData) Then
                Antwort = Datenänderung()
                If Antwort = MsgBoxResult.Yes Then
                    SetÄnderungen(m_IData)
                Else
                    'Alle Änderungen entfernen---------
                    Call ResetÄnderung(m_IData)
                End If
                'Änderungsmerker in Dataobjekt zurücksetzen----------
                ResetÄnderung(m_IData)
            End If
        Catch excpt As Exception
            Fehler.Meldung(Fehler.Art.Kritisch, , excpt.Message, excpt.StackTrace)
        End Try
    End Sub
    ''' <summary>
    ''' Hides chute check boxes that appear in none of the variant's default chute lists, unless
    ''' expert mode is on.
    ''' </summary>
    Sub Schachtausblendung()
        Try

            Dim Objekt As Control
            Dim Chute As String
            Dim i As Integer
            Dim j As Integer = 1
            Dim SchachtArray() As String
            Dim aktiv(31) As String
            ' Runs only while visible, with an SC20 parent and a known variant.
            If Me.Visible = True Then
                If TypeOf Me.ParentForm Is SC20 Then
                    'Datenobjekt Array des Parent holen---
                    obj = Me.ParentForm
                    If Not obj Is Nothing And Not strVariante = Nothing Then
                        'Alle Schächte zunächst auf aktiv = 0 setzen-----
                        For k As Integer = 0 To 31
                            ' Flags are stored as the strings "0" and "1" and compared with 1
                            ' through conversion below.
                            aktiv(k) = 0
                        Next k

                        'Feststellen welche Schächte verfügbar sind------------------------
                        For a As Integer = 0 To 31
                            j = 1
                            Chute = Schächte(a)
                            Dim iGröße = Len(Chute)
                            ' Uses the same pair parsing as the radio button handler: "0507" gives
                            ' iGröße 1 and the chutes 5 and 7, so aktiv(4) and aktiv(6) become 1.
                            iGröße = (iGröße - 2) / 2
                            ReDim SchachtArray(iGröße)

                            For i = 0 To iGröße
                                SchachtArray(i) = Convert.ToInt32(Mid(Chute, j, 2))
                                ' Only chute numbers from 1 to 32 (the value of SPF_JS16aus) are
                                ' marked, so a "00" entry marks nothing.
                                If Convert.ToInt32(SchachtArray(i)) >= 1 And Convert.ToInt32(SchachtArray(i)) <= SPF_JS16aus Then
                                    aktiv(Convert.ToInt32(SchachtArray(i)) - 1) = 1

                                End If
                                j = j + 2
                            Next
                        Next a

                        'Checkboxen entsprechend setzen-----------------------------------
                        For Each Objekt In Me.fraSchacht.Controls
                            If TypeOf Objekt Is CheckBox Then
                                Dim chk As CheckBox = Objekt
                                If ModusExpert = False Then
                                    ' TabIndex 1..32 maps to aktiv index 0..31.
                                    If aktiv(chk.TabIndex - 1) = 1 Then
                                        chk.Visible = True
                                    Else
                                        chk.Visible = False
                                    End If
                                Else
                                    chk.Visible = True
                                End If
                            End If
                        Next Objekt
                    End If
                End If
            End If
        Catch excpt As Exception
            Fehler.Meldung(Fehler.Art.Warnung, , excpt.Message, excpt.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Shows every selection radio button again and refreshes its label, undoing the hiding from
    ''' ZuordnungWerteLesen.
    ''' </summary>
    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        Try
            For Each ctl As Control In Me.pnlAnwahl.Controls
                If TypeOf ctl Is RadioButton Then
                    Dim rdb As RadioButton = ctl
                    rdb.Text = rdb.TabIndex + 1 & ")       " & Bezeichnung(rdb.TabIndex)
                    rdb.Visible = True
                End If
            Next
            Application.DoEvents()
        Catch excpt As Exception
            Fehler.Meldung(Fehler.Art.Warnung, , excpt.Message, excpt.StackTrace)
        End Try
    End Sub
End Class
