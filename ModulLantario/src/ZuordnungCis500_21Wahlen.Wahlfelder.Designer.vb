Partial Class ZuordnungCis500_21Wahlen
    Inherits System.Windows.Forms.UserControl

    Friend WithEvents txtWahl12 As System.Windows.Forms.TextBox
    Friend WithEvents optWahl12 As Anwahl.UserControl1
    Friend WithEvents pnlAnwahl5 As System.Windows.Forms.Panel
    Friend WithEvents txtWahl9 As System.Windows.Forms.TextBox
    Friend WithEvents optWahl9 As Anwahl.UserControl1
    Friend WithEvents picSelect5 As System.Windows.Forms.PictureBox
    Friend WithEvents txtWahl10 As System.Windows.Forms.TextBox
    Friend WithEvents optWahl10 As Anwahl.UserControl1
    Friend WithEvents pnlAnwahl4 As System.Windows.Forms.Panel
    Friend WithEvents txtWahl7 As System.Windows.Forms.TextBox
    Friend WithEvents optWahl7 As Anwahl.UserControl1
    Friend WithEvents picSelect4 As System.Windows.Forms.PictureBox
    Friend WithEvents txtWahl8 As System.Windows.Forms.TextBox
    Friend WithEvents optWahl8 As Anwahl.UserControl1
    Friend WithEvents pnlAnwahl3 As System.Windows.Forms.Panel
    Friend WithEvents txtWahl5 As System.Windows.Forms.TextBox
    Friend WithEvents optWahl5 As Anwahl.UserControl1
    Friend WithEvents picSelect3 As System.Windows.Forms.PictureBox
    Friend WithEvents txtWahl6 As System.Windows.Forms.TextBox
    Friend WithEvents optWahl6 As Anwahl.UserControl1
    Friend WithEvents pnlAnwahl2 As System.Windows.Forms.Panel
    Friend WithEvents txtWahl3 As System.Windows.Forms.TextBox
    Friend WithEvents optWahl3 As Anwahl.UserControl1
    Friend WithEvents picSelect2 As System.Windows.Forms.PictureBox
    Friend WithEvents txtWahl4 As System.Windows.Forms.TextBox
    Friend WithEvents optWahl4 As Anwahl.UserControl1
    Friend WithEvents pnlAnwahl1 As System.Windows.Forms.Panel
    Friend WithEvents txtWahl1 As System.Windows.Forms.TextBox
    Friend WithEvents optWahl1 As Anwahl.UserControl1
    Friend WithEvents picSelect1 As System.Windows.Forms.PictureBox
    Friend WithEvents txtWahl2 As System.Windows.Forms.TextBox
    Friend WithEvents optWahl2 As Anwahl.UserControl1
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Public WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Public WithEvents PrintPreviewDialog1 As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents optPreisliste1 As System.Windows.Forms.RadioButton
    Friend WithEvents optPreisliste2 As System.Windows.Forms.RadioButton
    Friend WithEvents Becherpreis As ModulLantario.Preisanzeige
    Friend WithEvents Preisanzeige1 As ModulLantario.Preisanzeige
    Friend WithEvents Wahleinstellung1 As ModulLantario.Wahleinstellung
    Friend WithEvents Preisanzeige21 As ModulLantario.Preisanzeige
    Friend WithEvents Wahleinstellung21 As ModulLantario.Wahleinstellung
    Friend WithEvents Preisanzeige20 As ModulLantario.Preisanzeige
    Friend WithEvents Wahleinstellung20 As ModulLantario.Wahleinstellung

End Class
