Partial Class Zuordnung_BaristaUno
    Inherits System.Windows.Forms.UserControl

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich. Das Bearbeiten mit
    'dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Zuordnung_BaristaUno))
        Me.TabControl3 = New System.Windows.Forms.TabControl
        Me.Zuordnung = New System.Windows.Forms.TabPage
        Me.fraSchacht = New System.Windows.Forms.GroupBox
        Me.fraProdukte = New System.Windows.Forms.GroupBox
        Me.fraZuwahl = New System.Windows.Forms.GroupBox
        Me.Preise = New System.Windows.Forms.TabPage
        Me.optPreisliste1 = New System.Windows.Forms.RadioButton
        Me.optPreisliste2 = New System.Windows.Forms.RadioButton
        Me.optPreisB = New System.Windows.Forms.RadioButton
        Me.optPreisA = New System.Windows.Forms.RadioButton
        Me.Einstellungen = New System.Windows.Forms.TabPage
        Me.gbxAnwahl = New System.Windows.Forms.GroupBox
        Me.Preisanzeige16 = New ModulLantario.Preisanzeige
        Me.Preisanzeige15 = New ModulLantario.Preisanzeige
        Me.txtWahl8 = New System.Windows.Forms.TextBox
        Me.Preisanzeige13 = New ModulLantario.Preisanzeige
        Me.txtWahl7 = New System.Windows.Forms.TextBox
        Me.Preisanzeige12 = New ModulLantario.Preisanzeige
        Me.Preisanzeige11 = New ModulLantario.Preisanzeige
        Me.txtWahl6 = New System.Windows.Forms.TextBox
        Me.Preisanzeige10 = New ModulLantario.Preisanzeige
        Me.Preisanzeige9 = New ModulLantario.Preisanzeige
        Me.txtWahl5 = New System.Windows.Forms.TextBox
        Me.Preisanzeige8 = New ModulLantario.Preisanzeige
        Me.Preisanzeige7 = New ModulLantario.Preisanzeige
        Me.txtWahl4 = New System.Windows.Forms.TextBox
        Me.Preisanzeige6 = New ModulLantario.Preisanzeige
        Me.Preisanzeige5 = New ModulLantario.Preisanzeige
        Me.txtWahl3 = New System.Windows.Forms.TextBox
        Me.Preisanzeige4 = New ModulLantario.Preisanzeige
        Me.Preisanzeige3 = New ModulLantario.Preisanzeige
        Me.txtWahl2 = New System.Windows.Forms.TextBox
        Me.Preisanzeige2 = New ModulLantario.Preisanzeige
        Me.Preisanzeige1 = New ModulLantario.Preisanzeige
        Me.Wahleinstellung16 = New ModulLantario.Wahleinstellung
        Me.Wahleinstellung15 = New ModulLantario.Wahleinstellung
        Me.txtWahl1 = New System.Windows.Forms.TextBox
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
        Me.optAnwahl16 = New ModulLantario.Userwahl
        Me.optAnwahl15 = New ModulLantario.Userwahl
        Me.optAnwahl13 = New ModulLantario.Userwahl
        Me.optAnwahl12 = New ModulLantario.Userwahl
        Me.optAnwahl11 = New ModulLantario.Userwahl
        Me.optAnwahl10 = New ModulLantario.Userwahl
        Me.optAnwahl9 = New ModulLantario.Userwahl
        Me.optAnwahl8 = New ModulLantario.Userwahl
        Me.optAnwahl7 = New ModulLantario.Userwahl
        Me.optAnwahl6 = New ModulLantario.Userwahl
        Me.optAnwahl5 = New ModulLantario.Userwahl
        Me.optAnwahl4 = New ModulLantario.Userwahl
        Me.optAnwahl3 = New ModulLantario.Userwahl
        Me.optAnwahl2 = New ModulLantario.Userwahl
        Me.txtDisplay = New System.Windows.Forms.TextBox
        Me.optAnwahl1 = New ModulLantario.Userwahl
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.tt_help = New System.Windows.Forms.ToolTip(Me.components)
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog
        Me.TabControl3.SuspendLayout()
        Me.Zuordnung.SuspendLayout()
        Me.fraSchacht.SuspendLayout()
        Me.Preise.SuspendLayout()
        Me.gbxAnwahl.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl3
        '
        Me.TabControl3.Controls.Add(Me.Zuordnung)
        Me.TabControl3.Controls.Add(Me.Preise)
        Me.TabControl3.Controls.Add(Me.Einstellungen)
        resources.ApplyResources(Me.TabControl3, "TabControl3")
        Me.TabControl3.Name = "TabControl3"
        Me.TabControl3.SelectedIndex = 0
        '
        'Zuordnung
        '
        Me.Zuordnung.BackColor = System.Drawing.Color.Transparent
        Me.Zuordnung.Controls.Add(Me.fraSchacht)
        resources.ApplyResources(Me.Zuordnung, "Zuordnung")
        Me.Zuordnung.Name = "Zuordnung"
        Me.Zuordnung.UseVisualStyleBackColor = True
        '
        'fraSchacht
        '
        Me.fraSchacht.BackColor = System.Drawing.SystemColors.Control
        Me.fraSchacht.Controls.Add(Me.fraProdukte)
        Me.fraSchacht.Controls.Add(Me.fraZuwahl)
        resources.ApplyResources(Me.fraSchacht, "fraSchacht")
        Me.fraSchacht.Name = "fraSchacht"
        Me.fraSchacht.TabStop = False
        '
        'fraProdukte
        '
        resources.ApplyResources(Me.fraProdukte, "fraProdukte")
        Me.fraProdukte.Name = "fraProdukte"
        Me.fraProdukte.TabStop = False
        '
        'fraZuwahl
        '
        resources.ApplyResources(Me.fraZuwahl, "fraZuwahl")
        Me.fraZuwahl.Name = "fraZuwahl"
        Me.fraZuwahl.TabStop = False
        '
        'Preise
        '
        Me.Preise.Controls.Add(Me.optPreisliste1)
        Me.Preise.Controls.Add(Me.optPreisliste2)
        Me.Preise.Controls.Add(Me.optPreisB)
        Me.Preise.Controls.Add(Me.optPreisA)
        resources.ApplyResources(Me.Preise, "Preise")
        Me.Preise.Name = "Preise"
        Me.Preise.UseVisualStyleBackColor = True
        '
        'optPreisliste1
        '
        resources.ApplyResources(Me.optPreisliste1, "optPreisliste1")
        Me.optPreisliste1.Name = "optPreisliste1"
        '
        'optPreisliste2
        '
        resources.ApplyResources(Me.optPreisliste2, "optPreisliste2")
        Me.optPreisliste2.Name = "optPreisliste2"
        '
        'optPreisB
        '
        resources.ApplyResources(Me.optPreisB, "optPreisB")
        Me.optPreisB.Name = "optPreisB"
        '
        'optPreisA
        '
        resources.ApplyResources(Me.optPreisA, "optPreisA")
        Me.optPreisA.Name = "optPreisA"
        '
        'Einstellungen
        '
        Me.Einstellungen.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Einstellungen, "Einstellungen")
        Me.Einstellungen.Name = "Einstellungen"
        Me.Einstellungen.UseVisualStyleBackColor = True
        '
        'gbxAnwahl
        '
        resources.ApplyResources(Me.gbxAnwahl, "gbxAnwahl")
        Me.gbxAnwahl.Controls.Add(Me.Preisanzeige16)
        Me.gbxAnwahl.Controls.Add(Me.Preisanzeige15)
        Me.gbxAnwahl.Controls.Add(Me.txtWahl8)
        Me.gbxAnwahl.Controls.Add(Me.Preisanzeige13)
        Me.gbxAnwahl.Controls.Add(Me.txtWahl7)
        Me.gbxAnwahl.Controls.Add(Me.Preisanzeige12)
        Me.gbxAnwahl.Controls.Add(Me.Preisanzeige11)
        Me.gbxAnwahl.Controls.Add(Me.txtWahl6)
        Me.gbxAnwahl.Controls.Add(Me.Preisanzeige10)
        Me.gbxAnwahl.Controls.Add(Me.Preisanzeige9)
        Me.gbxAnwahl.Controls.Add(Me.txtWahl5)
        Me.gbxAnwahl.Controls.Add(Me.Preisanzeige8)
        Me.gbxAnwahl.Controls.Add(Me.Preisanzeige7)
        Me.gbxAnwahl.Controls.Add(Me.txtWahl4)
        Me.gbxAnwahl.Controls.Add(Me.Preisanzeige6)
        Me.gbxAnwahl.Controls.Add(Me.Preisanzeige5)
        Me.gbxAnwahl.Controls.Add(Me.txtWahl3)
        Me.gbxAnwahl.Controls.Add(Me.Preisanzeige4)
        Me.gbxAnwahl.Controls.Add(Me.Preisanzeige3)
        Me.gbxAnwahl.Controls.Add(Me.txtWahl2)
        Me.gbxAnwahl.Controls.Add(Me.Preisanzeige2)
        Me.gbxAnwahl.Controls.Add(Me.Preisanzeige1)
        Me.gbxAnwahl.Controls.Add(Me.Wahleinstellung16)
        Me.gbxAnwahl.Controls.Add(Me.Wahleinstellung15)
        Me.gbxAnwahl.Controls.Add(Me.txtWahl1)
        Me.gbxAnwahl.Controls.Add(Me.Wahleinstellung13)
        Me.gbxAnwahl.Controls.Add(Me.Wahleinstellung12)
        Me.gbxAnwahl.Controls.Add(Me.Wahleinstellung11)
        Me.gbxAnwahl.Controls.Add(Me.Wahleinstellung10)
        Me.gbxAnwahl.Controls.Add(Me.Wahleinstellung9)
        Me.gbxAnwahl.Controls.Add(Me.Wahleinstellung8)
        Me.gbxAnwahl.Controls.Add(Me.Wahleinstellung7)
        Me.gbxAnwahl.Controls.Add(Me.Wahleinstellung6)
        Me.gbxAnwahl.Controls.Add(Me.Wahleinstellung5)
        Me.gbxAnwahl.Controls.Add(Me.Wahleinstellung4)
        Me.gbxAnwahl.Controls.Add(Me.Wahleinstellung3)
        Me.gbxAnwahl.Controls.Add(Me.Wahleinstellung2)
        Me.gbxAnwahl.Controls.Add(Me.Wahleinstellung1)
        Me.gbxAnwahl.Controls.Add(Me.optAnwahl16)
        Me.gbxAnwahl.Controls.Add(Me.optAnwahl15)
        Me.gbxAnwahl.Controls.Add(Me.optAnwahl13)
        Me.gbxAnwahl.Controls.Add(Me.optAnwahl12)
        Me.gbxAnwahl.Controls.Add(Me.optAnwahl11)
        Me.gbxAnwahl.Controls.Add(Me.optAnwahl10)
        Me.gbxAnwahl.Controls.Add(Me.optAnwahl9)
        Me.gbxAnwahl.Controls.Add(Me.optAnwahl8)
        Me.gbxAnwahl.Controls.Add(Me.optAnwahl7)
        Me.gbxAnwahl.Controls.Add(Me.optAnwahl6)
        Me.gbxAnwahl.Controls.Add(Me.optAnwahl5)
        Me.gbxAnwahl.Controls.Add(Me.optAnwahl4)
        Me.gbxAnwahl.Controls.Add(Me.optAnwahl3)
        Me.gbxAnwahl.Controls.Add(Me.optAnwahl2)
        Me.gbxAnwahl.Controls.Add(Me.txtDisplay)
        Me.gbxAnwahl.Controls.Add(Me.optAnwahl1)
        Me.gbxAnwahl.ForeColor = System.Drawing.Color.Black
        Me.gbxAnwahl.Name = "gbxAnwahl"
        Me.gbxAnwahl.TabStop = False
        '
        'Preisanzeige16
        '
        Me.Preisanzeige16.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Preisanzeige16, "Preisanzeige16")
        Me.Preisanzeige16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Preisanzeige16.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Preisanzeige16.DecimalPlaces = 0
        Me.Preisanzeige16.FontWährung = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Preisanzeige16.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        Me.Preisanzeige16.Name = "Preisanzeige16"
        Me.Preisanzeige16.PreisText = "0"
        Me.Preisanzeige16.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.Preisanzeige16.Währung = "€"
        '
        'Preisanzeige15
        '
        Me.Preisanzeige15.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Preisanzeige15, "Preisanzeige15")
        Me.Preisanzeige15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Preisanzeige15.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Preisanzeige15.DecimalPlaces = 0
        Me.Preisanzeige15.FontWährung = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Preisanzeige15.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        Me.Preisanzeige15.Name = "Preisanzeige15"
        Me.Preisanzeige15.PreisText = "0"
        Me.Preisanzeige15.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.Preisanzeige15.Währung = "€"
        '
        'txtWahl8
        '
        Me.txtWahl8.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtWahl8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtWahl8, "txtWahl8")
        Me.txtWahl8.ForeColor = System.Drawing.Color.White
        Me.txtWahl8.Name = "txtWahl8"
        '
        'Preisanzeige13
        '
        Me.Preisanzeige13.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Preisanzeige13, "Preisanzeige13")
        Me.Preisanzeige13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Preisanzeige13.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Preisanzeige13.DecimalPlaces = 0
        Me.Preisanzeige13.FontWährung = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Preisanzeige13.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        Me.Preisanzeige13.Name = "Preisanzeige13"
        Me.Preisanzeige13.PreisText = "0"
        Me.Preisanzeige13.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.Preisanzeige13.Währung = "€"
        '
        'txtWahl7
        '
        Me.txtWahl7.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtWahl7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtWahl7, "txtWahl7")
        Me.txtWahl7.ForeColor = System.Drawing.Color.White
        Me.txtWahl7.Name = "txtWahl7"
        '
        'Preisanzeige12
        '
        Me.Preisanzeige12.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Preisanzeige12, "Preisanzeige12")
        Me.Preisanzeige12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Preisanzeige12.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Preisanzeige12.DecimalPlaces = 0
        Me.Preisanzeige12.FontWährung = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Preisanzeige12.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        Me.Preisanzeige12.Name = "Preisanzeige12"
        Me.Preisanzeige12.PreisText = "0"
        Me.Preisanzeige12.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.Preisanzeige12.Währung = "€"
        '
        'Preisanzeige11
        '
        Me.Preisanzeige11.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Preisanzeige11, "Preisanzeige11")
        Me.Preisanzeige11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Preisanzeige11.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Preisanzeige11.DecimalPlaces = 0
        Me.Preisanzeige11.FontWährung = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Preisanzeige11.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        Me.Preisanzeige11.Name = "Preisanzeige11"
        Me.Preisanzeige11.PreisText = "0"
        Me.Preisanzeige11.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.Preisanzeige11.Währung = "€"
        '
        'txtWahl6
        '
        Me.txtWahl6.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtWahl6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtWahl6, "txtWahl6")
        Me.txtWahl6.ForeColor = System.Drawing.Color.White
        Me.txtWahl6.Name = "txtWahl6"
        '
        'Preisanzeige10
        '
        Me.Preisanzeige10.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Preisanzeige10, "Preisanzeige10")
        Me.Preisanzeige10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Preisanzeige10.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Preisanzeige10.DecimalPlaces = 0
        Me.Preisanzeige10.FontWährung = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Preisanzeige10.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        Me.Preisanzeige10.Name = "Preisanzeige10"
        Me.Preisanzeige10.PreisText = "0"
        Me.Preisanzeige10.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.Preisanzeige10.Währung = "€"
        '
        'Preisanzeige9
        '
        Me.Preisanzeige9.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Preisanzeige9, "Preisanzeige9")
        Me.Preisanzeige9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Preisanzeige9.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Preisanzeige9.DecimalPlaces = 0
        Me.Preisanzeige9.FontWährung = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Preisanzeige9.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        Me.Preisanzeige9.Name = "Preisanzeige9"
        Me.Preisanzeige9.PreisText = "0"
        Me.Preisanzeige9.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.Preisanzeige9.Währung = "€"
        '
        'txtWahl5
        '
        Me.txtWahl5.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtWahl5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtWahl5, "txtWahl5")
        Me.txtWahl5.ForeColor = System.Drawing.Color.White
        Me.txtWahl5.Name = "txtWahl5"
        '
        'Preisanzeige8
        '
        Me.Preisanzeige8.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Preisanzeige8, "Preisanzeige8")
        Me.Preisanzeige8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Preisanzeige8.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Preisanzeige8.DecimalPlaces = 0
        Me.Preisanzeige8.FontWährung = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Preisanzeige8.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        Me.Preisanzeige8.Name = "Preisanzeige8"
        Me.Preisanzeige8.PreisText = "0"
        Me.Preisanzeige8.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.Preisanzeige8.Währung = "€"
        '
        'Preisanzeige7
        '
        Me.Preisanzeige7.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Preisanzeige7, "Preisanzeige7")
        Me.Preisanzeige7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Preisanzeige7.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Preisanzeige7.DecimalPlaces = 0
        Me.Preisanzeige7.FontWährung = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Preisanzeige7.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        Me.Preisanzeige7.Name = "Preisanzeige7"
        Me.Preisanzeige7.PreisText = "0"
        Me.Preisanzeige7.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.Preisanzeige7.Währung = "€"
        '
        'txtWahl4
        '
        Me.txtWahl4.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtWahl4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtWahl4, "txtWahl4")
        Me.txtWahl4.ForeColor = System.Drawing.Color.White
        Me.txtWahl4.Name = "txtWahl4"
        '
        'Preisanzeige6
        '
        Me.Preisanzeige6.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Preisanzeige6, "Preisanzeige6")
        Me.Preisanzeige6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Preisanzeige6.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Preisanzeige6.DecimalPlaces = 0
        Me.Preisanzeige6.FontWährung = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Preisanzeige6.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        Me.Preisanzeige6.Name = "Preisanzeige6"
        Me.Preisanzeige6.PreisText = "0"
        Me.Preisanzeige6.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.Preisanzeige6.Währung = "€"
        '
        'Preisanzeige5
        '
        Me.Preisanzeige5.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Preisanzeige5, "Preisanzeige5")
        Me.Preisanzeige5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Preisanzeige5.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Preisanzeige5.DecimalPlaces = 0
        Me.Preisanzeige5.FontWährung = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Preisanzeige5.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        Me.Preisanzeige5.Name = "Preisanzeige5"
        Me.Preisanzeige5.PreisText = "0"
        Me.Preisanzeige5.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.Preisanzeige5.Währung = "€"
        '
        'txtWahl3
        '
        Me.txtWahl3.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtWahl3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtWahl3, "txtWahl3")
        Me.txtWahl3.ForeColor = System.Drawing.Color.White
        Me.txtWahl3.Name = "txtWahl3"
        '
        'Preisanzeige4
        '
        Me.Preisanzeige4.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Preisanzeige4, "Preisanzeige4")
        Me.Preisanzeige4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Preisanzeige4.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Preisanzeige4.DecimalPlaces = 0
        Me.Preisanzeige4.FontWährung = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Preisanzeige4.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        Me.Preisanzeige4.Name = "Preisanzeige4"
        Me.Preisanzeige4.PreisText = "0"
        Me.Preisanzeige4.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.Preisanzeige4.Währung = "€"
        '
        'Preisanzeige3
        '
        Me.Preisanzeige3.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Preisanzeige3, "Preisanzeige3")
        Me.Preisanzeige3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Preisanzeige3.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Preisanzeige3.DecimalPlaces = 0
        Me.Preisanzeige3.FontWährung = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Preisanzeige3.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        Me.Preisanzeige3.Name = "Preisanzeige3"
        Me.Preisanzeige3.PreisText = "0"
        Me.Preisanzeige3.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.Preisanzeige3.Währung = "€"
        '
        'txtWahl2
        '
        Me.txtWahl2.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtWahl2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtWahl2, "txtWahl2")
        Me.txtWahl2.ForeColor = System.Drawing.Color.White
        Me.txtWahl2.Name = "txtWahl2"
        '
        'Preisanzeige2
        '
        Me.Preisanzeige2.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Preisanzeige2, "Preisanzeige2")
        Me.Preisanzeige2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Preisanzeige2.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Preisanzeige2.DecimalPlaces = 0
        Me.Preisanzeige2.FontWährung = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Preisanzeige2.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        Me.Preisanzeige2.Name = "Preisanzeige2"
        Me.Preisanzeige2.PreisText = "0"
        Me.Preisanzeige2.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.Preisanzeige2.Währung = "€"
        '
        'Preisanzeige1
        '
        Me.Preisanzeige1.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Preisanzeige1, "Preisanzeige1")
        Me.Preisanzeige1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Preisanzeige1.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Preisanzeige1.DecimalPlaces = 0
        Me.Preisanzeige1.FontWährung = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Preisanzeige1.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        Me.Preisanzeige1.Name = "Preisanzeige1"
        Me.Preisanzeige1.PreisText = "0"
        Me.Preisanzeige1.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.Preisanzeige1.Währung = "€"
        '
        'Wahleinstellung16
        '
        Me.Wahleinstellung16.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Wahleinstellung16, "Wahleinstellung16")
        Me.Wahleinstellung16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Wahleinstellung16.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.Wahleinstellung16.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Wahleinstellung16.EvaState = ModulLantario.Wahleinstellung.newEvaState.Eva5_0
        Me.Wahleinstellung16.ForeColor = System.Drawing.Color.Black
        Me.Wahleinstellung16.Name = "Wahleinstellung16"
        Me.Wahleinstellung16.ShowState = ModulLantario.Wahleinstellung.Ausrichtung.BaristaUno
        '
        'Wahleinstellung15
        '
        Me.Wahleinstellung15.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Wahleinstellung15, "Wahleinstellung15")
        Me.Wahleinstellung15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Wahleinstellung15.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.Wahleinstellung15.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Wahleinstellung15.EvaState = ModulLantario.Wahleinstellung.newEvaState.Eva5_0
        Me.Wahleinstellung15.ForeColor = System.Drawing.Color.Black
        Me.Wahleinstellung15.Name = "Wahleinstellung15"
        Me.Wahleinstellung15.ShowState = ModulLantario.Wahleinstellung.Ausrichtung.BaristaUno
        '
        'txtWahl1
        '
        Me.txtWahl1.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtWahl1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtWahl1, "txtWahl1")
        Me.txtWahl1.ForeColor = System.Drawing.Color.White
        Me.txtWahl1.Name = "txtWahl1"
        '
        'Wahleinstellung13
        '
        Me.Wahleinstellung13.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Wahleinstellung13, "Wahleinstellung13")
        Me.Wahleinstellung13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Wahleinstellung13.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.Wahleinstellung13.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Wahleinstellung13.EvaState = ModulLantario.Wahleinstellung.newEvaState.Eva5_0
        Me.Wahleinstellung13.ForeColor = System.Drawing.Color.Black
        Me.Wahleinstellung13.Name = "Wahleinstellung13"
        Me.Wahleinstellung13.ShowState = ModulLantario.Wahleinstellung.Ausrichtung.BaristaUno
        '
        'Wahleinstellung12
        '
        Me.Wahleinstellung12.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Wahleinstellung12, "Wahleinstellung12")
        Me.Wahleinstellung12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Wahleinstellung12.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.Wahleinstellung12.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Wahleinstellung12.EvaState = ModulLantario.Wahleinstellung.newEvaState.Eva5_0
        Me.Wahleinstellung12.ForeColor = System.Drawing.Color.Black
        Me.Wahleinstellung12.Name = "Wahleinstellung12"
        Me.Wahleinstellung12.ShowState = ModulLantario.Wahleinstellung.Ausrichtung.BaristaUno
        '
        'Wahleinstellung11
        '
        Me.Wahleinstellung11.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Wahleinstellung11, "Wahleinstellung11")
        Me.Wahleinstellung11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Wahleinstellung11.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.Wahleinstellung11.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Wahleinstellung11.EvaState = ModulLantario.Wahleinstellung.newEvaState.Eva5_0
        Me.Wahleinstellung11.ForeColor = System.Drawing.Color.Black
        Me.Wahleinstellung11.Name = "Wahleinstellung11"
        Me.Wahleinstellung11.ShowState = ModulLantario.Wahleinstellung.Ausrichtung.BaristaUno
        '
        'Wahleinstellung10
        '
        Me.Wahleinstellung10.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Wahleinstellung10, "Wahleinstellung10")
        Me.Wahleinstellung10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Wahleinstellung10.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.Wahleinstellung10.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Wahleinstellung10.EvaState = ModulLantario.Wahleinstellung.newEvaState.Eva5_0
        Me.Wahleinstellung10.ForeColor = System.Drawing.Color.Black
        Me.Wahleinstellung10.Name = "Wahleinstellung10"
        Me.Wahleinstellung10.ShowState = ModulLantario.Wahleinstellung.Ausrichtung.BaristaUno
        '
        'Wahleinstellung9
        '
        Me.Wahleinstellung9.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Wahleinstellung9, "Wahleinstellung9")
        Me.Wahleinstellung9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Wahleinstellung9.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.Wahleinstellung9.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Wahleinstellung9.EvaState = ModulLantario.Wahleinstellung.newEvaState.Eva5_0
        Me.Wahleinstellung9.ForeColor = System.Drawing.Color.Black
        Me.Wahleinstellung9.Name = "Wahleinstellung9"
        Me.Wahleinstellung9.ShowState = ModulLantario.Wahleinstellung.Ausrichtung.BaristaUno
        '
        'Wahleinstellung8
        '
        Me.Wahleinstellung8.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Wahleinstellung8, "Wahleinstellung8")
        Me.Wahleinstellung8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Wahleinstellung8.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.Wahleinstellung8.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Wahleinstellung8.EvaState = ModulLantario.Wahleinstellung.newEvaState.Eva5_0
        Me.Wahleinstellung8.ForeColor = System.Drawing.Color.Black
        Me.Wahleinstellung8.Name = "Wahleinstellung8"
        Me.Wahleinstellung8.ShowState = ModulLantario.Wahleinstellung.Ausrichtung.BaristaUno
        '
        'Wahleinstellung7
        '
        Me.Wahleinstellung7.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Wahleinstellung7, "Wahleinstellung7")
        Me.Wahleinstellung7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Wahleinstellung7.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.Wahleinstellung7.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Wahleinstellung7.EvaState = ModulLantario.Wahleinstellung.newEvaState.Eva5_0
        Me.Wahleinstellung7.ForeColor = System.Drawing.Color.Black
        Me.Wahleinstellung7.Name = "Wahleinstellung7"
        Me.Wahleinstellung7.ShowState = ModulLantario.Wahleinstellung.Ausrichtung.BaristaUno
        '
        'Wahleinstellung6
        '
        Me.Wahleinstellung6.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Wahleinstellung6, "Wahleinstellung6")
        Me.Wahleinstellung6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Wahleinstellung6.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.Wahleinstellung6.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Wahleinstellung6.EvaState = ModulLantario.Wahleinstellung.newEvaState.Eva5_0
        Me.Wahleinstellung6.ForeColor = System.Drawing.Color.Black
        Me.Wahleinstellung6.Name = "Wahleinstellung6"
        Me.Wahleinstellung6.ShowState = ModulLantario.Wahleinstellung.Ausrichtung.BaristaUno
        '
        'Wahleinstellung5
        '
        Me.Wahleinstellung5.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Wahleinstellung5, "Wahleinstellung5")
        Me.Wahleinstellung5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Wahleinstellung5.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.Wahleinstellung5.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Wahleinstellung5.EvaState = ModulLantario.Wahleinstellung.newEvaState.Eva5_0
        Me.Wahleinstellung5.ForeColor = System.Drawing.Color.Black
        Me.Wahleinstellung5.Name = "Wahleinstellung5"
        Me.Wahleinstellung5.ShowState = ModulLantario.Wahleinstellung.Ausrichtung.BaristaUno
        '
        'Wahleinstellung4
        '
        Me.Wahleinstellung4.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Wahleinstellung4, "Wahleinstellung4")
        Me.Wahleinstellung4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Wahleinstellung4.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.Wahleinstellung4.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Wahleinstellung4.EvaState = ModulLantario.Wahleinstellung.newEvaState.Eva5_0
        Me.Wahleinstellung4.ForeColor = System.Drawing.Color.Black
        Me.Wahleinstellung4.Name = "Wahleinstellung4"
        Me.Wahleinstellung4.ShowState = ModulLantario.Wahleinstellung.Ausrichtung.BaristaUno
        '
        'Wahleinstellung3
        '
        Me.Wahleinstellung3.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Wahleinstellung3, "Wahleinstellung3")
        Me.Wahleinstellung3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Wahleinstellung3.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.Wahleinstellung3.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Wahleinstellung3.EvaState = ModulLantario.Wahleinstellung.newEvaState.Eva5_0
        Me.Wahleinstellung3.ForeColor = System.Drawing.Color.Black
        Me.Wahleinstellung3.Name = "Wahleinstellung3"
        Me.Wahleinstellung3.ShowState = ModulLantario.Wahleinstellung.Ausrichtung.BaristaUno
        '
        'Wahleinstellung2
        '
        Me.Wahleinstellung2.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Wahleinstellung2, "Wahleinstellung2")
        Me.Wahleinstellung2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Wahleinstellung2.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.Wahleinstellung2.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Wahleinstellung2.EvaState = ModulLantario.Wahleinstellung.newEvaState.Eva5_0
        Me.Wahleinstellung2.ForeColor = System.Drawing.Color.Black
        Me.Wahleinstellung2.Name = "Wahleinstellung2"
        Me.Wahleinstellung2.ShowState = ModulLantario.Wahleinstellung.Ausrichtung.BaristaUno
        '
        'Wahleinstellung1
        '
        Me.Wahleinstellung1.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Wahleinstellung1, "Wahleinstellung1")
        Me.Wahleinstellung1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Wahleinstellung1.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.Wahleinstellung1.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Wahleinstellung1.EvaState = ModulLantario.Wahleinstellung.newEvaState.Eva5_0
        Me.Wahleinstellung1.ForeColor = System.Drawing.Color.Black
        Me.Wahleinstellung1.Name = "Wahleinstellung1"
        Me.Wahleinstellung1.ShowState = ModulLantario.Wahleinstellung.Ausrichtung.BaristaUno
        '
        'optAnwahl16
        '
        Me.optAnwahl16.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.optAnwahl16, "optAnwahl16")
        Me.optAnwahl16.Cursor = System.Windows.Forms.Cursors.Hand
        Me.optAnwahl16.Name = "optAnwahl16"
        '
        'optAnwahl15
        '
        Me.optAnwahl15.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.optAnwahl15, "optAnwahl15")
        Me.optAnwahl15.Cursor = System.Windows.Forms.Cursors.Hand
        Me.optAnwahl15.Name = "optAnwahl15"
        '
        'optAnwahl13
        '
        Me.optAnwahl13.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.optAnwahl13, "optAnwahl13")
        Me.optAnwahl13.Cursor = System.Windows.Forms.Cursors.Hand
        Me.optAnwahl13.Name = "optAnwahl13"
        '
        'optAnwahl12
        '
        Me.optAnwahl12.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.optAnwahl12, "optAnwahl12")
        Me.optAnwahl12.Cursor = System.Windows.Forms.Cursors.Hand
        Me.optAnwahl12.Name = "optAnwahl12"
        '
        'optAnwahl11
        '
        Me.optAnwahl11.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.optAnwahl11, "optAnwahl11")
        Me.optAnwahl11.Cursor = System.Windows.Forms.Cursors.Hand
        Me.optAnwahl11.Name = "optAnwahl11"
        '
        'optAnwahl10
        '
        Me.optAnwahl10.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.optAnwahl10, "optAnwahl10")
        Me.optAnwahl10.Cursor = System.Windows.Forms.Cursors.Hand
        Me.optAnwahl10.Name = "optAnwahl10"
        '
        'optAnwahl9
        '
        Me.optAnwahl9.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.optAnwahl9, "optAnwahl9")
        Me.optAnwahl9.Cursor = System.Windows.Forms.Cursors.Hand
        Me.optAnwahl9.Name = "optAnwahl9"
        '
        'optAnwahl8
        '
        Me.optAnwahl8.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.optAnwahl8, "optAnwahl8")
        Me.optAnwahl8.Cursor = System.Windows.Forms.Cursors.Hand
        Me.optAnwahl8.Name = "optAnwahl8"
        '
        'optAnwahl7
        '
        Me.optAnwahl7.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.optAnwahl7, "optAnwahl7")
        Me.optAnwahl7.Cursor = System.Windows.Forms.Cursors.Hand
        Me.optAnwahl7.Name = "optAnwahl7"
        '
        'optAnwahl6
        '
        Me.optAnwahl6.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.optAnwahl6, "optAnwahl6")
        Me.optAnwahl6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.optAnwahl6.Name = "optAnwahl6"
        '
        'optAnwahl5
        '
        Me.optAnwahl5.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.optAnwahl5, "optAnwahl5")
        Me.optAnwahl5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.optAnwahl5.Name = "optAnwahl5"
        '
        'optAnwahl4
        '
        Me.optAnwahl4.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.optAnwahl4, "optAnwahl4")
        Me.optAnwahl4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.optAnwahl4.Name = "optAnwahl4"
        '
        'optAnwahl3
        '
        Me.optAnwahl3.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.optAnwahl3, "optAnwahl3")
        Me.optAnwahl3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.optAnwahl3.Name = "optAnwahl3"
        '
        'optAnwahl2
        '
        Me.optAnwahl2.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.optAnwahl2, "optAnwahl2")
        Me.optAnwahl2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.optAnwahl2.Name = "optAnwahl2"
        '
        'txtDisplay
        '
        Me.txtDisplay.BackColor = System.Drawing.Color.MediumBlue
        resources.ApplyResources(Me.txtDisplay, "txtDisplay")
        Me.txtDisplay.ForeColor = System.Drawing.Color.White
        Me.txtDisplay.Name = "txtDisplay"
        Me.txtDisplay.ReadOnly = True
        '
        'optAnwahl1
        '
        Me.optAnwahl1.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.optAnwahl1, "optAnwahl1")
        Me.optAnwahl1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.optAnwahl1.Name = "optAnwahl1"
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.DefaultExt = "xls"
        resources.ApplyResources(Me.SaveFileDialog1, "SaveFileDialog1")
        '
        'PrintPreviewDialog1
        '
        resources.ApplyResources(Me.PrintPreviewDialog1, "PrintPreviewDialog1")
        Me.PrintPreviewDialog1.Document = Me.PrintDocument1
        Me.PrintPreviewDialog1.Name = "PrintPreviewDialog1"
        '
        'PrintDocument1
        '
        Me.PrintDocument1.DocumentName = "Zuordnung_BaristaUno"
        '
        'PrintDialog1
        '
        Me.PrintDialog1.Document = Me.PrintDocument1
        '
        'Zuordnung_BaristaUno
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.gbxAnwahl)
        Me.Controls.Add(Me.TabControl3)
        Me.Name = "Zuordnung_BaristaUno"
        Me.TabControl3.ResumeLayout(False)
        Me.Zuordnung.ResumeLayout(False)
        Me.fraSchacht.ResumeLayout(False)
        Me.Preise.ResumeLayout(False)
        Me.gbxAnwahl.ResumeLayout(False)
        Me.gbxAnwahl.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
