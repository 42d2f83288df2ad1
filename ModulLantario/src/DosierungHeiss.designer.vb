Partial Public Class DosierungHeiss
    Inherits System.Windows.Forms.UserControl

    Private WithEvents NewDiagramm As NordaTra.Diagramm

    Friend WithEvents Label86 As System.Windows.Forms.Label
    Friend WithEvents cboProdukt As System.Windows.Forms.ComboBox
    Friend WithEvents TabMotor As System.Windows.Forms.TabControl
    Friend WithEvents Motoreinstellungen As System.Windows.Forms.TabPage
    Friend WithEvents fraFrischbrüher As System.Windows.Forms.GroupBox
    Friend WithEvents fraVordosierung As System.Windows.Forms.GroupBox
    Friend WithEvents dupVordosierlaufzeit As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents fraVorbrühzeit As System.Windows.Forms.GroupBox
    Friend WithEvents dupVorbrühzeit As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents fraBrühzeit As System.Windows.Forms.GroupBox
    Friend WithEvents dupBrühzeit As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents fraNachblasen As System.Windows.Forms.GroupBox
    Friend WithEvents dupNachblasen As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents fraDruckwert1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents dupDruckwert3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents dupDruckwert2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents dupDruckwert1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents fraAllgemeinExtras As System.Windows.Forms.GroupBox
    Friend WithEvents chkReinigungsspritzer As System.Windows.Forms.CheckBox
    Friend WithEvents chkDoublePress As System.Windows.Forms.CheckBox
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents cboErsatzMotor As System.Windows.Forms.ComboBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents fraExtrasAllgemein As System.Windows.Forms.GroupBox
    Friend WithEvents chkVorspuelen As System.Windows.Forms.CheckBox
    Friend WithEvents dupSchwenkarmwartezeit As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label145 As System.Windows.Forms.Label
    Friend WithEvents fraExtra As System.Windows.Forms.GroupBox
    Friend WithEvents dupExtraProduktZeit2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents dupExtraProduktZeit As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents dupExtraProduktMenge2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents dupExtraProduktMenge As System.Windows.Forms.NumericUpDown
    Friend WithEvents chkZeit As System.Windows.Forms.CheckBox
End Class
