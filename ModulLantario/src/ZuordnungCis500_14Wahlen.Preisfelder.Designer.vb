Partial Class ZuordnungCis500_14Wahlen
    Inherits System.Windows.Forms.UserControl

    Friend WithEvents lblBecher2 As System.Windows.Forms.Label
    Friend WithEvents pnlBecher1 As System.Windows.Forms.Panel
    Friend WithEvents Becherpreis1 As ModulLantario.Preisanzeige
    Friend WithEvents lblBecher1 As System.Windows.Forms.Label
    Friend WithEvents pnlPreise As System.Windows.Forms.Panel
    Friend WithEvents Preisanzeige14 As ModulLantario.Preisanzeige
    Friend WithEvents Preisanzeige13 As ModulLantario.Preisanzeige
    Friend WithEvents Preisanzeige12 As ModulLantario.Preisanzeige
    Friend WithEvents Preisanzeige11 As ModulLantario.Preisanzeige
    Friend WithEvents Preisanzeige10 As ModulLantario.Preisanzeige
    Friend WithEvents Preisanzeige9 As ModulLantario.Preisanzeige
    Friend WithEvents Preisanzeige8 As ModulLantario.Preisanzeige
    Friend WithEvents Preisanzeige7 As ModulLantario.Preisanzeige
    Friend WithEvents Preisanzeige6 As ModulLantario.Preisanzeige
    Friend WithEvents Preisanzeige5 As ModulLantario.Preisanzeige
    Friend WithEvents Preisanzeige4 As ModulLantario.Preisanzeige
    Friend WithEvents Preisanzeige3 As ModulLantario.Preisanzeige
    Friend WithEvents Preisanzeige2 As ModulLantario.Preisanzeige
    Friend WithEvents Preisanzeige1 As ModulLantario.Preisanzeige
    Friend WithEvents optPreisB As System.Windows.Forms.RadioButton
    Friend WithEvents optPreisA As System.Windows.Forms.RadioButton
    Friend WithEvents Einstellungen As System.Windows.Forms.TabPage
    Friend WithEvents Wahleinstellung14 As ModulLantario.Wahleinstellung
    Friend WithEvents Wahleinstellung13 As ModulLantario.Wahleinstellung
    Friend WithEvents Wahleinstellung12 As ModulLantario.Wahleinstellung
    Friend WithEvents Wahleinstellung11 As ModulLantario.Wahleinstellung
    Friend WithEvents Wahleinstellung10 As ModulLantario.Wahleinstellung
    Friend WithEvents Wahleinstellung9 As ModulLantario.Wahleinstellung
    Friend WithEvents Wahleinstellung8 As ModulLantario.Wahleinstellung
    Friend WithEvents Wahleinstellung7 As ModulLantario.Wahleinstellung
    Friend WithEvents Wahleinstellung6 As ModulLantario.Wahleinstellung
    Friend WithEvents Wahleinstellung5 As ModulLantario.Wahleinstellung
    Friend WithEvents Wahleinstellung4 As ModulLantario.Wahleinstellung
    Friend WithEvents Wahleinstellung3 As ModulLantario.Wahleinstellung
    Friend WithEvents Wahleinstellung2 As ModulLantario.Wahleinstellung
    Friend WithEvents Wahleinstellung1 As ModulLantario.Wahleinstellung
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
End Class
