''' <summary>
''' Dialog of the FS/SUE machine types: the motor frames of motor.ini with the price and selection
''' grid on their own page, the machine (cooling, E60 options), general and lock-period settings
''' under Installation. The screens take their data set through getDataObj when they are shown;
''' the frame's actions go to the screen shown.
''' </summary>
Partial Public Class FSSUE
    Inherits Automatendialog

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        Seiten = {ZuordnungFSSUE1, AutomatenspezifischFSSUE1, Allgemein1, Sperrzeiten1}
        Lesen = {"ZuordnungWerteLesen", "AutomatenspezifischWerteLesen", "AllgemeinWerteLesen", "SperrzeitenWerteLesen"}
        ' The motor frames have neither printout nor Excel export.
        Exportseiten = {AutomatenspezifischFSSUE1, Allgemein1, Sperrzeiten1}
    End Sub

    ''' <summary>
    ''' The motor frames show their values again after reading.
    ''' </summary>
    Protected Overrides Sub SeiteLesen()
        MyBase.SeiteLesen()
        If ZuordnungFSSUE1.Visible Then ZuordnungFSSUE1.RefreshValues()
    End Sub

    ''' <summary>
    ''' The motor frames take their edits over through DataCommit, asking first.
    ''' </summary>
    Protected Overrides Sub SeiteSpeichern(ByVal Seite As Object)
        If Seite Is ZuordnungFSSUE1 Then ZuordnungFSSUE1.DataCommit(True) Else MyBase.SeiteSpeichern(Seite)
    End Sub

    Protected Overrides Function Druckteile() As Object()
        If AutomatenspezifischFSSUE1.Visible Then Return {AutomatenspezifischFSSUE1.PrintDialog1, AutomatenspezifischFSSUE1.PrintPreviewDialog1, AutomatenspezifischFSSUE1.PrintDocument1}
        If Allgemein1.Visible Then Return {Allgemein1.PrintDialog1, Allgemein1.PrintPreviewDialog1, Allgemein1.PrintDocument1}
        If Sperrzeiten1.Visible Then Return {Sperrzeiten1.PrintDialog1, Sperrzeiten1.PrintPreviewDialog1, Sperrzeiten1.PrintDocument1}
        Return Nothing
    End Function

End Class
