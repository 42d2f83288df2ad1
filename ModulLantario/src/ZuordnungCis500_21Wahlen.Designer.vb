Partial Class ZuordnungCis500_21Wahlen
    Inherits System.Windows.Forms.UserControl

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ZuordnungCis500_21Wahlen))
        Me.TabControl3 = New System.Windows.Forms.TabControl()
        Me.Zuordnung = New System.Windows.Forms.TabPage()
        Me.fraSchacht = New System.Windows.Forms.GroupBox()
        Me.fraProdukte = New System.Windows.Forms.GroupBox()
        Me.fraZuwahl = New System.Windows.Forms.GroupBox()
        Me.Preise = New System.Windows.Forms.TabPage()
        Me.optPreisliste1 = New System.Windows.Forms.RadioButton()
        Me.optPreisliste2 = New System.Windows.Forms.RadioButton()
        Me.pnlBecher = New System.Windows.Forms.Panel()
        Me.Becherpreis = New Preisanzeige()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.optPreisB = New System.Windows.Forms.RadioButton()
        Me.optPreisA = New System.Windows.Forms.RadioButton()
        Me.Einstellungen = New System.Windows.Forms.TabPage()
        Me.fraAnwahlgesamt = New System.Windows.Forms.GroupBox()
        Me.lblEbene = New System.Windows.Forms.Label()
        Me.chkUm1 = New System.Windows.Forms.CheckBox()
        Me.txtDisplay = New System.Windows.Forms.TextBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.pnlAlleAnwahlen = New System.Windows.Forms.Panel()
        Me.pnlAnwahl12 = New System.Windows.Forms.Panel()
        Me.Preisanzeige21 = New Preisanzeige()
        Me.Wahleinstellung21 = New Wahleinstellung()
        Me.txtWahl21 = New System.Windows.Forms.TextBox()
        Me.optWahl23 = New Anwahl.UserControl1()
        Me.picSelect12 = New System.Windows.Forms.PictureBox()
        Me.optWahl24 = New Anwahl.UserControl1()
        Me.pnlAnwahl11 = New System.Windows.Forms.Panel()
        Me.Preisanzeige20 = New Preisanzeige()
        Me.Wahleinstellung20 = New Wahleinstellung()
        Me.txtWahl20 = New System.Windows.Forms.TextBox()
        Me.optWahl21 = New Anwahl.UserControl1()
        Me.picSelect11 = New System.Windows.Forms.PictureBox()
        Me.optWahl22 = New Anwahl.UserControl1()
        Me.pnlAnwahl10 = New System.Windows.Forms.Panel()
        Me.Preisanzeige19 = New Preisanzeige()
        Me.Wahleinstellung19 = New Wahleinstellung()
        Me.txtWahl19 = New System.Windows.Forms.TextBox()
        Me.optWahl19 = New Anwahl.UserControl1()
        Me.picSelect10 = New System.Windows.Forms.PictureBox()
        Me.optWahl20 = New Anwahl.UserControl1()
        Me.pnlAnwahl9 = New System.Windows.Forms.Panel()
        Me.Preisanzeige18 = New Preisanzeige()
        Me.Preisanzeige17 = New Preisanzeige()
        Me.Wahleinstellung18 = New Wahleinstellung()
        Me.Wahleinstellung17 = New Wahleinstellung()
        Me.txtWahl17 = New System.Windows.Forms.TextBox()
        Me.optWahl17 = New Anwahl.UserControl1()
        Me.picSelect9 = New System.Windows.Forms.PictureBox()
        Me.txtWahl18 = New System.Windows.Forms.TextBox()
        Me.optWahl18 = New Anwahl.UserControl1()
        Me.pnlAnwahl8 = New System.Windows.Forms.Panel()
        Me.Preisanzeige16 = New Preisanzeige()
        Me.Preisanzeige15 = New Preisanzeige()
        Me.Wahleinstellung16 = New Wahleinstellung()
        Me.Wahleinstellung15 = New Wahleinstellung()
        Me.txtWahl15 = New System.Windows.Forms.TextBox()
        Me.optWahl15 = New Anwahl.UserControl1()
        Me.picSelect8 = New System.Windows.Forms.PictureBox()
        Me.txtWahl16 = New System.Windows.Forms.TextBox()
        Me.optWahl16 = New Anwahl.UserControl1()
        Me.pnlAnwahl7 = New System.Windows.Forms.Panel()
        Me.Preisanzeige14 = New Preisanzeige()
        Me.Preisanzeige13 = New Preisanzeige()
        Me.Wahleinstellung14 = New Wahleinstellung()
        Me.Wahleinstellung13 = New Wahleinstellung()
        Me.txtWahl13 = New System.Windows.Forms.TextBox()
        Me.optWahl13 = New Anwahl.UserControl1()
        Me.picSelect7 = New System.Windows.Forms.PictureBox()
        Me.txtWahl14 = New System.Windows.Forms.TextBox()
        Me.optWahl14 = New Anwahl.UserControl1()
        Me.pnlAnwahl6 = New System.Windows.Forms.Panel()
        Me.Preisanzeige12 = New Preisanzeige()
        Me.Preisanzeige11 = New Preisanzeige()
        Me.Wahleinstellung12 = New Wahleinstellung()
        Me.Wahleinstellung11 = New Wahleinstellung()
        Me.txtWahl11 = New System.Windows.Forms.TextBox()
        Me.optWahl11 = New Anwahl.UserControl1()
        Me.picSelect6 = New System.Windows.Forms.PictureBox()
        Me.txtWahl12 = New System.Windows.Forms.TextBox()
        Me.optWahl12 = New Anwahl.UserControl1()
        Me.pnlAnwahl5 = New System.Windows.Forms.Panel()
        Me.Preisanzeige10 = New Preisanzeige()
        Me.Preisanzeige9 = New Preisanzeige()
        Me.Wahleinstellung10 = New Wahleinstellung()
        Me.Wahleinstellung9 = New Wahleinstellung()
        Me.txtWahl9 = New System.Windows.Forms.TextBox()
        Me.optWahl9 = New Anwahl.UserControl1()
        Me.picSelect5 = New System.Windows.Forms.PictureBox()
        Me.txtWahl10 = New System.Windows.Forms.TextBox()
        Me.optWahl10 = New Anwahl.UserControl1()
        Me.pnlAnwahl4 = New System.Windows.Forms.Panel()
        Me.Preisanzeige8 = New Preisanzeige()
        Me.Preisanzeige7 = New Preisanzeige()
        Me.Wahleinstellung8 = New Wahleinstellung()
        Me.Wahleinstellung7 = New Wahleinstellung()
        Me.txtWahl7 = New System.Windows.Forms.TextBox()
        Me.optWahl7 = New Anwahl.UserControl1()
        Me.picSelect4 = New System.Windows.Forms.PictureBox()
        Me.txtWahl8 = New System.Windows.Forms.TextBox()
        Me.optWahl8 = New Anwahl.UserControl1()
        Me.pnlAnwahl3 = New System.Windows.Forms.Panel()
        Me.Preisanzeige6 = New Preisanzeige()
        Me.Preisanzeige5 = New Preisanzeige()
        Me.Wahleinstellung6 = New Wahleinstellung()
        Me.Wahleinstellung5 = New Wahleinstellung()
        Me.txtWahl5 = New System.Windows.Forms.TextBox()
        Me.optWahl5 = New Anwahl.UserControl1()
        Me.picSelect3 = New System.Windows.Forms.PictureBox()
        Me.txtWahl6 = New System.Windows.Forms.TextBox()
        Me.optWahl6 = New Anwahl.UserControl1()
        Me.pnlAnwahl2 = New System.Windows.Forms.Panel()
        Me.Preisanzeige4 = New Preisanzeige()
        Me.Preisanzeige3 = New Preisanzeige()
        Me.Wahleinstellung4 = New Wahleinstellung()
        Me.Wahleinstellung3 = New Wahleinstellung()
        Me.txtWahl3 = New System.Windows.Forms.TextBox()
        Me.optWahl3 = New Anwahl.UserControl1()
        Me.picSelect2 = New System.Windows.Forms.PictureBox()
        Me.txtWahl4 = New System.Windows.Forms.TextBox()
        Me.optWahl4 = New Anwahl.UserControl1()
        Me.pnlAnwahl1 = New System.Windows.Forms.Panel()
        Me.Preisanzeige2 = New Preisanzeige()
        Me.Wahleinstellung2 = New Wahleinstellung()
        Me.Preisanzeige1 = New Preisanzeige()
        Me.Wahleinstellung1 = New Wahleinstellung()
        Me.txtWahl1 = New System.Windows.Forms.TextBox()
        Me.optWahl1 = New Anwahl.UserControl1()
        Me.picSelect1 = New System.Windows.Forms.PictureBox()
        Me.txtWahl2 = New System.Windows.Forms.TextBox()
        Me.optWahl2 = New Anwahl.UserControl1()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.TabControl3.SuspendLayout()
        Me.Zuordnung.SuspendLayout()
        Me.fraSchacht.SuspendLayout()
        Me.Preise.SuspendLayout()
        Me.pnlBecher.SuspendLayout()
        Me.fraAnwahlgesamt.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlAlleAnwahlen.SuspendLayout()
        Me.pnlAnwahl12.SuspendLayout()
        CType(Me.picSelect12, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlAnwahl11.SuspendLayout()
        CType(Me.picSelect11, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlAnwahl10.SuspendLayout()
        CType(Me.picSelect10, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlAnwahl9.SuspendLayout()
        CType(Me.picSelect9, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlAnwahl8.SuspendLayout()
        CType(Me.picSelect8, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlAnwahl7.SuspendLayout()
        CType(Me.picSelect7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlAnwahl6.SuspendLayout()
        CType(Me.picSelect6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlAnwahl5.SuspendLayout()
        CType(Me.picSelect5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlAnwahl4.SuspendLayout()
        CType(Me.picSelect4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlAnwahl3.SuspendLayout()
        CType(Me.picSelect3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlAnwahl2.SuspendLayout()
        CType(Me.picSelect2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlAnwahl1.SuspendLayout()
        CType(Me.picSelect1, System.ComponentModel.ISupportInitialize).BeginInit()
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
        '
        'Zuordnung
        '
        resources.ApplyResources(Me.Zuordnung, "Zuordnung")
        Me.Zuordnung.Controls.Add(Me.fraSchacht)
        Me.Zuordnung.Name = "Zuordnung"
        Me.Zuordnung.UseVisualStyleBackColor = True
        '
        'fraSchacht
        '
        resources.ApplyResources(Me.fraSchacht, "fraSchacht")
        Me.fraSchacht.Controls.Add(Me.fraProdukte)
        Me.fraSchacht.Controls.Add(Me.fraZuwahl)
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
        resources.ApplyResources(Me.Preise, "Preise")
        Me.Preise.Controls.Add(Me.optPreisliste1)
        Me.Preise.Controls.Add(Me.optPreisliste2)
        Me.Preise.Controls.Add(Me.pnlBecher)
        Me.Preise.Controls.Add(Me.optPreisB)
        Me.Preise.Controls.Add(Me.optPreisA)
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
        'pnlBecher
        '
        resources.ApplyResources(Me.pnlBecher, "pnlBecher")
        Me.pnlBecher.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlBecher.Controls.Add(Me.Becherpreis)
        Me.pnlBecher.Controls.Add(Me.Label1)
        Me.pnlBecher.Name = "pnlBecher"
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
        Me.Becherpreis.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.Becherpreis.Währung = "€"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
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
        resources.ApplyResources(Me.Einstellungen, "Einstellungen")
        Me.Einstellungen.Name = "Einstellungen"
        Me.Einstellungen.UseVisualStyleBackColor = True
        '
        'fraAnwahlgesamt
        '
        resources.ApplyResources(Me.fraAnwahlgesamt, "fraAnwahlgesamt")
        Me.fraAnwahlgesamt.Controls.Add(Me.lblEbene)
        Me.fraAnwahlgesamt.Controls.Add(Me.chkUm1)
        Me.fraAnwahlgesamt.Controls.Add(Me.txtDisplay)
        Me.fraAnwahlgesamt.Controls.Add(Me.PictureBox1)
        Me.fraAnwahlgesamt.Controls.Add(Me.pnlAlleAnwahlen)
        Me.fraAnwahlgesamt.Name = "fraAnwahlgesamt"
        Me.fraAnwahlgesamt.TabStop = False
        '
        'lblEbene
        '
        resources.ApplyResources(Me.lblEbene, "lblEbene")
        Me.lblEbene.BackColor = System.Drawing.Color.Black
        Me.lblEbene.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblEbene.ForeColor = System.Drawing.Color.White
        Me.lblEbene.Name = "lblEbene"
        '
        'chkUm1
        '
        resources.ApplyResources(Me.chkUm1, "chkUm1")
        Me.chkUm1.BackColor = System.Drawing.SystemColors.Control
        Me.chkUm1.Name = "chkUm1"
        Me.chkUm1.UseVisualStyleBackColor = True
        '
        'txtDisplay
        '
        resources.ApplyResources(Me.txtDisplay, "txtDisplay")
        Me.txtDisplay.BackColor = System.Drawing.Color.Green
        Me.txtDisplay.ForeColor = System.Drawing.Color.White
        Me.txtDisplay.Name = "txtDisplay"
        Me.txtDisplay.ReadOnly = True
        '
        'PictureBox1
        '
        resources.ApplyResources(Me.PictureBox1, "PictureBox1")
        Me.PictureBox1.BackColor = System.Drawing.SystemColors.Control
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.TabStop = False
        '
        'pnlAlleAnwahlen
        '
        resources.ApplyResources(Me.pnlAlleAnwahlen, "pnlAlleAnwahlen")
        Me.pnlAlleAnwahlen.BackColor = System.Drawing.SystemColors.Control
        Me.pnlAlleAnwahlen.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlAlleAnwahlen.Controls.Add(Me.pnlAnwahl12)
        Me.pnlAlleAnwahlen.Controls.Add(Me.pnlAnwahl11)
        Me.pnlAlleAnwahlen.Controls.Add(Me.pnlAnwahl10)
        Me.pnlAlleAnwahlen.Controls.Add(Me.pnlAnwahl9)
        Me.pnlAlleAnwahlen.Controls.Add(Me.pnlAnwahl8)
        Me.pnlAlleAnwahlen.Controls.Add(Me.pnlAnwahl7)
        Me.pnlAlleAnwahlen.Controls.Add(Me.pnlAnwahl6)
        Me.pnlAlleAnwahlen.Controls.Add(Me.pnlAnwahl5)
        Me.pnlAlleAnwahlen.Controls.Add(Me.pnlAnwahl4)
        Me.pnlAlleAnwahlen.Controls.Add(Me.pnlAnwahl3)
        Me.pnlAlleAnwahlen.Controls.Add(Me.pnlAnwahl2)
        Me.pnlAlleAnwahlen.Controls.Add(Me.pnlAnwahl1)
        Me.pnlAlleAnwahlen.Name = "pnlAlleAnwahlen"
        '
        'pnlAnwahl12
        '
        resources.ApplyResources(Me.pnlAnwahl12, "pnlAnwahl12")
        Me.pnlAnwahl12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlAnwahl12.Controls.Add(Me.Preisanzeige21)
        Me.pnlAnwahl12.Controls.Add(Me.Wahleinstellung21)
        Me.pnlAnwahl12.Controls.Add(Me.txtWahl21)
        Me.pnlAnwahl12.Controls.Add(Me.optWahl23)
        Me.pnlAnwahl12.Controls.Add(Me.picSelect12)
        Me.pnlAnwahl12.Controls.Add(Me.optWahl24)
        Me.pnlAnwahl12.Name = "pnlAnwahl12"
        '
        'Preisanzeige21
        '
        resources.ApplyResources(Me.Preisanzeige21, "Preisanzeige21")
        Me.Preisanzeige21.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Preisanzeige21.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Preisanzeige21.DecimalPlaces = 0
        Me.Preisanzeige21.FontWährung = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Preisanzeige21.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        Me.Preisanzeige21.Name = "Preisanzeige21"
        Me.Preisanzeige21.PreisText = "0"
        Me.Preisanzeige21.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.Preisanzeige21.Währung = "€"
        '
        'Wahleinstellung21
        '
        resources.ApplyResources(Me.Wahleinstellung21, "Wahleinstellung21")
        Me.Wahleinstellung21.BackColor = System.Drawing.SystemColors.Control
        Me.Wahleinstellung21.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Wahleinstellung21.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.Wahleinstellung21.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Wahleinstellung21.EvaState = Wahleinstellung.newEvaState.Eva5_0
        Me.Wahleinstellung21.Name = "Wahleinstellung21"
        Me.Wahleinstellung21.ShowState = Wahleinstellung.Ausrichtung.Cis500_21
        '
        'txtWahl21
        '
        resources.ApplyResources(Me.txtWahl21, "txtWahl21")
        Me.txtWahl21.BackColor = System.Drawing.Color.Gainsboro
        Me.txtWahl21.Name = "txtWahl21"
        '
        'optWahl23
        '
        resources.ApplyResources(Me.optWahl23, "optWahl23")
        Me.optWahl23.BackColor = System.Drawing.Color.White
        Me.optWahl23.Name = "optWahl23"
        '
        'picSelect12
        '
        resources.ApplyResources(Me.picSelect12, "picSelect12")
        Me.picSelect12.BackColor = System.Drawing.Color.Black
        Me.picSelect12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picSelect12.Name = "picSelect12"
        Me.picSelect12.TabStop = False
        '
        'optWahl24
        '
        resources.ApplyResources(Me.optWahl24, "optWahl24")
        Me.optWahl24.BackColor = System.Drawing.Color.White
        Me.optWahl24.Name = "optWahl24"
        '
        'pnlAnwahl11
        '
        resources.ApplyResources(Me.pnlAnwahl11, "pnlAnwahl11")
        Me.pnlAnwahl11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlAnwahl11.Controls.Add(Me.Preisanzeige20)
        Me.pnlAnwahl11.Controls.Add(Me.Wahleinstellung20)
        Me.pnlAnwahl11.Controls.Add(Me.txtWahl20)
        Me.pnlAnwahl11.Controls.Add(Me.optWahl21)
        Me.pnlAnwahl11.Controls.Add(Me.picSelect11)
        Me.pnlAnwahl11.Controls.Add(Me.optWahl22)
        Me.pnlAnwahl11.Name = "pnlAnwahl11"
        '
        'Preisanzeige20
        '
        resources.ApplyResources(Me.Preisanzeige20, "Preisanzeige20")
        Me.Preisanzeige20.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Preisanzeige20.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Preisanzeige20.DecimalPlaces = 0
        Me.Preisanzeige20.FontWährung = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Preisanzeige20.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        Me.Preisanzeige20.Name = "Preisanzeige20"
        Me.Preisanzeige20.PreisText = "0"
        Me.Preisanzeige20.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.Preisanzeige20.Währung = "€"
        '
        'Wahleinstellung20
        '
        resources.ApplyResources(Me.Wahleinstellung20, "Wahleinstellung20")
        Me.Wahleinstellung20.BackColor = System.Drawing.SystemColors.Control
        Me.Wahleinstellung20.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Wahleinstellung20.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.Wahleinstellung20.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Wahleinstellung20.EvaState = Wahleinstellung.newEvaState.Eva5_0
        Me.Wahleinstellung20.Name = "Wahleinstellung20"
        Me.Wahleinstellung20.ShowState = Wahleinstellung.Ausrichtung.Cis500_21
        '
        'txtWahl20
        '
        resources.ApplyResources(Me.txtWahl20, "txtWahl20")
        Me.txtWahl20.BackColor = System.Drawing.Color.Gainsboro
        Me.txtWahl20.Name = "txtWahl20"
        '
        'optWahl21
        '
        resources.ApplyResources(Me.optWahl21, "optWahl21")
        Me.optWahl21.BackColor = System.Drawing.Color.White
        Me.optWahl21.Name = "optWahl21"
        '
        'picSelect11
        '
        resources.ApplyResources(Me.picSelect11, "picSelect11")
        Me.picSelect11.BackColor = System.Drawing.Color.Black
        Me.picSelect11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picSelect11.Name = "picSelect11"
        Me.picSelect11.TabStop = False
        '
        'optWahl22
        '
        resources.ApplyResources(Me.optWahl22, "optWahl22")
        Me.optWahl22.BackColor = System.Drawing.Color.White
        Me.optWahl22.Name = "optWahl22"
        '
        'pnlAnwahl10
        '
        resources.ApplyResources(Me.pnlAnwahl10, "pnlAnwahl10")
        Me.pnlAnwahl10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlAnwahl10.Controls.Add(Me.Preisanzeige19)
        Me.pnlAnwahl10.Controls.Add(Me.Wahleinstellung19)
        Me.pnlAnwahl10.Controls.Add(Me.txtWahl19)
        Me.pnlAnwahl10.Controls.Add(Me.optWahl19)
        Me.pnlAnwahl10.Controls.Add(Me.picSelect10)
        Me.pnlAnwahl10.Controls.Add(Me.optWahl20)
        Me.pnlAnwahl10.Name = "pnlAnwahl10"
        '
        'Preisanzeige19
        '
        resources.ApplyResources(Me.Preisanzeige19, "Preisanzeige19")
        Me.Preisanzeige19.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Preisanzeige19.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Preisanzeige19.DecimalPlaces = 0
        Me.Preisanzeige19.FontWährung = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Preisanzeige19.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        Me.Preisanzeige19.Name = "Preisanzeige19"
        Me.Preisanzeige19.PreisText = "0"
        Me.Preisanzeige19.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.Preisanzeige19.Währung = "€"
        '
        'Wahleinstellung19
        '
        resources.ApplyResources(Me.Wahleinstellung19, "Wahleinstellung19")
        Me.Wahleinstellung19.BackColor = System.Drawing.SystemColors.Control
        Me.Wahleinstellung19.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Wahleinstellung19.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.Wahleinstellung19.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Wahleinstellung19.EvaState = Wahleinstellung.newEvaState.Eva5_0
        Me.Wahleinstellung19.Name = "Wahleinstellung19"
        Me.Wahleinstellung19.ShowState = Wahleinstellung.Ausrichtung.Cis500_21
        '
        'txtWahl19
        '
        resources.ApplyResources(Me.txtWahl19, "txtWahl19")
        Me.txtWahl19.BackColor = System.Drawing.Color.Gainsboro
        Me.txtWahl19.Name = "txtWahl19"
        '
        'optWahl19
        '
        resources.ApplyResources(Me.optWahl19, "optWahl19")
        Me.optWahl19.BackColor = System.Drawing.Color.White
        Me.optWahl19.Name = "optWahl19"
        '
        'picSelect10
        '
        resources.ApplyResources(Me.picSelect10, "picSelect10")
        Me.picSelect10.BackColor = System.Drawing.Color.Black
        Me.picSelect10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picSelect10.Name = "picSelect10"
        Me.picSelect10.TabStop = False
        '
        'optWahl20
        '
        resources.ApplyResources(Me.optWahl20, "optWahl20")
        Me.optWahl20.BackColor = System.Drawing.Color.White
        Me.optWahl20.Name = "optWahl20"
        '
        'pnlAnwahl9
        '
        resources.ApplyResources(Me.pnlAnwahl9, "pnlAnwahl9")
        Me.pnlAnwahl9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlAnwahl9.Controls.Add(Me.Preisanzeige18)
        Me.pnlAnwahl9.Controls.Add(Me.Preisanzeige17)
        Me.pnlAnwahl9.Controls.Add(Me.Wahleinstellung18)
        Me.pnlAnwahl9.Controls.Add(Me.Wahleinstellung17)
        Me.pnlAnwahl9.Controls.Add(Me.txtWahl17)
        Me.pnlAnwahl9.Controls.Add(Me.optWahl17)
        Me.pnlAnwahl9.Controls.Add(Me.picSelect9)
        Me.pnlAnwahl9.Controls.Add(Me.txtWahl18)
        Me.pnlAnwahl9.Controls.Add(Me.optWahl18)
        Me.pnlAnwahl9.Name = "pnlAnwahl9"
        '
        'Preisanzeige18
        '
        resources.ApplyResources(Me.Preisanzeige18, "Preisanzeige18")
        Me.Preisanzeige18.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Preisanzeige18.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Preisanzeige18.DecimalPlaces = 0
        Me.Preisanzeige18.FontWährung = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Preisanzeige18.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        Me.Preisanzeige18.Name = "Preisanzeige18"
        Me.Preisanzeige18.PreisText = "0"
        Me.Preisanzeige18.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.Preisanzeige18.Währung = "€"
        '
        'Preisanzeige17
        '
        resources.ApplyResources(Me.Preisanzeige17, "Preisanzeige17")
        Me.Preisanzeige17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Preisanzeige17.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Preisanzeige17.DecimalPlaces = 0
        Me.Preisanzeige17.FontWährung = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Preisanzeige17.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        Me.Preisanzeige17.Name = "Preisanzeige17"
        Me.Preisanzeige17.PreisText = "0"
        Me.Preisanzeige17.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.Preisanzeige17.Währung = "€"
        '
        'Wahleinstellung18
        '
        resources.ApplyResources(Me.Wahleinstellung18, "Wahleinstellung18")
        Me.Wahleinstellung18.BackColor = System.Drawing.SystemColors.Control
        Me.Wahleinstellung18.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Wahleinstellung18.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.Wahleinstellung18.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Wahleinstellung18.EvaState = Wahleinstellung.newEvaState.Eva5_0
        Me.Wahleinstellung18.Name = "Wahleinstellung18"
        Me.Wahleinstellung18.ShowState = Wahleinstellung.Ausrichtung.Cis500_21
        '
        'Wahleinstellung17
        '
        resources.ApplyResources(Me.Wahleinstellung17, "Wahleinstellung17")
        Me.Wahleinstellung17.BackColor = System.Drawing.SystemColors.Control
        Me.Wahleinstellung17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Wahleinstellung17.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.Wahleinstellung17.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Wahleinstellung17.EvaState = Wahleinstellung.newEvaState.Eva5_0
        Me.Wahleinstellung17.Name = "Wahleinstellung17"
        Me.Wahleinstellung17.ShowState = Wahleinstellung.Ausrichtung.Cis500_21
        '
        'txtWahl17
        '
        resources.ApplyResources(Me.txtWahl17, "txtWahl17")
        Me.txtWahl17.BackColor = System.Drawing.Color.Gainsboro
        Me.txtWahl17.Name = "txtWahl17"
        '
        'optWahl17
        '
        resources.ApplyResources(Me.optWahl17, "optWahl17")
        Me.optWahl17.BackColor = System.Drawing.Color.White
        Me.optWahl17.Name = "optWahl17"
        '
        'picSelect9
        '
        resources.ApplyResources(Me.picSelect9, "picSelect9")
        Me.picSelect9.BackColor = System.Drawing.Color.Black
        Me.picSelect9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picSelect9.Name = "picSelect9"
        Me.picSelect9.TabStop = False
        '
        'txtWahl18
        '
        resources.ApplyResources(Me.txtWahl18, "txtWahl18")
        Me.txtWahl18.BackColor = System.Drawing.Color.Gainsboro
        Me.txtWahl18.Name = "txtWahl18"
        '
        'optWahl18
        '
        resources.ApplyResources(Me.optWahl18, "optWahl18")
        Me.optWahl18.BackColor = System.Drawing.Color.White
        Me.optWahl18.Name = "optWahl18"
        '
        'pnlAnwahl8
        '
        resources.ApplyResources(Me.pnlAnwahl8, "pnlAnwahl8")
        Me.pnlAnwahl8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlAnwahl8.Controls.Add(Me.Preisanzeige16)
        Me.pnlAnwahl8.Controls.Add(Me.Preisanzeige15)
        Me.pnlAnwahl8.Controls.Add(Me.Wahleinstellung16)
        Me.pnlAnwahl8.Controls.Add(Me.Wahleinstellung15)
        Me.pnlAnwahl8.Controls.Add(Me.txtWahl15)
        Me.pnlAnwahl8.Controls.Add(Me.optWahl15)
        Me.pnlAnwahl8.Controls.Add(Me.picSelect8)
        Me.pnlAnwahl8.Controls.Add(Me.txtWahl16)
        Me.pnlAnwahl8.Controls.Add(Me.optWahl16)
        Me.pnlAnwahl8.Name = "pnlAnwahl8"
        '
        'Preisanzeige16
        '
        resources.ApplyResources(Me.Preisanzeige16, "Preisanzeige16")
        Me.Preisanzeige16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Preisanzeige16.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Preisanzeige16.DecimalPlaces = 0
        Me.Preisanzeige16.FontWährung = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Preisanzeige16.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        Me.Preisanzeige16.Name = "Preisanzeige16"
        Me.Preisanzeige16.PreisText = "0"
        Me.Preisanzeige16.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.Preisanzeige16.Währung = "€"
        '
        'Preisanzeige15
        '
        resources.ApplyResources(Me.Preisanzeige15, "Preisanzeige15")
        Me.Preisanzeige15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Preisanzeige15.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Preisanzeige15.DecimalPlaces = 0
        Me.Preisanzeige15.FontWährung = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Preisanzeige15.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        Me.Preisanzeige15.Name = "Preisanzeige15"
        Me.Preisanzeige15.PreisText = "0"
        Me.Preisanzeige15.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.Preisanzeige15.Währung = "€"
        '
        'Wahleinstellung16
        '
        resources.ApplyResources(Me.Wahleinstellung16, "Wahleinstellung16")
        Me.Wahleinstellung16.BackColor = System.Drawing.SystemColors.Control
        Me.Wahleinstellung16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Wahleinstellung16.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.Wahleinstellung16.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Wahleinstellung16.EvaState = Wahleinstellung.newEvaState.Eva5_0
        Me.Wahleinstellung16.Name = "Wahleinstellung16"
        Me.Wahleinstellung16.ShowState = Wahleinstellung.Ausrichtung.Cis500_21
        '
        'Wahleinstellung15
        '
        resources.ApplyResources(Me.Wahleinstellung15, "Wahleinstellung15")
        Me.Wahleinstellung15.BackColor = System.Drawing.SystemColors.Control
        Me.Wahleinstellung15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Wahleinstellung15.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.Wahleinstellung15.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Wahleinstellung15.EvaState = Wahleinstellung.newEvaState.Eva5_0
        Me.Wahleinstellung15.Name = "Wahleinstellung15"
        Me.Wahleinstellung15.ShowState = Wahleinstellung.Ausrichtung.Cis500_21
        '
        'txtWahl15
        '
        resources.ApplyResources(Me.txtWahl15, "txtWahl15")
        Me.txtWahl15.BackColor = System.Drawing.Color.Gainsboro
        Me.txtWahl15.Name = "txtWahl15"
        '
        'optWahl15
        '
        resources.ApplyResources(Me.optWahl15, "optWahl15")
        Me.optWahl15.BackColor = System.Drawing.Color.White
        Me.optWahl15.Name = "optWahl15"
        '
        'picSelect8
        '
        resources.ApplyResources(Me.picSelect8, "picSelect8")
        Me.picSelect8.BackColor = System.Drawing.Color.Black
        Me.picSelect8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picSelect8.Name = "picSelect8"
        Me.picSelect8.TabStop = False
        '
        'txtWahl16
        '
        resources.ApplyResources(Me.txtWahl16, "txtWahl16")
        Me.txtWahl16.BackColor = System.Drawing.Color.Gainsboro
        Me.txtWahl16.Name = "txtWahl16"
        '
        'optWahl16
        '
        resources.ApplyResources(Me.optWahl16, "optWahl16")
        Me.optWahl16.BackColor = System.Drawing.Color.White
        Me.optWahl16.Name = "optWahl16"
        '
        'pnlAnwahl7
        '
        resources.ApplyResources(Me.pnlAnwahl7, "pnlAnwahl7")
        Me.pnlAnwahl7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlAnwahl7.Controls.Add(Me.Preisanzeige14)
        Me.pnlAnwahl7.Controls.Add(Me.Preisanzeige13)
        Me.pnlAnwahl7.Controls.Add(Me.Wahleinstellung14)
        Me.pnlAnwahl7.Controls.Add(Me.Wahleinstellung13)
        Me.pnlAnwahl7.Controls.Add(Me.txtWahl13)
        Me.pnlAnwahl7.Controls.Add(Me.optWahl13)
        Me.pnlAnwahl7.Controls.Add(Me.picSelect7)
        Me.pnlAnwahl7.Controls.Add(Me.txtWahl14)
        Me.pnlAnwahl7.Controls.Add(Me.optWahl14)
        Me.pnlAnwahl7.Name = "pnlAnwahl7"
        '
        'Preisanzeige14
        '
        resources.ApplyResources(Me.Preisanzeige14, "Preisanzeige14")
        Me.Preisanzeige14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Preisanzeige14.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Preisanzeige14.DecimalPlaces = 0
        Me.Preisanzeige14.FontWährung = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Preisanzeige14.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        Me.Preisanzeige14.Name = "Preisanzeige14"
        Me.Preisanzeige14.PreisText = "0"
        Me.Preisanzeige14.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.Preisanzeige14.Währung = "€"
        '
        'Preisanzeige13
        '
        resources.ApplyResources(Me.Preisanzeige13, "Preisanzeige13")
        Me.Preisanzeige13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Preisanzeige13.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Preisanzeige13.DecimalPlaces = 0
        Me.Preisanzeige13.FontWährung = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Preisanzeige13.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        Me.Preisanzeige13.Name = "Preisanzeige13"
        Me.Preisanzeige13.PreisText = "0"
        Me.Preisanzeige13.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.Preisanzeige13.Währung = "€"
        '
        'Wahleinstellung14
        '
        resources.ApplyResources(Me.Wahleinstellung14, "Wahleinstellung14")
        Me.Wahleinstellung14.BackColor = System.Drawing.SystemColors.Control
        Me.Wahleinstellung14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Wahleinstellung14.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.Wahleinstellung14.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Wahleinstellung14.EvaState = Wahleinstellung.newEvaState.Eva5_0
        Me.Wahleinstellung14.Name = "Wahleinstellung14"
        Me.Wahleinstellung14.ShowState = Wahleinstellung.Ausrichtung.Cis500_21
        '
        'Wahleinstellung13
        '
        resources.ApplyResources(Me.Wahleinstellung13, "Wahleinstellung13")
        Me.Wahleinstellung13.BackColor = System.Drawing.SystemColors.Control
        Me.Wahleinstellung13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Wahleinstellung13.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.Wahleinstellung13.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Wahleinstellung13.EvaState = Wahleinstellung.newEvaState.Eva5_0
        Me.Wahleinstellung13.Name = "Wahleinstellung13"
        Me.Wahleinstellung13.ShowState = Wahleinstellung.Ausrichtung.Cis500_21
        '
        'txtWahl13
        '
        resources.ApplyResources(Me.txtWahl13, "txtWahl13")
        Me.txtWahl13.BackColor = System.Drawing.Color.Gainsboro
        Me.txtWahl13.Name = "txtWahl13"
        '
        'optWahl13
        '
        resources.ApplyResources(Me.optWahl13, "optWahl13")
        Me.optWahl13.BackColor = System.Drawing.Color.White
        Me.optWahl13.Name = "optWahl13"
        '
        'picSelect7
        '
        resources.ApplyResources(Me.picSelect7, "picSelect7")
        Me.picSelect7.BackColor = System.Drawing.Color.Black
        Me.picSelect7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picSelect7.Name = "picSelect7"
        Me.picSelect7.TabStop = False
        '
        'txtWahl14
        '
        resources.ApplyResources(Me.txtWahl14, "txtWahl14")
        Me.txtWahl14.BackColor = System.Drawing.Color.Gainsboro
        Me.txtWahl14.Name = "txtWahl14"
        '
        'optWahl14
        '
        resources.ApplyResources(Me.optWahl14, "optWahl14")
        Me.optWahl14.BackColor = System.Drawing.Color.White
        Me.optWahl14.Name = "optWahl14"
        '
        'pnlAnwahl6
        '
        resources.ApplyResources(Me.pnlAnwahl6, "pnlAnwahl6")
        Me.pnlAnwahl6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlAnwahl6.Controls.Add(Me.Preisanzeige12)
        Me.pnlAnwahl6.Controls.Add(Me.Preisanzeige11)
        Me.pnlAnwahl6.Controls.Add(Me.Wahleinstellung12)
        Me.pnlAnwahl6.Controls.Add(Me.Wahleinstellung11)
        Me.pnlAnwahl6.Controls.Add(Me.txtWahl11)
        Me.pnlAnwahl6.Controls.Add(Me.optWahl11)
        Me.pnlAnwahl6.Controls.Add(Me.picSelect6)
        Me.pnlAnwahl6.Controls.Add(Me.txtWahl12)
        Me.pnlAnwahl6.Controls.Add(Me.optWahl12)
        Me.pnlAnwahl6.Name = "pnlAnwahl6"
        '
        'Preisanzeige12
        '
        resources.ApplyResources(Me.Preisanzeige12, "Preisanzeige12")
        Me.Preisanzeige12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Preisanzeige12.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Preisanzeige12.DecimalPlaces = 0
        Me.Preisanzeige12.FontWährung = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Preisanzeige12.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        Me.Preisanzeige12.Name = "Preisanzeige12"
        Me.Preisanzeige12.PreisText = "0"
        Me.Preisanzeige12.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.Preisanzeige12.Währung = "€"
        '
        'Preisanzeige11
        '
        resources.ApplyResources(Me.Preisanzeige11, "Preisanzeige11")
        Me.Preisanzeige11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Preisanzeige11.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Preisanzeige11.DecimalPlaces = 0
        Me.Preisanzeige11.FontWährung = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Preisanzeige11.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        Me.Preisanzeige11.Name = "Preisanzeige11"
        Me.Preisanzeige11.PreisText = "0"
        Me.Preisanzeige11.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.Preisanzeige11.Währung = "€"
        '
        'Wahleinstellung12
        '
        resources.ApplyResources(Me.Wahleinstellung12, "Wahleinstellung12")
        Me.Wahleinstellung12.BackColor = System.Drawing.SystemColors.Control
        Me.Wahleinstellung12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Wahleinstellung12.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.Wahleinstellung12.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Wahleinstellung12.EvaState = Wahleinstellung.newEvaState.Eva5_0
        Me.Wahleinstellung12.Name = "Wahleinstellung12"
        Me.Wahleinstellung12.ShowState = Wahleinstellung.Ausrichtung.Cis500_21
        '
        'Wahleinstellung11
        '
        resources.ApplyResources(Me.Wahleinstellung11, "Wahleinstellung11")
        Me.Wahleinstellung11.BackColor = System.Drawing.SystemColors.Control
        Me.Wahleinstellung11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Wahleinstellung11.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.Wahleinstellung11.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Wahleinstellung11.EvaState = Wahleinstellung.newEvaState.Eva5_0
        Me.Wahleinstellung11.Name = "Wahleinstellung11"
        Me.Wahleinstellung11.ShowState = Wahleinstellung.Ausrichtung.Cis500_21
        '
        'txtWahl11
        '
        resources.ApplyResources(Me.txtWahl11, "txtWahl11")
        Me.txtWahl11.BackColor = System.Drawing.Color.Gainsboro
        Me.txtWahl11.Name = "txtWahl11"
        '
        'optWahl11
        '
        resources.ApplyResources(Me.optWahl11, "optWahl11")
        Me.optWahl11.BackColor = System.Drawing.Color.White
        Me.optWahl11.Name = "optWahl11"
        '
        'picSelect6
        '
        resources.ApplyResources(Me.picSelect6, "picSelect6")
        Me.picSelect6.BackColor = System.Drawing.Color.Black
        Me.picSelect6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picSelect6.Name = "picSelect6"
        Me.picSelect6.TabStop = False
        '
        'txtWahl12
        '
        resources.ApplyResources(Me.txtWahl12, "txtWahl12")
        Me.txtWahl12.BackColor = System.Drawing.Color.Gainsboro
        Me.txtWahl12.Name = "txtWahl12"
        '
        'optWahl12
        '
        resources.ApplyResources(Me.optWahl12, "optWahl12")
        Me.optWahl12.BackColor = System.Drawing.Color.White
        Me.optWahl12.Name = "optWahl12"
        '
        'pnlAnwahl5
        '
        resources.ApplyResources(Me.pnlAnwahl5, "pnlAnwahl5")
        Me.pnlAnwahl5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlAnwahl5.Controls.Add(Me.Preisanzeige10)
        Me.pnlAnwahl5.Controls.Add(Me.Preisanzeige9)
        Me.pnlAnwahl5.Controls.Add(Me.Wahleinstellung10)
        Me.pnlAnwahl5.Controls.Add(Me.Wahleinstellung9)
        Me.pnlAnwahl5.Controls.Add(Me.txtWahl9)
        Me.pnlAnwahl5.Controls.Add(Me.optWahl9)
        Me.pnlAnwahl5.Controls.Add(Me.picSelect5)
        Me.pnlAnwahl5.Controls.Add(Me.txtWahl10)
        Me.pnlAnwahl5.Controls.Add(Me.optWahl10)
        Me.pnlAnwahl5.Name = "pnlAnwahl5"
        '
        'Preisanzeige10
        '
        resources.ApplyResources(Me.Preisanzeige10, "Preisanzeige10")
        Me.Preisanzeige10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Preisanzeige10.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Preisanzeige10.DecimalPlaces = 0
        Me.Preisanzeige10.FontWährung = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Preisanzeige10.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        Me.Preisanzeige10.Name = "Preisanzeige10"
        Me.Preisanzeige10.PreisText = "0"
        Me.Preisanzeige10.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.Preisanzeige10.Währung = "€"
        '
        'Preisanzeige9
        '
        resources.ApplyResources(Me.Preisanzeige9, "Preisanzeige9")
        Me.Preisanzeige9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Preisanzeige9.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Preisanzeige9.DecimalPlaces = 0
        Me.Preisanzeige9.FontWährung = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Preisanzeige9.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        Me.Preisanzeige9.Name = "Preisanzeige9"
        Me.Preisanzeige9.PreisText = "0"
        Me.Preisanzeige9.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.Preisanzeige9.Währung = "€"
        '
        'Wahleinstellung10
        '
        resources.ApplyResources(Me.Wahleinstellung10, "Wahleinstellung10")
        Me.Wahleinstellung10.BackColor = System.Drawing.SystemColors.Control
        Me.Wahleinstellung10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Wahleinstellung10.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.Wahleinstellung10.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Wahleinstellung10.EvaState = Wahleinstellung.newEvaState.Eva5_0
        Me.Wahleinstellung10.Name = "Wahleinstellung10"
        Me.Wahleinstellung10.ShowState = Wahleinstellung.Ausrichtung.Cis500_21
        '
        'Wahleinstellung9
        '
        resources.ApplyResources(Me.Wahleinstellung9, "Wahleinstellung9")
        Me.Wahleinstellung9.BackColor = System.Drawing.SystemColors.Control
        Me.Wahleinstellung9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Wahleinstellung9.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.Wahleinstellung9.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Wahleinstellung9.EvaState = Wahleinstellung.newEvaState.Eva5_0
        Me.Wahleinstellung9.Name = "Wahleinstellung9"
        Me.Wahleinstellung9.ShowState = Wahleinstellung.Ausrichtung.Cis500_21
        '
        'txtWahl9
        '
        resources.ApplyResources(Me.txtWahl9, "txtWahl9")
        Me.txtWahl9.BackColor = System.Drawing.Color.Gainsboro
        Me.txtWahl9.Name = "txtWahl9"
        '
        'optWahl9
        '
        resources.ApplyResources(Me.optWahl9, "optWahl9")
        Me.optWahl9.BackColor = System.Drawing.Color.White
        Me.optWahl9.Name = "optWahl9"
        '
        'picSelect5
        '
        resources.ApplyResources(Me.picSelect5, "picSelect5")
        Me.picSelect5.BackColor = System.Drawing.Color.Black
        Me.picSelect5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picSelect5.Name = "picSelect5"
        Me.picSelect5.TabStop = False
        '
        'txtWahl10
        '
        resources.ApplyResources(Me.txtWahl10, "txtWahl10")
        Me.txtWahl10.BackColor = System.Drawing.Color.Gainsboro
        Me.txtWahl10.Name = "txtWahl10"
        '
        'optWahl10
        '
        resources.ApplyResources(Me.optWahl10, "optWahl10")
        Me.optWahl10.BackColor = System.Drawing.Color.White
        Me.optWahl10.Name = "optWahl10"
        '
        'pnlAnwahl4
        '
        resources.ApplyResources(Me.pnlAnwahl4, "pnlAnwahl4")
        Me.pnlAnwahl4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlAnwahl4.Controls.Add(Me.Preisanzeige8)
        Me.pnlAnwahl4.Controls.Add(Me.Preisanzeige7)
        Me.pnlAnwahl4.Controls.Add(Me.Wahleinstellung8)
        Me.pnlAnwahl4.Controls.Add(Me.Wahleinstellung7)
        Me.pnlAnwahl4.Controls.Add(Me.txtWahl7)
        Me.pnlAnwahl4.Controls.Add(Me.optWahl7)
        Me.pnlAnwahl4.Controls.Add(Me.picSelect4)
        Me.pnlAnwahl4.Controls.Add(Me.txtWahl8)
        Me.pnlAnwahl4.Controls.Add(Me.optWahl8)
        Me.pnlAnwahl4.Name = "pnlAnwahl4"
        '
        'Preisanzeige8
        '
        resources.ApplyResources(Me.Preisanzeige8, "Preisanzeige8")
        Me.Preisanzeige8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Preisanzeige8.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Preisanzeige8.DecimalPlaces = 0
        Me.Preisanzeige8.FontWährung = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Preisanzeige8.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        Me.Preisanzeige8.Name = "Preisanzeige8"
        Me.Preisanzeige8.PreisText = "0"
        Me.Preisanzeige8.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.Preisanzeige8.Währung = "€"
        '
        'Preisanzeige7
        '
        resources.ApplyResources(Me.Preisanzeige7, "Preisanzeige7")
        Me.Preisanzeige7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Preisanzeige7.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Preisanzeige7.DecimalPlaces = 0
        Me.Preisanzeige7.FontWährung = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Preisanzeige7.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        Me.Preisanzeige7.Name = "Preisanzeige7"
        Me.Preisanzeige7.PreisText = "0"
        Me.Preisanzeige7.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.Preisanzeige7.Währung = "€"
        '
        'Wahleinstellung8
        '
        resources.ApplyResources(Me.Wahleinstellung8, "Wahleinstellung8")
        Me.Wahleinstellung8.BackColor = System.Drawing.SystemColors.Control
        Me.Wahleinstellung8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Wahleinstellung8.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.Wahleinstellung8.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Wahleinstellung8.EvaState = Wahleinstellung.newEvaState.Eva5_0
        Me.Wahleinstellung8.Name = "Wahleinstellung8"
        Me.Wahleinstellung8.ShowState = Wahleinstellung.Ausrichtung.Cis500_21
        '
        'Wahleinstellung7
        '
        resources.ApplyResources(Me.Wahleinstellung7, "Wahleinstellung7")
        Me.Wahleinstellung7.BackColor = System.Drawing.SystemColors.Control
        Me.Wahleinstellung7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Wahleinstellung7.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.Wahleinstellung7.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Wahleinstellung7.EvaState = Wahleinstellung.newEvaState.Eva5_0
        Me.Wahleinstellung7.Name = "Wahleinstellung7"
        Me.Wahleinstellung7.ShowState = Wahleinstellung.Ausrichtung.Cis500_21
        '
        'txtWahl7
        '
        resources.ApplyResources(Me.txtWahl7, "txtWahl7")
        Me.txtWahl7.BackColor = System.Drawing.Color.Gainsboro
        Me.txtWahl7.Name = "txtWahl7"
        '
        'optWahl7
        '
        resources.ApplyResources(Me.optWahl7, "optWahl7")
        Me.optWahl7.BackColor = System.Drawing.Color.White
        Me.optWahl7.Name = "optWahl7"
        '
        'picSelect4
        '
        resources.ApplyResources(Me.picSelect4, "picSelect4")
        Me.picSelect4.BackColor = System.Drawing.Color.Black
        Me.picSelect4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picSelect4.Name = "picSelect4"
        Me.picSelect4.TabStop = False
        '
        'txtWahl8
        '
        resources.ApplyResources(Me.txtWahl8, "txtWahl8")
        Me.txtWahl8.BackColor = System.Drawing.Color.Gainsboro
        Me.txtWahl8.Name = "txtWahl8"
        '
        'optWahl8
        '
        resources.ApplyResources(Me.optWahl8, "optWahl8")
        Me.optWahl8.BackColor = System.Drawing.Color.White
        Me.optWahl8.Name = "optWahl8"
        '
        'pnlAnwahl3
        '
        resources.ApplyResources(Me.pnlAnwahl3, "pnlAnwahl3")
        Me.pnlAnwahl3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlAnwahl3.Controls.Add(Me.Preisanzeige6)
        Me.pnlAnwahl3.Controls.Add(Me.Preisanzeige5)
        Me.pnlAnwahl3.Controls.Add(Me.Wahleinstellung6)
        Me.pnlAnwahl3.Controls.Add(Me.Wahleinstellung5)
        Me.pnlAnwahl3.Controls.Add(Me.txtWahl5)
        Me.pnlAnwahl3.Controls.Add(Me.optWahl5)
        Me.pnlAnwahl3.Controls.Add(Me.picSelect3)
        Me.pnlAnwahl3.Controls.Add(Me.txtWahl6)
        Me.pnlAnwahl3.Controls.Add(Me.optWahl6)
        Me.pnlAnwahl3.Name = "pnlAnwahl3"
        '
        'Preisanzeige6
        '
        resources.ApplyResources(Me.Preisanzeige6, "Preisanzeige6")
        Me.Preisanzeige6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Preisanzeige6.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Preisanzeige6.DecimalPlaces = 0
        Me.Preisanzeige6.FontWährung = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Preisanzeige6.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        Me.Preisanzeige6.Name = "Preisanzeige6"
        Me.Preisanzeige6.PreisText = "0"
        Me.Preisanzeige6.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.Preisanzeige6.Währung = "€"
        '
        'Preisanzeige5
        '
        resources.ApplyResources(Me.Preisanzeige5, "Preisanzeige5")
        Me.Preisanzeige5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Preisanzeige5.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Preisanzeige5.DecimalPlaces = 0
        Me.Preisanzeige5.FontWährung = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Preisanzeige5.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        Me.Preisanzeige5.Name = "Preisanzeige5"
        Me.Preisanzeige5.PreisText = "0"
        Me.Preisanzeige5.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.Preisanzeige5.Währung = "€"
        '
        'Wahleinstellung6
        '
        resources.ApplyResources(Me.Wahleinstellung6, "Wahleinstellung6")
        Me.Wahleinstellung6.BackColor = System.Drawing.SystemColors.Control
        Me.Wahleinstellung6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Wahleinstellung6.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.Wahleinstellung6.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Wahleinstellung6.EvaState = Wahleinstellung.newEvaState.Eva5_0
        Me.Wahleinstellung6.Name = "Wahleinstellung6"
        Me.Wahleinstellung6.ShowState = Wahleinstellung.Ausrichtung.Cis500_21
        '
        'Wahleinstellung5
        '
        resources.ApplyResources(Me.Wahleinstellung5, "Wahleinstellung5")
        Me.Wahleinstellung5.BackColor = System.Drawing.SystemColors.Control
        Me.Wahleinstellung5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Wahleinstellung5.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.Wahleinstellung5.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Wahleinstellung5.EvaState = Wahleinstellung.newEvaState.Eva5_0
        Me.Wahleinstellung5.Name = "Wahleinstellung5"
        Me.Wahleinstellung5.ShowState = Wahleinstellung.Ausrichtung.Cis500_21
        '
        'txtWahl5
        '
        resources.ApplyResources(Me.txtWahl5, "txtWahl5")
        Me.txtWahl5.BackColor = System.Drawing.Color.Gainsboro
        Me.txtWahl5.Name = "txtWahl5"
        '
        'optWahl5
        '
        resources.ApplyResources(Me.optWahl5, "optWahl5")
        Me.optWahl5.BackColor = System.Drawing.Color.White
        Me.optWahl5.Name = "optWahl5"
        '
        'picSelect3
        '
        resources.ApplyResources(Me.picSelect3, "picSelect3")
        Me.picSelect3.BackColor = System.Drawing.Color.Black
        Me.picSelect3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picSelect3.Name = "picSelect3"
        Me.picSelect3.TabStop = False
        '
        'txtWahl6
        '
        resources.ApplyResources(Me.txtWahl6, "txtWahl6")
        Me.txtWahl6.BackColor = System.Drawing.Color.Gainsboro
        Me.txtWahl6.Name = "txtWahl6"
        '
        'optWahl6
        '
        resources.ApplyResources(Me.optWahl6, "optWahl6")
        Me.optWahl6.BackColor = System.Drawing.Color.White
        Me.optWahl6.Name = "optWahl6"
        '
        'pnlAnwahl2
        '
        resources.ApplyResources(Me.pnlAnwahl2, "pnlAnwahl2")
        Me.pnlAnwahl2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlAnwahl2.Controls.Add(Me.Preisanzeige4)
        Me.pnlAnwahl2.Controls.Add(Me.Preisanzeige3)
        Me.pnlAnwahl2.Controls.Add(Me.Wahleinstellung4)
        Me.pnlAnwahl2.Controls.Add(Me.Wahleinstellung3)
        Me.pnlAnwahl2.Controls.Add(Me.txtWahl3)
        Me.pnlAnwahl2.Controls.Add(Me.optWahl3)
        Me.pnlAnwahl2.Controls.Add(Me.picSelect2)
        Me.pnlAnwahl2.Controls.Add(Me.txtWahl4)
        Me.pnlAnwahl2.Controls.Add(Me.optWahl4)
        Me.pnlAnwahl2.Name = "pnlAnwahl2"
        '
        'Preisanzeige4
        '
        resources.ApplyResources(Me.Preisanzeige4, "Preisanzeige4")
        Me.Preisanzeige4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Preisanzeige4.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Preisanzeige4.DecimalPlaces = 0
        Me.Preisanzeige4.FontWährung = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Preisanzeige4.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        Me.Preisanzeige4.Name = "Preisanzeige4"
        Me.Preisanzeige4.PreisText = "0"
        Me.Preisanzeige4.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.Preisanzeige4.Währung = "€"
        '
        'Preisanzeige3
        '
        resources.ApplyResources(Me.Preisanzeige3, "Preisanzeige3")
        Me.Preisanzeige3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Preisanzeige3.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Preisanzeige3.DecimalPlaces = 0
        Me.Preisanzeige3.FontWährung = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Preisanzeige3.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        Me.Preisanzeige3.Name = "Preisanzeige3"
        Me.Preisanzeige3.PreisText = "0"
        Me.Preisanzeige3.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.Preisanzeige3.Währung = "€"
        '
        'Wahleinstellung4
        '
        resources.ApplyResources(Me.Wahleinstellung4, "Wahleinstellung4")
        Me.Wahleinstellung4.BackColor = System.Drawing.SystemColors.Control
        Me.Wahleinstellung4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Wahleinstellung4.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.Wahleinstellung4.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Wahleinstellung4.EvaState = Wahleinstellung.newEvaState.Eva5_0
        Me.Wahleinstellung4.Name = "Wahleinstellung4"
        Me.Wahleinstellung4.ShowState = Wahleinstellung.Ausrichtung.Cis500_21
        '
        'Wahleinstellung3
        '
        resources.ApplyResources(Me.Wahleinstellung3, "Wahleinstellung3")
        Me.Wahleinstellung3.BackColor = System.Drawing.SystemColors.Control
        Me.Wahleinstellung3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Wahleinstellung3.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.Wahleinstellung3.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Wahleinstellung3.EvaState = Wahleinstellung.newEvaState.Eva5_0
        Me.Wahleinstellung3.Name = "Wahleinstellung3"
        Me.Wahleinstellung3.ShowState = Wahleinstellung.Ausrichtung.Cis500_21
        '
        'txtWahl3
        '
        resources.ApplyResources(Me.txtWahl3, "txtWahl3")
        Me.txtWahl3.BackColor = System.Drawing.Color.Gainsboro
        Me.txtWahl3.Name = "txtWahl3"
        '
        'optWahl3
        '
        resources.ApplyResources(Me.optWahl3, "optWahl3")
        Me.optWahl3.BackColor = System.Drawing.Color.White
        Me.optWahl3.Name = "optWahl3"
        '
        'picSelect2
        '
        resources.ApplyResources(Me.picSelect2, "picSelect2")
        Me.picSelect2.BackColor = System.Drawing.Color.Black
        Me.picSelect2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picSelect2.Name = "picSelect2"
        Me.picSelect2.TabStop = False
        '
        'txtWahl4
        '
        resources.ApplyResources(Me.txtWahl4, "txtWahl4")
        Me.txtWahl4.BackColor = System.Drawing.Color.Gainsboro
        Me.txtWahl4.Name = "txtWahl4"
        '
        'optWahl4
        '
        resources.ApplyResources(Me.optWahl4, "optWahl4")
        Me.optWahl4.BackColor = System.Drawing.Color.White
        Me.optWahl4.Name = "optWahl4"
        '
        'pnlAnwahl1
        '
        resources.ApplyResources(Me.pnlAnwahl1, "pnlAnwahl1")
        Me.pnlAnwahl1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlAnwahl1.Controls.Add(Me.Preisanzeige2)
        Me.pnlAnwahl1.Controls.Add(Me.Wahleinstellung2)
        Me.pnlAnwahl1.Controls.Add(Me.Preisanzeige1)
        Me.pnlAnwahl1.Controls.Add(Me.Wahleinstellung1)
        Me.pnlAnwahl1.Controls.Add(Me.txtWahl1)
        Me.pnlAnwahl1.Controls.Add(Me.optWahl1)
        Me.pnlAnwahl1.Controls.Add(Me.picSelect1)
        Me.pnlAnwahl1.Controls.Add(Me.txtWahl2)
        Me.pnlAnwahl1.Controls.Add(Me.optWahl2)
        Me.pnlAnwahl1.Name = "pnlAnwahl1"
        '
        'Preisanzeige2
        '
        resources.ApplyResources(Me.Preisanzeige2, "Preisanzeige2")
        Me.Preisanzeige2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Preisanzeige2.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Preisanzeige2.DecimalPlaces = 0
        Me.Preisanzeige2.FontWährung = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Preisanzeige2.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        Me.Preisanzeige2.Name = "Preisanzeige2"
        Me.Preisanzeige2.PreisText = "0"
        Me.Preisanzeige2.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.Preisanzeige2.Währung = "€"
        '
        'Wahleinstellung2
        '
        resources.ApplyResources(Me.Wahleinstellung2, "Wahleinstellung2")
        Me.Wahleinstellung2.BackColor = System.Drawing.SystemColors.Control
        Me.Wahleinstellung2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Wahleinstellung2.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.Wahleinstellung2.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Wahleinstellung2.EvaState = Wahleinstellung.newEvaState.Eva5_0
        Me.Wahleinstellung2.Name = "Wahleinstellung2"
        Me.Wahleinstellung2.ShowState = Wahleinstellung.Ausrichtung.Cis500_21
        '
        'Preisanzeige1
        '
        resources.ApplyResources(Me.Preisanzeige1, "Preisanzeige1")
        Me.Preisanzeige1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Preisanzeige1.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Preisanzeige1.DecimalPlaces = 0
        Me.Preisanzeige1.FontWährung = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Preisanzeige1.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        Me.Preisanzeige1.Name = "Preisanzeige1"
        Me.Preisanzeige1.PreisText = "0"
        Me.Preisanzeige1.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.Preisanzeige1.Währung = "€"
        '
        'Wahleinstellung1
        '
        resources.ApplyResources(Me.Wahleinstellung1, "Wahleinstellung1")
        Me.Wahleinstellung1.BackColor = System.Drawing.SystemColors.Control
        Me.Wahleinstellung1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Wahleinstellung1.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.Wahleinstellung1.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Wahleinstellung1.EvaState = Wahleinstellung.newEvaState.Eva5_0
        Me.Wahleinstellung1.Name = "Wahleinstellung1"
        Me.Wahleinstellung1.ShowState = Wahleinstellung.Ausrichtung.Cis500_21
        '
        'txtWahl1
        '
        resources.ApplyResources(Me.txtWahl1, "txtWahl1")
        Me.txtWahl1.BackColor = System.Drawing.Color.Gainsboro
        Me.txtWahl1.Name = "txtWahl1"
        '
        'optWahl1
        '
        resources.ApplyResources(Me.optWahl1, "optWahl1")
        Me.optWahl1.BackColor = System.Drawing.Color.White
        Me.optWahl1.Name = "optWahl1"
        '
        'picSelect1
        '
        resources.ApplyResources(Me.picSelect1, "picSelect1")
        Me.picSelect1.BackColor = System.Drawing.Color.Black
        Me.picSelect1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picSelect1.Name = "picSelect1"
        Me.picSelect1.TabStop = False
        '
        'txtWahl2
        '
        resources.ApplyResources(Me.txtWahl2, "txtWahl2")
        Me.txtWahl2.BackColor = System.Drawing.Color.Gainsboro
        Me.txtWahl2.Name = "txtWahl2"
        '
        'optWahl2
        '
        resources.ApplyResources(Me.optWahl2, "optWahl2")
        Me.optWahl2.BackColor = System.Drawing.Color.White
        Me.optWahl2.Name = "optWahl2"
        '
        'PrintDialog1
        '
        Me.PrintDialog1.Document = Me.PrintDocument1
        '
        'PrintDocument1
        '
        Me.PrintDocument1.DocumentName = "ZuordnungCis500"
        '
        'PrintPreviewDialog1
        '
        resources.ApplyResources(Me.PrintPreviewDialog1, "PrintPreviewDialog1")
        Me.PrintPreviewDialog1.Document = Me.PrintDocument1
        Me.PrintPreviewDialog1.Name = "PrintPreviewDialog1"
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.DefaultExt = "xls"
        resources.ApplyResources(Me.SaveFileDialog1, "SaveFileDialog1")
        '
        'ZuordnungCis500_21Wahlen
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.fraAnwahlgesamt)
        Me.Controls.Add(Me.TabControl3)
        Me.Name = "ZuordnungCis500_21Wahlen"
        Me.TabControl3.ResumeLayout(False)
        Me.Zuordnung.ResumeLayout(False)
        Me.fraSchacht.ResumeLayout(False)
        Me.Preise.ResumeLayout(False)
        Me.pnlBecher.ResumeLayout(False)
        Me.fraAnwahlgesamt.ResumeLayout(False)
        Me.fraAnwahlgesamt.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlAlleAnwahlen.ResumeLayout(False)
        Me.pnlAnwahl12.ResumeLayout(False)
        Me.pnlAnwahl12.PerformLayout()
        CType(Me.picSelect12, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlAnwahl11.ResumeLayout(False)
        Me.pnlAnwahl11.PerformLayout()
        CType(Me.picSelect11, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlAnwahl10.ResumeLayout(False)
        Me.pnlAnwahl10.PerformLayout()
        CType(Me.picSelect10, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlAnwahl9.ResumeLayout(False)
        Me.pnlAnwahl9.PerformLayout()
        CType(Me.picSelect9, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlAnwahl8.ResumeLayout(False)
        Me.pnlAnwahl8.PerformLayout()
        CType(Me.picSelect8, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlAnwahl7.ResumeLayout(False)
        Me.pnlAnwahl7.PerformLayout()
        CType(Me.picSelect7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlAnwahl6.ResumeLayout(False)
        Me.pnlAnwahl6.PerformLayout()
        CType(Me.picSelect6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlAnwahl5.ResumeLayout(False)
        Me.pnlAnwahl5.PerformLayout()
        CType(Me.picSelect5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlAnwahl4.ResumeLayout(False)
        Me.pnlAnwahl4.PerformLayout()
        CType(Me.picSelect4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlAnwahl3.ResumeLayout(False)
        Me.pnlAnwahl3.PerformLayout()
        CType(Me.picSelect3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlAnwahl2.ResumeLayout(False)
        Me.pnlAnwahl2.PerformLayout()
        CType(Me.picSelect2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlAnwahl1.ResumeLayout(False)
        Me.pnlAnwahl1.PerformLayout()
        CType(Me.picSelect1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub


End Class
