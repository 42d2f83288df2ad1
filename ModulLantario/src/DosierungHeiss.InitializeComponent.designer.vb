Partial Class DosierungHeiss
    Inherits System.Windows.Forms.UserControl

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DosierungHeiss))
        Me.conKopieren = New System.Windows.Forms.ContextMenu
        Me.mnuKopieren = New System.Windows.Forms.MenuItem
        Me.mnuEinfügen = New System.Windows.Forms.MenuItem
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog
        Me.PrintDocument2 = New System.Drawing.Printing.PrintDocument
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.C1XLBook2 = New C1.C1Excel.C1XLBook
        Me.PrintDocument3 = New System.Drawing.Printing.PrintDocument
        Me.Label86 = New System.Windows.Forms.Label
        Me.cboProdukt = New System.Windows.Forms.ComboBox
        Me.TabMotor = New System.Windows.Forms.TabControl
        Me.Motoreinstellungen = New System.Windows.Forms.TabPage
        Me.fraZuwahl = New System.Windows.Forms.GroupBox
        Me.fraWasser = New System.Windows.Forms.GroupBox
        Me.optAnpassung = New System.Windows.Forms.RadioButton
        Me.optOnTop = New System.Windows.Forms.RadioButton
        Me.chkZuwahl = New System.Windows.Forms.CheckBox
        Me.fraDruckwert3 = New System.Windows.Forms.GroupBox
        Me.dupDruckwert3 = New System.Windows.Forms.NumericUpDown
        Me.Label22 = New System.Windows.Forms.Label
        Me.fraDruckwert2 = New System.Windows.Forms.GroupBox
        Me.dupDruckwert2 = New System.Windows.Forms.NumericUpDown
        Me.Label21 = New System.Windows.Forms.Label
        Me.fraFrischbrüher = New System.Windows.Forms.GroupBox
        Me.fraVordosierung = New System.Windows.Forms.GroupBox
        Me.dupVordosierlaufzeit = New System.Windows.Forms.NumericUpDown
        Me.Label16 = New System.Windows.Forms.Label
        Me.fraVorbrühzeit = New System.Windows.Forms.GroupBox
        Me.dupVorbrühzeit = New System.Windows.Forms.NumericUpDown
        Me.Label17 = New System.Windows.Forms.Label
        Me.fraBrühzeit = New System.Windows.Forms.GroupBox
        Me.dupBrühzeit = New System.Windows.Forms.NumericUpDown
        Me.Label19 = New System.Windows.Forms.Label
        Me.fraNachblasen = New System.Windows.Forms.GroupBox
        Me.dupNachblasen = New System.Windows.Forms.NumericUpDown
        Me.Label20 = New System.Windows.Forms.Label
        Me.fraDruckwert1 = New System.Windows.Forms.GroupBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.dupDruckwert1 = New System.Windows.Forms.NumericUpDown
        Me.fraAllgemeinExtras = New System.Windows.Forms.GroupBox
        Me.chkReinigungsspritzer = New System.Windows.Forms.CheckBox
        Me.chkDoublePress = New System.Windows.Forms.CheckBox
        Me.Splitter1 = New System.Windows.Forms.Splitter
        Me.cboErsatzMotor = New System.Windows.Forms.ComboBox
        Me.Label29 = New System.Windows.Forms.Label
        Me.fraExtrasAllgemein = New System.Windows.Forms.GroupBox
        Me.chkKopplung = New System.Windows.Forms.CheckBox
        Me.fraSchwenkarmwartezeit = New System.Windows.Forms.GroupBox
        Me.dupSchwenkarmwartezeit = New System.Windows.Forms.NumericUpDown
        Me.Label145 = New System.Windows.Forms.Label
        Me.chkVorspuelen = New System.Windows.Forms.CheckBox
        Me.fraExtra = New System.Windows.Forms.GroupBox
        Me.DrehzahlExtra1 = New ModulLantario.Drehzahl
        Me.DrehzahlExtra2 = New ModulLantario.Drehzahl
        Me.fraExtraMengenstep2 = New System.Windows.Forms.GroupBox
        Me.dupExtraProduktMenge2 = New System.Windows.Forms.NumericUpDown
        Me.Label10 = New System.Windows.Forms.Label
        Me.fraExtraLaufzeit2 = New System.Windows.Forms.GroupBox
        Me.dupExtraProduktZeit2 = New System.Windows.Forms.NumericUpDown
        Me.Label12 = New System.Windows.Forms.Label
        Me.fraExtraMengenstep1 = New System.Windows.Forms.GroupBox
        Me.dupExtraProduktMenge = New System.Windows.Forms.NumericUpDown
        Me.Label6 = New System.Windows.Forms.Label
        Me.fraExtraLaufzeit1 = New System.Windows.Forms.GroupBox
        Me.dupExtraProduktZeit = New System.Windows.Forms.NumericUpDown
        Me.Label8 = New System.Windows.Forms.Label
        Me.chkZeit = New System.Windows.Forms.CheckBox
        Me.cboMotorgruppe = New System.Windows.Forms.ComboBox
        Me.Label123 = New System.Windows.Forms.Label
        Me.fraProdukt = New System.Windows.Forms.GroupBox
        Me.DrehzahlProdukt = New ModulLantario.Drehzahl
        Me.fraProduktmenge = New System.Windows.Forms.GroupBox
        Me.dupProduktmotormenge = New System.Windows.Forms.NumericUpDown
        Me.Label2 = New System.Windows.Forms.Label
        Me.fraProduktlaufzeit = New System.Windows.Forms.GroupBox
        Me.dupProduktmotorlaufzeit = New System.Windows.Forms.NumericUpDown
        Me.Label115 = New System.Windows.Forms.Label
        Me.fraProduktwartezeit = New System.Windows.Forms.GroupBox
        Me.dupProduktmotorwartezeit = New System.Windows.Forms.NumericUpDown
        Me.Label117 = New System.Windows.Forms.Label
        Me.cmdErsetzenProdukt = New System.Windows.Forms.Button
        Me.fraVentil = New System.Windows.Forms.GroupBox
        Me.Wasserlaufzeit1 = New ModulLantario.Wasserlaufzeit
        Me.DrehzahlVentil = New ModulLantario.Drehzahl
        Me.fraWassermenge = New System.Windows.Forms.GroupBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.dupVentilMenge = New System.Windows.Forms.NumericUpDown
        Me.fraWasserlaufzeit = New System.Windows.Forms.GroupBox
        Me.dupVentillaufzeit = New System.Windows.Forms.NumericUpDown
        Me.Label98 = New System.Windows.Forms.Label
        Me.fraWasserwartezeit = New System.Windows.Forms.GroupBox
        Me.dupVentilwartezeit = New System.Windows.Forms.NumericUpDown
        Me.Label104 = New System.Windows.Forms.Label
        Me.cmdErsetzenVentil = New System.Windows.Forms.Button
        Me.fraMixer = New System.Windows.Forms.GroupBox
        Me.DrehzahlMixer = New ModulLantario.Drehzahl
        Me.fraMixerlaufzeit = New System.Windows.Forms.GroupBox
        Me.dupMixermotorlaufzeit = New System.Windows.Forms.NumericUpDown
        Me.Label101 = New System.Windows.Forms.Label
        Me.fraMixerwartezeit = New System.Windows.Forms.GroupBox
        Me.dupMixermotorwartezeit = New System.Windows.Forms.NumericUpDown
        Me.Label99 = New System.Windows.Forms.Label
        Me.cmdErsetzenMixer = New System.Windows.Forms.Button
        Me.cbSeqIndex = New System.Windows.Forms.ComboBox
        Me.lbSeqIndex = New System.Windows.Forms.Label
        Me.fraMokka = New System.Windows.Forms.GroupBox
        Me.DrehzahlMokka = New ModulLantario.Drehzahl
        Me.optReduzierwert3 = New System.Windows.Forms.RadioButton
        Me.optReduzierwert2 = New System.Windows.Forms.RadioButton
        Me.optReduzierwert1 = New System.Windows.Forms.RadioButton
        Me.chkMokkaerlauben = New System.Windows.Forms.CheckBox
        Me.Diagramm = New System.Windows.Forms.TabPage
        Me.lbWatersumText = New System.Windows.Forms.Label
        Me.lbWatersumUnit = New System.Windows.Forms.Label
        Me.tbWatersum = New System.Windows.Forms.TextBox
        Me.chkKalibrierwerte = New System.Windows.Forms.CheckBox
        Me.lblTyp = New System.Windows.Forms.Label
        Me.lblProdukttyp = New System.Windows.Forms.Label
        Me.lblNummer = New System.Windows.Forms.Label
        Me.lblProduktnummer = New System.Windows.Forms.Label
        Me.fraDosierung = New System.Windows.Forms.GroupBox
        Me.chkZuwahlerlaubnis = New System.Windows.Forms.CheckBox
        Me.clbZuwahlen = New System.Windows.Forms.CheckedListBox
        Me.conProdukttyp = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tsmBrüh = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmInstant = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmKalt = New System.Windows.Forms.ToolStripMenuItem
        Me.TabMotor.SuspendLayout()
        Me.Motoreinstellungen.SuspendLayout()
        Me.fraZuwahl.SuspendLayout()
        Me.fraWasser.SuspendLayout()
        Me.fraDruckwert3.SuspendLayout()
        CType(Me.dupDruckwert3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraDruckwert2.SuspendLayout()
        CType(Me.dupDruckwert2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraFrischbrüher.SuspendLayout()
        Me.fraVordosierung.SuspendLayout()
        CType(Me.dupVordosierlaufzeit, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraVorbrühzeit.SuspendLayout()
        CType(Me.dupVorbrühzeit, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraBrühzeit.SuspendLayout()
        CType(Me.dupBrühzeit, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraNachblasen.SuspendLayout()
        CType(Me.dupNachblasen, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraDruckwert1.SuspendLayout()
        CType(Me.dupDruckwert1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraAllgemeinExtras.SuspendLayout()
        Me.fraExtrasAllgemein.SuspendLayout()
        Me.fraSchwenkarmwartezeit.SuspendLayout()
        CType(Me.dupSchwenkarmwartezeit, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraExtra.SuspendLayout()
        Me.fraExtraMengenstep2.SuspendLayout()
        CType(Me.dupExtraProduktMenge2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraExtraLaufzeit2.SuspendLayout()
        CType(Me.dupExtraProduktZeit2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraExtraMengenstep1.SuspendLayout()
        CType(Me.dupExtraProduktMenge, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraExtraLaufzeit1.SuspendLayout()
        CType(Me.dupExtraProduktZeit, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraProdukt.SuspendLayout()
        Me.fraProduktmenge.SuspendLayout()
        CType(Me.dupProduktmotormenge, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraProduktlaufzeit.SuspendLayout()
        CType(Me.dupProduktmotorlaufzeit, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraProduktwartezeit.SuspendLayout()
        CType(Me.dupProduktmotorwartezeit, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraVentil.SuspendLayout()
        Me.fraWassermenge.SuspendLayout()
        CType(Me.dupVentilMenge, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraWasserlaufzeit.SuspendLayout()
        CType(Me.dupVentillaufzeit, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraWasserwartezeit.SuspendLayout()
        CType(Me.dupVentilwartezeit, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraMixer.SuspendLayout()
        Me.fraMixerlaufzeit.SuspendLayout()
        CType(Me.dupMixermotorlaufzeit, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraMixerwartezeit.SuspendLayout()
        CType(Me.dupMixermotorwartezeit, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraMokka.SuspendLayout()
        Me.fraDosierung.SuspendLayout()
        Me.conProdukttyp.SuspendLayout()
        Me.SuspendLayout()
        '
        'conKopieren
        '
        Me.conKopieren.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuKopieren, Me.mnuEinfügen})
        resources.ApplyResources(Me.conKopieren, "conKopieren")
        '
        'mnuKopieren
        '
        resources.ApplyResources(Me.mnuKopieren, "mnuKopieren")
        Me.mnuKopieren.Index = 0
        '
        'mnuEinfügen
        '
        resources.ApplyResources(Me.mnuEinfügen, "mnuEinfügen")
        Me.mnuEinfügen.Index = 1
        '
        'PrintDialog1
        '
        Me.PrintDialog1.Document = Me.PrintDocument1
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
        'Label86
        '
        resources.ApplyResources(Me.Label86, "Label86")
        Me.Label86.BackColor = System.Drawing.SystemColors.Control
        Me.Label86.ForeColor = System.Drawing.SystemColors.Highlight
        Me.Label86.Name = "Label86"
        '
        'cboProdukt
        '
        resources.ApplyResources(Me.cboProdukt, "cboProdukt")
        Me.cboProdukt.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboProdukt.Name = "cboProdukt"
        '
        'TabMotor
        '
        resources.ApplyResources(Me.TabMotor, "TabMotor")
        Me.TabMotor.Controls.Add(Me.Motoreinstellungen)
        Me.TabMotor.Controls.Add(Me.Diagramm)
        Me.TabMotor.Name = "TabMotor"
        Me.TabMotor.SelectedIndex = 0
        '
        'Motoreinstellungen
        '
        resources.ApplyResources(Me.Motoreinstellungen, "Motoreinstellungen")
        Me.Motoreinstellungen.Controls.Add(Me.fraZuwahl)
        Me.Motoreinstellungen.Controls.Add(Me.fraDruckwert3)
        Me.Motoreinstellungen.Controls.Add(Me.fraDruckwert2)
        Me.Motoreinstellungen.Controls.Add(Me.fraFrischbrüher)
        Me.Motoreinstellungen.Controls.Add(Me.fraDruckwert1)
        Me.Motoreinstellungen.Controls.Add(Me.fraAllgemeinExtras)
        Me.Motoreinstellungen.Controls.Add(Me.Splitter1)
        Me.Motoreinstellungen.Controls.Add(Me.cboErsatzMotor)
        Me.Motoreinstellungen.Controls.Add(Me.Label29)
        Me.Motoreinstellungen.Controls.Add(Me.fraExtrasAllgemein)
        Me.Motoreinstellungen.Controls.Add(Me.fraExtra)
        Me.Motoreinstellungen.Controls.Add(Me.cboMotorgruppe)
        Me.Motoreinstellungen.Controls.Add(Me.Label123)
        Me.Motoreinstellungen.Controls.Add(Me.fraProdukt)
        Me.Motoreinstellungen.Controls.Add(Me.fraVentil)
        Me.Motoreinstellungen.Controls.Add(Me.fraMixer)
        Me.Motoreinstellungen.Controls.Add(Me.cbSeqIndex)
        Me.Motoreinstellungen.Controls.Add(Me.lbSeqIndex)
        Me.Motoreinstellungen.Controls.Add(Me.fraMokka)
        Me.Motoreinstellungen.Name = "Motoreinstellungen"
        '
        'fraZuwahl
        '
        resources.ApplyResources(Me.fraZuwahl, "fraZuwahl")
        Me.fraZuwahl.BackColor = System.Drawing.Color.Gainsboro
        Me.fraZuwahl.Controls.Add(Me.fraWasser)
        Me.fraZuwahl.Controls.Add(Me.chkZuwahl)
        Me.fraZuwahl.Name = "fraZuwahl"
        Me.fraZuwahl.TabStop = False
        '
        'fraWasser
        '
        resources.ApplyResources(Me.fraWasser, "fraWasser")
        Me.fraWasser.Controls.Add(Me.optAnpassung)
        Me.fraWasser.Controls.Add(Me.optOnTop)
        Me.fraWasser.Name = "fraWasser"
        Me.fraWasser.TabStop = False
        '
        'optAnpassung
        '
        resources.ApplyResources(Me.optAnpassung, "optAnpassung")
        Me.optAnpassung.Name = "optAnpassung"
        Me.optAnpassung.TabStop = True
        Me.optAnpassung.UseVisualStyleBackColor = True
        '
        'optOnTop
        '
        resources.ApplyResources(Me.optOnTop, "optOnTop")
        Me.optOnTop.Name = "optOnTop"
        Me.optOnTop.TabStop = True
        Me.optOnTop.UseVisualStyleBackColor = True
        '
        'chkZuwahl
        '
        resources.ApplyResources(Me.chkZuwahl, "chkZuwahl")
        Me.chkZuwahl.Name = "chkZuwahl"
        Me.chkZuwahl.UseVisualStyleBackColor = True
        '
        'fraDruckwert3
        '
        resources.ApplyResources(Me.fraDruckwert3, "fraDruckwert3")
        Me.fraDruckwert3.BackColor = System.Drawing.Color.Gainsboro
        Me.fraDruckwert3.Controls.Add(Me.dupDruckwert3)
        Me.fraDruckwert3.Controls.Add(Me.Label22)
        Me.fraDruckwert3.Name = "fraDruckwert3"
        Me.fraDruckwert3.TabStop = False
        '
        'dupDruckwert3
        '
        resources.ApplyResources(Me.dupDruckwert3, "dupDruckwert3")
        Me.dupDruckwert3.BackColor = System.Drawing.Color.White
        Me.dupDruckwert3.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.dupDruckwert3.Name = "dupDruckwert3"
        '
        'Label22
        '
        resources.ApplyResources(Me.Label22, "Label22")
        Me.Label22.Name = "Label22"
        '
        'fraDruckwert2
        '
        resources.ApplyResources(Me.fraDruckwert2, "fraDruckwert2")
        Me.fraDruckwert2.BackColor = System.Drawing.Color.Gainsboro
        Me.fraDruckwert2.Controls.Add(Me.dupDruckwert2)
        Me.fraDruckwert2.Controls.Add(Me.Label21)
        Me.fraDruckwert2.Name = "fraDruckwert2"
        Me.fraDruckwert2.TabStop = False
        '
        'dupDruckwert2
        '
        resources.ApplyResources(Me.dupDruckwert2, "dupDruckwert2")
        Me.dupDruckwert2.BackColor = System.Drawing.Color.White
        Me.dupDruckwert2.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.dupDruckwert2.Name = "dupDruckwert2"
        '
        'Label21
        '
        resources.ApplyResources(Me.Label21, "Label21")
        Me.Label21.Name = "Label21"
        '
        'fraFrischbrüher
        '
        resources.ApplyResources(Me.fraFrischbrüher, "fraFrischbrüher")
        Me.fraFrischbrüher.BackColor = System.Drawing.Color.Gainsboro
        Me.fraFrischbrüher.Controls.Add(Me.fraVordosierung)
        Me.fraFrischbrüher.Controls.Add(Me.fraVorbrühzeit)
        Me.fraFrischbrüher.Controls.Add(Me.fraBrühzeit)
        Me.fraFrischbrüher.Controls.Add(Me.fraNachblasen)
        Me.fraFrischbrüher.Name = "fraFrischbrüher"
        Me.fraFrischbrüher.TabStop = False
        '
        'fraVordosierung
        '
        resources.ApplyResources(Me.fraVordosierung, "fraVordosierung")
        Me.fraVordosierung.Controls.Add(Me.dupVordosierlaufzeit)
        Me.fraVordosierung.Controls.Add(Me.Label16)
        Me.fraVordosierung.Name = "fraVordosierung"
        Me.fraVordosierung.TabStop = False
        '
        'dupVordosierlaufzeit
        '
        resources.ApplyResources(Me.dupVordosierlaufzeit, "dupVordosierlaufzeit")
        Me.dupVordosierlaufzeit.BackColor = System.Drawing.Color.White
        Me.dupVordosierlaufzeit.DecimalPlaces = 1
        Me.dupVordosierlaufzeit.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.dupVordosierlaufzeit.Name = "dupVordosierlaufzeit"
        '
        'Label16
        '
        resources.ApplyResources(Me.Label16, "Label16")
        Me.Label16.Name = "Label16"
        '
        'fraVorbrühzeit
        '
        resources.ApplyResources(Me.fraVorbrühzeit, "fraVorbrühzeit")
        Me.fraVorbrühzeit.Controls.Add(Me.dupVorbrühzeit)
        Me.fraVorbrühzeit.Controls.Add(Me.Label17)
        Me.fraVorbrühzeit.Name = "fraVorbrühzeit"
        Me.fraVorbrühzeit.TabStop = False
        '
        'dupVorbrühzeit
        '
        resources.ApplyResources(Me.dupVorbrühzeit, "dupVorbrühzeit")
        Me.dupVorbrühzeit.BackColor = System.Drawing.Color.White
        Me.dupVorbrühzeit.DecimalPlaces = 1
        Me.dupVorbrühzeit.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.dupVorbrühzeit.Name = "dupVorbrühzeit"
        '
        'Label17
        '
        resources.ApplyResources(Me.Label17, "Label17")
        Me.Label17.Name = "Label17"
        '
        'fraBrühzeit
        '
        resources.ApplyResources(Me.fraBrühzeit, "fraBrühzeit")
        Me.fraBrühzeit.Controls.Add(Me.dupBrühzeit)
        Me.fraBrühzeit.Controls.Add(Me.Label19)
        Me.fraBrühzeit.Name = "fraBrühzeit"
        Me.fraBrühzeit.TabStop = False
        '
        'dupBrühzeit
        '
        resources.ApplyResources(Me.dupBrühzeit, "dupBrühzeit")
        Me.dupBrühzeit.BackColor = System.Drawing.Color.White
        Me.dupBrühzeit.DecimalPlaces = 1
        Me.dupBrühzeit.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.dupBrühzeit.Name = "dupBrühzeit"
        '
        'Label19
        '
        resources.ApplyResources(Me.Label19, "Label19")
        Me.Label19.Name = "Label19"
        '
        'fraNachblasen
        '
        resources.ApplyResources(Me.fraNachblasen, "fraNachblasen")
        Me.fraNachblasen.Controls.Add(Me.dupNachblasen)
        Me.fraNachblasen.Controls.Add(Me.Label20)
        Me.fraNachblasen.Name = "fraNachblasen"
        Me.fraNachblasen.TabStop = False
        '
        'dupNachblasen
        '
        resources.ApplyResources(Me.dupNachblasen, "dupNachblasen")
        Me.dupNachblasen.BackColor = System.Drawing.Color.White
        Me.dupNachblasen.DecimalPlaces = 1
        Me.dupNachblasen.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.dupNachblasen.Name = "dupNachblasen"
        '
        'Label20
        '
        resources.ApplyResources(Me.Label20, "Label20")
        Me.Label20.Name = "Label20"
        '
        'fraDruckwert1
        '
        resources.ApplyResources(Me.fraDruckwert1, "fraDruckwert1")
        Me.fraDruckwert1.BackColor = System.Drawing.Color.Gainsboro
        Me.fraDruckwert1.Controls.Add(Me.Label18)
        Me.fraDruckwert1.Controls.Add(Me.dupDruckwert1)
        Me.fraDruckwert1.Name = "fraDruckwert1"
        Me.fraDruckwert1.TabStop = False
        '
        'Label18
        '
        resources.ApplyResources(Me.Label18, "Label18")
        Me.Label18.Name = "Label18"
        '
        'dupDruckwert1
        '
        resources.ApplyResources(Me.dupDruckwert1, "dupDruckwert1")
        Me.dupDruckwert1.BackColor = System.Drawing.Color.White
        Me.dupDruckwert1.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.dupDruckwert1.Name = "dupDruckwert1"
        '
        'fraAllgemeinExtras
        '
        resources.ApplyResources(Me.fraAllgemeinExtras, "fraAllgemeinExtras")
        Me.fraAllgemeinExtras.BackColor = System.Drawing.Color.Gainsboro
        Me.fraAllgemeinExtras.Controls.Add(Me.chkReinigungsspritzer)
        Me.fraAllgemeinExtras.Controls.Add(Me.chkDoublePress)
        Me.fraAllgemeinExtras.Name = "fraAllgemeinExtras"
        Me.fraAllgemeinExtras.TabStop = False
        '
        'chkReinigungsspritzer
        '
        resources.ApplyResources(Me.chkReinigungsspritzer, "chkReinigungsspritzer")
        Me.chkReinigungsspritzer.Name = "chkReinigungsspritzer"
        '
        'chkDoublePress
        '
        resources.ApplyResources(Me.chkDoublePress, "chkDoublePress")
        Me.chkDoublePress.Name = "chkDoublePress"
        '
        'Splitter1
        '
        resources.ApplyResources(Me.Splitter1, "Splitter1")
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.TabStop = False
        '
        'cboErsatzMotor
        '
        resources.ApplyResources(Me.cboErsatzMotor, "cboErsatzMotor")
        Me.cboErsatzMotor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboErsatzMotor.Name = "cboErsatzMotor"
        '
        'Label29
        '
        resources.ApplyResources(Me.Label29, "Label29")
        Me.Label29.Name = "Label29"
        '
        'fraExtrasAllgemein
        '
        resources.ApplyResources(Me.fraExtrasAllgemein, "fraExtrasAllgemein")
        Me.fraExtrasAllgemein.BackColor = System.Drawing.Color.Gainsboro
        Me.fraExtrasAllgemein.Controls.Add(Me.chkKopplung)
        Me.fraExtrasAllgemein.Controls.Add(Me.fraSchwenkarmwartezeit)
        Me.fraExtrasAllgemein.Controls.Add(Me.chkVorspuelen)
        Me.fraExtrasAllgemein.Name = "fraExtrasAllgemein"
        Me.fraExtrasAllgemein.TabStop = False
        '
        'chkKopplung
        '
        resources.ApplyResources(Me.chkKopplung, "chkKopplung")
        Me.chkKopplung.Name = "chkKopplung"
        '
        'fraSchwenkarmwartezeit
        '
        resources.ApplyResources(Me.fraSchwenkarmwartezeit, "fraSchwenkarmwartezeit")
        Me.fraSchwenkarmwartezeit.BackColor = System.Drawing.Color.Gainsboro
        Me.fraSchwenkarmwartezeit.Controls.Add(Me.dupSchwenkarmwartezeit)
        Me.fraSchwenkarmwartezeit.Controls.Add(Me.Label145)
        Me.fraSchwenkarmwartezeit.Name = "fraSchwenkarmwartezeit"
        Me.fraSchwenkarmwartezeit.TabStop = False
        '
        'dupSchwenkarmwartezeit
        '
        resources.ApplyResources(Me.dupSchwenkarmwartezeit, "dupSchwenkarmwartezeit")
        Me.dupSchwenkarmwartezeit.BackColor = System.Drawing.Color.White
        Me.dupSchwenkarmwartezeit.Maximum = New Decimal(New Integer() {200, 0, 0, 0})
        Me.dupSchwenkarmwartezeit.Name = "dupSchwenkarmwartezeit"
        '
        'Label145
        '
        resources.ApplyResources(Me.Label145, "Label145")
        Me.Label145.Name = "Label145"
        '
        'chkVorspuelen
        '
        resources.ApplyResources(Me.chkVorspuelen, "chkVorspuelen")
        Me.chkVorspuelen.Name = "chkVorspuelen"
        '
        'fraExtra
        '
        resources.ApplyResources(Me.fraExtra, "fraExtra")
        Me.fraExtra.BackColor = System.Drawing.Color.Gainsboro
        Me.fraExtra.Controls.Add(Me.DrehzahlExtra1)
        Me.fraExtra.Controls.Add(Me.DrehzahlExtra2)
        Me.fraExtra.Controls.Add(Me.fraExtraMengenstep2)
        Me.fraExtra.Controls.Add(Me.fraExtraLaufzeit2)
        Me.fraExtra.Controls.Add(Me.fraExtraMengenstep1)
        Me.fraExtra.Controls.Add(Me.fraExtraLaufzeit1)
        Me.fraExtra.Controls.Add(Me.chkZeit)
        Me.fraExtra.Name = "fraExtra"
        Me.fraExtra.TabStop = False
        '
        'DrehzahlExtra1
        '
        resources.ApplyResources(Me.DrehzahlExtra1, "DrehzahlExtra1")
        Me.DrehzahlExtra1.AnzeigeBackColor = System.Drawing.Color.Black
        Me.DrehzahlExtra1.BackColor = System.Drawing.Color.DarkGray
        Me.DrehzahlExtra1.DefaultText = "Drehzahl 1:"
        Me.DrehzahlExtra1.ForeColor = System.Drawing.Color.White
        Me.DrehzahlExtra1.LabelForeColor = System.Drawing.Color.Red
        Me.DrehzahlExtra1.Maximum = 100
        Me.DrehzahlExtra1.Minimum = 0
        Me.DrehzahlExtra1.Name = "DrehzahlExtra1"
        Me.DrehzahlExtra1.ToolTip1 = Nothing
        Me.DrehzahlExtra1.ToolTip2 = Nothing
        Me.DrehzahlExtra1.Value = 0
        '
        'DrehzahlExtra2
        '
        resources.ApplyResources(Me.DrehzahlExtra2, "DrehzahlExtra2")
        Me.DrehzahlExtra2.AnzeigeBackColor = System.Drawing.Color.Black
        Me.DrehzahlExtra2.BackColor = System.Drawing.Color.DarkGray
        Me.DrehzahlExtra2.DefaultText = "Drehzahl 2:"
        Me.DrehzahlExtra2.ForeColor = System.Drawing.Color.White
        Me.DrehzahlExtra2.LabelForeColor = System.Drawing.Color.Red
        Me.DrehzahlExtra2.Maximum = 100
        Me.DrehzahlExtra2.Minimum = 0
        Me.DrehzahlExtra2.Name = "DrehzahlExtra2"
        Me.DrehzahlExtra2.ToolTip1 = Nothing
        Me.DrehzahlExtra2.ToolTip2 = Nothing
        Me.DrehzahlExtra2.Value = 0
        '
        'fraExtraMengenstep2
        '
        resources.ApplyResources(Me.fraExtraMengenstep2, "fraExtraMengenstep2")
        Me.fraExtraMengenstep2.BackColor = System.Drawing.Color.Gainsboro
        Me.fraExtraMengenstep2.Controls.Add(Me.dupExtraProduktMenge2)
        Me.fraExtraMengenstep2.Controls.Add(Me.Label10)
        Me.fraExtraMengenstep2.Name = "fraExtraMengenstep2"
        Me.fraExtraMengenstep2.TabStop = False
        '
        'dupExtraProduktMenge2
        '
        resources.ApplyResources(Me.dupExtraProduktMenge2, "dupExtraProduktMenge2")
        Me.dupExtraProduktMenge2.DecimalPlaces = 1
        Me.dupExtraProduktMenge2.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.dupExtraProduktMenge2.Maximum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.dupExtraProduktMenge2.Name = "dupExtraProduktMenge2"
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.Name = "Label10"
        '
        'fraExtraLaufzeit2
        '
        resources.ApplyResources(Me.fraExtraLaufzeit2, "fraExtraLaufzeit2")
        Me.fraExtraLaufzeit2.BackColor = System.Drawing.Color.Gainsboro
        Me.fraExtraLaufzeit2.Controls.Add(Me.dupExtraProduktZeit2)
        Me.fraExtraLaufzeit2.Controls.Add(Me.Label12)
        Me.fraExtraLaufzeit2.Name = "fraExtraLaufzeit2"
        Me.fraExtraLaufzeit2.TabStop = False
        '
        'dupExtraProduktZeit2
        '
        resources.ApplyResources(Me.dupExtraProduktZeit2, "dupExtraProduktZeit2")
        Me.dupExtraProduktZeit2.DecimalPlaces = 1
        Me.dupExtraProduktZeit2.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.dupExtraProduktZeit2.Maximum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.dupExtraProduktZeit2.Name = "dupExtraProduktZeit2"
        '
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.Name = "Label12"
        '
        'fraExtraMengenstep1
        '
        resources.ApplyResources(Me.fraExtraMengenstep1, "fraExtraMengenstep1")
        Me.fraExtraMengenstep1.BackColor = System.Drawing.Color.Gainsboro
        Me.fraExtraMengenstep1.Controls.Add(Me.dupExtraProduktMenge)
        Me.fraExtraMengenstep1.Controls.Add(Me.Label6)
        Me.fraExtraMengenstep1.Name = "fraExtraMengenstep1"
        Me.fraExtraMengenstep1.TabStop = False
        '
        'dupExtraProduktMenge
        '
        resources.ApplyResources(Me.dupExtraProduktMenge, "dupExtraProduktMenge")
        Me.dupExtraProduktMenge.DecimalPlaces = 1
        Me.dupExtraProduktMenge.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.dupExtraProduktMenge.Maximum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.dupExtraProduktMenge.Name = "dupExtraProduktMenge"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'fraExtraLaufzeit1
        '
        resources.ApplyResources(Me.fraExtraLaufzeit1, "fraExtraLaufzeit1")
        Me.fraExtraLaufzeit1.BackColor = System.Drawing.Color.Gainsboro
        Me.fraExtraLaufzeit1.Controls.Add(Me.dupExtraProduktZeit)
        Me.fraExtraLaufzeit1.Controls.Add(Me.Label8)
        Me.fraExtraLaufzeit1.Name = "fraExtraLaufzeit1"
        Me.fraExtraLaufzeit1.TabStop = False
        '
        'dupExtraProduktZeit
        '
        resources.ApplyResources(Me.dupExtraProduktZeit, "dupExtraProduktZeit")
        Me.dupExtraProduktZeit.DecimalPlaces = 1
        Me.dupExtraProduktZeit.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.dupExtraProduktZeit.Maximum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.dupExtraProduktZeit.Name = "dupExtraProduktZeit"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'chkZeit
        '
        resources.ApplyResources(Me.chkZeit, "chkZeit")
        Me.chkZeit.Name = "chkZeit"
        '
        'cboMotorgruppe
        '
        resources.ApplyResources(Me.cboMotorgruppe, "cboMotorgruppe")
        Me.cboMotorgruppe.ContextMenu = Me.conKopieren
        Me.cboMotorgruppe.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMotorgruppe.Name = "cboMotorgruppe"
        '
        'Label123
        '
        resources.ApplyResources(Me.Label123, "Label123")
        Me.Label123.Name = "Label123"
        '
        'fraProdukt
        '
        resources.ApplyResources(Me.fraProdukt, "fraProdukt")
        Me.fraProdukt.BackColor = System.Drawing.Color.Gainsboro
        Me.fraProdukt.Controls.Add(Me.DrehzahlProdukt)
        Me.fraProdukt.Controls.Add(Me.fraProduktmenge)
        Me.fraProdukt.Controls.Add(Me.fraProduktlaufzeit)
        Me.fraProdukt.Controls.Add(Me.fraProduktwartezeit)
        Me.fraProdukt.Controls.Add(Me.cmdErsetzenProdukt)
        Me.fraProdukt.Name = "fraProdukt"
        Me.fraProdukt.TabStop = False
        '
        'DrehzahlProdukt
        '
        resources.ApplyResources(Me.DrehzahlProdukt, "DrehzahlProdukt")
        Me.DrehzahlProdukt.AnzeigeBackColor = System.Drawing.SystemColors.Control
        Me.DrehzahlProdukt.BackColor = System.Drawing.Color.Black
        Me.DrehzahlProdukt.DefaultText = "Drehzahl:"
        Me.DrehzahlProdukt.ForeColor = System.Drawing.Color.White
        Me.DrehzahlProdukt.LabelForeColor = System.Drawing.Color.Red
        Me.DrehzahlProdukt.Maximum = 100
        Me.DrehzahlProdukt.Minimum = 0
        Me.DrehzahlProdukt.Name = "DrehzahlProdukt"
        Me.DrehzahlProdukt.ToolTip1 = Nothing
        Me.DrehzahlProdukt.ToolTip2 = Nothing
        Me.DrehzahlProdukt.Value = 0
        '
        'fraProduktmenge
        '
        resources.ApplyResources(Me.fraProduktmenge, "fraProduktmenge")
        Me.fraProduktmenge.BackColor = System.Drawing.Color.Gainsboro
        Me.fraProduktmenge.Controls.Add(Me.dupProduktmotormenge)
        Me.fraProduktmenge.Controls.Add(Me.Label2)
        Me.fraProduktmenge.Name = "fraProduktmenge"
        Me.fraProduktmenge.TabStop = False
        '
        'dupProduktmotormenge
        '
        resources.ApplyResources(Me.dupProduktmotormenge, "dupProduktmotormenge")
        Me.dupProduktmotormenge.DecimalPlaces = 1
        Me.dupProduktmotormenge.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.dupProduktmotormenge.Maximum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.dupProduktmotormenge.Name = "dupProduktmotormenge"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'fraProduktlaufzeit
        '
        resources.ApplyResources(Me.fraProduktlaufzeit, "fraProduktlaufzeit")
        Me.fraProduktlaufzeit.BackColor = System.Drawing.Color.Gainsboro
        Me.fraProduktlaufzeit.Controls.Add(Me.dupProduktmotorlaufzeit)
        Me.fraProduktlaufzeit.Controls.Add(Me.Label115)
        Me.fraProduktlaufzeit.Name = "fraProduktlaufzeit"
        Me.fraProduktlaufzeit.TabStop = False
        '
        'dupProduktmotorlaufzeit
        '
        resources.ApplyResources(Me.dupProduktmotorlaufzeit, "dupProduktmotorlaufzeit")
        Me.dupProduktmotorlaufzeit.BackColor = System.Drawing.Color.White
        Me.dupProduktmotorlaufzeit.DecimalPlaces = 1
        Me.dupProduktmotorlaufzeit.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.dupProduktmotorlaufzeit.Maximum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.dupProduktmotorlaufzeit.Name = "dupProduktmotorlaufzeit"
        '
        'Label115
        '
        resources.ApplyResources(Me.Label115, "Label115")
        Me.Label115.Name = "Label115"
        '
        'fraProduktwartezeit
        '
        resources.ApplyResources(Me.fraProduktwartezeit, "fraProduktwartezeit")
        Me.fraProduktwartezeit.BackColor = System.Drawing.Color.Gainsboro
        Me.fraProduktwartezeit.Controls.Add(Me.dupProduktmotorwartezeit)
        Me.fraProduktwartezeit.Controls.Add(Me.Label117)
        Me.fraProduktwartezeit.Name = "fraProduktwartezeit"
        Me.fraProduktwartezeit.TabStop = False
        '
        'dupProduktmotorwartezeit
        '
        resources.ApplyResources(Me.dupProduktmotorwartezeit, "dupProduktmotorwartezeit")
        Me.dupProduktmotorwartezeit.BackColor = System.Drawing.Color.White
        Me.dupProduktmotorwartezeit.DecimalPlaces = 1
        Me.dupProduktmotorwartezeit.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.dupProduktmotorwartezeit.Maximum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.dupProduktmotorwartezeit.Name = "dupProduktmotorwartezeit"
        '
        'Label117
        '
        resources.ApplyResources(Me.Label117, "Label117")
        Me.Label117.Name = "Label117"
        '
        'cmdErsetzenProdukt
        '
        resources.ApplyResources(Me.cmdErsetzenProdukt, "cmdErsetzenProdukt")
        Me.cmdErsetzenProdukt.Name = "cmdErsetzenProdukt"
        Me.cmdErsetzenProdukt.TabStop = False
        '
        'fraVentil
        '
        resources.ApplyResources(Me.fraVentil, "fraVentil")
        Me.fraVentil.BackColor = System.Drawing.Color.Gainsboro
        Me.fraVentil.Controls.Add(Me.Wasserlaufzeit1)
        Me.fraVentil.Controls.Add(Me.DrehzahlVentil)
        Me.fraVentil.Controls.Add(Me.fraWassermenge)
        Me.fraVentil.Controls.Add(Me.fraWasserlaufzeit)
        Me.fraVentil.Controls.Add(Me.fraWasserwartezeit)
        Me.fraVentil.Controls.Add(Me.cmdErsetzenVentil)
        Me.fraVentil.Name = "fraVentil"
        Me.fraVentil.TabStop = False
        '
        'Wasserlaufzeit1
        '
        resources.ApplyResources(Me.Wasserlaufzeit1, "Wasserlaufzeit1")
        Me.Wasserlaufzeit1.DefaultText = "Wasserlaufzeit:"
        Me.Wasserlaufzeit1.Name = "Wasserlaufzeit1"
        Me.Wasserlaufzeit1.ToolTipText = Nothing
        Me.Wasserlaufzeit1.Value = 0.0R
        '
        'DrehzahlVentil
        '
        resources.ApplyResources(Me.DrehzahlVentil, "DrehzahlVentil")
        Me.DrehzahlVentil.AnzeigeBackColor = System.Drawing.SystemColors.Control
        Me.DrehzahlVentil.BackColor = System.Drawing.Color.Black
        Me.DrehzahlVentil.DefaultText = "Drehzahl:"
        Me.DrehzahlVentil.ForeColor = System.Drawing.Color.White
        Me.DrehzahlVentil.LabelForeColor = System.Drawing.Color.Red
        Me.DrehzahlVentil.Maximum = 100
        Me.DrehzahlVentil.Minimum = 0
        Me.DrehzahlVentil.Name = "DrehzahlVentil"
        Me.DrehzahlVentil.ToolTip1 = Nothing
        Me.DrehzahlVentil.ToolTip2 = Nothing
        Me.DrehzahlVentil.Value = 0
        '
        'fraWassermenge
        '
        resources.ApplyResources(Me.fraWassermenge, "fraWassermenge")
        Me.fraWassermenge.BackColor = System.Drawing.Color.Gainsboro
        Me.fraWassermenge.Controls.Add(Me.Label4)
        Me.fraWassermenge.Controls.Add(Me.dupVentilMenge)
        Me.fraWassermenge.Name = "fraWassermenge"
        Me.fraWassermenge.TabStop = False
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'dupVentilMenge
        '
        resources.ApplyResources(Me.dupVentilMenge, "dupVentilMenge")
        Me.dupVentilMenge.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.dupVentilMenge.Name = "dupVentilMenge"
        '
        'fraWasserlaufzeit
        '
        resources.ApplyResources(Me.fraWasserlaufzeit, "fraWasserlaufzeit")
        Me.fraWasserlaufzeit.BackColor = System.Drawing.Color.Gainsboro
        Me.fraWasserlaufzeit.Controls.Add(Me.dupVentillaufzeit)
        Me.fraWasserlaufzeit.Controls.Add(Me.Label98)
        Me.fraWasserlaufzeit.Name = "fraWasserlaufzeit"
        Me.fraWasserlaufzeit.TabStop = False
        '
        'dupVentillaufzeit
        '
        resources.ApplyResources(Me.dupVentillaufzeit, "dupVentillaufzeit")
        Me.dupVentillaufzeit.BackColor = System.Drawing.Color.White
        Me.dupVentillaufzeit.DecimalPlaces = 1
        Me.dupVentillaufzeit.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.dupVentillaufzeit.Maximum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.dupVentillaufzeit.Name = "dupVentillaufzeit"
        '
        'Label98
        '
        resources.ApplyResources(Me.Label98, "Label98")
        Me.Label98.Name = "Label98"
        '
        'fraWasserwartezeit
        '
        resources.ApplyResources(Me.fraWasserwartezeit, "fraWasserwartezeit")
        Me.fraWasserwartezeit.BackColor = System.Drawing.Color.Gainsboro
        Me.fraWasserwartezeit.Controls.Add(Me.dupVentilwartezeit)
        Me.fraWasserwartezeit.Controls.Add(Me.Label104)
        Me.fraWasserwartezeit.Name = "fraWasserwartezeit"
        Me.fraWasserwartezeit.TabStop = False
        '
        'dupVentilwartezeit
        '
        resources.ApplyResources(Me.dupVentilwartezeit, "dupVentilwartezeit")
        Me.dupVentilwartezeit.BackColor = System.Drawing.Color.White
        Me.dupVentilwartezeit.DecimalPlaces = 1
        Me.dupVentilwartezeit.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.dupVentilwartezeit.Maximum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.dupVentilwartezeit.Name = "dupVentilwartezeit"
        '
        'Label104
        '
        resources.ApplyResources(Me.Label104, "Label104")
        Me.Label104.Name = "Label104"
        '
        'cmdErsetzenVentil
        '
        resources.ApplyResources(Me.cmdErsetzenVentil, "cmdErsetzenVentil")
        Me.cmdErsetzenVentil.Name = "cmdErsetzenVentil"
        Me.cmdErsetzenVentil.TabStop = False
        '
        'fraMixer
        '
        resources.ApplyResources(Me.fraMixer, "fraMixer")
        Me.fraMixer.BackColor = System.Drawing.Color.Gainsboro
        Me.fraMixer.Controls.Add(Me.DrehzahlMixer)
        Me.fraMixer.Controls.Add(Me.fraMixerlaufzeit)
        Me.fraMixer.Controls.Add(Me.fraMixerwartezeit)
        Me.fraMixer.Controls.Add(Me.cmdErsetzenMixer)
        Me.fraMixer.Name = "fraMixer"
        Me.fraMixer.TabStop = False
        '
        'DrehzahlMixer
        '
        resources.ApplyResources(Me.DrehzahlMixer, "DrehzahlMixer")
        Me.DrehzahlMixer.AnzeigeBackColor = System.Drawing.SystemColors.Control
        Me.DrehzahlMixer.BackColor = System.Drawing.Color.Black
        Me.DrehzahlMixer.DefaultText = "Drehzahl:"
        Me.DrehzahlMixer.ForeColor = System.Drawing.Color.White
        Me.DrehzahlMixer.LabelForeColor = System.Drawing.Color.Red
        Me.DrehzahlMixer.Maximum = 100
        Me.DrehzahlMixer.Minimum = 0
        Me.DrehzahlMixer.Name = "DrehzahlMixer"
        Me.DrehzahlMixer.ToolTip1 = Nothing
        Me.DrehzahlMixer.ToolTip2 = Nothing
        Me.DrehzahlMixer.Value = 0
        '
        'fraMixerlaufzeit
        '
        resources.ApplyResources(Me.fraMixerlaufzeit, "fraMixerlaufzeit")
        Me.fraMixerlaufzeit.BackColor = System.Drawing.Color.Gainsboro
        Me.fraMixerlaufzeit.Controls.Add(Me.dupMixermotorlaufzeit)
        Me.fraMixerlaufzeit.Controls.Add(Me.Label101)
        Me.fraMixerlaufzeit.Name = "fraMixerlaufzeit"
        Me.fraMixerlaufzeit.TabStop = False
        '
        'dupMixermotorlaufzeit
        '
        resources.ApplyResources(Me.dupMixermotorlaufzeit, "dupMixermotorlaufzeit")
        Me.dupMixermotorlaufzeit.BackColor = System.Drawing.Color.White
        Me.dupMixermotorlaufzeit.DecimalPlaces = 1
        Me.dupMixermotorlaufzeit.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.dupMixermotorlaufzeit.Maximum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.dupMixermotorlaufzeit.Name = "dupMixermotorlaufzeit"
        '
        'Label101
        '
        resources.ApplyResources(Me.Label101, "Label101")
        Me.Label101.Name = "Label101"
        '
        'fraMixerwartezeit
        '
        resources.ApplyResources(Me.fraMixerwartezeit, "fraMixerwartezeit")
        Me.fraMixerwartezeit.BackColor = System.Drawing.Color.Gainsboro
        Me.fraMixerwartezeit.Controls.Add(Me.dupMixermotorwartezeit)
        Me.fraMixerwartezeit.Controls.Add(Me.Label99)
        Me.fraMixerwartezeit.Name = "fraMixerwartezeit"
        Me.fraMixerwartezeit.TabStop = False
        '
        'dupMixermotorwartezeit
        '
        resources.ApplyResources(Me.dupMixermotorwartezeit, "dupMixermotorwartezeit")
        Me.dupMixermotorwartezeit.BackColor = System.Drawing.Color.White
        Me.dupMixermotorwartezeit.DecimalPlaces = 1
        Me.dupMixermotorwartezeit.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.dupMixermotorwartezeit.Maximum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.dupMixermotorwartezeit.Name = "dupMixermotorwartezeit"
        '
        'Label99
        '
        resources.ApplyResources(Me.Label99, "Label99")
        Me.Label99.Name = "Label99"
        '
        'cmdErsetzenMixer
        '
        resources.ApplyResources(Me.cmdErsetzenMixer, "cmdErsetzenMixer")
        Me.cmdErsetzenMixer.Name = "cmdErsetzenMixer"
        Me.cmdErsetzenMixer.TabStop = False
        '
        'cbSeqIndex
        '
        resources.ApplyResources(Me.cbSeqIndex, "cbSeqIndex")
        Me.cbSeqIndex.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbSeqIndex.Name = "cbSeqIndex"
        '
        'lbSeqIndex
        '
        resources.ApplyResources(Me.lbSeqIndex, "lbSeqIndex")
        Me.lbSeqIndex.Name = "lbSeqIndex"
        '
        'fraMokka
        '
        resources.ApplyResources(Me.fraMokka, "fraMokka")
        Me.fraMokka.BackColor = System.Drawing.Color.Gainsboro
        Me.fraMokka.Controls.Add(Me.DrehzahlMokka)
        Me.fraMokka.Controls.Add(Me.optReduzierwert3)
        Me.fraMokka.Controls.Add(Me.optReduzierwert2)
        Me.fraMokka.Controls.Add(Me.optReduzierwert1)
        Me.fraMokka.Controls.Add(Me.chkMokkaerlauben)
        Me.fraMokka.Name = "fraMokka"
        Me.fraMokka.TabStop = False
        '
        'DrehzahlMokka
        '
        resources.ApplyResources(Me.DrehzahlMokka, "DrehzahlMokka")
        Me.DrehzahlMokka.AnzeigeBackColor = System.Drawing.Color.Black
        Me.DrehzahlMokka.BackColor = System.Drawing.Color.DarkGray
        Me.DrehzahlMokka.DefaultText = ""
        Me.DrehzahlMokka.ForeColor = System.Drawing.Color.White
        Me.DrehzahlMokka.LabelForeColor = System.Drawing.Color.Red
        Me.DrehzahlMokka.Maximum = 100
        Me.DrehzahlMokka.Minimum = 0
        Me.DrehzahlMokka.Name = "DrehzahlMokka"
        Me.DrehzahlMokka.ToolTip1 = Nothing
        Me.DrehzahlMokka.ToolTip2 = Nothing
        Me.DrehzahlMokka.Value = 0
        '
        'optReduzierwert3
        '
        resources.ApplyResources(Me.optReduzierwert3, "optReduzierwert3")
        Me.optReduzierwert3.Name = "optReduzierwert3"
        '
        'optReduzierwert2
        '
        resources.ApplyResources(Me.optReduzierwert2, "optReduzierwert2")
        Me.optReduzierwert2.Name = "optReduzierwert2"
        '
        'optReduzierwert1
        '
        resources.ApplyResources(Me.optReduzierwert1, "optReduzierwert1")
        Me.optReduzierwert1.Name = "optReduzierwert1"
        '
        'chkMokkaerlauben
        '
        resources.ApplyResources(Me.chkMokkaerlauben, "chkMokkaerlauben")
        Me.chkMokkaerlauben.Name = "chkMokkaerlauben"
        '
        'Diagramm
        '
        resources.ApplyResources(Me.Diagramm, "Diagramm")
        Me.Diagramm.Name = "Diagramm"
        '
        'lbWatersumText
        '
        resources.ApplyResources(Me.lbWatersumText, "lbWatersumText")
        Me.lbWatersumText.Name = "lbWatersumText"
        '
        'lbWatersumUnit
        '
        resources.ApplyResources(Me.lbWatersumUnit, "lbWatersumUnit")
        Me.lbWatersumUnit.Name = "lbWatersumUnit"
        '
        'tbWatersum
        '
        resources.ApplyResources(Me.tbWatersum, "tbWatersum")
        Me.tbWatersum.Name = "tbWatersum"
        Me.tbWatersum.ReadOnly = True
        '
        'chkKalibrierwerte
        '
        resources.ApplyResources(Me.chkKalibrierwerte, "chkKalibrierwerte")
        Me.chkKalibrierwerte.Name = "chkKalibrierwerte"
        '
        'lblTyp
        '
        resources.ApplyResources(Me.lblTyp, "lblTyp")
        Me.lblTyp.Name = "lblTyp"
        '
        'lblProdukttyp
        '
        resources.ApplyResources(Me.lblProdukttyp, "lblProdukttyp")
        Me.lblProdukttyp.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblProdukttyp.Name = "lblProdukttyp"
        '
        'lblNummer
        '
        resources.ApplyResources(Me.lblNummer, "lblNummer")
        Me.lblNummer.Name = "lblNummer"
        '
        'lblProduktnummer
        '
        resources.ApplyResources(Me.lblProduktnummer, "lblProduktnummer")
        Me.lblProduktnummer.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblProduktnummer.Name = "lblProduktnummer"
        '
        'fraDosierung
        '
        resources.ApplyResources(Me.fraDosierung, "fraDosierung")
        Me.fraDosierung.Controls.Add(Me.chkZuwahlerlaubnis)
        Me.fraDosierung.Controls.Add(Me.clbZuwahlen)
        Me.fraDosierung.Controls.Add(Me.lblProduktnummer)
        Me.fraDosierung.Controls.Add(Me.lblNummer)
        Me.fraDosierung.Controls.Add(Me.lblProdukttyp)
        Me.fraDosierung.Controls.Add(Me.lblTyp)
        Me.fraDosierung.Controls.Add(Me.chkKalibrierwerte)
        Me.fraDosierung.Controls.Add(Me.tbWatersum)
        Me.fraDosierung.Controls.Add(Me.lbWatersumUnit)
        Me.fraDosierung.Controls.Add(Me.lbWatersumText)
        Me.fraDosierung.Controls.Add(Me.TabMotor)
        Me.fraDosierung.Controls.Add(Me.cboProdukt)
        Me.fraDosierung.Controls.Add(Me.Label86)
        Me.fraDosierung.Name = "fraDosierung"
        Me.fraDosierung.TabStop = False
        '
        'chkZuwahlerlaubnis
        '
        resources.ApplyResources(Me.chkZuwahlerlaubnis, "chkZuwahlerlaubnis")
        Me.chkZuwahlerlaubnis.Name = "chkZuwahlerlaubnis"
        Me.chkZuwahlerlaubnis.UseVisualStyleBackColor = True
        '
        'clbZuwahlen
        '
        resources.ApplyResources(Me.clbZuwahlen, "clbZuwahlen")
        Me.clbZuwahlen.BackColor = System.Drawing.SystemColors.Control
        Me.clbZuwahlen.CheckOnClick = True
        Me.clbZuwahlen.FormattingEnabled = True
        Me.clbZuwahlen.Name = "clbZuwahlen"
        '
        'conProdukttyp
        '
        resources.ApplyResources(Me.conProdukttyp, "conProdukttyp")
        Me.conProdukttyp.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmBrüh, Me.tsmInstant, Me.tsmKalt})
        Me.conProdukttyp.Name = "conProdukttyp"
        '
        'tsmBrüh
        '
        resources.ApplyResources(Me.tsmBrüh, "tsmBrüh")
        Me.tsmBrüh.Name = "tsmBrüh"
        '
        'tsmInstant
        '
        resources.ApplyResources(Me.tsmInstant, "tsmInstant")
        Me.tsmInstant.Name = "tsmInstant"
        '
        'tsmKalt
        '
        resources.ApplyResources(Me.tsmKalt, "tsmKalt")
        Me.tsmKalt.Name = "tsmKalt"
        '
        'DosierungHeiss
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.fraDosierung)
        Me.Name = "DosierungHeiss"
        Me.TabMotor.ResumeLayout(False)
        Me.Motoreinstellungen.ResumeLayout(False)
        Me.fraZuwahl.ResumeLayout(False)
        Me.fraZuwahl.PerformLayout()
        Me.fraWasser.ResumeLayout(False)
        Me.fraWasser.PerformLayout()
        Me.fraDruckwert3.ResumeLayout(False)
        CType(Me.dupDruckwert3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraDruckwert2.ResumeLayout(False)
        CType(Me.dupDruckwert2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraFrischbrüher.ResumeLayout(False)
        Me.fraVordosierung.ResumeLayout(False)
        CType(Me.dupVordosierlaufzeit, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraVorbrühzeit.ResumeLayout(False)
        CType(Me.dupVorbrühzeit, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraBrühzeit.ResumeLayout(False)
        CType(Me.dupBrühzeit, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraNachblasen.ResumeLayout(False)
        CType(Me.dupNachblasen, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraDruckwert1.ResumeLayout(False)
        CType(Me.dupDruckwert1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraAllgemeinExtras.ResumeLayout(False)
        Me.fraExtrasAllgemein.ResumeLayout(False)
        Me.fraExtrasAllgemein.PerformLayout()
        Me.fraSchwenkarmwartezeit.ResumeLayout(False)
        CType(Me.dupSchwenkarmwartezeit, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraExtra.ResumeLayout(False)
        Me.fraExtraMengenstep2.ResumeLayout(False)
        CType(Me.dupExtraProduktMenge2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraExtraLaufzeit2.ResumeLayout(False)
        CType(Me.dupExtraProduktZeit2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraExtraMengenstep1.ResumeLayout(False)
        CType(Me.dupExtraProduktMenge, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraExtraLaufzeit1.ResumeLayout(False)
        CType(Me.dupExtraProduktZeit, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraProdukt.ResumeLayout(False)
        Me.fraProduktmenge.ResumeLayout(False)
        CType(Me.dupProduktmotormenge, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraProduktlaufzeit.ResumeLayout(False)
        CType(Me.dupProduktmotorlaufzeit, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraProduktwartezeit.ResumeLayout(False)
        CType(Me.dupProduktmotorwartezeit, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraVentil.ResumeLayout(False)
        Me.fraWassermenge.ResumeLayout(False)
        CType(Me.dupVentilMenge, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraWasserlaufzeit.ResumeLayout(False)
        CType(Me.dupVentillaufzeit, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraWasserwartezeit.ResumeLayout(False)
        CType(Me.dupVentilwartezeit, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraMixer.ResumeLayout(False)
        Me.fraMixerlaufzeit.ResumeLayout(False)
        CType(Me.dupMixermotorlaufzeit, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraMixerwartezeit.ResumeLayout(False)
        CType(Me.dupMixermotorwartezeit, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraMokka.ResumeLayout(False)
        Me.fraDosierung.ResumeLayout(False)
        Me.fraDosierung.PerformLayout()
        Me.conProdukttyp.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
