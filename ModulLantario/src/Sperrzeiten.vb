Option Strict Off
Option Explicit On

Imports C1.C1Excel
Imports BasisModul
Imports FehlerMeldung
Imports System.Drawing.Printing
''' <summary>
''' Settings page for four blocked-time windows. Each window has a from and until time in hours and
''' minutes plus seven weekday flags, held in arrays indexed 0 to 3. Edits reach DataCompare when a
''' control loses focus and are committed or dropped in DataSave.
''' </summary>
Partial Public Class Sperrzeiten
    ''' <summary>
    ''' Fonts for the printout. PrintDocument1_PrintPage disposes whatever these fields still hold
    ''' and creates fresh ones on every call. Each field therefore owns at most one live font
    ''' between pages and print runs.
    ''' </summary>
    Private printFont As System.Drawing.Font
    ''' <summary>
    ''' Title font, 12 pt bold and underlined. It is used only for the heading drawn at xpos3.
    ''' </summary>
    Private ÜberschriftFont As System.Drawing.Font
    ''' <summary>
    ''' Used for the main section caption and the four window captions, 10 pt bold and underlined.
    ''' ZwischenüberschriftFont1 is the same without the underline and is used for the weekday
    ''' sub-captions.
    ''' </summary>
    Private ZwischenüberschriftFont As System.Drawing.Font
    Private ZwischenüberschriftFont1 As System.Drawing.Font
    Private HeaderFont As System.Drawing.Font
    ''' <summary>
    ''' Page counter for PrintDocument1. BeginPrint sets it to 0, and each PrintPage call adds 1
    ''' before choosing what to draw, so the first page of every run sees the value 1.
    ''' </summary>
    Private PrintPage As Integer

    ''' <summary>
    ''' Data source for every DataObj field below. The show handler replaces it with the parent
    ''' form's getDataObj result. It is also the argument of the change checks in DataSave, so
    ''' DataSave works on whatever data the last successful show loaded.
    ''' </summary>
    Private m_IData As CIData
    ''' <summary>
    ''' Holds the parent form found by type. It is not cleared between shows.
    ''' </summary>
    Private obj As Object

    ''' <summary>
    ''' SperrzeitenAktiv is the single on/off flag. The arrays below hold one DataObj per window,
    ''' index 0 to 3.
    ''' </summary>
    Private SperrzeitenAktiv As DataObj
    Private SperrzeitVonStd(3) As DataObj
    Private SperrzeitVonMin(3) As DataObj
    Private SperrzeitBisStd(3) As DataObj
    Private SperrzeitBisMin(3) As DataObj
    ''' <summary>
    ''' Weekday fields per window, in the same Monday-to-Sunday order as the check boxes. The load
    ''' ticks a box when its value converts to 1, and the Leave handlers write back "1" or "0".
    ''' </summary>
    Private SperrzeitMo(3) As DataObj
    Private SperrzeitDi(3) As DataObj
    Private SperrzeitMi(3) As DataObj
    Private SperrzeitDo(3) As DataObj
    Private SperrzeitFr(3) As DataObj
    Private SperrzeitSa(3) As DataObj
    Private SperrzeitSo(3) As DataObj
    Private SperrenWahlNormal(13) As DataObj
    Private SperrenWahlKanne(13) As DataObj

    Private BoolÄnderung As Boolean
    ''' <summary>
    ''' One ToolTip instance serves all controls. Calling SetToolTip on a control that already has a
    ''' text replaces that text, so setting the texts again on every show does not stack them.
    ''' </summary>
    Private ToolTipInfo As New System.Windows.Forms.ToolTip
    Private boolStart As Boolean

    Private VonStunden As Integer
    Private BisStunden As Integer
    Private VonMinuten As Integer
    Private BisMinuten As Integer

    ''' <summary>
    ''' CountryCode is assigned before InitializeComponent and is read later by the show handler and
    ''' by SperrzeitenWerteLesen. Each new instance assigns it again from the current thread's UI
    ''' culture.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        ' The UI culture decides the language, not the formatting culture.
        Dim myCurrentCulture As System.Globalization.CultureInfo = System.Threading.Thread.CurrentThread.CurrentUICulture
        ' The languages "de" and "en" are mapped whatever the region (e.g. "de-DE"). Any other
        ' language leaves CountryCode as its two-letter name, and then neither tooltips nor the
        ' on/off entries are set. GoTo Sprache only jumps to the next line.
        CountryCode = myCurrentCulture.TwoLetterISOLanguageName
        ' The colon places the assignment and the GoTo on the If line, so both run only when the
        ' test is true.
        If CountryCode = "de" Then CountryCode = "Deutsch" : GoTo Sprache
        If CountryCode = "en" Then CountryCode = "Englisch" : GoTo Sprache
