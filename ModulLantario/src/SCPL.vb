''' <summary>
''' Dialog of the combined SC/PL machine types: the SC selections 1 to 25 and the PL selections
''' 31 to 49 on a page each, the machine, general and lock-period settings under Installation.
''' The screens take their data set through getDataObj when they are shown; the frame's actions
''' go to the screen shown.
''' </summary>
Partial Public Class SCPL
    Inherits Automatendialog

    Public Sub New()
        MyBase.New()
        strPasswort = GetSetting("AppPasswort", "SectionPasswort", "KeyPasswort", "Lantario")
        InitializeComponent()
        Seiten = {ZuordnungSC1, ZuordnungPL_Kombi1, AutomatenspezifischPL1001, Allgemein1, Sperrzeiten1}
        Lesen = {"ZuordnungWerteLesen", "ZuordnungWerteLesen", "AutomatenspezifischWerteLesen", "AllgemeinWerteLesen", "SperrzeitenWerteLesen"}
        Exportseiten = Seiten
    End Sub

    ''' <summary>
    ''' The SC assignment hides the chutes not in use before it reads.
    ''' </summary>
    Protected Overrides Sub SeiteLesen()
        If ZuordnungSC1.Visible Then ZuordnungSC1.Schachtausblendung()
        MyBase.SeiteLesen()
    End Sub

    Protected Overrides Function Druckteile() As Object()
        If ZuordnungSC1.Visible Then Return {ZuordnungSC1.PrintDialog1, ZuordnungSC1.PrintPreviewDialog1, ZuordnungSC1.PrintDocument1}
        If ZuordnungPL_Kombi1.Visible Then Return {ZuordnungPL_Kombi1.PrintDialog1, ZuordnungPL_Kombi1.PrintPreviewDialog1, ZuordnungPL_Kombi1.PrintDocument1}
        If AutomatenspezifischPL1001.Visible Then Return {AutomatenspezifischPL1001.PrintDialog1, AutomatenspezifischPL1001.PrintPreviewDialog1, AutomatenspezifischPL1001.PrintDocument1}
        If Allgemein1.Visible Then Return {Allgemein1.PrintDialog1, Allgemein1.PrintPreviewDialog1, Allgemein1.PrintDocument1}
        If Sperrzeiten1.Visible Then Return {Sperrzeiten1.PrintDialog1, Sperrzeiten1.PrintPreviewDialog1, Sperrzeiten1.PrintDocument1}
        Return Nothing
    End Function

    ''' <summary>
    ''' The expert mode shows every chute of the SC assignment.
    ''' </summary>
    Public Overrides Sub OnMode()
        ModusWaehlen()
    End Sub

End Class
