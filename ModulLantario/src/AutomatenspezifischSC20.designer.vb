Partial Public Class AutomatenspezifischSC20
    Inherits System.Windows.Forms.UserControl

    Friend WithEvents optBetreuer5 As System.Windows.Forms.RadioButton
    Friend WithEvents optTechniker5 As System.Windows.Forms.RadioButton
    Friend WithEvents txtPin5 As System.Windows.Forms.TextBox
    Friend WithEvents txtKartennummer5 As System.Windows.Forms.TextBox
    Friend WithEvents txtKarte5 As System.Windows.Forms.TextBox
    Friend WithEvents optBetreuer4 As System.Windows.Forms.RadioButton
    Friend WithEvents optTechniker4 As System.Windows.Forms.RadioButton
    Friend WithEvents txtPin4 As System.Windows.Forms.TextBox
    Friend WithEvents txtKartennummer4 As System.Windows.Forms.TextBox
    Friend WithEvents txtKarte4 As System.Windows.Forms.TextBox
    Friend WithEvents optBetreuer3 As System.Windows.Forms.RadioButton
    Friend WithEvents optTechniker3 As System.Windows.Forms.RadioButton
    Friend WithEvents txtPin3 As System.Windows.Forms.TextBox
    Friend WithEvents txtKartennummer3 As System.Windows.Forms.TextBox
    Friend WithEvents txtKarte3 As System.Windows.Forms.TextBox
    Friend WithEvents optBetreuer2 As System.Windows.Forms.RadioButton
    Friend WithEvents optTechniker2 As System.Windows.Forms.RadioButton
    Friend WithEvents txtPin2 As System.Windows.Forms.TextBox
    Friend WithEvents txtKartennummer2 As System.Windows.Forms.TextBox
    Friend WithEvents txtKarte2 As System.Windows.Forms.TextBox
    Friend WithEvents optBetreuer1 As System.Windows.Forms.RadioButton
    Friend WithEvents optTechniker1 As System.Windows.Forms.RadioButton
    Friend WithEvents txtPin1 As System.Windows.Forms.TextBox
    Friend WithEvents txtKartennummer1 As System.Windows.Forms.TextBox
    Friend WithEvents txtKarte1 As System.Windows.Forms.TextBox
    Friend WithEvents optBetreuer10 As System.Windows.Forms.RadioButton
    Friend WithEvents optTechniker10 As System.Windows.Forms.RadioButton
    Friend WithEvents txtPin10 As System.Windows.Forms.TextBox
    Friend WithEvents txtKartennummer10 As System.Windows.Forms.TextBox
    Friend WithEvents txtKarte10 As System.Windows.Forms.TextBox
    Friend WithEvents optBetreuer9 As System.Windows.Forms.RadioButton
    Friend WithEvents optTechniker9 As System.Windows.Forms.RadioButton
    Friend WithEvents txtPin9 As System.Windows.Forms.TextBox
    Friend WithEvents txtKartennummer9 As System.Windows.Forms.TextBox
    Friend WithEvents txtKarte9 As System.Windows.Forms.TextBox
    Friend WithEvents optBetreuer8 As System.Windows.Forms.RadioButton
    Friend WithEvents optTechniker8 As System.Windows.Forms.RadioButton
    Friend WithEvents txtPin8 As System.Windows.Forms.TextBox
    Friend WithEvents txtKartennummer8 As System.Windows.Forms.TextBox
    Friend WithEvents txtKarte8 As System.Windows.Forms.TextBox
End Class
