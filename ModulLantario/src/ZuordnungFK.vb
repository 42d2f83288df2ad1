' Lets the user assign each of the twelve selections of a vending machine to chutes, and set its
' price, product text and free-vend or lock setting, then print that table or export it to Excel.
' When the control becomes visible inside an FK form, ZuordnungWerteLesen copies the configuration
' entries from the form's data object into parallel per-selection arrays and fills the controls.
' Clicking a selection sets Wahlnummer, which every edit handler uses as its index into those
' arrays. Edits change the arrays at once and are handed to DataCompare when a field or frame is
' left. Displayanzeige rebuilds the two-line machine display from the current selection, and
' DataSave, run when the control is left, asks whether to keep the changes.
Imports C1.C1Excel
Imports BasisModul
Imports FehlerMeldung
Imports System.IO


Partial Public Class ZuordnungFK

    ''' <summary>
    ''' printFont and the four fonts below are created together on the first printed page and then
    ''' reused by every later print job.
    ''' </summary>
    Private printFont As Font
    Private ÜberschriftFont As Font
    Private ZwischenüberschriftFont As Font
    Private ZwischenüberschriftFont1 As Font
    Private HeaderFont As Font
    ''' <summary>
    ''' Page counter for the current print job: BeginPrint sets it to 0, and each PrintPage call
    ''' raises it before choosing what to draw.
    ''' </summary>
    Private PrintPage As Integer
    ''' <summary>
    ''' The parent form, taken in VisibleChanged only when ParentForm is an FK; m_IData is its data
    ''' object and the source of every configuration entry read here.
    ''' </summary>
    Private obj As FK
    Private m_IData As CIData
    Dim ToolTipInfo As New System.Windows.Forms.ToolTip
    ''' <summary>
    ''' Set to True while a page is being drawn and back to False when drawing ends without an
    ''' exception.
    ''' </summary>
    Private boolDrucken As Boolean
    '----------------------------------------------------------------------
    ' Sind keine Sperrzeiten vorhanden, dann wird auch die Einstellung 
    ' Freiverkauf - Sperren gesperrt
    '----------------------------------------------------------------------
    Private SperrzeitenAktiv As DataObj
    ''' <summary>
    ''' These four arrays hold the configuration entries for selections 1 to 12 at indexes 0 to 11.
    ''' This is the same index as Wahlnummer and as the TabIndex of the matching controls.
    ''' </summary>
    Private WahlZuSchacht(11) As DataObj              ' Wie was ist Wahl ... zugeordnet
    Private Produkttext(11) As DataObj                ' Name des Produktes
    Private Preis(11) As DataObj                      ' Preis der Wahl
    Private Einstellung(11) As DataObj                ' Einstellung der Wahl
    Private Nachkommastellen As DataObj
    Private Ländercode As DataObj                      ' Landeskennungs des Automaten
    Private Währung As DataObj
    Private Variante As DataObj
    ''' <summary>
    ''' Working copy of each selection's chute list as concatenated two-digit chute numbers, e.g.
    ''' "1003" for chutes 10 and 3, or "00" for none. It is what gets printed, exported and shown on
    ''' the display.
    ''' </summary>
    Private Schachtzuordnung(11) As String            ' Schacht zugeordnet
    ''' <summary>
    ''' The chute list as loaded, passed to DataCompare beside the edited list; nothing here changes
    ''' it after loading.
    ''' </summary>
    Private VergleichSchacht(11) As String
    ''' <summary>
    ''' Four-character setting string: the first character is "1" for free vend and the fourth is
    ''' "1" for locked. The two checkboxes write "1000" and "0001", which exclude each other.
    ''' </summary>
    Private WahlStatus(11) As String                  ' Status der Wahl
    ''' <summary>
    ''' Price as text, formatted with intNachkommastellen decimals on load and replaced by
    ''' dupPreis.Value when the price box changes.
    ''' </summary>
    Private WahlPreis(11) As String
    ''' <summary>
    ''' TabIndex of the last clicked selection, as text. It stays Nothing until the first click, so
    ''' no earlier selection is greyed on that click.
    ''' </summary>
    Private LetzterIndex As String                    ' Die letzte Wahl
    ''' <summary>
    ''' Index 0 to 11 of the current selection, used by every edit handler. It starts at 0, so edits
    ''' made before any selection is clicked go to selection 1.
    ''' </summary>
    Private Wahlnummer As Integer
    Private Auswahlbetätigt As Boolean
    ''' <summary>
    ''' Product texts kept in step with the txtWahl boxes by their TextChanged handler, indexed by
    ''' each box's TabIndex.
    ''' </summary>
    Private strProdukttext(11) As String
    ''' <summary>
    ''' Decimal places read from the configuration. They drive the price box, the load formatting
    ''' and the DeFormatausgabe call in fraPreis_Leave.
    ''' </summary>
    Private intNachkommastellen As Integer
    Private strWährung As String
    Private Schächte(11) As String                      ' Schachtzuordnung zur Wahl 


    Public Sub New()
        MyBase.New()

        ' The UI culture is read once here, so the tooltip language chosen in VisibleChanged
        ' follows the culture that was current when the control was built.
        Dim ci As System.Globalization.CultureInfo = System.Threading.Thread.CurrentThread.CurrentUICulture
        CountryCode = ci.Name
        ' German and English cultures, such as "de-DE", are mapped by their language. Other names
        ' are kept as they are, and ZuordnungFK_VisibleChanged then sets no tooltips.
        If ci.TwoLetterISOLanguageName = "de" Then
            CountryCode = "Deutsch"
        ElseIf ci.TwoLetterISOLanguageName = "en" Then
            CountryCode = "Englisch"
        End If

        'This call is required by the Windows Forms Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Runs on hide as well as on show, but only the show branch does any work. Each time the
    ''' control becomes visible inside an FK it rereads all values from m_IData, so the controls
    ''' start from the data object rather than from an earlier visit.
    ''' </summary>
    Private Sub ZuordnungFK_VisibleChanged(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.VisibleChanged
        Try
            System.Windows.Forms.Application.DoEvents()
            If Visible = True Then
                InputLog("Start ZuordnungFK")
                Cursor = Cursors.WaitCursor
                ' The cast is guarded by the type test, so under any other parent no values are
                ' loaded and only the tooltips below are set.
                If TypeOf ParentForm Is FK Then
                    obj = CType(ParentForm, FK)
                    If Not obj Is Nothing Then
                        m_IData = obj.getDataObj
                        System.Windows.Forms.Application.DoEvents()

                        '----------------------------------------------------------------------------------------
                        ' Alle Werte aus der Konfigurationsdatei auslesen
                        '----------------------------------------------------------------------------------------
                        ZuordnungWerteLesen()

                    End If
                End If
                ' Tooltips are cleared before the language branches, so a CountryCode other than
                ' the two mapped names leaves the controls with none.
                ToolTipInfo.RemoveAll()
                '------------------------------------------------------------------------------------------------
                'Wenn Deutsch ist eingestellt, dann sind die Tooltips in Deutsch
                '------------------------------------------------------------------------------------------------
                If CountryCode = "Deutsch" Then
                    ' Each selection control gets "Wahl n" with n = TabIndex + 1, e.g. TabIndex 0
                    ' shows "Wahl 1". This relies on the TabIndex values 0 to 11 being the
                    ' selection numbers, and the chute boxes below follow the same rule.
                    For Each ctrl As Control In fraAnwahl.Controls
                        If TypeOf ctrl Is UserControl Then
                            Dim tmpCtrl As UserControl = CType(ctrl, UserControl)
                            Dim index As Integer
                            index = tmpCtrl.TabIndex
                            ToolTipInfo.SetToolTip(tmpCtrl, "Wahl " & index + 1)
                        End If
                    Next
                    For Each ctrl As Control In fraSchacht.Controls
                        If TypeOf ctrl Is CheckBox Then
                            Dim tmpCtrl As CheckBox = CType(ctrl, CheckBox)
                            Dim index As Integer
                            index = tmpCtrl.TabIndex
                            ToolTipInfo.SetToolTip(tmpCtrl, "Schacht " & index + 1)
                        End If
                    Next
                    ToolTipInfo.SetToolTip(dupPreis, "Preis für die Wahl")

                    ToolTipInfo.SetToolTip(chkFreiverkauf, "Einstellung auf Freiverkauf setzen")
                    ToolTipInfo.SetToolTip(chkSperren, "Einstellung auf Sperren setzen")

                    ToolTipInfo.SetToolTip(txtDisplay, "Displayanzeige am Automat")
                    '--------------------------------------------------------------------------------------------
                    'Wenn Englisch ist eingestellt, dann sind die Tooltips in Englisch
                    '--------------------------------------------------------------------------------------------
                ElseIf CountryCode = "Englisch" Then
                    For Each ctrl As Control In fraAnwahl.Controls
                        If TypeOf ctrl Is UserControl Then
                            Dim tmpCtrl As UserControl = CType(ctrl, UserControl)
                            Dim index As Integer
                            index = tmpCtrl.TabIndex
                            ToolTipInfo.SetToolTip(tmpCtrl, "Selection " & index + 1)
                        End If
                    Next
                    For Each ctrl As Control In fraSchacht.Controls
                        If TypeOf ctrl Is CheckBox Then
                            Dim tmpCtrl As CheckBox = CType(ctrl, CheckBox)
                            Dim index As Integer
                            index = tmpCtrl.TabIndex
                            ToolTipInfo.SetToolTip(tmpCtrl, "Chute " & index + 1)
                        End If
                    Next

                    ToolTipInfo.SetToolTip(dupPreis, "Price for selection")
                    ToolTipInfo.SetToolTip(chkFreiverkauf, "Set to free vend")
                    ToolTipInfo.SetToolTip(chkSperren, "Set to locking")
                    ToolTipInfo.SetToolTip(txtDisplay, "Display text on machine")

                End If
                Cursor = Cursors.Default
                ' ProjektStart is cleared here as well as at the end of ZuordnungWerteLesen, so it
                ' is False after showing even when no values were loaded.
                ProjektStart = False
            End If
        Catch ex As System.Exception
            ' A failure while showing is reported at level 1 with the key "KeinAutomat". The
            ' control is then disposed rather than left with partly filled arrays.
            Fehler.Meldung(1, "KeinAutomat", ex.Message, ex.StackTrace)
            Me.Dispose()

        End Try
    End Sub

    ''' <summary>
    ''' Leaving the control is where pending edits are offered for saving through DataSave.
    ''' </summary>
    Public Sub ZuordnungFK_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Leave
        Try
            InputLog("Ende ZuordnungFK")
            System.Windows.Forms.Application.DoEvents()
            DataSave()
        Catch ex As System.Exception
            Fehler.Meldung(0, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Shared handler for all twelve selection controls. It makes the clicked one current through
    ''' its TabIndex and loads that selection's price, flags and chutes into the editing controls.
    ''' Setting Checked in code raises no Click, so the flag handlers below do not rewrite
    ''' WahlStatus here.
    ''' </summary>
    Private Sub optAnwahl1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles optAnwahl1.Click, optAnwahl10.Click, optAnwahl11.Click, optAnwahl12.Click, optAnwahl2.Click, optAnwahl3.Click, optAnwahl4.Click, optAnwahl5.Click, optAnwahl6.Click, optAnwahl7.Click, optAnwahl8.Click, optAnwahl9.Click
        Try
            Dim tmpFramectrl As Control
            Dim tmpControl As UserControl
            Dim i As Integer
            Dim k As Integer
            Dim strZwischenwert As String
            Dim Zähler As Integer
            Dim chkfield As CheckBox
            System.Windows.Forms.Application.DoEvents()

            '----------------------------------------------------------------------------------------------
            ' Alle Schächte zurücksetzen
            '----------------------------------------------------------------------------------------------

            For Each tmpFramectrl In fraSchacht.Controls
                If TypeOf tmpFramectrl Is CheckBox Then
                    chkfield = CType(tmpFramectrl, CheckBox)
                    ' Every chute box is re-enabled and cleared first. This also undoes the
                    ' locking that ZuordnungWerteLesen applies at project start.
                    chkfield.Enabled = True
                    chkfield.BackColor = SystemColors.Control
                    chkfield.Checked = False
                End If
            Next

            For Each tmpFramectrl In fraAnwahl.Controls
                If TypeOf tmpFramectrl Is UserControl Then
                    tmpControl = CType(tmpFramectrl, UserControl)

                    ' The previous selection is greyed before the clicked one is coloured, so
                    ' clicking the same selection again leaves it yellow-green, not grey.
                    If Not LetzterIndex = Nothing Then
                        If tmpControl.TabIndex = LetzterIndex Then
                            tmpControl.BackColor = System.Drawing.Color.Gray
                        End If
                    End If
                End If
            Next
            '--------------------------------------------------------------------------
            'Nummer der Wahl holen, die der Kunde ausgewählt hat
            '--------------------------------------------------------------------------
            k = 1
            ' sender is late-bound, so TabIndex is read at run time, and every handled control
            ' must carry its selection index 0 to 11 as TabIndex.
            Wahlnummer = sender.TabIndex
            LetzterIndex = Wahlnummer
            sender.Backcolor = System.Drawing.Color.YellowGreen

            ' Assigning dupPreis.Value below raises ValueChanged when the value differs from the
            ' one shown. That handler writes the price back to WahlPreis and may refresh the
            ' display before the call at the end does so again.
            strZwischenwert = Schachtzuordnung(Wahlnummer)
            '-------------------------------------------------------------------------
            dupPreis.Value = CDec(WahlPreis(Wahlnummer))
            '-------------------------------------------------------------------------
            'Freiverkauf ist der erste Buchstabe
            '------------------------------------------------------------------------
            If Mid(WahlStatus(Wahlnummer), 1, 1) = "1" Then
                chkFreiverkauf.Checked = True
            Else
                chkFreiverkauf.Checked = False
            End If

            '-------------------------------------------------------------------------

            If Mid(WahlStatus(Wahlnummer), 4, 1) = "1" Then
                ' The fourth character is the lock flag; characters 2 and 3 are not shown by any
                ' control.
                chkSperren.Checked = True
            Else
                chkSperren.Checked = False
            End If
            '-----------------------------------------------------------------------------
            Zähler = Len(strZwischenwert)
            '------------------------------------------------------------------------------
            'Jede Schachtzuordnung ist 2 Stellen und werden zusammengefügt
            '------------------------------------------------------------------------------
            Zähler = (Zähler - 2) / 2
            ' Zähler ends as the index of the last pair. "0312" has length 4, and (4 - 2) / 2 = 1,
            ' giving pairs "03" and "12". "00" gives 0 and one pair, and an empty list gives -1,
            ' which yields a zero-length array and no pass of the loop.
            Dim strSplitZuordnung(Zähler) As String
            Dim SchachtIndex As Integer


            For i = 0 To Zähler
                strSplitZuordnung(i) = Mid(strZwischenwert, k, 2)
                ' A leading zero is dropped, so "03" becomes "3". "00" becomes "0", which maps to
                ' SchachtIndex -1 and checks no box.
                If Mid(strSplitZuordnung(i), 1, 1) = "0" Then
                    strSplitZuordnung(i) = Mid(strSplitZuordnung(i), 2, 1)
                End If

                For Each tmpFramectrl In fraSchacht.Controls
                    If TypeOf tmpFramectrl Is CheckBox Then
                        Dim chkCtrl As CheckBox = CType(tmpFramectrl, CheckBox)
                        ' Chute numbers are 1-based and box TabIndex values are 0-based, so "12"
                        ' marks the box with TabIndex 11.
                        SchachtIndex = Int(strSplitZuordnung(i)) - 1

                        If SchachtIndex = chkCtrl.TabIndex Then
                            chkCtrl.Checked = True
                            chkCtrl.BackColor = Color.Yellow
                        End If
                    End If
                Next
                k = k + 2
            Next
            Displayanzeige()

        Catch ex As System.Exception
            Fehler.Meldung(0, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    '--------------------------------------------------------------------------------
    'Schachtzuordnung der Wahl ändern
    '--------------------------------------------------------------------------------
    Private Sub chkSchacht1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkSchacht1.Click, chkSchacht2.Click, chkSchacht3.Click, chkSchacht4.Click, chkSchacht5.Click, chkSchacht6.Click, chkSchacht7.Click, chkSchacht7.Click, chkSchacht8.Click, chkSchacht9.Click, chkSchacht10.Click, chkSchacht11.Click, chkSchacht12.Click

        ' Rebuilds the whole chute list of the current selection from the checked boxes after each
        ' click, rather than adding or removing one number. Click arrives after the box has
        ' toggled, so an unchecked sender has just been cleared and loses its highlight.
        Try
            System.Windows.Forms.Application.DoEvents()
            If sender.Checked = False Then
                sender.Backcolor = SystemColors.Control
            End If
            Dim tmpFramectrl As Control
            Dim tmpCheckbox As CheckBox
            Dim zwischenwert As String
            Dim strSchachtzuordnung As String
            '-------------------------------------------------------------------------
            ' Die Speicherbelegung ist auf 2 festgelegt
            '------------------------------------------------------------------------
            Schachtzuordnung(Wahlnummer) = Nothing

            strSchachtzuordnung = ""

            For Each tmpFramectrl In fraSchacht.Controls
                If TypeOf tmpFramectrl Is CheckBox Then
                    tmpCheckbox = CType(tmpFramectrl, CheckBox)

                    If tmpCheckbox.Checked = True Then
                        ' TabIndex plus 1 gives the 1-based chute number. With a string and a
                        ' number, + adds numerically, so TabIndex 9 gives 10.
                        zwischenwert = tmpCheckbox.TabIndex
                        zwischenwert = zwischenwert + 1
                        '------------------------------------------------------------------
                        'Ist der Zwischenwert nur 1 Stelle lang, dann wird eine "0"
                        'eingefügt
                        '------------------------------------------------------------------
                        If Len(zwischenwert) = 1 Then
                            zwischenwert = "0" & zwischenwert
                        End If
                        tmpCheckbox.BackColor = Color.Yellow
                        ' Each number is placed in front of those already found. Boxes visited in
                        ' the order TabIndex 2 then 9 give "03" and then "1003".
                        strSchachtzuordnung = zwischenwert & strSchachtzuordnung
                    End If
                End If
            Next

            ' With no box checked the list becomes "00", which optAnwahl and Displayanzeige read
            ' as a single pair that names no chute.
            If strSchachtzuordnung = Nothing Then
                strSchachtzuordnung = "00"
            End If

            Schachtzuordnung(Wahlnummer) = strSchachtzuordnung
            ' DataCompare receives the configuration entry, the list as loaded and the rebuilt
            ' list.
            DataCompare(WahlZuSchacht(Wahlnummer), VergleichSchacht(Wahlnummer), Schachtzuordnung(Wahlnummer))
            Displayanzeige()
        Catch ex As System.Exception
            Fehler.Meldung(0, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    '---------------------------------------------------------------------
    'Freiverkauf auf On oder Off
    '---------------------------------------------------------------------
    Private Sub chkFreiverkauf_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
                Handles chkFreiverkauf.Click
        ' Checking free vend writes "1000", which also clears the lock flag, and unchecks
        ' chkSperren on screen. Unchecking sets only the first character to "0" and keeps the
        ' rest. The change reaches DataCompare only when fraEinstellung is left.
        Try
            System.Windows.Forms.Application.DoEvents()
            If chkFreiverkauf.Checked = True Then
                WahlStatus(Wahlnummer) = "1000"
                chkSperren.Checked = False
            Else
                Mid(WahlStatus(Wahlnummer), 1, 1) = "0"
            End If

        Catch ex As System.Exception
            Fehler.Meldung(0, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    '-----------------------------------------------------------------------
    'Sperren der Wahl
    '------------------------------------------------------------------------
    Private Sub chkSperren_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
                Handles chkSperren.Click
        ' Checking lock writes "0001", clearing the free-vend flag to match the unchecked
        ' chkFreiverkauf. Unchecking sets only the fourth character to "0".
        Try
            System.Windows.Forms.Application.DoEvents()
            If chkSperren.Checked = True Then
                WahlStatus(Wahlnummer) = "0001"
                chkFreiverkauf.Checked = False
            Else
                Mid(WahlStatus(Wahlnummer), 4, 1) = "0"
            End If

        Catch ex As System.Exception
            Fehler.Meldung(0, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Compares once when focus leaves the settings frame, so several clicks inside it give one
    ''' comparison. It uses whatever Wahlnummer is current at that moment, so it must run before
    ''' another selection's Click changes it.
    ''' </summary>
    Private Sub fraEinstellung_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles fraEinstellung.Leave
        Try
            DataCompare(Einstellung(Wahlnummer), WahlStatus(Wahlnummer))
        Catch ex As System.Exception
            Fehler.Meldung(0, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Also fires when optAnwahl loads a different price, writing the same value back for the new
    ''' Wahlnummer. While ProjektStart is True the display is not rebuilt.
    ''' </summary>
    Private Sub dupPreis_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dupPreis.ValueChanged
        Try
            System.Windows.Forms.Application.DoEvents()
            ' From here on WahlPreis holds the decimal's own text instead of the Formatausgabe
            ' text from loading, and print and Excel output use whatever text is stored.
            WahlPreis(Wahlnummer) = dupPreis.Value
            If ProjektStart = False Then
                Displayanzeige()
            End If
        Catch ex As System.Exception
            Fehler.Meldung(0, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Writes the box value to WahlPreis again when focus leaves the box, with the same
    ''' display-refresh rule as ValueChanged.
    ''' </summary>
    Private Sub dupPreis_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles dupPreis.Leave
        Try
            System.Windows.Forms.Application.DoEvents()
            WahlPreis(Wahlnummer) = dupPreis.Value
            If ProjektStart = False Then
                Displayanzeige()
            End If
        Catch ex As System.Exception
            Fehler.Meldung(0, "", ex.Message, ex.StackTrace)
        End Try

    End Sub

    Private Sub fraPreis_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles fraPreis.Leave
        Try
            ' The stored price text is read as a Single and passed through DeFormatausgabe with
            ' the same decimal count used by Formatausgabe on load. The result is compared with
            ' the Preis entry of the current selection.
            DataCompare(Preis(Wahlnummer), DeFormatausgabe(CType(WahlPreis(Wahlnummer), Single), intNachkommastellen))

        Catch ex As System.Exception
            Fehler.Meldung(0, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    Private Sub txtWahl1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtWahl1.TextChanged, txtWahl2.TextChanged, txtWahl3.TextChanged, txtWahl4.TextChanged, txtWahl5.TextChanged, txtWahl6.TextChanged, txtWahl7.TextChanged, txtWahl8.TextChanged, txtWahl9.TextChanged, txtWahl10.TextChanged, txtWahl11.TextChanged, txtWahl12.TextChanged
        ' Also runs when ZuordnungWerteLesen fills the boxes, writing back the text it just read.
        ' Each txtWahl box must have TabIndex 0 to 11 for selections 1 to 12.
        strProdukttext(sender.TabIndex) = sender.Text
    End Sub

    Private Sub txtWahl1_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtWahl1.Leave, txtWahl2.Leave, txtWahl3.Leave, txtWahl4.Leave, txtWahl5.Leave, txtWahl6.Leave, txtWahl7.Leave, txtWahl8.Leave, txtWahl9.Leave, txtWahl10.Leave, txtWahl11.Leave, txtWahl12.Leave
        '--------------------------------------------------------------------------
        ' Produkttext der Wahl vergleichen
        '--------------------------------------------------------------------------
        Try
            DataCompare(Produkttext(sender.TabIndex), strProdukttext(sender.TabIndex))
        Catch ex As System.Exception
            Fehler.Meldung(0, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    Private Sub PrintDocument1_BeginPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles PrintDocument1.BeginPrint
        Try
            System.Windows.Forms.Application.DoEvents()
            ' Resetting the counter makes each new print job start with the page-1 layout.
            PrintPage = 0
        Catch ex As System.Exception
            Fehler.Meldung(0, "DruckFehler", ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Draws the assignment table on a single page: a title, one header row, and one row for every
    ''' selection with a non-empty chute list. Only page 1 has content, and HasMorePages is False
    ''' there, so a job always ends after one page.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        '----------------------------------------------------------------------------------------
        ' Drucken der Kopfdaten
        '----------------------------------------------------------------------------------------
        Try
            Dim y As Single
            Dim i As Integer
            Dim x As Single = 0.0F
            Dim Hochstand As Single = 0.0F
            Dim zwischenstand As Single
            Dim RandOben As Single
            Dim RandLinks As Single
            RandOben = 0
            RandLinks = 0
            i = 0
            ' Columns start at the left margin and sit 75, 250, 350 and 450 units to its right.
            ' The title is drawn 50 right of the margin and 75 above the top margin.
            Hochstand = e.MarginBounds.Left()
            zwischenstand = e.MarginBounds.Top() - 75
            y = Hochstand + 210
            x = e.MarginBounds.Left() + 50
            System.Windows.Forms.Application.DoEvents()

            boolDrucken = True
            RandOben = zwischenstand
            '-----------------------------------------------------------------------------
            'Die Schriftart festelegen
            '-------------------------------------------------------------------------
            If printFont Is Nothing Then
                ' Fonts are created only on the first page ever printed and kept in fields for
                ' later jobs.
                printFont = New Font("Arial", 10)
                ÜberschriftFont = New Font("Arial", 12, FontStyle.Bold Or FontStyle.Underline)
                ZwischenüberschriftFont = New Font("Arial", 10, FontStyle.Bold Or FontStyle.Underline)
                ZwischenüberschriftFont1 = New Font("Arial", 10, FontStyle.Bold)
                HeaderFont = New Font("Arial", 10, FontStyle.Bold)
            End If

            PrintPage = PrintPage + 1

            Select Case PrintPage

                Case 1
                    '-----------------------------------------------------------------------------
                    ' Kopfdaten werden gedruckt
                    ' erster Druckeintrag Überschrift
                    '-------------------------------------------------------------------------
                    e.Graphics.DrawString(MyResourcetext("ZuordnungHeader"), ÜberschriftFont, _
                     System.Drawing.Brushes.Black, x, RandOben, New StringFormat())

                    ' Lines step down by 30 after the title and by 15 after the header and each
                    ' data row. With three printed selections, the last row sits 30 + 15 + 2 × 15
                    ' = 75 below the title.
                    RandOben = RandOben + 30
                    '-------------------------------------------------------------------------------
                    'Die Spaltenüberschriften werden gedruckt
                    '-------------------------------------------------------------------------------

                    e.Graphics.DrawString(MyResourcetext("ZuordnungExcel1"), HeaderFont, _
                                          System.Drawing.Brushes.Black, Hochstand, RandOben, _
                                          New StringFormat())
                    e.Graphics.DrawString(MyResourcetext("ZuordnungExcel7"), HeaderFont, _
                                          System.Drawing.Brushes.Black, Hochstand + 75, RandOben, _
                                          New StringFormat())
                    ' The chute, price and setting headers are the frames' captions, so they match
                    ' the text shown on the form.
                    e.Graphics.DrawString(fraSchacht.Text.Trim, HeaderFont, _
                                          System.Drawing.Brushes.Black, Hochstand + 250, RandOben, _
                                          New StringFormat())
                    e.Graphics.DrawString(fraPreis.Text.Trim, HeaderFont, _
                                        System.Drawing.Brushes.Black, Hochstand + 350, RandOben, _
                                        New StringFormat())
                    e.Graphics.DrawString(fraEinstellung.Text.Trim, HeaderFont, _
                                          System.Drawing.Brushes.Black, Hochstand + 450, RandOben, _
                                          New StringFormat())
                    RandOben = RandOben + 15

                    For i = 0 To 11
                        ' <> Nothing is true for any non-empty string, so "00" rows are printed
                        ' and only empty entries are skipped; printed rows stay contiguous.
                        If Schachtzuordnung(i) <> Nothing Then
                            '-------------------------------------------------------------------------
                            ' Die Anwahl wird angedruckt
                            '-------------------------------------------------------------------------
                            e.Graphics.DrawString(i + 1, printFont, Brushes.Black, Hochstand, RandOben, _
                                                  New StringFormat)
                            '-------------------------------------------------------------------------
                            'Produktbezeichnung und Schachtzuordnung wird geschrieben
                            '------------------------------------------------------------------------
                            e.Graphics.DrawString(strProdukttext(i), printFont, System.Drawing.Brushes.Black, _
                                                  Hochstand + 75, RandOben, New StringFormat)
                            ' The chute list and status string are printed as stored, e.g. "1003"
                            ' and "1000", and the price is followed by the currency text.
                            e.Graphics.DrawString(Schachtzuordnung(i), printFont, System.Drawing.Brushes.Black, _
                                                  Hochstand + 250, RandOben, New StringFormat)
                            '------------------------------------------------------------------------------
                            e.Graphics.DrawString(WahlPreis(i) + " " + strWährung, printFont, System.Drawing.Brushes.Black, _
                                                  Hochstand + 350, RandOben, New StringFormat)
                            e.Graphics.DrawString(WahlStatus(i), printFont, System.Drawing.Brushes.Black, _
                                              Hochstand + 450, RandOben, New StringFormat)
                            RandOben = RandOben + 15
                        End If
                    Next
                    e.HasMorePages = False
            End Select
            boolDrucken = False
            '--------------------------------------------------------------------------
        Catch ex As System.Exception
            Fehler.Meldung(0, "DruckFehler", ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Writes the same table as the printout to a new .xls workbook at a path chosen in a save
    ''' dialog, showing progress in a Status window. If the dialog is cancelled, nothing is written
    ''' and no setting changes.
    ''' </summary>
    Sub ExportOnExcel()
        '---------------------------------------------------------------------------
        'Prozedur schreibt die Daten auf den Masken in Excel Dokument
        '
        '---------------------------------------------------------------------------
        Dim i As Integer
        Dim j As Integer
        Dim t As Status
        Dim zeile As Integer

        Try
            ' Headers go in row 2, leaving row 1 empty below the title in row 0. zeile is raised
            ' before each data row is written, so the first selection lands in row 3.
            zeile = 2
            t = New Status
            '''''' '''''' '''''''''''''' '''''' '''''' '''''' '''''' ''''''
            ''    C1XLSheet-Anbindung (XLS)
            '' '''''' '''''' '''''''''''''' '''''' '''''' '''''' '''''' ''''''

            '' Generieren Sie ein neues Buch
            Dim xlFile As C1XLBook = New C1XLBook

            '' Generieren Sie einen Stil zum Formatieren
            Dim tmpStyle3 As XLStyle = New XLStyle(xlFile)
            tmpStyle3.Font = New Font("Arial", 12, FontStyle.Bold Or FontStyle.Underline)
            tmpStyle3.ForeColor = System.Drawing.Color.Brown

            Dim tmpStyle2 As XLStyle = New XLStyle(xlFile)
            tmpStyle2.Font = New Font("Arial", 11, FontStyle.Bold Or FontStyle.Underline)
            tmpStyle2.ForeColor = System.Drawing.Color.Blue

            Dim tmpStylezw1 As XLStyle = New XLStyle(xlFile)
            tmpStylezw1.Font = New Font("Arial", 10, FontStyle.Bold Or FontStyle.Underline)
            tmpStylezw1.ForeColor = System.Drawing.Color.Black

            Dim tmpStylezw As XLStyle = New XLStyle(xlFile)
            tmpStylezw.Font = New Font("Arial", 10, FontStyle.Bold)
            tmpStylezw.ForeColor = System.Drawing.Color.Black

            Dim tmpStyle1 As XLStyle = New XLStyle(xlFile)
            tmpStyle1.Font = New Font("Arial", 10, FontStyle.Regular)
            tmpStyle1.ForeColor = System.Drawing.Color.Black
            Dim tmpStyleRahmen As XLStyle = New XLStyle(xlFile)
            tmpStyleRahmen.Font = New Font("Arial", 10, FontStyle.Regular)
            tmpStyleRahmen.ForeColor = System.Drawing.Color.Black
            tmpStyleRahmen.SetBorderStyle(XLLineStyleEnum.Thin)

            xlFile.Clear()
            '--------------------------------------------------------------------------------------------
            SaveFileDialog1.Filter = "Exceldatei (*.xls)|*.xls|All files (*.*)|*.*"
            SaveFileDialog1.FilterIndex = 1
            SaveFileDialog1.OverwritePrompt = True
            SaveFileDialog1.RestoreDirectory = False
            ' The dialog starts in ExcelpfadKonfiguration, which the lines below update from the
            ' chosen file, so the next export opens where this one was saved.
            SaveFileDialog1.InitialDirectory = ExcelpfadKonfiguration
            If SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
                t.Show()
                Dim infos As New FileInfo(SaveFileDialog1.FileName)
                Dim datei As String = SaveFileDialog1.FileName


                '---------------------------------------------------------------------------------------
                ' Das Verzeichnis der Datei wird gemerkt
                '--------------------------------------------------------------------------------------
                ExcelpfadKonfiguration = infos.DirectoryName
                '--------------------------------------------------------------------------------------
                ' Der neue Pfad wird in die Registry geschrieben und abgespeichert
                '-------------------------------------------------------------------------------------
                SaveSetting("AppExcel", "SectionExcel", "KeyExcelKonfiguration", ExcelpfadKonfiguration)


                Dim xlSheet As XLSheet = xlFile.Sheets(0)

                '----------------------------------------------------------------------------------
                ' Namensänderung des Excel-Sheets
                '----------------------------------------------------------------------------------
                xlSheet.Name = "Tabelle1"
                ' The progress steps are 10 + 10 + 12 × 5 + 10 + 10 = 100, so the bar reaches its
                ' total only after the file has been saved.
                t.prgStatus.Value += 10
                System.Windows.Forms.Application.DoEvents()

                j = 0
                Dim tmpCol1 As XLColumn = xlSheet.Columns(5)
                'Die Breite der Spalten festlegen
                For Each row As C1.C1Excel.XLColumn In xlSheet.Columns
                    ' Only columns 0 to 4 get a width; any other column in the collection keeps
                    ' its default.
                    Select Case j
                        Case 0
                            row.Width = 1400
                        Case 1
                            row.Width = 1800

                        Case 2
                            row.Width = 1500
                        Case 3
                            row.Width = 1400
                        Case 4
                            row.Width = 1800

                    End Select
                    j = j + 1
                Next
                t.prgStatus.Value += 10
                '''' ''' '''''''''''''' '''''' '''''' '''''''''''''' '''''' '''''' ''' ''''
                ' Ende der Spaltenbreite
                '''' ''' '''''''''''''' '''''' '''''' '''''''''''''' '''''' '''''' ''' ''''

                xlSheet(0, 0).SetValue(MyResourcetext("ZuordnungHeader"), tmpStyle3)
                xlSheet(zeile, 0).SetValue(MyResourcetext("ZuordnungExcel1"), tmpStylezw)
                xlSheet(zeile, 1).SetValue(MyResourcetext("ZuordnungExcel7"), tmpStylezw)
                xlSheet(zeile, 2).SetValue(fraSchacht.Text.Trim, tmpStylezw)
                xlSheet(zeile, 3).SetValue(fraPreis.Text.Trim, tmpStylezw)
                xlSheet(zeile, 4).SetValue(fraEinstellung.Text.Trim, tmpStylezw)
                i = 0


                For i = 0 To 11
                    t.prgStatus.Value += 5
                    ' Same filter as the printout. Skipped selections leave no blank row, so sheet
                    ' rows do not line up with selection numbers, and the first column carries the
                    ' number instead.
                    If Schachtzuordnung(i) <> Nothing Then

                        zeile = zeile + 1
                        xlSheet(zeile, 0).SetValue(Convert.ToString(i + 1), tmpStyleRahmen)
                        xlSheet(zeile, 1).SetValue(strProdukttext(i), tmpStyleRahmen)
                        xlSheet(zeile, 2).SetValue(Schachtzuordnung(i), tmpStyleRahmen)
                        xlSheet(zeile, 3).SetValue(WahlPreis(i) + " " + strWährung, tmpStyleRahmen)
                        xlSheet(zeile, 4).SetValue(WahlStatus(i), tmpStyleRahmen)
                    End If
                Next
                System.Windows.Forms.Application.DoEvents()
                t.prgStatus.Value += 10

                ''''' '' ''' '''''' ''''' '''''. ''' ''''' ''''' '''''' ''' ''''' ''''
                'Saving excel file
                ''''' '' ''' '''''' ''''' '''''. ''' ''''' ''''' '''''' ''' ''''' ''''
                ' The dialog has already asked before overwriting. The old file is deleted only
                ' here, just before the new one is saved, so a failure above leaves it as it was.
                If System.IO.File.Exists(datei) Then
                    System.IO.File.Delete(datei)

                End If
                xlFile.Save(datei)

                t.prgStatus.Value += 10
                t.Close()
                MyMsg(MyResourcetext("Excelnachricht"), MsgBoxStyle.Information)

            End If
        Catch ex As System.Exception
            ' The Status window is closed on failure as well, whether or not it had been shown.
            If Not t Is Nothing Then t.Close()
            Fehler.Meldung(0, "ExcelSchreibFehler", ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Copies every entry this control needs from m_IData into the fields and controls. It needs
    ''' m_IData to be set, as VisibleChanged does first, and must run before any handler indexes the
    ''' per-selection arrays.
    ''' </summary>
    Public Sub ZuordnungWerteLesen()
        '----------------------------------------------------------------------------------------
        ' Lese alle Inputwerte aus der Konfiguration aus
        '----------------------------------------------------------------------------------------
        Try
            Dim tmpControlobj As Control
            Dim i As Integer

            Dim tmpUserctrl As UserControl
            '------------------------------------------------------------------------------------
            'Ende der Deklaration der Variablen
            '---------------------------------------------------------------------------------
            Nachkommastellen = m_IData("Nachkommastellen")
            '----------------------------------------------------------------------------------
            'Holen des Währungswertes
            '---------------------------------------------------------------------------------
            Währung = m_IData("Waehrung")
            ' Nachkommastellen must hold a whole number; if it does not, or an entry is missing,
            ' the exception reaches the catch and is reported at level 1.
            intNachkommastellen = CInt(Nachkommastellen.m_strValue)
            strWährung = ConvertWährung(Währung.m_strValue)
            Label2.Text = strWährung
            '-----------------------------------------------------------------------------
            ' Nachkommastellen und Schrittweite des Preises setzen
            '----------------------------------------------------------------------------
            dupPreis.DecimalPlaces = intNachkommastellen
            ' The price box's decimal places and its step both come from the same decimal count;
            ' PreisincrementGalravan turns the count into the step.
            dupPreis.Increment = PreisincrementGalravan(intNachkommastellen)

            System.Windows.Forms.Application.DoEvents()

            ' Sperrzeiten0 is read once here; a value of "0" disables the settings frame further
            ' down.
            SperrzeitenAktiv = m_IData("Sperrzeiten0")


            'WahlSchacht ,WahlBez, WahlPreis und SperrenWahl in ein Objekt zuweisen
            For i = 0 To 11
                ' The keys are 1-based, so index 0 reads "WahlSchacht_1", "WahlBez_1",
                ' "WahlPreis_1" and "SperrenWahl_1".
                WahlZuSchacht(i) = m_IData("WahlSchacht_" & CStr(i + 1))
                Produkttext(i) = m_IData("WahlBez_" & CStr(i + 1))
                Preis(i) = m_IData("WahlPreis_" & CStr(i + 1))
                Einstellung(i) = m_IData("SperrenWahl_" & CStr(i + 1))
                Schachtzuordnung(i) = WahlZuSchacht(i).m_strValue
                ' Schachtzuordnung is the copy that chkSchacht edits, while VergleichSchacht keeps
                ' the loaded text for DataCompare.
                VergleichSchacht(i) = WahlZuSchacht(i).m_strValue
                ' WahlStatus takes the setting string unchanged. The price text below is read as a
                ' Single in the current culture and formatted with intNachkommastellen decimals,
                ' so WahlPreis holds display text.
                WahlStatus(i) = Einstellung(i).m_strValue
                '---------------------------------------------------------------------------------------------------
                'Format anpassen
                '--------------------------------------------------------------------------------------------------

                WahlPreis(i) = Formatausgabe(CType(Preis(i).m_strValue, Single), intNachkommastellen)
                strProdukttext(i) = Produkttext(i).m_strValue

            Next

            '-------------------------------------------------------------------------------------
            ' Falls keine Sperrzeiten vorhanden ist, dann wird obere Einstellung gesperrt
            '--------------------------------------------------------------------------------------
            If SperrzeitenAktiv.m_strValue = "0" Then
                fraEinstellung.Enabled = False
            Else
                fraEinstellung.Enabled = True
            End If

            '-------------------------------------------------------------------
            'Setzen der Name der Wahlkippschalter
            '--------------------------------------------------------------------
            txtWahl1.Text = strProdukttext(0)
            txtWahl2.Text = strProdukttext(1)
            txtWahl3.Text = strProdukttext(2)
            txtWahl4.Text = strProdukttext(3)
            txtWahl5.Text = strProdukttext(4)
            txtWahl6.Text = strProdukttext(5)
            txtWahl7.Text = strProdukttext(6)
            txtWahl8.Text = strProdukttext(7)
            txtWahl9.Text = strProdukttext(8)
            txtWahl10.Text = strProdukttext(9)
            txtWahl11.Text = strProdukttext(10)
            txtWahl12.Text = strProdukttext(11)

            For Each tmpControlobj In fraAnwahl.Controls
                If TypeOf tmpControlobj Is UserControl Then
                    tmpUserctrl = CType(tmpControlobj, UserControl)

                    ' The caption is the 1-based number, ")", padding and the product text, e.g.
                    ' TabIndex 2 with text "Tea" gives "3)       Tea".
                    tmpUserctrl.Text = tmpUserctrl.TabIndex + 1 & ")       " & strProdukttext(tmpUserctrl.TabIndex)
                    ' Visibility is adjusted only when selection 1 has a chute list; then
                    ' selections with an empty list are hidden and the rest are shown. If
                    ' selection 1's list is empty, every selection control keeps its current
                    ' visibility.
                    If Not WahlZuSchacht(0).m_strValue = Nothing Then
                        If WahlZuSchacht(tmpUserctrl.TabIndex).m_strValue = Nothing Then
                            tmpUserctrl.Visible = False

                        Else
                            tmpUserctrl.Visible = True

                        End If
                    End If

                End If
            Next
            '----------------------------------------------------------------------
            'Die CheckBoxen werden  nicht editierbar
            '----------------------------------------------------------------------
            If ProjektStart = True Then
                ' At project start the chute boxes are disabled; optAnwahl re-enables them on the
                ' first selection click.
                For Each tmpControlobj In fraSchacht.Controls
                    If TypeOf tmpControlobj Is CheckBox Then
                        Dim tmpCheckbox As CheckBox
                        tmpCheckbox = CType(tmpControlobj, CheckBox)
                        tmpCheckbox.Enabled = False
                    End If
                Next
            End If
            ' Clearing ProjektStart lets later price changes refresh the display.
            ProjektStart = False
        Catch ex As System.Exception
            Fehler.Meldung(1, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Builds the two display lines from the current selection. The first holds the number, the
    ''' dupPreis value and the currency; the second holds the chute list split into two-digit pairs
    ''' joined by " + ".
    ''' </summary>
    Sub Displayanzeige()
        '----------------------------------------------------------------------------------------------------
        ' Schachtnummer wird für die Anzeige richtig gemacht
        ' Falls Schächte zugeordnet wurden, dann ist der 
        ' String größer als 3 und wird zerlegt
        '----------------------------------------------------------------------------------------------------
        Try
            Dim tmp1 As String = Nothing
            Dim tmp2 As String
            Dim Anzeige(1) As String
            Dim i, j As Integer
            System.Windows.Forms.Application.DoEvents()
            '------------------------------------------------------------------------------------------------------
            'Aus der Schachtzuordnung werden die zugeordneten Schächte auseinandergenommen
            '------------------------------------------------------------------------------------------------------
            j = Len(Schachtzuordnung(Wahlnummer)) / 2
            ' j is the number of pairs. "1003" gives 2: the first pass takes "10" and cuts tmp2 to
            ' "03", and the second appends it, giving "10 + 03". "00" shows as "00", and an empty
            ' list gives j = 0 and the line "zuSchacht: ".
            tmp2 = Schachtzuordnung(Wahlnummer)
            For i = 1 To j
                If tmp1 = Nothing Then
                    tmp1 = Mid(tmp2, 1, 2)
                Else
                    tmp1 = tmp1 + " + " & Mid(tmp2, 1, 2)
                End If
                ' The string is cut only while it is longer than 3 characters, so the last pair
                ' stays in tmp2 for the final pass.
                If Len(tmp2) > 3 Then
                    tmp2 = Mid(tmp2, 3)
                End If
            Next
            '---------------------------------------------------------------------------------------------------
            ' Kennzeichnung, ob mehr als 10 Wahlen zu belegen sind
            '---------------------------------------------------------------------------------------------------
            If Wahlnummer + 1 < 10 Then
                ' Two-digit selection numbers get a shorter run of spaces to offset the extra
                ' digit. "{0,4:F}" pads to four characters and uses the culture's default
                ' decimals, not intNachkommastellen.
                Anzeige(0) = "Wahl " & Wahlnummer + 1 & _
                "                                       " & String.Format("{0,4:F}", dupPreis.Value) & " " & strWährung
                Anzeige(1) = "zuSchacht: " + tmp1
                ' Assigning Lines replaces the whole text of txtDisplay with these two lines.
                txtDisplay.Lines = Anzeige
            Else
                Anzeige(0) = "Wahl " & Wahlnummer + 1 & _
                "                                     " & String.Format("{0,4:F}", dupPreis.Value) & " " & strWährung
                Anzeige(1) = "zuSchacht: " + tmp1
                txtDisplay.Lines = Anzeige
            End If
        Catch ex As System.Exception
            Fehler.Meldung(1, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Called on Leave. If ÄnderungVorhanden reports changes in m_IData, Datenänderung asks the
    ''' user, and Yes applies them through SetÄnderungen. ResetÄnderung runs afterwards in either
    ''' case, so on any answer other than Yes it is called twice.
    ''' </summary>
    Public Sub DataSave()
        Try
            System.Windows.Forms.Application.DoEvents()
            If ÄnderungVorhanden(m_IData) Then
                Dim result As MsgBoxResult = Datenänderung()
                If result = MsgBoxResult.Yes Then
                    SetÄnderungen(m_IData)
                Else
                    ResetÄnderung(m_IData)
                End If
                ResetÄnderung(m_IData)
            End If
        Catch ex As System.Exception
            Fehler.Meldung(1, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

End Class
