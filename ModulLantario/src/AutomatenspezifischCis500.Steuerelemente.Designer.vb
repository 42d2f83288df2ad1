Option Strict Off
Option Explicit On

Partial Public Class AutomatenspezifischCis500
#Region "Vom Windows Form Designer generierter Code "
    Inherits System.Windows.Forms.UserControl

#Region "Windows Form Designer generated code "
    Friend WithEvents clbSondereinstellungenA As System.Windows.Forms.CheckedListBox
    Friend WithEvents fraZusatz As System.Windows.Forms.GroupBox
    Friend WithEvents clbZusatz As System.Windows.Forms.CheckedListBox
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents fraSpülen As System.Windows.Forms.GroupBox
    Friend WithEvents chkSpülen As System.Windows.Forms.CheckBox
    Friend WithEvents dupSpülzyklus As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents dupSpülzeit As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents fraFilter As System.Windows.Forms.GroupBox
    Friend WithEvents Splitter2 As System.Windows.Forms.Splitter
    Friend WithEvents chkFiltermeldung As System.Windows.Forms.CheckBox
    Friend WithEvents dupFilterzähler As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents dupFilterRück As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents fraService As System.Windows.Forms.GroupBox
    Friend WithEvents dupServiceRück As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents fraSensoren As System.Windows.Forms.GroupBox
    Friend WithEvents Splitter3 As System.Windows.Forms.Splitter
    Friend WithEvents dupServicezähler As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Panel13 As System.Windows.Forms.Panel
    Friend WithEvents dupMaxPortionen As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents dupHeizung1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents pnlVentil As System.Windows.Forms.Panel
    Friend WithEvents clbSensoren1 As System.Windows.Forms.CheckedListBox
    Friend WithEvents clbSensoren2 As System.Windows.Forms.CheckedListBox
    Friend WithEvents fraReinigung As System.Windows.Forms.GroupBox
    Friend WithEvents Splitter4 As System.Windows.Forms.Splitter
    Friend WithEvents dupMaxVerkäufe As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents chkReinigungszwang As System.Windows.Forms.CheckBox
    Friend WithEvents sonderEinstellungD As System.Windows.Forms.TabPage
    Friend WithEvents fraD As System.Windows.Forms.GroupBox
    Friend WithEvents clbSondereinstellungenD As System.Windows.Forms.CheckedListBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents cboZirkulationVorVerkauf As System.Windows.Forms.ComboBox
    Friend WithEvents sonderEinstellungE As System.Windows.Forms.TabPage
    Friend WithEvents fraE As System.Windows.Forms.GroupBox
    Friend WithEvents pnlHeizung1 As System.Windows.Forms.Panel
    Friend WithEvents pnlHeizung2 As System.Windows.Forms.Panel
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents dupHeizung2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents sonderEinstellungF As System.Windows.Forms.TabPage
    Friend WithEvents clbSondereinstellungenE As System.Windows.Forms.CheckedListBox
    Friend WithEvents fraF As System.Windows.Forms.GroupBox
    Friend WithEvents clbSondereinstellungenF As System.Windows.Forms.CheckedListBox
    Friend WithEvents cboZusatz As System.Windows.Forms.ComboBox
    Friend WithEvents cboVariante As System.Windows.Forms.ComboBox
#End Region
#End Region
End Class
