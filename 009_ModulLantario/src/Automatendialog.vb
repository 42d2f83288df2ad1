''' <summary>
''' What the dialogs SC20, PL100, SCPL, FSSUE and FK do alike with the screen shown: print it,
''' preview it, or ask for a page when none with that action is shown.
''' </summary>
Module Automatendialog

    Sub Drucken(ByVal Dialog As PrintDialog, ByVal Dokument As Printing.PrintDocument)
        If Dialog.ShowDialog() = DialogResult.OK Then
            Dokument.DefaultPageSettings.Landscape = False
            Dokument.Print()
        End If
    End Sub

    Sub Vorschau(ByVal Dialog As PrintPreviewDialog, ByVal Dokument As Printing.PrintDocument)
        Dokument.DefaultPageSettings.Landscape = False
        Dialog.ShowDialog()
    End Sub

    Sub KeineSeite()
        If CountryCode = "Deutsch" Then
            MyMsg("Zuerst eine Registerkarte auswählen!", MsgBoxStyle.Information)
        ElseIf CountryCode = "Englisch" Then
            MyMsg("First choose a register card!", MsgBoxStyle.Information)
        End If
    End Sub

End Module
