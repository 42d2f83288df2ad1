''' <summary>
''' Dialog of the SC20 machine types: the selection assignment on its own page, the machine,
''' general and lock-period settings under Installation. The screens take their data set through
''' getDataObj when they are shown; the frame's actions go to the screen shown.
''' </summary>
Partial Public Class SC20
    Inherits Automatendialog

    Public Sub New()
        MyBase.New()
        strPasswort = GetSetting("AppPasswort", "SectionPasswort", "KeyPasswort", "Lantario")
        InitializeComponent()
        Seiten = {ZuordnungSC201, AutomatenspezifischSC201, Allgemein1, Sperrzeiten1}
        Lesen = {"ZuordnungWerteLesen", "AutomatenspezifischWerteLesen", "AllgemeinWerteLesen", "SperrzeitenWerteLesen"}
        ' The machine settings of the SC20 have no Excel export.
        Exportseiten = {ZuordnungSC201, Allgemein1, Sperrzeiten1}
    End Sub

    ''' <summary>
    ''' The assignment hides the chutes not in use before it reads.
    ''' </summary>
    Protected Overrides Sub SeiteLesen()
        If ZuordnungSC201.Visible Then ZuordnungSC201.Schachtausblendung()
        MyBase.SeiteLesen()
    End Sub

    Protected Overrides Function Druckteile() As Object()
        If ZuordnungSC201.Visible Then Return {ZuordnungSC201.PrintDialog1, ZuordnungSC201.PrintPreviewDialog1, ZuordnungSC201.PrintDocument1}
        If AutomatenspezifischSC201.Visible Then Return {AutomatenspezifischSC201.PrintDialog1, AutomatenspezifischSC201.PrintPreviewDialog1, AutomatenspezifischSC201.PrintDocument1}
        If Allgemein1.Visible Then Return {Allgemein1.PrintDialog1, Allgemein1.PrintPreviewDialog1, Allgemein1.PrintDocument1}
        If Sperrzeiten1.Visible Then Return {Sperrzeiten1.PrintDialog1, Sperrzeiten1.PrintPreviewDialog1, Sperrzeiten1.PrintDocument1}
        Return Nothing
    End Function

    ''' <summary>
    ''' The expert mode shows every chute of the assignment.
    ''' </summary>
    Public Overrides Sub OnMode()
        ModusWaehlen()
    End Sub

End Class
