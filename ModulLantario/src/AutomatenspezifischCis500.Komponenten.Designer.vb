Partial Class AutomatenspezifischCis500
    Inherits System.Windows.Forms.UserControl

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AutomatenspezifischCis500))
        Me.tabSpezifisch = New System.Windows.Forms.TabControl()
        Me.Automat = New System.Windows.Forms.TabPage()
        Me.fraE60_Optionen = New System.Windows.Forms.GroupBox()
        Me.dgvE60Opt = New System.Windows.Forms.DataGridView()
        Me.dgvE60OptColName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvE60OptCol3 = New DataGridViewRadioButtonElements.DataGridViewRadioButtonColumn()
        Me.fraHeizung = New System.Windows.Forms.GroupBox()
        Me.fraTemp2 = New System.Windows.Forms.GroupBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.cboTemperaturerhöhung2 = New System.Windows.Forms.ComboBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.cboTempBoiler2 = New System.Windows.Forms.ComboBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.fraTemp1 = New System.Windows.Forms.GroupBox()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.cboTemperaturerhöhung = New System.Windows.Forms.ComboBox()
        Me.cboTempBoiler1 = New System.Windows.Forms.ComboBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.fraHeizzeit = New System.Windows.Forms.GroupBox()
        Me.pnlHeizung2 = New System.Windows.Forms.Panel()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.dupHeizung2 = New System.Windows.Forms.NumericUpDown()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.pnlHeizung1 = New System.Windows.Forms.Panel()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.dupHeizung1 = New System.Windows.Forms.NumericUpDown()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.dupHeizzeitBisMin = New System.Windows.Forms.NumericUpDown()
        Me.dupHeizzeitBisStd = New System.Windows.Forms.NumericUpDown()
        Me.dupHeizzeitVonMin = New System.Windows.Forms.NumericUpDown()
        Me.dupHeizzeitVonStd = New System.Windows.Forms.NumericUpDown()
        Me.fraHeiztage = New System.Windows.Forms.GroupBox()
        Me.chkSonntag = New System.Windows.Forms.CheckBox()
        Me.chkSamstag = New System.Windows.Forms.CheckBox()
        Me.chkFreitag = New System.Windows.Forms.CheckBox()
        Me.chkDonnerstag = New System.Windows.Forms.CheckBox()
        Me.chkMittwoch = New System.Windows.Forms.CheckBox()
        Me.chkDienstag = New System.Windows.Forms.CheckBox()
        Me.chkMontag = New System.Windows.Forms.CheckBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.fraAutomat = New System.Windows.Forms.GroupBox()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.txtTelefonnummerRZ = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtTelefonnummer = New System.Windows.Forms.TextBox()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.cboWährung = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.cboLändercode = New System.Windows.Forms.ComboBox()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.cboVariante = New System.Windows.Forms.ComboBox()
        Me.cboZusatz = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtAutomatenNr = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.txtCodeB = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.pnlCodeA = New System.Windows.Forms.Panel()
        Me.txtCodeA = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.pnlVentil = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cboVentilanzahl = New System.Windows.Forms.ComboBox()
        Me.Einstellungen = New System.Windows.Forms.TabPage()
        Me.fraBecherwerk = New System.Windows.Forms.GroupBox()
        Me.chkBecherzwang = New System.Windows.Forms.CheckBox()
        Me.Splitter5 = New System.Windows.Forms.Splitter()
        Me.optNeuesBecherwerk = New System.Windows.Forms.RadioButton()
        Me.optAltesBecherwerk = New System.Windows.Forms.RadioButton()
        Me.optKeinBecherwerk = New System.Windows.Forms.RadioButton()
        Me.fraZusatz = New System.Windows.Forms.GroupBox()
        Me.clbZusatz = New System.Windows.Forms.CheckedListBox()
        Me.fraLüfter = New System.Windows.Forms.GroupBox()
        Me.dupLüfternachLaufzeit = New System.Windows.Forms.NumericUpDown()
        Me.dupLüfterdrehzahlStandby = New System.Windows.Forms.NumericUpDown()
        Me.dupLüfterdrehzahlVerkauf = New System.Windows.Forms.NumericUpDown()
        Me.Label96 = New System.Windows.Forms.Label()
        Me.Label95 = New System.Windows.Forms.Label()
        Me.Label94 = New System.Windows.Forms.Label()
        Me.Label92 = New System.Windows.Forms.Label()
        Me.Label91 = New System.Windows.Forms.Label()
        Me.Label89 = New System.Windows.Forms.Label()
        Me.fraSondereinstellungen = New System.Windows.Forms.GroupBox()
        Me.tabSonderEinstellungen = New System.Windows.Forms.TabControl()
        Me.sonderEinstellungA = New System.Windows.Forms.TabPage()
        Me.fraA = New System.Windows.Forms.GroupBox()
        Me.clbSondereinstellungenA = New System.Windows.Forms.CheckedListBox()
        Me.sonderEinstellungB = New System.Windows.Forms.TabPage()
        Me.fraB = New System.Windows.Forms.GroupBox()
        Me.clbSondereinstellungenB = New System.Windows.Forms.CheckedListBox()
        Me.sonderEinstellungC = New System.Windows.Forms.TabPage()
        Me.fraC = New System.Windows.Forms.GroupBox()
        Me.clbSondereinstellungenC = New System.Windows.Forms.CheckedListBox()
        Me.sonderEinstellungD = New System.Windows.Forms.TabPage()
        Me.fraD = New System.Windows.Forms.GroupBox()
        Me.clbSondereinstellungenD = New System.Windows.Forms.CheckedListBox()
        Me.sonderEinstellungE = New System.Windows.Forms.TabPage()
        Me.fraE = New System.Windows.Forms.GroupBox()
        Me.clbSondereinstellungenE = New System.Windows.Forms.CheckedListBox()
        Me.sonderEinstellungF = New System.Windows.Forms.TabPage()
        Me.fraF = New System.Windows.Forms.GroupBox()
        Me.clbSondereinstellungenF = New System.Windows.Forms.CheckedListBox()
        Me.sonderEinstellungG = New System.Windows.Forms.TabPage()
        Me.fraG = New System.Windows.Forms.GroupBox()
        Me.clbSondereinstellungenG = New System.Windows.Forms.CheckedListBox()
        Me.sonderEinstellungH = New System.Windows.Forms.TabPage()
        Me.fraH = New System.Windows.Forms.GroupBox()
        Me.clbSondereinstellungenH = New System.Windows.Forms.CheckedListBox()
        Me.sonderEinstellungM = New System.Windows.Forms.TabPage()
        Me.fraM = New System.Windows.Forms.GroupBox()
        Me.clbSondereinstellungenM = New System.Windows.Forms.CheckedListBox()
        Me.fraEinstellungen = New System.Windows.Forms.GroupBox()
        Me.fraReinigung = New System.Windows.Forms.GroupBox()
        Me.chkReinigungszwang = New System.Windows.Forms.CheckBox()
        Me.dupMaxVerkäufe = New System.Windows.Forms.NumericUpDown()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Splitter4 = New System.Windows.Forms.Splitter()
        Me.Panel13 = New System.Windows.Forms.Panel()
        Me.dupMaxPortionen = New System.Windows.Forms.NumericUpDown()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.fraSensoren = New System.Windows.Forms.GroupBox()
        Me.clbSensoren2 = New System.Windows.Forms.CheckedListBox()
        Me.clbSensoren1 = New System.Windows.Forms.CheckedListBox()
        Me.fraService = New System.Windows.Forms.GroupBox()
        Me.dupServicezähler = New System.Windows.Forms.NumericUpDown()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Splitter3 = New System.Windows.Forms.Splitter()
        Me.dupServiceRück = New System.Windows.Forms.NumericUpDown()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.fraFilter = New System.Windows.Forms.GroupBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.dupFilterRück = New System.Windows.Forms.NumericUpDown()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.dupFilterzähler = New System.Windows.Forms.NumericUpDown()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.chkFiltermeldung = New System.Windows.Forms.CheckBox()
        Me.Splitter2 = New System.Windows.Forms.Splitter()
        Me.fraKaltzirkulation = New System.Windows.Forms.GroupBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.cboZirkulationDauer = New System.Windows.Forms.ComboBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.cboZirkulationKalt = New System.Windows.Forms.ComboBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.fraWarmzirkulation = New System.Windows.Forms.GroupBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.cboZirkulationVorVerkauf = New System.Windows.Forms.ComboBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.cboZirkulation = New System.Windows.Forms.ComboBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.fraSpülen = New System.Windows.Forms.GroupBox()
        Me.dupSpülzeit = New System.Windows.Forms.NumericUpDown()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.dupSpülzyklus = New System.Windows.Forms.NumericUpDown()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.chkSpülen = New System.Windows.Forms.CheckBox()
        Me.Splitter1 = New System.Windows.Forms.Splitter()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog()
        Me.DataGridViewRadioButtonColumn1 = New DataGridViewRadioButtonElements.DataGridViewRadioButtonColumn()
        Me.tabSpezifisch.SuspendLayout()
        Me.Automat.SuspendLayout()
        Me.fraE60_Optionen.SuspendLayout()
        CType(Me.dgvE60Opt, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraHeizung.SuspendLayout()
        Me.fraTemp2.SuspendLayout()
        Me.fraTemp1.SuspendLayout()
        Me.fraHeizzeit.SuspendLayout()
        Me.pnlHeizung2.SuspendLayout()
        CType(Me.dupHeizung2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlHeizung1.SuspendLayout()
        CType(Me.dupHeizung1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dupHeizzeitBisMin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dupHeizzeitBisStd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dupHeizzeitVonMin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dupHeizzeitVonStd, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraHeiztage.SuspendLayout()
        Me.fraAutomat.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.pnlCodeA.SuspendLayout()
        Me.pnlVentil.SuspendLayout()
        Me.Einstellungen.SuspendLayout()
        Me.fraBecherwerk.SuspendLayout()
        Me.fraZusatz.SuspendLayout()
        Me.fraLüfter.SuspendLayout()
        CType(Me.dupLüfternachLaufzeit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dupLüfterdrehzahlStandby, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dupLüfterdrehzahlVerkauf, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraSondereinstellungen.SuspendLayout()
        Me.tabSonderEinstellungen.SuspendLayout()
        Me.sonderEinstellungA.SuspendLayout()
        Me.fraA.SuspendLayout()
        Me.sonderEinstellungB.SuspendLayout()
        Me.fraB.SuspendLayout()
        Me.sonderEinstellungC.SuspendLayout()
        Me.fraC.SuspendLayout()
        Me.sonderEinstellungD.SuspendLayout()
        Me.fraD.SuspendLayout()
        Me.sonderEinstellungE.SuspendLayout()
        Me.fraE.SuspendLayout()
        Me.sonderEinstellungF.SuspendLayout()
        Me.fraF.SuspendLayout()
        Me.sonderEinstellungG.SuspendLayout()
        Me.fraG.SuspendLayout()
        Me.sonderEinstellungH.SuspendLayout()
        Me.fraH.SuspendLayout()
        Me.sonderEinstellungM.SuspendLayout()
        Me.fraM.SuspendLayout()
        Me.fraEinstellungen.SuspendLayout()
        Me.fraReinigung.SuspendLayout()
        CType(Me.dupMaxVerkäufe, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel13.SuspendLayout()
        CType(Me.dupMaxPortionen, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraSensoren.SuspendLayout()
        Me.fraService.SuspendLayout()
        CType(Me.dupServicezähler, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dupServiceRück, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraFilter.SuspendLayout()
        CType(Me.dupFilterRück, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dupFilterzähler, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraKaltzirkulation.SuspendLayout()
        Me.fraWarmzirkulation.SuspendLayout()
        Me.fraSpülen.SuspendLayout()
        CType(Me.dupSpülzeit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dupSpülzyklus, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tabSpezifisch
        '
        resources.ApplyResources(Me.tabSpezifisch, "tabSpezifisch")
        Me.tabSpezifisch.Controls.Add(Me.Automat)
        Me.tabSpezifisch.Controls.Add(Me.Einstellungen)
        Me.tabSpezifisch.Name = "tabSpezifisch"
        Me.tabSpezifisch.SelectedIndex = 0
        '
        'Automat
        '
        resources.ApplyResources(Me.Automat, "Automat")
        Me.Automat.Controls.Add(Me.fraE60_Optionen)
        Me.Automat.Controls.Add(Me.fraHeizung)
        Me.Automat.Controls.Add(Me.fraAutomat)
        Me.Automat.Name = "Automat"
        '
        'fraE60_Optionen
        '
        resources.ApplyResources(Me.fraE60_Optionen, "fraE60_Optionen")
        Me.fraE60_Optionen.Controls.Add(Me.dgvE60Opt)
        Me.fraE60_Optionen.Name = "fraE60_Optionen"
        Me.fraE60_Optionen.TabStop = False
        '
        'dgvE60Opt
        '
        resources.ApplyResources(Me.dgvE60Opt, "dgvE60Opt")
        Me.dgvE60Opt.AllowUserToAddRows = False
        Me.dgvE60Opt.AllowUserToDeleteRows = False
        Me.dgvE60Opt.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvE60Opt.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgvE60OptColName, Me.dgvE60OptCol3})
        Me.dgvE60Opt.MultiSelect = False
        Me.dgvE60Opt.Name = "dgvE60Opt"
        Me.dgvE60Opt.RowHeadersVisible = False
        '
        'dgvE60OptColName
        '
        resources.ApplyResources(Me.dgvE60OptColName, "dgvE60OptColName")
        Me.dgvE60OptColName.Name = "dgvE60OptColName"
        Me.dgvE60OptColName.ReadOnly = True
        '
        'dgvE60OptCol3
        '
        resources.ApplyResources(Me.dgvE60OptCol3, "dgvE60OptCol3")
        Me.dgvE60OptCol3.Name = "dgvE60OptCol3"
        Me.dgvE60OptCol3.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'fraHeizung
        '
        resources.ApplyResources(Me.fraHeizung, "fraHeizung")
        Me.fraHeizung.Controls.Add(Me.fraTemp2)
        Me.fraHeizung.Controls.Add(Me.fraTemp1)
        Me.fraHeizung.Controls.Add(Me.fraHeizzeit)
        Me.fraHeizung.Name = "fraHeizung"
        Me.fraHeizung.TabStop = False
        '
        'fraTemp2
        '
        resources.ApplyResources(Me.fraTemp2, "fraTemp2")
        Me.fraTemp2.Controls.Add(Me.Label12)
        Me.fraTemp2.Controls.Add(Me.Label13)
        Me.fraTemp2.Controls.Add(Me.cboTemperaturerhöhung2)
        Me.fraTemp2.Controls.Add(Me.Label18)
        Me.fraTemp2.Controls.Add(Me.cboTempBoiler2)
        Me.fraTemp2.Controls.Add(Me.Label19)
        Me.fraTemp2.Name = "fraTemp2"
        Me.fraTemp2.TabStop = False
        '
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.Name = "Label12"
        '
        'Label13
        '
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.Name = "Label13"
        '
        'cboTemperaturerhöhung2
        '
        resources.ApplyResources(Me.cboTemperaturerhöhung2, "cboTemperaturerhöhung2")
        Me.cboTemperaturerhöhung2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTemperaturerhöhung2.Name = "cboTemperaturerhöhung2"
        '
        'Label18
        '
        resources.ApplyResources(Me.Label18, "Label18")
        Me.Label18.Name = "Label18"
        '
        'cboTempBoiler2
        '
        resources.ApplyResources(Me.cboTempBoiler2, "cboTempBoiler2")
        Me.cboTempBoiler2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTempBoiler2.Name = "cboTempBoiler2"
        '
        'Label19
        '
        resources.ApplyResources(Me.Label19, "Label19")
        Me.Label19.Name = "Label19"
        '
        'fraTemp1
        '
        resources.ApplyResources(Me.fraTemp1, "fraTemp1")
        Me.fraTemp1.Controls.Add(Me.Label44)
        Me.fraTemp1.Controls.Add(Me.Label30)
        Me.fraTemp1.Controls.Add(Me.Label43)
        Me.fraTemp1.Controls.Add(Me.Label36)
        Me.fraTemp1.Controls.Add(Me.cboTemperaturerhöhung)
        Me.fraTemp1.Controls.Add(Me.cboTempBoiler1)
        Me.fraTemp1.Controls.Add(Me.Label28)
        Me.fraTemp1.Name = "fraTemp1"
        Me.fraTemp1.TabStop = False
        '
        'Label44
        '
        resources.ApplyResources(Me.Label44, "Label44")
        Me.Label44.Name = "Label44"
        '
        'Label30
        '
        resources.ApplyResources(Me.Label30, "Label30")
        Me.Label30.Name = "Label30"
        '
        'Label43
        '
        resources.ApplyResources(Me.Label43, "Label43")
        Me.Label43.Name = "Label43"
        '
        'Label36
        '
        resources.ApplyResources(Me.Label36, "Label36")
        Me.Label36.Name = "Label36"
        '
        'cboTemperaturerhöhung
        '
        resources.ApplyResources(Me.cboTemperaturerhöhung, "cboTemperaturerhöhung")
        Me.cboTemperaturerhöhung.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTemperaturerhöhung.Name = "cboTemperaturerhöhung"
        '
        'cboTempBoiler1
        '
        resources.ApplyResources(Me.cboTempBoiler1, "cboTempBoiler1")
        Me.cboTempBoiler1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTempBoiler1.Name = "cboTempBoiler1"
        '
        'Label28
        '
        resources.ApplyResources(Me.Label28, "Label28")
        Me.Label28.Name = "Label28"
        '
        'fraHeizzeit
        '
        resources.ApplyResources(Me.fraHeizzeit, "fraHeizzeit")
        Me.fraHeizzeit.Controls.Add(Me.pnlHeizung2)
        Me.fraHeizzeit.Controls.Add(Me.pnlHeizung1)
        Me.fraHeizzeit.Controls.Add(Me.dupHeizzeitBisMin)
        Me.fraHeizzeit.Controls.Add(Me.dupHeizzeitBisStd)
        Me.fraHeizzeit.Controls.Add(Me.dupHeizzeitVonMin)
        Me.fraHeizzeit.Controls.Add(Me.dupHeizzeitVonStd)
        Me.fraHeizzeit.Controls.Add(Me.fraHeiztage)
        Me.fraHeizzeit.Controls.Add(Me.Label31)
        Me.fraHeizzeit.Controls.Add(Me.Label32)
        Me.fraHeizzeit.Controls.Add(Me.Label33)
        Me.fraHeizzeit.Controls.Add(Me.Label27)
        Me.fraHeizzeit.Controls.Add(Me.Label34)
        Me.fraHeizzeit.Controls.Add(Me.Label35)
        Me.fraHeizzeit.Controls.Add(Me.Label47)
        Me.fraHeizzeit.Name = "fraHeizzeit"
        Me.fraHeizzeit.TabStop = False
        '
        'pnlHeizung2
        '
        resources.ApplyResources(Me.pnlHeizung2, "pnlHeizung2")
        Me.pnlHeizung2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlHeizung2.Controls.Add(Me.Label48)
        Me.pnlHeizung2.Controls.Add(Me.dupHeizung2)
        Me.pnlHeizung2.Controls.Add(Me.Label49)
        Me.pnlHeizung2.Name = "pnlHeizung2"
        '
        'Label48
        '
        resources.ApplyResources(Me.Label48, "Label48")
        Me.Label48.Name = "Label48"
        '
        'dupHeizung2
        '
        resources.ApplyResources(Me.dupHeizung2, "dupHeizung2")
        Me.dupHeizung2.BackColor = System.Drawing.Color.White
        Me.dupHeizung2.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.dupHeizung2.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.dupHeizung2.Name = "dupHeizung2"
        Me.dupHeizung2.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label49
        '
        resources.ApplyResources(Me.Label49, "Label49")
        Me.Label49.Name = "Label49"
        '
        'pnlHeizung1
        '
        resources.ApplyResources(Me.pnlHeizung1, "pnlHeizung1")
        Me.pnlHeizung1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlHeizung1.Controls.Add(Me.Label42)
        Me.pnlHeizung1.Controls.Add(Me.dupHeizung1)
        Me.pnlHeizung1.Controls.Add(Me.Label41)
        Me.pnlHeizung1.Name = "pnlHeizung1"
        '
        'Label42
        '
        resources.ApplyResources(Me.Label42, "Label42")
        Me.Label42.Name = "Label42"
        '
        'dupHeizung1
        '
        resources.ApplyResources(Me.dupHeizung1, "dupHeizung1")
        Me.dupHeizung1.BackColor = System.Drawing.Color.White
        Me.dupHeizung1.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.dupHeizung1.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.dupHeizung1.Name = "dupHeizung1"
        Me.dupHeizung1.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label41
        '
        resources.ApplyResources(Me.Label41, "Label41")
        Me.Label41.Name = "Label41"
        '
        'dupHeizzeitBisMin
        '
        resources.ApplyResources(Me.dupHeizzeitBisMin, "dupHeizzeitBisMin")
        Me.dupHeizzeitBisMin.BackColor = System.Drawing.Color.White
        Me.dupHeizzeitBisMin.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.dupHeizzeitBisMin.Name = "dupHeizzeitBisMin"
        '
        'dupHeizzeitBisStd
        '
        resources.ApplyResources(Me.dupHeizzeitBisStd, "dupHeizzeitBisStd")
        Me.dupHeizzeitBisStd.BackColor = System.Drawing.Color.White
        Me.dupHeizzeitBisStd.Maximum = New Decimal(New Integer() {23, 0, 0, 0})
        Me.dupHeizzeitBisStd.Name = "dupHeizzeitBisStd"
        '
        'dupHeizzeitVonMin
        '
        resources.ApplyResources(Me.dupHeizzeitVonMin, "dupHeizzeitVonMin")
        Me.dupHeizzeitVonMin.BackColor = System.Drawing.Color.White
        Me.dupHeizzeitVonMin.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.dupHeizzeitVonMin.Name = "dupHeizzeitVonMin"
        '
        'dupHeizzeitVonStd
        '
        resources.ApplyResources(Me.dupHeizzeitVonStd, "dupHeizzeitVonStd")
        Me.dupHeizzeitVonStd.BackColor = System.Drawing.Color.White
        Me.dupHeizzeitVonStd.Maximum = New Decimal(New Integer() {23, 0, 0, 0})
        Me.dupHeizzeitVonStd.Name = "dupHeizzeitVonStd"
        '
        'fraHeiztage
        '
        resources.ApplyResources(Me.fraHeiztage, "fraHeiztage")
        Me.fraHeiztage.Controls.Add(Me.chkSonntag)
        Me.fraHeiztage.Controls.Add(Me.chkSamstag)
        Me.fraHeiztage.Controls.Add(Me.chkFreitag)
        Me.fraHeiztage.Controls.Add(Me.chkDonnerstag)
        Me.fraHeiztage.Controls.Add(Me.chkMittwoch)
        Me.fraHeiztage.Controls.Add(Me.chkDienstag)
        Me.fraHeiztage.Controls.Add(Me.chkMontag)
        Me.fraHeiztage.Name = "fraHeiztage"
        Me.fraHeiztage.TabStop = False
        '
        'chkSonntag
        '
        resources.ApplyResources(Me.chkSonntag, "chkSonntag")
        Me.chkSonntag.Name = "chkSonntag"
        '
        'chkSamstag
        '
        resources.ApplyResources(Me.chkSamstag, "chkSamstag")
        Me.chkSamstag.Name = "chkSamstag"
        '
        'chkFreitag
        '
        resources.ApplyResources(Me.chkFreitag, "chkFreitag")
        Me.chkFreitag.Name = "chkFreitag"
        '
        'chkDonnerstag
        '
        resources.ApplyResources(Me.chkDonnerstag, "chkDonnerstag")
        Me.chkDonnerstag.Name = "chkDonnerstag"
        '
        'chkMittwoch
        '
        resources.ApplyResources(Me.chkMittwoch, "chkMittwoch")
        Me.chkMittwoch.Name = "chkMittwoch"
        '
        'chkDienstag
        '
        resources.ApplyResources(Me.chkDienstag, "chkDienstag")
        Me.chkDienstag.Name = "chkDienstag"
        '
        'chkMontag
        '
        resources.ApplyResources(Me.chkMontag, "chkMontag")
        Me.chkMontag.Name = "chkMontag"
        '
        'Label31
        '
        resources.ApplyResources(Me.Label31, "Label31")
        Me.Label31.Name = "Label31"
        '
        'Label32
        '
        resources.ApplyResources(Me.Label32, "Label32")
        Me.Label32.Name = "Label32"
        '
        'Label33
        '
        resources.ApplyResources(Me.Label33, "Label33")
        Me.Label33.Name = "Label33"
        '
        'Label27
        '
        resources.ApplyResources(Me.Label27, "Label27")
        Me.Label27.Name = "Label27"
        '
        'Label34
        '
        resources.ApplyResources(Me.Label34, "Label34")
        Me.Label34.Name = "Label34"
        '
        'Label35
        '
        resources.ApplyResources(Me.Label35, "Label35")
        Me.Label35.Name = "Label35"
        '
        'Label47
        '
        resources.ApplyResources(Me.Label47, "Label47")
        Me.Label47.Name = "Label47"
        '
        'fraAutomat
        '
        resources.ApplyResources(Me.fraAutomat, "fraAutomat")
        Me.fraAutomat.Controls.Add(Me.Panel8)
        Me.fraAutomat.Controls.Add(Me.Panel7)
        Me.fraAutomat.Controls.Add(Me.Panel5)
        Me.fraAutomat.Controls.Add(Me.Panel9)
        Me.fraAutomat.Controls.Add(Me.pnlVentil)
        Me.fraAutomat.Name = "fraAutomat"
        Me.fraAutomat.TabStop = False
        '
        'Panel8
        '
        resources.ApplyResources(Me.Panel8, "Panel8")
        Me.Panel8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel8.Controls.Add(Me.txtTelefonnummerRZ)
        Me.Panel8.Controls.Add(Me.Label1)
        Me.Panel8.Controls.Add(Me.Label9)
        Me.Panel8.Controls.Add(Me.txtTelefonnummer)
        Me.Panel8.Name = "Panel8"
        '
        'txtTelefonnummerRZ
        '
        resources.ApplyResources(Me.txtTelefonnummerRZ, "txtTelefonnummerRZ")
        Me.txtTelefonnummerRZ.Name = "txtTelefonnummerRZ"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        '
        'txtTelefonnummer
        '
        resources.ApplyResources(Me.txtTelefonnummer, "txtTelefonnummer")
        Me.txtTelefonnummer.Name = "txtTelefonnummer"
        '
        'Panel7
        '
        resources.ApplyResources(Me.Panel7, "Panel7")
        Me.Panel7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel7.Controls.Add(Me.cboWährung)
        Me.Panel7.Controls.Add(Me.Label11)
        Me.Panel7.Controls.Add(Me.Label10)
        Me.Panel7.Controls.Add(Me.cboLändercode)
        Me.Panel7.Name = "Panel7"
        '
        'cboWährung
        '
        resources.ApplyResources(Me.cboWährung, "cboWährung")
        Me.cboWährung.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboWährung.Name = "cboWährung"
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.Name = "Label11"
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.Name = "Label10"
        '
        'cboLändercode
        '
        resources.ApplyResources(Me.cboLändercode, "cboLändercode")
        Me.cboLändercode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLändercode.Name = "cboLändercode"
        '
        'Panel5
        '
        resources.ApplyResources(Me.Panel5, "Panel5")
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel5.Controls.Add(Me.cboVariante)
        Me.Panel5.Controls.Add(Me.cboZusatz)
        Me.Panel5.Controls.Add(Me.Label5)
        Me.Panel5.Controls.Add(Me.txtAutomatenNr)
        Me.Panel5.Controls.Add(Me.Label4)
        Me.Panel5.Name = "Panel5"
        '
        'cboVariante
        '
        resources.ApplyResources(Me.cboVariante, "cboVariante")
        Me.cboVariante.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboVariante.Items.AddRange(New Object() {resources.GetString("cboVariante.Items"), resources.GetString("cboVariante.Items1")})
        Me.cboVariante.Name = "cboVariante"
        '
        'cboZusatz
        '
        resources.ApplyResources(Me.cboZusatz, "cboZusatz")
        Me.cboZusatz.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboZusatz.Items.AddRange(New Object() {resources.GetString("cboZusatz.Items"), resources.GetString("cboZusatz.Items1")})
        Me.cboZusatz.Name = "cboZusatz"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'txtAutomatenNr
        '
        resources.ApplyResources(Me.txtAutomatenNr, "txtAutomatenNr")
        Me.txtAutomatenNr.Name = "txtAutomatenNr"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'Panel9
        '
        resources.ApplyResources(Me.Panel9, "Panel9")
        Me.Panel9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel9.Controls.Add(Me.Panel1)
        Me.Panel9.Controls.Add(Me.pnlCodeA)
        Me.Panel9.Name = "Panel9"
        '
        'Panel1
        '
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.txtCodeB)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Name = "Panel1"
        '
        'txtCodeB
        '
        resources.ApplyResources(Me.txtCodeB, "txtCodeB")
        Me.txtCodeB.Name = "txtCodeB"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'pnlCodeA
        '
        resources.ApplyResources(Me.pnlCodeA, "pnlCodeA")
        Me.pnlCodeA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlCodeA.Controls.Add(Me.txtCodeA)
        Me.pnlCodeA.Controls.Add(Me.Label6)
        Me.pnlCodeA.Name = "pnlCodeA"
        '
        'txtCodeA
        '
        resources.ApplyResources(Me.txtCodeA, "txtCodeA")
        Me.txtCodeA.Name = "txtCodeA"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'pnlVentil
        '
        resources.ApplyResources(Me.pnlVentil, "pnlVentil")
        Me.pnlVentil.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlVentil.Controls.Add(Me.Label2)
        Me.pnlVentil.Controls.Add(Me.cboVentilanzahl)
        Me.pnlVentil.Name = "pnlVentil"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'cboVentilanzahl
        '
        resources.ApplyResources(Me.cboVentilanzahl, "cboVentilanzahl")
        Me.cboVentilanzahl.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboVentilanzahl.Name = "cboVentilanzahl"
        '
        'Einstellungen
        '
        resources.ApplyResources(Me.Einstellungen, "Einstellungen")
        Me.Einstellungen.Controls.Add(Me.fraBecherwerk)
        Me.Einstellungen.Controls.Add(Me.fraZusatz)
        Me.Einstellungen.Controls.Add(Me.fraLüfter)
        Me.Einstellungen.Controls.Add(Me.fraSondereinstellungen)
        Me.Einstellungen.Controls.Add(Me.fraEinstellungen)
        Me.Einstellungen.Name = "Einstellungen"
        '
        'fraBecherwerk
        '
        resources.ApplyResources(Me.fraBecherwerk, "fraBecherwerk")
        Me.fraBecherwerk.Controls.Add(Me.chkBecherzwang)
        Me.fraBecherwerk.Controls.Add(Me.Splitter5)
        Me.fraBecherwerk.Controls.Add(Me.optNeuesBecherwerk)
        Me.fraBecherwerk.Controls.Add(Me.optAltesBecherwerk)
        Me.fraBecherwerk.Controls.Add(Me.optKeinBecherwerk)
        Me.fraBecherwerk.Name = "fraBecherwerk"
        Me.fraBecherwerk.TabStop = False
        '
        'chkBecherzwang
        '
        resources.ApplyResources(Me.chkBecherzwang, "chkBecherzwang")
        Me.chkBecherzwang.Name = "chkBecherzwang"
        Me.chkBecherzwang.UseVisualStyleBackColor = True
        '
        'Splitter5
        '
        resources.ApplyResources(Me.Splitter5, "Splitter5")
        Me.Splitter5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Splitter5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Splitter5.Name = "Splitter5"
        Me.Splitter5.TabStop = False
        '
        'optNeuesBecherwerk
        '
        resources.ApplyResources(Me.optNeuesBecherwerk, "optNeuesBecherwerk")
        Me.optNeuesBecherwerk.Name = "optNeuesBecherwerk"
        Me.optNeuesBecherwerk.TabStop = True
        Me.optNeuesBecherwerk.UseVisualStyleBackColor = True
        '
        'optAltesBecherwerk
        '
        resources.ApplyResources(Me.optAltesBecherwerk, "optAltesBecherwerk")
        Me.optAltesBecherwerk.Name = "optAltesBecherwerk"
        Me.optAltesBecherwerk.TabStop = True
        Me.optAltesBecherwerk.UseVisualStyleBackColor = True
        '
        'optKeinBecherwerk
        '
        resources.ApplyResources(Me.optKeinBecherwerk, "optKeinBecherwerk")
        Me.optKeinBecherwerk.Name = "optKeinBecherwerk"
        Me.optKeinBecherwerk.TabStop = True
        Me.optKeinBecherwerk.UseVisualStyleBackColor = True
        '
        'fraZusatz
        '
        resources.ApplyResources(Me.fraZusatz, "fraZusatz")
        Me.fraZusatz.Controls.Add(Me.clbZusatz)
        Me.fraZusatz.Name = "fraZusatz"
        Me.fraZusatz.TabStop = False
        '
        'clbZusatz
        '
        resources.ApplyResources(Me.clbZusatz, "clbZusatz")
        Me.clbZusatz.BackColor = System.Drawing.SystemColors.Control
        Me.clbZusatz.CheckOnClick = True
        Me.clbZusatz.Items.AddRange(New Object() {resources.GetString("clbZusatz.Items"), resources.GetString("clbZusatz.Items1"), resources.GetString("clbZusatz.Items2")})
        Me.clbZusatz.Name = "clbZusatz"
        '
        'fraLüfter
        '
        resources.ApplyResources(Me.fraLüfter, "fraLüfter")
        Me.fraLüfter.Controls.Add(Me.dupLüfternachLaufzeit)
        Me.fraLüfter.Controls.Add(Me.dupLüfterdrehzahlStandby)
        Me.fraLüfter.Controls.Add(Me.dupLüfterdrehzahlVerkauf)
        Me.fraLüfter.Controls.Add(Me.Label96)
        Me.fraLüfter.Controls.Add(Me.Label95)
        Me.fraLüfter.Controls.Add(Me.Label94)
        Me.fraLüfter.Controls.Add(Me.Label92)
        Me.fraLüfter.Controls.Add(Me.Label91)
        Me.fraLüfter.Controls.Add(Me.Label89)
        Me.fraLüfter.Name = "fraLüfter"
        Me.fraLüfter.TabStop = False
        '
        'dupLüfternachLaufzeit
        '
        resources.ApplyResources(Me.dupLüfternachLaufzeit, "dupLüfternachLaufzeit")
        Me.dupLüfternachLaufzeit.BackColor = System.Drawing.Color.White
        Me.dupLüfternachLaufzeit.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.dupLüfternachLaufzeit.Name = "dupLüfternachLaufzeit"
        '
        'dupLüfterdrehzahlStandby
        '
        resources.ApplyResources(Me.dupLüfterdrehzahlStandby, "dupLüfterdrehzahlStandby")
        Me.dupLüfterdrehzahlStandby.BackColor = System.Drawing.Color.White
        Me.dupLüfterdrehzahlStandby.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.dupLüfterdrehzahlStandby.Name = "dupLüfterdrehzahlStandby"
        '
        'dupLüfterdrehzahlVerkauf
        '
        resources.ApplyResources(Me.dupLüfterdrehzahlVerkauf, "dupLüfterdrehzahlVerkauf")
        Me.dupLüfterdrehzahlVerkauf.BackColor = System.Drawing.Color.White
        Me.dupLüfterdrehzahlVerkauf.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.dupLüfterdrehzahlVerkauf.Minimum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.dupLüfterdrehzahlVerkauf.Name = "dupLüfterdrehzahlVerkauf"
        Me.dupLüfterdrehzahlVerkauf.Value = New Decimal(New Integer() {50, 0, 0, 0})
        '
        'Label96
        '
        resources.ApplyResources(Me.Label96, "Label96")
        Me.Label96.Name = "Label96"
        '
        'Label95
        '
        resources.ApplyResources(Me.Label95, "Label95")
        Me.Label95.Name = "Label95"
        '
        'Label94
        '
        resources.ApplyResources(Me.Label94, "Label94")
        Me.Label94.Name = "Label94"
        '
        'Label92
        '
        resources.ApplyResources(Me.Label92, "Label92")
        Me.Label92.Name = "Label92"
        '
        'Label91
        '
        resources.ApplyResources(Me.Label91, "Label91")
        Me.Label91.Name = "Label91"
        '
        'Label89
        '
        resources.ApplyResources(Me.Label89, "Label89")
        Me.Label89.Name = "Label89"
        '
        'fraSondereinstellungen
        '
        resources.ApplyResources(Me.fraSondereinstellungen, "fraSondereinstellungen")
        Me.fraSondereinstellungen.Controls.Add(Me.tabSonderEinstellungen)
        Me.fraSondereinstellungen.Name = "fraSondereinstellungen"
        Me.fraSondereinstellungen.TabStop = False
        Me.fraSondereinstellungen.Tag = "0"
        '
        'tabSonderEinstellungen
        '
        resources.ApplyResources(Me.tabSonderEinstellungen, "tabSonderEinstellungen")
        Me.tabSonderEinstellungen.Controls.Add(Me.sonderEinstellungA)
        Me.tabSonderEinstellungen.Controls.Add(Me.sonderEinstellungB)
        Me.tabSonderEinstellungen.Controls.Add(Me.sonderEinstellungC)
        Me.tabSonderEinstellungen.Controls.Add(Me.sonderEinstellungD)
        Me.tabSonderEinstellungen.Controls.Add(Me.sonderEinstellungE)
        Me.tabSonderEinstellungen.Controls.Add(Me.sonderEinstellungF)
        Me.tabSonderEinstellungen.Controls.Add(Me.sonderEinstellungG)
        Me.tabSonderEinstellungen.Controls.Add(Me.sonderEinstellungH)
        Me.tabSonderEinstellungen.Controls.Add(Me.sonderEinstellungM)
        Me.tabSonderEinstellungen.Name = "tabSonderEinstellungen"
        Me.tabSonderEinstellungen.SelectedIndex = 0
        '
        'sonderEinstellungA
        '
        resources.ApplyResources(Me.sonderEinstellungA, "sonderEinstellungA")
        Me.sonderEinstellungA.BackColor = System.Drawing.SystemColors.Control
        Me.sonderEinstellungA.Controls.Add(Me.fraA)
        Me.sonderEinstellungA.Name = "sonderEinstellungA"
        '
        'fraA
        '
        resources.ApplyResources(Me.fraA, "fraA")
        Me.fraA.Controls.Add(Me.clbSondereinstellungenA)
        Me.fraA.Name = "fraA"
        Me.fraA.TabStop = False
        '
        'clbSondereinstellungenA
        '
        resources.ApplyResources(Me.clbSondereinstellungenA, "clbSondereinstellungenA")
        Me.clbSondereinstellungenA.BackColor = System.Drawing.SystemColors.Control
        Me.clbSondereinstellungenA.CheckOnClick = True
        Me.clbSondereinstellungenA.Items.AddRange(New Object() {resources.GetString("clbSondereinstellungenA.Items"), resources.GetString("clbSondereinstellungenA.Items1"), resources.GetString("clbSondereinstellungenA.Items2"), resources.GetString("clbSondereinstellungenA.Items3"), resources.GetString("clbSondereinstellungenA.Items4"), resources.GetString("clbSondereinstellungenA.Items5"), resources.GetString("clbSondereinstellungenA.Items6"), resources.GetString("clbSondereinstellungenA.Items7")})
        Me.clbSondereinstellungenA.Name = "clbSondereinstellungenA"
        '
        'sonderEinstellungB
        '
        resources.ApplyResources(Me.sonderEinstellungB, "sonderEinstellungB")
        Me.sonderEinstellungB.BackColor = System.Drawing.SystemColors.Control
        Me.sonderEinstellungB.Controls.Add(Me.fraB)
        Me.sonderEinstellungB.Name = "sonderEinstellungB"
        '
        'fraB
        '
        resources.ApplyResources(Me.fraB, "fraB")
        Me.fraB.Controls.Add(Me.clbSondereinstellungenB)
        Me.fraB.Name = "fraB"
        Me.fraB.TabStop = False
        '
        'clbSondereinstellungenB
        '
        resources.ApplyResources(Me.clbSondereinstellungenB, "clbSondereinstellungenB")
        Me.clbSondereinstellungenB.BackColor = System.Drawing.SystemColors.Control
        Me.clbSondereinstellungenB.CheckOnClick = True
        Me.clbSondereinstellungenB.Items.AddRange(New Object() {resources.GetString("clbSondereinstellungenB.Items"), resources.GetString("clbSondereinstellungenB.Items1"), resources.GetString("clbSondereinstellungenB.Items2"), resources.GetString("clbSondereinstellungenB.Items3"), resources.GetString("clbSondereinstellungenB.Items4"), resources.GetString("clbSondereinstellungenB.Items5"), resources.GetString("clbSondereinstellungenB.Items6"), resources.GetString("clbSondereinstellungenB.Items7")})
        Me.clbSondereinstellungenB.Name = "clbSondereinstellungenB"
        '
        'sonderEinstellungC
        '
        resources.ApplyResources(Me.sonderEinstellungC, "sonderEinstellungC")
        Me.sonderEinstellungC.BackColor = System.Drawing.SystemColors.Control
        Me.sonderEinstellungC.Controls.Add(Me.fraC)
        Me.sonderEinstellungC.Name = "sonderEinstellungC"
        '
        'fraC
        '
        resources.ApplyResources(Me.fraC, "fraC")
        Me.fraC.Controls.Add(Me.clbSondereinstellungenC)
        Me.fraC.Name = "fraC"
        Me.fraC.TabStop = False
        '
        'clbSondereinstellungenC
        '
        resources.ApplyResources(Me.clbSondereinstellungenC, "clbSondereinstellungenC")
        Me.clbSondereinstellungenC.BackColor = System.Drawing.SystemColors.Control
        Me.clbSondereinstellungenC.CheckOnClick = True
        Me.clbSondereinstellungenC.Items.AddRange(New Object() {resources.GetString("clbSondereinstellungenC.Items"), resources.GetString("clbSondereinstellungenC.Items1"), resources.GetString("clbSondereinstellungenC.Items2"), resources.GetString("clbSondereinstellungenC.Items3"), resources.GetString("clbSondereinstellungenC.Items4"), resources.GetString("clbSondereinstellungenC.Items5"), resources.GetString("clbSondereinstellungenC.Items6"), resources.GetString("clbSondereinstellungenC.Items7")})
        Me.clbSondereinstellungenC.Name = "clbSondereinstellungenC"
        '
        'sonderEinstellungD
        '
        resources.ApplyResources(Me.sonderEinstellungD, "sonderEinstellungD")
        Me.sonderEinstellungD.BackColor = System.Drawing.SystemColors.Control
        Me.sonderEinstellungD.Controls.Add(Me.fraD)
        Me.sonderEinstellungD.Name = "sonderEinstellungD"
        '
        'fraD
        '
        resources.ApplyResources(Me.fraD, "fraD")
        Me.fraD.Controls.Add(Me.clbSondereinstellungenD)
        Me.fraD.Name = "fraD"
        Me.fraD.TabStop = False
        '
        'clbSondereinstellungenD
        '
        resources.ApplyResources(Me.clbSondereinstellungenD, "clbSondereinstellungenD")
        Me.clbSondereinstellungenD.BackColor = System.Drawing.SystemColors.Control
        Me.clbSondereinstellungenD.CheckOnClick = True
        Me.clbSondereinstellungenD.Items.AddRange(New Object() {resources.GetString("clbSondereinstellungenD.Items"), resources.GetString("clbSondereinstellungenD.Items1"), resources.GetString("clbSondereinstellungenD.Items2"), resources.GetString("clbSondereinstellungenD.Items3"), resources.GetString("clbSondereinstellungenD.Items4"), resources.GetString("clbSondereinstellungenD.Items5"), resources.GetString("clbSondereinstellungenD.Items6"), resources.GetString("clbSondereinstellungenD.Items7")})
        Me.clbSondereinstellungenD.Name = "clbSondereinstellungenD"
        '
        'sonderEinstellungE
        '
        resources.ApplyResources(Me.sonderEinstellungE, "sonderEinstellungE")
        Me.sonderEinstellungE.BackColor = System.Drawing.SystemColors.Control
        Me.sonderEinstellungE.Controls.Add(Me.fraE)
        Me.sonderEinstellungE.Name = "sonderEinstellungE"
        '
        'fraE
        '
        resources.ApplyResources(Me.fraE, "fraE")
        Me.fraE.Controls.Add(Me.clbSondereinstellungenE)
        Me.fraE.Name = "fraE"
        Me.fraE.TabStop = False
        '
        'clbSondereinstellungenE
        '
        resources.ApplyResources(Me.clbSondereinstellungenE, "clbSondereinstellungenE")
        Me.clbSondereinstellungenE.BackColor = System.Drawing.SystemColors.Control
        Me.clbSondereinstellungenE.CheckOnClick = True
        Me.clbSondereinstellungenE.Items.AddRange(New Object() {resources.GetString("clbSondereinstellungenE.Items"), resources.GetString("clbSondereinstellungenE.Items1"), resources.GetString("clbSondereinstellungenE.Items2"), resources.GetString("clbSondereinstellungenE.Items3"), resources.GetString("clbSondereinstellungenE.Items4"), resources.GetString("clbSondereinstellungenE.Items5"), resources.GetString("clbSondereinstellungenE.Items6"), resources.GetString("clbSondereinstellungenE.Items7")})
        Me.clbSondereinstellungenE.Name = "clbSondereinstellungenE"
        '
        'sonderEinstellungF
        '
        resources.ApplyResources(Me.sonderEinstellungF, "sonderEinstellungF")
        Me.sonderEinstellungF.BackColor = System.Drawing.SystemColors.Control
        Me.sonderEinstellungF.Controls.Add(Me.fraF)
        Me.sonderEinstellungF.Name = "sonderEinstellungF"
        '
        'fraF
        '
        resources.ApplyResources(Me.fraF, "fraF")
        Me.fraF.Controls.Add(Me.clbSondereinstellungenF)
        Me.fraF.Name = "fraF"
        Me.fraF.TabStop = False
        '
        'clbSondereinstellungenF
        '
        resources.ApplyResources(Me.clbSondereinstellungenF, "clbSondereinstellungenF")
        Me.clbSondereinstellungenF.BackColor = System.Drawing.SystemColors.Control
        Me.clbSondereinstellungenF.CheckOnClick = True
        Me.clbSondereinstellungenF.Items.AddRange(New Object() {resources.GetString("clbSondereinstellungenF.Items"), resources.GetString("clbSondereinstellungenF.Items1"), resources.GetString("clbSondereinstellungenF.Items2"), resources.GetString("clbSondereinstellungenF.Items3"), resources.GetString("clbSondereinstellungenF.Items4"), resources.GetString("clbSondereinstellungenF.Items5"), resources.GetString("clbSondereinstellungenF.Items6"), resources.GetString("clbSondereinstellungenF.Items7")})
        Me.clbSondereinstellungenF.Name = "clbSondereinstellungenF"
        '
        'sonderEinstellungG
        '
        resources.ApplyResources(Me.sonderEinstellungG, "sonderEinstellungG")
        Me.sonderEinstellungG.BackColor = System.Drawing.SystemColors.Control
        Me.sonderEinstellungG.Controls.Add(Me.fraG)
        Me.sonderEinstellungG.Name = "sonderEinstellungG"
        '
        'fraG
        '
        resources.ApplyResources(Me.fraG, "fraG")
        Me.fraG.Controls.Add(Me.clbSondereinstellungenG)
        Me.fraG.Name = "fraG"
        Me.fraG.TabStop = False
        '
        'clbSondereinstellungenG
        '
        resources.ApplyResources(Me.clbSondereinstellungenG, "clbSondereinstellungenG")
        Me.clbSondereinstellungenG.BackColor = System.Drawing.SystemColors.Control
        Me.clbSondereinstellungenG.CheckOnClick = True
        Me.clbSondereinstellungenG.Items.AddRange(New Object() {resources.GetString("clbSondereinstellungenG.Items"), resources.GetString("clbSondereinstellungenG.Items1"), resources.GetString("clbSondereinstellungenG.Items2"), resources.GetString("clbSondereinstellungenG.Items3"), resources.GetString("clbSondereinstellungenG.Items4"), resources.GetString("clbSondereinstellungenG.Items5"), resources.GetString("clbSondereinstellungenG.Items6"), resources.GetString("clbSondereinstellungenG.Items7")})
        Me.clbSondereinstellungenG.Name = "clbSondereinstellungenG"
        '
        'sonderEinstellungH
        '
        resources.ApplyResources(Me.sonderEinstellungH, "sonderEinstellungH")
        Me.sonderEinstellungH.BackColor = System.Drawing.SystemColors.Control
        Me.sonderEinstellungH.Controls.Add(Me.fraH)
        Me.sonderEinstellungH.Name = "sonderEinstellungH"
        '
        'fraH
        '
        resources.ApplyResources(Me.fraH, "fraH")
        Me.fraH.Controls.Add(Me.clbSondereinstellungenH)
        Me.fraH.Name = "fraH"
        Me.fraH.TabStop = False
        '
        'clbSondereinstellungenH
        '
        resources.ApplyResources(Me.clbSondereinstellungenH, "clbSondereinstellungenH")
        Me.clbSondereinstellungenH.BackColor = System.Drawing.SystemColors.Control
        Me.clbSondereinstellungenH.CheckOnClick = True
        Me.clbSondereinstellungenH.Items.AddRange(New Object() {resources.GetString("clbSondereinstellungenH.Items"), resources.GetString("clbSondereinstellungenH.Items1"), resources.GetString("clbSondereinstellungenH.Items2"), resources.GetString("clbSondereinstellungenH.Items3"), resources.GetString("clbSondereinstellungenH.Items4"), resources.GetString("clbSondereinstellungenH.Items5"), resources.GetString("clbSondereinstellungenH.Items6"), resources.GetString("clbSondereinstellungenH.Items7")})
        Me.clbSondereinstellungenH.Name = "clbSondereinstellungenH"
        '
        'sonderEinstellungM
        '
        resources.ApplyResources(Me.sonderEinstellungM, "sonderEinstellungM")
        Me.sonderEinstellungM.BackColor = System.Drawing.SystemColors.Control
        Me.sonderEinstellungM.Controls.Add(Me.fraM)
        Me.sonderEinstellungM.Name = "sonderEinstellungM"
        '
        'fraM
        '
        resources.ApplyResources(Me.fraM, "fraM")
        Me.fraM.BackColor = System.Drawing.SystemColors.Control
        Me.fraM.Controls.Add(Me.clbSondereinstellungenM)
        Me.fraM.Name = "fraM"
        Me.fraM.TabStop = False
        '
        'clbSondereinstellungenM
        '
        resources.ApplyResources(Me.clbSondereinstellungenM, "clbSondereinstellungenM")
        Me.clbSondereinstellungenM.BackColor = System.Drawing.SystemColors.Control
        Me.clbSondereinstellungenM.CheckOnClick = True
        Me.clbSondereinstellungenM.Items.AddRange(New Object() {resources.GetString("clbSondereinstellungenM.Items"), resources.GetString("clbSondereinstellungenM.Items1"), resources.GetString("clbSondereinstellungenM.Items2"), resources.GetString("clbSondereinstellungenM.Items3"), resources.GetString("clbSondereinstellungenM.Items4"), resources.GetString("clbSondereinstellungenM.Items5"), resources.GetString("clbSondereinstellungenM.Items6"), resources.GetString("clbSondereinstellungenM.Items7")})
        Me.clbSondereinstellungenM.Name = "clbSondereinstellungenM"
        '
        'fraEinstellungen
        '
        resources.ApplyResources(Me.fraEinstellungen, "fraEinstellungen")
        Me.fraEinstellungen.Controls.Add(Me.fraReinigung)
        Me.fraEinstellungen.Controls.Add(Me.Panel13)
        Me.fraEinstellungen.Controls.Add(Me.fraSensoren)
        Me.fraEinstellungen.Controls.Add(Me.fraService)
        Me.fraEinstellungen.Controls.Add(Me.fraFilter)
        Me.fraEinstellungen.Controls.Add(Me.fraKaltzirkulation)
        Me.fraEinstellungen.Controls.Add(Me.fraWarmzirkulation)
        Me.fraEinstellungen.Controls.Add(Me.fraSpülen)
        Me.fraEinstellungen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.fraEinstellungen.Name = "fraEinstellungen"
        Me.fraEinstellungen.TabStop = False
        '
        'fraReinigung
        '
        resources.ApplyResources(Me.fraReinigung, "fraReinigung")
        Me.fraReinigung.Controls.Add(Me.chkReinigungszwang)
        Me.fraReinigung.Controls.Add(Me.dupMaxVerkäufe)
        Me.fraReinigung.Controls.Add(Me.Label39)
        Me.fraReinigung.Controls.Add(Me.Splitter4)
        Me.fraReinigung.Name = "fraReinigung"
        Me.fraReinigung.TabStop = False
        '
        'chkReinigungszwang
        '
        resources.ApplyResources(Me.chkReinigungszwang, "chkReinigungszwang")
        Me.chkReinigungszwang.Name = "chkReinigungszwang"
        '
        'dupMaxVerkäufe
        '
        resources.ApplyResources(Me.dupMaxVerkäufe, "dupMaxVerkäufe")
        Me.dupMaxVerkäufe.BackColor = System.Drawing.Color.White
        Me.dupMaxVerkäufe.Increment = New Decimal(New Integer() {50, 0, 0, 0})
        Me.dupMaxVerkäufe.Maximum = New Decimal(New Integer() {32000, 0, 0, 0})
        Me.dupMaxVerkäufe.Name = "dupMaxVerkäufe"
        '
        'Label39
        '
        resources.ApplyResources(Me.Label39, "Label39")
        Me.Label39.Name = "Label39"
        '
        'Splitter4
        '
        resources.ApplyResources(Me.Splitter4, "Splitter4")
        Me.Splitter4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Splitter4.Name = "Splitter4"
        Me.Splitter4.TabStop = False
        '
        'Panel13
        '
        resources.ApplyResources(Me.Panel13, "Panel13")
        Me.Panel13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel13.Controls.Add(Me.dupMaxPortionen)
        Me.Panel13.Controls.Add(Me.Label40)
        Me.Panel13.Name = "Panel13"
        '
        'dupMaxPortionen
        '
        resources.ApplyResources(Me.dupMaxPortionen, "dupMaxPortionen")
        Me.dupMaxPortionen.BackColor = System.Drawing.Color.White
        Me.dupMaxPortionen.Maximum = New Decimal(New Integer() {9, 0, 0, 0})
        Me.dupMaxPortionen.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.dupMaxPortionen.Name = "dupMaxPortionen"
        Me.dupMaxPortionen.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label40
        '
        resources.ApplyResources(Me.Label40, "Label40")
        Me.Label40.Name = "Label40"
        '
        'fraSensoren
        '
        resources.ApplyResources(Me.fraSensoren, "fraSensoren")
        Me.fraSensoren.Controls.Add(Me.clbSensoren2)
        Me.fraSensoren.Controls.Add(Me.clbSensoren1)
        Me.fraSensoren.Name = "fraSensoren"
        Me.fraSensoren.TabStop = False
        '
        'clbSensoren2
        '
        resources.ApplyResources(Me.clbSensoren2, "clbSensoren2")
        Me.clbSensoren2.BackColor = System.Drawing.SystemColors.Control
        Me.clbSensoren2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.clbSensoren2.CheckOnClick = True
        Me.clbSensoren2.Items.AddRange(New Object() {resources.GetString("clbSensoren2.Items"), resources.GetString("clbSensoren2.Items1"), resources.GetString("clbSensoren2.Items2"), resources.GetString("clbSensoren2.Items3")})
        Me.clbSensoren2.Name = "clbSensoren2"
        '
        'clbSensoren1
        '
        resources.ApplyResources(Me.clbSensoren1, "clbSensoren1")
        Me.clbSensoren1.BackColor = System.Drawing.SystemColors.Control
        Me.clbSensoren1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.clbSensoren1.CheckOnClick = True
        Me.clbSensoren1.Items.AddRange(New Object() {resources.GetString("clbSensoren1.Items"), resources.GetString("clbSensoren1.Items1"), resources.GetString("clbSensoren1.Items2"), resources.GetString("clbSensoren1.Items3"), resources.GetString("clbSensoren1.Items4")})
        Me.clbSensoren1.Name = "clbSensoren1"
        '
        'fraService
        '
        resources.ApplyResources(Me.fraService, "fraService")
        Me.fraService.Controls.Add(Me.dupServicezähler)
        Me.fraService.Controls.Add(Me.Label37)
        Me.fraService.Controls.Add(Me.Splitter3)
        Me.fraService.Controls.Add(Me.dupServiceRück)
        Me.fraService.Controls.Add(Me.Label29)
        Me.fraService.Name = "fraService"
        Me.fraService.TabStop = False
        '
        'dupServicezähler
        '
        resources.ApplyResources(Me.dupServicezähler, "dupServicezähler")
        Me.dupServicezähler.BackColor = System.Drawing.Color.White
        Me.dupServicezähler.Increment = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.dupServicezähler.Maximum = New Decimal(New Integer() {99000, 0, 0, 0})
        Me.dupServicezähler.Name = "dupServicezähler"
        '
        'Label37
        '
        resources.ApplyResources(Me.Label37, "Label37")
        Me.Label37.Name = "Label37"
        '
        'Splitter3
        '
        resources.ApplyResources(Me.Splitter3, "Splitter3")
        Me.Splitter3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Splitter3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Splitter3.Name = "Splitter3"
        Me.Splitter3.TabStop = False
        '
        'dupServiceRück
        '
        resources.ApplyResources(Me.dupServiceRück, "dupServiceRück")
        Me.dupServiceRück.BackColor = System.Drawing.Color.White
        Me.dupServiceRück.Increment = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.dupServiceRück.Maximum = New Decimal(New Integer() {99000, 0, 0, 0})
        Me.dupServiceRück.Name = "dupServiceRück"
        '
        'Label29
        '
        resources.ApplyResources(Me.Label29, "Label29")
        Me.Label29.Name = "Label29"
        '
        'fraFilter
        '
        resources.ApplyResources(Me.fraFilter, "fraFilter")
        Me.fraFilter.Controls.Add(Me.Label20)
        Me.fraFilter.Controls.Add(Me.dupFilterRück)
        Me.fraFilter.Controls.Add(Me.Label26)
        Me.fraFilter.Controls.Add(Me.dupFilterzähler)
        Me.fraFilter.Controls.Add(Me.Label17)
        Me.fraFilter.Controls.Add(Me.chkFiltermeldung)
        Me.fraFilter.Controls.Add(Me.Splitter2)
        Me.fraFilter.Name = "fraFilter"
        Me.fraFilter.TabStop = False
        '
        'Label20
        '
        resources.ApplyResources(Me.Label20, "Label20")
        Me.Label20.Name = "Label20"
        '
        'dupFilterRück
        '
        resources.ApplyResources(Me.dupFilterRück, "dupFilterRück")
        Me.dupFilterRück.BackColor = System.Drawing.Color.White
        Me.dupFilterRück.Increment = New Decimal(New Integer() {100, 0, 0, 0})
        Me.dupFilterRück.Maximum = New Decimal(New Integer() {50000, 0, 0, 0})
        Me.dupFilterRück.Name = "dupFilterRück"
        '
        'Label26
        '
        resources.ApplyResources(Me.Label26, "Label26")
        Me.Label26.Name = "Label26"
        '
        'dupFilterzähler
        '
        resources.ApplyResources(Me.dupFilterzähler, "dupFilterzähler")
        Me.dupFilterzähler.BackColor = System.Drawing.Color.White
        Me.dupFilterzähler.Increment = New Decimal(New Integer() {100, 0, 0, 0})
        Me.dupFilterzähler.Maximum = New Decimal(New Integer() {50000, 0, 0, 0})
        Me.dupFilterzähler.Name = "dupFilterzähler"
        '
        'Label17
        '
        resources.ApplyResources(Me.Label17, "Label17")
        Me.Label17.Name = "Label17"
        '
        'chkFiltermeldung
        '
        resources.ApplyResources(Me.chkFiltermeldung, "chkFiltermeldung")
        Me.chkFiltermeldung.Name = "chkFiltermeldung"
        '
        'Splitter2
        '
        resources.ApplyResources(Me.Splitter2, "Splitter2")
        Me.Splitter2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Splitter2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Splitter2.Name = "Splitter2"
        Me.Splitter2.TabStop = False
        '
        'fraKaltzirkulation
        '
        resources.ApplyResources(Me.fraKaltzirkulation, "fraKaltzirkulation")
        Me.fraKaltzirkulation.Controls.Add(Me.Label24)
        Me.fraKaltzirkulation.Controls.Add(Me.cboZirkulationDauer)
        Me.fraKaltzirkulation.Controls.Add(Me.Label25)
        Me.fraKaltzirkulation.Controls.Add(Me.Label22)
        Me.fraKaltzirkulation.Controls.Add(Me.cboZirkulationKalt)
        Me.fraKaltzirkulation.Controls.Add(Me.Label23)
        Me.fraKaltzirkulation.Name = "fraKaltzirkulation"
        Me.fraKaltzirkulation.TabStop = False
        '
        'Label24
        '
        resources.ApplyResources(Me.Label24, "Label24")
        Me.Label24.Name = "Label24"
        '
        'cboZirkulationDauer
        '
        resources.ApplyResources(Me.cboZirkulationDauer, "cboZirkulationDauer")
        Me.cboZirkulationDauer.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboZirkulationDauer.Name = "cboZirkulationDauer"
        '
        'Label25
        '
        resources.ApplyResources(Me.Label25, "Label25")
        Me.Label25.Name = "Label25"
        '
        'Label22
        '
        resources.ApplyResources(Me.Label22, "Label22")
        Me.Label22.Name = "Label22"
        '
        'cboZirkulationKalt
        '
        resources.ApplyResources(Me.cboZirkulationKalt, "cboZirkulationKalt")
        Me.cboZirkulationKalt.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboZirkulationKalt.Name = "cboZirkulationKalt"
        '
        'Label23
        '
        resources.ApplyResources(Me.Label23, "Label23")
        Me.Label23.Name = "Label23"
        '
        'fraWarmzirkulation
        '
        resources.ApplyResources(Me.fraWarmzirkulation, "fraWarmzirkulation")
        Me.fraWarmzirkulation.Controls.Add(Me.Label38)
        Me.fraWarmzirkulation.Controls.Add(Me.cboZirkulationVorVerkauf)
        Me.fraWarmzirkulation.Controls.Add(Me.Label45)
        Me.fraWarmzirkulation.Controls.Add(Me.Label15)
        Me.fraWarmzirkulation.Controls.Add(Me.cboZirkulation)
        Me.fraWarmzirkulation.Controls.Add(Me.Label21)
        Me.fraWarmzirkulation.Name = "fraWarmzirkulation"
        Me.fraWarmzirkulation.TabStop = False
        '
        'Label38
        '
        resources.ApplyResources(Me.Label38, "Label38")
        Me.Label38.Name = "Label38"
        '
        'cboZirkulationVorVerkauf
        '
        resources.ApplyResources(Me.cboZirkulationVorVerkauf, "cboZirkulationVorVerkauf")
        Me.cboZirkulationVorVerkauf.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboZirkulationVorVerkauf.Name = "cboZirkulationVorVerkauf"
        '
        'Label45
        '
        resources.ApplyResources(Me.Label45, "Label45")
        Me.Label45.Name = "Label45"
        '
        'Label15
        '
        resources.ApplyResources(Me.Label15, "Label15")
        Me.Label15.Name = "Label15"
        '
        'cboZirkulation
        '
        resources.ApplyResources(Me.cboZirkulation, "cboZirkulation")
        Me.cboZirkulation.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboZirkulation.Name = "cboZirkulation"
        '
        'Label21
        '
        resources.ApplyResources(Me.Label21, "Label21")
        Me.Label21.Name = "Label21"
        '
        'fraSpülen
        '
        resources.ApplyResources(Me.fraSpülen, "fraSpülen")
        Me.fraSpülen.Controls.Add(Me.dupSpülzeit)
        Me.fraSpülen.Controls.Add(Me.Label8)
        Me.fraSpülen.Controls.Add(Me.Label3)
        Me.fraSpülen.Controls.Add(Me.dupSpülzyklus)
        Me.fraSpülen.Controls.Add(Me.Label14)
        Me.fraSpülen.Controls.Add(Me.Label16)
        Me.fraSpülen.Controls.Add(Me.chkSpülen)
        Me.fraSpülen.Controls.Add(Me.Splitter1)
        Me.fraSpülen.Name = "fraSpülen"
        Me.fraSpülen.TabStop = False
        '
        'dupSpülzeit
        '
        resources.ApplyResources(Me.dupSpülzeit, "dupSpülzeit")
        Me.dupSpülzeit.BackColor = System.Drawing.Color.White
        Me.dupSpülzeit.Maximum = New Decimal(New Integer() {30, 0, 0, 0})
        Me.dupSpülzeit.Name = "dupSpülzeit"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'dupSpülzyklus
        '
        resources.ApplyResources(Me.dupSpülzyklus, "dupSpülzyklus")
        Me.dupSpülzyklus.BackColor = System.Drawing.Color.White
        Me.dupSpülzyklus.Maximum = New Decimal(New Integer() {6, 0, 0, 0})
        Me.dupSpülzyklus.Name = "dupSpülzyklus"
        Me.dupSpülzyklus.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label14
        '
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.Name = "Label14"
        '
        'Label16
        '
        resources.ApplyResources(Me.Label16, "Label16")
        Me.Label16.Name = "Label16"
        '
        'chkSpülen
        '
        resources.ApplyResources(Me.chkSpülen, "chkSpülen")
        Me.chkSpülen.Name = "chkSpülen"
        '
        'Splitter1
        '
        resources.ApplyResources(Me.Splitter1, "Splitter1")
        Me.Splitter1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Splitter1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.TabStop = False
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
        'PrintPreviewDialog1
        '
        resources.ApplyResources(Me.PrintPreviewDialog1, "PrintPreviewDialog1")
        Me.PrintPreviewDialog1.Document = Me.PrintDocument1
        Me.PrintPreviewDialog1.Name = "PrintPreviewDialog1"
        '
        'DataGridViewRadioButtonColumn1
        '
        resources.ApplyResources(Me.DataGridViewRadioButtonColumn1, "DataGridViewRadioButtonColumn1")
        Me.DataGridViewRadioButtonColumn1.Name = "DataGridViewRadioButtonColumn1"
        Me.DataGridViewRadioButtonColumn1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'AutomatenspezifischCis500
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.tabSpezifisch)
        Me.Name = "AutomatenspezifischCis500"
        Me.tabSpezifisch.ResumeLayout(False)
        Me.Automat.ResumeLayout(False)
        Me.fraE60_Optionen.ResumeLayout(False)
        CType(Me.dgvE60Opt, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraHeizung.ResumeLayout(False)
        Me.fraTemp2.ResumeLayout(False)
        Me.fraTemp1.ResumeLayout(False)
        Me.fraHeizzeit.ResumeLayout(False)
        Me.pnlHeizung2.ResumeLayout(False)
        CType(Me.dupHeizung2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlHeizung1.ResumeLayout(False)
        CType(Me.dupHeizung1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dupHeizzeitBisMin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dupHeizzeitBisStd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dupHeizzeitVonMin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dupHeizzeitVonStd, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraHeiztage.ResumeLayout(False)
        Me.fraAutomat.ResumeLayout(False)
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        Me.Panel7.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.Panel9.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.pnlCodeA.ResumeLayout(False)
        Me.pnlCodeA.PerformLayout()
        Me.pnlVentil.ResumeLayout(False)
        Me.Einstellungen.ResumeLayout(False)
        Me.fraBecherwerk.ResumeLayout(False)
        Me.fraBecherwerk.PerformLayout()
        Me.fraZusatz.ResumeLayout(False)
        Me.fraLüfter.ResumeLayout(False)
        CType(Me.dupLüfternachLaufzeit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dupLüfterdrehzahlStandby, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dupLüfterdrehzahlVerkauf, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraSondereinstellungen.ResumeLayout(False)
        Me.tabSonderEinstellungen.ResumeLayout(False)
        Me.sonderEinstellungA.ResumeLayout(False)
        Me.fraA.ResumeLayout(False)
        Me.sonderEinstellungB.ResumeLayout(False)
        Me.fraB.ResumeLayout(False)
        Me.sonderEinstellungC.ResumeLayout(False)
        Me.fraC.ResumeLayout(False)
        Me.sonderEinstellungD.ResumeLayout(False)
        Me.fraD.ResumeLayout(False)
        Me.sonderEinstellungE.ResumeLayout(False)
        Me.fraE.ResumeLayout(False)
        Me.sonderEinstellungF.ResumeLayout(False)
        Me.fraF.ResumeLayout(False)
        Me.sonderEinstellungG.ResumeLayout(False)
        Me.fraG.ResumeLayout(False)
        Me.sonderEinstellungH.ResumeLayout(False)
        Me.fraH.ResumeLayout(False)
        Me.sonderEinstellungM.ResumeLayout(False)
        Me.fraM.ResumeLayout(False)
        Me.fraEinstellungen.ResumeLayout(False)
        Me.fraReinigung.ResumeLayout(False)
        Me.fraReinigung.PerformLayout()
        CType(Me.dupMaxVerkäufe, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel13.ResumeLayout(False)
        CType(Me.dupMaxPortionen, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraSensoren.ResumeLayout(False)
        Me.fraService.ResumeLayout(False)
        CType(Me.dupServicezähler, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dupServiceRück, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraFilter.ResumeLayout(False)
        Me.fraFilter.PerformLayout()
        CType(Me.dupFilterRück, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dupFilterzähler, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraKaltzirkulation.ResumeLayout(False)
        Me.fraWarmzirkulation.ResumeLayout(False)
        Me.fraSpülen.ResumeLayout(False)
        Me.fraSpülen.PerformLayout()
        CType(Me.dupSpülzeit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dupSpülzyklus, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
