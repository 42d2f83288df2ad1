Partial Class zuordnung_dratera
    Inherits System.Windows.Forms.UserControl

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(zuordnung_dratera))
        Me.TabControl3 = New System.Windows.Forms.TabControl
        Me.Zuordnung = New System.Windows.Forms.TabPage
        Me.fraSchacht = New System.Windows.Forms.GroupBox
        Me.fraProdukte = New System.Windows.Forms.GroupBox
        Me.chkUm1 = New System.Windows.Forms.CheckBox
        Me.fraZuwahl = New System.Windows.Forms.GroupBox
        Me.Preise = New System.Windows.Forms.TabPage
        Me.optPreisliste1 = New System.Windows.Forms.RadioButton
        Me.optPreisliste2 = New System.Windows.Forms.RadioButton
        Me.pnlPreise = New System.Windows.Forms.Panel
        Me.Preisanzeige16 = New ModulLantario.Preisanzeige
        Me.Preisanzeige15 = New ModulLantario.Preisanzeige
        Me.Preisanzeige14 = New ModulLantario.Preisanzeige
        Me.Preisanzeige13 = New ModulLantario.Preisanzeige
        Me.Preisanzeige12 = New ModulLantario.Preisanzeige
        Me.Preisanzeige11 = New ModulLantario.Preisanzeige
        Me.Preisanzeige10 = New ModulLantario.Preisanzeige
        Me.Preisanzeige9 = New ModulLantario.Preisanzeige
        Me.Preisanzeige8 = New ModulLantario.Preisanzeige
        Me.Preisanzeige7 = New ModulLantario.Preisanzeige
        Me.Preisanzeige6 = New ModulLantario.Preisanzeige
        Me.Preisanzeige5 = New ModulLantario.Preisanzeige
        Me.Preisanzeige4 = New ModulLantario.Preisanzeige
        Me.Preisanzeige3 = New ModulLantario.Preisanzeige
        Me.Preisanzeige2 = New ModulLantario.Preisanzeige
        Me.Preisanzeige1 = New ModulLantario.Preisanzeige
        Me.optPreisB = New System.Windows.Forms.RadioButton
        Me.optPreisA = New System.Windows.Forms.RadioButton
        Me.pnlBecher = New System.Windows.Forms.Panel
        Me.Becherpreis = New ModulLantario.Preisanzeige
        Me.Label1 = New System.Windows.Forms.Label
        Me.Einstellungen = New System.Windows.Forms.TabPage
        Me.Wahleinstellung16 = New ModulLantario.Wahleinstellung
        Me.Wahleinstellung15 = New ModulLantario.Wahleinstellung
        Me.Wahleinstellung14 = New ModulLantario.Wahleinstellung
        Me.Wahleinstellung13 = New ModulLantario.Wahleinstellung
        Me.Wahleinstellung12 = New ModulLantario.Wahleinstellung
        Me.Wahleinstellung11 = New ModulLantario.Wahleinstellung
        Me.Wahleinstellung10 = New ModulLantario.Wahleinstellung
        Me.Wahleinstellung9 = New ModulLantario.Wahleinstellung
        Me.Wahleinstellung8 = New ModulLantario.Wahleinstellung
        Me.Wahleinstellung7 = New ModulLantario.Wahleinstellung
        Me.Wahleinstellung6 = New ModulLantario.Wahleinstellung
        Me.Wahleinstellung5 = New ModulLantario.Wahleinstellung
        Me.Wahleinstellung4 = New ModulLantario.Wahleinstellung
        Me.Wahleinstellung3 = New ModulLantario.Wahleinstellung
        Me.Wahleinstellung2 = New ModulLantario.Wahleinstellung
        Me.Wahleinstellung1 = New ModulLantario.Wahleinstellung
        Me.gbxAnwahl = New System.Windows.Forms.GroupBox
        Me.Panel16 = New System.Windows.Forms.Panel
        Me.txtWahl15 = New System.Windows.Forms.TextBox
        Me.Panel15 = New System.Windows.Forms.Panel
        Me.txtWahl14 = New System.Windows.Forms.TextBox
        Me.Panel14 = New System.Windows.Forms.Panel
        Me.txtWahl13 = New System.Windows.Forms.TextBox
        Me.Panel13 = New System.Windows.Forms.Panel
        Me.txtWahl12 = New System.Windows.Forms.TextBox
        Me.Panel12 = New System.Windows.Forms.Panel
        Me.txtWahl11 = New System.Windows.Forms.TextBox
        Me.Panel11 = New System.Windows.Forms.Panel
        Me.txtWahl10 = New System.Windows.Forms.TextBox
        Me.Panel10 = New System.Windows.Forms.Panel
        Me.txtWahl9 = New System.Windows.Forms.TextBox
        Me.Panel9 = New System.Windows.Forms.Panel
        Me.txtWahl8 = New System.Windows.Forms.TextBox
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.txtWahl7 = New System.Windows.Forms.TextBox
        Me.Panel8 = New System.Windows.Forms.Panel
        Me.txtWahl4 = New System.Windows.Forms.TextBox
        Me.Panel7 = New System.Windows.Forms.Panel
        Me.txtWahl5 = New System.Windows.Forms.TextBox
        Me.Panel6 = New System.Windows.Forms.Panel
        Me.txtWahl6 = New System.Windows.Forms.TextBox
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.txtWahl3 = New System.Windows.Forms.TextBox
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.txtWahl16 = New System.Windows.Forms.TextBox
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.txtWahl2 = New System.Windows.Forms.TextBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.txtWahl1 = New System.Windows.Forms.TextBox
        Me.lblAnwahl = New System.Windows.Forms.Label
        Me.optAnwahl17 = New System.Windows.Forms.RadioButton
        Me.txtDisplay = New System.Windows.Forms.TextBox
        Me.optAnwahl1 = New System.Windows.Forms.RadioButton
        Me.optAnwahl2 = New System.Windows.Forms.RadioButton
        Me.optAnwahl10 = New System.Windows.Forms.RadioButton
        Me.optAnwahl16 = New System.Windows.Forms.RadioButton
        Me.optAnwahl12 = New System.Windows.Forms.RadioButton
        Me.optAnwahl6 = New System.Windows.Forms.RadioButton
        Me.optAnwahl13 = New System.Windows.Forms.RadioButton
        Me.optAnwahl15 = New System.Windows.Forms.RadioButton
        Me.optAnwahl14 = New System.Windows.Forms.RadioButton
        Me.optAnwahl3 = New System.Windows.Forms.RadioButton
        Me.optAnwahl9 = New System.Windows.Forms.RadioButton
        Me.optAnwahl11 = New System.Windows.Forms.RadioButton
        Me.optAnwahl8 = New System.Windows.Forms.RadioButton
        Me.optAnwahl5 = New System.Windows.Forms.RadioButton
        Me.optAnwahl4 = New System.Windows.Forms.RadioButton
        Me.optAnwahl7 = New System.Windows.Forms.RadioButton
        Me.rbDummy = New System.Windows.Forms.RadioButton
        Me.tt_help = New System.Windows.Forms.ToolTip(Me.components)
        Me.lblEbene = New System.Windows.Forms.Label
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog
        Me.TabControl3.SuspendLayout()
        Me.Zuordnung.SuspendLayout()
        Me.fraSchacht.SuspendLayout()
        Me.Preise.SuspendLayout()
        Me.pnlPreise.SuspendLayout()
        Me.pnlBecher.SuspendLayout()
        Me.Einstellungen.SuspendLayout()
        Me.gbxAnwahl.SuspendLayout()
        Me.Panel16.SuspendLayout()
        Me.Panel15.SuspendLayout()
        Me.Panel14.SuspendLayout()
        Me.Panel13.SuspendLayout()
        Me.Panel12.SuspendLayout()
        Me.Panel11.SuspendLayout()
        Me.Panel10.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl3
        '
        resources.ApplyResources(Me.TabControl3, "TabControl3")
        Me.TabControl3.Controls.Add(Me.Zuordnung)
        Me.TabControl3.Controls.Add(Me.Preise)
        Me.TabControl3.Controls.Add(Me.Einstellungen)
        Me.TabControl3.Name = "TabControl3"
        Me.TabControl3.SelectedIndex = 0
        Me.tt_help.SetToolTip(Me.TabControl3, resources.GetString("TabControl3.ToolTip"))
        '
        'Zuordnung
        '
        resources.ApplyResources(Me.Zuordnung, "Zuordnung")
        Me.Zuordnung.BackColor = System.Drawing.Color.Transparent
        Me.Zuordnung.Controls.Add(Me.fraSchacht)
        Me.Zuordnung.Name = "Zuordnung"
        Me.tt_help.SetToolTip(Me.Zuordnung, resources.GetString("Zuordnung.ToolTip"))
        Me.Zuordnung.UseVisualStyleBackColor = True
        '
        'fraSchacht
        '
        resources.ApplyResources(Me.fraSchacht, "fraSchacht")
        Me.fraSchacht.BackColor = System.Drawing.SystemColors.Control
        Me.fraSchacht.Controls.Add(Me.fraProdukte)
        Me.fraSchacht.Controls.Add(Me.chkUm1)
        Me.fraSchacht.Controls.Add(Me.fraZuwahl)
        Me.fraSchacht.Name = "fraSchacht"
        Me.fraSchacht.TabStop = False
        Me.tt_help.SetToolTip(Me.fraSchacht, resources.GetString("fraSchacht.ToolTip"))
        '
        'fraProdukte
        '
        resources.ApplyResources(Me.fraProdukte, "fraProdukte")
        Me.fraProdukte.Name = "fraProdukte"
        Me.fraProdukte.TabStop = False
        Me.tt_help.SetToolTip(Me.fraProdukte, resources.GetString("fraProdukte.ToolTip"))
        '
        'chkUm1
        '
        resources.ApplyResources(Me.chkUm1, "chkUm1")
        Me.chkUm1.BackColor = System.Drawing.SystemColors.Control
        Me.chkUm1.Name = "chkUm1"
        Me.tt_help.SetToolTip(Me.chkUm1, resources.GetString("chkUm1.ToolTip"))
        Me.chkUm1.UseVisualStyleBackColor = True
        '
        'fraZuwahl
        '
        resources.ApplyResources(Me.fraZuwahl, "fraZuwahl")
        Me.fraZuwahl.Name = "fraZuwahl"
        Me.fraZuwahl.TabStop = False
        Me.tt_help.SetToolTip(Me.fraZuwahl, resources.GetString("fraZuwahl.ToolTip"))
        '
        'Preise
        '
        resources.ApplyResources(Me.Preise, "Preise")
        Me.Preise.BackColor = System.Drawing.Color.Transparent
        Me.Preise.Controls.Add(Me.optPreisliste1)
        Me.Preise.Controls.Add(Me.optPreisliste2)
        Me.Preise.Controls.Add(Me.pnlPreise)
        Me.Preise.Controls.Add(Me.optPreisB)
        Me.Preise.Controls.Add(Me.optPreisA)
        Me.Preise.Controls.Add(Me.pnlBecher)
        Me.Preise.Name = "Preise"
        Me.tt_help.SetToolTip(Me.Preise, resources.GetString("Preise.ToolTip"))
        Me.Preise.UseVisualStyleBackColor = True
        '
        'optPreisliste1
        '
        resources.ApplyResources(Me.optPreisliste1, "optPreisliste1")
        Me.optPreisliste1.Name = "optPreisliste1"
        Me.tt_help.SetToolTip(Me.optPreisliste1, resources.GetString("optPreisliste1.ToolTip"))
        '
        'optPreisliste2
        '
        resources.ApplyResources(Me.optPreisliste2, "optPreisliste2")
        Me.optPreisliste2.Name = "optPreisliste2"
        Me.tt_help.SetToolTip(Me.optPreisliste2, resources.GetString("optPreisliste2.ToolTip"))
        '
        'pnlPreise
        '
        resources.ApplyResources(Me.pnlPreise, "pnlPreise")
        Me.pnlPreise.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlPreise.Controls.Add(Me.Preisanzeige16)
        Me.pnlPreise.Controls.Add(Me.Preisanzeige15)
        Me.pnlPreise.Controls.Add(Me.Preisanzeige14)
        Me.pnlPreise.Controls.Add(Me.Preisanzeige13)
        Me.pnlPreise.Controls.Add(Me.Preisanzeige12)
        Me.pnlPreise.Controls.Add(Me.Preisanzeige11)
        Me.pnlPreise.Controls.Add(Me.Preisanzeige10)
        Me.pnlPreise.Controls.Add(Me.Preisanzeige9)
        Me.pnlPreise.Controls.Add(Me.Preisanzeige8)
        Me.pnlPreise.Controls.Add(Me.Preisanzeige7)
        Me.pnlPreise.Controls.Add(Me.Preisanzeige6)
        Me.pnlPreise.Controls.Add(Me.Preisanzeige5)
        Me.pnlPreise.Controls.Add(Me.Preisanzeige4)
        Me.pnlPreise.Controls.Add(Me.Preisanzeige3)
        Me.pnlPreise.Controls.Add(Me.Preisanzeige2)
        Me.pnlPreise.Controls.Add(Me.Preisanzeige1)
        Me.pnlPreise.Name = "pnlPreise"
        Me.tt_help.SetToolTip(Me.pnlPreise, resources.GetString("pnlPreise.ToolTip"))
        '
        'Preisanzeige16
        '
        resources.ApplyResources(Me.Preisanzeige16, "Preisanzeige16")
        Me.Preisanzeige16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Preisanzeige16.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Preisanzeige16.DecimalPlaces = 0
        Me.Preisanzeige16.FontWährung = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Preisanzeige16.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        Me.Preisanzeige16.Name = "Preisanzeige16"
        Me.Preisanzeige16.PreisText = "0"
        Me.tt_help.SetToolTip(Me.Preisanzeige16, resources.GetString("Preisanzeige16.ToolTip"))
        Me.Preisanzeige16.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.Preisanzeige16.Währung = "€"
        '
        'Preisanzeige15
        '
        resources.ApplyResources(Me.Preisanzeige15, "Preisanzeige15")
        Me.Preisanzeige15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Preisanzeige15.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Preisanzeige15.DecimalPlaces = 0
        Me.Preisanzeige15.FontWährung = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Preisanzeige15.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        Me.Preisanzeige15.Name = "Preisanzeige15"
        Me.Preisanzeige15.PreisText = "0"
        Me.tt_help.SetToolTip(Me.Preisanzeige15, resources.GetString("Preisanzeige15.ToolTip"))
        Me.Preisanzeige15.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.Preisanzeige15.Währung = "€"
        '
        'Preisanzeige14
        '
        resources.ApplyResources(Me.Preisanzeige14, "Preisanzeige14")
        Me.Preisanzeige14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Preisanzeige14.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Preisanzeige14.DecimalPlaces = 0
        Me.Preisanzeige14.FontWährung = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Preisanzeige14.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        Me.Preisanzeige14.Name = "Preisanzeige14"
        Me.Preisanzeige14.PreisText = "0"
        Me.tt_help.SetToolTip(Me.Preisanzeige14, resources.GetString("Preisanzeige14.ToolTip"))
        Me.Preisanzeige14.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.Preisanzeige14.Währung = "€"
        '
        'Preisanzeige13
        '
        resources.ApplyResources(Me.Preisanzeige13, "Preisanzeige13")
        Me.Preisanzeige13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Preisanzeige13.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Preisanzeige13.DecimalPlaces = 0
        Me.Preisanzeige13.FontWährung = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Preisanzeige13.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        Me.Preisanzeige13.Name = "Preisanzeige13"
        Me.Preisanzeige13.PreisText = "0"
        Me.tt_help.SetToolTip(Me.Preisanzeige13, resources.GetString("Preisanzeige13.ToolTip"))
        Me.Preisanzeige13.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.Preisanzeige13.Währung = "€"
        '
        'Preisanzeige12
        '
        resources.ApplyResources(Me.Preisanzeige12, "Preisanzeige12")
        Me.Preisanzeige12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Preisanzeige12.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Preisanzeige12.DecimalPlaces = 0
        Me.Preisanzeige12.FontWährung = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Preisanzeige12.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        Me.Preisanzeige12.Name = "Preisanzeige12"
        Me.Preisanzeige12.PreisText = "0"
        Me.tt_help.SetToolTip(Me.Preisanzeige12, resources.GetString("Preisanzeige12.ToolTip"))
        Me.Preisanzeige12.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.Preisanzeige12.Währung = "€"
        '
        'Preisanzeige11
        '
        resources.ApplyResources(Me.Preisanzeige11, "Preisanzeige11")
        Me.Preisanzeige11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Preisanzeige11.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Preisanzeige11.DecimalPlaces = 0
        Me.Preisanzeige11.FontWährung = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Preisanzeige11.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        Me.Preisanzeige11.Name = "Preisanzeige11"
        Me.Preisanzeige11.PreisText = "0"
        Me.tt_help.SetToolTip(Me.Preisanzeige11, resources.GetString("Preisanzeige11.ToolTip"))
        Me.Preisanzeige11.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.Preisanzeige11.Währung = "€"
        '
        'Preisanzeige10
        '
        resources.ApplyResources(Me.Preisanzeige10, "Preisanzeige10")
        Me.Preisanzeige10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Preisanzeige10.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Preisanzeige10.DecimalPlaces = 0
        Me.Preisanzeige10.FontWährung = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Preisanzeige10.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        Me.Preisanzeige10.Name = "Preisanzeige10"
        Me.Preisanzeige10.PreisText = "0"
        Me.tt_help.SetToolTip(Me.Preisanzeige10, resources.GetString("Preisanzeige10.ToolTip"))
        Me.Preisanzeige10.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.Preisanzeige10.Währung = "€"
        '
        'Preisanzeige9
        '
        resources.ApplyResources(Me.Preisanzeige9, "Preisanzeige9")
        Me.Preisanzeige9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Preisanzeige9.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Preisanzeige9.DecimalPlaces = 0
        Me.Preisanzeige9.FontWährung = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Preisanzeige9.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        Me.Preisanzeige9.Name = "Preisanzeige9"
        Me.Preisanzeige9.PreisText = "0"
        Me.tt_help.SetToolTip(Me.Preisanzeige9, resources.GetString("Preisanzeige9.ToolTip"))
        Me.Preisanzeige9.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.Preisanzeige9.Währung = "€"
        '
        'Preisanzeige8
        '
        resources.ApplyResources(Me.Preisanzeige8, "Preisanzeige8")
        Me.Preisanzeige8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Preisanzeige8.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Preisanzeige8.DecimalPlaces = 0
        Me.Preisanzeige8.FontWährung = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Preisanzeige8.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        Me.Preisanzeige8.Name = "Preisanzeige8"
        Me.Preisanzeige8.PreisText = "0"
        Me.tt_help.SetToolTip(Me.Preisanzeige8, resources.GetString("Preisanzeige8.ToolTip"))
        Me.Preisanzeige8.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.Preisanzeige8.Währung = "€"
        '
        'Preisanzeige7
        '
        resources.ApplyResources(Me.Preisanzeige7, "Preisanzeige7")
        Me.Preisanzeige7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Preisanzeige7.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Preisanzeige7.DecimalPlaces = 0
        Me.Preisanzeige7.FontWährung = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Preisanzeige7.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        Me.Preisanzeige7.Name = "Preisanzeige7"
        Me.Preisanzeige7.PreisText = "0"
        Me.tt_help.SetToolTip(Me.Preisanzeige7, resources.GetString("Preisanzeige7.ToolTip"))
        Me.Preisanzeige7.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.Preisanzeige7.Währung = "€"
        '
        'Preisanzeige6
        '
        resources.ApplyResources(Me.Preisanzeige6, "Preisanzeige6")
        Me.Preisanzeige6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Preisanzeige6.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Preisanzeige6.DecimalPlaces = 0
        Me.Preisanzeige6.FontWährung = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Preisanzeige6.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        Me.Preisanzeige6.Name = "Preisanzeige6"
        Me.Preisanzeige6.PreisText = "0"
        Me.tt_help.SetToolTip(Me.Preisanzeige6, resources.GetString("Preisanzeige6.ToolTip"))
        Me.Preisanzeige6.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.Preisanzeige6.Währung = "€"
        '
        'Preisanzeige5
        '
        resources.ApplyResources(Me.Preisanzeige5, "Preisanzeige5")
        Me.Preisanzeige5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Preisanzeige5.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Preisanzeige5.DecimalPlaces = 0
        Me.Preisanzeige5.FontWährung = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Preisanzeige5.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        Me.Preisanzeige5.Name = "Preisanzeige5"
        Me.Preisanzeige5.PreisText = "0"
        Me.tt_help.SetToolTip(Me.Preisanzeige5, resources.GetString("Preisanzeige5.ToolTip"))
        Me.Preisanzeige5.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.Preisanzeige5.Währung = "€"
        '
        'Preisanzeige4
        '
        resources.ApplyResources(Me.Preisanzeige4, "Preisanzeige4")
        Me.Preisanzeige4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Preisanzeige4.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Preisanzeige4.DecimalPlaces = 0
        Me.Preisanzeige4.FontWährung = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Preisanzeige4.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        Me.Preisanzeige4.Name = "Preisanzeige4"
        Me.Preisanzeige4.PreisText = "0"
        Me.tt_help.SetToolTip(Me.Preisanzeige4, resources.GetString("Preisanzeige4.ToolTip"))
        Me.Preisanzeige4.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.Preisanzeige4.Währung = "€"
        '
        'Preisanzeige3
        '
        resources.ApplyResources(Me.Preisanzeige3, "Preisanzeige3")
        Me.Preisanzeige3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Preisanzeige3.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Preisanzeige3.DecimalPlaces = 0
        Me.Preisanzeige3.FontWährung = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Preisanzeige3.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        Me.Preisanzeige3.Name = "Preisanzeige3"
        Me.Preisanzeige3.PreisText = "0"
        Me.tt_help.SetToolTip(Me.Preisanzeige3, resources.GetString("Preisanzeige3.ToolTip"))
        Me.Preisanzeige3.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.Preisanzeige3.Währung = "€"
        '
        'Preisanzeige2
        '
        resources.ApplyResources(Me.Preisanzeige2, "Preisanzeige2")
        Me.Preisanzeige2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Preisanzeige2.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Preisanzeige2.DecimalPlaces = 0
        Me.Preisanzeige2.FontWährung = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Preisanzeige2.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        Me.Preisanzeige2.Name = "Preisanzeige2"
        Me.Preisanzeige2.PreisText = "0"
        Me.tt_help.SetToolTip(Me.Preisanzeige2, resources.GetString("Preisanzeige2.ToolTip"))
        Me.Preisanzeige2.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.Preisanzeige2.Währung = "€"
        '
        'Preisanzeige1
        '
        resources.ApplyResources(Me.Preisanzeige1, "Preisanzeige1")
        Me.Preisanzeige1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Preisanzeige1.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Preisanzeige1.DecimalPlaces = 0
        Me.Preisanzeige1.FontWährung = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Preisanzeige1.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        Me.Preisanzeige1.Name = "Preisanzeige1"
        Me.Preisanzeige1.PreisText = "0"
        Me.tt_help.SetToolTip(Me.Preisanzeige1, resources.GetString("Preisanzeige1.ToolTip"))
        Me.Preisanzeige1.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.Preisanzeige1.Währung = "€"
        '
        'optPreisB
        '
        resources.ApplyResources(Me.optPreisB, "optPreisB")
        Me.optPreisB.Name = "optPreisB"
        Me.tt_help.SetToolTip(Me.optPreisB, resources.GetString("optPreisB.ToolTip"))
        '
        'optPreisA
        '
        resources.ApplyResources(Me.optPreisA, "optPreisA")
        Me.optPreisA.Checked = True
        Me.optPreisA.Name = "optPreisA"
        Me.optPreisA.TabStop = True
        Me.tt_help.SetToolTip(Me.optPreisA, resources.GetString("optPreisA.ToolTip"))
        '
        'pnlBecher
        '
        resources.ApplyResources(Me.pnlBecher, "pnlBecher")
        Me.pnlBecher.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlBecher.Controls.Add(Me.Becherpreis)
        Me.pnlBecher.Controls.Add(Me.Label1)
        Me.pnlBecher.Name = "pnlBecher"
        Me.tt_help.SetToolTip(Me.pnlBecher, resources.GetString("pnlBecher.ToolTip"))
        '
        'Becherpreis
        '
        resources.ApplyResources(Me.Becherpreis, "Becherpreis")
        Me.Becherpreis.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Becherpreis.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Becherpreis.DecimalPlaces = 0
        Me.Becherpreis.FontWährung = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Becherpreis.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        Me.Becherpreis.Name = "Becherpreis"
        Me.Becherpreis.PreisText = "0"
        Me.tt_help.SetToolTip(Me.Becherpreis, resources.GetString("Becherpreis.ToolTip"))
        Me.Becherpreis.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.Becherpreis.Währung = "€"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        Me.tt_help.SetToolTip(Me.Label1, resources.GetString("Label1.ToolTip"))
        '
        'Einstellungen
        '
        resources.ApplyResources(Me.Einstellungen, "Einstellungen")
        Me.Einstellungen.BackColor = System.Drawing.Color.Transparent
        Me.Einstellungen.Controls.Add(Me.Wahleinstellung16)
        Me.Einstellungen.Controls.Add(Me.Wahleinstellung15)
        Me.Einstellungen.Controls.Add(Me.Wahleinstellung14)
        Me.Einstellungen.Controls.Add(Me.Wahleinstellung13)
        Me.Einstellungen.Controls.Add(Me.Wahleinstellung12)
        Me.Einstellungen.Controls.Add(Me.Wahleinstellung11)
        Me.Einstellungen.Controls.Add(Me.Wahleinstellung10)
        Me.Einstellungen.Controls.Add(Me.Wahleinstellung9)
        Me.Einstellungen.Controls.Add(Me.Wahleinstellung8)
        Me.Einstellungen.Controls.Add(Me.Wahleinstellung7)
        Me.Einstellungen.Controls.Add(Me.Wahleinstellung6)
        Me.Einstellungen.Controls.Add(Me.Wahleinstellung5)
        Me.Einstellungen.Controls.Add(Me.Wahleinstellung4)
        Me.Einstellungen.Controls.Add(Me.Wahleinstellung3)
        Me.Einstellungen.Controls.Add(Me.Wahleinstellung2)
        Me.Einstellungen.Controls.Add(Me.Wahleinstellung1)
        Me.Einstellungen.Name = "Einstellungen"
        Me.tt_help.SetToolTip(Me.Einstellungen, resources.GetString("Einstellungen.ToolTip"))
        Me.Einstellungen.UseVisualStyleBackColor = True
        '
        'Wahleinstellung16
        '
        resources.ApplyResources(Me.Wahleinstellung16, "Wahleinstellung16")
        Me.Wahleinstellung16.BackColor = System.Drawing.Color.Transparent
        Me.Wahleinstellung16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Wahleinstellung16.CheckState = ModulLantario.Wahleinstellung.CheckStateEnum.Inactive
        Me.Wahleinstellung16.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Wahleinstellung16.EvaState = ModulLantario.Wahleinstellung.newEvaState.Eva5_0
        Me.Wahleinstellung16.Name = "Wahleinstellung16"
        Me.Wahleinstellung16.ShowState = ModulLantario.Wahleinstellung.Ausrichtung.None
        Me.tt_help.SetToolTip(Me.Wahleinstellung16, resources.GetString("Wahleinstellung16.ToolTip"))
        '
        'Wahleinstellung15
        '
        resources.ApplyResources(Me.Wahleinstellung15, "Wahleinstellung15")
        Me.Wahleinstellung15.BackColor = System.Drawing.Color.Transparent
        Me.Wahleinstellung15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Wahleinstellung15.CheckState = ModulLantario.Wahleinstellung.CheckStateEnum.Inactive
        Me.Wahleinstellung15.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Wahleinstellung15.EvaState = ModulLantario.Wahleinstellung.newEvaState.Eva5_0
        Me.Wahleinstellung15.Name = "Wahleinstellung15"
        Me.Wahleinstellung15.ShowState = ModulLantario.Wahleinstellung.Ausrichtung.None
        Me.tt_help.SetToolTip(Me.Wahleinstellung15, resources.GetString("Wahleinstellung15.ToolTip"))
        '
        'Wahleinstellung14
        '
        resources.ApplyResources(Me.Wahleinstellung14, "Wahleinstellung14")
        Me.Wahleinstellung14.BackColor = System.Drawing.Color.Transparent
        Me.Wahleinstellung14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Wahleinstellung14.CheckState = ModulLantario.Wahleinstellung.CheckStateEnum.Inactive
        Me.Wahleinstellung14.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Wahleinstellung14.EvaState = ModulLantario.Wahleinstellung.newEvaState.Eva5_0
        Me.Wahleinstellung14.Name = "Wahleinstellung14"
        Me.Wahleinstellung14.ShowState = ModulLantario.Wahleinstellung.Ausrichtung.None
        Me.tt_help.SetToolTip(Me.Wahleinstellung14, resources.GetString("Wahleinstellung14.ToolTip"))
        '
        'Wahleinstellung13
        '
        resources.ApplyResources(Me.Wahleinstellung13, "Wahleinstellung13")
        Me.Wahleinstellung13.BackColor = System.Drawing.Color.Transparent
        Me.Wahleinstellung13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Wahleinstellung13.CheckState = ModulLantario.Wahleinstellung.CheckStateEnum.Inactive
        Me.Wahleinstellung13.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Wahleinstellung13.EvaState = ModulLantario.Wahleinstellung.newEvaState.Eva5_0
        Me.Wahleinstellung13.Name = "Wahleinstellung13"
        Me.Wahleinstellung13.ShowState = ModulLantario.Wahleinstellung.Ausrichtung.None
        Me.tt_help.SetToolTip(Me.Wahleinstellung13, resources.GetString("Wahleinstellung13.ToolTip"))
        '
        'Wahleinstellung12
        '
        resources.ApplyResources(Me.Wahleinstellung12, "Wahleinstellung12")
        Me.Wahleinstellung12.BackColor = System.Drawing.Color.Transparent
        Me.Wahleinstellung12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Wahleinstellung12.CheckState = ModulLantario.Wahleinstellung.CheckStateEnum.Inactive
        Me.Wahleinstellung12.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Wahleinstellung12.EvaState = ModulLantario.Wahleinstellung.newEvaState.Eva5_0
        Me.Wahleinstellung12.Name = "Wahleinstellung12"
        Me.Wahleinstellung12.ShowState = ModulLantario.Wahleinstellung.Ausrichtung.None
        Me.tt_help.SetToolTip(Me.Wahleinstellung12, resources.GetString("Wahleinstellung12.ToolTip"))
        '
        'Wahleinstellung11
        '
        resources.ApplyResources(Me.Wahleinstellung11, "Wahleinstellung11")
        Me.Wahleinstellung11.BackColor = System.Drawing.Color.Transparent
        Me.Wahleinstellung11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Wahleinstellung11.CheckState = ModulLantario.Wahleinstellung.CheckStateEnum.Inactive
        Me.Wahleinstellung11.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Wahleinstellung11.EvaState = ModulLantario.Wahleinstellung.newEvaState.Eva5_0
        Me.Wahleinstellung11.Name = "Wahleinstellung11"
        Me.Wahleinstellung11.ShowState = ModulLantario.Wahleinstellung.Ausrichtung.None
        Me.tt_help.SetToolTip(Me.Wahleinstellung11, resources.GetString("Wahleinstellung11.ToolTip"))
        '
        'Wahleinstellung10
        '
        resources.ApplyResources(Me.Wahleinstellung10, "Wahleinstellung10")
        Me.Wahleinstellung10.BackColor = System.Drawing.Color.Transparent
        Me.Wahleinstellung10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Wahleinstellung10.CheckState = ModulLantario.Wahleinstellung.CheckStateEnum.Inactive
        Me.Wahleinstellung10.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Wahleinstellung10.EvaState = ModulLantario.Wahleinstellung.newEvaState.Eva5_0
        Me.Wahleinstellung10.Name = "Wahleinstellung10"
        Me.Wahleinstellung10.ShowState = ModulLantario.Wahleinstellung.Ausrichtung.None
        Me.tt_help.SetToolTip(Me.Wahleinstellung10, resources.GetString("Wahleinstellung10.ToolTip"))
        '
        'Wahleinstellung9
        '
        resources.ApplyResources(Me.Wahleinstellung9, "Wahleinstellung9")
        Me.Wahleinstellung9.BackColor = System.Drawing.Color.Transparent
        Me.Wahleinstellung9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Wahleinstellung9.CheckState = ModulLantario.Wahleinstellung.CheckStateEnum.Inactive
        Me.Wahleinstellung9.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Wahleinstellung9.EvaState = ModulLantario.Wahleinstellung.newEvaState.Eva5_0
        Me.Wahleinstellung9.Name = "Wahleinstellung9"
        Me.Wahleinstellung9.ShowState = ModulLantario.Wahleinstellung.Ausrichtung.None
        Me.tt_help.SetToolTip(Me.Wahleinstellung9, resources.GetString("Wahleinstellung9.ToolTip"))
        '
        'Wahleinstellung8
        '
        resources.ApplyResources(Me.Wahleinstellung8, "Wahleinstellung8")
        Me.Wahleinstellung8.BackColor = System.Drawing.Color.Transparent
        Me.Wahleinstellung8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Wahleinstellung8.CheckState = ModulLantario.Wahleinstellung.CheckStateEnum.Inactive
        Me.Wahleinstellung8.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Wahleinstellung8.EvaState = ModulLantario.Wahleinstellung.newEvaState.Eva5_0
        Me.Wahleinstellung8.Name = "Wahleinstellung8"
        Me.Wahleinstellung8.ShowState = ModulLantario.Wahleinstellung.Ausrichtung.None
        Me.tt_help.SetToolTip(Me.Wahleinstellung8, resources.GetString("Wahleinstellung8.ToolTip"))
        '
        'Wahleinstellung7
        '
        resources.ApplyResources(Me.Wahleinstellung7, "Wahleinstellung7")
        Me.Wahleinstellung7.BackColor = System.Drawing.Color.Transparent
        Me.Wahleinstellung7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Wahleinstellung7.CheckState = ModulLantario.Wahleinstellung.CheckStateEnum.Inactive
        Me.Wahleinstellung7.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Wahleinstellung7.EvaState = ModulLantario.Wahleinstellung.newEvaState.Eva5_0
        Me.Wahleinstellung7.Name = "Wahleinstellung7"
        Me.Wahleinstellung7.ShowState = ModulLantario.Wahleinstellung.Ausrichtung.None
        Me.tt_help.SetToolTip(Me.Wahleinstellung7, resources.GetString("Wahleinstellung7.ToolTip"))
        '
        'Wahleinstellung6
        '
        resources.ApplyResources(Me.Wahleinstellung6, "Wahleinstellung6")
        Me.Wahleinstellung6.BackColor = System.Drawing.Color.Transparent
        Me.Wahleinstellung6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Wahleinstellung6.CheckState = ModulLantario.Wahleinstellung.CheckStateEnum.Inactive
        Me.Wahleinstellung6.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Wahleinstellung6.EvaState = ModulLantario.Wahleinstellung.newEvaState.Eva5_0
        Me.Wahleinstellung6.Name = "Wahleinstellung6"
        Me.Wahleinstellung6.ShowState = ModulLantario.Wahleinstellung.Ausrichtung.None
        Me.tt_help.SetToolTip(Me.Wahleinstellung6, resources.GetString("Wahleinstellung6.ToolTip"))
        '
        'Wahleinstellung5
        '
        resources.ApplyResources(Me.Wahleinstellung5, "Wahleinstellung5")
        Me.Wahleinstellung5.BackColor = System.Drawing.Color.Transparent
        Me.Wahleinstellung5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Wahleinstellung5.CheckState = ModulLantario.Wahleinstellung.CheckStateEnum.Inactive
        Me.Wahleinstellung5.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Wahleinstellung5.EvaState = ModulLantario.Wahleinstellung.newEvaState.Eva5_0
        Me.Wahleinstellung5.Name = "Wahleinstellung5"
        Me.Wahleinstellung5.ShowState = ModulLantario.Wahleinstellung.Ausrichtung.None
        Me.tt_help.SetToolTip(Me.Wahleinstellung5, resources.GetString("Wahleinstellung5.ToolTip"))
        '
        'Wahleinstellung4
        '
        resources.ApplyResources(Me.Wahleinstellung4, "Wahleinstellung4")
        Me.Wahleinstellung4.BackColor = System.Drawing.Color.Transparent
        Me.Wahleinstellung4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Wahleinstellung4.CheckState = ModulLantario.Wahleinstellung.CheckStateEnum.Inactive
        Me.Wahleinstellung4.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Wahleinstellung4.EvaState = ModulLantario.Wahleinstellung.newEvaState.Eva5_0
        Me.Wahleinstellung4.Name = "Wahleinstellung4"
        Me.Wahleinstellung4.ShowState = ModulLantario.Wahleinstellung.Ausrichtung.None
        Me.tt_help.SetToolTip(Me.Wahleinstellung4, resources.GetString("Wahleinstellung4.ToolTip"))
        '
        'Wahleinstellung3
        '
        resources.ApplyResources(Me.Wahleinstellung3, "Wahleinstellung3")
        Me.Wahleinstellung3.BackColor = System.Drawing.Color.Transparent
        Me.Wahleinstellung3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Wahleinstellung3.CheckState = ModulLantario.Wahleinstellung.CheckStateEnum.Inactive
        Me.Wahleinstellung3.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Wahleinstellung3.EvaState = ModulLantario.Wahleinstellung.newEvaState.Eva5_0
        Me.Wahleinstellung3.Name = "Wahleinstellung3"
        Me.Wahleinstellung3.ShowState = ModulLantario.Wahleinstellung.Ausrichtung.None
        Me.tt_help.SetToolTip(Me.Wahleinstellung3, resources.GetString("Wahleinstellung3.ToolTip"))
        '
        'Wahleinstellung2
        '
        resources.ApplyResources(Me.Wahleinstellung2, "Wahleinstellung2")
        Me.Wahleinstellung2.BackColor = System.Drawing.Color.Transparent
        Me.Wahleinstellung2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Wahleinstellung2.CheckState = ModulLantario.Wahleinstellung.CheckStateEnum.Inactive
        Me.Wahleinstellung2.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Wahleinstellung2.EvaState = ModulLantario.Wahleinstellung.newEvaState.Eva5_0
        Me.Wahleinstellung2.Name = "Wahleinstellung2"
        Me.Wahleinstellung2.ShowState = ModulLantario.Wahleinstellung.Ausrichtung.None
        Me.tt_help.SetToolTip(Me.Wahleinstellung2, resources.GetString("Wahleinstellung2.ToolTip"))
        '
        'Wahleinstellung1
        '
        resources.ApplyResources(Me.Wahleinstellung1, "Wahleinstellung1")
        Me.Wahleinstellung1.BackColor = System.Drawing.Color.Transparent
        Me.Wahleinstellung1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Wahleinstellung1.CheckState = ModulLantario.Wahleinstellung.CheckStateEnum.Inactive
        Me.Wahleinstellung1.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Wahleinstellung1.EvaState = ModulLantario.Wahleinstellung.newEvaState.Eva5_0
        Me.Wahleinstellung1.Name = "Wahleinstellung1"
        Me.Wahleinstellung1.ShowState = ModulLantario.Wahleinstellung.Ausrichtung.None
        Me.tt_help.SetToolTip(Me.Wahleinstellung1, resources.GetString("Wahleinstellung1.ToolTip"))
        '
        'gbxAnwahl
        '
        resources.ApplyResources(Me.gbxAnwahl, "gbxAnwahl")
        Me.gbxAnwahl.Controls.Add(Me.Panel16)
        Me.gbxAnwahl.Controls.Add(Me.Panel15)
        Me.gbxAnwahl.Controls.Add(Me.Panel14)
        Me.gbxAnwahl.Controls.Add(Me.Panel13)
        Me.gbxAnwahl.Controls.Add(Me.Panel12)
        Me.gbxAnwahl.Controls.Add(Me.Panel11)
        Me.gbxAnwahl.Controls.Add(Me.Panel10)
        Me.gbxAnwahl.Controls.Add(Me.Panel9)
        Me.gbxAnwahl.Controls.Add(Me.Panel5)
        Me.gbxAnwahl.Controls.Add(Me.Panel8)
        Me.gbxAnwahl.Controls.Add(Me.Panel7)
        Me.gbxAnwahl.Controls.Add(Me.Panel6)
        Me.gbxAnwahl.Controls.Add(Me.Panel4)
        Me.gbxAnwahl.Controls.Add(Me.Panel3)
        Me.gbxAnwahl.Controls.Add(Me.Panel2)
        Me.gbxAnwahl.Controls.Add(Me.Panel1)
        Me.gbxAnwahl.Controls.Add(Me.lblAnwahl)
        Me.gbxAnwahl.Controls.Add(Me.optAnwahl17)
        Me.gbxAnwahl.Controls.Add(Me.txtDisplay)
        Me.gbxAnwahl.Controls.Add(Me.optAnwahl1)
        Me.gbxAnwahl.Controls.Add(Me.optAnwahl2)
        Me.gbxAnwahl.Controls.Add(Me.optAnwahl10)
        Me.gbxAnwahl.Controls.Add(Me.optAnwahl16)
        Me.gbxAnwahl.Controls.Add(Me.optAnwahl12)
        Me.gbxAnwahl.Controls.Add(Me.optAnwahl6)
        Me.gbxAnwahl.Controls.Add(Me.optAnwahl13)
        Me.gbxAnwahl.Controls.Add(Me.optAnwahl15)
        Me.gbxAnwahl.Controls.Add(Me.optAnwahl14)
        Me.gbxAnwahl.Controls.Add(Me.optAnwahl3)
        Me.gbxAnwahl.Controls.Add(Me.optAnwahl9)
        Me.gbxAnwahl.Controls.Add(Me.optAnwahl11)
        Me.gbxAnwahl.Controls.Add(Me.optAnwahl8)
        Me.gbxAnwahl.Controls.Add(Me.optAnwahl5)
        Me.gbxAnwahl.Controls.Add(Me.optAnwahl4)
        Me.gbxAnwahl.Controls.Add(Me.optAnwahl7)
        Me.gbxAnwahl.Controls.Add(Me.rbDummy)
        Me.gbxAnwahl.ForeColor = System.Drawing.Color.Transparent
        Me.gbxAnwahl.Name = "gbxAnwahl"
        Me.gbxAnwahl.TabStop = False
        Me.tt_help.SetToolTip(Me.gbxAnwahl, resources.GetString("gbxAnwahl.ToolTip"))
        '
        'Panel16
        '
        resources.ApplyResources(Me.Panel16, "Panel16")
        Me.Panel16.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Panel16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel16.Controls.Add(Me.txtWahl15)
        Me.Panel16.Name = "Panel16"
        Me.tt_help.SetToolTip(Me.Panel16, resources.GetString("Panel16.ToolTip"))
        '
        'txtWahl15
        '
        resources.ApplyResources(Me.txtWahl15, "txtWahl15")
        Me.txtWahl15.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtWahl15.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtWahl15.ForeColor = System.Drawing.Color.Orange
        Me.txtWahl15.Name = "txtWahl15"
        Me.tt_help.SetToolTip(Me.txtWahl15, resources.GetString("txtWahl15.ToolTip"))
        '
        'Panel15
        '
        resources.ApplyResources(Me.Panel15, "Panel15")
        Me.Panel15.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Panel15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel15.Controls.Add(Me.txtWahl14)
        Me.Panel15.Name = "Panel15"
        Me.tt_help.SetToolTip(Me.Panel15, resources.GetString("Panel15.ToolTip"))
        '
        'txtWahl14
        '
        resources.ApplyResources(Me.txtWahl14, "txtWahl14")
        Me.txtWahl14.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtWahl14.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtWahl14.ForeColor = System.Drawing.Color.Orange
        Me.txtWahl14.Name = "txtWahl14"
        Me.tt_help.SetToolTip(Me.txtWahl14, resources.GetString("txtWahl14.ToolTip"))
        '
        'Panel14
        '
        resources.ApplyResources(Me.Panel14, "Panel14")
        Me.Panel14.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Panel14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel14.Controls.Add(Me.txtWahl13)
        Me.Panel14.Name = "Panel14"
        Me.tt_help.SetToolTip(Me.Panel14, resources.GetString("Panel14.ToolTip"))
        '
        'txtWahl13
        '
        resources.ApplyResources(Me.txtWahl13, "txtWahl13")
        Me.txtWahl13.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtWahl13.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtWahl13.ForeColor = System.Drawing.Color.Orange
        Me.txtWahl13.Name = "txtWahl13"
        Me.tt_help.SetToolTip(Me.txtWahl13, resources.GetString("txtWahl13.ToolTip"))
        '
        'Panel13
        '
        resources.ApplyResources(Me.Panel13, "Panel13")
        Me.Panel13.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Panel13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel13.Controls.Add(Me.txtWahl12)
        Me.Panel13.Name = "Panel13"
        Me.tt_help.SetToolTip(Me.Panel13, resources.GetString("Panel13.ToolTip"))
        '
        'txtWahl12
        '
        resources.ApplyResources(Me.txtWahl12, "txtWahl12")
        Me.txtWahl12.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtWahl12.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtWahl12.ForeColor = System.Drawing.Color.Orange
        Me.txtWahl12.Name = "txtWahl12"
        Me.tt_help.SetToolTip(Me.txtWahl12, resources.GetString("txtWahl12.ToolTip"))
        '
        'Panel12
        '
        resources.ApplyResources(Me.Panel12, "Panel12")
        Me.Panel12.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Panel12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel12.Controls.Add(Me.txtWahl11)
        Me.Panel12.Name = "Panel12"
        Me.tt_help.SetToolTip(Me.Panel12, resources.GetString("Panel12.ToolTip"))
        '
        'txtWahl11
        '
        resources.ApplyResources(Me.txtWahl11, "txtWahl11")
        Me.txtWahl11.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtWahl11.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtWahl11.ForeColor = System.Drawing.Color.Orange
        Me.txtWahl11.Name = "txtWahl11"
        Me.tt_help.SetToolTip(Me.txtWahl11, resources.GetString("txtWahl11.ToolTip"))
        '
        'Panel11
        '
        resources.ApplyResources(Me.Panel11, "Panel11")
        Me.Panel11.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Panel11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel11.Controls.Add(Me.txtWahl10)
        Me.Panel11.Name = "Panel11"
        Me.tt_help.SetToolTip(Me.Panel11, resources.GetString("Panel11.ToolTip"))
        '
        'txtWahl10
        '
        resources.ApplyResources(Me.txtWahl10, "txtWahl10")
        Me.txtWahl10.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtWahl10.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtWahl10.ForeColor = System.Drawing.Color.Orange
        Me.txtWahl10.Name = "txtWahl10"
        Me.tt_help.SetToolTip(Me.txtWahl10, resources.GetString("txtWahl10.ToolTip"))
        '
        'Panel10
        '
        resources.ApplyResources(Me.Panel10, "Panel10")
        Me.Panel10.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Panel10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel10.Controls.Add(Me.txtWahl9)
        Me.Panel10.Name = "Panel10"
        Me.tt_help.SetToolTip(Me.Panel10, resources.GetString("Panel10.ToolTip"))
        '
        'txtWahl9
        '
        resources.ApplyResources(Me.txtWahl9, "txtWahl9")
        Me.txtWahl9.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtWahl9.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtWahl9.ForeColor = System.Drawing.Color.Orange
        Me.txtWahl9.Name = "txtWahl9"
        Me.tt_help.SetToolTip(Me.txtWahl9, resources.GetString("txtWahl9.ToolTip"))
        '
        'Panel9
        '
        resources.ApplyResources(Me.Panel9, "Panel9")
        Me.Panel9.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Panel9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel9.Controls.Add(Me.txtWahl8)
        Me.Panel9.Name = "Panel9"
        Me.tt_help.SetToolTip(Me.Panel9, resources.GetString("Panel9.ToolTip"))
        '
        'txtWahl8
        '
        resources.ApplyResources(Me.txtWahl8, "txtWahl8")
        Me.txtWahl8.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtWahl8.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtWahl8.ForeColor = System.Drawing.Color.Orange
        Me.txtWahl8.Name = "txtWahl8"
        Me.tt_help.SetToolTip(Me.txtWahl8, resources.GetString("txtWahl8.ToolTip"))
        '
        'Panel5
        '
        resources.ApplyResources(Me.Panel5, "Panel5")
        Me.Panel5.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel5.Controls.Add(Me.txtWahl7)
        Me.Panel5.Name = "Panel5"
        Me.tt_help.SetToolTip(Me.Panel5, resources.GetString("Panel5.ToolTip"))
        '
        'txtWahl7
        '
        resources.ApplyResources(Me.txtWahl7, "txtWahl7")
        Me.txtWahl7.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtWahl7.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtWahl7.ForeColor = System.Drawing.Color.Orange
        Me.txtWahl7.Name = "txtWahl7"
        Me.tt_help.SetToolTip(Me.txtWahl7, resources.GetString("txtWahl7.ToolTip"))
        '
        'Panel8
        '
        resources.ApplyResources(Me.Panel8, "Panel8")
        Me.Panel8.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Panel8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel8.Controls.Add(Me.txtWahl4)
        Me.Panel8.Name = "Panel8"
        Me.tt_help.SetToolTip(Me.Panel8, resources.GetString("Panel8.ToolTip"))
        '
        'txtWahl4
        '
        resources.ApplyResources(Me.txtWahl4, "txtWahl4")
        Me.txtWahl4.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtWahl4.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtWahl4.ForeColor = System.Drawing.Color.Orange
        Me.txtWahl4.Name = "txtWahl4"
        Me.tt_help.SetToolTip(Me.txtWahl4, resources.GetString("txtWahl4.ToolTip"))
        '
        'Panel7
        '
        resources.ApplyResources(Me.Panel7, "Panel7")
        Me.Panel7.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Panel7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel7.Controls.Add(Me.txtWahl5)
        Me.Panel7.Name = "Panel7"
        Me.tt_help.SetToolTip(Me.Panel7, resources.GetString("Panel7.ToolTip"))
        '
        'txtWahl5
        '
        resources.ApplyResources(Me.txtWahl5, "txtWahl5")
        Me.txtWahl5.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtWahl5.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtWahl5.ForeColor = System.Drawing.Color.Orange
        Me.txtWahl5.Name = "txtWahl5"
        Me.tt_help.SetToolTip(Me.txtWahl5, resources.GetString("txtWahl5.ToolTip"))
        '
        'Panel6
        '
        resources.ApplyResources(Me.Panel6, "Panel6")
        Me.Panel6.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Panel6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel6.Controls.Add(Me.txtWahl6)
        Me.Panel6.Name = "Panel6"
        Me.tt_help.SetToolTip(Me.Panel6, resources.GetString("Panel6.ToolTip"))
        '
        'txtWahl6
        '
        resources.ApplyResources(Me.txtWahl6, "txtWahl6")
        Me.txtWahl6.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtWahl6.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtWahl6.ForeColor = System.Drawing.Color.Orange
        Me.txtWahl6.Name = "txtWahl6"
        Me.tt_help.SetToolTip(Me.txtWahl6, resources.GetString("txtWahl6.ToolTip"))
        '
        'Panel4
        '
        resources.ApplyResources(Me.Panel4, "Panel4")
        Me.Panel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.txtWahl3)
        Me.Panel4.Name = "Panel4"
        Me.tt_help.SetToolTip(Me.Panel4, resources.GetString("Panel4.ToolTip"))
        '
        'txtWahl3
        '
        resources.ApplyResources(Me.txtWahl3, "txtWahl3")
        Me.txtWahl3.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtWahl3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtWahl3.ForeColor = System.Drawing.Color.Orange
        Me.txtWahl3.Name = "txtWahl3"
        Me.tt_help.SetToolTip(Me.txtWahl3, resources.GetString("txtWahl3.ToolTip"))
        '
        'Panel3
        '
        resources.ApplyResources(Me.Panel3, "Panel3")
        Me.Panel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.txtWahl16)
        Me.Panel3.Name = "Panel3"
        Me.tt_help.SetToolTip(Me.Panel3, resources.GetString("Panel3.ToolTip"))
        '
        'txtWahl16
        '
        resources.ApplyResources(Me.txtWahl16, "txtWahl16")
        Me.txtWahl16.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtWahl16.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtWahl16.ForeColor = System.Drawing.Color.Orange
        Me.txtWahl16.Name = "txtWahl16"
        Me.tt_help.SetToolTip(Me.txtWahl16, resources.GetString("txtWahl16.ToolTip"))
        '
        'Panel2
        '
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.txtWahl2)
        Me.Panel2.Name = "Panel2"
        Me.tt_help.SetToolTip(Me.Panel2, resources.GetString("Panel2.ToolTip"))
        '
        'txtWahl2
        '
        resources.ApplyResources(Me.txtWahl2, "txtWahl2")
        Me.txtWahl2.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtWahl2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtWahl2.ForeColor = System.Drawing.Color.Orange
        Me.txtWahl2.Name = "txtWahl2"
        Me.tt_help.SetToolTip(Me.txtWahl2, resources.GetString("txtWahl2.ToolTip"))
        '
        'Panel1
        '
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.txtWahl1)
        Me.Panel1.Name = "Panel1"
        Me.tt_help.SetToolTip(Me.Panel1, resources.GetString("Panel1.ToolTip"))
        '
        'txtWahl1
        '
        resources.ApplyResources(Me.txtWahl1, "txtWahl1")
        Me.txtWahl1.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtWahl1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtWahl1.ForeColor = System.Drawing.Color.Orange
        Me.txtWahl1.Name = "txtWahl1"
        Me.tt_help.SetToolTip(Me.txtWahl1, resources.GetString("txtWahl1.ToolTip"))
        '
        'lblAnwahl
        '
        resources.ApplyResources(Me.lblAnwahl, "lblAnwahl")
        Me.lblAnwahl.BackColor = System.Drawing.Color.Transparent
        Me.lblAnwahl.ForeColor = System.Drawing.Color.Red
        Me.lblAnwahl.Name = "lblAnwahl"
        Me.tt_help.SetToolTip(Me.lblAnwahl, resources.GetString("lblAnwahl.ToolTip"))
        '
        'optAnwahl17
        '
        resources.ApplyResources(Me.optAnwahl17, "optAnwahl17")
        Me.optAnwahl17.BackColor = System.Drawing.Color.Transparent
        Me.optAnwahl17.Name = "optAnwahl17"
        Me.tt_help.SetToolTip(Me.optAnwahl17, resources.GetString("optAnwahl17.ToolTip"))
        Me.optAnwahl17.UseVisualStyleBackColor = False
        '
        'txtDisplay
        '
        resources.ApplyResources(Me.txtDisplay, "txtDisplay")
        Me.txtDisplay.BackColor = System.Drawing.Color.MediumBlue
        Me.txtDisplay.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtDisplay.ForeColor = System.Drawing.Color.White
        Me.txtDisplay.Name = "txtDisplay"
        Me.txtDisplay.ReadOnly = True
        Me.tt_help.SetToolTip(Me.txtDisplay, resources.GetString("txtDisplay.ToolTip"))
        '
        'optAnwahl1
        '
        resources.ApplyResources(Me.optAnwahl1, "optAnwahl1")
        Me.optAnwahl1.BackColor = System.Drawing.Color.Transparent
        Me.optAnwahl1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.optAnwahl1.Name = "optAnwahl1"
        Me.tt_help.SetToolTip(Me.optAnwahl1, resources.GetString("optAnwahl1.ToolTip"))
        Me.optAnwahl1.UseVisualStyleBackColor = False
        '
        'optAnwahl2
        '
        resources.ApplyResources(Me.optAnwahl2, "optAnwahl2")
        Me.optAnwahl2.BackColor = System.Drawing.Color.Transparent
        Me.optAnwahl2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.optAnwahl2.Name = "optAnwahl2"
        Me.tt_help.SetToolTip(Me.optAnwahl2, resources.GetString("optAnwahl2.ToolTip"))
        Me.optAnwahl2.UseVisualStyleBackColor = False
        '
        'optAnwahl10
        '
        resources.ApplyResources(Me.optAnwahl10, "optAnwahl10")
        Me.optAnwahl10.BackColor = System.Drawing.Color.Transparent
        Me.optAnwahl10.Cursor = System.Windows.Forms.Cursors.Hand
        Me.optAnwahl10.Name = "optAnwahl10"
        Me.tt_help.SetToolTip(Me.optAnwahl10, resources.GetString("optAnwahl10.ToolTip"))
        Me.optAnwahl10.UseVisualStyleBackColor = False
        '
        'optAnwahl16
        '
        resources.ApplyResources(Me.optAnwahl16, "optAnwahl16")
        Me.optAnwahl16.BackColor = System.Drawing.Color.Transparent
        Me.optAnwahl16.Cursor = System.Windows.Forms.Cursors.Hand
        Me.optAnwahl16.Name = "optAnwahl16"
        Me.tt_help.SetToolTip(Me.optAnwahl16, resources.GetString("optAnwahl16.ToolTip"))
        Me.optAnwahl16.UseVisualStyleBackColor = False
        '
        'optAnwahl12
        '
        resources.ApplyResources(Me.optAnwahl12, "optAnwahl12")
        Me.optAnwahl12.BackColor = System.Drawing.Color.Transparent
        Me.optAnwahl12.Cursor = System.Windows.Forms.Cursors.Hand
        Me.optAnwahl12.Name = "optAnwahl12"
        Me.tt_help.SetToolTip(Me.optAnwahl12, resources.GetString("optAnwahl12.ToolTip"))
        Me.optAnwahl12.UseVisualStyleBackColor = False
        '
        'optAnwahl6
        '
        resources.ApplyResources(Me.optAnwahl6, "optAnwahl6")
        Me.optAnwahl6.BackColor = System.Drawing.Color.Transparent
        Me.optAnwahl6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.optAnwahl6.Name = "optAnwahl6"
        Me.tt_help.SetToolTip(Me.optAnwahl6, resources.GetString("optAnwahl6.ToolTip"))
        Me.optAnwahl6.UseVisualStyleBackColor = False
        '
        'optAnwahl13
        '
        resources.ApplyResources(Me.optAnwahl13, "optAnwahl13")
        Me.optAnwahl13.BackColor = System.Drawing.Color.Transparent
        Me.optAnwahl13.Cursor = System.Windows.Forms.Cursors.Hand
        Me.optAnwahl13.Name = "optAnwahl13"
        Me.tt_help.SetToolTip(Me.optAnwahl13, resources.GetString("optAnwahl13.ToolTip"))
        Me.optAnwahl13.UseVisualStyleBackColor = False
        '
        'optAnwahl15
        '
        resources.ApplyResources(Me.optAnwahl15, "optAnwahl15")
        Me.optAnwahl15.BackColor = System.Drawing.Color.Transparent
        Me.optAnwahl15.Cursor = System.Windows.Forms.Cursors.Hand
        Me.optAnwahl15.Name = "optAnwahl15"
        Me.tt_help.SetToolTip(Me.optAnwahl15, resources.GetString("optAnwahl15.ToolTip"))
        Me.optAnwahl15.UseVisualStyleBackColor = False
        '
        'optAnwahl14
        '
        resources.ApplyResources(Me.optAnwahl14, "optAnwahl14")
        Me.optAnwahl14.BackColor = System.Drawing.Color.Transparent
        Me.optAnwahl14.Cursor = System.Windows.Forms.Cursors.Hand
        Me.optAnwahl14.Name = "optAnwahl14"
        Me.tt_help.SetToolTip(Me.optAnwahl14, resources.GetString("optAnwahl14.ToolTip"))
        Me.optAnwahl14.UseVisualStyleBackColor = False
        '
        'optAnwahl3
        '
        resources.ApplyResources(Me.optAnwahl3, "optAnwahl3")
        Me.optAnwahl3.BackColor = System.Drawing.Color.Transparent
        Me.optAnwahl3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.optAnwahl3.Name = "optAnwahl3"
        Me.tt_help.SetToolTip(Me.optAnwahl3, resources.GetString("optAnwahl3.ToolTip"))
        Me.optAnwahl3.UseVisualStyleBackColor = False
        '
        'optAnwahl9
        '
        resources.ApplyResources(Me.optAnwahl9, "optAnwahl9")
        Me.optAnwahl9.BackColor = System.Drawing.Color.Transparent
        Me.optAnwahl9.Cursor = System.Windows.Forms.Cursors.Hand
        Me.optAnwahl9.Name = "optAnwahl9"
        Me.tt_help.SetToolTip(Me.optAnwahl9, resources.GetString("optAnwahl9.ToolTip"))
        Me.optAnwahl9.UseVisualStyleBackColor = False
        '
        'optAnwahl11
        '
        resources.ApplyResources(Me.optAnwahl11, "optAnwahl11")
        Me.optAnwahl11.BackColor = System.Drawing.Color.Transparent
        Me.optAnwahl11.Cursor = System.Windows.Forms.Cursors.Hand
        Me.optAnwahl11.Name = "optAnwahl11"
        Me.tt_help.SetToolTip(Me.optAnwahl11, resources.GetString("optAnwahl11.ToolTip"))
        Me.optAnwahl11.UseVisualStyleBackColor = False
        '
        'optAnwahl8
        '
        resources.ApplyResources(Me.optAnwahl8, "optAnwahl8")
        Me.optAnwahl8.BackColor = System.Drawing.Color.Transparent
        Me.optAnwahl8.Cursor = System.Windows.Forms.Cursors.Hand
        Me.optAnwahl8.Name = "optAnwahl8"
        Me.tt_help.SetToolTip(Me.optAnwahl8, resources.GetString("optAnwahl8.ToolTip"))
        Me.optAnwahl8.UseVisualStyleBackColor = False
        '
        'optAnwahl5
        '
        resources.ApplyResources(Me.optAnwahl5, "optAnwahl5")
        Me.optAnwahl5.BackColor = System.Drawing.Color.Transparent
        Me.optAnwahl5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.optAnwahl5.Name = "optAnwahl5"
        Me.tt_help.SetToolTip(Me.optAnwahl5, resources.GetString("optAnwahl5.ToolTip"))
        Me.optAnwahl5.UseVisualStyleBackColor = False
        '
        'optAnwahl4
        '
        resources.ApplyResources(Me.optAnwahl4, "optAnwahl4")
        Me.optAnwahl4.BackColor = System.Drawing.Color.Transparent
        Me.optAnwahl4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.optAnwahl4.Name = "optAnwahl4"
        Me.tt_help.SetToolTip(Me.optAnwahl4, resources.GetString("optAnwahl4.ToolTip"))
        Me.optAnwahl4.UseVisualStyleBackColor = False
        '
        'optAnwahl7
        '
        resources.ApplyResources(Me.optAnwahl7, "optAnwahl7")
        Me.optAnwahl7.BackColor = System.Drawing.Color.Transparent
        Me.optAnwahl7.Cursor = System.Windows.Forms.Cursors.Hand
        Me.optAnwahl7.Name = "optAnwahl7"
        Me.tt_help.SetToolTip(Me.optAnwahl7, resources.GetString("optAnwahl7.ToolTip"))
        Me.optAnwahl7.UseVisualStyleBackColor = False
        '
        'rbDummy
        '
        resources.ApplyResources(Me.rbDummy, "rbDummy")
        Me.rbDummy.BackColor = System.Drawing.Color.Transparent
        Me.rbDummy.Name = "rbDummy"
        Me.tt_help.SetToolTip(Me.rbDummy, resources.GetString("rbDummy.ToolTip"))
        Me.rbDummy.UseVisualStyleBackColor = False
        '
        'lblEbene
        '
        resources.ApplyResources(Me.lblEbene, "lblEbene")
        Me.lblEbene.BackColor = System.Drawing.Color.Black
        Me.lblEbene.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblEbene.ForeColor = System.Drawing.Color.White
        Me.lblEbene.Name = "lblEbene"
        Me.tt_help.SetToolTip(Me.lblEbene, resources.GetString("lblEbene.ToolTip"))
        '
        'PrintPreviewDialog1
        '
        resources.ApplyResources(Me.PrintPreviewDialog1, "PrintPreviewDialog1")
        Me.PrintPreviewDialog1.Document = Me.PrintDocument1
        Me.PrintPreviewDialog1.Name = "PrintPreviewDialog1"
        Me.tt_help.SetToolTip(Me.PrintPreviewDialog1, resources.GetString("PrintPreviewDialog1.ToolTip"))
        '
        'PrintDocument1
        '
        Me.PrintDocument1.DocumentName = "Zuordnung_Dratera"
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.DefaultExt = "xls"
        resources.ApplyResources(Me.SaveFileDialog1, "SaveFileDialog1")
        '
        'PrintDialog1
        '
        Me.PrintDialog1.Document = Me.PrintDocument1
        '
        'zuordnung_dratera
        '
        resources.ApplyResources(Me, "$this")
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Controls.Add(Me.gbxAnwahl)
        Me.Controls.Add(Me.lblEbene)
        Me.Controls.Add(Me.TabControl3)
        Me.Name = "zuordnung_dratera"
        Me.tt_help.SetToolTip(Me, resources.GetString("$this.ToolTip"))
        Me.TabControl3.ResumeLayout(False)
        Me.Zuordnung.ResumeLayout(False)
        Me.fraSchacht.ResumeLayout(False)
        Me.Preise.ResumeLayout(False)
        Me.pnlPreise.ResumeLayout(False)
        Me.pnlBecher.ResumeLayout(False)
        Me.Einstellungen.ResumeLayout(False)
        Me.gbxAnwahl.ResumeLayout(False)
        Me.gbxAnwahl.PerformLayout()
        Me.Panel16.ResumeLayout(False)
        Me.Panel16.PerformLayout()
        Me.Panel15.ResumeLayout(False)
        Me.Panel15.PerformLayout()
        Me.Panel14.ResumeLayout(False)
        Me.Panel14.PerformLayout()
        Me.Panel13.ResumeLayout(False)
        Me.Panel13.PerformLayout()
        Me.Panel12.ResumeLayout(False)
        Me.Panel12.PerformLayout()
        Me.Panel11.ResumeLayout(False)
        Me.Panel11.PerformLayout()
        Me.Panel10.ResumeLayout(False)
        Me.Panel10.PerformLayout()
        Me.Panel9.ResumeLayout(False)
        Me.Panel9.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
