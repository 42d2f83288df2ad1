Partial Class AutomatenspezifischSC20
    Inherits System.Windows.Forms.UserControl

    'Wird vom Windows Form-Designer benötigt.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AutomatenspezifischSC20))
        Me.fraAutomat = New System.Windows.Forms.GroupBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtVariante = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtTelefonnummerRZ = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtTelefonnummer = New System.Windows.Forms.TextBox()
        Me.cboWährung = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtCodeB = New System.Windows.Forms.TextBox()
        Me.txtCodeA = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtAutomatenNr = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cboLändercode = New System.Windows.Forms.ComboBox()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.fraÖffnerkarten = New System.Windows.Forms.GroupBox()
        Me.Panel21 = New System.Windows.Forms.Panel()
        Me.optBetreuer10 = New System.Windows.Forms.RadioButton()
        Me.optTechniker10 = New System.Windows.Forms.RadioButton()
        Me.Panel22 = New System.Windows.Forms.Panel()
        Me.txtPin10 = New System.Windows.Forms.TextBox()
        Me.Panel23 = New System.Windows.Forms.Panel()
        Me.txtKartennummer10 = New System.Windows.Forms.TextBox()
        Me.Panel24 = New System.Windows.Forms.Panel()
        Me.txtKarte10 = New System.Windows.Forms.TextBox()
        Me.Panel17 = New System.Windows.Forms.Panel()
        Me.optBetreuer9 = New System.Windows.Forms.RadioButton()
        Me.optTechniker9 = New System.Windows.Forms.RadioButton()
        Me.Panel18 = New System.Windows.Forms.Panel()
        Me.txtPin9 = New System.Windows.Forms.TextBox()
        Me.Panel19 = New System.Windows.Forms.Panel()
        Me.txtKartennummer9 = New System.Windows.Forms.TextBox()
        Me.Panel20 = New System.Windows.Forms.Panel()
        Me.txtKarte9 = New System.Windows.Forms.TextBox()
        Me.Panel13 = New System.Windows.Forms.Panel()
        Me.optBetreuer8 = New System.Windows.Forms.RadioButton()
        Me.optTechniker8 = New System.Windows.Forms.RadioButton()
        Me.Panel14 = New System.Windows.Forms.Panel()
        Me.txtPin8 = New System.Windows.Forms.TextBox()
        Me.Panel15 = New System.Windows.Forms.Panel()
        Me.txtKartennummer8 = New System.Windows.Forms.TextBox()
        Me.Panel16 = New System.Windows.Forms.Panel()
        Me.txtKarte8 = New System.Windows.Forms.TextBox()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.optBetreuer7 = New System.Windows.Forms.RadioButton()
        Me.optTechniker7 = New System.Windows.Forms.RadioButton()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.txtPin7 = New System.Windows.Forms.TextBox()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.txtKartennummer7 = New System.Windows.Forms.TextBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Panel12 = New System.Windows.Forms.Panel()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.RadioButton3 = New System.Windows.Forms.RadioButton()
        Me.RadioButton4 = New System.Windows.Forms.RadioButton()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.txtKarte7 = New System.Windows.Forms.TextBox()
        Me.Panel33 = New System.Windows.Forms.Panel()
        Me.optBetreuer6 = New System.Windows.Forms.RadioButton()
        Me.optTechniker6 = New System.Windows.Forms.RadioButton()
        Me.Panel34 = New System.Windows.Forms.Panel()
        Me.txtPin6 = New System.Windows.Forms.TextBox()
        Me.Panel35 = New System.Windows.Forms.Panel()
        Me.txtKartennummer6 = New System.Windows.Forms.TextBox()
        Me.Panel36 = New System.Windows.Forms.Panel()
        Me.txtKarte6 = New System.Windows.Forms.TextBox()
        Me.Panel37 = New System.Windows.Forms.Panel()
        Me.optBetreuer5 = New System.Windows.Forms.RadioButton()
        Me.optTechniker5 = New System.Windows.Forms.RadioButton()
        Me.Panel38 = New System.Windows.Forms.Panel()
        Me.txtPin5 = New System.Windows.Forms.TextBox()
        Me.Panel39 = New System.Windows.Forms.Panel()
        Me.txtKartennummer5 = New System.Windows.Forms.TextBox()
        Me.Panel40 = New System.Windows.Forms.Panel()
        Me.txtKarte5 = New System.Windows.Forms.TextBox()
        Me.Panel41 = New System.Windows.Forms.Panel()
        Me.optBetreuer4 = New System.Windows.Forms.RadioButton()
        Me.optTechniker4 = New System.Windows.Forms.RadioButton()
        Me.Panel42 = New System.Windows.Forms.Panel()
        Me.txtPin4 = New System.Windows.Forms.TextBox()
        Me.Panel43 = New System.Windows.Forms.Panel()
        Me.txtKartennummer4 = New System.Windows.Forms.TextBox()
        Me.Panel44 = New System.Windows.Forms.Panel()
        Me.txtKarte4 = New System.Windows.Forms.TextBox()
        Me.Panel45 = New System.Windows.Forms.Panel()
        Me.optBetreuer3 = New System.Windows.Forms.RadioButton()
        Me.optTechniker3 = New System.Windows.Forms.RadioButton()
        Me.Panel46 = New System.Windows.Forms.Panel()
        Me.txtPin3 = New System.Windows.Forms.TextBox()
        Me.Panel47 = New System.Windows.Forms.Panel()
        Me.txtKartennummer3 = New System.Windows.Forms.TextBox()
        Me.Panel48 = New System.Windows.Forms.Panel()
        Me.txtKarte3 = New System.Windows.Forms.TextBox()
        Me.Panel49 = New System.Windows.Forms.Panel()
        Me.optBetreuer2 = New System.Windows.Forms.RadioButton()
        Me.optTechniker2 = New System.Windows.Forms.RadioButton()
        Me.Panel50 = New System.Windows.Forms.Panel()
        Me.txtPin2 = New System.Windows.Forms.TextBox()
        Me.Panel51 = New System.Windows.Forms.Panel()
        Me.txtKartennummer2 = New System.Windows.Forms.TextBox()
        Me.Panel52 = New System.Windows.Forms.Panel()
        Me.txtKarte2 = New System.Windows.Forms.TextBox()
        Me.Panel53 = New System.Windows.Forms.Panel()
        Me.optBetreuer1 = New System.Windows.Forms.RadioButton()
        Me.optTechniker1 = New System.Windows.Forms.RadioButton()
        Me.Panel54 = New System.Windows.Forms.Panel()
        Me.txtPin1 = New System.Windows.Forms.TextBox()
        Me.Panel55 = New System.Windows.Forms.Panel()
        Me.txtKartennummer1 = New System.Windows.Forms.TextBox()
        Me.Panel56 = New System.Windows.Forms.Panel()
        Me.TextBox39 = New System.Windows.Forms.TextBox()
        Me.Panel57 = New System.Windows.Forms.Panel()
        Me.TextBox40 = New System.Windows.Forms.TextBox()
        Me.Panel58 = New System.Windows.Forms.Panel()
        Me.TextBox41 = New System.Windows.Forms.TextBox()
        Me.Panel59 = New System.Windows.Forms.Panel()
        Me.RadioButton27 = New System.Windows.Forms.RadioButton()
        Me.RadioButton28 = New System.Windows.Forms.RadioButton()
        Me.Panel60 = New System.Windows.Forms.Panel()
        Me.txtKarte1 = New System.Windows.Forms.TextBox()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.fraAllgemein = New System.Windows.Forms.GroupBox()
        Me.txtNachkommastellen = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtVersion = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtAutomatentyp = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.fraAutomat.SuspendLayout()
        Me.fraÖffnerkarten.SuspendLayout()
        Me.Panel21.SuspendLayout()
        Me.Panel22.SuspendLayout()
        Me.Panel23.SuspendLayout()
        Me.Panel24.SuspendLayout()
        Me.Panel17.SuspendLayout()
        Me.Panel18.SuspendLayout()
        Me.Panel19.SuspendLayout()
        Me.Panel20.SuspendLayout()
        Me.Panel13.SuspendLayout()
        Me.Panel14.SuspendLayout()
        Me.Panel15.SuspendLayout()
        Me.Panel16.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel12.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel33.SuspendLayout()
        Me.Panel34.SuspendLayout()
        Me.Panel35.SuspendLayout()
        Me.Panel36.SuspendLayout()
        Me.Panel37.SuspendLayout()
        Me.Panel38.SuspendLayout()
        Me.Panel39.SuspendLayout()
        Me.Panel40.SuspendLayout()
        Me.Panel41.SuspendLayout()
        Me.Panel42.SuspendLayout()
        Me.Panel43.SuspendLayout()
        Me.Panel44.SuspendLayout()
        Me.Panel45.SuspendLayout()
        Me.Panel46.SuspendLayout()
        Me.Panel47.SuspendLayout()
        Me.Panel48.SuspendLayout()
        Me.Panel49.SuspendLayout()
        Me.Panel50.SuspendLayout()
        Me.Panel51.SuspendLayout()
        Me.Panel52.SuspendLayout()
        Me.Panel53.SuspendLayout()
        Me.Panel54.SuspendLayout()
        Me.Panel55.SuspendLayout()
        Me.Panel56.SuspendLayout()
        Me.Panel57.SuspendLayout()
        Me.Panel58.SuspendLayout()
        Me.Panel59.SuspendLayout()
        Me.Panel60.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.Panel10.SuspendLayout()
        Me.Panel11.SuspendLayout()
        Me.fraAllgemein.SuspendLayout()
        Me.SuspendLayout()
        '
        'fraAutomat
        '
        Me.fraAutomat.AccessibleDescription = Nothing
        Me.fraAutomat.AccessibleName = Nothing
        resources.ApplyResources(Me.fraAutomat, "fraAutomat")
        Me.fraAutomat.BackgroundImage = Nothing
        Me.fraAutomat.Controls.Add(Me.Label15)
        Me.fraAutomat.Controls.Add(Me.txtVariante)
        Me.fraAutomat.Controls.Add(Me.Label7)
        Me.fraAutomat.Controls.Add(Me.txtTelefonnummerRZ)
        Me.fraAutomat.Controls.Add(Me.Label1)
        Me.fraAutomat.Controls.Add(Me.txtTelefonnummer)
        Me.fraAutomat.Controls.Add(Me.cboWährung)
        Me.fraAutomat.Controls.Add(Me.Label11)
        Me.fraAutomat.Controls.Add(Me.Label10)
        Me.fraAutomat.Controls.Add(Me.Label9)
        Me.fraAutomat.Controls.Add(Me.txtCodeB)
        Me.fraAutomat.Controls.Add(Me.txtCodeA)
        Me.fraAutomat.Controls.Add(Me.Label6)
        Me.fraAutomat.Controls.Add(Me.txtAutomatenNr)
        Me.fraAutomat.Controls.Add(Me.Label4)
        Me.fraAutomat.Controls.Add(Me.cboLändercode)
        Me.fraAutomat.Font = Nothing
        Me.fraAutomat.Name = "fraAutomat"
        Me.fraAutomat.TabStop = False
        '
        'Label15
        '
        Me.Label15.AccessibleDescription = Nothing
        Me.Label15.AccessibleName = Nothing
        resources.ApplyResources(Me.Label15, "Label15")
        Me.Label15.Font = Nothing
        Me.Label15.Name = "Label15"
        '
        'txtVariante
        '
        Me.txtVariante.AccessibleDescription = Nothing
        Me.txtVariante.AccessibleName = Nothing
        resources.ApplyResources(Me.txtVariante, "txtVariante")
        Me.txtVariante.BackgroundImage = Nothing
        Me.txtVariante.Font = Nothing
        Me.txtVariante.Name = "txtVariante"
        '
        'Label7
        '
        Me.Label7.AccessibleDescription = Nothing
        Me.Label7.AccessibleName = Nothing
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Font = Nothing
        Me.Label7.Name = "Label7"
        '
        'txtTelefonnummerRZ
        '
        Me.txtTelefonnummerRZ.AccessibleDescription = Nothing
        Me.txtTelefonnummerRZ.AccessibleName = Nothing
        resources.ApplyResources(Me.txtTelefonnummerRZ, "txtTelefonnummerRZ")
        Me.txtTelefonnummerRZ.BackgroundImage = Nothing
        Me.txtTelefonnummerRZ.Font = Nothing
        Me.txtTelefonnummerRZ.Name = "txtTelefonnummerRZ"
        '
        'Label1
        '
        Me.Label1.AccessibleDescription = Nothing
        Me.Label1.AccessibleName = Nothing
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Font = Nothing
        Me.Label1.Name = "Label1"
        '
        'txtTelefonnummer
        '
        Me.txtTelefonnummer.AccessibleDescription = Nothing
        Me.txtTelefonnummer.AccessibleName = Nothing
        resources.ApplyResources(Me.txtTelefonnummer, "txtTelefonnummer")
        Me.txtTelefonnummer.BackgroundImage = Nothing
        Me.txtTelefonnummer.Font = Nothing
        Me.txtTelefonnummer.Name = "txtTelefonnummer"
        '
        'cboWährung
        '
        Me.cboWährung.AccessibleDescription = Nothing
        Me.cboWährung.AccessibleName = Nothing
        resources.ApplyResources(Me.cboWährung, "cboWährung")
        Me.cboWährung.BackgroundImage = Nothing
        Me.cboWährung.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboWährung.Font = Nothing
        Me.cboWährung.Name = "cboWährung"
        '
        'Label11
        '
        Me.Label11.AccessibleDescription = Nothing
        Me.Label11.AccessibleName = Nothing
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.Font = Nothing
        Me.Label11.Name = "Label11"
        '
        'Label10
        '
        Me.Label10.AccessibleDescription = Nothing
        Me.Label10.AccessibleName = Nothing
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.Font = Nothing
        Me.Label10.Name = "Label10"
        '
        'Label9
        '
        Me.Label9.AccessibleDescription = Nothing
        Me.Label9.AccessibleName = Nothing
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Font = Nothing
        Me.Label9.Name = "Label9"
        '
        'txtCodeB
        '
        Me.txtCodeB.AccessibleDescription = Nothing
        Me.txtCodeB.AccessibleName = Nothing
        resources.ApplyResources(Me.txtCodeB, "txtCodeB")
        Me.txtCodeB.BackgroundImage = Nothing
        Me.txtCodeB.Font = Nothing
        Me.txtCodeB.Name = "txtCodeB"
        '
        'txtCodeA
        '
        Me.txtCodeA.AccessibleDescription = Nothing
        Me.txtCodeA.AccessibleName = Nothing
        resources.ApplyResources(Me.txtCodeA, "txtCodeA")
        Me.txtCodeA.BackgroundImage = Nothing
        Me.txtCodeA.Font = Nothing
        Me.txtCodeA.Name = "txtCodeA"
        '
        'Label6
        '
        Me.Label6.AccessibleDescription = Nothing
        Me.Label6.AccessibleName = Nothing
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Font = Nothing
        Me.Label6.Name = "Label6"
        '
        'txtAutomatenNr
        '
        Me.txtAutomatenNr.AccessibleDescription = Nothing
        Me.txtAutomatenNr.AccessibleName = Nothing
        resources.ApplyResources(Me.txtAutomatenNr, "txtAutomatenNr")
        Me.txtAutomatenNr.BackgroundImage = Nothing
        Me.txtAutomatenNr.Font = Nothing
        Me.txtAutomatenNr.Name = "txtAutomatenNr"
        '
        'Label4
        '
        Me.Label4.AccessibleDescription = Nothing
        Me.Label4.AccessibleName = Nothing
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Font = Nothing
        Me.Label4.Name = "Label4"
        '
        'cboLändercode
        '
        Me.cboLändercode.AccessibleDescription = Nothing
        Me.cboLändercode.AccessibleName = Nothing
        resources.ApplyResources(Me.cboLändercode, "cboLändercode")
        Me.cboLändercode.BackgroundImage = Nothing
        Me.cboLändercode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLändercode.Font = Nothing
        Me.cboLändercode.Name = "cboLändercode"
        '
        'PrintDialog1
        '
        Me.PrintDialog1.Document = Me.PrintDocument1
        '
        'PrintPreviewDialog1
        '
        Me.PrintPreviewDialog1.AccessibleDescription = Nothing
        Me.PrintPreviewDialog1.AccessibleName = Nothing
        resources.ApplyResources(Me.PrintPreviewDialog1, "PrintPreviewDialog1")
        Me.PrintPreviewDialog1.BackgroundImage = Nothing
        Me.PrintPreviewDialog1.Document = Me.PrintDocument1
        Me.PrintPreviewDialog1.Font = Nothing
        Me.PrintPreviewDialog1.Name = "PrintPreviewDialog1"
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.DefaultExt = "xls"
        resources.ApplyResources(Me.SaveFileDialog1, "SaveFileDialog1")
        '
        'fraÖffnerkarten
        '
        Me.fraÖffnerkarten.AccessibleDescription = Nothing
        Me.fraÖffnerkarten.AccessibleName = Nothing
        resources.ApplyResources(Me.fraÖffnerkarten, "fraÖffnerkarten")
        Me.fraÖffnerkarten.BackgroundImage = Nothing
        Me.fraÖffnerkarten.Controls.Add(Me.Panel21)
        Me.fraÖffnerkarten.Controls.Add(Me.Panel22)
        Me.fraÖffnerkarten.Controls.Add(Me.Panel23)
        Me.fraÖffnerkarten.Controls.Add(Me.Panel24)
        Me.fraÖffnerkarten.Controls.Add(Me.Panel17)
        Me.fraÖffnerkarten.Controls.Add(Me.Panel18)
        Me.fraÖffnerkarten.Controls.Add(Me.Panel19)
        Me.fraÖffnerkarten.Controls.Add(Me.Panel20)
        Me.fraÖffnerkarten.Controls.Add(Me.Panel13)
        Me.fraÖffnerkarten.Controls.Add(Me.Panel14)
        Me.fraÖffnerkarten.Controls.Add(Me.Panel15)
        Me.fraÖffnerkarten.Controls.Add(Me.Panel16)
        Me.fraÖffnerkarten.Controls.Add(Me.Panel7)
        Me.fraÖffnerkarten.Controls.Add(Me.Panel6)
        Me.fraÖffnerkarten.Controls.Add(Me.Panel5)
        Me.fraÖffnerkarten.Controls.Add(Me.Panel4)
        Me.fraÖffnerkarten.Controls.Add(Me.Panel33)
        Me.fraÖffnerkarten.Controls.Add(Me.Panel34)
        Me.fraÖffnerkarten.Controls.Add(Me.Panel35)
        Me.fraÖffnerkarten.Controls.Add(Me.Panel36)
        Me.fraÖffnerkarten.Controls.Add(Me.Panel37)
        Me.fraÖffnerkarten.Controls.Add(Me.Panel38)
        Me.fraÖffnerkarten.Controls.Add(Me.Panel39)
        Me.fraÖffnerkarten.Controls.Add(Me.Panel40)
        Me.fraÖffnerkarten.Controls.Add(Me.Panel41)
        Me.fraÖffnerkarten.Controls.Add(Me.Panel42)
        Me.fraÖffnerkarten.Controls.Add(Me.Panel43)
        Me.fraÖffnerkarten.Controls.Add(Me.Panel44)
        Me.fraÖffnerkarten.Controls.Add(Me.Panel45)
        Me.fraÖffnerkarten.Controls.Add(Me.Panel46)
        Me.fraÖffnerkarten.Controls.Add(Me.Panel47)
        Me.fraÖffnerkarten.Controls.Add(Me.Panel48)
        Me.fraÖffnerkarten.Controls.Add(Me.Panel49)
        Me.fraÖffnerkarten.Controls.Add(Me.Panel50)
        Me.fraÖffnerkarten.Controls.Add(Me.Panel51)
        Me.fraÖffnerkarten.Controls.Add(Me.Panel52)
        Me.fraÖffnerkarten.Controls.Add(Me.Panel53)
        Me.fraÖffnerkarten.Controls.Add(Me.Panel54)
        Me.fraÖffnerkarten.Controls.Add(Me.Panel55)
        Me.fraÖffnerkarten.Controls.Add(Me.Panel60)
        Me.fraÖffnerkarten.Controls.Add(Me.Panel8)
        Me.fraÖffnerkarten.Controls.Add(Me.Panel9)
        Me.fraÖffnerkarten.Controls.Add(Me.Panel10)
        Me.fraÖffnerkarten.Controls.Add(Me.Panel11)
        Me.fraÖffnerkarten.Font = Nothing
        Me.fraÖffnerkarten.Name = "fraÖffnerkarten"
        Me.fraÖffnerkarten.TabStop = False
        '
        'Panel21
        '
        Me.Panel21.AccessibleDescription = Nothing
        Me.Panel21.AccessibleName = Nothing
        resources.ApplyResources(Me.Panel21, "Panel21")
        Me.Panel21.BackgroundImage = Nothing
        Me.Panel21.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel21.Controls.Add(Me.optBetreuer10)
        Me.Panel21.Controls.Add(Me.optTechniker10)
        Me.Panel21.Font = Nothing
        Me.Panel21.Name = "Panel21"
        '
        'optBetreuer10
        '
        Me.optBetreuer10.AccessibleDescription = Nothing
        Me.optBetreuer10.AccessibleName = Nothing
        resources.ApplyResources(Me.optBetreuer10, "optBetreuer10")
        Me.optBetreuer10.BackgroundImage = Nothing
        Me.optBetreuer10.Font = Nothing
        Me.optBetreuer10.Name = "optBetreuer10"
        '
        'optTechniker10
        '
        Me.optTechniker10.AccessibleDescription = Nothing
        Me.optTechniker10.AccessibleName = Nothing
        resources.ApplyResources(Me.optTechniker10, "optTechniker10")
        Me.optTechniker10.BackgroundImage = Nothing
        Me.optTechniker10.Font = Nothing
        Me.optTechniker10.Name = "optTechniker10"
        '
        'Panel22
        '
        Me.Panel22.AccessibleDescription = Nothing
        Me.Panel22.AccessibleName = Nothing
        resources.ApplyResources(Me.Panel22, "Panel22")
        Me.Panel22.BackgroundImage = Nothing
        Me.Panel22.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel22.Controls.Add(Me.txtPin10)
        Me.Panel22.Font = Nothing
        Me.Panel22.Name = "Panel22"
        '
        'txtPin10
        '
        Me.txtPin10.AccessibleDescription = Nothing
        Me.txtPin10.AccessibleName = Nothing
        resources.ApplyResources(Me.txtPin10, "txtPin10")
        Me.txtPin10.BackgroundImage = Nothing
        Me.txtPin10.Font = Nothing
        Me.txtPin10.Name = "txtPin10"
        '
        'Panel23
        '
        Me.Panel23.AccessibleDescription = Nothing
        Me.Panel23.AccessibleName = Nothing
        resources.ApplyResources(Me.Panel23, "Panel23")
        Me.Panel23.BackgroundImage = Nothing
        Me.Panel23.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel23.Controls.Add(Me.txtKartennummer10)
        Me.Panel23.Font = Nothing
        Me.Panel23.Name = "Panel23"
        '
        'txtKartennummer10
        '
        Me.txtKartennummer10.AccessibleDescription = Nothing
        Me.txtKartennummer10.AccessibleName = Nothing
        resources.ApplyResources(Me.txtKartennummer10, "txtKartennummer10")
        Me.txtKartennummer10.BackgroundImage = Nothing
        Me.txtKartennummer10.Font = Nothing
        Me.txtKartennummer10.Name = "txtKartennummer10"
        '
        'Panel24
        '
        Me.Panel24.AccessibleDescription = Nothing
        Me.Panel24.AccessibleName = Nothing
        resources.ApplyResources(Me.Panel24, "Panel24")
        Me.Panel24.BackgroundImage = Nothing
        Me.Panel24.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel24.Controls.Add(Me.txtKarte10)
        Me.Panel24.Font = Nothing
        Me.Panel24.Name = "Panel24"
        '
        'txtKarte10
        '
        Me.txtKarte10.AccessibleDescription = Nothing
        Me.txtKarte10.AccessibleName = Nothing
        resources.ApplyResources(Me.txtKarte10, "txtKarte10")
        Me.txtKarte10.BackColor = System.Drawing.SystemColors.Control
        Me.txtKarte10.BackgroundImage = Nothing
        Me.txtKarte10.Font = Nothing
        Me.txtKarte10.Name = "txtKarte10"
        Me.txtKarte10.ReadOnly = True
        '
        'Panel17
        '
        Me.Panel17.AccessibleDescription = Nothing
        Me.Panel17.AccessibleName = Nothing
        resources.ApplyResources(Me.Panel17, "Panel17")
        Me.Panel17.BackgroundImage = Nothing
        Me.Panel17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel17.Controls.Add(Me.optBetreuer9)
        Me.Panel17.Controls.Add(Me.optTechniker9)
        Me.Panel17.Font = Nothing
        Me.Panel17.Name = "Panel17"
        '
        'optBetreuer9
        '
        Me.optBetreuer9.AccessibleDescription = Nothing
        Me.optBetreuer9.AccessibleName = Nothing
        resources.ApplyResources(Me.optBetreuer9, "optBetreuer9")
        Me.optBetreuer9.BackgroundImage = Nothing
        Me.optBetreuer9.Font = Nothing
        Me.optBetreuer9.Name = "optBetreuer9"
        '
        'optTechniker9
        '
        Me.optTechniker9.AccessibleDescription = Nothing
        Me.optTechniker9.AccessibleName = Nothing
        resources.ApplyResources(Me.optTechniker9, "optTechniker9")
        Me.optTechniker9.BackgroundImage = Nothing
        Me.optTechniker9.Font = Nothing
        Me.optTechniker9.Name = "optTechniker9"
        '
        'Panel18
        '
        Me.Panel18.AccessibleDescription = Nothing
        Me.Panel18.AccessibleName = Nothing
        resources.ApplyResources(Me.Panel18, "Panel18")
        Me.Panel18.BackgroundImage = Nothing
        Me.Panel18.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel18.Controls.Add(Me.txtPin9)
        Me.Panel18.Font = Nothing
        Me.Panel18.Name = "Panel18"
        '
        'txtPin9
        '
        Me.txtPin9.AccessibleDescription = Nothing
        Me.txtPin9.AccessibleName = Nothing
        resources.ApplyResources(Me.txtPin9, "txtPin9")
        Me.txtPin9.BackgroundImage = Nothing
        Me.txtPin9.Font = Nothing
        Me.txtPin9.Name = "txtPin9"
        '
        'Panel19
        '
        Me.Panel19.AccessibleDescription = Nothing
        Me.Panel19.AccessibleName = Nothing
        resources.ApplyResources(Me.Panel19, "Panel19")
        Me.Panel19.BackgroundImage = Nothing
        Me.Panel19.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel19.Controls.Add(Me.txtKartennummer9)
        Me.Panel19.Font = Nothing
        Me.Panel19.Name = "Panel19"
        '
        'txtKartennummer9
        '
        Me.txtKartennummer9.AccessibleDescription = Nothing
        Me.txtKartennummer9.AccessibleName = Nothing
        resources.ApplyResources(Me.txtKartennummer9, "txtKartennummer9")
        Me.txtKartennummer9.BackgroundImage = Nothing
        Me.txtKartennummer9.Font = Nothing
        Me.txtKartennummer9.Name = "txtKartennummer9"
        '
        'Panel20
        '
        Me.Panel20.AccessibleDescription = Nothing
        Me.Panel20.AccessibleName = Nothing
        resources.ApplyResources(Me.Panel20, "Panel20")
        Me.Panel20.BackgroundImage = Nothing
        Me.Panel20.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel20.Controls.Add(Me.txtKarte9)
        Me.Panel20.Font = Nothing
        Me.Panel20.Name = "Panel20"
        '
        'txtKarte9
        '
        Me.txtKarte9.AccessibleDescription = Nothing
        Me.txtKarte9.AccessibleName = Nothing
        resources.ApplyResources(Me.txtKarte9, "txtKarte9")
        Me.txtKarte9.BackColor = System.Drawing.SystemColors.Control
        Me.txtKarte9.BackgroundImage = Nothing
        Me.txtKarte9.Font = Nothing
        Me.txtKarte9.Name = "txtKarte9"
        Me.txtKarte9.ReadOnly = True
        '
        'Panel13
        '
        Me.Panel13.AccessibleDescription = Nothing
        Me.Panel13.AccessibleName = Nothing
        resources.ApplyResources(Me.Panel13, "Panel13")
        Me.Panel13.BackgroundImage = Nothing
        Me.Panel13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel13.Controls.Add(Me.optBetreuer8)
        Me.Panel13.Controls.Add(Me.optTechniker8)
        Me.Panel13.Font = Nothing
        Me.Panel13.Name = "Panel13"
        '
        'optBetreuer8
        '
        Me.optBetreuer8.AccessibleDescription = Nothing
        Me.optBetreuer8.AccessibleName = Nothing
        resources.ApplyResources(Me.optBetreuer8, "optBetreuer8")
        Me.optBetreuer8.BackgroundImage = Nothing
        Me.optBetreuer8.Font = Nothing
        Me.optBetreuer8.Name = "optBetreuer8"
        '
        'optTechniker8
        '
        Me.optTechniker8.AccessibleDescription = Nothing
        Me.optTechniker8.AccessibleName = Nothing
        resources.ApplyResources(Me.optTechniker8, "optTechniker8")
        Me.optTechniker8.BackgroundImage = Nothing
        Me.optTechniker8.Font = Nothing
        Me.optTechniker8.Name = "optTechniker8"
        '
        'Panel14
        '
        Me.Panel14.AccessibleDescription = Nothing
        Me.Panel14.AccessibleName = Nothing
        resources.ApplyResources(Me.Panel14, "Panel14")
        Me.Panel14.BackgroundImage = Nothing
        Me.Panel14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel14.Controls.Add(Me.txtPin8)
        Me.Panel14.Font = Nothing
        Me.Panel14.Name = "Panel14"
        '
        'txtPin8
        '
        Me.txtPin8.AccessibleDescription = Nothing
        Me.txtPin8.AccessibleName = Nothing
        resources.ApplyResources(Me.txtPin8, "txtPin8")
        Me.txtPin8.BackgroundImage = Nothing
        Me.txtPin8.Font = Nothing
        Me.txtPin8.Name = "txtPin8"
        '
        'Panel15
        '
        Me.Panel15.AccessibleDescription = Nothing
        Me.Panel15.AccessibleName = Nothing
        resources.ApplyResources(Me.Panel15, "Panel15")
        Me.Panel15.BackgroundImage = Nothing
        Me.Panel15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel15.Controls.Add(Me.txtKartennummer8)
        Me.Panel15.Font = Nothing
        Me.Panel15.Name = "Panel15"
        '
        'txtKartennummer8
        '
        Me.txtKartennummer8.AccessibleDescription = Nothing
        Me.txtKartennummer8.AccessibleName = Nothing
        resources.ApplyResources(Me.txtKartennummer8, "txtKartennummer8")
        Me.txtKartennummer8.BackgroundImage = Nothing
        Me.txtKartennummer8.Font = Nothing
        Me.txtKartennummer8.Name = "txtKartennummer8"
        '
        'Panel16
        '
        Me.Panel16.AccessibleDescription = Nothing
        Me.Panel16.AccessibleName = Nothing
        resources.ApplyResources(Me.Panel16, "Panel16")
        Me.Panel16.BackgroundImage = Nothing
        Me.Panel16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel16.Controls.Add(Me.txtKarte8)
        Me.Panel16.Font = Nothing
        Me.Panel16.Name = "Panel16"
        '
        'txtKarte8
        '
        Me.txtKarte8.AccessibleDescription = Nothing
        Me.txtKarte8.AccessibleName = Nothing
        resources.ApplyResources(Me.txtKarte8, "txtKarte8")
        Me.txtKarte8.BackColor = System.Drawing.SystemColors.Control
        Me.txtKarte8.BackgroundImage = Nothing
        Me.txtKarte8.Font = Nothing
        Me.txtKarte8.Name = "txtKarte8"
        Me.txtKarte8.ReadOnly = True
        '
        'Panel7
        '
        Me.Panel7.AccessibleDescription = Nothing
        Me.Panel7.AccessibleName = Nothing
        resources.ApplyResources(Me.Panel7, "Panel7")
        Me.Panel7.BackgroundImage = Nothing
        Me.Panel7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel7.Controls.Add(Me.optBetreuer7)
        Me.Panel7.Controls.Add(Me.optTechniker7)
        Me.Panel7.Font = Nothing
        Me.Panel7.Name = "Panel7"
        '
        'optBetreuer7
        '
        Me.optBetreuer7.AccessibleDescription = Nothing
        Me.optBetreuer7.AccessibleName = Nothing
        resources.ApplyResources(Me.optBetreuer7, "optBetreuer7")
        Me.optBetreuer7.BackgroundImage = Nothing
        Me.optBetreuer7.Font = Nothing
        Me.optBetreuer7.Name = "optBetreuer7"
        '
        'optTechniker7
        '
        Me.optTechniker7.AccessibleDescription = Nothing
        Me.optTechniker7.AccessibleName = Nothing
        resources.ApplyResources(Me.optTechniker7, "optTechniker7")
        Me.optTechniker7.BackgroundImage = Nothing
        Me.optTechniker7.Font = Nothing
        Me.optTechniker7.Name = "optTechniker7"
        '
        'Panel6
        '
        Me.Panel6.AccessibleDescription = Nothing
        Me.Panel6.AccessibleName = Nothing
        resources.ApplyResources(Me.Panel6, "Panel6")
        Me.Panel6.BackgroundImage = Nothing
        Me.Panel6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel6.Controls.Add(Me.txtPin7)
        Me.Panel6.Font = Nothing
        Me.Panel6.Name = "Panel6"
        '
        'txtPin7
        '
        Me.txtPin7.AccessibleDescription = Nothing
        Me.txtPin7.AccessibleName = Nothing
        resources.ApplyResources(Me.txtPin7, "txtPin7")
        Me.txtPin7.BackgroundImage = Nothing
        Me.txtPin7.Font = Nothing
        Me.txtPin7.Name = "txtPin7"
        '
        'Panel5
        '
        Me.Panel5.AccessibleDescription = Nothing
        Me.Panel5.AccessibleName = Nothing
        resources.ApplyResources(Me.Panel5, "Panel5")
        Me.Panel5.BackgroundImage = Nothing
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel5.Controls.Add(Me.txtKartennummer7)
        Me.Panel5.Controls.Add(Me.Panel2)
        Me.Panel5.Controls.Add(Me.Panel12)
        Me.Panel5.Controls.Add(Me.Panel3)
        Me.Panel5.Controls.Add(Me.Panel1)
        Me.Panel5.Font = Nothing
        Me.Panel5.Name = "Panel5"
        '
        'txtKartennummer7
        '
        Me.txtKartennummer7.AccessibleDescription = Nothing
        Me.txtKartennummer7.AccessibleName = Nothing
        resources.ApplyResources(Me.txtKartennummer7, "txtKartennummer7")
        Me.txtKartennummer7.BackgroundImage = Nothing
        Me.txtKartennummer7.Font = Nothing
        Me.txtKartennummer7.Name = "txtKartennummer7"
        '
        'Panel2
        '
        Me.Panel2.AccessibleDescription = Nothing
        Me.Panel2.AccessibleName = Nothing
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.BackgroundImage = Nothing
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.TextBox1)
        Me.Panel2.Font = Nothing
        Me.Panel2.Name = "Panel2"
        '
        'TextBox1
        '
        Me.TextBox1.AccessibleDescription = Nothing
        Me.TextBox1.AccessibleName = Nothing
        resources.ApplyResources(Me.TextBox1, "TextBox1")
        Me.TextBox1.BackgroundImage = Nothing
        Me.TextBox1.Font = Nothing
        Me.TextBox1.Name = "TextBox1"
        '
        'Panel12
        '
        Me.Panel12.AccessibleDescription = Nothing
        Me.Panel12.AccessibleName = Nothing
        resources.ApplyResources(Me.Panel12, "Panel12")
        Me.Panel12.BackgroundImage = Nothing
        Me.Panel12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel12.Controls.Add(Me.TextBox3)
        Me.Panel12.Font = Nothing
        Me.Panel12.Name = "Panel12"
        '
        'TextBox3
        '
        Me.TextBox3.AccessibleDescription = Nothing
        Me.TextBox3.AccessibleName = Nothing
        resources.ApplyResources(Me.TextBox3, "TextBox3")
        Me.TextBox3.BackgroundImage = Nothing
        Me.TextBox3.Font = Nothing
        Me.TextBox3.Name = "TextBox3"
        '
        'Panel3
        '
        Me.Panel3.AccessibleDescription = Nothing
        Me.Panel3.AccessibleName = Nothing
        resources.ApplyResources(Me.Panel3, "Panel3")
        Me.Panel3.BackgroundImage = Nothing
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.TextBox2)
        Me.Panel3.Font = Nothing
        Me.Panel3.Name = "Panel3"
        '
        'TextBox2
        '
        Me.TextBox2.AccessibleDescription = Nothing
        Me.TextBox2.AccessibleName = Nothing
        resources.ApplyResources(Me.TextBox2, "TextBox2")
        Me.TextBox2.BackgroundImage = Nothing
        Me.TextBox2.Font = Nothing
        Me.TextBox2.Name = "TextBox2"
        '
        'Panel1
        '
        Me.Panel1.AccessibleDescription = Nothing
        Me.Panel1.AccessibleName = Nothing
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.BackgroundImage = Nothing
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.RadioButton3)
        Me.Panel1.Controls.Add(Me.RadioButton4)
        Me.Panel1.Font = Nothing
        Me.Panel1.Name = "Panel1"
        '
        'RadioButton3
        '
        Me.RadioButton3.AccessibleDescription = Nothing
        Me.RadioButton3.AccessibleName = Nothing
        resources.ApplyResources(Me.RadioButton3, "RadioButton3")
        Me.RadioButton3.BackgroundImage = Nothing
        Me.RadioButton3.Font = Nothing
        Me.RadioButton3.Name = "RadioButton3"
        '
        'RadioButton4
        '
        Me.RadioButton4.AccessibleDescription = Nothing
        Me.RadioButton4.AccessibleName = Nothing
        resources.ApplyResources(Me.RadioButton4, "RadioButton4")
        Me.RadioButton4.BackgroundImage = Nothing
        Me.RadioButton4.Font = Nothing
        Me.RadioButton4.Name = "RadioButton4"
        '
        'Panel4
        '
        Me.Panel4.AccessibleDescription = Nothing
        Me.Panel4.AccessibleName = Nothing
        resources.ApplyResources(Me.Panel4, "Panel4")
        Me.Panel4.BackgroundImage = Nothing
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.txtKarte7)
        Me.Panel4.Font = Nothing
        Me.Panel4.Name = "Panel4"
        '
        'txtKarte7
        '
        Me.txtKarte7.AccessibleDescription = Nothing
        Me.txtKarte7.AccessibleName = Nothing
        resources.ApplyResources(Me.txtKarte7, "txtKarte7")
        Me.txtKarte7.BackColor = System.Drawing.SystemColors.Control
        Me.txtKarte7.BackgroundImage = Nothing
        Me.txtKarte7.Font = Nothing
        Me.txtKarte7.Name = "txtKarte7"
        Me.txtKarte7.ReadOnly = True
        '
        'Panel33
        '
        Me.Panel33.AccessibleDescription = Nothing
        Me.Panel33.AccessibleName = Nothing
        resources.ApplyResources(Me.Panel33, "Panel33")
        Me.Panel33.BackgroundImage = Nothing
        Me.Panel33.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel33.Controls.Add(Me.optBetreuer6)
        Me.Panel33.Controls.Add(Me.optTechniker6)
        Me.Panel33.Font = Nothing
        Me.Panel33.Name = "Panel33"
        '
        'optBetreuer6
        '
        Me.optBetreuer6.AccessibleDescription = Nothing
        Me.optBetreuer6.AccessibleName = Nothing
        resources.ApplyResources(Me.optBetreuer6, "optBetreuer6")
        Me.optBetreuer6.BackgroundImage = Nothing
        Me.optBetreuer6.Font = Nothing
        Me.optBetreuer6.Name = "optBetreuer6"
        '
        'optTechniker6
        '
        Me.optTechniker6.AccessibleDescription = Nothing
        Me.optTechniker6.AccessibleName = Nothing
        resources.ApplyResources(Me.optTechniker6, "optTechniker6")
        Me.optTechniker6.BackgroundImage = Nothing
        Me.optTechniker6.Font = Nothing
        Me.optTechniker6.Name = "optTechniker6"
        '
        'Panel34
        '
        Me.Panel34.AccessibleDescription = Nothing
        Me.Panel34.AccessibleName = Nothing
        resources.ApplyResources(Me.Panel34, "Panel34")
        Me.Panel34.BackgroundImage = Nothing
        Me.Panel34.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel34.Controls.Add(Me.txtPin6)
        Me.Panel34.Font = Nothing
        Me.Panel34.Name = "Panel34"
        '
        'txtPin6
        '
        Me.txtPin6.AccessibleDescription = Nothing
        Me.txtPin6.AccessibleName = Nothing
        resources.ApplyResources(Me.txtPin6, "txtPin6")
        Me.txtPin6.BackgroundImage = Nothing
        Me.txtPin6.Font = Nothing
        Me.txtPin6.Name = "txtPin6"
        '
        'Panel35
        '
        Me.Panel35.AccessibleDescription = Nothing
        Me.Panel35.AccessibleName = Nothing
        resources.ApplyResources(Me.Panel35, "Panel35")
        Me.Panel35.BackgroundImage = Nothing
        Me.Panel35.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel35.Controls.Add(Me.txtKartennummer6)
        Me.Panel35.Font = Nothing
        Me.Panel35.Name = "Panel35"
        '
        'txtKartennummer6
        '
        Me.txtKartennummer6.AccessibleDescription = Nothing
        Me.txtKartennummer6.AccessibleName = Nothing
        resources.ApplyResources(Me.txtKartennummer6, "txtKartennummer6")
        Me.txtKartennummer6.BackgroundImage = Nothing
        Me.txtKartennummer6.Font = Nothing
        Me.txtKartennummer6.Name = "txtKartennummer6"
        '
        'Panel36
        '
        Me.Panel36.AccessibleDescription = Nothing
        Me.Panel36.AccessibleName = Nothing
        resources.ApplyResources(Me.Panel36, "Panel36")
        Me.Panel36.BackgroundImage = Nothing
        Me.Panel36.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel36.Controls.Add(Me.txtKarte6)
        Me.Panel36.Font = Nothing
        Me.Panel36.Name = "Panel36"
        '
        'txtKarte6
        '
        Me.txtKarte6.AccessibleDescription = Nothing
        Me.txtKarte6.AccessibleName = Nothing
        resources.ApplyResources(Me.txtKarte6, "txtKarte6")
        Me.txtKarte6.BackColor = System.Drawing.SystemColors.Control
        Me.txtKarte6.BackgroundImage = Nothing
        Me.txtKarte6.Font = Nothing
        Me.txtKarte6.Name = "txtKarte6"
        Me.txtKarte6.ReadOnly = True
        '
        'Panel37
        '
        Me.Panel37.AccessibleDescription = Nothing
        Me.Panel37.AccessibleName = Nothing
        resources.ApplyResources(Me.Panel37, "Panel37")
        Me.Panel37.BackgroundImage = Nothing
        Me.Panel37.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel37.Controls.Add(Me.optBetreuer5)
        Me.Panel37.Controls.Add(Me.optTechniker5)
        Me.Panel37.Font = Nothing
        Me.Panel37.Name = "Panel37"
        '
        'optBetreuer5
        '
        Me.optBetreuer5.AccessibleDescription = Nothing
        Me.optBetreuer5.AccessibleName = Nothing
        resources.ApplyResources(Me.optBetreuer5, "optBetreuer5")
        Me.optBetreuer5.BackgroundImage = Nothing
        Me.optBetreuer5.Font = Nothing
        Me.optBetreuer5.Name = "optBetreuer5"
        '
        'optTechniker5
        '
        Me.optTechniker5.AccessibleDescription = Nothing
        Me.optTechniker5.AccessibleName = Nothing
        resources.ApplyResources(Me.optTechniker5, "optTechniker5")
        Me.optTechniker5.BackgroundImage = Nothing
        Me.optTechniker5.Font = Nothing
        Me.optTechniker5.Name = "optTechniker5"
        '
        'Panel38
        '
        Me.Panel38.AccessibleDescription = Nothing
        Me.Panel38.AccessibleName = Nothing
        resources.ApplyResources(Me.Panel38, "Panel38")
        Me.Panel38.BackgroundImage = Nothing
        Me.Panel38.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel38.Controls.Add(Me.txtPin5)
        Me.Panel38.Font = Nothing
        Me.Panel38.Name = "Panel38"
        '
        'txtPin5
        '
        Me.txtPin5.AccessibleDescription = Nothing
        Me.txtPin5.AccessibleName = Nothing
        resources.ApplyResources(Me.txtPin5, "txtPin5")
        Me.txtPin5.BackgroundImage = Nothing
        Me.txtPin5.Font = Nothing
        Me.txtPin5.Name = "txtPin5"
        '
        'Panel39
        '
        Me.Panel39.AccessibleDescription = Nothing
        Me.Panel39.AccessibleName = Nothing
        resources.ApplyResources(Me.Panel39, "Panel39")
        Me.Panel39.BackgroundImage = Nothing
        Me.Panel39.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel39.Controls.Add(Me.txtKartennummer5)
        Me.Panel39.Font = Nothing
        Me.Panel39.Name = "Panel39"
        '
        'txtKartennummer5
        '
        Me.txtKartennummer5.AccessibleDescription = Nothing
        Me.txtKartennummer5.AccessibleName = Nothing
        resources.ApplyResources(Me.txtKartennummer5, "txtKartennummer5")
        Me.txtKartennummer5.BackgroundImage = Nothing
        Me.txtKartennummer5.Font = Nothing
        Me.txtKartennummer5.Name = "txtKartennummer5"
        '
        'Panel40
        '
        Me.Panel40.AccessibleDescription = Nothing
        Me.Panel40.AccessibleName = Nothing
        resources.ApplyResources(Me.Panel40, "Panel40")
        Me.Panel40.BackgroundImage = Nothing
        Me.Panel40.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel40.Controls.Add(Me.txtKarte5)
        Me.Panel40.Font = Nothing
        Me.Panel40.Name = "Panel40"
        '
        'txtKarte5
        '
        Me.txtKarte5.AccessibleDescription = Nothing
        Me.txtKarte5.AccessibleName = Nothing
        resources.ApplyResources(Me.txtKarte5, "txtKarte5")
        Me.txtKarte5.BackColor = System.Drawing.SystemColors.Control
        Me.txtKarte5.BackgroundImage = Nothing
        Me.txtKarte5.Font = Nothing
        Me.txtKarte5.Name = "txtKarte5"
        Me.txtKarte5.ReadOnly = True
        '
        'Panel41
        '
        Me.Panel41.AccessibleDescription = Nothing
        Me.Panel41.AccessibleName = Nothing
        resources.ApplyResources(Me.Panel41, "Panel41")
        Me.Panel41.BackgroundImage = Nothing
        Me.Panel41.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel41.Controls.Add(Me.optBetreuer4)
        Me.Panel41.Controls.Add(Me.optTechniker4)
        Me.Panel41.Font = Nothing
        Me.Panel41.Name = "Panel41"
        '
        'optBetreuer4
        '
        Me.optBetreuer4.AccessibleDescription = Nothing
        Me.optBetreuer4.AccessibleName = Nothing
        resources.ApplyResources(Me.optBetreuer4, "optBetreuer4")
        Me.optBetreuer4.BackgroundImage = Nothing
        Me.optBetreuer4.Font = Nothing
        Me.optBetreuer4.Name = "optBetreuer4"
        '
        'optTechniker4
        '
        Me.optTechniker4.AccessibleDescription = Nothing
        Me.optTechniker4.AccessibleName = Nothing
        resources.ApplyResources(Me.optTechniker4, "optTechniker4")
        Me.optTechniker4.BackgroundImage = Nothing
        Me.optTechniker4.Font = Nothing
        Me.optTechniker4.Name = "optTechniker4"
        '
        'Panel42
        '
        Me.Panel42.AccessibleDescription = Nothing
        Me.Panel42.AccessibleName = Nothing
        resources.ApplyResources(Me.Panel42, "Panel42")
        Me.Panel42.BackgroundImage = Nothing
        Me.Panel42.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel42.Controls.Add(Me.txtPin4)
        Me.Panel42.Font = Nothing
        Me.Panel42.Name = "Panel42"
        '
        'txtPin4
        '
        Me.txtPin4.AccessibleDescription = Nothing
        Me.txtPin4.AccessibleName = Nothing
        resources.ApplyResources(Me.txtPin4, "txtPin4")
        Me.txtPin4.BackgroundImage = Nothing
        Me.txtPin4.Font = Nothing
        Me.txtPin4.Name = "txtPin4"
        '
        'Panel43
        '
        Me.Panel43.AccessibleDescription = Nothing
        Me.Panel43.AccessibleName = Nothing
        resources.ApplyResources(Me.Panel43, "Panel43")
        Me.Panel43.BackgroundImage = Nothing
        Me.Panel43.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel43.Controls.Add(Me.txtKartennummer4)
        Me.Panel43.Font = Nothing
        Me.Panel43.Name = "Panel43"
        '
        'txtKartennummer4
        '
        Me.txtKartennummer4.AccessibleDescription = Nothing
        Me.txtKartennummer4.AccessibleName = Nothing
        resources.ApplyResources(Me.txtKartennummer4, "txtKartennummer4")
        Me.txtKartennummer4.BackgroundImage = Nothing
        Me.txtKartennummer4.Font = Nothing
        Me.txtKartennummer4.Name = "txtKartennummer4"
        '
        'Panel44
        '
        Me.Panel44.AccessibleDescription = Nothing
        Me.Panel44.AccessibleName = Nothing
        resources.ApplyResources(Me.Panel44, "Panel44")
        Me.Panel44.BackgroundImage = Nothing
        Me.Panel44.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel44.Controls.Add(Me.txtKarte4)
        Me.Panel44.Font = Nothing
        Me.Panel44.Name = "Panel44"
        '
        'txtKarte4
        '
        Me.txtKarte4.AccessibleDescription = Nothing
        Me.txtKarte4.AccessibleName = Nothing
        resources.ApplyResources(Me.txtKarte4, "txtKarte4")
        Me.txtKarte4.BackColor = System.Drawing.SystemColors.Control
        Me.txtKarte4.BackgroundImage = Nothing
        Me.txtKarte4.Font = Nothing
        Me.txtKarte4.Name = "txtKarte4"
        Me.txtKarte4.ReadOnly = True
        '
        'Panel45
        '
        Me.Panel45.AccessibleDescription = Nothing
        Me.Panel45.AccessibleName = Nothing
        resources.ApplyResources(Me.Panel45, "Panel45")
        Me.Panel45.BackgroundImage = Nothing
        Me.Panel45.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel45.Controls.Add(Me.optBetreuer3)
        Me.Panel45.Controls.Add(Me.optTechniker3)
        Me.Panel45.Font = Nothing
        Me.Panel45.Name = "Panel45"
        '
        'optBetreuer3
        '
        Me.optBetreuer3.AccessibleDescription = Nothing
        Me.optBetreuer3.AccessibleName = Nothing
        resources.ApplyResources(Me.optBetreuer3, "optBetreuer3")
        Me.optBetreuer3.BackgroundImage = Nothing
        Me.optBetreuer3.Font = Nothing
        Me.optBetreuer3.Name = "optBetreuer3"
        '
        'optTechniker3
        '
        Me.optTechniker3.AccessibleDescription = Nothing
        Me.optTechniker3.AccessibleName = Nothing
        resources.ApplyResources(Me.optTechniker3, "optTechniker3")
        Me.optTechniker3.BackgroundImage = Nothing
        Me.optTechniker3.Font = Nothing
        Me.optTechniker3.Name = "optTechniker3"
        '
        'Panel46
        '
        Me.Panel46.AccessibleDescription = Nothing
        Me.Panel46.AccessibleName = Nothing
        resources.ApplyResources(Me.Panel46, "Panel46")
        Me.Panel46.BackgroundImage = Nothing
        Me.Panel46.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel46.Controls.Add(Me.txtPin3)
        Me.Panel46.Font = Nothing
        Me.Panel46.Name = "Panel46"
        '
        'txtPin3
        '
        Me.txtPin3.AccessibleDescription = Nothing
        Me.txtPin3.AccessibleName = Nothing
        resources.ApplyResources(Me.txtPin3, "txtPin3")
        Me.txtPin3.BackgroundImage = Nothing
        Me.txtPin3.Font = Nothing
        Me.txtPin3.Name = "txtPin3"
        '
        'Panel47
        '
        Me.Panel47.AccessibleDescription = Nothing
        Me.Panel47.AccessibleName = Nothing
        resources.ApplyResources(Me.Panel47, "Panel47")
        Me.Panel47.BackgroundImage = Nothing
        Me.Panel47.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel47.Controls.Add(Me.txtKartennummer3)
        Me.Panel47.Font = Nothing
        Me.Panel47.Name = "Panel47"
        '
        'txtKartennummer3
        '
        Me.txtKartennummer3.AccessibleDescription = Nothing
        Me.txtKartennummer3.AccessibleName = Nothing
        resources.ApplyResources(Me.txtKartennummer3, "txtKartennummer3")
        Me.txtKartennummer3.BackgroundImage = Nothing
        Me.txtKartennummer3.Font = Nothing
        Me.txtKartennummer3.Name = "txtKartennummer3"
        '
        'Panel48
        '
        Me.Panel48.AccessibleDescription = Nothing
        Me.Panel48.AccessibleName = Nothing
        resources.ApplyResources(Me.Panel48, "Panel48")
        Me.Panel48.BackgroundImage = Nothing
        Me.Panel48.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel48.Controls.Add(Me.txtKarte3)
        Me.Panel48.Font = Nothing
        Me.Panel48.Name = "Panel48"
        '
        'txtKarte3
        '
        Me.txtKarte3.AccessibleDescription = Nothing
        Me.txtKarte3.AccessibleName = Nothing
        resources.ApplyResources(Me.txtKarte3, "txtKarte3")
        Me.txtKarte3.BackColor = System.Drawing.SystemColors.Control
        Me.txtKarte3.BackgroundImage = Nothing
        Me.txtKarte3.Font = Nothing
        Me.txtKarte3.Name = "txtKarte3"
        Me.txtKarte3.ReadOnly = True
        '
        'Panel49
        '
        Me.Panel49.AccessibleDescription = Nothing
        Me.Panel49.AccessibleName = Nothing
        resources.ApplyResources(Me.Panel49, "Panel49")
        Me.Panel49.BackgroundImage = Nothing
        Me.Panel49.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel49.Controls.Add(Me.optBetreuer2)
        Me.Panel49.Controls.Add(Me.optTechniker2)
        Me.Panel49.Font = Nothing
        Me.Panel49.Name = "Panel49"
        '
        'optBetreuer2
        '
        Me.optBetreuer2.AccessibleDescription = Nothing
        Me.optBetreuer2.AccessibleName = Nothing
        resources.ApplyResources(Me.optBetreuer2, "optBetreuer2")
        Me.optBetreuer2.BackgroundImage = Nothing
        Me.optBetreuer2.Font = Nothing
        Me.optBetreuer2.Name = "optBetreuer2"
        '
        'optTechniker2
        '
        Me.optTechniker2.AccessibleDescription = Nothing
        Me.optTechniker2.AccessibleName = Nothing
        resources.ApplyResources(Me.optTechniker2, "optTechniker2")
        Me.optTechniker2.BackgroundImage = Nothing
        Me.optTechniker2.Font = Nothing
        Me.optTechniker2.Name = "optTechniker2"
        '
        'Panel50
        '
        Me.Panel50.AccessibleDescription = Nothing
        Me.Panel50.AccessibleName = Nothing
        resources.ApplyResources(Me.Panel50, "Panel50")
        Me.Panel50.BackgroundImage = Nothing
        Me.Panel50.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel50.Controls.Add(Me.txtPin2)
        Me.Panel50.Font = Nothing
        Me.Panel50.Name = "Panel50"
        '
        'txtPin2
        '
        Me.txtPin2.AccessibleDescription = Nothing
        Me.txtPin2.AccessibleName = Nothing
        resources.ApplyResources(Me.txtPin2, "txtPin2")
        Me.txtPin2.BackgroundImage = Nothing
        Me.txtPin2.Font = Nothing
        Me.txtPin2.Name = "txtPin2"
        '
        'Panel51
        '
        Me.Panel51.AccessibleDescription = Nothing
        Me.Panel51.AccessibleName = Nothing
        resources.ApplyResources(Me.Panel51, "Panel51")
        Me.Panel51.BackgroundImage = Nothing
        Me.Panel51.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel51.Controls.Add(Me.txtKartennummer2)
        Me.Panel51.Font = Nothing
        Me.Panel51.Name = "Panel51"
        '
        'txtKartennummer2
        '
        Me.txtKartennummer2.AccessibleDescription = Nothing
        Me.txtKartennummer2.AccessibleName = Nothing
        resources.ApplyResources(Me.txtKartennummer2, "txtKartennummer2")
        Me.txtKartennummer2.BackgroundImage = Nothing
        Me.txtKartennummer2.Font = Nothing
        Me.txtKartennummer2.Name = "txtKartennummer2"
        '
        'Panel52
        '
        Me.Panel52.AccessibleDescription = Nothing
        Me.Panel52.AccessibleName = Nothing
        resources.ApplyResources(Me.Panel52, "Panel52")
        Me.Panel52.BackgroundImage = Nothing
        Me.Panel52.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel52.Controls.Add(Me.txtKarte2)
        Me.Panel52.Font = Nothing
        Me.Panel52.Name = "Panel52"
        '
        'txtKarte2
        '
        Me.txtKarte2.AccessibleDescription = Nothing
        Me.txtKarte2.AccessibleName = Nothing
        resources.ApplyResources(Me.txtKarte2, "txtKarte2")
        Me.txtKarte2.BackColor = System.Drawing.SystemColors.Control
        Me.txtKarte2.BackgroundImage = Nothing
        Me.txtKarte2.Font = Nothing
        Me.txtKarte2.Name = "txtKarte2"
        Me.txtKarte2.ReadOnly = True
        '
        'Panel53
        '
        Me.Panel53.AccessibleDescription = Nothing
        Me.Panel53.AccessibleName = Nothing
        resources.ApplyResources(Me.Panel53, "Panel53")
        Me.Panel53.BackgroundImage = Nothing
        Me.Panel53.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel53.Controls.Add(Me.optBetreuer1)
        Me.Panel53.Controls.Add(Me.optTechniker1)
        Me.Panel53.Font = Nothing
        Me.Panel53.Name = "Panel53"
        '
        'optBetreuer1
        '
        Me.optBetreuer1.AccessibleDescription = Nothing
        Me.optBetreuer1.AccessibleName = Nothing
        resources.ApplyResources(Me.optBetreuer1, "optBetreuer1")
        Me.optBetreuer1.BackgroundImage = Nothing
        Me.optBetreuer1.Font = Nothing
        Me.optBetreuer1.Name = "optBetreuer1"
        '
        'optTechniker1
        '
        Me.optTechniker1.AccessibleDescription = Nothing
        Me.optTechniker1.AccessibleName = Nothing
        resources.ApplyResources(Me.optTechniker1, "optTechniker1")
        Me.optTechniker1.BackgroundImage = Nothing
        Me.optTechniker1.Font = Nothing
        Me.optTechniker1.Name = "optTechniker1"
        '
        'Panel54
        '
        Me.Panel54.AccessibleDescription = Nothing
        Me.Panel54.AccessibleName = Nothing
        resources.ApplyResources(Me.Panel54, "Panel54")
        Me.Panel54.BackgroundImage = Nothing
        Me.Panel54.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel54.Controls.Add(Me.txtPin1)
        Me.Panel54.Font = Nothing
        Me.Panel54.Name = "Panel54"
        '
        'txtPin1
        '
        Me.txtPin1.AccessibleDescription = Nothing
        Me.txtPin1.AccessibleName = Nothing
        resources.ApplyResources(Me.txtPin1, "txtPin1")
        Me.txtPin1.BackgroundImage = Nothing
        Me.txtPin1.Font = Nothing
        Me.txtPin1.Name = "txtPin1"
        '
        'Panel55
        '
        Me.Panel55.AccessibleDescription = Nothing
        Me.Panel55.AccessibleName = Nothing
        resources.ApplyResources(Me.Panel55, "Panel55")
        Me.Panel55.BackgroundImage = Nothing
        Me.Panel55.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel55.Controls.Add(Me.txtKartennummer1)
        Me.Panel55.Controls.Add(Me.Panel56)
        Me.Panel55.Controls.Add(Me.Panel57)
        Me.Panel55.Controls.Add(Me.Panel58)
        Me.Panel55.Controls.Add(Me.Panel59)
        Me.Panel55.Font = Nothing
        Me.Panel55.Name = "Panel55"
        '
        'txtKartennummer1
        '
        Me.txtKartennummer1.AccessibleDescription = Nothing
        Me.txtKartennummer1.AccessibleName = Nothing
        resources.ApplyResources(Me.txtKartennummer1, "txtKartennummer1")
        Me.txtKartennummer1.BackgroundImage = Nothing
        Me.txtKartennummer1.Font = Nothing
        Me.txtKartennummer1.Name = "txtKartennummer1"
        '
        'Panel56
        '
        Me.Panel56.AccessibleDescription = Nothing
        Me.Panel56.AccessibleName = Nothing
        resources.ApplyResources(Me.Panel56, "Panel56")
        Me.Panel56.BackgroundImage = Nothing
        Me.Panel56.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel56.Controls.Add(Me.TextBox39)
        Me.Panel56.Font = Nothing
        Me.Panel56.Name = "Panel56"
        '
        'TextBox39
        '
        Me.TextBox39.AccessibleDescription = Nothing
        Me.TextBox39.AccessibleName = Nothing
        resources.ApplyResources(Me.TextBox39, "TextBox39")
        Me.TextBox39.BackgroundImage = Nothing
        Me.TextBox39.Font = Nothing
        Me.TextBox39.Name = "TextBox39"
        '
        'Panel57
        '
        Me.Panel57.AccessibleDescription = Nothing
        Me.Panel57.AccessibleName = Nothing
        resources.ApplyResources(Me.Panel57, "Panel57")
        Me.Panel57.BackgroundImage = Nothing
        Me.Panel57.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel57.Controls.Add(Me.TextBox40)
        Me.Panel57.Font = Nothing
        Me.Panel57.Name = "Panel57"
        '
        'TextBox40
        '
        Me.TextBox40.AccessibleDescription = Nothing
        Me.TextBox40.AccessibleName = Nothing
        resources.ApplyResources(Me.TextBox40, "TextBox40")
        Me.TextBox40.BackgroundImage = Nothing
        Me.TextBox40.Font = Nothing
        Me.TextBox40.Name = "TextBox40"
        '
        'Panel58
        '
        Me.Panel58.AccessibleDescription = Nothing
        Me.Panel58.AccessibleName = Nothing
        resources.ApplyResources(Me.Panel58, "Panel58")
        Me.Panel58.BackgroundImage = Nothing
        Me.Panel58.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel58.Controls.Add(Me.TextBox41)
        Me.Panel58.Font = Nothing
        Me.Panel58.Name = "Panel58"
        '
        'TextBox41
        '
        Me.TextBox41.AccessibleDescription = Nothing
        Me.TextBox41.AccessibleName = Nothing
        resources.ApplyResources(Me.TextBox41, "TextBox41")
        Me.TextBox41.BackgroundImage = Nothing
        Me.TextBox41.Font = Nothing
        Me.TextBox41.Name = "TextBox41"
        '
        'Panel59
        '
        Me.Panel59.AccessibleDescription = Nothing
        Me.Panel59.AccessibleName = Nothing
        resources.ApplyResources(Me.Panel59, "Panel59")
        Me.Panel59.BackgroundImage = Nothing
        Me.Panel59.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel59.Controls.Add(Me.RadioButton27)
        Me.Panel59.Controls.Add(Me.RadioButton28)
        Me.Panel59.Font = Nothing
        Me.Panel59.Name = "Panel59"
        '
        'RadioButton27
        '
        Me.RadioButton27.AccessibleDescription = Nothing
        Me.RadioButton27.AccessibleName = Nothing
        resources.ApplyResources(Me.RadioButton27, "RadioButton27")
        Me.RadioButton27.BackgroundImage = Nothing
        Me.RadioButton27.Font = Nothing
        Me.RadioButton27.Name = "RadioButton27"
        '
        'RadioButton28
        '
        Me.RadioButton28.AccessibleDescription = Nothing
        Me.RadioButton28.AccessibleName = Nothing
        resources.ApplyResources(Me.RadioButton28, "RadioButton28")
        Me.RadioButton28.BackgroundImage = Nothing
        Me.RadioButton28.Font = Nothing
        Me.RadioButton28.Name = "RadioButton28"
        '
        'Panel60
        '
        Me.Panel60.AccessibleDescription = Nothing
        Me.Panel60.AccessibleName = Nothing
        resources.ApplyResources(Me.Panel60, "Panel60")
        Me.Panel60.BackgroundImage = Nothing
        Me.Panel60.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel60.Controls.Add(Me.txtKarte1)
        Me.Panel60.Font = Nothing
        Me.Panel60.Name = "Panel60"
        '
        'txtKarte1
        '
        Me.txtKarte1.AccessibleDescription = Nothing
        Me.txtKarte1.AccessibleName = Nothing
        resources.ApplyResources(Me.txtKarte1, "txtKarte1")
        Me.txtKarte1.BackColor = System.Drawing.SystemColors.Control
        Me.txtKarte1.BackgroundImage = Nothing
        Me.txtKarte1.Font = Nothing
        Me.txtKarte1.Name = "txtKarte1"
        Me.txtKarte1.ReadOnly = True
        '
        'Panel8
        '
        Me.Panel8.AccessibleDescription = Nothing
        Me.Panel8.AccessibleName = Nothing
        resources.ApplyResources(Me.Panel8, "Panel8")
        Me.Panel8.BackgroundImage = Nothing
        Me.Panel8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel8.Controls.Add(Me.Label13)
        Me.Panel8.Font = Nothing
        Me.Panel8.Name = "Panel8"
        '
        'Label13
        '
        Me.Label13.AccessibleDescription = Nothing
        Me.Label13.AccessibleName = Nothing
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.Name = "Label13"
        '
        'Panel9
        '
        Me.Panel9.AccessibleDescription = Nothing
        Me.Panel9.AccessibleName = Nothing
        resources.ApplyResources(Me.Panel9, "Panel9")
        Me.Panel9.BackgroundImage = Nothing
        Me.Panel9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel9.Controls.Add(Me.Label12)
        Me.Panel9.Font = Nothing
        Me.Panel9.Name = "Panel9"
        '
        'Label12
        '
        Me.Label12.AccessibleDescription = Nothing
        Me.Label12.AccessibleName = Nothing
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.Name = "Label12"
        '
        'Panel10
        '
        Me.Panel10.AccessibleDescription = Nothing
        Me.Panel10.AccessibleName = Nothing
        resources.ApplyResources(Me.Panel10, "Panel10")
        Me.Panel10.BackgroundImage = Nothing
        Me.Panel10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel10.Controls.Add(Me.Label3)
        Me.Panel10.Font = Nothing
        Me.Panel10.Name = "Panel10"
        '
        'Label3
        '
        Me.Label3.AccessibleDescription = Nothing
        Me.Label3.AccessibleName = Nothing
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'Panel11
        '
        Me.Panel11.AccessibleDescription = Nothing
        Me.Panel11.AccessibleName = Nothing
        resources.ApplyResources(Me.Panel11, "Panel11")
        Me.Panel11.BackgroundImage = Nothing
        Me.Panel11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel11.Controls.Add(Me.Label2)
        Me.Panel11.Font = Nothing
        Me.Panel11.Name = "Panel11"
        '
        'Label2
        '
        Me.Label2.AccessibleDescription = Nothing
        Me.Label2.AccessibleName = Nothing
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'fraAllgemein
        '
        Me.fraAllgemein.AccessibleDescription = Nothing
        Me.fraAllgemein.AccessibleName = Nothing
        resources.ApplyResources(Me.fraAllgemein, "fraAllgemein")
        Me.fraAllgemein.BackgroundImage = Nothing
        Me.fraAllgemein.Controls.Add(Me.txtNachkommastellen)
        Me.fraAllgemein.Controls.Add(Me.Label8)
        Me.fraAllgemein.Controls.Add(Me.txtVersion)
        Me.fraAllgemein.Controls.Add(Me.Label5)
        Me.fraAllgemein.Controls.Add(Me.txtAutomatentyp)
        Me.fraAllgemein.Controls.Add(Me.Label14)
        Me.fraAllgemein.Font = Nothing
        Me.fraAllgemein.Name = "fraAllgemein"
        Me.fraAllgemein.TabStop = False
        '
        'txtNachkommastellen
        '
        Me.txtNachkommastellen.AccessibleDescription = Nothing
        Me.txtNachkommastellen.AccessibleName = Nothing
        resources.ApplyResources(Me.txtNachkommastellen, "txtNachkommastellen")
        Me.txtNachkommastellen.BackgroundImage = Nothing
        Me.txtNachkommastellen.Font = Nothing
        Me.txtNachkommastellen.Name = "txtNachkommastellen"
        Me.txtNachkommastellen.ReadOnly = True
        '
        'Label8
        '
        Me.Label8.AccessibleDescription = Nothing
        Me.Label8.AccessibleName = Nothing
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Font = Nothing
        Me.Label8.Name = "Label8"
        '
        'txtVersion
        '
        Me.txtVersion.AccessibleDescription = Nothing
        Me.txtVersion.AccessibleName = Nothing
        resources.ApplyResources(Me.txtVersion, "txtVersion")
        Me.txtVersion.BackgroundImage = Nothing
        Me.txtVersion.Font = Nothing
        Me.txtVersion.Name = "txtVersion"
        Me.txtVersion.ReadOnly = True
        '
        'Label5
        '
        Me.Label5.AccessibleDescription = Nothing
        Me.Label5.AccessibleName = Nothing
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Font = Nothing
        Me.Label5.Name = "Label5"
        '
        'txtAutomatentyp
        '
        Me.txtAutomatentyp.AccessibleDescription = Nothing
        Me.txtAutomatentyp.AccessibleName = Nothing
        resources.ApplyResources(Me.txtAutomatentyp, "txtAutomatentyp")
        Me.txtAutomatentyp.BackgroundImage = Nothing
        Me.txtAutomatentyp.Font = Nothing
        Me.txtAutomatentyp.Name = "txtAutomatentyp"
        Me.txtAutomatentyp.ReadOnly = True
        '
        'Label14
        '
        Me.Label14.AccessibleDescription = Nothing
        Me.Label14.AccessibleName = Nothing
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.Font = Nothing
        Me.Label14.Name = "Label14"
        '
        'AutomatenspezifischSC20
        '
        Me.AccessibleDescription = Nothing
        Me.AccessibleName = Nothing
        resources.ApplyResources(Me, "$this")
        Me.BackgroundImage = Nothing
        Me.Controls.Add(Me.fraAllgemein)
        Me.Controls.Add(Me.fraÖffnerkarten)
        Me.Controls.Add(Me.fraAutomat)
        Me.Font = Nothing
        Me.Name = "AutomatenspezifischSC20"
        Me.fraAutomat.ResumeLayout(False)
        Me.fraAutomat.PerformLayout()
        Me.fraÖffnerkarten.ResumeLayout(False)
        Me.Panel21.ResumeLayout(False)
        Me.Panel22.ResumeLayout(False)
        Me.Panel22.PerformLayout()
        Me.Panel23.ResumeLayout(False)
        Me.Panel23.PerformLayout()
        Me.Panel24.ResumeLayout(False)
        Me.Panel24.PerformLayout()
        Me.Panel17.ResumeLayout(False)
        Me.Panel18.ResumeLayout(False)
        Me.Panel18.PerformLayout()
        Me.Panel19.ResumeLayout(False)
        Me.Panel19.PerformLayout()
        Me.Panel20.ResumeLayout(False)
        Me.Panel20.PerformLayout()
        Me.Panel13.ResumeLayout(False)
        Me.Panel14.ResumeLayout(False)
        Me.Panel14.PerformLayout()
        Me.Panel15.ResumeLayout(False)
        Me.Panel15.PerformLayout()
        Me.Panel16.ResumeLayout(False)
        Me.Panel16.PerformLayout()
        Me.Panel7.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel12.ResumeLayout(False)
        Me.Panel12.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel33.ResumeLayout(False)
        Me.Panel34.ResumeLayout(False)
        Me.Panel34.PerformLayout()
        Me.Panel35.ResumeLayout(False)
        Me.Panel35.PerformLayout()
        Me.Panel36.ResumeLayout(False)
        Me.Panel36.PerformLayout()
        Me.Panel37.ResumeLayout(False)
        Me.Panel38.ResumeLayout(False)
        Me.Panel38.PerformLayout()
        Me.Panel39.ResumeLayout(False)
        Me.Panel39.PerformLayout()
        Me.Panel40.ResumeLayout(False)
        Me.Panel40.PerformLayout()
        Me.Panel41.ResumeLayout(False)
        Me.Panel42.ResumeLayout(False)
        Me.Panel42.PerformLayout()
        Me.Panel43.ResumeLayout(False)
        Me.Panel43.PerformLayout()
        Me.Panel44.ResumeLayout(False)
        Me.Panel44.PerformLayout()
        Me.Panel45.ResumeLayout(False)
        Me.Panel46.ResumeLayout(False)
        Me.Panel46.PerformLayout()
        Me.Panel47.ResumeLayout(False)
        Me.Panel47.PerformLayout()
        Me.Panel48.ResumeLayout(False)
        Me.Panel48.PerformLayout()
        Me.Panel49.ResumeLayout(False)
        Me.Panel50.ResumeLayout(False)
        Me.Panel50.PerformLayout()
        Me.Panel51.ResumeLayout(False)
        Me.Panel51.PerformLayout()
        Me.Panel52.ResumeLayout(False)
        Me.Panel52.PerformLayout()
        Me.Panel53.ResumeLayout(False)
        Me.Panel54.ResumeLayout(False)
        Me.Panel54.PerformLayout()
        Me.Panel55.ResumeLayout(False)
        Me.Panel55.PerformLayout()
        Me.Panel56.ResumeLayout(False)
        Me.Panel56.PerformLayout()
        Me.Panel57.ResumeLayout(False)
        Me.Panel57.PerformLayout()
        Me.Panel58.ResumeLayout(False)
        Me.Panel58.PerformLayout()
        Me.Panel59.ResumeLayout(False)
        Me.Panel60.ResumeLayout(False)
        Me.Panel60.PerformLayout()
        Me.Panel8.ResumeLayout(False)
        Me.Panel9.ResumeLayout(False)
        Me.Panel10.ResumeLayout(False)
        Me.Panel11.ResumeLayout(False)
        Me.fraAllgemein.ResumeLayout(False)
        Me.fraAllgemein.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
