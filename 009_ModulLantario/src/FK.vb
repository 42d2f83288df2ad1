Imports FehlerMeldung

''' <summary>
''' Dialog of the FK machine types: the twelve selections with their chutes on their own page, the
''' machine (cooling, E60 options), general and lock-period settings under Installation. The screens
''' take their data set through getDataObj when they are shown; the frame's actions go to the
''' screen shown.
''' </summary>
Partial Public Class FK
    Inherits BasisModul.BasisDialog

    Public Sub New()
        MyBase.New()
        ProjektStart = True
        ExcelpfadKonfiguration = GetSetting("AppExcel", "SectionExcel", "KeyExcelKonfiguration", _
            Environment.ExpandEnvironmentVariables("%userprofile%") & "\Eigene Dateien")
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' The screen shown reads the data set again (after Default or a receive).
    ''' </summary>
    Private Sub SeiteLesen()
        If ZuordnungFK1.Visible Then
            ZuordnungFK1.ZuordnungWerteLesen()
        ElseIf AutomatenspezifischFSSUE1.Visible Then
            AutomatenspezifischFSSUE1.AutomatenspezifischWerteLesen()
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
            If ZuordnungFK1.Visible Then
                ZuordnungFK1.DataSave()
            ElseIf AutomatenspezifischFSSUE1.Visible Then
                AutomatenspezifischFSSUE1.DataSave()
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
            If ZuordnungFK1.Visible Then
                Drucken(ZuordnungFK1.PrintDialog1, ZuordnungFK1.PrintDocument1)
            ElseIf AutomatenspezifischFSSUE1.Visible Then
                Drucken(AutomatenspezifischFSSUE1.PrintDialog1, AutomatenspezifischFSSUE1.PrintDocument1)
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
            If ZuordnungFK1.Visible Then
                Vorschau(ZuordnungFK1.PrintPreviewDialog1, ZuordnungFK1.PrintDocument1)
            ElseIf AutomatenspezifischFSSUE1.Visible Then
                Vorschau(AutomatenspezifischFSSUE1.PrintPreviewDialog1, AutomatenspezifischFSSUE1.PrintDocument1)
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
    ''' The selection assignment of the FK has no Excel export.
    ''' </summary>
    Public Overrides Sub OnDataExport()
        Try
            If AutomatenspezifischFSSUE1.Visible Then
                AutomatenspezifischFSSUE1.ExportOnExcel()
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

End Class
