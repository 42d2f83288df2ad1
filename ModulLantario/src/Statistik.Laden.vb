' Statistik dialog partial: setup and lazy loading of machine statistics. On load it reads the
' Excel export path from the registry, sets German or English tooltips from CountryCode, and
' records the EVA version in EvaState. Each tab page's VisibleChanged handler re-reads the machine
' number from m_IData and, when one is present, calls WerteLesen with the data category for that
' page. Data is therefore loaded only when a page is shown, not all at load time. Activated closes
' the NeuerStart window that FrameStart shows and logs the start. Errors in every handler are
' reported through Meldung rather than rethrown.
Imports BasisModul.BasisDialog
Imports FehlerMeldung.Fehler
Imports Ich = GarreZo.Codeliste

Partial Public Class Statistik
    Inherits BasisModul.BasisDialog

#Region "Deklarationen"


#End Region
#Region "Vom Windows Form Designer hinzugefügter Code"

#End Region
#Region "Events"

    ''' <summary>
    ''' Runs on every layout pass, not just once, so the grid is forced back to read-only whenever
    ''' the dialog re-lays out.
    ''' </summary>
    Private Sub Statistik_Layout(ByVal sender As Object, ByVal e As System.Windows.Forms.LayoutEventArgs) Handles MyBase.Layout
        dataGrid1.ReadOnly = True
    End Sub

    ''' <summary>
    ''' Runs once when the form first loads, before any tab page's VisibleChanged handler can
    ''' request data. EvaState must be set here because it is the only place in this class that
    ''' assigns it.
    ''' </summary>
    Private Sub Statistik_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            'Tooltip Text's einsetzen
            ExcelpfadStatistik = GetSetting("AppExcel", "SectionExcel", "KeyExcelStatistik", Base)
            ' Only the exact strings "Deutsch" and "Englisch" are handled. For any other
            ' CountryCode value every tooltip keeps whatever text it had before, and execution
            ' continues to the EVA check.
            If CountryCode = "Deutsch" Then
                ' The Stat* items expose their own ToolTipText property, so they are assigned
                ' directly. The list views and text boxes below get their text through the shared
                ' ToolTipInfo provider instead.
                StatAutomatentyp.ToolTipText = "Typ des ausgelesenen Automaten"
                StatVariante.ToolTipText = "Variante des ausgelesenen Automaten"
                StatAutomatennummer.ToolTipText = "Automatennummer des Automaten"
                StatEvadts.ToolTipText = "Eingestellte Evadts-Version des ausgelesenen Automaten"
                StatLändercode.ToolTipText = "Eingestellter Ländercode des ausgelesenen Automaten"
                StatWährung.ToolTipText = "Eingestellte Währung des ausgelesenen Automaten"
                StatNachkomma.ToolTipText = "Eingestellte Nachkommastellen des ausgelesenen Automaten"
                StatDatum.ToolTipText = "Datum welches am Automat eingestellt ist"
                StatUhrzeit.ToolTipText = "Uhrzeit welche am Automat eingestellt ist"
                statBetriebsstunden.ToolTipText = "Betriebstundenzähler des Automaten"
                StatSpannung.ToolTipText = "Gleichspannung am Netzteilausgang in Volt"
                StatFilter.ToolTipText = "Anzahl Liter Wasser durch den Filter"
                StatService.ToolTipText = "Anzahl Verkäufe bis Service notwendig"

                ' SetToolTip registers the text with ToolTipInfo per control. Calling it again for
                ' the same control replaces the earlier text rather than adding a second tip.
                ToolTipInfo.SetToolTip(Me.lsvMünzen, "Münzen die seit Rückstellung bzw. seit Initialisierung angenommen wuden")
                ToolTipInfo.SetToolTip(Me.lsvBanknoten, "Banknoten die seit Rückstellung bzw. seit Initialisierung angenommen wuden")
                ToolTipInfo.SetToolTip(Me.txtMünzwertGesamt, "Gesamter Münzwert, der sich seit Rückstellung in der Kasse befindet")
                ToolTipInfo.SetToolTip(Me.txtTubenwertGesamt, "Gesamter Tubenwert, der sich seit Rückstellung in den Tuben befindet")
                ToolTipInfo.SetToolTip(Me.txtBanknotenwertGesamt, "Gesamter Banknotenwert, der sich seit Rückstellung im Stacker befindet")
                ToolTipInfo.SetToolTip(Me.lsvAnwahl, "Anwahlen mit den dazugehörigen Preisen und Verkäufen")
                ToolTipInfo.SetToolTip(Me.lsvTuben, "Anzeige des Tubenwertes und der dazugehörige Tubeninhalt")
                ToolTipInfo.SetToolTip(Me.lsvBarverkäufe, "Bargeldverkäufe mit Anzahl, Anwahl, Datum, Uhrzeit und Wert des Verkaufes")
                ToolTipInfo.SetToolTip(Me.lsvFehler, "Fehler die am Automaten aufgetreten sind, mit Anzeige der Anzahl, Datum, Uhrzeit, Fehlercode, Fehlertext, Außer Betrieb und Fehlerstatus")
                ToolTipInfo.SetToolTip(Me.lsvTüröffnungen, "Die letzten Türöffnungen werden hier mit Anzahl, Datum, Uhrzeit und Kartennummer angezeigt")
                ToolTipInfo.SetToolTip(Me.lsvReinigungen, "Die letzten Reinigungen werden hier mit Anzahl, Datum und Uhrzeit angezeigt")
                ToolTipInfo.SetToolTip(Me.lsvJournal, "Komplettes Journal wird mit Datum, Uhrzeit, Journalcode, Journaltext und DTS-Code angezeigt")
                ToolTipInfo.SetToolTip(Me.txtMünzenRückGesamt, "Gesamte Anzahl der Münzen seit Rückstellung")
                ToolTipInfo.SetToolTip(Me.txtMünzenInitGesamt, "Gesamte Anzahl der Münzen seit Initialisierung")
                ToolTipInfo.SetToolTip(Me.txtNotenRückGesamt, "Gesamte Anzahl der Banknoten seit Rückstellung")
                ToolTipInfo.SetToolTip(Me.txtNotenInitGesamt, "Gesamte Anzahl der Banknoten seit Initialisierung")
                ToolTipInfo.SetToolTip(Me.txtGesamtverkäufeRück, "Gesamte Anzahl der Verkäufe seit Rückstellung")
                ToolTipInfo.SetToolTip(Me.txtGesamtverkäufeInit, "Gesamte Anzahl der Verkäufe seit Initialisierung")
                ToolTipInfo.SetToolTip(Me.txtGesamttestverkäufeRück, "Gesamte Anzahl der Testverkäufe seit Rückstellung")
                ToolTipInfo.SetToolTip(Me.txtGesamttestverkäufeInit, "Gesamte Anzahl der Testverkäufe seit Initialsisierung")
                ToolTipInfo.SetToolTip(Me.txtTubeninhalt, "Gesamte Anzahl von Münzen in den Tuben")
                ToolTipInfo.SetToolTip(Me.txtGesamtverkaufswertBar, "Gesamter Verkaufswert mit Bargeld")
            ElseIf CountryCode = "Englisch" Then
                ' Must cover the same controls as the German branch, or a control switched between
                ' languages would keep its previous text.
                StatAutomatentyp.ToolTipText = "Typ of machine being read out"
                StatVariante.ToolTipText = "Variant of machine being read out"
                StatAutomatennummer.ToolTipText = "Machine number of the machine"
                StatEvadts.ToolTipText = "Set EVADTS version of the read-machines"
                StatLändercode.ToolTipText = "Set country code of the read-out machines"
                StatWährung.ToolTipText = "Set currency of read-out machines"
                StatNachkomma.ToolTipText = "Set the decimal of read-out machines"
                StatDatum.ToolTipText = "Data set on machine"
                StatUhrzeit.ToolTipText = "Time set on machine"
                statBetriebsstunden.ToolTipText = "Service hours counter of machine"
                StatSpannung.ToolTipText = "Voltage at power supply outlet in Volt"
                StatFilter.ToolTipText = "Number of liters of water through the filter"
                StatService.ToolTipText = "Number of sales to service necessary"

                ToolTipInfo.SetToolTip(Me.lsvMünzen, "Coins accepted since reset or since intitialisation")
                ToolTipInfo.SetToolTip(Me.lsvBanknoten, "Bank notes accepted since reset or since initialisation")
                ToolTipInfo.SetToolTip(Me.txtMünzwertGesamt, "Total value coins into cash box since last reset")
                ToolTipInfo.SetToolTip(Me.txtTubenwertGesamt, "Total value coins into tubes since last reset")
                ToolTipInfo.SetToolTip(Me.txtBanknotenwertGesamt, "Total value banknotes into stacker since last reset")
                ToolTipInfo.SetToolTip(Me.lsvAnwahl, "Selections with assigned prices, part numbers and vends")
                ToolTipInfo.SetToolTip(Me.lsvTuben, "Display tube value and tube contents")
                ToolTipInfo.SetToolTip(Me.lsvBarverkäufe, "Cash vends with amount, selection, date, time and value of vend")
                ToolTipInfo.SetToolTip(Me.lsvFehler, "Faults that occurred on the machine, with display of amount, date, time, fault code, fault text, out of service and fault status")
                ToolTipInfo.SetToolTip(Me.lsvTüröffnungen, "The last open doors are displayed with amount, date, time and card number")
                ToolTipInfo.SetToolTip(Me.lsvReinigungen, "The last rinses are display with amount, date and time")
                ToolTipInfo.SetToolTip(Me.lsvJournal, "Complete journal is displayed with date, time, journal code, journal text and DTS-Code")
                ToolTipInfo.SetToolTip(Me.txtMünzenRückGesamt, "Complete amount of coins since reset")
                ToolTipInfo.SetToolTip(Me.txtMünzenInitGesamt, "Complete amount of coins since initialisation")
                ToolTipInfo.SetToolTip(Me.txtNotenRückGesamt, "Complete amount of bank notes since reset")
                ToolTipInfo.SetToolTip(Me.txtNotenInitGesamt, "Complete amount of bank notes since initialisation")
                ToolTipInfo.SetToolTip(Me.txtGesamtverkäufeRück, "Complete amount of vends since reset")
                ToolTipInfo.SetToolTip(Me.txtGesamtverkäufeInit, "Complete amount of vends since initialisation")
                ToolTipInfo.SetToolTip(Me.txtGesamttestverkäufeRück, "Complete amount of test vends since reset")
                ToolTipInfo.SetToolTip(Me.txtGesamttestverkäufeInit, "Complete amount of test vends since initialisation")
                ToolTipInfo.SetToolTip(Me.txtTubeninhalt, "Complete amount of coins in the tubes")
                ToolTipInfo.SetToolTip(Me.txtGesamtverkaufswertBar, "Complete value of cash vendes ")
            End If
            'EVA-Version merken
            If m_IData.mach_EVA = "6.1" Then
                ' Only an exact match of mach_EVA with "6.1" selects Eva6_1. Any other version
                ' string, such as "6.0" or "7.0", falls through to Eva5_0.
                EvaState = newEvaState.Eva6_1
            Else
                EvaState = newEvaState.Eva5_0
            End If
        Catch ex As Exception
            ' Any failure in the registry read, tooltip setup or EVA check lands here under the
            ' "KeinAutomat" key. Tooltips assigned before the failing statement remain set.
            ' EvaState keeps its previous value if the exception occurs before the version check.
            Meldung(Art.Klassenfehler, "KeinAutomat", ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Pairs with FrameStart, which shows NeuerStart; this handler is where that window is closed.
    ''' Errors go to Meldung as unhandled, so a failing Close or log write does not block
    ''' activation.
    ''' </summary>
    Private Sub Statistik_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        Try
            ' Activated fires every time the dialog regains focus, so closing the start dialog
            ' and the "Start Statistik" log entry repeat on each activation.
            NeuerStart.Close()
            InputLog("Start Statistik")
        Catch ex As Exception
            Meldung(Art.Unbehandelt, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Shows NeuerStart on the calling thread; Statistik_Activated closes it.
    ''' </summary>
    Private Sub FrameStart()
        Try
            ' Show is modeless and returns at once, so the start window stays open until the next
            ' Activated event closes it.
            NeuerStart.Show()
        Catch ex As Exception
            Meldung(Art.Unbehandelt, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' VisibleChanged fires both when the page is shown and when it is hidden, so the Visible check
    ''' limits loading to the showing transition. Switching away and back to this page reloads the
    ''' journal entries each time.
    ''' </summary>
    Private Sub tpJournal_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tpJournal.VisibleChanged
        Try
            If tpJournal.Visible Then
                ' The first DoEvents lets the newly selected page paint before the blocking read.
                ' The second, after the cursor change, lets the wait cursor appear before
                ' WerteLesen starts.
                Application.DoEvents()
                Me.Cursor = Windows.Forms.Cursors.WaitCursor
                ' The machine number is read again from m_IData on every showing rather than
                ' cached. If it is Nothing, nothing is loaded, but the cursor is still reset to
                ' the default below.
                Automatennummer = m_IData("Automatennummer")
                If Not Automatennummer Is Nothing Then
                    Application.DoEvents()

                    ' JournalEintritt is the category for the journal entry page; JournalKomplett
                    ' is requested separately by its own page.
                    WerteLesen(WerteLesen_DataType.JournalEintritt)

                End If
                Me.Cursor = Windows.Forms.Cursors.Default
            End If
        Catch ex As Exception
            Meldung(Art.Unbehandelt, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Same show-then-load pattern as the journal page, requesting the Allgemein category for the
    ''' main statistics page.
    ''' </summary>
    Private Sub tpStatistik_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tpStatistik.VisibleChanged
        Try
            If tpStatistik.Visible Then
                Application.DoEvents()
                Me.Cursor = Windows.Forms.Cursors.WaitCursor
                Automatennummer = m_IData("Automatennummer")
                If Not Automatennummer Is Nothing Then
                    Application.DoEvents()
                    ' WerteLesen runs on the UI thread, so the dialog stays unresponsive apart
                    ' from the DoEvents calls above until it returns.
                    WerteLesen(WerteLesen_DataType.Allgemein)

                End If
                Me.Cursor = Windows.Forms.Cursors.Default
            End If
        Catch ex As Exception
            Meldung(Art.Unbehandelt, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern for the second statistics page, which requests the Bargeld category.
    ''' </summary>
    Private Sub tpStatistik2_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tpStatistik2.VisibleChanged
        Try
            If tpStatistik2.Visible Then
                Application.DoEvents()
                Me.Cursor = Windows.Forms.Cursors.WaitCursor
                Automatennummer = m_IData("Automatennummer")
                If Not Automatennummer Is Nothing Then
                    Application.DoEvents()
                    WerteLesen(WerteLesen_DataType.Bargeld)

                End If
                Me.Cursor = Windows.Forms.Cursors.Default
            End If
        Catch ex As Exception
            Meldung(Art.Unbehandelt, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern for the sales page, which requests the Verkaeufe category each time the page
    ''' becomes visible.
    ''' </summary>
    Private Sub Verkäufe_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Verkäufe.VisibleChanged
        Try
            If Verkäufe.Visible Then
                Application.DoEvents()
                Me.Cursor = Windows.Forms.Cursors.WaitCursor
                Automatennummer = m_IData("Automatennummer")
                If Not Automatennummer Is Nothing Then
                    Application.DoEvents()
                    WerteLesen(WerteLesen_DataType.Verkaeufe)

                End If
                Me.Cursor = Windows.Forms.Cursors.Default
            End If
        Catch ex As Exception
            Meldung(Art.Unbehandelt, "", ex.Message, ex.StackTrace)
        End Try
    End Sub
    ''' <summary>
    ''' Handles the control named Fehler_; the trailing underscore distinguishes it from the Fehler
    ''' value of WerteLesen_DataType used below. The page loads the Fehler category.
    ''' </summary>
    Private Sub Fehler_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Fehler_.VisibleChanged
        Try
            If Fehler_.Visible Then
                Application.DoEvents()
                Me.Cursor = Windows.Forms.Cursors.WaitCursor
                Automatennummer = m_IData("Automatennummer")
                If Not Automatennummer Is Nothing Then
                    Application.DoEvents()
                    WerteLesen(WerteLesen_DataType.Fehler)

                End If
                Me.Cursor = Windows.Forms.Cursors.Default
            End If
        Catch ex As Exception
            Meldung(Art.Unbehandelt, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern for the openings page, which requests the Oeffnungen category.
    ''' </summary>
    Private Sub Öffnungen_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Öffnungen.VisibleChanged
        Try
            If Öffnungen.Visible Then
                Application.DoEvents()
                Me.Cursor = Windows.Forms.Cursors.WaitCursor
                Automatennummer = m_IData("Automatennummer")
                If Not Automatennummer Is Nothing Then
                    Application.DoEvents()
                    WerteLesen(WerteLesen_DataType.Oeffnungen)

                End If
                Me.Cursor = Windows.Forms.Cursors.Default
            End If
        Catch ex As Exception
            Meldung(Art.Unbehandelt, "", ex.Message, ex.StackTrace)
        End Try
    End Sub


    ''' <summary>
    ''' Same pattern for the complete journal page, which requests JournalKomplett. This read is
    ''' separate from the JournalEintritt read issued by tpJournal.
    ''' </summary>
    Private Sub JournalKomplett_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles JournalKomplett.VisibleChanged
        Try
            If JournalKomplett.Visible Then
                Application.DoEvents()
                Me.Cursor = Windows.Forms.Cursors.WaitCursor
                Automatennummer = m_IData("Automatennummer")
                If Not Automatennummer Is Nothing Then
                    Application.DoEvents()
                    ' Unlike the other pages, there is no blank line before End If here; the
                    ' behaviour is the same as the other handlers.
                    WerteLesen(WerteLesen_DataType.JournalKomplett)
                End If
                Me.Cursor = Windows.Forms.Cursors.Default
            End If
        Catch ex As Exception
            Meldung(Art.Unbehandelt, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Overrides the base dialog's help hook. DoEvents first lets pending UI messages run, then a
    ''' fresh Hilfe form is created and shown modeless on each call, so repeated help requests open
    ''' separate windows.
    ''' </summary>
    Public Overrides Sub OnHelp()
        Try
            Application.DoEvents()
            Dim HilfeForm As New Hilfe
            HilfeForm.Show()
        Catch ex As Exception
            ' A failure creating or showing the help form is reported as unhandled and the dialog
            ' stays open.
            Meldung(Art.Unbehandelt, "", ex.Message, ex.StackTrace)
        End Try
    End Sub


#End Region
End Class
