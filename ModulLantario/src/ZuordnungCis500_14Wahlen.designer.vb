Partial Class ZuordnungCis500_14Wahlen
    Inherits System.Windows.Forms.UserControl

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ZuordnungCis500_14Wahlen))
        Me.fraAnwahlgesamt = New System.Windows.Forms.GroupBox()
        Me.lblEbene = New System.Windows.Forms.Label()
        Me.chkUm2 = New System.Windows.Forms.CheckBox()
        Me.txtDisplay = New System.Windows.Forms.TextBox()
        Me.chkUm1 = New System.Windows.Forms.CheckBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.txtWahl14 = New System.Windows.Forms.TextBox()
        Me.txtWahl13 = New System.Windows.Forms.TextBox()
        Me.txtWahl12 = New System.Windows.Forms.TextBox()
        Me.txtWahl11 = New System.Windows.Forms.TextBox()
        Me.txtWahl10 = New System.Windows.Forms.TextBox()
        Me.txtWahl9 = New System.Windows.Forms.TextBox()
        Me.txtWahl8 = New System.Windows.Forms.TextBox()
        Me.txtWahl7 = New System.Windows.Forms.TextBox()
        Me.txtWahl6 = New System.Windows.Forms.TextBox()
        Me.txtWahl5 = New System.Windows.Forms.TextBox()
        Me.txtWahl4 = New System.Windows.Forms.TextBox()
        Me.txtWahl3 = New System.Windows.Forms.TextBox()
        Me.txtWahl2 = New System.Windows.Forms.TextBox()
        Me.txtWahl1 = New System.Windows.Forms.TextBox()
        Me.fraAnwahl = New System.Windows.Forms.GroupBox()
        Me.optAnwahl14 = New Anwahl.UserControl1()
        Me.optAnwahl13 = New Anwahl.UserControl1()
        Me.optAnwahl12 = New Anwahl.UserControl1()
        Me.optAnwahl11 = New Anwahl.UserControl1()
        Me.optAnwahl10 = New Anwahl.UserControl1()
        Me.optAnwahl9 = New Anwahl.UserControl1()
        Me.optAnwahl8 = New Anwahl.UserControl1()
        Me.optAnwahl7 = New Anwahl.UserControl1()
        Me.optAnwahl6 = New Anwahl.UserControl1()
        Me.optAnwahl5 = New Anwahl.UserControl1()
        Me.optAnwahl4 = New Anwahl.UserControl1()
        Me.optAnwahl3 = New Anwahl.UserControl1()
        Me.optAnwahl2 = New Anwahl.UserControl1()
        Me.optAnwahl1 = New Anwahl.UserControl1()
        Me.TabControl3 = New System.Windows.Forms.TabControl()
        Me.Zuordnung = New System.Windows.Forms.TabPage()
        Me.fraSchacht = New System.Windows.Forms.GroupBox()
        Me.fraProdukte = New System.Windows.Forms.GroupBox()
        Me.fraZuwahl = New System.Windows.Forms.GroupBox()
        Me.Preise = New System.Windows.Forms.TabPage()
        Me.optPreisliste1 = New System.Windows.Forms.RadioButton()
        Me.optPreisliste2 = New System.Windows.Forms.RadioButton()
        Me.fraBecherpreis = New System.Windows.Forms.GroupBox()
        Me.pnlBecher2 = New System.Windows.Forms.Panel()
        Me.Becherpreis2 = New ModulLantario.Preisanzeige()
        Me.lblBecher2 = New System.Windows.Forms.Label()
        Me.pnlBecher1 = New System.Windows.Forms.Panel()
        Me.Becherpreis1 = New ModulLantario.Preisanzeige()
        Me.lblBecher1 = New System.Windows.Forms.Label()
        Me.pnlPreise = New System.Windows.Forms.Panel()
        Me.Preisanzeige14 = New ModulLantario.Preisanzeige()
        Me.Preisanzeige13 = New ModulLantario.Preisanzeige()
        Me.Preisanzeige12 = New ModulLantario.Preisanzeige()
        Me.Preisanzeige11 = New ModulLantario.Preisanzeige()
        Me.Preisanzeige10 = New ModulLantario.Preisanzeige()
        Me.Preisanzeige9 = New ModulLantario.Preisanzeige()
        Me.Preisanzeige8 = New ModulLantario.Preisanzeige()
        Me.Preisanzeige7 = New ModulLantario.Preisanzeige()
        Me.Preisanzeige6 = New ModulLantario.Preisanzeige()
        Me.Preisanzeige5 = New ModulLantario.Preisanzeige()
        Me.Preisanzeige4 = New ModulLantario.Preisanzeige()
        Me.Preisanzeige3 = New ModulLantario.Preisanzeige()
        Me.Preisanzeige2 = New ModulLantario.Preisanzeige()
        Me.Preisanzeige1 = New ModulLantario.Preisanzeige()
        Me.optPreisB = New System.Windows.Forms.RadioButton()
        Me.optPreisA = New System.Windows.Forms.RadioButton()
        Me.Einstellungen = New System.Windows.Forms.TabPage()
        Me.Wahleinstellung14 = New ModulLantario.Wahleinstellung()
        Me.Wahleinstellung13 = New ModulLantario.Wahleinstellung()
        Me.Wahleinstellung12 = New ModulLantario.Wahleinstellung()
        Me.Wahleinstellung11 = New ModulLantario.Wahleinstellung()
        Me.Wahleinstellung10 = New ModulLantario.Wahleinstellung()
        Me.Wahleinstellung9 = New ModulLantario.Wahleinstellung()
        Me.Wahleinstellung8 = New ModulLantario.Wahleinstellung()
        Me.Wahleinstellung7 = New ModulLantario.Wahleinstellung()
        Me.Wahleinstellung6 = New ModulLantario.Wahleinstellung()
        Me.Wahleinstellung5 = New ModulLantario.Wahleinstellung()
        Me.Wahleinstellung4 = New ModulLantario.Wahleinstellung()
        Me.Wahleinstellung3 = New ModulLantario.Wahleinstellung()
        Me.Wahleinstellung2 = New ModulLantario.Wahleinstellung()
        Me.Wahleinstellung1 = New ModulLantario.Wahleinstellung()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.fraAnwahlgesamt.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel7.SuspendLayout()
        Me.fraAnwahl.SuspendLayout()
        Me.TabControl3.SuspendLayout()
        Me.Zuordnung.SuspendLayout()
        Me.fraSchacht.SuspendLayout()
        Me.Preise.SuspendLayout()
        Me.fraBecherpreis.SuspendLayout()
        Me.pnlBecher2.SuspendLayout()
        Me.pnlBecher1.SuspendLayout()
        Me.pnlPreise.SuspendLayout()
        Me.Einstellungen.SuspendLayout()
        Me.SuspendLayout()
        '
        'fraAnwahlgesamt
        '
        Me.fraAnwahlgesamt.Controls.Add(Me.lblEbene)
        Me.fraAnwahlgesamt.Controls.Add(Me.chkUm2)
        Me.fraAnwahlgesamt.Controls.Add(Me.txtDisplay)
        Me.fraAnwahlgesamt.Controls.Add(Me.chkUm1)
        Me.fraAnwahlgesamt.Controls.Add(Me.PictureBox1)
        Me.fraAnwahlgesamt.Controls.Add(Me.Panel7)
        resources.ApplyResources(Me.fraAnwahlgesamt, "fraAnwahlgesamt")
        Me.fraAnwahlgesamt.Name = "fraAnwahlgesamt"
        Me.fraAnwahlgesamt.TabStop = False
        '
        'lblEbene
        '
        Me.lblEbene.BackColor = System.Drawing.Color.Black
        Me.lblEbene.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.lblEbene, "lblEbene")
        Me.lblEbene.ForeColor = System.Drawing.Color.White
        Me.lblEbene.Name = "lblEbene"
        '
        'chkUm2
        '
        resources.ApplyResources(Me.chkUm2, "chkUm2")
        Me.chkUm2.Name = "chkUm2"
        '
        'txtDisplay
        '
        Me.txtDisplay.BackColor = System.Drawing.Color.Green
        resources.ApplyResources(Me.txtDisplay, "txtDisplay")
        Me.txtDisplay.ForeColor = System.Drawing.Color.White
        Me.txtDisplay.Name = "txtDisplay"
        Me.txtDisplay.ReadOnly = True
        '
        'chkUm1
        '
        resources.ApplyResources(Me.chkUm1, "chkUm1")
        Me.chkUm1.BackColor = System.Drawing.SystemColors.Control
        Me.chkUm1.Name = "chkUm1"
        Me.chkUm1.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.SystemColors.Control
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.PictureBox1, "PictureBox1")
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.TabStop = False
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.SystemColors.Control
        Me.Panel7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel7.Controls.Add(Me.txtWahl14)
        Me.Panel7.Controls.Add(Me.txtWahl13)
        Me.Panel7.Controls.Add(Me.txtWahl12)
        Me.Panel7.Controls.Add(Me.txtWahl11)
        Me.Panel7.Controls.Add(Me.txtWahl10)
        Me.Panel7.Controls.Add(Me.txtWahl9)
        Me.Panel7.Controls.Add(Me.txtWahl8)
        Me.Panel7.Controls.Add(Me.txtWahl7)
        Me.Panel7.Controls.Add(Me.txtWahl6)
        Me.Panel7.Controls.Add(Me.txtWahl5)
        Me.Panel7.Controls.Add(Me.txtWahl4)
        Me.Panel7.Controls.Add(Me.txtWahl3)
        Me.Panel7.Controls.Add(Me.txtWahl2)
        Me.Panel7.Controls.Add(Me.txtWahl1)
        Me.Panel7.Controls.Add(Me.fraAnwahl)
        resources.ApplyResources(Me.Panel7, "Panel7")
        Me.Panel7.Name = "Panel7"
        '
        'txtWahl14
        '
        Me.txtWahl14.BackColor = System.Drawing.Color.Gainsboro
        resources.ApplyResources(Me.txtWahl14, "txtWahl14")
        Me.txtWahl14.Name = "txtWahl14"
        '
        'txtWahl13
        '
        Me.txtWahl13.BackColor = System.Drawing.Color.Gainsboro
        resources.ApplyResources(Me.txtWahl13, "txtWahl13")
        Me.txtWahl13.Name = "txtWahl13"
        '
        'txtWahl12
        '
        Me.txtWahl12.BackColor = System.Drawing.Color.Gainsboro
        resources.ApplyResources(Me.txtWahl12, "txtWahl12")
        Me.txtWahl12.Name = "txtWahl12"
        '
        'txtWahl11
        '
        Me.txtWahl11.BackColor = System.Drawing.Color.Gainsboro
        resources.ApplyResources(Me.txtWahl11, "txtWahl11")
        Me.txtWahl11.Name = "txtWahl11"
        '
        'txtWahl10
        '
        Me.txtWahl10.BackColor = System.Drawing.Color.Gainsboro
        resources.ApplyResources(Me.txtWahl10, "txtWahl10")
        Me.txtWahl10.Name = "txtWahl10"
        '
        'txtWahl9
        '
        Me.txtWahl9.BackColor = System.Drawing.Color.Gainsboro
        resources.ApplyResources(Me.txtWahl9, "txtWahl9")
        Me.txtWahl9.Name = "txtWahl9"
        '
        'txtWahl8
        '
        Me.txtWahl8.BackColor = System.Drawing.Color.Gainsboro
        resources.ApplyResources(Me.txtWahl8, "txtWahl8")
        Me.txtWahl8.Name = "txtWahl8"
        '
        'txtWahl7
        '
        Me.txtWahl7.BackColor = System.Drawing.Color.Gainsboro
        resources.ApplyResources(Me.txtWahl7, "txtWahl7")
        Me.txtWahl7.Name = "txtWahl7"
        '
        'txtWahl6
        '
        Me.txtWahl6.BackColor = System.Drawing.Color.Gainsboro
        resources.ApplyResources(Me.txtWahl6, "txtWahl6")
        Me.txtWahl6.Name = "txtWahl6"
        '
        'txtWahl5
        '
        Me.txtWahl5.BackColor = System.Drawing.Color.Gainsboro
        resources.ApplyResources(Me.txtWahl5, "txtWahl5")
        Me.txtWahl5.Name = "txtWahl5"
        '
        'txtWahl4
        '
        Me.txtWahl4.BackColor = System.Drawing.Color.Gainsboro
        resources.ApplyResources(Me.txtWahl4, "txtWahl4")
        Me.txtWahl4.Name = "txtWahl4"
        '
        'txtWahl3
        '
        Me.txtWahl3.BackColor = System.Drawing.Color.Gainsboro
        resources.ApplyResources(Me.txtWahl3, "txtWahl3")
        Me.txtWahl3.Name = "txtWahl3"
        '
        'txtWahl2
        '
        Me.txtWahl2.BackColor = System.Drawing.Color.Gainsboro
        resources.ApplyResources(Me.txtWahl2, "txtWahl2")
        Me.txtWahl2.Name = "txtWahl2"
        '
        'txtWahl1
        '
        Me.txtWahl1.BackColor = System.Drawing.Color.Gainsboro
        resources.ApplyResources(Me.txtWahl1, "txtWahl1")
        Me.txtWahl1.Name = "txtWahl1"
        '
        'fraAnwahl
        '
        Me.fraAnwahl.Controls.Add(Me.optAnwahl14)
        Me.fraAnwahl.Controls.Add(Me.optAnwahl13)
        Me.fraAnwahl.Controls.Add(Me.optAnwahl12)
        Me.fraAnwahl.Controls.Add(Me.optAnwahl11)
        Me.fraAnwahl.Controls.Add(Me.optAnwahl10)
        Me.fraAnwahl.Controls.Add(Me.optAnwahl9)
        Me.fraAnwahl.Controls.Add(Me.optAnwahl8)
        Me.fraAnwahl.Controls.Add(Me.optAnwahl7)
        Me.fraAnwahl.Controls.Add(Me.optAnwahl6)
        Me.fraAnwahl.Controls.Add(Me.optAnwahl5)
        Me.fraAnwahl.Controls.Add(Me.optAnwahl4)
        Me.fraAnwahl.Controls.Add(Me.optAnwahl3)
        Me.fraAnwahl.Controls.Add(Me.optAnwahl2)
        Me.fraAnwahl.Controls.Add(Me.optAnwahl1)
        resources.ApplyResources(Me.fraAnwahl, "fraAnwahl")
        Me.fraAnwahl.Name = "fraAnwahl"
        Me.fraAnwahl.TabStop = False
        '
        'optAnwahl14
        '
        Me.optAnwahl14.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.optAnwahl14, "optAnwahl14")
        Me.optAnwahl14.Name = "optAnwahl14"
        '
        'optAnwahl13
        '
        Me.optAnwahl13.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.optAnwahl13, "optAnwahl13")
        Me.optAnwahl13.Name = "optAnwahl13"
        '
        'optAnwahl12
        '
        Me.optAnwahl12.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.optAnwahl12, "optAnwahl12")
        Me.optAnwahl12.Name = "optAnwahl12"
        '
        'optAnwahl11
        '
        Me.optAnwahl11.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.optAnwahl11, "optAnwahl11")
        Me.optAnwahl11.Name = "optAnwahl11"
        '
        'optAnwahl10
        '
        Me.optAnwahl10.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.optAnwahl10, "optAnwahl10")
        Me.optAnwahl10.Name = "optAnwahl10"
        '
        'optAnwahl9
        '
        Me.optAnwahl9.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.optAnwahl9, "optAnwahl9")
        Me.optAnwahl9.Name = "optAnwahl9"
        '
        'optAnwahl8
        '
        Me.optAnwahl8.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.optAnwahl8, "optAnwahl8")
        Me.optAnwahl8.Name = "optAnwahl8"
        '
        'optAnwahl7
        '
        Me.optAnwahl7.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.optAnwahl7, "optAnwahl7")
        Me.optAnwahl7.Name = "optAnwahl7"
        '
        'optAnwahl6
        '
        Me.optAnwahl6.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.optAnwahl6, "optAnwahl6")
        Me.optAnwahl6.Name = "optAnwahl6"
        '
        'optAnwahl5
        '
        Me.optAnwahl5.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.optAnwahl5, "optAnwahl5")
        Me.optAnwahl5.Name = "optAnwahl5"
        '
        'optAnwahl4
        '
        Me.optAnwahl4.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.optAnwahl4, "optAnwahl4")
        Me.optAnwahl4.Name = "optAnwahl4"
        '
        'optAnwahl3
        '
        Me.optAnwahl3.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.optAnwahl3, "optAnwahl3")
        Me.optAnwahl3.Name = "optAnwahl3"
        '
        'optAnwahl2
        '
        Me.optAnwahl2.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.optAnwahl2, "optAnwahl2")
        Me.optAnwahl2.Name = "optAnwahl2"
        '
        'optAnwahl1
        '
        Me.optAnwahl1.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.optAnwahl1, "optAnwahl1")
        Me.optAnwahl1.Name = "optAnwahl1"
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
        Me.Zuordnung.Controls.Add(Me.fraSchacht)
        resources.ApplyResources(Me.Zuordnung, "Zuordnung")
        Me.Zuordnung.Name = "Zuordnung"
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
        Me.Preise.Controls.Add(Me.optPreisliste1)
        Me.Preise.Controls.Add(Me.optPreisliste2)
        Me.Preise.Controls.Add(Me.fraBecherpreis)
        Me.Preise.Controls.Add(Me.pnlPreise)
        Me.Preise.Controls.Add(Me.optPreisB)
        Me.Preise.Controls.Add(Me.optPreisA)
        resources.ApplyResources(Me.Preise, "Preise")
        Me.Preise.Name = "Preise"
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
        'fraBecherpreis
        '
        Me.fraBecherpreis.Controls.Add(Me.pnlBecher2)
        Me.fraBecherpreis.Controls.Add(Me.pnlBecher1)
        resources.ApplyResources(Me.fraBecherpreis, "fraBecherpreis")
        Me.fraBecherpreis.Name = "fraBecherpreis"
        Me.fraBecherpreis.TabStop = False
        '
        'pnlBecher2
        '
        Me.pnlBecher2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlBecher2.Controls.Add(Me.Becherpreis2)
        Me.pnlBecher2.Controls.Add(Me.lblBecher2)
        resources.ApplyResources(Me.pnlBecher2, "pnlBecher2")
        Me.pnlBecher2.Name = "pnlBecher2"
        '
        'Becherpreis2
        '
        Me.Becherpreis2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Becherpreis2.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Becherpreis2.DecimalPlaces = 0
        Me.Becherpreis2.FontWährung = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Becherpreis2.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        resources.ApplyResources(Me.Becherpreis2, "Becherpreis2")
        Me.Becherpreis2.Name = "Becherpreis2"
        Me.Becherpreis2.PreisText = "0"
        Me.Becherpreis2.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.Becherpreis2.Währung = "€"
        '
        'lblBecher2
        '
        resources.ApplyResources(Me.lblBecher2, "lblBecher2")
        Me.lblBecher2.Name = "lblBecher2"
        '
        'pnlBecher1
        '
        Me.pnlBecher1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlBecher1.Controls.Add(Me.Becherpreis1)
        Me.pnlBecher1.Controls.Add(Me.lblBecher1)
        resources.ApplyResources(Me.pnlBecher1, "pnlBecher1")
        Me.pnlBecher1.Name = "pnlBecher1"
        '
        'Becherpreis1
        '
        Me.Becherpreis1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Becherpreis1.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Becherpreis1.DecimalPlaces = 0
        Me.Becherpreis1.FontWährung = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Becherpreis1.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        resources.ApplyResources(Me.Becherpreis1, "Becherpreis1")
        Me.Becherpreis1.Name = "Becherpreis1"
        Me.Becherpreis1.PreisText = "0"
        Me.Becherpreis1.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.Becherpreis1.Währung = "€"
        '
        'lblBecher1
        '
        resources.ApplyResources(Me.lblBecher1, "lblBecher1")
        Me.lblBecher1.Name = "lblBecher1"
        '
        'pnlPreise
        '
        Me.pnlPreise.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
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
        resources.ApplyResources(Me.pnlPreise, "pnlPreise")
        Me.pnlPreise.Name = "pnlPreise"
        '
        'Preisanzeige14
        '
        Me.Preisanzeige14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Preisanzeige14.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Preisanzeige14.DecimalPlaces = 0
        Me.Preisanzeige14.FontWährung = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Preisanzeige14.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        resources.ApplyResources(Me.Preisanzeige14, "Preisanzeige14")
        Me.Preisanzeige14.Name = "Preisanzeige14"
        Me.Preisanzeige14.PreisText = "0"
        Me.Preisanzeige14.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.Preisanzeige14.Währung = "€"
        '
        'Preisanzeige13
        '
        Me.Preisanzeige13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Preisanzeige13.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Preisanzeige13.DecimalPlaces = 0
        Me.Preisanzeige13.FontWährung = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Preisanzeige13.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        resources.ApplyResources(Me.Preisanzeige13, "Preisanzeige13")
        Me.Preisanzeige13.Name = "Preisanzeige13"
        Me.Preisanzeige13.PreisText = "0"
        Me.Preisanzeige13.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.Preisanzeige13.Währung = "€"
        '
        'Preisanzeige12
        '
        Me.Preisanzeige12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Preisanzeige12.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Preisanzeige12.DecimalPlaces = 0
        Me.Preisanzeige12.FontWährung = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Preisanzeige12.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        resources.ApplyResources(Me.Preisanzeige12, "Preisanzeige12")
        Me.Preisanzeige12.Name = "Preisanzeige12"
        Me.Preisanzeige12.PreisText = "0"
        Me.Preisanzeige12.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.Preisanzeige12.Währung = "€"
        '
        'Preisanzeige11
        '
        Me.Preisanzeige11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Preisanzeige11.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Preisanzeige11.DecimalPlaces = 0
        Me.Preisanzeige11.FontWährung = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Preisanzeige11.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        resources.ApplyResources(Me.Preisanzeige11, "Preisanzeige11")
        Me.Preisanzeige11.Name = "Preisanzeige11"
        Me.Preisanzeige11.PreisText = "0"
        Me.Preisanzeige11.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.Preisanzeige11.Währung = "€"
        '
        'Preisanzeige10
        '
        Me.Preisanzeige10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Preisanzeige10.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Preisanzeige10.DecimalPlaces = 0
        Me.Preisanzeige10.FontWährung = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Preisanzeige10.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        resources.ApplyResources(Me.Preisanzeige10, "Preisanzeige10")
        Me.Preisanzeige10.Name = "Preisanzeige10"
        Me.Preisanzeige10.PreisText = "0"
        Me.Preisanzeige10.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.Preisanzeige10.Währung = "€"
        '
        'Preisanzeige9
        '
        Me.Preisanzeige9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Preisanzeige9.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Preisanzeige9.DecimalPlaces = 0
        Me.Preisanzeige9.FontWährung = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Preisanzeige9.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        resources.ApplyResources(Me.Preisanzeige9, "Preisanzeige9")
        Me.Preisanzeige9.Name = "Preisanzeige9"
        Me.Preisanzeige9.PreisText = "0"
        Me.Preisanzeige9.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.Preisanzeige9.Währung = "€"
        '
        'Preisanzeige8
        '
        Me.Preisanzeige8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Preisanzeige8.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Preisanzeige8.DecimalPlaces = 0
        Me.Preisanzeige8.FontWährung = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Preisanzeige8.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        resources.ApplyResources(Me.Preisanzeige8, "Preisanzeige8")
        Me.Preisanzeige8.Name = "Preisanzeige8"
        Me.Preisanzeige8.PreisText = "0"
        Me.Preisanzeige8.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.Preisanzeige8.Währung = "€"
        '
        'Preisanzeige7
        '
        Me.Preisanzeige7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Preisanzeige7.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Preisanzeige7.DecimalPlaces = 0
        Me.Preisanzeige7.FontWährung = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Preisanzeige7.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        resources.ApplyResources(Me.Preisanzeige7, "Preisanzeige7")
        Me.Preisanzeige7.Name = "Preisanzeige7"
        Me.Preisanzeige7.PreisText = "0"
        Me.Preisanzeige7.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.Preisanzeige7.Währung = "€"
        '
        'Preisanzeige6
        '
        Me.Preisanzeige6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Preisanzeige6.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Preisanzeige6.DecimalPlaces = 0
        Me.Preisanzeige6.FontWährung = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Preisanzeige6.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        resources.ApplyResources(Me.Preisanzeige6, "Preisanzeige6")
        Me.Preisanzeige6.Name = "Preisanzeige6"
        Me.Preisanzeige6.PreisText = "0"
        Me.Preisanzeige6.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.Preisanzeige6.Währung = "€"
        '
        'Preisanzeige5
        '
        Me.Preisanzeige5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Preisanzeige5.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Preisanzeige5.DecimalPlaces = 0
        Me.Preisanzeige5.FontWährung = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Preisanzeige5.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        resources.ApplyResources(Me.Preisanzeige5, "Preisanzeige5")
        Me.Preisanzeige5.Name = "Preisanzeige5"
        Me.Preisanzeige5.PreisText = "0"
        Me.Preisanzeige5.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.Preisanzeige5.Währung = "€"
        '
        'Preisanzeige4
        '
        Me.Preisanzeige4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Preisanzeige4.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Preisanzeige4.DecimalPlaces = 0
        Me.Preisanzeige4.FontWährung = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Preisanzeige4.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        resources.ApplyResources(Me.Preisanzeige4, "Preisanzeige4")
        Me.Preisanzeige4.Name = "Preisanzeige4"
        Me.Preisanzeige4.PreisText = "0"
        Me.Preisanzeige4.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.Preisanzeige4.Währung = "€"
        '
        'Preisanzeige3
        '
        Me.Preisanzeige3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Preisanzeige3.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Preisanzeige3.DecimalPlaces = 0
        Me.Preisanzeige3.FontWährung = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Preisanzeige3.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        resources.ApplyResources(Me.Preisanzeige3, "Preisanzeige3")
        Me.Preisanzeige3.Name = "Preisanzeige3"
        Me.Preisanzeige3.PreisText = "0"
        Me.Preisanzeige3.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.Preisanzeige3.Währung = "€"
        '
        'Preisanzeige2
        '
        Me.Preisanzeige2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Preisanzeige2.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Preisanzeige2.DecimalPlaces = 0
        Me.Preisanzeige2.FontWährung = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Preisanzeige2.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        resources.ApplyResources(Me.Preisanzeige2, "Preisanzeige2")
        Me.Preisanzeige2.Name = "Preisanzeige2"
        Me.Preisanzeige2.PreisText = "0"
        Me.Preisanzeige2.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.Preisanzeige2.Währung = "€"
        '
        'Preisanzeige1
        '
        Me.Preisanzeige1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Preisanzeige1.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Preisanzeige1.DecimalPlaces = 0
        Me.Preisanzeige1.FontWährung = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Preisanzeige1.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        resources.ApplyResources(Me.Preisanzeige1, "Preisanzeige1")
        Me.Preisanzeige1.Name = "Preisanzeige1"
        Me.Preisanzeige1.PreisText = "0"
        Me.Preisanzeige1.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.Preisanzeige1.Währung = "€"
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
        resources.ApplyResources(Me.Einstellungen, "Einstellungen")
        Me.Einstellungen.Name = "Einstellungen"
        '
        'Wahleinstellung14
        '
        Me.Wahleinstellung14.BackColor = System.Drawing.SystemColors.Control
        Me.Wahleinstellung14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Wahleinstellung14.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.Wahleinstellung14.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Wahleinstellung14.EvaState = ModulLantario.Wahleinstellung.newEvaState.Eva5_0
        resources.ApplyResources(Me.Wahleinstellung14, "Wahleinstellung14")
        Me.Wahleinstellung14.Name = "Wahleinstellung14"
        Me.Wahleinstellung14.ShowState = ModulLantario.Wahleinstellung.Ausrichtung.Cis500_14
        '
        'Wahleinstellung13
        '
        Me.Wahleinstellung13.BackColor = System.Drawing.SystemColors.Control
        Me.Wahleinstellung13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Wahleinstellung13.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.Wahleinstellung13.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Wahleinstellung13.EvaState = ModulLantario.Wahleinstellung.newEvaState.Eva5_0
        resources.ApplyResources(Me.Wahleinstellung13, "Wahleinstellung13")
        Me.Wahleinstellung13.Name = "Wahleinstellung13"
        Me.Wahleinstellung13.ShowState = ModulLantario.Wahleinstellung.Ausrichtung.Cis500_14
        '
        'Wahleinstellung12
        '
        Me.Wahleinstellung12.BackColor = System.Drawing.SystemColors.Control
        Me.Wahleinstellung12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Wahleinstellung12.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.Wahleinstellung12.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Wahleinstellung12.EvaState = ModulLantario.Wahleinstellung.newEvaState.Eva5_0
        resources.ApplyResources(Me.Wahleinstellung12, "Wahleinstellung12")
        Me.Wahleinstellung12.Name = "Wahleinstellung12"
        Me.Wahleinstellung12.ShowState = ModulLantario.Wahleinstellung.Ausrichtung.Cis500_14
        '
        'Wahleinstellung11
        '
        Me.Wahleinstellung11.BackColor = System.Drawing.SystemColors.Control
        Me.Wahleinstellung11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Wahleinstellung11.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.Wahleinstellung11.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Wahleinstellung11.EvaState = ModulLantario.Wahleinstellung.newEvaState.Eva5_0
        resources.ApplyResources(Me.Wahleinstellung11, "Wahleinstellung11")
        Me.Wahleinstellung11.Name = "Wahleinstellung11"
        Me.Wahleinstellung11.ShowState = ModulLantario.Wahleinstellung.Ausrichtung.Cis500_14
        '
        'Wahleinstellung10
        '
        Me.Wahleinstellung10.BackColor = System.Drawing.SystemColors.Control
        Me.Wahleinstellung10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Wahleinstellung10.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.Wahleinstellung10.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Wahleinstellung10.EvaState = ModulLantario.Wahleinstellung.newEvaState.Eva5_0
        resources.ApplyResources(Me.Wahleinstellung10, "Wahleinstellung10")
        Me.Wahleinstellung10.Name = "Wahleinstellung10"
        Me.Wahleinstellung10.ShowState = ModulLantario.Wahleinstellung.Ausrichtung.Cis500_14
        '
        'Wahleinstellung9
        '
        Me.Wahleinstellung9.BackColor = System.Drawing.SystemColors.Control
        Me.Wahleinstellung9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Wahleinstellung9.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.Wahleinstellung9.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Wahleinstellung9.EvaState = ModulLantario.Wahleinstellung.newEvaState.Eva5_0
        resources.ApplyResources(Me.Wahleinstellung9, "Wahleinstellung9")
        Me.Wahleinstellung9.Name = "Wahleinstellung9"
        Me.Wahleinstellung9.ShowState = ModulLantario.Wahleinstellung.Ausrichtung.Cis500_14
        '
        'Wahleinstellung8
        '
        Me.Wahleinstellung8.BackColor = System.Drawing.SystemColors.Control
        Me.Wahleinstellung8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Wahleinstellung8.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.Wahleinstellung8.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Wahleinstellung8.EvaState = ModulLantario.Wahleinstellung.newEvaState.Eva5_0
        resources.ApplyResources(Me.Wahleinstellung8, "Wahleinstellung8")
        Me.Wahleinstellung8.Name = "Wahleinstellung8"
        Me.Wahleinstellung8.ShowState = ModulLantario.Wahleinstellung.Ausrichtung.Cis500_14
        '
        'Wahleinstellung7
        '
        Me.Wahleinstellung7.BackColor = System.Drawing.SystemColors.Control
        Me.Wahleinstellung7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Wahleinstellung7.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.Wahleinstellung7.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Wahleinstellung7.EvaState = ModulLantario.Wahleinstellung.newEvaState.Eva5_0
        resources.ApplyResources(Me.Wahleinstellung7, "Wahleinstellung7")
        Me.Wahleinstellung7.Name = "Wahleinstellung7"
        Me.Wahleinstellung7.ShowState = ModulLantario.Wahleinstellung.Ausrichtung.Cis500_14
        '
        'Wahleinstellung6
        '
        Me.Wahleinstellung6.BackColor = System.Drawing.SystemColors.Control
        Me.Wahleinstellung6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Wahleinstellung6.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.Wahleinstellung6.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Wahleinstellung6.EvaState = ModulLantario.Wahleinstellung.newEvaState.Eva5_0
        resources.ApplyResources(Me.Wahleinstellung6, "Wahleinstellung6")
        Me.Wahleinstellung6.Name = "Wahleinstellung6"
        Me.Wahleinstellung6.ShowState = ModulLantario.Wahleinstellung.Ausrichtung.Cis500_14
        '
        'Wahleinstellung5
        '
        Me.Wahleinstellung5.BackColor = System.Drawing.SystemColors.Control
        Me.Wahleinstellung5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Wahleinstellung5.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.Wahleinstellung5.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Wahleinstellung5.EvaState = ModulLantario.Wahleinstellung.newEvaState.Eva5_0
        resources.ApplyResources(Me.Wahleinstellung5, "Wahleinstellung5")
        Me.Wahleinstellung5.Name = "Wahleinstellung5"
        Me.Wahleinstellung5.ShowState = ModulLantario.Wahleinstellung.Ausrichtung.Cis500_14
        '
        'Wahleinstellung4
        '
        Me.Wahleinstellung4.BackColor = System.Drawing.SystemColors.Control
        Me.Wahleinstellung4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Wahleinstellung4.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.Wahleinstellung4.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Wahleinstellung4.EvaState = ModulLantario.Wahleinstellung.newEvaState.Eva5_0
        resources.ApplyResources(Me.Wahleinstellung4, "Wahleinstellung4")
        Me.Wahleinstellung4.Name = "Wahleinstellung4"
        Me.Wahleinstellung4.ShowState = ModulLantario.Wahleinstellung.Ausrichtung.Cis500_14
        '
        'Wahleinstellung3
        '
        Me.Wahleinstellung3.BackColor = System.Drawing.SystemColors.Control
        Me.Wahleinstellung3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Wahleinstellung3.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.Wahleinstellung3.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Wahleinstellung3.EvaState = ModulLantario.Wahleinstellung.newEvaState.Eva5_0
        resources.ApplyResources(Me.Wahleinstellung3, "Wahleinstellung3")
        Me.Wahleinstellung3.Name = "Wahleinstellung3"
        Me.Wahleinstellung3.ShowState = ModulLantario.Wahleinstellung.Ausrichtung.Cis500_14
        '
        'Wahleinstellung2
        '
        Me.Wahleinstellung2.BackColor = System.Drawing.SystemColors.Control
        Me.Wahleinstellung2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Wahleinstellung2.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.Wahleinstellung2.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Wahleinstellung2.EvaState = ModulLantario.Wahleinstellung.newEvaState.Eva5_0
        resources.ApplyResources(Me.Wahleinstellung2, "Wahleinstellung2")
        Me.Wahleinstellung2.Name = "Wahleinstellung2"
        Me.Wahleinstellung2.ShowState = ModulLantario.Wahleinstellung.Ausrichtung.Cis500_14
        '
        'Wahleinstellung1
        '
        Me.Wahleinstellung1.BackColor = System.Drawing.SystemColors.Control
        Me.Wahleinstellung1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Wahleinstellung1.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.Wahleinstellung1.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Wahleinstellung1.EvaState = ModulLantario.Wahleinstellung.newEvaState.Eva5_0
        resources.ApplyResources(Me.Wahleinstellung1, "Wahleinstellung1")
        Me.Wahleinstellung1.Name = "Wahleinstellung1"
        Me.Wahleinstellung1.ShowState = ModulLantario.Wahleinstellung.Ausrichtung.Cis500_14
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.DefaultExt = "xls"
        resources.ApplyResources(Me.SaveFileDialog1, "SaveFileDialog1")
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
        'PrintDialog1
        '
        Me.PrintDialog1.Document = Me.PrintDocument1
        '
        'ZuordnungCis500_14Wahlen
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TabControl3)
        Me.Controls.Add(Me.fraAnwahlgesamt)
        Me.Name = "ZuordnungCis500_14Wahlen"
        Me.fraAnwahlgesamt.ResumeLayout(False)
        Me.fraAnwahlgesamt.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.fraAnwahl.ResumeLayout(False)
        Me.TabControl3.ResumeLayout(False)
        Me.Zuordnung.ResumeLayout(False)
        Me.fraSchacht.ResumeLayout(False)
        Me.Preise.ResumeLayout(False)
        Me.fraBecherpreis.ResumeLayout(False)
        Me.pnlBecher2.ResumeLayout(False)
        Me.pnlBecher1.ResumeLayout(False)
        Me.pnlPreise.ResumeLayout(False)
        Me.Einstellungen.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
