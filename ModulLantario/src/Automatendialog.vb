Imports FehlerMeldung

''' <summary>
''' What the dialogs SC20, PL100, SCPL, FSSUE and FK do alike: the frame's actions go to the screen
''' shown, the first visible one of those the dialog names for the action; print, preview and export
''' ask for a page when none with that action is shown.
''' </summary>
Public MustInherit Class Automatendialog
    Inherits BasisModul.BasisDialog

    ''' <summary>
    ''' The dialog's screens in the order asked, the name of each one's read method, and the screens
    ''' with an Excel export.
    ''' </summary>
    Protected Seiten, Exportseiten As Object()
    Protected Lesen As String()

    Public Sub New()
        MyBase.New()
        ProjektStart = True
        ExcelpfadKonfiguration = GetSetting("AppExcel", "SectionExcel", "KeyExcelKonfiguration", _
            Environment.ExpandEnvironmentVariables("%userprofile%") & "\Eigene Dateien")
    End Sub

    ''' <summary>
    ''' The screen shown reads the data set again (after Default, a receive or a mode change).
    ''' </summary>
    Protected Overridable Sub SeiteLesen()
        Dim Seite As Object = Array.Find(Seiten, Function(s) s.Visible)
        If Seite IsNot Nothing Then CallByName(Seite, Lesen(Array.IndexOf(Seiten, Seite)), CallType.Method)
    End Sub

    ''' <summary>
    ''' Print dialog, preview dialog and document of the screen shown, Nothing when none with a
    ''' printout is shown.
    ''' </summary>
    Protected MustOverride Function Druckteile() As Object()

    ''' <summary>
    ''' The screen takes its edits over.
    ''' </summary>
    Protected Overridable Sub SeiteSpeichern(ByVal Seite As Object)
        Seite.DataSave()
    End Sub

    Public Overrides Sub OnDefault()
        Try
            SeiteLesen()
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.ProgrammFehler, , ex.Message, ex.StackTrace)
        End Try
    End Sub

    Public Overrides Sub OnReceive()
        OnDefault()
    End Sub

    ''' <summary>
    ''' Focus moves off the field being edited first, so its Leave handlers note the edit before
    ''' the screen asks whether to take it over.
    ''' </summary>
    Public Overrides Sub OnDataChangeSave()
        Try
            tabControl1.Focus()
            Dim Seite As Object = Array.Find(Seiten, Function(s) s.Visible)
            If Seite IsNot Nothing Then SeiteSpeichern(Seite)
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.ProgrammFehler, , ex.Message, ex.StackTrace)
        End Try
    End Sub

    Public Overrides Sub OnPrint()
        Try
            Dim Teile As Object() = Druckteile()
            If Teile Is Nothing Then KeineSeite() Else Drucken(Teile(0), Teile(2))
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.ProgrammFehler, "DruckFehler", ex.Message, ex.StackTrace)
        End Try
    End Sub

    Public Overrides Sub OnDataShow()
        Try
            Dim Teile As Object() = Druckteile()
            If Teile Is Nothing Then KeineSeite() Else Vorschau(Teile(1), Teile(2))
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.ProgrammFehler, , ex.Message, ex.StackTrace)
        End Try
    End Sub

    Public Overrides Sub OnDataExport()
        Try
            Dim Seite As Object = Array.Find(Exportseiten, Function(s) s.Visible)
            If Seite Is Nothing Then KeineSeite() Else Seite.ExportOnExcel()
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.ProgrammFehler, , ex.Message, ex.StackTrace)
        End Try
    End Sub

    Public Overrides Sub OnHelp()
        Try
            Dim Hilfe As New Hilfe()
            Hilfe.Show()
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.ProgrammFehler, , ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' The expert mode (OnMode of the dialogs that offer it): the screen shown reads again after OK.
    ''' </summary>
    Protected Sub ModusWaehlen()
        Try
            Dim Modus As New Modus
            If Modus.ShowDialog = DialogResult.OK Then SeiteLesen()
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.ProgrammFehler, , ex.Message, ex.StackTrace)
        End Try
    End Sub

    Private Shared Sub Drucken(ByVal Dialog As PrintDialog, ByVal Dokument As Printing.PrintDocument)
        If Dialog.ShowDialog() = DialogResult.OK Then
            Dokument.DefaultPageSettings.Landscape = False
            Dokument.Print()
        End If
    End Sub

    Private Shared Sub Vorschau(ByVal Dialog As PrintPreviewDialog, ByVal Dokument As Printing.PrintDocument)
        Dokument.DefaultPageSettings.Landscape = False
        Dialog.ShowDialog()
    End Sub

    Private Shared Sub KeineSeite()
        If CountryCode = "Deutsch" Then
            MyMsg("Zuerst eine Registerkarte auswählen!", MsgBoxStyle.Information)
        ElseIf CountryCode = "Englisch" Then
            MyMsg("First choose a register card!", MsgBoxStyle.Information)
        End If
    End Sub

End Class