Sprache:

        InitializeComponent()
    End Sub

    ''' <summary>
    ''' This runs on both show and hide, but the body only acts when the control becomes visible.
    ''' Data is reloaded from the parent form on every show.
    ''' </summary>
    Private Sub Sperrzeiten_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        ' Everything on the show path is inside this one Try, including the late-bound getDataObj
        ' call, the load and the tooltip setup. Any failure ends the handler and is reported from
        ' the Catch below.
        Try
            ' DoEvents processes pending window messages before the load, so queued painting and
            ' input can run first. Other events of this control can also run during this call.
            System.Windows.Forms.Application.DoEvents()
            If Me.Visible = True Then
                ' Paired with "Ende Sperrzeiten" in Sperrzeiten_Leave, so the log records when the
                ' page was shown and when it was left.
                InputLog("Start Sperrzeiten")
                ' The parent must be one of these six form types. Otherwise obj keeps its value
                ' from an earlier show; on a first show it stays Nothing and no data is read.
                If TypeOf Me.ParentForm Is Cis500 Then
                    ' The checks run from top to bottom and stop at the first match. The cast only
                    ' confirms the type. Because obj is declared As Object, the later getDataObj
                    ' call is still resolved at run time.
                    obj = CType(Me.ParentForm, Cis500)
                ElseIf TypeOf Me.ParentForm Is SC20 Then
                    obj = CType(Me.ParentForm, SC20)
                ElseIf TypeOf Me.ParentForm Is FSSUE Then
                    obj = CType(Me.ParentForm, FSSUE)
                ElseIf TypeOf Me.ParentForm Is FK Then
                    obj = CType(Me.ParentForm, FK)
                ElseIf TypeOf Me.ParentForm Is PL100 Then
                    obj = CType(Me.ParentForm, PL100)
                ElseIf TypeOf Me.ParentForm Is SCPL Then
                    obj = CType(Me.ParentForm, SCPL)
                End If
                If Not obj Is Nothing Then
                    ' getDataObj is called late-bound on Object (Option Strict Off), so every
                    ' listed parent form must expose it.
                    m_IData = CType(obj.getDataObj(), CIData)
                    ' This second DoEvents, between fetching the data object and filling the
                    ' controls, lets pending messages run before any control is changed.
                    System.Windows.Forms.Application.DoEvents()
                    ' SperrzeitenWerteLesen depends on m_IData, which is set just above, so the
                    ' order of these two steps must stay.
                    SperrzeitenWerteLesen()
                End If
                ' The wait cursor covers only the tooltip setup below. The data load above has
                ' already finished under the normal cursor.
                Me.Cursor = Cursors.WaitCursor
                ' Each language branch sets texts for 45 controls: the on/off box, plus four time
                ' boxes and seven day boxes for each of the four windows. With any other
                ' CountryCode, no tooltip is set at all.
                If CountryCode = "Deutsch" Then
                    ToolTipInfo.SetToolTip(Me.cboSperrzeiten, "Sperrzeiten auf aus/ein setzen")
                    ToolTipInfo.SetToolTip(Me.dupSperrzeit1VonStd, "Sperrzeit1 von Stunden")
                    ToolTipInfo.SetToolTip(Me.dupSperrzeit1VonMin, "Sperrzeit1 von Minuten")
                    ToolTipInfo.SetToolTip(Me.dupSperrzeit1BisStd, "Sperrzeit1 bis Stunden")
                    ToolTipInfo.SetToolTip(Me.dupSperrzeit1BisMin, "Sperrzeit1 bis Minuten")
                    ToolTipInfo.SetToolTip(Me.chkSperr1Montag, "Montag als Sperrtag für Sperrzeit1 hinzufügen oder herausnehmen")
                    ToolTipInfo.SetToolTip(Me.chkSperr1Dienstag, "Dienstag als Sperrtag für Sperrzeit1 hinzufügen oder herausnehmen")
                    ToolTipInfo.SetToolTip(Me.chkSperr1Mittwoch, "Mittwoch als Sperrtag für Sperrzeit1 hinzufügen oder herausnehmen")
                    ToolTipInfo.SetToolTip(Me.chkSperr1Donnerstag, "Donnerstag als Sperrtag für Sperrzeit1 hinzufügen oder herausnehmen")
                    ToolTipInfo.SetToolTip(Me.chkSperr1Freitag, "Freitag als Sperrtag für Sperrzeit1 hinzufügen oder herausnehmen")
                    ToolTipInfo.SetToolTip(Me.chkSperr1Samstag, "Samstag als Sperrtag für Sperrzeit1 hinzufügen oder herausnehmen")
                    ToolTipInfo.SetToolTip(Me.chkSperr1Sonntag, "Sonntag als Sperrtag für Sperrzeit1 hinzufügen oder herausnehmen")

                    ' Window 2 repeats the window 1 pattern. The number in each control name and
                    ' in its text both identify the window, and the same holds for windows 3 and 4
                    ' below.
                    ToolTipInfo.SetToolTip(Me.dupSperrzeit2VonStd, "Sperrzeit2 von Stunden")
                    ToolTipInfo.SetToolTip(Me.dupSperrzeit2VonMin, "Sperrzeit2 von Minuten")
                    ToolTipInfo.SetToolTip(Me.dupSperrzeit2BisStd, "Sperrzeit2 bis Stunden")
                    ToolTipInfo.SetToolTip(Me.dupSperrzeit2BisMin, "Sperrzeit2 bis Minuten")
                    ToolTipInfo.SetToolTip(Me.chkSperr2Montag, "Montag als Sperrtag für Sperrzeit2 hinzufügen oder herausnehmen")
                    ToolTipInfo.SetToolTip(Me.chkSperr2Dienstag, "Dienstag als Sperrtag für Sperrzeit2 hinzufügen oder herausnehmen")
                    ToolTipInfo.SetToolTip(Me.chkSperr2Mittwoch, "Mittwoch als Sperrtag für Sperrzeit2 hinzufügen oder herausnehmen")
                    ToolTipInfo.SetToolTip(Me.chkSperr2Donnerstag, "Donnerstag als Sperrtag für Sperrzeit2 hinzufügen oder herausnehmen")
                    ToolTipInfo.SetToolTip(Me.chkSperr2Freitag, "Freitag als Sperrtag für Sperrzeit2 hinzufügen oder herausnehmen")
                    ToolTipInfo.SetToolTip(Me.chkSperr2Samstag, "Samstag als Sperrtag für Sperrzeit2 hinzufügen oder herausnehmen")
                    ToolTipInfo.SetToolTip(Me.chkSperr2Sonntag, "Sonntag als Sperrtag für Sperrzeit2 hinzufügen oder herausnehmen")

                    ToolTipInfo.SetToolTip(Me.dupSperrzeit3VonStd, "Sperrzeit3 von Stunden")
                    ToolTipInfo.SetToolTip(Me.dupSperrzeit3VonMin, "Sperrzeit3 von Minuten")
                    ToolTipInfo.SetToolTip(Me.dupSperrzeit3BisStd, "Sperrzeit3 bis Stunden")
                    ToolTipInfo.SetToolTip(Me.dupSperrzeit3BisMin, "Sperrzeit3 bis Minuten")
                    ToolTipInfo.SetToolTip(Me.chkSperr3Montag, "Montag als Sperrtag für Sperrzeit3 hinzufügen oder herausnehmen")
                    ToolTipInfo.SetToolTip(Me.chkSperr3Dienstag, "Dienstag als Sperrtag für Sperrzeit3 hinzufügen oder herausnehmen")
                    ToolTipInfo.SetToolTip(Me.chkSperr3Mittwoch, "Mittwoch als Sperrtag für Sperrzeit3 hinzufügen oder herausnehmen")
                    ToolTipInfo.SetToolTip(Me.chkSperr3Donnerstag, "Donnerstag als Sperrtag für Sperrzeit3 hinzufügen oder herausnehmen")
                    ToolTipInfo.SetToolTip(Me.chkSperr3Freitag, "Freitag als Sperrtag für Sperrzeit3 hinzufügen oder herausnehmen")
                    ToolTipInfo.SetToolTip(Me.chkSperr3Samstag, "Samstag als Sperrtag für Sperrzeit3 hinzufügen oder herausnehmen")
                    ToolTipInfo.SetToolTip(Me.chkSperr3Sonntag, "Sonntag als Sperrtag für Sperrzeit3 hinzufügen oder herausnehmen")
                    ToolTipInfo.SetToolTip(Me.dupSperrzeit4VonStd, "Sperrzeit4 von Stunden")
                    ToolTipInfo.SetToolTip(Me.dupSperrzeit4VonMin, "Sperrzeit4 von Minuten")
                    ToolTipInfo.SetToolTip(Me.dupSperrzeit4BisStd, "Sperrzeit4 bis Stunden")
                    ToolTipInfo.SetToolTip(Me.dupSperrzeit4BisMin, "Sperrzeit4 bis Minuten")
                    ToolTipInfo.SetToolTip(Me.chkSperr4Montag, "Montag als Sperrtag für Sperrzeit4 hinzufügen oder herausnehmen")
                    ToolTipInfo.SetToolTip(Me.chkSperr4Dienstag, "Dienstag als Sperrtag für Sperrzeit4 hinzufügen oder herausnehmen")
                    ToolTipInfo.SetToolTip(Me.chkSperr4Mittwoch, "Mittwoch als Sperrtag für Sperrzeit4 hinzufügen oder herausnehmen")
                    ToolTipInfo.SetToolTip(Me.chkSperr4Donnerstag, "Donnerstag als Sperrtag für Sperrzeit4 hinzufügen oder herausnehmen")
                    ToolTipInfo.SetToolTip(Me.chkSperr4Freitag, "Freitag als Sperrtag für Sperrzeit4 hinzufügen oder herausnehmen")
                    ToolTipInfo.SetToolTip(Me.chkSperr4Samstag, "Samstag als Sperrtag für Sperrzeit4 hinzufügen oder herausnehmen")
                    ToolTipInfo.SetToolTip(Me.chkSperr4Sonntag, "Sonntag als Sperrtag für Sperrzeit4 hinzufügen oder herausnehmen")

                ElseIf CountryCode = "Englisch" Then
                    ToolTipInfo.SetToolTip(Me.cboSperrzeiten, "Set blocked times to off/on")
                    ToolTipInfo.SetToolTip(Me.dupSperrzeit1VonStd, "Blocked time 1 from hours")
                    ToolTipInfo.SetToolTip(Me.dupSperrzeit1VonMin, "Blocked time 1 from minutes")
                    ToolTipInfo.SetToolTip(Me.dupSperrzeit1BisStd, "Blocked time 1 until hours")
                    ToolTipInfo.SetToolTip(Me.dupSperrzeit1BisMin, "Blocked time 1 until minutes ")
                    ToolTipInfo.SetToolTip(Me.chkSperr1Montag, "Add or delete Monday as day blocked with blocking time 1")
                    ToolTipInfo.SetToolTip(Me.chkSperr1Dienstag, "Add or delete Tuesday as day blocked with blocking time 1")
                    ToolTipInfo.SetToolTip(Me.chkSperr1Mittwoch, "Add or delete Wednesday as day blocked with blocking time 1")
                    ToolTipInfo.SetToolTip(Me.chkSperr1Donnerstag, "Add or delete Thursday as day blocked with blocking time 1")
                    ToolTipInfo.SetToolTip(Me.chkSperr1Freitag, "Add or delete Friday as day blocked with blocking time 1")
                    ToolTipInfo.SetToolTip(Me.chkSperr1Samstag, "Add or delete Saturday as day blocked with blocking time 1")
                    ToolTipInfo.SetToolTip(Me.chkSperr1Sonntag, "Add or delete Sunday as day blocked with blocking time 1")

                    ToolTipInfo.SetToolTip(Me.dupSperrzeit2VonStd, "Blocked time 2 from hours")
                    ToolTipInfo.SetToolTip(Me.dupSperrzeit2VonMin, "Blocked time 2 from minutes")
                    ToolTipInfo.SetToolTip(Me.dupSperrzeit2BisStd, "Blocked time 2 until hours")
                    ToolTipInfo.SetToolTip(Me.dupSperrzeit2BisMin, "Blocked time 2 until minutes ")
                    ToolTipInfo.SetToolTip(Me.chkSperr2Montag, "Add or delete Monday as day blocked with blocking time 2")
                    ToolTipInfo.SetToolTip(Me.chkSperr2Dienstag, "Add or delete Tuesday as day blocked with blocking time 2")
                    ToolTipInfo.SetToolTip(Me.chkSperr2Mittwoch, "Add or delete Wednesday as day blocked with blocking time 2")
                    ToolTipInfo.SetToolTip(Me.chkSperr2Donnerstag, "Add or delete Thursday as day blocked with blocking time 2")
                    ToolTipInfo.SetToolTip(Me.chkSperr2Freitag, "Add or delete Friday as day blocked with blocking time 2")
                    ToolTipInfo.SetToolTip(Me.chkSperr2Samstag, "Add or delete Saturday as day blocked with blocking time 2")
                    ToolTipInfo.SetToolTip(Me.chkSperr2Sonntag, "Add or delete Sunday as day blocked with blocking time 2")

                    ToolTipInfo.SetToolTip(Me.dupSperrzeit3VonStd, "Blocked time 3 from hours")
                    ToolTipInfo.SetToolTip(Me.dupSperrzeit3VonMin, "Blocked time 3 from minutes")
                    ToolTipInfo.SetToolTip(Me.dupSperrzeit3BisStd, "Blocked time 3 until hours")
                    ToolTipInfo.SetToolTip(Me.dupSperrzeit3BisMin, "Blocked time 3 until minutes ")
                    ToolTipInfo.SetToolTip(Me.chkSperr3Montag, "Add or delete Monday as day blocked with blocking time 3")
                    ToolTipInfo.SetToolTip(Me.chkSperr3Dienstag, "Add or delete Tuesday as day blocked with blocking time 3")
                    ToolTipInfo.SetToolTip(Me.chkSperr3Mittwoch, "Add or delete Wednesday as day blocked with blocking time 3")
                    ToolTipInfo.SetToolTip(Me.chkSperr3Donnerstag, "Add or delete Thursday as day blocked with blocking time 3")
                    ToolTipInfo.SetToolTip(Me.chkSperr3Freitag, "Add or delete Friday as day blocked with blocking time 3")
                    ToolTipInfo.SetToolTip(Me.chkSperr3Samstag, "Add or delete Saturday as day blocked with blocking time 3")
                    ToolTipInfo.SetToolTip(Me.chkSperr3Sonntag, "Add or delete Sunday as day blocked with blocking time 3")

                    ToolTipInfo.SetToolTip(Me.dupSperrzeit4VonStd, "Blocked time 4 from hours")
                    ToolTipInfo.SetToolTip(Me.dupSperrzeit4VonMin, "Blocked time 4 from minutes")
                    ToolTipInfo.SetToolTip(Me.dupSperrzeit4BisStd, "Blocked time 4 until hours")
                    ToolTipInfo.SetToolTip(Me.dupSperrzeit4BisMin, "Blocked time 4 until minutes ")
                    ToolTipInfo.SetToolTip(Me.chkSperr4Montag, "Add or delete Monday as day blocked with blocking time 4")
                    ToolTipInfo.SetToolTip(Me.chkSperr4Dienstag, "Add or delete Tuesday as day blocked with blocking time 4")
                    ToolTipInfo.SetToolTip(Me.chkSperr4Mittwoch, "Add or delete Wednesday as day blocked with blocking time 4")
                    ToolTipInfo.SetToolTip(Me.chkSperr4Donnerstag, "Add or delete Thursday as day blocked with blocking time 4")
                    ToolTipInfo.SetToolTip(Me.chkSperr4Freitag, "Add or delete Friday as day blocked with blocking time 4")
                    ToolTipInfo.SetToolTip(Me.chkSperr4Samstag, "Add or delete Saturday as day blocked with blocking time 4")
                    ToolTipInfo.SetToolTip(Me.chkSperr4Sonntag, "Add or delete Sunday as day blocked with blocking time 4")

                End If
                Me.Cursor = Cursors.Default
            End If
        Catch ex As Exception
            ' A failure while loading is reported as a warning under the "KeinAutomat" key, not as
            ' an error.
            Fehler.Meldung(Fehler.Art.Warnung, "KeinAutomat", ex.Message, ex.StackTrace)
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Leaving the control runs DataSave, which may ask the user whether to keep the changes made
    ''' on this page.
    ''' </summary>
    Public Sub Sperrzeiten_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Leave
        ' Leave on this control fires when focus moves from it, or from any control inside it, to
        ' a control outside. WinForms raises Leave on the inner control first, so the field that
        ' had focus has already reached DataCompare before DataSave runs here.
        Try
            InputLog("Ende Sperrzeiten")
            System.Windows.Forms.Application.DoEvents()
            ' DataSave catches all of its own exceptions. The Catch below therefore only sees
            ' failures from InputLog or DoEvents.
            DataSave()
            Exit Sub
        Catch ex As Exception
            ' Errors here are reported as errors with an empty key, while the show handler reports
            ' its failures as warnings.
            Fehler.Meldung(Fehler.Art.Fehler, "", ex.Message, ex.StackTrace)
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' This also fires while SperrzeitenWerteLesen sets SelectedIndex, so the enabled state always
    ''' follows the loaded flag.
    ''' </summary>
    Private Sub cboSperrzeiten_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboSperrzeiten.SelectedValueChanged
        Try
            ' This handler also runs in the middle of SperrzeitenWerteLesen when SelectedIndex is
            ' set, so this DoEvents processes pending messages partway through a load.
            System.Windows.Forms.Application.DoEvents()
            ' Index 0 is the "off" entry. It only disables the four window groups and keeps their
            ' values, so those values are still printed and exported.
            If cboSperrzeiten.SelectedIndex = 0 Then
                fraSperrzeit1.Enabled = False
                fraSperrzeit2.Enabled = False
                fraSperrzeit3.Enabled = False
                fraSperrzeit4.Enabled = False
            Else
                ' The Else branch also covers SelectedIndex -1, when no entry is selected. An
                ' empty or unselected list therefore leaves all four groups enabled.
                fraSperrzeit1.Enabled = True
                fraSperrzeit2.Enabled = True
                fraSperrzeit3.Enabled = True
                fraSperrzeit4.Enabled = True
            End If
            Exit Sub
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Fehler, "", ex.Message, ex.StackTrace)
            Exit Sub
        End Try
    End Sub
    Private Sub cboSperrzeiten_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboSperrzeiten.Leave
        ' The stored value comes from the visible Text, not from SelectedIndex. If Text is empty,
        ' Mid returns an empty string, and that empty string is passed on.
        Try
            ' All six branches do the same thing. The selection is only passed on when the parent
            ' form is one of these types; otherwise it is not recorded.
            If TypeOf Me.ParentForm Is Cis500 Then
                ' Only the first character of the entry is passed, so "1 (ein)" and "1 (on)" both
                ' give "1". The entries must keep the digit in front and stay in the order 0, 1,
                ' so that the stored value equals SelectedIndex when it is read back.
                DataCompare(SperrzeitenAktiv, Mid(cboSperrzeiten.Text, 1, 1))
            ElseIf TypeOf Me.ParentForm Is SC20 Then
                DataCompare(SperrzeitenAktiv, Mid(cboSperrzeiten.Text, 1, 1))
            ElseIf TypeOf Me.ParentForm Is FSSUE Then
                DataCompare(SperrzeitenAktiv, Mid(cboSperrzeiten.Text, 1, 1))
            ElseIf TypeOf Me.ParentForm Is FK Then
                DataCompare(SperrzeitenAktiv, Mid(cboSperrzeiten.Text, 1, 1))
            ElseIf TypeOf Me.ParentForm Is PL100 Then
                DataCompare(SperrzeitenAktiv, Mid(cboSperrzeiten.Text, 1, 1))
            ElseIf TypeOf Me.ParentForm Is SCPL Then
                DataCompare(SperrzeitenAktiv, Mid(cboSperrzeiten.Text, 1, 1))
            End If
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Fehler, "", ex.Message, ex.StackTrace)
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' One handler serves the from-hour boxes of all four windows. The value is only passed to
    ''' DataCompare when the box loses focus.
    ''' </summary>
    Private Sub dupSperrzeit1VonStd_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles dupSperrzeit1VonStd.Leave, dupSperrzeit2VonStd.Leave, dupSperrzeit3VonStd.Leave, dupSperrzeit4VonStd.Leave
        ' sender is Object and Option Strict is Off, so TabIndex and Text are looked up at run
        ' time. A sender without those members raises an error, which the Catch reports.
        Try
            ' sender.TabIndex picks the window, so the four from-hour up/downs must have TabIndex
            ' 0, 1, 2 and 3 in window order (dupSperrzeit1VonStd = 0 … dupSperrzeit4VonStd = 3).
            ' These values come from the resource file. Any other value writes into the wrong
            ' window, or raises an out-of-range error that is only reported.
            DataCompare(SperrzeitVonStd(sender.TabIndex), sender.Text)
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Fehler, "", ex.Message, ex.StackTrace)
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Example: leaving dupSperrzeit3BisStd, which has TabIndex 2, with the text 18 passes "18" to
    ''' SperrzeitBisStd(2). That is the DataObj loaded from key "SperrzeitbisStd_3".
    ''' </summary>
    Private Sub dupSperrzeit1BisStd_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles dupSperrzeit1BisStd.Leave, dupSperrzeit2BisStd.Leave, dupSperrzeit3BisStd.Leave, dupSperrzeit4BisStd.Leave
        Try
            ' The same TabIndex rule applies to the until-hour boxes: TabIndex 0–3 must match
            ' windows 1–4.
            DataCompare(SperrzeitBisStd(sender.TabIndex), sender.Text)
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Fehler, "", ex.Message, ex.StackTrace)
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Example: leaving dupSperrzeit1VonMin (TabIndex 0) showing 30 passes "30" to
    ''' SperrzeitVonMin(0), which was loaded from key "SperrzeitvonMin_1". The value is the
    ''' control's text, so it is passed as a string.
    ''' </summary>
    Private Sub dupSperrzeit1vonMin_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles dupSperrzeit1VonMin.Leave, dupSperrzeit2VonMin.Leave, dupSperrzeit3VonMin.Leave, dupSperrzeit4VonMin.Leave
        Try
            ' The same TabIndex rule applies to the from-minute boxes: TabIndex 0–3 must match
            ' windows 1–4.
            DataCompare(SperrzeitVonMin(sender.TabIndex), sender.Text)
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Fehler, "", ex.Message, ex.StackTrace)
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Example: dupSperrzeit4BisMin, with TabIndex 3 and text 45, passes "45" to
    ''' SperrzeitBisMin(3), the field loaded from key "SperrzeitbisMin_4".
    ''' </summary>
    Private Sub dupSperrzeit1BisMin_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles dupSperrzeit1BisMin.Leave, dupSperrzeit2BisMin.Leave, dupSperrzeit3BisMin.Leave, dupSperrzeit4BisMin.Leave
        Try
            ' The same TabIndex rule applies to the until-minute boxes: TabIndex 0–3 must match
            ' windows 1–4.
            DataCompare(SperrzeitBisMin(sender.TabIndex), sender.Text)
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Fehler, "", ex.Message, ex.StackTrace)
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' One handler covers the Monday box of all four windows, and the six other weekday handlers
    ''' work the same way. Each day box must therefore carry TabIndex 0–3 to match its window.
    ''' </summary>
    Private Sub chkSperr1Montag_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkSperr1Montag.Leave, chkSperr2Montag.Leave, chkSperr3Montag.Leave, chkSperr4Montag.Leave
        ' The member is written sender.checked in lower case. VB late binding matches member names
        ' regardless of case, so the call reaches the check box's Checked property.
        Try
            ' Checked is stored as "1" or "0", because Convert.ToInt16(True) gives 1. A ticked
            ' Monday in window 2 (TabIndex 1) therefore writes "1" to SperrzeitMo(1).
            DataCompare(SperrzeitMo(sender.TabIndex), Convert.ToString(Convert.ToInt16(sender.checked)))
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Fehler, "", ex.Message, ex.StackTrace)
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Tuesday follows the same pattern. Example: an unticked Tuesday in window 4 (TabIndex 3)
    ''' gives Convert.ToInt16(False) = 0, so "0" goes to SperrzeitDi(3), which was loaded from key
    ''' "SperrzeitDi_4".
    ''' </summary>
    Private Sub chkSperr1Dienstag_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkSperr1Dienstag.Leave, chkSperr2Dienstag.Leave, chkSperr3Dienstag.Leave, chkSperr4Dienstag.Leave
        Try
            DataCompare(SperrzeitDi(sender.TabIndex), Convert.ToString(Convert.ToInt16(sender.checked)))
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Fehler, "", ex.Message, ex.StackTrace)
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Wednesday: a ticked box in window 3 (TabIndex 2) writes "1" to SperrzeitMi(2), the field
    ''' behind key "SperrzeitMi_3".
    ''' </summary>
    Private Sub chkSperr1Mittwoch_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkSperr1Mittwoch.Leave, chkSperr2Mittwoch.Leave, chkSperr3Mittwoch.Leave, chkSperr4Mittwoch.Leave
        Try
            DataCompare(SperrzeitMi(sender.TabIndex), Convert.ToString(Convert.ToInt16(sender.checked)))
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Fehler, "", ex.Message, ex.StackTrace)
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Thursday: the value is sent whenever the box loses focus, whether or not it was toggled. An
    ''' unchanged box therefore still passes its current state to DataCompare.
    ''' </summary>
    Private Sub chkSperr1Donnerstag_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkSperr1Donnerstag.Leave, chkSperr2Donnerstag.Leave, chkSperr3Donnerstag.Leave, chkSperr4Donnerstag.Leave
        Try
            DataCompare(SperrzeitDo(sender.TabIndex), Convert.ToString(Convert.ToInt16(sender.checked)))
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Fehler, "", ex.Message, ex.StackTrace)
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Friday: the four Friday boxes share this handler, and only their TabIndex tells the windows
    ''' apart. A box copied in the designer needs its TabIndex set to its window's index.
    ''' </summary>
    Private Sub chkSperr1Freitag_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkSperr1Freitag.Leave, chkSperr2Freitag.Leave, chkSperr3Freitag.Leave, chkSperr4Freitag.Leave
        Try
            DataCompare(SperrzeitFr(sender.TabIndex), Convert.ToString(Convert.ToInt16(sender.checked)))
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Fehler, "", ex.Message, ex.StackTrace)
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Saturday: a ticked box in window 1 (TabIndex 0) writes "1" to SperrzeitSa(0), the field
    ''' behind key "SperrzeitSa_1".
    ''' </summary>
    Private Sub chkSperr1Samstag_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkSperr1Samstag.Leave, chkSperr2Samstag.Leave, chkSperr3Samstag.Leave, chkSperr4Samstag.Leave
        Try
            DataCompare(SperrzeitSa(sender.TabIndex), Convert.ToString(Convert.ToInt16(sender.checked)))
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Fehler, "", ex.Message, ex.StackTrace)
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Sunday: the load reads the same field back with CDbl and ticks the box only for 1, so the
    ''' "1" or "0" written here reads back as the same state.
    ''' </summary>
    Private Sub chkSperr1Sonntag_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkSperr1Sonntag.Leave, chkSperr2Sonntag.Leave, chkSperr3Sonntag.Leave, chkSperr4Sonntag.Leave
        Try
            DataCompare(SperrzeitSo(sender.TabIndex), Convert.ToString(Convert.ToInt16(sender.checked)))
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Fehler, "", ex.Message, ex.StackTrace)
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' BeginPrint runs once at the start of each print or preview run, before the first PrintPage
    ''' call of that run.
    ''' </summary>
    Private Sub PrintDocument1_BeginPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles PrintDocument1.BeginPrint
        Try
            System.Windows.Forms.Application.DoEvents()
            ' This reset makes each print or preview run start at page 1. The preview dialog
            ' renders the document anew and would otherwise find PrintPage above 1 and draw
            ' nothing.
            PrintPage = 0
        Catch ex As Exception
            ' Errors while preparing a run are reported under the "DruckFehler" key, the same key
            ' PrintPage uses.
            Fehler.Meldung(Fehler.Art.Fehler, "DruckFehler", ex.Message, ex.StackTrace)
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Draws the whole page from the current control values, not from the stored DataObj fields, so
    ''' unsaved edits appear in the printout. Each call advances PrintPage, and only the value 1
    ''' draws anything.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        Try
            Dim xo As Single = 0
            Dim yo As Single = 0
            Dim farbe As Integer = 0
            ' MarginBounds and all offsets below share the Graphics page units, which are
            ' hundredths of an inch by default when printing.
            Dim xpos1 As Single = e.MarginBounds.Left
            ' The title starts 75 units above the top margin.
            Dim ypos1 As Single = e.MarginBounds.Top - 75
            ' Values go in a second column 210 units right of the captions; xpos3 only indents the
            ' title.
            Dim xpos2 As Single = xpos1 + 210
            Dim xpos3 As Single = e.MarginBounds.Left + 50

            System.Windows.Forms.Application.DoEvents()
            ' yo is the running vertical position. Each row adds its step before drawing, so rows
            ' only share a height where a caption at xpos1 and its value at xpos2 use the same yo.
            yo = ypos1

            'Define fonts for printing
            If printFont IsNot Nothing Then printFont.Dispose()
            ' Fonts from an earlier page or print run are disposed before being replaced, so
            ' repeated previews do not keep old font handles alive.
            If ÜberschriftFont IsNot Nothing Then ÜberschriftFont.Dispose()
            If ZwischenüberschriftFont IsNot Nothing Then ZwischenüberschriftFont.Dispose()
            If ZwischenüberschriftFont1 IsNot Nothing Then ZwischenüberschriftFont1.Dispose()
            ' 10 pt regular, used for all captions and values.
            printFont = New Font("Arial", 10)
            ÜberschriftFont = New Font("Arial", 12, FontStyle.Bold Or FontStyle.Underline)
            ZwischenüberschriftFont = New Font("Arial", 10, FontStyle.Bold Or FontStyle.Underline)
            ZwischenüberschriftFont1 = New Font("Arial", 10, FontStyle.Bold)

            ' Only page 1 has a case, so all four windows must fit on it.
            PrintPage = PrintPage + 1
            ' Any PrintPage value other than 1 draws nothing and leaves HasMorePages at its
            ' default of false, which ends the run.
            Select Case PrintPage
                Case 1
                    '--- Überschrift ---
                    e.Graphics.DrawString(MyResourcetext("SperrzeitenHeader") + ":", ÜberschriftFont, Brushes.Black, xpos3, yo, New StringFormat)

                    '--- Sperrzeit ---
                    yo += 30
                    ' The main section caption sits at ypos1 + 30. The on/off row follows 20 units
                    ' lower, at ypos1 + 50.
                    e.Graphics.DrawString(Me.fraSperrzeiten.Text.Trim, ZwischenüberschriftFont, Brushes.Black, xpos1, yo, New StringFormat)
                    yo += 20
                    e.Graphics.DrawString(Me.Label48.Text.Trim, printFont, Brushes.Black, xpos1, yo, New StringFormat)
                    ' The combo box text is printed as shown, so the printout contains the whole
                    ' entry, such as "0 (aus)", rather than the stored digit.
                    e.Graphics.DrawString(Me.cboSperrzeiten.Text, printFont, Brushes.Black, xpos2, yo, New StringFormat)

                    '--- Sperrzeit1 ---
                    yo += 20
                    ' Window 1 starts at ypos1 + 70, which is MarginBounds.Top − 5, because the
                    ' title block begins 75 units above the margin.
                    e.Graphics.DrawString(Me.fraSperrzeit1.Text.Trim, ZwischenüberschriftFont, Brushes.Black, xpos1, yo, New StringFormat)
                    yo += 15
                    ' Label54 and Label51 serve as the from and until captions of window 1.
                    ' Windows 2–4 use Label60/57, Label66/63 and Label72/69 in the same roles,
                    ' here and in the export.
                    e.Graphics.DrawString(Me.Label54.Text.Trim, printFont, Brushes.Black, xpos1, yo, New StringFormat)
                    ' "{0:00}" pads to two digits, so 7 h and 5 min print as "07:05 (h:min)".
                    e.Graphics.DrawString(String.Format("{0:00}", Me.dupSperrzeit1VonStd.Value) + ":" + String.Format("{0:00}", Me.dupSperrzeit1VonMin.Value) + " (h:min)", printFont, Brushes.Black, xpos2, yo, New StringFormat)

                    yo += 15
                    ' The until row sits at ypos1 + 100, 15 units below the from row at ypos1 +
                    ' 85.
                    e.Graphics.DrawString(Me.Label51.Text.Trim, printFont, Brushes.Black, xpos1, yo, New StringFormat)
                    e.Graphics.DrawString(String.Format("{0:00}", Me.dupSperrzeit1BisStd.Value) + ":" + String.Format("{0:00}", Me.dupSperrzeit1BisMin.Value) + " (h:min)", printFont, Brushes.Black, xpos2, yo, New StringFormat)

                    yo += 15
                    ' The weekday sub-caption sits at ypos1 + 115. The seven day rows follow in
                    ' 15-unit steps, from ypos1 + 130 for Monday to ypos1 + 220 for Sunday.
                    e.Graphics.DrawString(Me.fraSperrtage1.Text.Trim, ZwischenüberschriftFont1, Brushes.Black, xpos1, yo, New StringFormat)

                    yo += 15
                    ' Day names come from resource keys AllgemeinTag1 to AllgemeinTag7. They are
                    ' paired with the Monday-to-Sunday check boxes in that order, so the printed
                    ' pairs are only right if the resources keep that order.
                    e.Graphics.DrawString("- " + MyResourcetext("AllgemeinTag1") + ":", printFont, Brushes.Black, xpos1, yo, New StringFormat)
                    ' BooleanToString turns each Checked state into the printed text. The boxes of
                    ' a disabled group are still read, because Checked does not depend on Enabled.
                    e.Graphics.DrawString(BooleanToString(Me.chkSperr1Montag.Checked), printFont, Brushes.Black, xpos2, yo, New StringFormat)
                    yo += 15
                    e.Graphics.DrawString("- " + MyResourcetext("AllgemeinTag2") + ":", printFont, Brushes.Black, xpos1, yo, New StringFormat)
                    e.Graphics.DrawString(BooleanToString(Me.chkSperr1Dienstag.Checked), printFont, Brushes.Black, xpos2, yo, New StringFormat)
                    yo += 15
                    e.Graphics.DrawString("- " + MyResourcetext("AllgemeinTag3") + ":", printFont, Brushes.Black, xpos1, yo, New StringFormat)
                    e.Graphics.DrawString(BooleanToString(Me.chkSperr1Mittwoch.Checked), printFont, Brushes.Black, xpos2, yo, New StringFormat)
                    yo += 15
                    e.Graphics.DrawString("- " + MyResourcetext("AllgemeinTag4") + ":", printFont, Brushes.Black, xpos1, yo, New StringFormat)
                    e.Graphics.DrawString(BooleanToString(Me.chkSperr1Donnerstag.Checked), printFont, Brushes.Black, xpos2, yo, New StringFormat)
                    yo += 15
                    e.Graphics.DrawString("- " + MyResourcetext("AllgemeinTag5") + ":", printFont, Brushes.Black, xpos1, yo, New StringFormat)
                    e.Graphics.DrawString(BooleanToString(Me.chkSperr1Freitag.Checked), printFont, Brushes.Black, xpos2, yo, New StringFormat)
                    yo += 15
                    e.Graphics.DrawString("- " + MyResourcetext("AllgemeinTag6") + ":", printFont, Brushes.Black, xpos1, yo, New StringFormat)
                    e.Graphics.DrawString(BooleanToString(Me.chkSperr1Samstag.Checked), printFont, Brushes.Black, xpos2, yo, New StringFormat)
                    yo += 15
                    e.Graphics.DrawString("- " + MyResourcetext("AllgemeinTag7") + ":", printFont, Brushes.Black, xpos1, yo, New StringFormat)
                    e.Graphics.DrawString(BooleanToString(Me.chkSperr1Sonntag.Checked), printFont, Brushes.Black, xpos2, yo, New StringFormat)

                    '--- Sperrzeit2 ---
                    yo += 20
                    ' Window 2 starts 20 units after window 1's Sunday row, at ypos1 + 240, and
                    ' repeats the same 170-unit block.
                    e.Graphics.DrawString(Me.fraSperrzeit2.Text.Trim, ZwischenüberschriftFont, Brushes.Black, xpos1, yo, New StringFormat)
                    yo += 15
                    e.Graphics.DrawString(Me.Label60.Text.Trim, printFont, Brushes.Black, xpos1, yo, New StringFormat)
                    e.Graphics.DrawString(String.Format("{0:00}", Me.dupSperrzeit2VonStd.Value) + ":" + String.Format("{0:00}", Me.dupSperrzeit2VonMin.Value) + " (h:min)", printFont, Brushes.Black, xpos2, yo, New StringFormat)

                    yo += 15
                    e.Graphics.DrawString(Me.Label57.Text.Trim, printFont, Brushes.Black, xpos1, yo, New StringFormat)
                    e.Graphics.DrawString(String.Format("{0:00}", Me.dupSperrzeit2BisStd.Value) + ":" + String.Format("{0:00}", Me.dupSperrzeit2BisMin.Value) + " (h:min)", printFont, Brushes.Black, xpos2, yo, New StringFormat)

                    yo += 15
                    e.Graphics.DrawString(Me.fraSperrtage2.Text.Trim, ZwischenüberschriftFont1, Brushes.Black, xpos1, yo, New StringFormat)
                    yo += 15
                    e.Graphics.DrawString("- " + MyResourcetext("AllgemeinTag1") + ":", printFont, Brushes.Black, xpos1, yo, New StringFormat)
                    e.Graphics.DrawString(BooleanToString(Me.chkSperr2Montag.Checked), printFont, Brushes.Black, xpos2, yo, New StringFormat)
                    yo += 15
                    e.Graphics.DrawString("- " + MyResourcetext("AllgemeinTag2") + ":", printFont, Brushes.Black, xpos1, yo, New StringFormat)
                    e.Graphics.DrawString(BooleanToString(Me.chkSperr2Dienstag.Checked), printFont, Brushes.Black, xpos2, yo, New StringFormat)
                    yo += 15
                    e.Graphics.DrawString("- " + MyResourcetext("AllgemeinTag3") + ":", printFont, Brushes.Black, xpos1, yo, New StringFormat)
                    e.Graphics.DrawString(BooleanToString(Me.chkSperr2Mittwoch.Checked), printFont, Brushes.Black, xpos2, yo, New StringFormat)
                    yo += 15
                    e.Graphics.DrawString("- " + MyResourcetext("AllgemeinTag4") + ":", printFont, Brushes.Black, xpos1, yo, New StringFormat)
                    e.Graphics.DrawString(BooleanToString(Me.chkSperr2Donnerstag.Checked), printFont, Brushes.Black, xpos2, yo, New StringFormat)
                    yo += 15
                    e.Graphics.DrawString("- " + MyResourcetext("AllgemeinTag5") + ":", printFont, Brushes.Black, xpos1, yo, New StringFormat)
                    e.Graphics.DrawString(BooleanToString(Me.chkSperr2Freitag.Checked), printFont, Brushes.Black, xpos2, yo, New StringFormat)
                    yo += 15
                    e.Graphics.DrawString("- " + MyResourcetext("AllgemeinTag6") + ":", printFont, Brushes.Black, xpos1, yo, New StringFormat)
                    e.Graphics.DrawString(BooleanToString(Me.chkSperr2Samstag.Checked), printFont, Brushes.Black, xpos2, yo, New StringFormat)
                    yo += 15
                    e.Graphics.DrawString("- " + MyResourcetext("AllgemeinTag7") + ":", printFont, Brushes.Black, xpos1, yo, New StringFormat)
                    e.Graphics.DrawString(BooleanToString(Me.chkSperr2Sonntag.Checked), printFont, Brushes.Black, xpos2, yo, New StringFormat)

                    '--- Sperrzeit3 ---
                    yo += 20
                    ' Window 3 starts at ypos1 + 410, again 170 units after the previous window.
                    e.Graphics.DrawString(Me.fraSperrzeit3.Text.Trim, ZwischenüberschriftFont, Brushes.Black, xpos1, yo, New StringFormat)
                    yo += 15
                    e.Graphics.DrawString(Me.Label66.Text.Trim, printFont, Brushes.Black, xpos1, yo, New StringFormat)
                    e.Graphics.DrawString(String.Format("{0:00}", Me.dupSperrzeit3VonStd.Value) + ":" + String.Format("{0:00}", Me.dupSperrzeit3VonMin.Value) + " (h:min)", printFont, Brushes.Black, xpos2, yo, New StringFormat)

                    yo += 15
                    e.Graphics.DrawString(Me.Label63.Text.Trim, printFont, Brushes.Black, xpos1, yo, New StringFormat)
                    e.Graphics.DrawString(String.Format("{0:00}", Me.dupSperrzeit3BisStd.Value) + ":" + String.Format("{0:00}", Me.dupSperrzeit3BisMin.Value) + " (h:min)", printFont, Brushes.Black, xpos2, yo, New StringFormat)

                    yo += 15
                    e.Graphics.DrawString(Me.fraSperrtage3.Text.Trim, ZwischenüberschriftFont1, Brushes.Black, xpos1, yo, New StringFormat)
                    yo += 15
                    e.Graphics.DrawString("- " + MyResourcetext("AllgemeinTag1") + ":", printFont, Brushes.Black, xpos1, yo, New StringFormat)
                    e.Graphics.DrawString(BooleanToString(Me.chkSperr3Montag.Checked), printFont, Brushes.Black, xpos2, yo, New StringFormat)
                    yo += 15
                    e.Graphics.DrawString("- " + MyResourcetext("AllgemeinTag2") + ":", printFont, Brushes.Black, xpos1, yo, New StringFormat)
                    e.Graphics.DrawString(BooleanToString(Me.chkSperr3Dienstag.Checked), printFont, Brushes.Black, xpos2, yo, New StringFormat)
                    yo += 15
                    e.Graphics.DrawString("- " + MyResourcetext("AllgemeinTag3") + ":", printFont, Brushes.Black, xpos1, yo, New StringFormat)
                    e.Graphics.DrawString(BooleanToString(Me.chkSperr3Mittwoch.Checked), printFont, Brushes.Black, xpos2, yo, New StringFormat)
                    yo += 15
                    e.Graphics.DrawString("- " + MyResourcetext("AllgemeinTag4") + ":", printFont, Brushes.Black, xpos1, yo, New StringFormat)
                    e.Graphics.DrawString(BooleanToString(Me.chkSperr3Donnerstag.Checked), printFont, Brushes.Black, xpos2, yo, New StringFormat)
                    yo += 15
                    e.Graphics.DrawString("- " + MyResourcetext("AllgemeinTag5") + ":", printFont, Brushes.Black, xpos1, yo, New StringFormat)
                    e.Graphics.DrawString(BooleanToString(Me.chkSperr3Freitag.Checked), printFont, Brushes.Black, xpos2, yo, New StringFormat)
                    yo += 15
                    e.Graphics.DrawString("- " + MyResourcetext("AllgemeinTag6") + ":", printFont, Brushes.Black, xpos1, yo, New StringFormat)
                    e.Graphics.DrawString(BooleanToString(Me.chkSperr3Samstag.Checked), printFont, Brushes.Black, xpos2, yo, New StringFormat)
                    yo += 15
                    e.Graphics.DrawString("- " + MyResourcetext("AllgemeinTag7") + ":", printFont, Brushes.Black, xpos1, yo, New StringFormat)
                    e.Graphics.DrawString(BooleanToString(Me.chkSperr3Sonntag.Checked), printFont, Brushes.Black, xpos2, yo, New StringFormat)

                    '--- Sperrzeit4 ---
                    yo += 20
                    ' Window 4 starts at ypos1 + 580 and is the last block on the page.
                    e.Graphics.DrawString(Me.fraSperrzeit4.Text.Trim, ZwischenüberschriftFont, Brushes.Black, xpos1, yo, New StringFormat)
                    yo += 15
                    e.Graphics.DrawString(Me.Label72.Text.Trim, printFont, Brushes.Black, xpos1, yo, New StringFormat)
                    e.Graphics.DrawString(String.Format("{0:00}", Me.dupSperrzeit4VonStd.Value) + ":" + String.Format("{0:00}", Me.dupSperrzeit4VonMin.Value) + " (h:min)", printFont, Brushes.Black, xpos2, yo, New StringFormat)

                    yo += 15
                    e.Graphics.DrawString(Me.Label69.Text.Trim, printFont, Brushes.Black, xpos1, yo, New StringFormat)
                    e.Graphics.DrawString(String.Format("{0:00}", Me.dupSperrzeit4BisStd.Value) + ":" + String.Format("{0:00}", Me.dupSperrzeit4BisMin.Value) + " (h:min)", printFont, Brushes.Black, xpos2, yo, New StringFormat)

                    yo += 15
                    e.Graphics.DrawString(Me.fraSperrtage4.Text.Trim, ZwischenüberschriftFont1, Brushes.Black, xpos1, yo, New StringFormat)
                    yo += 15
                    e.Graphics.DrawString("- " + MyResourcetext("AllgemeinTag1") + ":", printFont, Brushes.Black, xpos1, yo, New StringFormat)
                    e.Graphics.DrawString(BooleanToString(Me.chkSperr4Montag.Checked), printFont, Brushes.Black, xpos2, yo, New StringFormat)
                    yo += 15
                    e.Graphics.DrawString("- " + MyResourcetext("AllgemeinTag2") + ":", printFont, Brushes.Black, xpos1, yo, New StringFormat)
                    e.Graphics.DrawString(BooleanToString(Me.chkSperr4Dienstag.Checked), printFont, Brushes.Black, xpos2, yo, New StringFormat)
                    yo += 15
                    e.Graphics.DrawString("- " + MyResourcetext("AllgemeinTag3") + ":", printFont, Brushes.Black, xpos1, yo, New StringFormat)
                    e.Graphics.DrawString(BooleanToString(Me.chkSperr4Mittwoch.Checked), printFont, Brushes.Black, xpos2, yo, New StringFormat)
                    yo += 15
                    e.Graphics.DrawString("- " + MyResourcetext("AllgemeinTag4") + ":", printFont, Brushes.Black, xpos1, yo, New StringFormat)
                    e.Graphics.DrawString(BooleanToString(Me.chkSperr4Donnerstag.Checked), printFont, Brushes.Black, xpos2, yo, New StringFormat)
                    yo += 15
                    e.Graphics.DrawString("- " + MyResourcetext("AllgemeinTag5") + ":", printFont, Brushes.Black, xpos1, yo, New StringFormat)
                    e.Graphics.DrawString(BooleanToString(Me.chkSperr4Freitag.Checked), printFont, Brushes.Black, xpos2, yo, New StringFormat)
                    yo += 15
                    e.Graphics.DrawString("- " + MyResourcetext("AllgemeinTag6") + ":", printFont, Brushes.Black, xpos1, yo, New StringFormat)
                    e.Graphics.DrawString(BooleanToString(Me.chkSperr4Samstag.Checked), printFont, Brushes.Black, xpos2, yo, New StringFormat)
                    yo += 15
                    e.Graphics.DrawString("- " + MyResourcetext("AllgemeinTag7") + ":", printFont, Brushes.Black, xpos1, yo, New StringFormat)
                    e.Graphics.DrawString(BooleanToString(Me.chkSperr4Sonntag.Checked), printFont, Brushes.Black, xpos2, yo, New StringFormat)
                    ' Vertical layout: 30 + 20 units lead to the first window, and each window
                    ' takes 170 units (20 + 15 + 15 + 15 + 7 × 15). Window 4's Sunday row
                    ' therefore lands at ypos1 + 730, which is MarginBounds.Top + 655.
                    yo += 15

                    ' The whole printout is one page. Nothing is split onto a second page, however
                    ' small the printable area is.
                    e.HasMorePages = False
            End Select
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Fehler, "DruckFehler", ex.Message, ex.StackTrace)
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Writes the current control values, not the stored data, to one sheet with the same content
    ''' as the printout.
    ''' </summary>
    Public Sub ExportOnExcel()
        ' Status is created outside the Try so that the Catch can close it. When the dialog is
        ' cancelled, it is never shown and never closed.
        Dim Status As New Status
        Try
            ' A new book is built on every export. The sheet at index 0 is used directly below
            ' without adding one, so the book is expected to start with a sheet.
            Dim objExcelBuch As New C1XLBook
            ' Each XLStyle is bound to objExcelBuch. Five of them are used below: brown 12 pt for
            ' the title, blue 11 pt for window captions, black bold underlined for day
            ' sub-captions, bold for captions and regular for values.
            Dim objHeader As New XLStyle(objExcelBuch)
            objHeader.Font = New System.Drawing.Font("Arial", 12, FontStyle.Underline Or FontStyle.Bold)
            objHeader.ForeColor = Drawing.Color.Brown
            Dim objZwischenHeader As New XLStyle(objExcelBuch)
            objZwischenHeader.Font = New Font("Arial", 11, FontStyle.Bold Or FontStyle.Underline)
            objZwischenHeader.ForeColor = Drawing.Color.Blue
            Dim objZwischenHeader1 As New XLStyle(objExcelBuch)
            objZwischenHeader1.Font = New Font("Arial", 10, FontStyle.Bold Or FontStyle.Underline)
            objZwischenHeader1.ForeColor = Drawing.Color.Black
            Dim objSpaltenHeader As New XLStyle(objExcelBuch)
            objSpaltenHeader.Font = New Font("Arial", 10, FontStyle.Bold)
            objSpaltenHeader.ForeColor = Drawing.Color.Black
            Dim objDaten As New XLStyle(objExcelBuch)
            objDaten.Font = New Font("Arial", 10, FontStyle.Regular)
            objDaten.ForeColor = Drawing.Color.Black
            Dim objÜberschrift As New XLStyle(objExcelBuch)
            objÜberschrift.Font = New Font("Arial", 10, FontStyle.Regular)
            objÜberschrift.ForeColor = Drawing.Color.Black
            objÜberschrift.SetBorderStyle(XLLineStyleEnum.Thin)

            ' Clear runs before the dialog and before any cell is written, so the sheet taken at
            ' index 0 belongs to the cleared book.
            objExcelBuch.Clear()
            ' There are two filter entries. FilterIndex counts from 1, so the .xls entry is
            ' preselected.
            SaveFileDialog1.Filter = "Exceldatei (*.xls)|*.xls|All files (*.*)|*.*"
            SaveFileDialog1.FilterIndex = 1
            ' With OverwritePrompt, the dialog asks before accepting an existing file. This is why
            ' the later delete needs no further question.
            SaveFileDialog1.OverwritePrompt = True
            ' RestoreDirectory set to False leaves the process's current directory at the folder
            ' the user picked. The folder offered next time comes from ExcelpfadKonfiguration
            ' instead.
            SaveFileDialog1.RestoreDirectory = False
            ' The dialog opens in the folder of the last successful choice, as kept in
            ' ExcelpfadKonfiguration.
            SaveFileDialog1.InitialDirectory = ExcelpfadKonfiguration
            Dim fileInfo As System.IO.FileInfo
            Dim filePath As String
            ' Cancelling the dialog exits without writing anything.
            If SaveFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                ' The status window appears only after the user has confirmed a file name.
                Status.Show()
                fileInfo = New System.IO.FileInfo(SaveFileDialog1.FileName)
                filePath = SaveFileDialog1.FileName
                ' Only the folder of the chosen file is kept, not the file name. It is kept even
                ' if a later step of the export fails.
                ExcelpfadKonfiguration = fileInfo.DirectoryName
                ' The folder is stored with SaveSetting so that the next export's dialog opens
                ' there through InitialDirectory.
                SaveSetting("AppExcel", "SectionExcel", "KeyExcelKonfiguration", ExcelpfadKonfiguration)
                ' The sheet name is fixed and does not follow the UI language.
                Dim WSheetGesamt As XLSheet = objExcelBuch.Sheets(0)
                WSheetGesamt.Name = "Tabelle1"
                System.Windows.Forms.Application.DoEvents()
                ' Counts the columns visited, so that only the first two receive widths.
                Dim intLooper As Integer = 0
                Dim dCol As XLColumn = WSheetGesamt.Columns(2)
                ' Only the first two columns get a width: 3100 for the captions in column 0 and
                ' 2600 for the values in column 1. The loop only visits the columns the sheet
                ' already has.
                For Each col As XLColumn In WSheetGesamt.Columns
                    Select Case intLooper
                        Case 0
                            col.Width = 3100
                        Case 1
                            col.Width = 2600
                    End Select
                    intLooper += 1
                Next
                ' Ten steps of 10 are added during the export, 100 in all. The last step comes
                ' after the status window has closed.
                Status.prgStatus.Value += 10
                ' Row layout: the title is in row 0 and the on/off flag in row 3. Each window is
                ' an 11-row block (caption, from, until, day caption, seven days) starting at rows
                ' 4, 16, 28 and 40, followed by one empty row.
                WSheetGesamt.Item(0, 0).SetValue(MyResourcetext("SperrzeitenHeader"), objHeader)
                ' Row 1 stays empty. The section caption sits in row 2, and the on/off caption and
                ' entry in row 3.
                WSheetGesamt.Item(2, 0).SetValue(Me.fraSperrzeiten.Text.Trim(), objZwischenHeader)

                WSheetGesamt.Item(3, 0).SetValue(Me.Label48.Text.Trim(), objSpaltenHeader)
                ' The whole entry is written, for example "1 (on)", not just the digit.
                WSheetGesamt.Item(3, 1).SetValue(Me.cboSperrzeiten.Text.Trim(), objDaten)
                ' Window 1 block: caption in row 4, from time in row 5, until time in row 6, day
                ' caption in row 7, days in rows 8 to 14. Row 15 stays empty.
                WSheetGesamt.Item(4, 0).SetValue(Me.fraSperrzeit1.Text.Trim(), objZwischenHeader)

                WSheetGesamt.Item(5, 0).SetValue(Me.Label54.Text.Trim(), objSpaltenHeader)
                ' Second progress step. Window 1 adds one step before its from time; windows 2 to
                ' 4 each add one before their from time and one before their day rows.
                Status.prgStatus.Value += 10
                ' Times are written as text with the " (h:min)" suffix, not as Excel time values,
                ' so the cell matches the printout.
                WSheetGesamt.Item(5, 1).SetValue(String.Format("{0:00}", Me.dupSperrzeit1VonStd.Value) + ":" + String.Format("{0:00}", Me.dupSperrzeit1VonMin.Value) + " (h:min)", objDaten)
                WSheetGesamt.Item(6, 0).SetValue(Me.Label51.Text.Trim(), objSpaltenHeader)
                WSheetGesamt.Item(6, 1).SetValue(String.Format("{0:00}", Me.dupSperrzeit1BisStd.Value) + ":" + String.Format("{0:00}", Me.dupSperrzeit1BisMin.Value) + " (h:min)", objDaten)
                WSheetGesamt.Item(7, 0).SetValue(Me.fraSperrtage1.Text.Trim, objZwischenHeader1)
                ' Days are in rows 8 to 14 from Monday to Sunday, with captions in column 0 and
                ' BooleanToString values in column 1. These are the same pairs as in the printout.
                WSheetGesamt.Item(8, 0).SetValue("- " + MyResourcetext("AllgemeinTag1") + ":", objSpaltenHeader)
                WSheetGesamt.Item(8, 1).SetValue(BooleanToString(Me.chkSperr1Montag.Checked), objDaten)
                WSheetGesamt.Item(9, 0).SetValue("- " + MyResourcetext("AllgemeinTag2") + ":", objSpaltenHeader)
                WSheetGesamt.Item(9, 1).SetValue(BooleanToString(Me.chkSperr1Dienstag.Checked), objDaten)
                WSheetGesamt.Item(10, 0).SetValue("- " + MyResourcetext("AllgemeinTag3") + ":", objSpaltenHeader)
                WSheetGesamt.Item(10, 1).SetValue(BooleanToString(Me.chkSperr1Mittwoch.Checked), objDaten)
                WSheetGesamt.Item(11, 0).SetValue("- " + MyResourcetext("AllgemeinTag4") + ":", objSpaltenHeader)
                WSheetGesamt.Item(11, 1).SetValue(BooleanToString(Me.chkSperr1Donnerstag.Checked), objDaten)
                WSheetGesamt.Item(12, 0).SetValue("- " + MyResourcetext("AllgemeinTag5") + ":", objSpaltenHeader)
                WSheetGesamt.Item(12, 1).SetValue(BooleanToString(Me.chkSperr1Freitag.Checked), objDaten)
                WSheetGesamt.Item(13, 0).SetValue("- " + MyResourcetext("AllgemeinTag6") + ":", objSpaltenHeader)
                WSheetGesamt.Item(13, 1).SetValue(BooleanToString(Me.chkSperr1Samstag.Checked), objDaten)
                WSheetGesamt.Item(14, 0).SetValue("- " + MyResourcetext("AllgemeinTag7") + ":", objSpaltenHeader)
                WSheetGesamt.Item(14, 1).SetValue(BooleanToString(Me.chkSperr1Sonntag.Checked), objDaten)

                ' The window 2 block starts at row 16, twelve rows after window 1 (eleven rows
                ' plus the empty row). By the same step, window 3 starts at 28 and window 4 at 40.
                WSheetGesamt.Item(16, 0).SetValue(Me.fraSperrzeit2.Text.Trim, objZwischenHeader)

                WSheetGesamt.Item(17, 0).SetValue(Me.Label60.Text.Trim(), objSpaltenHeader)
                Status.prgStatus.Value += 10
                WSheetGesamt.Item(17, 1).SetValue(String.Format("{0:00}", Me.dupSperrzeit2VonStd.Value) + ":" + String.Format("{0:00}", Me.dupSperrzeit2VonMin.Value) + " (h:min)", objDaten)
                WSheetGesamt.Item(18, 0).SetValue(Me.Label57.Text.Trim(), objSpaltenHeader)
                WSheetGesamt.Item(18, 1).SetValue(String.Format("{0:00}", Me.dupSperrzeit2BisStd.Value) + ":" + String.Format("{0:00}", Me.dupSperrzeit2BisMin.Value) + " (h:min)", objDaten)
                WSheetGesamt.Item(19, 0).SetValue(Me.fraSperrtage2.Text.Trim, objZwischenHeader1)
                Status.prgStatus.Value += 10
                WSheetGesamt.Item(20, 0).SetValue("- " + MyResourcetext("AllgemeinTag1") + ":", objSpaltenHeader)
                WSheetGesamt.Item(20, 1).SetValue(BooleanToString(Me.chkSperr2Montag.Checked), objDaten)
                WSheetGesamt.Item(21, 0).SetValue("- " + MyResourcetext("AllgemeinTag2") + ":", objSpaltenHeader)
                WSheetGesamt.Item(21, 1).SetValue(BooleanToString(Me.chkSperr2Dienstag.Checked), objDaten)
                WSheetGesamt.Item(22, 0).SetValue("- " + MyResourcetext("AllgemeinTag3") + ":", objSpaltenHeader)
                WSheetGesamt.Item(22, 1).SetValue(BooleanToString(Me.chkSperr2Mittwoch.Checked), objDaten)
                WSheetGesamt.Item(23, 0).SetValue("- " + MyResourcetext("AllgemeinTag4") + ":", objSpaltenHeader)
                WSheetGesamt.Item(23, 1).SetValue(BooleanToString(Me.chkSperr2Donnerstag.Checked), objDaten)
                WSheetGesamt.Item(24, 0).SetValue("- " + MyResourcetext("AllgemeinTag5") + ":", objSpaltenHeader)
                WSheetGesamt.Item(24, 1).SetValue(BooleanToString(Me.chkSperr2Freitag.Checked), objDaten)
                WSheetGesamt.Item(25, 0).SetValue("- " + MyResourcetext("AllgemeinTag6") + ":", objSpaltenHeader)
                WSheetGesamt.Item(25, 1).SetValue(BooleanToString(Me.chkSperr2Samstag.Checked), objDaten)
                WSheetGesamt.Item(26, 0).SetValue("- " + MyResourcetext("AllgemeinTag7") + ":", objSpaltenHeader)
                WSheetGesamt.Item(26, 1).SetValue(BooleanToString(Me.chkSperr2Sonntag.Checked), objDaten)

                ' Window 3: caption in row 28, times in rows 29 and 30, day caption in row 31,
                ' days in rows 32 to 38.
                WSheetGesamt.Item(28, 0).SetValue(Me.fraSperrzeit3.Text.Trim, objZwischenHeader)
                WSheetGesamt.Item(29, 0).SetValue(Me.Label66.Text.Trim(), objSpaltenHeader)
                Status.prgStatus.Value += 10
                WSheetGesamt.Item(29, 1).SetValue(String.Format("{0:00}", Me.dupSperrzeit3VonStd.Value) + ":" + String.Format("{0:00}", Me.dupSperrzeit3VonMin.Value) + " (h:min)", objDaten)
                WSheetGesamt.Item(30, 0).SetValue(Me.Label63.Text.Trim(), objSpaltenHeader)
                WSheetGesamt.Item(30, 1).SetValue(String.Format("{0:00}", Me.dupSperrzeit3BisStd.Value) + ":" + String.Format("{0:00}", Me.dupSperrzeit3BisMin.Value) + " (h:min)", objDaten)
                WSheetGesamt.Item(31, 0).SetValue(Me.fraSperrtage3.Text.Trim, objZwischenHeader1)
                Status.prgStatus.Value += 10
                WSheetGesamt.Item(32, 0).SetValue("- " + MyResourcetext("AllgemeinTag1") + ":", objSpaltenHeader)
                WSheetGesamt.Item(32, 1).SetValue(BooleanToString(Me.chkSperr3Montag.Checked), objDaten)
                WSheetGesamt.Item(33, 0).SetValue("- " + MyResourcetext("AllgemeinTag2") + ":", objSpaltenHeader)
                WSheetGesamt.Item(33, 1).SetValue(BooleanToString(Me.chkSperr3Dienstag.Checked), objDaten)
                WSheetGesamt.Item(34, 0).SetValue("- " + MyResourcetext("AllgemeinTag3") + ":", objSpaltenHeader)
                WSheetGesamt.Item(34, 1).SetValue(BooleanToString(Me.chkSperr3Mittwoch.Checked), objDaten)
                WSheetGesamt.Item(35, 0).SetValue("- " + MyResourcetext("AllgemeinTag4") + ":", objSpaltenHeader)
                WSheetGesamt.Item(35, 1).SetValue(BooleanToString(Me.chkSperr3Donnerstag.Checked), objDaten)
                WSheetGesamt.Item(36, 0).SetValue("- " + MyResourcetext("AllgemeinTag5") + ":", objSpaltenHeader)
                WSheetGesamt.Item(36, 1).SetValue(BooleanToString(Me.chkSperr3Freitag.Checked), objDaten)
                WSheetGesamt.Item(37, 0).SetValue("- " + MyResourcetext("AllgemeinTag6") + ":", objSpaltenHeader)
                WSheetGesamt.Item(37, 1).SetValue(BooleanToString(Me.chkSperr3Samstag.Checked), objDaten)
                WSheetGesamt.Item(38, 0).SetValue("- " + MyResourcetext("AllgemeinTag7") + ":", objSpaltenHeader)
                WSheetGesamt.Item(38, 1).SetValue(BooleanToString(Me.chkSperr3Sonntag.Checked), objDaten)

                ' Window 4: caption in row 40, times in rows 41 and 42, day caption in row 43,
                ' days in rows 44 to 50. Row 50 is the last row written.
                WSheetGesamt.Item(40, 0).SetValue(Me.fraSperrzeit4.Text.Trim, objZwischenHeader)
                WSheetGesamt.Item(41, 0).SetValue(Me.Label72.Text.Trim(), objSpaltenHeader)
                Status.prgStatus.Value += 10
                WSheetGesamt.Item(41, 1).SetValue(String.Format("{0:00}", Me.dupSperrzeit4VonStd.Value) + ":" + String.Format("{0:00}", Me.dupSperrzeit4VonMin.Value) + " (h:min)", objDaten)
                WSheetGesamt.Item(42, 0).SetValue(Me.Label69.Text.Trim(), objSpaltenHeader)
                WSheetGesamt.Item(42, 1).SetValue(String.Format("{0:00}", Me.dupSperrzeit4BisStd.Value) + ":" + String.Format("{0:00}", Me.dupSperrzeit4BisMin.Value) + " (h:min)", objDaten)
                WSheetGesamt.Item(43, 0).SetValue(Me.fraSperrtage4.Text.Trim, objZwischenHeader1)
                Status.prgStatus.Value += 10
                WSheetGesamt.Item(44, 0).SetValue("- " + MyResourcetext("AllgemeinTag1") + ":", objSpaltenHeader)
                WSheetGesamt.Item(44, 1).SetValue(BooleanToString(Me.chkSperr4Montag.Checked), objDaten)
                WSheetGesamt.Item(45, 0).SetValue("- " + MyResourcetext("AllgemeinTag2") + ":", objSpaltenHeader)
                WSheetGesamt.Item(45, 1).SetValue(BooleanToString(Me.chkSperr4Dienstag.Checked), objDaten)
                WSheetGesamt.Item(46, 0).SetValue("- " + MyResourcetext("AllgemeinTag3") + ":", objSpaltenHeader)
                WSheetGesamt.Item(46, 1).SetValue(BooleanToString(Me.chkSperr4Mittwoch.Checked), objDaten)
                WSheetGesamt.Item(47, 0).SetValue("- " + MyResourcetext("AllgemeinTag4") + ":", objSpaltenHeader)
                WSheetGesamt.Item(47, 1).SetValue(BooleanToString(Me.chkSperr4Donnerstag.Checked), objDaten)
                WSheetGesamt.Item(48, 0).SetValue("- " + MyResourcetext("AllgemeinTag5") + ":", objSpaltenHeader)
                WSheetGesamt.Item(48, 1).SetValue(BooleanToString(Me.chkSperr4Freitag.Checked), objDaten)
                WSheetGesamt.Item(49, 0).SetValue("- " + MyResourcetext("AllgemeinTag6") + ":", objSpaltenHeader)
                WSheetGesamt.Item(49, 1).SetValue(BooleanToString(Me.chkSperr4Samstag.Checked), objDaten)
                WSheetGesamt.Item(50, 0).SetValue("- " + MyResourcetext("AllgemeinTag7") + ":", objSpaltenHeader)
                WSheetGesamt.Item(50, 1).SetValue(BooleanToString(Me.chkSperr4Sonntag.Checked), objDaten)

                System.Windows.Forms.Application.DoEvents()
                ' Ninth progress step. It comes after all cells are filled and before the file on
                ' disk is touched.
                Status.prgStatus.Value += 10
                ' The dialog has already confirmed overwriting, so an existing file of that name
                ' is removed only here, just before the book is saved. A failure above leaves it
                ' as it was.
                If System.IO.File.Exists(filePath) Then
                    ' Deletion happens only for the chosen path, and only after every cell has
                    ' been filled without an exception.
                    System.IO.File.Delete(filePath)
                End If
                ' Nothing is written to disk before this call.
                objExcelBuch.Save(filePath)
                ' The tenth step brings the total added to 100, just before the status window
                ' closes.
                Status.prgStatus.Value += 10
                Status.Close()
                ' The confirmation appears only after Save has returned without an exception.
                MyMsg(MyResourcetext("Excelnachricht"), MsgBoxStyle.Information)
            End If
        Catch ex As Exception
            ' On failure, the status window is closed before the error is shown, and the error is
            ' reported under the "ExcelFehler" key.
            Status.Close()
            Fehler.Meldung(Fehler.Art.Fehler, "ExcelFehler", ex.Message, ex.StackTrace)
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Loads the on/off flag and the 44 window fields (4 windows × 11 values) from m_IData and
    ''' copies them into the controls. m_IData must be set first, as the show handler does. Setting
    ''' the controls here does not raise their Leave events, so a load alone passes nothing to
    ''' DataCompare.
    ''' </summary>
    Public Sub SperrzeitenWerteLesen()

        Dim I As Integer

        Try
            System.Windows.Forms.Application.DoEvents()
            With cboSperrzeiten
                ' The list is cleared and refilled on every load, so showing the control again
                ' does not duplicate the entries.
                .Items.Clear()
                ' Entries are added in the order 0 then 1, so each entry's text starts with the
                ' same digit as its index.
                If CountryCode = "Deutsch" Then
                    .Items.Add("0 (aus)")
                    .Items.Add("1 (ein)")
                ElseIf CountryCode = "Englisch" Then
                    .Items.Add("0 (off)")
                    .Items.Add("1 (on)")
                End If
            End With
            ' "Sperrzeiten0" holds one on/off flag that applies to all four windows together.
            SperrzeitenAktiv = m_IData("Sperrzeiten0")
            I = 0
            ' The arrays are declared (3), so they hold exactly four entries, indices 0 to 3, one
            ' per window.
            Do While I < 4
                ' Keys are numbered from 1 while the arrays start at 0. I = 0 reads
                ' "SperrzeitvonStd_1", and I = 3 reads "SperrzeitvonStd_4".
                SperrzeitVonStd(I) = m_IData("SperrzeitvonStd_" + CStr(I + 1))
                ' For I = 1 this reads "SperrzeitvonMin_2". All eleven keys of one window share
                ' the same suffix.
                SperrzeitVonMin(I) = m_IData("SperrzeitvonMin_" + CStr(I + 1))
                SperrzeitBisStd(I) = m_IData("SperrzeitbisStd_" + CStr(I + 1))
                SperrzeitBisMin(I) = m_IData("SperrzeitbisMin_" + CStr(I + 1))
                ' Day keys follow the same scheme, running from "SperrzeitMo_1" to "SperrzeitSo_4"
                ' across the four passes.
                SperrzeitMo(I) = m_IData("SperrzeitMo_" + CStr(I + 1))
                SperrzeitDi(I) = m_IData("SperrzeitDi_" + CStr(I + 1))
                SperrzeitMi(I) = m_IData("SperrzeitMi_" + CStr(I + 1))
                SperrzeitDo(I) = m_IData("SperrzeitDo_" + CStr(I + 1))
                SperrzeitFr(I) = m_IData("SperrzeitFr_" + CStr(I + 1))
                SperrzeitSa(I) = m_IData("SperrzeitSa_" + CStr(I + 1))
                SperrzeitSo(I) = m_IData("SperrzeitSo_" + CStr(I + 1))
                ' After the pass with I = 3, the counter reaches 4 and the loop ends, so each
                ' array slot is assigned exactly once per load.
                I = I + 1
            Loop
            ' The stored flag is used directly as the list index, so it must be "0" or "1". Two
            ' cases throw here and leave all window fields below unfilled: any other value, and an
            ' empty list when CountryCode is neither "Deutsch" nor "Englisch". Setting the index
            ' also fires cboSperrzeiten_SelectedValueChanged, which enables or disables the four
            ' window groups.
            cboSperrzeiten.SelectedIndex = CInt(SperrzeitenAktiv.m_strValue)
            ' The second pass runs over the same four windows, but only after the whole first
            ' pass. Every array slot is therefore already set when the controls are filled.
            I = 0
            Do While I < 4
                If I = 0 Then
                    ' The up/downs take the stored text as it is. The designer limits them to 0–23
                    ' for hours and 0–59 for minutes.
                    dupSperrzeit1VonStd.Text = SperrzeitVonStd(I).m_strValue
                    dupSperrzeit1VonMin.Text = SperrzeitVonMin(I).m_strValue
                    dupSperrzeit1BisStd.Text = SperrzeitBisStd(I).m_strValue
                    dupSperrzeit1BisMin.Text = SperrzeitBisMin(I).m_strValue
                    ' A day counts as blocked only when the stored value converts to exactly 1;
                    ' "0" or any other number leaves the box unticked. A non-numeric value throws
                    ' and stops loading the remaining fields.
                    If cdbl(SperrzeitMo(I).m_strValue) = 1 Then Me.chkSperr1Montag.Checked = True Else Me.chkSperr1Montag.Checked = False
                    If cdbl(SperrzeitDi(I).m_strValue) = 1 Then Me.chkSperr1Dienstag.Checked = True Else Me.chkSperr1Dienstag.Checked = False
                    If cdbl(SperrzeitMi(I).m_strValue) = 1 Then Me.chkSperr1Mittwoch.Checked = True Else Me.chkSperr1Mittwoch.Checked = False
                    If CDbl(SperrzeitDo(I).m_strValue) = 1 Then Me.chkSperr1Donnerstag.Checked = True Else Me.chkSperr1Donnerstag.Checked = False
                    If CDbl(SperrzeitFr(I).m_strValue) = 1 Then Me.chkSperr1Freitag.Checked = True Else Me.chkSperr1Freitag.Checked = False
                    If CDbl(SperrzeitSa(I).m_strValue) = 1 Then Me.chkSperr1Samstag.Checked = True Else Me.chkSperr1Samstag.Checked = False
                    If CDbl(SperrzeitSo(I).m_strValue) = 1 Then Me.chkSperr1Sonntag.Checked = True Else Me.chkSperr1Sonntag.Checked = False
                ElseIf I = 1 Then
                    dupSperrzeit2VonStd.Text = SperrzeitVonStd(I).m_strValue
                    dupSperrzeit2VonMin.Text = SperrzeitVonMin(I).m_strValue
                    dupSperrzeit2BisStd.Text = SperrzeitBisStd(I).m_strValue
                    dupSperrzeit2BisMin.Text = SperrzeitBisMin(I).m_strValue
                    If CDbl(SperrzeitMo(I).m_strValue) = 1 Then Me.chkSperr2Montag.Checked = True Else Me.chkSperr2Montag.Checked = False
                    If CDbl(SperrzeitDi(I).m_strValue) = 1 Then Me.chkSperr2Dienstag.Checked = True Else Me.chkSperr2Dienstag.Checked = False
                    If CDbl(SperrzeitMi(I).m_strValue) = 1 Then Me.chkSperr2Mittwoch.Checked = True Else Me.chkSperr2Mittwoch.Checked = False
                    If CDbl(SperrzeitDo(I).m_strValue) = 1 Then Me.chkSperr2Donnerstag.Checked = True Else Me.chkSperr2Donnerstag.Checked = False
                    If CDbl(SperrzeitFr(I).m_strValue) = 1 Then Me.chkSperr2Freitag.Checked = True Else Me.chkSperr2Freitag.Checked = False
                    If CDbl(SperrzeitSa(I).m_strValue) = 1 Then Me.chkSperr2Samstag.Checked = True Else Me.chkSperr2Samstag.Checked = False
                    If CDbl(SperrzeitSo(I).m_strValue) = 1 Then Me.chkSperr2Sonntag.Checked = True Else Me.chkSperr2Sonntag.Checked = False
                ElseIf I = 2 Then
                    dupSperrzeit3VonStd.Text = SperrzeitVonStd(I).m_strValue
                    dupSperrzeit3VonMin.Text = SperrzeitVonMin(I).m_strValue
                    dupSperrzeit3BisStd.Text = SperrzeitBisStd(I).m_strValue
                    dupSperrzeit3BisMin.Text = SperrzeitBisMin(I).m_strValue
                    If CDbl(SperrzeitMo(I).m_strValue) = 1 Then Me.chkSperr3Montag.Checked = True Else Me.chkSperr3Montag.Checked = False
                    If CDbl(SperrzeitDi(I).m_strValue) = 1 Then Me.chkSperr3Dienstag.Checked = True Else Me.chkSperr3Dienstag.Checked = False
                    If CDbl(SperrzeitMi(I).m_strValue) = 1 Then Me.chkSperr3Mittwoch.Checked = True Else Me.chkSperr3Mittwoch.Checked = False
                    If CDbl(SperrzeitDo(I).m_strValue) = 1 Then Me.chkSperr3Donnerstag.Checked = True Else Me.chkSperr3Donnerstag.Checked = False
                    If CDbl(SperrzeitFr(I).m_strValue) = 1 Then Me.chkSperr3Freitag.Checked = True Else Me.chkSperr3Freitag.Checked = False
                    If CDbl(SperrzeitSa(I).m_strValue) = 1 Then Me.chkSperr3Samstag.Checked = True Else Me.chkSperr3Samstag.Checked = False
                    If CDbl(SperrzeitSo(I).m_strValue) = 1 Then Me.chkSperr3Sonntag.Checked = True Else Me.chkSperr3Sonntag.Checked = False
                ElseIf I = 3 Then
                    dupSperrzeit4VonStd.Text = SperrzeitVonStd(I).m_strValue
                    dupSperrzeit4VonMin.Text = SperrzeitVonMin(I).m_strValue
                    dupSperrzeit4BisStd.Text = SperrzeitBisStd(I).m_strValue
                    dupSperrzeit4BisMin.Text = SperrzeitBisMin(I).m_strValue
                    If CDbl(SperrzeitMo(I).m_strValue) = 1 Then Me.chkSperr4Montag.Checked = True Else Me.chkSperr4Montag.Checked = False
                    If CDbl(SperrzeitDi(I).m_strValue) = 1 Then Me.chkSperr4Dienstag.Checked = True Else Me.chkSperr4Dienstag.Checked = False
                    If CDbl(SperrzeitMi(I).m_strValue) = 1 Then Me.chkSperr4Mittwoch.Checked = True Else Me.chkSperr4Mittwoch.Checked = False
                    If CDbl(SperrzeitDo(I).m_strValue) = 1 Then Me.chkSperr4Donnerstag.Checked = True Else Me.chkSperr4Donnerstag.Checked = False
                    If CDbl(SperrzeitFr(I).m_strValue) = 1 Then Me.chkSperr4Freitag.Checked = True Else Me.chkSperr4Freitag.Checked = False
                    If CDbl(SperrzeitSa(I).m_strValue) = 1 Then Me.chkSperr4Samstag.Checked = True Else Me.chkSperr4Samstag.Checked = False
                    If CDbl(SperrzeitSo(I).m_strValue) = 1 Then Me.chkSperr4Sonntag.Checked = True Else Me.chkSperr4Sonntag.Checked = False
                End If
                ' Each pass moves on to the next window, and four passes fill all four groups.
                I = I + 1
            Loop
        Catch ex As Exception
            ' A failure anywhere in the load is reported as an error. Controls filled before the
            ' failing step keep their new values, and the rest keep whatever they showed before.
            Fehler.Meldung(Fehler.Art.Fehler, "", ex.Message, ex.StackTrace)
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Commits or drops the edits collected through DataCompare, after asking the user through
    ''' Datenänderung.
    ''' </summary>
    Public Sub DataSave()
        ' Holds the user's answer from Datenänderung.
        Dim RetVal As MsgBoxResult
        Try
            ' DoEvents lets pending messages run before the change check and any question to the
            ' user.
            System.Windows.Forms.Application.DoEvents()
            ' Both answers end with ResetÄnderung, so the pending changes are cleared whether the
            ' user keeps or drops the edits.
            If ÄnderungVorhanden(m_IData) = True Then
                ' Only a Yes answer commits the changes. No, or any other MsgBoxResult, goes to
                ' the branch that drops them.
                RetVal = Datenänderung()
                If RetVal = MsgBoxResult.Yes Then
                    ' SetÄnderungen receives the same m_IData the fields were loaded from, so only
                    ' the data of the last successful show is committed.
                    SetÄnderungen(m_IData)
                Else
                    ResetÄnderung(m_IData)
                End If
                ' This runs after either branch, so SetÄnderungen is also followed by a reset.
                ResetÄnderung(m_IData)
            End If
            ' ProduktSelection is set to 255 whether or not anything changed.
            ProduktSelection = 255
            Exit Sub
        Catch ex As Exception
            ' Failures here are reported as warnings and are caught here, so they never reach the
            ' Catch in Sperrzeiten_Leave.
            Fehler.Meldung(Fehler.Art.Warnung, "", ex.Message, ex.StackTrace)
            Exit Sub
        End Try
    End Sub
End Class
