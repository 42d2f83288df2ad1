Partial Class AutomatenspezifischSC20
    Inherits System.Windows.Forms.UserControl

    Friend WithEvents optBetreuer7 As System.Windows.Forms.RadioButton
    Friend WithEvents optTechniker7 As System.Windows.Forms.RadioButton
    Friend WithEvents txtPin7 As System.Windows.Forms.TextBox
    Friend WithEvents txtKartennummer7 As System.Windows.Forms.TextBox
    Friend WithEvents txtKarte7 As System.Windows.Forms.TextBox
    Friend WithEvents txtTelefonnummerRZ As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents fraAllgemein As System.Windows.Forms.GroupBox
    Friend WithEvents txtNachkommastellen As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtVersion As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtAutomatentyp As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtVariante As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
End Class
