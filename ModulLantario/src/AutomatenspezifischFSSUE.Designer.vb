<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AutomatenspezifischFSSUE
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AutomatenspezifischFSSUE))
        Me.fraAllgemein = New System.Windows.Forms.GroupBox
        Me.txtNachkommastellen = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtVersion = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtAutomatentyp = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.fraAutomat = New System.Windows.Forms.GroupBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.txtVariante = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtTelefonnummerRZ = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtTelefonnummer = New System.Windows.Forms.TextBox
        Me.cboWährung = New System.Windows.Forms.ComboBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtCodeB = New System.Windows.Forms.TextBox
        Me.txtCodeA = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtAutomatenNr = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.cboLändercode = New System.Windows.Forms.ComboBox
        Me.fraKühlung = New System.Windows.Forms.GroupBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.dupMaxTemperatur = New System.Windows.Forms.NumericUpDown
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.dupMinTemperatur = New System.Windows.Forms.NumericUpDown
        Me.Label2 = New System.Windows.Forms.Label
        Me.fraKühlungBis = New System.Windows.Forms.GroupBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.cboKuehlungBisTag = New System.Windows.Forms.ComboBox
        Me.dupKühlungBisMin = New System.Windows.Forms.NumericUpDown
        Me.dupKühlungBisStd = New System.Windows.Forms.NumericUpDown
        Me.Label40 = New System.Windows.Forms.Label
        Me.Label44 = New System.Windows.Forms.Label
        Me.Label45 = New System.Windows.Forms.Label
        Me.fraKühlungVon = New System.Windows.Forms.GroupBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.cboKuehlungVonTag = New System.Windows.Forms.ComboBox
        Me.dupKühlungVonMin = New System.Windows.Forms.NumericUpDown
        Me.dupKühlungVonStd = New System.Windows.Forms.NumericUpDown
        Me.Label41 = New System.Windows.Forms.Label
        Me.Label42 = New System.Windows.Forms.Label
        Me.Label43 = New System.Windows.Forms.Label
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog
        Me.fraE60_Optionen = New System.Windows.Forms.GroupBox
        Me.dgvE60Opt = New System.Windows.Forms.DataGridView
        Me.dgvE60OptColName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dgvE60OptCol3 = New DataGridViewRadioButtonElements.DataGridViewRadioButtonColumn
        Me.fraAllgemein.SuspendLayout()
        Me.fraAutomat.SuspendLayout()
        Me.fraKühlung.SuspendLayout()
        CType(Me.dupMaxTemperatur, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dupMinTemperatur, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraKühlungBis.SuspendLayout()
        CType(Me.dupKühlungBisMin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dupKühlungBisStd, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraKühlungVon.SuspendLayout()
        CType(Me.dupKühlungVonMin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dupKühlungVonStd, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraE60_Optionen.SuspendLayout()
        CType(Me.dgvE60Opt, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'fraAllgemein
        '
        resources.ApplyResources(Me.fraAllgemein, "fraAllgemein")
        Me.fraAllgemein.Controls.Add(Me.txtNachkommastellen)
        Me.fraAllgemein.Controls.Add(Me.Label8)
        Me.fraAllgemein.Controls.Add(Me.txtVersion)
        Me.fraAllgemein.Controls.Add(Me.Label5)
        Me.fraAllgemein.Controls.Add(Me.txtAutomatentyp)
        Me.fraAllgemein.Controls.Add(Me.Label14)
        Me.fraAllgemein.Name = "fraAllgemein"
        Me.fraAllgemein.TabStop = False
        '
        'txtNachkommastellen
        '
        resources.ApplyResources(Me.txtNachkommastellen, "txtNachkommastellen")
        Me.txtNachkommastellen.Name = "txtNachkommastellen"
        Me.txtNachkommastellen.ReadOnly = True
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'txtVersion
        '
        resources.ApplyResources(Me.txtVersion, "txtVersion")
        Me.txtVersion.Name = "txtVersion"
        Me.txtVersion.ReadOnly = True
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'txtAutomatentyp
        '
        resources.ApplyResources(Me.txtAutomatentyp, "txtAutomatentyp")
        Me.txtAutomatentyp.Name = "txtAutomatentyp"
        Me.txtAutomatentyp.ReadOnly = True
        '
        'Label14
        '
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.Name = "Label14"
        '
        'fraAutomat
        '
        resources.ApplyResources(Me.fraAutomat, "fraAutomat")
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
        Me.fraAutomat.Name = "fraAutomat"
        Me.fraAutomat.TabStop = False
        '
        'Label15
        '
        resources.ApplyResources(Me.Label15, "Label15")
        Me.Label15.Name = "Label15"
        '
        'txtVariante
        '
        resources.ApplyResources(Me.txtVariante, "txtVariante")
        Me.txtVariante.Name = "txtVariante"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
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
        'txtTelefonnummer
        '
        resources.ApplyResources(Me.txtTelefonnummer, "txtTelefonnummer")
        Me.txtTelefonnummer.Name = "txtTelefonnummer"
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
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        '
        'txtCodeB
        '
        resources.ApplyResources(Me.txtCodeB, "txtCodeB")
        Me.txtCodeB.Name = "txtCodeB"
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
        'cboLändercode
        '
        resources.ApplyResources(Me.cboLändercode, "cboLändercode")
        Me.cboLändercode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLändercode.Name = "cboLändercode"
        '
        'fraKühlung
        '
        resources.ApplyResources(Me.fraKühlung, "fraKühlung")
        Me.fraKühlung.Controls.Add(Me.Label12)
        Me.fraKühlung.Controls.Add(Me.dupMaxTemperatur)
        Me.fraKühlung.Controls.Add(Me.Label13)
        Me.fraKühlung.Controls.Add(Me.Label3)
        Me.fraKühlung.Controls.Add(Me.dupMinTemperatur)
        Me.fraKühlung.Controls.Add(Me.Label2)
        Me.fraKühlung.Controls.Add(Me.fraKühlungBis)
        Me.fraKühlung.Controls.Add(Me.fraKühlungVon)
        Me.fraKühlung.Name = "fraKühlung"
        Me.fraKühlung.TabStop = False
        '
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.Name = "Label12"
        '
        'dupMaxTemperatur
        '
        resources.ApplyResources(Me.dupMaxTemperatur, "dupMaxTemperatur")
        Me.dupMaxTemperatur.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.dupMaxTemperatur.Name = "dupMaxTemperatur"
        '
        'Label13
        '
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.Name = "Label13"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'dupMinTemperatur
        '
        resources.ApplyResources(Me.dupMinTemperatur, "dupMinTemperatur")
        Me.dupMinTemperatur.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.dupMinTemperatur.Name = "dupMinTemperatur"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'fraKühlungBis
        '
        resources.ApplyResources(Me.fraKühlungBis, "fraKühlungBis")
        Me.fraKühlungBis.Controls.Add(Me.Label17)
        Me.fraKühlungBis.Controls.Add(Me.cboKuehlungBisTag)
        Me.fraKühlungBis.Controls.Add(Me.dupKühlungBisMin)
        Me.fraKühlungBis.Controls.Add(Me.dupKühlungBisStd)
        Me.fraKühlungBis.Controls.Add(Me.Label40)
        Me.fraKühlungBis.Controls.Add(Me.Label44)
        Me.fraKühlungBis.Controls.Add(Me.Label45)
        Me.fraKühlungBis.Name = "fraKühlungBis"
        Me.fraKühlungBis.TabStop = False
        '
        'Label17
        '
        resources.ApplyResources(Me.Label17, "Label17")
        Me.Label17.Name = "Label17"
        '
        'cboKuehlungBisTag
        '
        resources.ApplyResources(Me.cboKuehlungBisTag, "cboKuehlungBisTag")
        Me.cboKuehlungBisTag.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboKuehlungBisTag.Name = "cboKuehlungBisTag"
        '
        'dupKühlungBisMin
        '
        resources.ApplyResources(Me.dupKühlungBisMin, "dupKühlungBisMin")
        Me.dupKühlungBisMin.BackColor = System.Drawing.Color.White
        Me.dupKühlungBisMin.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.dupKühlungBisMin.Name = "dupKühlungBisMin"
        '
        'dupKühlungBisStd
        '
        resources.ApplyResources(Me.dupKühlungBisStd, "dupKühlungBisStd")
        Me.dupKühlungBisStd.BackColor = System.Drawing.Color.White
        Me.dupKühlungBisStd.Maximum = New Decimal(New Integer() {23, 0, 0, 0})
        Me.dupKühlungBisStd.Name = "dupKühlungBisStd"
        '
        'Label40
        '
        resources.ApplyResources(Me.Label40, "Label40")
        Me.Label40.Name = "Label40"
        '
        'Label44
        '
        resources.ApplyResources(Me.Label44, "Label44")
        Me.Label44.Name = "Label44"
        '
        'Label45
        '
        resources.ApplyResources(Me.Label45, "Label45")
        Me.Label45.Name = "Label45"
        '
        'fraKühlungVon
        '
        resources.ApplyResources(Me.fraKühlungVon, "fraKühlungVon")
        Me.fraKühlungVon.Controls.Add(Me.Label16)
        Me.fraKühlungVon.Controls.Add(Me.cboKuehlungVonTag)
        Me.fraKühlungVon.Controls.Add(Me.dupKühlungVonMin)
        Me.fraKühlungVon.Controls.Add(Me.dupKühlungVonStd)
        Me.fraKühlungVon.Controls.Add(Me.Label41)
        Me.fraKühlungVon.Controls.Add(Me.Label42)
        Me.fraKühlungVon.Controls.Add(Me.Label43)
        Me.fraKühlungVon.Name = "fraKühlungVon"
        Me.fraKühlungVon.TabStop = False
        '
        'Label16
        '
        resources.ApplyResources(Me.Label16, "Label16")
        Me.Label16.Name = "Label16"
        '
        'cboKuehlungVonTag
        '
        resources.ApplyResources(Me.cboKuehlungVonTag, "cboKuehlungVonTag")
        Me.cboKuehlungVonTag.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboKuehlungVonTag.Name = "cboKuehlungVonTag"
        '
        'dupKühlungVonMin
        '
        resources.ApplyResources(Me.dupKühlungVonMin, "dupKühlungVonMin")
        Me.dupKühlungVonMin.BackColor = System.Drawing.Color.White
        Me.dupKühlungVonMin.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.dupKühlungVonMin.Name = "dupKühlungVonMin"
        '
        'dupKühlungVonStd
        '
        resources.ApplyResources(Me.dupKühlungVonStd, "dupKühlungVonStd")
        Me.dupKühlungVonStd.BackColor = System.Drawing.Color.White
        Me.dupKühlungVonStd.Maximum = New Decimal(New Integer() {23, 0, 0, 0})
        Me.dupKühlungVonStd.Name = "dupKühlungVonStd"
        '
        'Label41
        '
        resources.ApplyResources(Me.Label41, "Label41")
        Me.Label41.Name = "Label41"
        '
        'Label42
        '
        resources.ApplyResources(Me.Label42, "Label42")
        Me.Label42.Name = "Label42"
        '
        'Label43
        '
        resources.ApplyResources(Me.Label43, "Label43")
        Me.Label43.Name = "Label43"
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
        'PrintDialog1
        '
        Me.PrintDialog1.Document = Me.PrintDocument1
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
        'AutomatenspezifischFSSUE
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.fraE60_Optionen)
        Me.Controls.Add(Me.fraKühlung)
        Me.Controls.Add(Me.fraAllgemein)
        Me.Controls.Add(Me.fraAutomat)
        Me.Name = "AutomatenspezifischFSSUE"
        Me.fraAllgemein.ResumeLayout(False)
        Me.fraAllgemein.PerformLayout()
        Me.fraAutomat.ResumeLayout(False)
        Me.fraAutomat.PerformLayout()
        Me.fraKühlung.ResumeLayout(False)
        CType(Me.dupMaxTemperatur, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dupMinTemperatur, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraKühlungBis.ResumeLayout(False)
        Me.fraKühlungBis.PerformLayout()
        CType(Me.dupKühlungBisMin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dupKühlungBisStd, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraKühlungVon.ResumeLayout(False)
        Me.fraKühlungVon.PerformLayout()
        CType(Me.dupKühlungVonMin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dupKühlungVonStd, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraE60_Optionen.ResumeLayout(False)
        CType(Me.dgvE60Opt, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents cboKuehlungVonTag As System.Windows.Forms.ComboBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents cboKuehlungBisTag As System.Windows.Forms.ComboBox
    Friend WithEvents fraE60_Optionen As System.Windows.Forms.GroupBox
    Friend WithEvents dgvE60Opt As System.Windows.Forms.DataGridView
    Friend WithEvents dgvE60OptColName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvE60OptCol3 As DataGridViewRadioButtonElements.DataGridViewRadioButtonColumn
    Friend WithEvents fraAllgemein As System.Windows.Forms.GroupBox
    Friend WithEvents txtNachkommastellen As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtVersion As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtAutomatentyp As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents fraAutomat As System.Windows.Forms.GroupBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtVariante As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtTelefonnummerRZ As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtTelefonnummer As System.Windows.Forms.TextBox
    Friend WithEvents cboWährung As System.Windows.Forms.ComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtCodeB As System.Windows.Forms.TextBox
    Friend WithEvents txtCodeA As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtAutomatenNr As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cboLändercode As System.Windows.Forms.ComboBox
    Friend WithEvents fraKühlung As System.Windows.Forms.GroupBox
    Friend WithEvents fraKühlungVon As System.Windows.Forms.GroupBox
    Friend WithEvents dupKühlungVonMin As System.Windows.Forms.NumericUpDown
    Friend WithEvents dupKühlungVonStd As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents fraKühlungBis As System.Windows.Forms.GroupBox
    Friend WithEvents dupKühlungBisMin As System.Windows.Forms.NumericUpDown
    Friend WithEvents dupKühlungBisStd As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dupMinTemperatur As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents dupMaxTemperatur As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents PrintPreviewDialog1 As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog

End Class
