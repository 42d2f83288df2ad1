Imports FehlerMeldung

''' <summary>
''' Dialog of the SC20 machine types: the selection assignment on its own page, the machine,
''' general and lock-period settings under Installation. The screens take their data set through
''' getDataObj when they are shown; the frame's actions go to the screen shown.
''' </summary>
Partial Public Class SC20
    Inherits BasisModul.BasisDialog

    Public Sub New()
        MyBase.New()
        ProjektStart = True
        ExcelpfadKonfiguration = GetSetting("AppExcel", "SectionExcel", "KeyExcelKonfiguration", _
            Environment.ExpandEnvironmentVariables("%userprofile%") & "\Eigene Dateien")
        strPasswort = GetSetting("AppPasswort", "SectionPasswort", "KeyPasswort", "Lantario")
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' The screen shown reads the data set again (after Default, a receive or a mode change).
    ''' </summary>
    Private Sub SeiteLesen()
        If ZuordnungSC201.Visible Then
            ZuordnungSC201.Schachtausblendung()
            ZuordnungSC201.ZuordnungWerteLesen()
        ElseIf AutomatenspezifischSC201.Visible Then
            AutomatenspezifischSC201.AutomatenspezifischWerteLesen()
        ElseIf Allgemein1.Visible Then
            Allgemein1.AllgemeinWerteLesen()
        ElseIf Sperrzeiten1.Visible Then
            Sperrzeiten1.SperrzeitenWerteLesen()
        End If
    End Sub

    Public Overrides Sub OnDefault()
        Try
            SeiteLesen()
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.ProgrammFehler, , ex.Message, ex.StackTrace)
        End Try
    End Sub

    Public Overrides Sub OnReceive()
        Try
            SeiteLesen()
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.ProgrammFehler, , ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Focus moves off the field being edited first, so its Leave handlers note the edit before
    ''' the screen asks whether to take it over.
    ''' </summary>
    Public Overrides Sub OnDataChangeSave()
        Try
            tabControl1.Focus()
            If ZuordnungSC201.Visible Then
                ZuordnungSC201.DataSave()
            ElseIf AutomatenspezifischSC201.Visible Then
                AutomatenspezifischSC201.DataSave()
            ElseIf Allgemein1.Visible Then
                Allgemein1.DataSave()
            ElseIf Sperrzeiten1.Visible Then
                Sperrzeiten1.DataSave()
            End If
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.ProgrammFehler, , ex.Message, ex.StackTrace)
        End Try
    End Sub

    Public Overrides Sub OnPrint()
        Try
            If ZuordnungSC201.Visible Then
                Drucken(ZuordnungSC201.PrintDialog1, ZuordnungSC201.PrintDocument1)
            ElseIf AutomatenspezifischSC201.Visible Then
                Drucken(AutomatenspezifischSC201.PrintDialog1, AutomatenspezifischSC201.PrintDocument1)
            ElseIf Allgemein1.Visible Then
                Drucken(Allgemein1.PrintDialog1, Allgemein1.PrintDocument1)
            ElseIf Sperrzeiten1.Visible Then
                Drucken(Sperrzeiten1.PrintDialog1, Sperrzeiten1.PrintDocument1)
            Else
                KeineSeite()
            End If
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.ProgrammFehler, "DruckFehler", ex.Message, ex.StackTrace)
        End Try
    End Sub

    Public Overrides Sub OnDataShow()
        Try
            If ZuordnungSC201.Visible Then
                Vorschau(ZuordnungSC201.PrintPreviewDialog1, ZuordnungSC201.PrintDocument1)
            ElseIf AutomatenspezifischSC201.Visible Then
                Vorschau(AutomatenspezifischSC201.PrintPreviewDialog1, AutomatenspezifischSC201.PrintDocument1)
            ElseIf Allgemein1.Visible Then
                Vorschau(Allgemein1.PrintPreviewDialog1, Allgemein1.PrintDocument1)
            ElseIf Sperrzeiten1.Visible Then
                Vorschau(Sperrzeiten1.PrintPreviewDialog1, Sperrzeiten1.PrintDocument1)
            Else
                KeineSeite()
            End If
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.ProgrammFehler, , ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' The machine settings of the SC20 have no Excel export.
    ''' </summary>
    Public Overrides Sub OnDataExport()
        Try
            If ZuordnungSC201.Visible Then
                ZuordnungSC201.ExportOnExcel()
            ElseIf Allgemein1.Visible Then
                Allgemein1.ExportOnExcel()
            ElseIf Sperrzeiten1.Visible Then
                Sperrzeiten1.ExportOnExcel()
            Else
                KeineSeite()
            End If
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
    ''' The expert mode shows every chute of the assignment.
    ''' </summary>
    Public Overrides Sub OnMode()
        Try
            Dim Modus As New Modus
            If Modus.ShowDialog = DialogResult.OK Then SeiteLesen()
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.ProgrammFehler, , ex.Message, ex.StackTrace)
        End Try
    End Sub

End Class
