''' <summary>
''' Dialog of the PL100 machine types: the selection assignment with its card providers on its
''' own page, the machine, general and lock-period settings under Installation. The screens take
''' their data set through getDataObj when they are shown; the frame's actions go to the screen
''' shown.
''' </summary>
Partial Public Class PL100
    Inherits Automatendialog

    Public Sub New()
        MyBase.New()
        strPasswort = GetSetting("AppPasswort", "SectionPasswort", "KeyPasswort", "Lantario")
        InitializeComponent()
        Seiten = {ZuordnungPL1001, AutomatenspezifischPL1001, Allgemein1, Sperrzeiten1}
        Lesen = {"ZuordnungWerteLesen", "AutomatenspezifischWerteLesen", "AllgemeinWerteLesen", "SperrzeitenWerteLesen"}
        Exportseiten = Seiten
    End Sub

    Protected Overrides Function Druckteile() As Object()
        If ZuordnungPL1001.Visible Then Return {ZuordnungPL1001.PrintDialog1, ZuordnungPL1001.PrintPreviewDialog1, ZuordnungPL1001.PrintDocument1}
        If AutomatenspezifischPL1001.Visible Then Return {AutomatenspezifischPL1001.PrintDialog1, AutomatenspezifischPL1001.PrintPreviewDialog1, AutomatenspezifischPL1001.PrintDocument1}
        If Allgemein1.Visible Then Return {Allgemein1.PrintDialog1, Allgemein1.PrintPreviewDialog1, Allgemein1.PrintDocument1}
        If Sperrzeiten1.Visible Then Return {Sperrzeiten1.PrintDialog1, Sperrzeiten1.PrintPreviewDialog1, Sperrzeiten1.PrintDocument1}
        Return Nothing
    End Function

    ''' <summary>
    ''' The expert mode offers youth protection 16 for every selection.
    ''' </summary>
    Public Overrides Sub OnMode()
        ModusWaehlen()
    End Sub

End Class
