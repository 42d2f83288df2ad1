Partial Class Zuordnung_BaristaUno
    Inherits System.Windows.Forms.UserControl

    Friend WithEvents TabControl3 As System.Windows.Forms.TabControl
    Friend WithEvents Zuordnung As System.Windows.Forms.TabPage
    Friend WithEvents fraSchacht As System.Windows.Forms.GroupBox
    Friend WithEvents fraProdukte As System.Windows.Forms.GroupBox
    Friend WithEvents fraZuwahl As System.Windows.Forms.GroupBox
    Friend WithEvents Preise As System.Windows.Forms.TabPage
    Friend WithEvents optPreisliste1 As System.Windows.Forms.RadioButton
    Friend WithEvents optPreisliste2 As System.Windows.Forms.RadioButton
    Friend WithEvents optPreisB As System.Windows.Forms.RadioButton
    Friend WithEvents optPreisA As System.Windows.Forms.RadioButton
    Friend WithEvents Einstellungen As System.Windows.Forms.TabPage
    Friend WithEvents gbxAnwahl As System.Windows.Forms.GroupBox
    Friend WithEvents Preisanzeige2 As ModulLantario.Preisanzeige
    Friend WithEvents Preisanzeige1 As ModulLantario.Preisanzeige
    Friend WithEvents Wahleinstellung16 As Global.ModulLantario.Wahleinstellung
    Friend WithEvents Wahleinstellung15 As Global.ModulLantario.Wahleinstellung
    Friend WithEvents Wahleinstellung13 As Global.ModulLantario.Wahleinstellung
    Friend WithEvents Wahleinstellung12 As Global.ModulLantario.Wahleinstellung
    Friend WithEvents Wahleinstellung11 As Global.ModulLantario.Wahleinstellung
    Friend WithEvents Wahleinstellung10 As Global.ModulLantario.Wahleinstellung
    Friend WithEvents Wahleinstellung9 As Global.ModulLantario.Wahleinstellung
    Friend WithEvents Wahleinstellung8 As Global.ModulLantario.Wahleinstellung
    Friend WithEvents Wahleinstellung7 As Global.ModulLantario.Wahleinstellung
    Friend WithEvents Wahleinstellung6 As Global.ModulLantario.Wahleinstellung
    Friend WithEvents Wahleinstellung5 As Global.ModulLantario.Wahleinstellung
    Friend WithEvents Wahleinstellung4 As Global.ModulLantario.Wahleinstellung
    Friend WithEvents Wahleinstellung3 As Global.ModulLantario.Wahleinstellung
    Friend WithEvents Wahleinstellung2 As Global.ModulLantario.Wahleinstellung
    Friend WithEvents Wahleinstellung1 As Global.ModulLantario.Wahleinstellung
    Friend WithEvents optAnwahl16 As Global.ModulLantario.Userwahl
    Friend WithEvents optAnwahl15 As Global.ModulLantario.Userwahl
    Friend WithEvents optAnwahl13 As Global.ModulLantario.Userwahl
    Friend WithEvents optAnwahl12 As Global.ModulLantario.Userwahl
    Friend WithEvents optAnwahl11 As Global.ModulLantario.Userwahl
    Friend WithEvents optAnwahl10 As Global.ModulLantario.Userwahl
    Friend WithEvents optAnwahl9 As Global.ModulLantario.Userwahl
    Friend WithEvents optAnwahl8 As Global.ModulLantario.Userwahl
    Friend WithEvents optAnwahl7 As Global.ModulLantario.Userwahl
    Friend WithEvents optAnwahl6 As Global.ModulLantario.Userwahl
    Friend WithEvents optAnwahl5 As Global.ModulLantario.Userwahl
    Friend WithEvents optAnwahl4 As Global.ModulLantario.Userwahl
End Class
