''' <summary>
''' Dialog of the FK machine types: the twelve selections with their chutes on their own page, the
''' machine (cooling, E60 options), general and lock-period settings under Installation. The screens
''' take their data set through getDataObj when they are shown; the frame's actions go to the
''' screen shown.
''' </summary>
Partial Public Class FK
    Inherits Automatendialog

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        Seiten = {ZuordnungFK1, AutomatenspezifischFSSUE1, Allgemein1, Sperrzeiten1}
        Lesen = {"ZuordnungWerteLesen", "AutomatenspezifischWerteLesen", "AllgemeinWerteLesen", "SperrzeitenWerteLesen"}
        ' The selection assignment of the FK has no Excel export.
        Exportseiten = {AutomatenspezifischFSSUE1, Allgemein1, Sperrzeiten1}
    End Sub

    Protected Overrides Function Druckteile() As Object()
        If ZuordnungFK1.Visible Then Return {ZuordnungFK1.PrintDialog1, ZuordnungFK1.PrintPreviewDialog1, ZuordnungFK1.PrintDocument1}
        If AutomatenspezifischFSSUE1.Visible Then Return {AutomatenspezifischFSSUE1.PrintDialog1, AutomatenspezifischFSSUE1.PrintPreviewDialog1, AutomatenspezifischFSSUE1.PrintDocument1}
        If Allgemein1.Visible Then Return {Allgemein1.PrintDialog1, Allgemein1.PrintPreviewDialog1, Allgemein1.PrintDocument1}
        If Sperrzeiten1.Visible Then Return {Sperrzeiten1.PrintDialog1, Sperrzeiten1.PrintPreviewDialog1, Sperrzeiten1.PrintDocument1}
        Return Nothing
    End Function

End Class
