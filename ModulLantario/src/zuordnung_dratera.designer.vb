<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class zuordnung_dratera
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            ToolTipInfo.Dispose()
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents TabControl3 As System.Windows.Forms.TabControl
    Friend WithEvents Zuordnung As System.Windows.Forms.TabPage
    Friend WithEvents fraSchacht As System.Windows.Forms.GroupBox
    Friend WithEvents fraProdukte As System.Windows.Forms.GroupBox
    Friend WithEvents fraZuwahl As System.Windows.Forms.GroupBox
    Friend WithEvents Preise As System.Windows.Forms.TabPage
    Friend WithEvents pnlPreise As System.Windows.Forms.Panel
    Friend WithEvents optPreisB As System.Windows.Forms.RadioButton
    Friend WithEvents optPreisA As System.Windows.Forms.RadioButton
    Friend WithEvents pnlBecher As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Einstellungen As System.Windows.Forms.TabPage
    Friend WithEvents gbxAnwahl As System.Windows.Forms.GroupBox
    Friend WithEvents lblAnwahl As System.Windows.Forms.Label
    Friend WithEvents txtDisplay As System.Windows.Forms.TextBox
    Friend WithEvents txtWahl10 As System.Windows.Forms.TextBox
    Friend WithEvents txtWahl11 As System.Windows.Forms.TextBox
    Friend WithEvents txtWahl12 As System.Windows.Forms.TextBox
    Friend WithEvents txtWahl1 As System.Windows.Forms.TextBox
    Friend WithEvents txtWahl13 As System.Windows.Forms.TextBox
    Friend WithEvents txtWahl2 As System.Windows.Forms.TextBox
    Friend WithEvents txtWahl14 As System.Windows.Forms.TextBox
    Friend WithEvents txtWahl3 As System.Windows.Forms.TextBox
    Friend WithEvents txtWahl15 As System.Windows.Forms.TextBox
    Friend WithEvents txtWahl4 As System.Windows.Forms.TextBox
    Friend WithEvents txtWahl5 As System.Windows.Forms.TextBox
    Friend WithEvents txtWahl6 As System.Windows.Forms.TextBox
    Friend WithEvents txtWahl7 As System.Windows.Forms.TextBox
    Friend WithEvents txtWahl8 As System.Windows.Forms.TextBox
    Friend WithEvents txtWahl9 As System.Windows.Forms.TextBox
    Friend WithEvents txtWahl16 As System.Windows.Forms.TextBox
    Friend WithEvents rbDummy As System.Windows.Forms.RadioButton
    Friend WithEvents tt_help As System.Windows.Forms.ToolTip
    Friend WithEvents lblEbene As System.Windows.Forms.Label
    Friend WithEvents chkUm1 As System.Windows.Forms.CheckBox
    Friend WithEvents optAnwahl1 As System.Windows.Forms.RadioButton
    Friend WithEvents optAnwahl3 As System.Windows.Forms.RadioButton
    Friend WithEvents optAnwahl5 As System.Windows.Forms.RadioButton
    Friend WithEvents optAnwahl4 As System.Windows.Forms.RadioButton
    Friend WithEvents optAnwahl10 As System.Windows.Forms.RadioButton
    Friend WithEvents optAnwahl6 As System.Windows.Forms.RadioButton
    Friend WithEvents optAnwahl9 As System.Windows.Forms.RadioButton
    Friend WithEvents optAnwahl8 As System.Windows.Forms.RadioButton
    Friend WithEvents optAnwahl7 As System.Windows.Forms.RadioButton
    Friend WithEvents optAnwahl11 As System.Windows.Forms.RadioButton
    Friend WithEvents optAnwahl16 As System.Windows.Forms.RadioButton
    Friend WithEvents optAnwahl12 As System.Windows.Forms.RadioButton
    Friend WithEvents optAnwahl13 As System.Windows.Forms.RadioButton
    Friend WithEvents optAnwahl15 As System.Windows.Forms.RadioButton
    Friend WithEvents optAnwahl14 As System.Windows.Forms.RadioButton
    Friend WithEvents optAnwahl2 As System.Windows.Forms.RadioButton
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel10 As System.Windows.Forms.Panel
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Panel13 As System.Windows.Forms.Panel
    Friend WithEvents Panel12 As System.Windows.Forms.Panel
    Friend WithEvents Panel11 As System.Windows.Forms.Panel
    Friend WithEvents Panel16 As System.Windows.Forms.Panel
    Friend WithEvents Panel15 As System.Windows.Forms.Panel
    Friend WithEvents Panel14 As System.Windows.Forms.Panel
    Friend WithEvents optPreisliste1 As System.Windows.Forms.RadioButton
    Friend WithEvents optPreisliste2 As System.Windows.Forms.RadioButton
    Friend WithEvents Preisanzeige16 As ModulLantario.Preisanzeige
    Friend WithEvents Preisanzeige15 As ModulLantario.Preisanzeige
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
    Friend WithEvents Becherpreis As ModulLantario.Preisanzeige
    Friend WithEvents Wahleinstellung1 As ModulLantario.Wahleinstellung
    Friend WithEvents Wahleinstellung16 As ModulLantario.Wahleinstellung
    Friend WithEvents Wahleinstellung15 As ModulLantario.Wahleinstellung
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
    Friend WithEvents optAnwahl17 As System.Windows.Forms.RadioButton
End Class
