Imports FehlerMeldung

''' <summary>
''' Dialog of the combined SC/PL machine types: the SC selections 1 to 25 and the PL selections
''' 31 to 49 on a page each, the machine, general and lock-period settings under Installation.
''' The screens take their data set through getDataObj when they are shown; the frame's actions
''' go to the screen shown.
''' </summary>
Partial Public Class SCPL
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
        If ZuordnungSC1.Visible Then
            ZuordnungSC1.Schachtausblendung()
            ZuordnungSC1.ZuordnungWerteLesen()
        ElseIf ZuordnungPL_Kombi1.Visible Then
            ZuordnungPL_Kombi1.ZuordnungWerteLesen()
        ElseIf AutomatenspezifischPL1001.Visible Then
            AutomatenspezifischPL1001.AutomatenspezifischWerteLesen()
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
            If ZuordnungSC1.Visible Then
                ZuordnungSC1.DataSave()
            ElseIf ZuordnungPL_Kombi1.Visible Then
                ZuordnungPL_Kombi1.DataSave()
            ElseIf AutomatenspezifischPL1001.Visible Then
                AutomatenspezifischPL1001.DataSave()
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
            If ZuordnungSC1.Visible Then
                Drucken(ZuordnungSC1.PrintDialog1, ZuordnungSC1.PrintDocument1)
            ElseIf ZuordnungPL_Kombi1.Visible Then
                Drucken(ZuordnungPL_Kombi1.PrintDialog1, ZuordnungPL_Kombi1.PrintDocument1)
            ElseIf AutomatenspezifischPL1001.Visible Then
                Drucken(AutomatenspezifischPL1001.PrintDialog1, AutomatenspezifischPL1001.PrintDocument1)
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
            If ZuordnungSC1.Visible Then
                Vorschau(ZuordnungSC1.PrintPreviewDialog1, ZuordnungSC1.PrintDocument1)
            ElseIf ZuordnungPL_Kombi1.Visible Then
                Vorschau(ZuordnungPL_Kombi1.PrintPreviewDialog1, ZuordnungPL_Kombi1.PrintDocument1)
            ElseIf AutomatenspezifischPL1001.Visible Then
                Vorschau(AutomatenspezifischPL1001.PrintPreviewDialog1, AutomatenspezifischPL1001.PrintDocument1)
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

    Public Overrides Sub OnDataExport()
        Try
            If ZuordnungSC1.Visible Then
                ZuordnungSC1.ExportOnExcel()
            ElseIf ZuordnungPL_Kombi1.Visible Then
                ZuordnungPL_Kombi1.ExportOnExcel()
            ElseIf AutomatenspezifischPL1001.Visible Then
                AutomatenspezifischPL1001.ExportOnExcel()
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
    ''' The expert mode shows every chute of the SC assignment.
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
