Partial Class ZuordnungCis500_21Wahlen
    Inherits System.Windows.Forms.UserControl

    Friend WithEvents Preisanzeige19 As Preisanzeige
    Friend WithEvents Wahleinstellung19 As Wahleinstellung
    Friend WithEvents Preisanzeige18 As Preisanzeige
    Friend WithEvents Preisanzeige17 As Preisanzeige
    Friend WithEvents Wahleinstellung18 As Wahleinstellung
    Friend WithEvents Wahleinstellung17 As Wahleinstellung
    Friend WithEvents Preisanzeige16 As Preisanzeige
    Friend WithEvents Preisanzeige15 As Preisanzeige
    Friend WithEvents Wahleinstellung16 As Wahleinstellung
    Friend WithEvents Wahleinstellung15 As Wahleinstellung
    Friend WithEvents Preisanzeige14 As Preisanzeige
    Friend WithEvents Preisanzeige13 As Preisanzeige
    Friend WithEvents Wahleinstellung14 As Wahleinstellung
    Friend WithEvents Wahleinstellung13 As Wahleinstellung
    Friend WithEvents Preisanzeige12 As Preisanzeige
    Friend WithEvents Preisanzeige11 As Preisanzeige
    Friend WithEvents Wahleinstellung12 As Wahleinstellung
    Friend WithEvents Wahleinstellung11 As Wahleinstellung
    Friend WithEvents Preisanzeige10 As Preisanzeige
    Friend WithEvents Preisanzeige9 As Preisanzeige
    Friend WithEvents Wahleinstellung10 As Wahleinstellung
    Friend WithEvents Wahleinstellung9 As Wahleinstellung
    Friend WithEvents Preisanzeige8 As Preisanzeige
    Friend WithEvents Preisanzeige7 As Preisanzeige
    Friend WithEvents Wahleinstellung8 As Wahleinstellung
    Friend WithEvents Wahleinstellung7 As Wahleinstellung
    Friend WithEvents Preisanzeige6 As Preisanzeige
    Friend WithEvents Preisanzeige5 As Preisanzeige
    Friend WithEvents Wahleinstellung6 As Wahleinstellung
    Friend WithEvents Wahleinstellung5 As Wahleinstellung
    Friend WithEvents Preisanzeige4 As Preisanzeige
    Friend WithEvents Preisanzeige3 As Preisanzeige
    Friend WithEvents Wahleinstellung4 As Wahleinstellung
End Class
