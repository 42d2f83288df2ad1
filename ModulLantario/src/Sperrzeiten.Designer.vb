<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Sperrzeiten
    Inherits System.Windows.Forms.UserControl

    'UserControl überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            ToolTipInfo.Dispose()
            If TypeOf Me.ParentForm Is Cis500 Then
                obj = CType(Me.ParentForm, Cis500)
            ElseIf TypeOf Me.ParentForm Is SC20 Then
                obj = CType(Me.ParentForm, SC20)
            ElseIf TypeOf Me.ParentForm Is FSSUE Then
                obj = CType(Me.ParentForm, FSSUE)
            ElseIf TypeOf Me.ParentForm Is FK Then
                obj = CType(Me.ParentForm, FK)
            ElseIf TypeOf Me.ParentForm Is PL100 Then
                obj = CType(Me.ParentForm, PL100)
            ElseIf TypeOf Me.ParentForm Is SCPL Then
                obj = CType(Me.ParentForm, SCPL)
            End If
            If Not obj Is Nothing Then
                If Not (components Is Nothing) Then
                    components.Dispose()
                End If
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents fraSperrzeiten As System.Windows.Forms.GroupBox
    Friend WithEvents fraSperrzeit4 As System.Windows.Forms.GroupBox
    Friend WithEvents dupSperrzeit4BisMin As System.Windows.Forms.NumericUpDown
    Friend WithEvents dupSperrzeit4BisStd As System.Windows.Forms.NumericUpDown
    Friend WithEvents dupSperrzeit4VonMin As System.Windows.Forms.NumericUpDown
    Friend WithEvents dupSperrzeit4VonStd As System.Windows.Forms.NumericUpDown
    Friend WithEvents chkSperr4Sonntag As System.Windows.Forms.CheckBox
    Friend WithEvents chkSperr4Samstag As System.Windows.Forms.CheckBox
    Friend WithEvents chkSperr4Freitag As System.Windows.Forms.CheckBox
    Friend WithEvents chkSperr4Donnerstag As System.Windows.Forms.CheckBox
    Friend WithEvents chkSperr4Mittwoch As System.Windows.Forms.CheckBox
    Friend WithEvents chkSperr4Dienstag As System.Windows.Forms.CheckBox
    Friend WithEvents chkSperr4Montag As System.Windows.Forms.CheckBox
    Friend WithEvents Label67 As System.Windows.Forms.Label
    Friend WithEvents Label68 As System.Windows.Forms.Label
    Friend WithEvents Label69 As System.Windows.Forms.Label
    Friend WithEvents Label70 As System.Windows.Forms.Label
    Friend WithEvents Label71 As System.Windows.Forms.Label
    Friend WithEvents Label72 As System.Windows.Forms.Label
    Friend WithEvents fraSperrzeit3 As System.Windows.Forms.GroupBox
    Friend WithEvents dupSperrzeit3BisMin As System.Windows.Forms.NumericUpDown
    Friend WithEvents dupSperrzeit3BisStd As System.Windows.Forms.NumericUpDown
    Friend WithEvents dupSperrzeit3VonMin As System.Windows.Forms.NumericUpDown
    Friend WithEvents dupSperrzeit3VonStd As System.Windows.Forms.NumericUpDown
    Friend WithEvents chkSperr3Sonntag As System.Windows.Forms.CheckBox
    Friend WithEvents chkSperr3Samstag As System.Windows.Forms.CheckBox
    Friend WithEvents chkSperr3Freitag As System.Windows.Forms.CheckBox
    Friend WithEvents chkSperr3Donnerstag As System.Windows.Forms.CheckBox
    Friend WithEvents chkSperr3Mittwoch As System.Windows.Forms.CheckBox
    Friend WithEvents chkSperr3Dienstag As System.Windows.Forms.CheckBox
    Friend WithEvents chkSperr3Montag As System.Windows.Forms.CheckBox
    Friend WithEvents Label61 As System.Windows.Forms.Label
    Friend WithEvents Label62 As System.Windows.Forms.Label
    Friend WithEvents Label63 As System.Windows.Forms.Label
    Friend WithEvents Label64 As System.Windows.Forms.Label
    Friend WithEvents Label65 As System.Windows.Forms.Label
    Friend WithEvents Label66 As System.Windows.Forms.Label
    Friend WithEvents fraSperrzeit2 As System.Windows.Forms.GroupBox
    Friend WithEvents dupSperrzeit2BisMin As System.Windows.Forms.NumericUpDown
    Friend WithEvents dupSperrzeit2BisStd As System.Windows.Forms.NumericUpDown
    Friend WithEvents dupSperrzeit2VonMin As System.Windows.Forms.NumericUpDown
    Friend WithEvents dupSperrzeit2VonStd As System.Windows.Forms.NumericUpDown
    Friend WithEvents chkSperr2Sonntag As System.Windows.Forms.CheckBox
    Friend WithEvents chkSperr2Samstag As System.Windows.Forms.CheckBox
    Friend WithEvents chkSperr2Freitag As System.Windows.Forms.CheckBox
    Friend WithEvents chkSperr2Donnerstag As System.Windows.Forms.CheckBox
    Friend WithEvents chkSperr2Mittwoch As System.Windows.Forms.CheckBox
    Friend WithEvents chkSperr2Dienstag As System.Windows.Forms.CheckBox
    Friend WithEvents chkSperr2Montag As System.Windows.Forms.CheckBox
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents Label60 As System.Windows.Forms.Label
    Friend WithEvents fraSperrzeit1 As System.Windows.Forms.GroupBox
    Friend WithEvents dupSperrzeit1BisMin As System.Windows.Forms.NumericUpDown
    Friend WithEvents dupSperrzeit1BisStd As System.Windows.Forms.NumericUpDown
    Friend WithEvents dupSperrzeit1VonMin As System.Windows.Forms.NumericUpDown
    Friend WithEvents dupSperrzeit1VonStd As System.Windows.Forms.NumericUpDown
    Friend WithEvents fraSperrtage1 As System.Windows.Forms.GroupBox
    Friend WithEvents chkSperr1Sonntag As System.Windows.Forms.CheckBox
    Friend WithEvents chkSperr1Samstag As System.Windows.Forms.CheckBox
    Friend WithEvents chkSperr1Freitag As System.Windows.Forms.CheckBox
    Friend WithEvents chkSperr1Donnerstag As System.Windows.Forms.CheckBox
    Friend WithEvents chkSperr1Mittwoch As System.Windows.Forms.CheckBox
    Friend WithEvents chkSperr1Dienstag As System.Windows.Forms.CheckBox
    Friend WithEvents chkSperr1Montag As System.Windows.Forms.CheckBox
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents cboSperrzeiten As System.Windows.Forms.ComboBox
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents PrintPreviewDialog1 As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Public WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents fraSperrtage4 As System.Windows.Forms.GroupBox
    Friend WithEvents fraSperrtage2 As System.Windows.Forms.GroupBox
    Friend WithEvents fraSperrtage3 As System.Windows.Forms.GroupBox

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Sperrzeiten))
        Me.fraSperrzeiten = New System.Windows.Forms.GroupBox
        Me.fraSperrzeit4 = New System.Windows.Forms.GroupBox
        Me.dupSperrzeit4BisMin = New System.Windows.Forms.NumericUpDown
        Me.dupSperrzeit4BisStd = New System.Windows.Forms.NumericUpDown
        Me.dupSperrzeit4VonMin = New System.Windows.Forms.NumericUpDown
        Me.dupSperrzeit4VonStd = New System.Windows.Forms.NumericUpDown
        Me.fraSperrtage4 = New System.Windows.Forms.GroupBox
        Me.chkSperr4Sonntag = New System.Windows.Forms.CheckBox
        Me.chkSperr4Samstag = New System.Windows.Forms.CheckBox
        Me.chkSperr4Freitag = New System.Windows.Forms.CheckBox
        Me.chkSperr4Donnerstag = New System.Windows.Forms.CheckBox
        Me.chkSperr4Mittwoch = New System.Windows.Forms.CheckBox
        Me.chkSperr4Dienstag = New System.Windows.Forms.CheckBox
        Me.chkSperr4Montag = New System.Windows.Forms.CheckBox
        Me.Label67 = New System.Windows.Forms.Label
        Me.Label68 = New System.Windows.Forms.Label
        Me.Label69 = New System.Windows.Forms.Label
        Me.Label70 = New System.Windows.Forms.Label
        Me.Label71 = New System.Windows.Forms.Label
        Me.Label72 = New System.Windows.Forms.Label
        Me.fraSperrzeit3 = New System.Windows.Forms.GroupBox
        Me.dupSperrzeit3BisMin = New System.Windows.Forms.NumericUpDown
        Me.dupSperrzeit3BisStd = New System.Windows.Forms.NumericUpDown
        Me.dupSperrzeit3VonMin = New System.Windows.Forms.NumericUpDown
        Me.dupSperrzeit3VonStd = New System.Windows.Forms.NumericUpDown
        Me.fraSperrtage3 = New System.Windows.Forms.GroupBox
        Me.chkSperr3Sonntag = New System.Windows.Forms.CheckBox
        Me.chkSperr3Samstag = New System.Windows.Forms.CheckBox
        Me.chkSperr3Freitag = New System.Windows.Forms.CheckBox
        Me.chkSperr3Donnerstag = New System.Windows.Forms.CheckBox
        Me.chkSperr3Mittwoch = New System.Windows.Forms.CheckBox
        Me.chkSperr3Dienstag = New System.Windows.Forms.CheckBox
        Me.chkSperr3Montag = New System.Windows.Forms.CheckBox
        Me.Label61 = New System.Windows.Forms.Label
        Me.Label62 = New System.Windows.Forms.Label
        Me.Label63 = New System.Windows.Forms.Label
        Me.Label64 = New System.Windows.Forms.Label
        Me.Label65 = New System.Windows.Forms.Label
        Me.Label66 = New System.Windows.Forms.Label
        Me.fraSperrzeit2 = New System.Windows.Forms.GroupBox
        Me.dupSperrzeit2BisMin = New System.Windows.Forms.NumericUpDown
        Me.dupSperrzeit2BisStd = New System.Windows.Forms.NumericUpDown
        Me.dupSperrzeit2VonMin = New System.Windows.Forms.NumericUpDown
        Me.dupSperrzeit2VonStd = New System.Windows.Forms.NumericUpDown
        Me.fraSperrtage2 = New System.Windows.Forms.GroupBox
        Me.chkSperr2Sonntag = New System.Windows.Forms.CheckBox
        Me.chkSperr2Samstag = New System.Windows.Forms.CheckBox
        Me.chkSperr2Freitag = New System.Windows.Forms.CheckBox
        Me.chkSperr2Donnerstag = New System.Windows.Forms.CheckBox
        Me.chkSperr2Mittwoch = New System.Windows.Forms.CheckBox
        Me.chkSperr2Dienstag = New System.Windows.Forms.CheckBox
        Me.chkSperr2Montag = New System.Windows.Forms.CheckBox
        Me.Label55 = New System.Windows.Forms.Label
        Me.Label56 = New System.Windows.Forms.Label
        Me.Label57 = New System.Windows.Forms.Label
        Me.Label58 = New System.Windows.Forms.Label
        Me.Label59 = New System.Windows.Forms.Label
        Me.Label60 = New System.Windows.Forms.Label
        Me.fraSperrzeit1 = New System.Windows.Forms.GroupBox
        Me.dupSperrzeit1BisMin = New System.Windows.Forms.NumericUpDown
        Me.dupSperrzeit1BisStd = New System.Windows.Forms.NumericUpDown
        Me.dupSperrzeit1VonMin = New System.Windows.Forms.NumericUpDown
        Me.dupSperrzeit1VonStd = New System.Windows.Forms.NumericUpDown
        Me.fraSperrtage1 = New System.Windows.Forms.GroupBox
        Me.chkSperr1Sonntag = New System.Windows.Forms.CheckBox
        Me.chkSperr1Samstag = New System.Windows.Forms.CheckBox
        Me.chkSperr1Freitag = New System.Windows.Forms.CheckBox
        Me.chkSperr1Donnerstag = New System.Windows.Forms.CheckBox
        Me.chkSperr1Mittwoch = New System.Windows.Forms.CheckBox
        Me.chkSperr1Dienstag = New System.Windows.Forms.CheckBox
        Me.chkSperr1Montag = New System.Windows.Forms.CheckBox
        Me.Label49 = New System.Windows.Forms.Label
        Me.Label50 = New System.Windows.Forms.Label
        Me.Label51 = New System.Windows.Forms.Label
        Me.Label52 = New System.Windows.Forms.Label
        Me.Label53 = New System.Windows.Forms.Label
        Me.Label54 = New System.Windows.Forms.Label
        Me.cboSperrzeiten = New System.Windows.Forms.ComboBox
        Me.Label48 = New System.Windows.Forms.Label
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.fraSperrzeiten.SuspendLayout()
        Me.fraSperrzeit4.SuspendLayout()
        CType(Me.dupSperrzeit4BisMin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dupSperrzeit4BisStd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dupSperrzeit4VonMin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dupSperrzeit4VonStd, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraSperrtage4.SuspendLayout()
        Me.fraSperrzeit3.SuspendLayout()
        CType(Me.dupSperrzeit3BisMin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dupSperrzeit3BisStd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dupSperrzeit3VonMin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dupSperrzeit3VonStd, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraSperrtage3.SuspendLayout()
        Me.fraSperrzeit2.SuspendLayout()
        CType(Me.dupSperrzeit2BisMin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dupSperrzeit2BisStd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dupSperrzeit2VonMin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dupSperrzeit2VonStd, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraSperrtage2.SuspendLayout()
        Me.fraSperrzeit1.SuspendLayout()
        CType(Me.dupSperrzeit1BisMin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dupSperrzeit1BisStd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dupSperrzeit1VonMin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dupSperrzeit1VonStd, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraSperrtage1.SuspendLayout()
        Me.SuspendLayout()
        '
        'fraSperrzeiten
        '
        resources.ApplyResources(Me.fraSperrzeiten, "fraSperrzeiten")
        Me.fraSperrzeiten.Controls.Add(Me.fraSperrzeit4)
        Me.fraSperrzeiten.Controls.Add(Me.fraSperrzeit3)
        Me.fraSperrzeiten.Controls.Add(Me.fraSperrzeit2)
        Me.fraSperrzeiten.Controls.Add(Me.fraSperrzeit1)
        Me.fraSperrzeiten.Controls.Add(Me.cboSperrzeiten)
        Me.fraSperrzeiten.Controls.Add(Me.Label48)
        Me.fraSperrzeiten.Name = "fraSperrzeiten"
        Me.fraSperrzeiten.TabStop = False
        '
        'fraSperrzeit4
        '
        resources.ApplyResources(Me.fraSperrzeit4, "fraSperrzeit4")
        Me.fraSperrzeit4.Controls.Add(Me.dupSperrzeit4BisMin)
        Me.fraSperrzeit4.Controls.Add(Me.dupSperrzeit4BisStd)
        Me.fraSperrzeit4.Controls.Add(Me.dupSperrzeit4VonMin)
        Me.fraSperrzeit4.Controls.Add(Me.dupSperrzeit4VonStd)
        Me.fraSperrzeit4.Controls.Add(Me.fraSperrtage4)
        Me.fraSperrzeit4.Controls.Add(Me.Label67)
        Me.fraSperrzeit4.Controls.Add(Me.Label68)
        Me.fraSperrzeit4.Controls.Add(Me.Label69)
        Me.fraSperrzeit4.Controls.Add(Me.Label70)
        Me.fraSperrzeit4.Controls.Add(Me.Label71)
        Me.fraSperrzeit4.Controls.Add(Me.Label72)
        Me.fraSperrzeit4.Name = "fraSperrzeit4"
        Me.fraSperrzeit4.TabStop = False
        '
        'dupSperrzeit4BisMin
        '
        resources.ApplyResources(Me.dupSperrzeit4BisMin, "dupSperrzeit4BisMin")
        Me.dupSperrzeit4BisMin.BackColor = System.Drawing.Color.White
        Me.dupSperrzeit4BisMin.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.dupSperrzeit4BisMin.Name = "dupSperrzeit4BisMin"
        '
        'dupSperrzeit4BisStd
        '
        resources.ApplyResources(Me.dupSperrzeit4BisStd, "dupSperrzeit4BisStd")
        Me.dupSperrzeit4BisStd.BackColor = System.Drawing.Color.White
        Me.dupSperrzeit4BisStd.Maximum = New Decimal(New Integer() {23, 0, 0, 0})
        Me.dupSperrzeit4BisStd.Name = "dupSperrzeit4BisStd"
        '
        'dupSperrzeit4VonMin
        '
        resources.ApplyResources(Me.dupSperrzeit4VonMin, "dupSperrzeit4VonMin")
        Me.dupSperrzeit4VonMin.BackColor = System.Drawing.Color.White
        Me.dupSperrzeit4VonMin.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.dupSperrzeit4VonMin.Name = "dupSperrzeit4VonMin"
        '
        'dupSperrzeit4VonStd
        '
        resources.ApplyResources(Me.dupSperrzeit4VonStd, "dupSperrzeit4VonStd")
        Me.dupSperrzeit4VonStd.BackColor = System.Drawing.Color.White
        Me.dupSperrzeit4VonStd.Maximum = New Decimal(New Integer() {23, 0, 0, 0})
        Me.dupSperrzeit4VonStd.Name = "dupSperrzeit4VonStd"
        '
        'fraSperrtage4
        '
        resources.ApplyResources(Me.fraSperrtage4, "fraSperrtage4")
        Me.fraSperrtage4.Controls.Add(Me.chkSperr4Sonntag)
        Me.fraSperrtage4.Controls.Add(Me.chkSperr4Samstag)
        Me.fraSperrtage4.Controls.Add(Me.chkSperr4Freitag)
        Me.fraSperrtage4.Controls.Add(Me.chkSperr4Donnerstag)
        Me.fraSperrtage4.Controls.Add(Me.chkSperr4Mittwoch)
        Me.fraSperrtage4.Controls.Add(Me.chkSperr4Dienstag)
        Me.fraSperrtage4.Controls.Add(Me.chkSperr4Montag)
        Me.fraSperrtage4.Name = "fraSperrtage4"
        Me.fraSperrtage4.TabStop = False
        '
        'chkSperr4Sonntag
        '
        resources.ApplyResources(Me.chkSperr4Sonntag, "chkSperr4Sonntag")
        Me.chkSperr4Sonntag.Name = "chkSperr4Sonntag"
        '
        'chkSperr4Samstag
        '
        resources.ApplyResources(Me.chkSperr4Samstag, "chkSperr4Samstag")
        Me.chkSperr4Samstag.Name = "chkSperr4Samstag"
        '
        'chkSperr4Freitag
        '
        resources.ApplyResources(Me.chkSperr4Freitag, "chkSperr4Freitag")
        Me.chkSperr4Freitag.Name = "chkSperr4Freitag"
        '
        'chkSperr4Donnerstag
        '
        resources.ApplyResources(Me.chkSperr4Donnerstag, "chkSperr4Donnerstag")
        Me.chkSperr4Donnerstag.Name = "chkSperr4Donnerstag"
        '
        'chkSperr4Mittwoch
        '
        resources.ApplyResources(Me.chkSperr4Mittwoch, "chkSperr4Mittwoch")
        Me.chkSperr4Mittwoch.Name = "chkSperr4Mittwoch"
        '
        'chkSperr4Dienstag
        '
        resources.ApplyResources(Me.chkSperr4Dienstag, "chkSperr4Dienstag")
        Me.chkSperr4Dienstag.Name = "chkSperr4Dienstag"
        '
        'chkSperr4Montag
        '
        resources.ApplyResources(Me.chkSperr4Montag, "chkSperr4Montag")
        Me.chkSperr4Montag.Name = "chkSperr4Montag"
        '
        'Label67
        '
        resources.ApplyResources(Me.Label67, "Label67")
        Me.Label67.Name = "Label67"
        '
        'Label68
        '
        resources.ApplyResources(Me.Label68, "Label68")
        Me.Label68.Name = "Label68"
        '
        'Label69
        '
        resources.ApplyResources(Me.Label69, "Label69")
        Me.Label69.Name = "Label69"
        '
        'Label70
        '
        resources.ApplyResources(Me.Label70, "Label70")
        Me.Label70.Name = "Label70"
        '
        'Label71
        '
        resources.ApplyResources(Me.Label71, "Label71")
        Me.Label71.Name = "Label71"
        '
        'Label72
        '
        resources.ApplyResources(Me.Label72, "Label72")
        Me.Label72.Name = "Label72"
        '
        'fraSperrzeit3
        '
        resources.ApplyResources(Me.fraSperrzeit3, "fraSperrzeit3")
        Me.fraSperrzeit3.Controls.Add(Me.dupSperrzeit3BisMin)
        Me.fraSperrzeit3.Controls.Add(Me.dupSperrzeit3BisStd)
        Me.fraSperrzeit3.Controls.Add(Me.dupSperrzeit3VonMin)
        Me.fraSperrzeit3.Controls.Add(Me.dupSperrzeit3VonStd)
        Me.fraSperrzeit3.Controls.Add(Me.fraSperrtage3)
        Me.fraSperrzeit3.Controls.Add(Me.Label61)
        Me.fraSperrzeit3.Controls.Add(Me.Label62)
        Me.fraSperrzeit3.Controls.Add(Me.Label63)
        Me.fraSperrzeit3.Controls.Add(Me.Label64)
        Me.fraSperrzeit3.Controls.Add(Me.Label65)
        Me.fraSperrzeit3.Controls.Add(Me.Label66)
        Me.fraSperrzeit3.Name = "fraSperrzeit3"
        Me.fraSperrzeit3.TabStop = False
        '
        'dupSperrzeit3BisMin
        '
        resources.ApplyResources(Me.dupSperrzeit3BisMin, "dupSperrzeit3BisMin")
        Me.dupSperrzeit3BisMin.BackColor = System.Drawing.Color.White
        Me.dupSperrzeit3BisMin.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.dupSperrzeit3BisMin.Name = "dupSperrzeit3BisMin"
        '
        'dupSperrzeit3BisStd
        '
        resources.ApplyResources(Me.dupSperrzeit3BisStd, "dupSperrzeit3BisStd")
        Me.dupSperrzeit3BisStd.BackColor = System.Drawing.Color.White
        Me.dupSperrzeit3BisStd.Maximum = New Decimal(New Integer() {23, 0, 0, 0})
        Me.dupSperrzeit3BisStd.Name = "dupSperrzeit3BisStd"
        '
        'dupSperrzeit3VonMin
        '
        resources.ApplyResources(Me.dupSperrzeit3VonMin, "dupSperrzeit3VonMin")
        Me.dupSperrzeit3VonMin.BackColor = System.Drawing.Color.White
        Me.dupSperrzeit3VonMin.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.dupSperrzeit3VonMin.Name = "dupSperrzeit3VonMin"
        '
        'dupSperrzeit3VonStd
        '
        resources.ApplyResources(Me.dupSperrzeit3VonStd, "dupSperrzeit3VonStd")
        Me.dupSperrzeit3VonStd.BackColor = System.Drawing.Color.White
        Me.dupSperrzeit3VonStd.Maximum = New Decimal(New Integer() {23, 0, 0, 0})
        Me.dupSperrzeit3VonStd.Name = "dupSperrzeit3VonStd"
        '
        'fraSperrtage3
        '
        resources.ApplyResources(Me.fraSperrtage3, "fraSperrtage3")
        Me.fraSperrtage3.Controls.Add(Me.chkSperr3Sonntag)
        Me.fraSperrtage3.Controls.Add(Me.chkSperr3Samstag)
        Me.fraSperrtage3.Controls.Add(Me.chkSperr3Freitag)
        Me.fraSperrtage3.Controls.Add(Me.chkSperr3Donnerstag)
        Me.fraSperrtage3.Controls.Add(Me.chkSperr3Mittwoch)
        Me.fraSperrtage3.Controls.Add(Me.chkSperr3Dienstag)
        Me.fraSperrtage3.Controls.Add(Me.chkSperr3Montag)
        Me.fraSperrtage3.Name = "fraSperrtage3"
        Me.fraSperrtage3.TabStop = False
        '
        'chkSperr3Sonntag
        '
        resources.ApplyResources(Me.chkSperr3Sonntag, "chkSperr3Sonntag")
        Me.chkSperr3Sonntag.Name = "chkSperr3Sonntag"
        '
        'chkSperr3Samstag
        '
        resources.ApplyResources(Me.chkSperr3Samstag, "chkSperr3Samstag")
        Me.chkSperr3Samstag.Name = "chkSperr3Samstag"
        '
        'chkSperr3Freitag
        '
        resources.ApplyResources(Me.chkSperr3Freitag, "chkSperr3Freitag")
        Me.chkSperr3Freitag.Name = "chkSperr3Freitag"
        '
        'chkSperr3Donnerstag
        '
        resources.ApplyResources(Me.chkSperr3Donnerstag, "chkSperr3Donnerstag")
        Me.chkSperr3Donnerstag.Name = "chkSperr3Donnerstag"
        '
        'chkSperr3Mittwoch
        '
        resources.ApplyResources(Me.chkSperr3Mittwoch, "chkSperr3Mittwoch")
        Me.chkSperr3Mittwoch.Name = "chkSperr3Mittwoch"
        '
        'chkSperr3Dienstag
        '
        resources.ApplyResources(Me.chkSperr3Dienstag, "chkSperr3Dienstag")
        Me.chkSperr3Dienstag.Name = "chkSperr3Dienstag"
        '
        'chkSperr3Montag
        '
        resources.ApplyResources(Me.chkSperr3Montag, "chkSperr3Montag")
        Me.chkSperr3Montag.Name = "chkSperr3Montag"
        '
        'Label61
        '
        resources.ApplyResources(Me.Label61, "Label61")
        Me.Label61.Name = "Label61"
        '
        'Label62
        '
        resources.ApplyResources(Me.Label62, "Label62")
        Me.Label62.Name = "Label62"
        '
        'Label63
        '
        resources.ApplyResources(Me.Label63, "Label63")
        Me.Label63.Name = "Label63"
        '
        'Label64
        '
        resources.ApplyResources(Me.Label64, "Label64")
        Me.Label64.Name = "Label64"
        '
        'Label65
        '
        resources.ApplyResources(Me.Label65, "Label65")
        Me.Label65.Name = "Label65"
        '
        'Label66
        '
        resources.ApplyResources(Me.Label66, "Label66")
        Me.Label66.Name = "Label66"
        '
        'fraSperrzeit2
        '
        resources.ApplyResources(Me.fraSperrzeit2, "fraSperrzeit2")
        Me.fraSperrzeit2.Controls.Add(Me.dupSperrzeit2BisMin)
        Me.fraSperrzeit2.Controls.Add(Me.dupSperrzeit2BisStd)
        Me.fraSperrzeit2.Controls.Add(Me.dupSperrzeit2VonMin)
        Me.fraSperrzeit2.Controls.Add(Me.dupSperrzeit2VonStd)
        Me.fraSperrzeit2.Controls.Add(Me.fraSperrtage2)
        Me.fraSperrzeit2.Controls.Add(Me.Label55)
        Me.fraSperrzeit2.Controls.Add(Me.Label56)
        Me.fraSperrzeit2.Controls.Add(Me.Label57)
        Me.fraSperrzeit2.Controls.Add(Me.Label58)
        Me.fraSperrzeit2.Controls.Add(Me.Label59)
        Me.fraSperrzeit2.Controls.Add(Me.Label60)
        Me.fraSperrzeit2.Name = "fraSperrzeit2"
        Me.fraSperrzeit2.TabStop = False
        '
        'dupSperrzeit2BisMin
        '
        resources.ApplyResources(Me.dupSperrzeit2BisMin, "dupSperrzeit2BisMin")
        Me.dupSperrzeit2BisMin.BackColor = System.Drawing.Color.White
        Me.dupSperrzeit2BisMin.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.dupSperrzeit2BisMin.Name = "dupSperrzeit2BisMin"
        '
        'dupSperrzeit2BisStd
        '
        resources.ApplyResources(Me.dupSperrzeit2BisStd, "dupSperrzeit2BisStd")
        Me.dupSperrzeit2BisStd.BackColor = System.Drawing.Color.White
        Me.dupSperrzeit2BisStd.Maximum = New Decimal(New Integer() {23, 0, 0, 0})
        Me.dupSperrzeit2BisStd.Name = "dupSperrzeit2BisStd"
        '
        'dupSperrzeit2VonMin
        '
        resources.ApplyResources(Me.dupSperrzeit2VonMin, "dupSperrzeit2VonMin")
        Me.dupSperrzeit2VonMin.BackColor = System.Drawing.Color.White
        Me.dupSperrzeit2VonMin.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.dupSperrzeit2VonMin.Name = "dupSperrzeit2VonMin"
        '
        'dupSperrzeit2VonStd
        '
        resources.ApplyResources(Me.dupSperrzeit2VonStd, "dupSperrzeit2VonStd")
        Me.dupSperrzeit2VonStd.BackColor = System.Drawing.Color.White
        Me.dupSperrzeit2VonStd.Maximum = New Decimal(New Integer() {23, 0, 0, 0})
        Me.dupSperrzeit2VonStd.Name = "dupSperrzeit2VonStd"
        '
        'fraSperrtage2
        '
        resources.ApplyResources(Me.fraSperrtage2, "fraSperrtage2")
        Me.fraSperrtage2.Controls.Add(Me.chkSperr2Sonntag)
        Me.fraSperrtage2.Controls.Add(Me.chkSperr2Samstag)
        Me.fraSperrtage2.Controls.Add(Me.chkSperr2Freitag)
        Me.fraSperrtage2.Controls.Add(Me.chkSperr2Donnerstag)
        Me.fraSperrtage2.Controls.Add(Me.chkSperr2Mittwoch)
        Me.fraSperrtage2.Controls.Add(Me.chkSperr2Dienstag)
        Me.fraSperrtage2.Controls.Add(Me.chkSperr2Montag)
        Me.fraSperrtage2.Name = "fraSperrtage2"
        Me.fraSperrtage2.TabStop = False
        '
        'chkSperr2Sonntag
        '
        resources.ApplyResources(Me.chkSperr2Sonntag, "chkSperr2Sonntag")
        Me.chkSperr2Sonntag.Name = "chkSperr2Sonntag"
        '
        'chkSperr2Samstag
        '
        resources.ApplyResources(Me.chkSperr2Samstag, "chkSperr2Samstag")
        Me.chkSperr2Samstag.Name = "chkSperr2Samstag"
        '
        'chkSperr2Freitag
        '
        resources.ApplyResources(Me.chkSperr2Freitag, "chkSperr2Freitag")
        Me.chkSperr2Freitag.Name = "chkSperr2Freitag"
        '
        'chkSperr2Donnerstag
        '
        resources.ApplyResources(Me.chkSperr2Donnerstag, "chkSperr2Donnerstag")
        Me.chkSperr2Donnerstag.Name = "chkSperr2Donnerstag"
        '
        'chkSperr2Mittwoch
        '
        resources.ApplyResources(Me.chkSperr2Mittwoch, "chkSperr2Mittwoch")
        Me.chkSperr2Mittwoch.Name = "chkSperr2Mittwoch"
        '
        'chkSperr2Dienstag
        '
        resources.ApplyResources(Me.chkSperr2Dienstag, "chkSperr2Dienstag")
        Me.chkSperr2Dienstag.Name = "chkSperr2Dienstag"
        '
        'chkSperr2Montag
        '
        resources.ApplyResources(Me.chkSperr2Montag, "chkSperr2Montag")
        Me.chkSperr2Montag.Name = "chkSperr2Montag"
        '
        'Label55
        '
        resources.ApplyResources(Me.Label55, "Label55")
        Me.Label55.Name = "Label55"
        '
        'Label56
        '
        resources.ApplyResources(Me.Label56, "Label56")
        Me.Label56.Name = "Label56"
        '
        'Label57
        '
        resources.ApplyResources(Me.Label57, "Label57")
        Me.Label57.Name = "Label57"
        '
        'Label58
        '
        resources.ApplyResources(Me.Label58, "Label58")
        Me.Label58.Name = "Label58"
        '
        'Label59
        '
        resources.ApplyResources(Me.Label59, "Label59")
        Me.Label59.Name = "Label59"
        '
        'Label60
        '
        resources.ApplyResources(Me.Label60, "Label60")
        Me.Label60.Name = "Label60"
        '
        'fraSperrzeit1
        '
        resources.ApplyResources(Me.fraSperrzeit1, "fraSperrzeit1")
        Me.fraSperrzeit1.Controls.Add(Me.dupSperrzeit1BisMin)
        Me.fraSperrzeit1.Controls.Add(Me.dupSperrzeit1BisStd)
        Me.fraSperrzeit1.Controls.Add(Me.dupSperrzeit1VonMin)
        Me.fraSperrzeit1.Controls.Add(Me.dupSperrzeit1VonStd)
        Me.fraSperrzeit1.Controls.Add(Me.fraSperrtage1)
        Me.fraSperrzeit1.Controls.Add(Me.Label49)
        Me.fraSperrzeit1.Controls.Add(Me.Label50)
        Me.fraSperrzeit1.Controls.Add(Me.Label51)
        Me.fraSperrzeit1.Controls.Add(Me.Label52)
        Me.fraSperrzeit1.Controls.Add(Me.Label53)
        Me.fraSperrzeit1.Controls.Add(Me.Label54)
        Me.fraSperrzeit1.Name = "fraSperrzeit1"
        Me.fraSperrzeit1.TabStop = False
        '
        'dupSperrzeit1BisMin
        '
        resources.ApplyResources(Me.dupSperrzeit1BisMin, "dupSperrzeit1BisMin")
        Me.dupSperrzeit1BisMin.BackColor = System.Drawing.Color.White
        Me.dupSperrzeit1BisMin.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.dupSperrzeit1BisMin.Name = "dupSperrzeit1BisMin"
        '
        'dupSperrzeit1BisStd
        '
        resources.ApplyResources(Me.dupSperrzeit1BisStd, "dupSperrzeit1BisStd")
        Me.dupSperrzeit1BisStd.BackColor = System.Drawing.Color.White
        Me.dupSperrzeit1BisStd.Maximum = New Decimal(New Integer() {23, 0, 0, 0})
        Me.dupSperrzeit1BisStd.Name = "dupSperrzeit1BisStd"
        '
        'dupSperrzeit1VonMin
        '
        resources.ApplyResources(Me.dupSperrzeit1VonMin, "dupSperrzeit1VonMin")
        Me.dupSperrzeit1VonMin.BackColor = System.Drawing.Color.White
        Me.dupSperrzeit1VonMin.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.dupSperrzeit1VonMin.Name = "dupSperrzeit1VonMin"
        '
        'dupSperrzeit1VonStd
        '
        resources.ApplyResources(Me.dupSperrzeit1VonStd, "dupSperrzeit1VonStd")
        Me.dupSperrzeit1VonStd.BackColor = System.Drawing.Color.White
        Me.dupSperrzeit1VonStd.Maximum = New Decimal(New Integer() {23, 0, 0, 0})
        Me.dupSperrzeit1VonStd.Name = "dupSperrzeit1VonStd"
        '
        'fraSperrtage1
        '
        resources.ApplyResources(Me.fraSperrtage1, "fraSperrtage1")
        Me.fraSperrtage1.Controls.Add(Me.chkSperr1Sonntag)
        Me.fraSperrtage1.Controls.Add(Me.chkSperr1Samstag)
        Me.fraSperrtage1.Controls.Add(Me.chkSperr1Freitag)
        Me.fraSperrtage1.Controls.Add(Me.chkSperr1Donnerstag)
        Me.fraSperrtage1.Controls.Add(Me.chkSperr1Mittwoch)
        Me.fraSperrtage1.Controls.Add(Me.chkSperr1Dienstag)
        Me.fraSperrtage1.Controls.Add(Me.chkSperr1Montag)
        Me.fraSperrtage1.Name = "fraSperrtage1"
        Me.fraSperrtage1.TabStop = False
        '
        'chkSperr1Sonntag
        '
        resources.ApplyResources(Me.chkSperr1Sonntag, "chkSperr1Sonntag")
        Me.chkSperr1Sonntag.Name = "chkSperr1Sonntag"
        '
        'chkSperr1Samstag
        '
        resources.ApplyResources(Me.chkSperr1Samstag, "chkSperr1Samstag")
        Me.chkSperr1Samstag.Name = "chkSperr1Samstag"
        '
        'chkSperr1Freitag
        '
        resources.ApplyResources(Me.chkSperr1Freitag, "chkSperr1Freitag")
        Me.chkSperr1Freitag.Name = "chkSperr1Freitag"
        '
        'chkSperr1Donnerstag
        '
        resources.ApplyResources(Me.chkSperr1Donnerstag, "chkSperr1Donnerstag")
        Me.chkSperr1Donnerstag.Name = "chkSperr1Donnerstag"
        '
        'chkSperr1Mittwoch
        '
        resources.ApplyResources(Me.chkSperr1Mittwoch, "chkSperr1Mittwoch")
        Me.chkSperr1Mittwoch.Name = "chkSperr1Mittwoch"
        '
        'chkSperr1Dienstag
        '
        resources.ApplyResources(Me.chkSperr1Dienstag, "chkSperr1Dienstag")
        Me.chkSperr1Dienstag.Name = "chkSperr1Dienstag"
        '
        'chkSperr1Montag
        '
        resources.ApplyResources(Me.chkSperr1Montag, "chkSperr1Montag")
        Me.chkSperr1Montag.Name = "chkSperr1Montag"
        '
        'Label49
        '
        resources.ApplyResources(Me.Label49, "Label49")
        Me.Label49.Name = "Label49"
        '
        'Label50
        '
        resources.ApplyResources(Me.Label50, "Label50")
        Me.Label50.Name = "Label50"
        '
        'Label51
        '
        resources.ApplyResources(Me.Label51, "Label51")
        Me.Label51.Name = "Label51"
        '
        'Label52
        '
        resources.ApplyResources(Me.Label52, "Label52")
        Me.Label52.Name = "Label52"
        '
        'Label53
        '
        resources.ApplyResources(Me.Label53, "Label53")
        Me.Label53.Name = "Label53"
        '
        'Label54
        '
        resources.ApplyResources(Me.Label54, "Label54")
        Me.Label54.Name = "Label54"
        '
        'cboSperrzeiten
        '
        resources.ApplyResources(Me.cboSperrzeiten, "cboSperrzeiten")
        Me.cboSperrzeiten.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSperrzeiten.Name = "cboSperrzeiten"
        '
        'Label48
        '
        resources.ApplyResources(Me.Label48, "Label48")
        Me.Label48.Name = "Label48"
        '
        'PrintDialog1
        '
        Me.PrintDialog1.Document = Me.PrintDocument1
        '
        'PrintDocument1
        '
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
        'Sperrzeiten
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.fraSperrzeiten)
        Me.Name = "Sperrzeiten"
        Me.fraSperrzeiten.ResumeLayout(False)
        Me.fraSperrzeit4.ResumeLayout(False)
        CType(Me.dupSperrzeit4BisMin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dupSperrzeit4BisStd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dupSperrzeit4VonMin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dupSperrzeit4VonStd, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraSperrtage4.ResumeLayout(False)
        Me.fraSperrzeit3.ResumeLayout(False)
        CType(Me.dupSperrzeit3BisMin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dupSperrzeit3BisStd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dupSperrzeit3VonMin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dupSperrzeit3VonStd, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraSperrtage3.ResumeLayout(False)
        Me.fraSperrzeit2.ResumeLayout(False)
        CType(Me.dupSperrzeit2BisMin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dupSperrzeit2BisStd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dupSperrzeit2VonMin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dupSperrzeit2VonStd, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraSperrtage2.ResumeLayout(False)
        Me.fraSperrzeit1.ResumeLayout(False)
        CType(Me.dupSperrzeit1BisMin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dupSperrzeit1BisStd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dupSperrzeit1VonMin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dupSperrzeit1VonStd, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraSperrtage1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
