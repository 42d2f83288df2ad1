<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ZuordnungSC20
    Inherits System.Windows.Forms.UserControl

#Region " Windows Form-Designer generierter Code "

    '''<summary>
    ''' Überschreibt Dispose, um die Komponentenliste zu bereinigen.
    '''</summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            ToolTipInfo.Dispose()
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents fraAnwahl As System.Windows.Forms.GroupBox
    Friend WithEvents fraSchacht As System.Windows.Forms.GroupBox
    Friend WithEvents txtDisplay As System.Windows.Forms.TextBox
    Friend WithEvents optAnwahl1 As System.Windows.Forms.RadioButton
    Friend WithEvents optAnwahl25 As System.Windows.Forms.RadioButton
    Friend WithEvents optAnwahl24 As System.Windows.Forms.RadioButton
    Friend WithEvents optAnwahl23 As System.Windows.Forms.RadioButton
    Friend WithEvents optAnwahl22 As System.Windows.Forms.RadioButton
    Friend WithEvents optAnwahl21 As System.Windows.Forms.RadioButton
    Friend WithEvents optAnwahl20 As System.Windows.Forms.RadioButton
    Friend WithEvents optAnwahl19 As System.Windows.Forms.RadioButton
    Friend WithEvents optAnwahl18 As System.Windows.Forms.RadioButton
    Friend WithEvents optAnwahl17 As System.Windows.Forms.RadioButton
    Friend WithEvents optAnwahl16 As System.Windows.Forms.RadioButton
    Friend WithEvents optAnwahl15 As System.Windows.Forms.RadioButton
    Friend WithEvents optAnwahl14 As System.Windows.Forms.RadioButton
    Friend WithEvents optAnwahl13 As System.Windows.Forms.RadioButton
    Friend WithEvents optAnwahl12 As System.Windows.Forms.RadioButton
    Friend WithEvents optAnwahl11 As System.Windows.Forms.RadioButton
    Friend WithEvents optAnwahl10 As System.Windows.Forms.RadioButton
    Friend WithEvents optAnwahl9 As System.Windows.Forms.RadioButton
    Friend WithEvents optAnwahl8 As System.Windows.Forms.RadioButton
    Friend WithEvents optAnwahl7 As System.Windows.Forms.RadioButton
    Friend WithEvents optAnwahl6 As System.Windows.Forms.RadioButton
    Friend WithEvents optAnwahl5 As System.Windows.Forms.RadioButton
    Friend WithEvents optAnwahl4 As System.Windows.Forms.RadioButton
    Friend WithEvents optAnwahl3 As System.Windows.Forms.RadioButton
    Friend WithEvents optAnwahl2 As System.Windows.Forms.RadioButton
    Friend WithEvents fraPreis As System.Windows.Forms.GroupBox
    Friend WithEvents fraEinstellung As System.Windows.Forms.GroupBox
    Friend WithEvents chkSchacht1 As System.Windows.Forms.CheckBox
    Friend WithEvents chkSchacht2 As System.Windows.Forms.CheckBox
    Friend WithEvents chkSchacht3 As System.Windows.Forms.CheckBox
    Friend WithEvents chkSchacht4 As System.Windows.Forms.CheckBox
    Friend WithEvents chkSchacht5 As System.Windows.Forms.CheckBox
    Friend WithEvents chkSchacht6 As System.Windows.Forms.CheckBox
    Friend WithEvents chkSchacht7 As System.Windows.Forms.CheckBox
    Friend WithEvents chkSchacht8 As System.Windows.Forms.CheckBox
    Friend WithEvents chkSchacht9 As System.Windows.Forms.CheckBox
    Friend WithEvents chkSchacht10 As System.Windows.Forms.CheckBox
    Friend WithEvents chkSchacht11 As System.Windows.Forms.CheckBox
    Friend WithEvents chkSchacht12 As System.Windows.Forms.CheckBox
    Friend WithEvents chkSchacht13 As System.Windows.Forms.CheckBox
    Friend WithEvents chkSchacht14 As System.Windows.Forms.CheckBox
    Friend WithEvents chkSchacht15 As System.Windows.Forms.CheckBox
    Friend WithEvents chkSchacht16 As System.Windows.Forms.CheckBox
    Friend WithEvents chkSchacht17 As System.Windows.Forms.CheckBox
    Friend WithEvents chkSchacht18 As System.Windows.Forms.CheckBox
    Friend WithEvents chkSchacht19 As System.Windows.Forms.CheckBox
    Friend WithEvents chkSchacht20 As System.Windows.Forms.CheckBox
    Friend WithEvents chkSchacht21 As System.Windows.Forms.CheckBox
    Friend WithEvents chkSchacht22 As System.Windows.Forms.CheckBox
    Friend WithEvents chkSchacht23 As System.Windows.Forms.CheckBox
    Friend WithEvents chkSchacht24 As System.Windows.Forms.CheckBox
    Friend WithEvents chkSchacht25 As System.Windows.Forms.CheckBox
    Friend WithEvents chkSchacht26 As System.Windows.Forms.CheckBox
    Friend WithEvents chkSchacht27 As System.Windows.Forms.CheckBox
    Friend WithEvents chkSchacht28 As System.Windows.Forms.CheckBox
    Friend WithEvents chkSchacht29 As System.Windows.Forms.CheckBox
    Friend WithEvents chkSchacht30 As System.Windows.Forms.CheckBox
    Friend WithEvents chkSchacht31 As System.Windows.Forms.CheckBox
    Friend WithEvents chkSchacht32 As System.Windows.Forms.CheckBox
    Friend WithEvents dupPreis As System.Windows.Forms.NumericUpDown
    Friend WithEvents pnlAnwahl As System.Windows.Forms.Panel
    Friend WithEvents fraBezeichnung As System.Windows.Forms.GroupBox
    Friend WithEvents txtBezeichnung As System.Windows.Forms.TextBox
    Friend WithEvents chkFreiverkauf As System.Windows.Forms.CheckBox
    Friend WithEvents chkSperren As System.Windows.Forms.CheckBox
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Public WithEvents PrintPreviewDialog1 As System.Windows.Forms.PrintPreviewDialog
    Public WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents chkJugendschutz16 As System.Windows.Forms.CheckBox
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents cmnAnzeige As System.Windows.Forms.ContextMenu
    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ZuordnungSC20))
        Me.fraAnwahl = New System.Windows.Forms.GroupBox
        Me.pnlAnwahl = New System.Windows.Forms.Panel
        Me.cmnAnzeige = New System.Windows.Forms.ContextMenu
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.optAnwahl25 = New System.Windows.Forms.RadioButton
        Me.optAnwahl24 = New System.Windows.Forms.RadioButton
        Me.optAnwahl23 = New System.Windows.Forms.RadioButton
        Me.optAnwahl22 = New System.Windows.Forms.RadioButton
        Me.optAnwahl21 = New System.Windows.Forms.RadioButton
        Me.optAnwahl20 = New System.Windows.Forms.RadioButton
        Me.optAnwahl19 = New System.Windows.Forms.RadioButton
        Me.optAnwahl18 = New System.Windows.Forms.RadioButton
        Me.optAnwahl17 = New System.Windows.Forms.RadioButton
        Me.optAnwahl16 = New System.Windows.Forms.RadioButton
        Me.optAnwahl15 = New System.Windows.Forms.RadioButton
        Me.optAnwahl14 = New System.Windows.Forms.RadioButton
        Me.optAnwahl13 = New System.Windows.Forms.RadioButton
        Me.optAnwahl12 = New System.Windows.Forms.RadioButton
        Me.optAnwahl11 = New System.Windows.Forms.RadioButton
        Me.optAnwahl10 = New System.Windows.Forms.RadioButton
        Me.optAnwahl9 = New System.Windows.Forms.RadioButton
        Me.optAnwahl8 = New System.Windows.Forms.RadioButton
        Me.optAnwahl7 = New System.Windows.Forms.RadioButton
        Me.optAnwahl6 = New System.Windows.Forms.RadioButton
        Me.optAnwahl5 = New System.Windows.Forms.RadioButton
        Me.optAnwahl4 = New System.Windows.Forms.RadioButton
        Me.optAnwahl3 = New System.Windows.Forms.RadioButton
        Me.optAnwahl2 = New System.Windows.Forms.RadioButton
        Me.optAnwahl1 = New System.Windows.Forms.RadioButton
        Me.txtDisplay = New System.Windows.Forms.TextBox
        Me.fraSchacht = New System.Windows.Forms.GroupBox
        Me.chkSchacht32 = New System.Windows.Forms.CheckBox
        Me.chkSchacht31 = New System.Windows.Forms.CheckBox
        Me.chkSchacht30 = New System.Windows.Forms.CheckBox
        Me.chkSchacht29 = New System.Windows.Forms.CheckBox
        Me.chkSchacht28 = New System.Windows.Forms.CheckBox
        Me.chkSchacht27 = New System.Windows.Forms.CheckBox
        Me.chkSchacht26 = New System.Windows.Forms.CheckBox
        Me.chkSchacht25 = New System.Windows.Forms.CheckBox
        Me.chkSchacht24 = New System.Windows.Forms.CheckBox
        Me.chkSchacht23 = New System.Windows.Forms.CheckBox
        Me.chkSchacht22 = New System.Windows.Forms.CheckBox
        Me.chkSchacht21 = New System.Windows.Forms.CheckBox
        Me.chkSchacht20 = New System.Windows.Forms.CheckBox
        Me.chkSchacht19 = New System.Windows.Forms.CheckBox
        Me.chkSchacht18 = New System.Windows.Forms.CheckBox
        Me.chkSchacht17 = New System.Windows.Forms.CheckBox
        Me.chkSchacht16 = New System.Windows.Forms.CheckBox
        Me.chkSchacht15 = New System.Windows.Forms.CheckBox
        Me.chkSchacht14 = New System.Windows.Forms.CheckBox
        Me.chkSchacht13 = New System.Windows.Forms.CheckBox
        Me.chkSchacht12 = New System.Windows.Forms.CheckBox
        Me.chkSchacht11 = New System.Windows.Forms.CheckBox
        Me.chkSchacht10 = New System.Windows.Forms.CheckBox
        Me.chkSchacht9 = New System.Windows.Forms.CheckBox
        Me.chkSchacht8 = New System.Windows.Forms.CheckBox
        Me.chkSchacht7 = New System.Windows.Forms.CheckBox
        Me.chkSchacht6 = New System.Windows.Forms.CheckBox
        Me.chkSchacht5 = New System.Windows.Forms.CheckBox
        Me.chkSchacht4 = New System.Windows.Forms.CheckBox
        Me.chkSchacht3 = New System.Windows.Forms.CheckBox
        Me.chkSchacht2 = New System.Windows.Forms.CheckBox
        Me.chkSchacht1 = New System.Windows.Forms.CheckBox
        Me.fraPreis = New System.Windows.Forms.GroupBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.dupPreis = New System.Windows.Forms.NumericUpDown
        Me.fraEinstellung = New System.Windows.Forms.GroupBox
        Me.chkJugendschutz16 = New System.Windows.Forms.CheckBox
        Me.chkSperren = New System.Windows.Forms.CheckBox
        Me.chkFreiverkauf = New System.Windows.Forms.CheckBox
        Me.fraBezeichnung = New System.Windows.Forms.GroupBox
        Me.txtBezeichnung = New System.Windows.Forms.TextBox
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog
        Me.fraAnwahl.SuspendLayout()
        Me.pnlAnwahl.SuspendLayout()
        Me.fraSchacht.SuspendLayout()
        Me.fraPreis.SuspendLayout()
        CType(Me.dupPreis, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraEinstellung.SuspendLayout()
        Me.fraBezeichnung.SuspendLayout()
        Me.SuspendLayout()
        '
        'fraAnwahl
        '
        Me.fraAnwahl.AccessibleDescription = Nothing
        Me.fraAnwahl.AccessibleName = Nothing
        resources.ApplyResources(Me.fraAnwahl, "fraAnwahl")
        Me.fraAnwahl.BackgroundImage = Nothing
        Me.fraAnwahl.Controls.Add(Me.pnlAnwahl)
        Me.fraAnwahl.Controls.Add(Me.txtDisplay)
        Me.fraAnwahl.Font = Nothing
        Me.fraAnwahl.Name = "fraAnwahl"
        Me.fraAnwahl.TabStop = False
        '
        'pnlAnwahl
        '
        Me.pnlAnwahl.AccessibleDescription = Nothing
        Me.pnlAnwahl.AccessibleName = Nothing
        resources.ApplyResources(Me.pnlAnwahl, "pnlAnwahl")
        Me.pnlAnwahl.BackgroundImage = Nothing
        Me.pnlAnwahl.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlAnwahl.ContextMenu = Me.cmnAnzeige
        Me.pnlAnwahl.Controls.Add(Me.optAnwahl25)
        Me.pnlAnwahl.Controls.Add(Me.optAnwahl24)
        Me.pnlAnwahl.Controls.Add(Me.optAnwahl23)
        Me.pnlAnwahl.Controls.Add(Me.optAnwahl22)
        Me.pnlAnwahl.Controls.Add(Me.optAnwahl21)
        Me.pnlAnwahl.Controls.Add(Me.optAnwahl20)
        Me.pnlAnwahl.Controls.Add(Me.optAnwahl19)
        Me.pnlAnwahl.Controls.Add(Me.optAnwahl18)
        Me.pnlAnwahl.Controls.Add(Me.optAnwahl17)
        Me.pnlAnwahl.Controls.Add(Me.optAnwahl16)
        Me.pnlAnwahl.Controls.Add(Me.optAnwahl15)
        Me.pnlAnwahl.Controls.Add(Me.optAnwahl14)
        Me.pnlAnwahl.Controls.Add(Me.optAnwahl13)
        Me.pnlAnwahl.Controls.Add(Me.optAnwahl12)
        Me.pnlAnwahl.Controls.Add(Me.optAnwahl11)
        Me.pnlAnwahl.Controls.Add(Me.optAnwahl10)
        Me.pnlAnwahl.Controls.Add(Me.optAnwahl9)
        Me.pnlAnwahl.Controls.Add(Me.optAnwahl8)
        Me.pnlAnwahl.Controls.Add(Me.optAnwahl7)
        Me.pnlAnwahl.Controls.Add(Me.optAnwahl6)
        Me.pnlAnwahl.Controls.Add(Me.optAnwahl5)
        Me.pnlAnwahl.Controls.Add(Me.optAnwahl4)
        Me.pnlAnwahl.Controls.Add(Me.optAnwahl3)
        Me.pnlAnwahl.Controls.Add(Me.optAnwahl2)
        Me.pnlAnwahl.Controls.Add(Me.optAnwahl1)
        Me.pnlAnwahl.Font = Nothing
        Me.pnlAnwahl.Name = "pnlAnwahl"
        '
        'cmnAnzeige
        '
        Me.cmnAnzeige.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem1})
        resources.ApplyResources(Me.cmnAnzeige, "cmnAnzeige")
        '
        'MenuItem1
        '
        resources.ApplyResources(Me.MenuItem1, "MenuItem1")
        Me.MenuItem1.Index = 0
        '
        'optAnwahl25
        '
        Me.optAnwahl25.AccessibleDescription = Nothing
        Me.optAnwahl25.AccessibleName = Nothing
        resources.ApplyResources(Me.optAnwahl25, "optAnwahl25")
        Me.optAnwahl25.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.optAnwahl25.BackgroundImage = Nothing
        Me.optAnwahl25.Name = "optAnwahl25"
        Me.optAnwahl25.UseVisualStyleBackColor = False
        '
        'optAnwahl24
        '
        Me.optAnwahl24.AccessibleDescription = Nothing
        Me.optAnwahl24.AccessibleName = Nothing
        resources.ApplyResources(Me.optAnwahl24, "optAnwahl24")
        Me.optAnwahl24.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.optAnwahl24.BackgroundImage = Nothing
        Me.optAnwahl24.Name = "optAnwahl24"
        Me.optAnwahl24.UseVisualStyleBackColor = False
        '
        'optAnwahl23
        '
        Me.optAnwahl23.AccessibleDescription = Nothing
        Me.optAnwahl23.AccessibleName = Nothing
        resources.ApplyResources(Me.optAnwahl23, "optAnwahl23")
        Me.optAnwahl23.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.optAnwahl23.BackgroundImage = Nothing
        Me.optAnwahl23.Name = "optAnwahl23"
        Me.optAnwahl23.UseVisualStyleBackColor = False
        '
        'optAnwahl22
        '
        Me.optAnwahl22.AccessibleDescription = Nothing
        Me.optAnwahl22.AccessibleName = Nothing
        resources.ApplyResources(Me.optAnwahl22, "optAnwahl22")
        Me.optAnwahl22.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.optAnwahl22.BackgroundImage = Nothing
        Me.optAnwahl22.Name = "optAnwahl22"
        Me.optAnwahl22.UseVisualStyleBackColor = False
        '
        'optAnwahl21
        '
        Me.optAnwahl21.AccessibleDescription = Nothing
        Me.optAnwahl21.AccessibleName = Nothing
        resources.ApplyResources(Me.optAnwahl21, "optAnwahl21")
        Me.optAnwahl21.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.optAnwahl21.BackgroundImage = Nothing
        Me.optAnwahl21.Name = "optAnwahl21"
        Me.optAnwahl21.UseVisualStyleBackColor = False
        '
        'optAnwahl20
        '
        Me.optAnwahl20.AccessibleDescription = Nothing
        Me.optAnwahl20.AccessibleName = Nothing
        resources.ApplyResources(Me.optAnwahl20, "optAnwahl20")
        Me.optAnwahl20.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.optAnwahl20.BackgroundImage = Nothing
        Me.optAnwahl20.Name = "optAnwahl20"
        Me.optAnwahl20.UseVisualStyleBackColor = False
        '
        'optAnwahl19
        '
        Me.optAnwahl19.AccessibleDescription = Nothing
        Me.optAnwahl19.AccessibleName = Nothing
        resources.ApplyResources(Me.optAnwahl19, "optAnwahl19")
        Me.optAnwahl19.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.optAnwahl19.BackgroundImage = Nothing
        Me.optAnwahl19.Name = "optAnwahl19"
        Me.optAnwahl19.UseVisualStyleBackColor = False
        '
        'optAnwahl18
        '
        Me.optAnwahl18.AccessibleDescription = Nothing
        Me.optAnwahl18.AccessibleName = Nothing
        resources.ApplyResources(Me.optAnwahl18, "optAnwahl18")
        Me.optAnwahl18.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.optAnwahl18.BackgroundImage = Nothing
        Me.optAnwahl18.Name = "optAnwahl18"
        Me.optAnwahl18.UseVisualStyleBackColor = False
        '
        'optAnwahl17
        '
        Me.optAnwahl17.AccessibleDescription = Nothing
        Me.optAnwahl17.AccessibleName = Nothing
        resources.ApplyResources(Me.optAnwahl17, "optAnwahl17")
        Me.optAnwahl17.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.optAnwahl17.BackgroundImage = Nothing
        Me.optAnwahl17.Name = "optAnwahl17"
        Me.optAnwahl17.UseVisualStyleBackColor = False
        '
        'optAnwahl16
        '
        Me.optAnwahl16.AccessibleDescription = Nothing
        Me.optAnwahl16.AccessibleName = Nothing
        resources.ApplyResources(Me.optAnwahl16, "optAnwahl16")
        Me.optAnwahl16.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.optAnwahl16.BackgroundImage = Nothing
        Me.optAnwahl16.Name = "optAnwahl16"
        Me.optAnwahl16.UseVisualStyleBackColor = False
        '
        'optAnwahl15
        '
        Me.optAnwahl15.AccessibleDescription = Nothing
        Me.optAnwahl15.AccessibleName = Nothing
        resources.ApplyResources(Me.optAnwahl15, "optAnwahl15")
        Me.optAnwahl15.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.optAnwahl15.BackgroundImage = Nothing
        Me.optAnwahl15.Name = "optAnwahl15"
        Me.optAnwahl15.UseVisualStyleBackColor = False
        '
        'optAnwahl14
        '
        Me.optAnwahl14.AccessibleDescription = Nothing
        Me.optAnwahl14.AccessibleName = Nothing
        resources.ApplyResources(Me.optAnwahl14, "optAnwahl14")
        Me.optAnwahl14.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.optAnwahl14.BackgroundImage = Nothing
        Me.optAnwahl14.Name = "optAnwahl14"
        Me.optAnwahl14.UseVisualStyleBackColor = False
        '
        'optAnwahl13
        '
        Me.optAnwahl13.AccessibleDescription = Nothing
        Me.optAnwahl13.AccessibleName = Nothing
        resources.ApplyResources(Me.optAnwahl13, "optAnwahl13")
        Me.optAnwahl13.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.optAnwahl13.BackgroundImage = Nothing
        Me.optAnwahl13.Name = "optAnwahl13"
        Me.optAnwahl13.UseVisualStyleBackColor = False
        '
        'optAnwahl12
        '
        Me.optAnwahl12.AccessibleDescription = Nothing
        Me.optAnwahl12.AccessibleName = Nothing
        resources.ApplyResources(Me.optAnwahl12, "optAnwahl12")
        Me.optAnwahl12.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.optAnwahl12.BackgroundImage = Nothing
        Me.optAnwahl12.Name = "optAnwahl12"
        Me.optAnwahl12.UseVisualStyleBackColor = False
        '
        'optAnwahl11
        '
        Me.optAnwahl11.AccessibleDescription = Nothing
        Me.optAnwahl11.AccessibleName = Nothing
        resources.ApplyResources(Me.optAnwahl11, "optAnwahl11")
        Me.optAnwahl11.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.optAnwahl11.BackgroundImage = Nothing
        Me.optAnwahl11.Name = "optAnwahl11"
        Me.optAnwahl11.UseVisualStyleBackColor = False
        '
        'optAnwahl10
        '
        Me.optAnwahl10.AccessibleDescription = Nothing
        Me.optAnwahl10.AccessibleName = Nothing
        resources.ApplyResources(Me.optAnwahl10, "optAnwahl10")
        Me.optAnwahl10.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.optAnwahl10.BackgroundImage = Nothing
        Me.optAnwahl10.Name = "optAnwahl10"
        Me.optAnwahl10.UseVisualStyleBackColor = False
        '
        'optAnwahl9
        '
        Me.optAnwahl9.AccessibleDescription = Nothing
        Me.optAnwahl9.AccessibleName = Nothing
        resources.ApplyResources(Me.optAnwahl9, "optAnwahl9")
        Me.optAnwahl9.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.optAnwahl9.BackgroundImage = Nothing
        Me.optAnwahl9.Name = "optAnwahl9"
        Me.optAnwahl9.UseVisualStyleBackColor = False
        '
        'optAnwahl8
        '
        Me.optAnwahl8.AccessibleDescription = Nothing
        Me.optAnwahl8.AccessibleName = Nothing
        resources.ApplyResources(Me.optAnwahl8, "optAnwahl8")
        Me.optAnwahl8.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.optAnwahl8.BackgroundImage = Nothing
        Me.optAnwahl8.Name = "optAnwahl8"
        Me.optAnwahl8.UseVisualStyleBackColor = False
        '
        'optAnwahl7
        '
        Me.optAnwahl7.AccessibleDescription = Nothing
        Me.optAnwahl7.AccessibleName = Nothing
        resources.ApplyResources(Me.optAnwahl7, "optAnwahl7")
        Me.optAnwahl7.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.optAnwahl7.BackgroundImage = Nothing
        Me.optAnwahl7.Name = "optAnwahl7"
        Me.optAnwahl7.UseVisualStyleBackColor = False
        '
        'optAnwahl6
        '
        Me.optAnwahl6.AccessibleDescription = Nothing
        Me.optAnwahl6.AccessibleName = Nothing
        resources.ApplyResources(Me.optAnwahl6, "optAnwahl6")
        Me.optAnwahl6.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.optAnwahl6.BackgroundImage = Nothing
        Me.optAnwahl6.Name = "optAnwahl6"
        Me.optAnwahl6.UseVisualStyleBackColor = False
        '
        'optAnwahl5
        '
        Me.optAnwahl5.AccessibleDescription = Nothing
        Me.optAnwahl5.AccessibleName = Nothing
        resources.ApplyResources(Me.optAnwahl5, "optAnwahl5")
        Me.optAnwahl5.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.optAnwahl5.BackgroundImage = Nothing
        Me.optAnwahl5.Name = "optAnwahl5"
        Me.optAnwahl5.UseVisualStyleBackColor = False
        '
        'optAnwahl4
        '
        Me.optAnwahl4.AccessibleDescription = Nothing
        Me.optAnwahl4.AccessibleName = Nothing
        resources.ApplyResources(Me.optAnwahl4, "optAnwahl4")
        Me.optAnwahl4.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.optAnwahl4.BackgroundImage = Nothing
        Me.optAnwahl4.Name = "optAnwahl4"
        Me.optAnwahl4.UseVisualStyleBackColor = False
        '
        'optAnwahl3
        '
        Me.optAnwahl3.AccessibleDescription = Nothing
        Me.optAnwahl3.AccessibleName = Nothing
        resources.ApplyResources(Me.optAnwahl3, "optAnwahl3")
        Me.optAnwahl3.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.optAnwahl3.BackgroundImage = Nothing
        Me.optAnwahl3.Name = "optAnwahl3"
        Me.optAnwahl3.UseVisualStyleBackColor = False
        '
        'optAnwahl2
        '
        Me.optAnwahl2.AccessibleDescription = Nothing
        Me.optAnwahl2.AccessibleName = Nothing
        resources.ApplyResources(Me.optAnwahl2, "optAnwahl2")
        Me.optAnwahl2.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.optAnwahl2.BackgroundImage = Nothing
        Me.optAnwahl2.Name = "optAnwahl2"
        Me.optAnwahl2.UseVisualStyleBackColor = False
        '
        'optAnwahl1
        '
        Me.optAnwahl1.AccessibleDescription = Nothing
        Me.optAnwahl1.AccessibleName = Nothing
        resources.ApplyResources(Me.optAnwahl1, "optAnwahl1")
        Me.optAnwahl1.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.optAnwahl1.BackgroundImage = Nothing
        Me.optAnwahl1.Name = "optAnwahl1"
        Me.optAnwahl1.UseVisualStyleBackColor = False
        '
        'txtDisplay
        '
        Me.txtDisplay.AccessibleDescription = Nothing
        Me.txtDisplay.AccessibleName = Nothing
        resources.ApplyResources(Me.txtDisplay, "txtDisplay")
        Me.txtDisplay.BackColor = System.Drawing.Color.Green
        Me.txtDisplay.BackgroundImage = Nothing
        Me.txtDisplay.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDisplay.ForeColor = System.Drawing.Color.White
        Me.txtDisplay.Name = "txtDisplay"
        Me.txtDisplay.ReadOnly = True
        '
        'fraSchacht
        '
        Me.fraSchacht.AccessibleDescription = Nothing
        Me.fraSchacht.AccessibleName = Nothing
        resources.ApplyResources(Me.fraSchacht, "fraSchacht")
        Me.fraSchacht.BackgroundImage = Nothing
        Me.fraSchacht.Controls.Add(Me.chkSchacht32)
        Me.fraSchacht.Controls.Add(Me.chkSchacht31)
        Me.fraSchacht.Controls.Add(Me.chkSchacht30)
        Me.fraSchacht.Controls.Add(Me.chkSchacht29)
        Me.fraSchacht.Controls.Add(Me.chkSchacht28)
        Me.fraSchacht.Controls.Add(Me.chkSchacht27)
        Me.fraSchacht.Controls.Add(Me.chkSchacht26)
        Me.fraSchacht.Controls.Add(Me.chkSchacht25)
        Me.fraSchacht.Controls.Add(Me.chkSchacht24)
        Me.fraSchacht.Controls.Add(Me.chkSchacht23)
        Me.fraSchacht.Controls.Add(Me.chkSchacht22)
        Me.fraSchacht.Controls.Add(Me.chkSchacht21)
        Me.fraSchacht.Controls.Add(Me.chkSchacht20)
        Me.fraSchacht.Controls.Add(Me.chkSchacht19)
        Me.fraSchacht.Controls.Add(Me.chkSchacht18)
        Me.fraSchacht.Controls.Add(Me.chkSchacht17)
        Me.fraSchacht.Controls.Add(Me.chkSchacht16)
        Me.fraSchacht.Controls.Add(Me.chkSchacht15)
        Me.fraSchacht.Controls.Add(Me.chkSchacht14)
        Me.fraSchacht.Controls.Add(Me.chkSchacht13)
        Me.fraSchacht.Controls.Add(Me.chkSchacht12)
        Me.fraSchacht.Controls.Add(Me.chkSchacht11)
        Me.fraSchacht.Controls.Add(Me.chkSchacht10)
        Me.fraSchacht.Controls.Add(Me.chkSchacht9)
        Me.fraSchacht.Controls.Add(Me.chkSchacht8)
        Me.fraSchacht.Controls.Add(Me.chkSchacht7)
        Me.fraSchacht.Controls.Add(Me.chkSchacht6)
        Me.fraSchacht.Controls.Add(Me.chkSchacht5)
        Me.fraSchacht.Controls.Add(Me.chkSchacht4)
        Me.fraSchacht.Controls.Add(Me.chkSchacht3)
        Me.fraSchacht.Controls.Add(Me.chkSchacht2)
        Me.fraSchacht.Controls.Add(Me.chkSchacht1)
        Me.fraSchacht.Font = Nothing
        Me.fraSchacht.Name = "fraSchacht"
        Me.fraSchacht.TabStop = False
        '
        'chkSchacht32
        '
        Me.chkSchacht32.AccessibleDescription = Nothing
        Me.chkSchacht32.AccessibleName = Nothing
        resources.ApplyResources(Me.chkSchacht32, "chkSchacht32")
        Me.chkSchacht32.BackgroundImage = Nothing
        Me.chkSchacht32.ForeColor = System.Drawing.Color.Red
        Me.chkSchacht32.Name = "chkSchacht32"
        '
        'chkSchacht31
        '
        Me.chkSchacht31.AccessibleDescription = Nothing
        Me.chkSchacht31.AccessibleName = Nothing
        resources.ApplyResources(Me.chkSchacht31, "chkSchacht31")
        Me.chkSchacht31.BackgroundImage = Nothing
        Me.chkSchacht31.ForeColor = System.Drawing.Color.Red
        Me.chkSchacht31.Name = "chkSchacht31"
        '
        'chkSchacht30
        '
        Me.chkSchacht30.AccessibleDescription = Nothing
        Me.chkSchacht30.AccessibleName = Nothing
        resources.ApplyResources(Me.chkSchacht30, "chkSchacht30")
        Me.chkSchacht30.BackgroundImage = Nothing
        Me.chkSchacht30.ForeColor = System.Drawing.Color.Red
        Me.chkSchacht30.Name = "chkSchacht30"
        '
        'chkSchacht29
        '
        Me.chkSchacht29.AccessibleDescription = Nothing
        Me.chkSchacht29.AccessibleName = Nothing
        resources.ApplyResources(Me.chkSchacht29, "chkSchacht29")
        Me.chkSchacht29.BackgroundImage = Nothing
        Me.chkSchacht29.ForeColor = System.Drawing.Color.Red
        Me.chkSchacht29.Name = "chkSchacht29"
        '
        'chkSchacht28
        '
        Me.chkSchacht28.AccessibleDescription = Nothing
        Me.chkSchacht28.AccessibleName = Nothing
        resources.ApplyResources(Me.chkSchacht28, "chkSchacht28")
        Me.chkSchacht28.BackgroundImage = Nothing
        Me.chkSchacht28.ForeColor = System.Drawing.Color.Red
        Me.chkSchacht28.Name = "chkSchacht28"
        '
        'chkSchacht27
        '
        Me.chkSchacht27.AccessibleDescription = Nothing
        Me.chkSchacht27.AccessibleName = Nothing
        resources.ApplyResources(Me.chkSchacht27, "chkSchacht27")
        Me.chkSchacht27.BackgroundImage = Nothing
        Me.chkSchacht27.ForeColor = System.Drawing.Color.Red
        Me.chkSchacht27.Name = "chkSchacht27"
        '
        'chkSchacht26
        '
        Me.chkSchacht26.AccessibleDescription = Nothing
        Me.chkSchacht26.AccessibleName = Nothing
        resources.ApplyResources(Me.chkSchacht26, "chkSchacht26")
        Me.chkSchacht26.BackgroundImage = Nothing
        Me.chkSchacht26.ForeColor = System.Drawing.Color.Red
        Me.chkSchacht26.Name = "chkSchacht26"
        '
        'chkSchacht25
        '
        Me.chkSchacht25.AccessibleDescription = Nothing
        Me.chkSchacht25.AccessibleName = Nothing
        resources.ApplyResources(Me.chkSchacht25, "chkSchacht25")
        Me.chkSchacht25.BackgroundImage = Nothing
        Me.chkSchacht25.ForeColor = System.Drawing.Color.Red
        Me.chkSchacht25.Name = "chkSchacht25"
        '
        'chkSchacht24
        '
        Me.chkSchacht24.AccessibleDescription = Nothing
        Me.chkSchacht24.AccessibleName = Nothing
        resources.ApplyResources(Me.chkSchacht24, "chkSchacht24")
        Me.chkSchacht24.BackgroundImage = Nothing
        Me.chkSchacht24.ForeColor = System.Drawing.Color.Red
        Me.chkSchacht24.Name = "chkSchacht24"
        '
        'chkSchacht23
        '
        Me.chkSchacht23.AccessibleDescription = Nothing
        Me.chkSchacht23.AccessibleName = Nothing
        resources.ApplyResources(Me.chkSchacht23, "chkSchacht23")
        Me.chkSchacht23.BackgroundImage = Nothing
        Me.chkSchacht23.ForeColor = System.Drawing.Color.Red
        Me.chkSchacht23.Name = "chkSchacht23"
        '
        'chkSchacht22
        '
        Me.chkSchacht22.AccessibleDescription = Nothing
        Me.chkSchacht22.AccessibleName = Nothing
        resources.ApplyResources(Me.chkSchacht22, "chkSchacht22")
        Me.chkSchacht22.BackgroundImage = Nothing
        Me.chkSchacht22.ForeColor = System.Drawing.Color.Red
        Me.chkSchacht22.Name = "chkSchacht22"
        '
        'chkSchacht21
        '
        Me.chkSchacht21.AccessibleDescription = Nothing
        Me.chkSchacht21.AccessibleName = Nothing
        resources.ApplyResources(Me.chkSchacht21, "chkSchacht21")
        Me.chkSchacht21.BackgroundImage = Nothing
        Me.chkSchacht21.ForeColor = System.Drawing.Color.Red
        Me.chkSchacht21.Name = "chkSchacht21"
        '
        'chkSchacht20
        '
        Me.chkSchacht20.AccessibleDescription = Nothing
        Me.chkSchacht20.AccessibleName = Nothing
        resources.ApplyResources(Me.chkSchacht20, "chkSchacht20")
        Me.chkSchacht20.BackgroundImage = Nothing
        Me.chkSchacht20.ForeColor = System.Drawing.Color.Red
        Me.chkSchacht20.Name = "chkSchacht20"
        '
        'chkSchacht19
        '
        Me.chkSchacht19.AccessibleDescription = Nothing
        Me.chkSchacht19.AccessibleName = Nothing
        resources.ApplyResources(Me.chkSchacht19, "chkSchacht19")
        Me.chkSchacht19.BackgroundImage = Nothing
        Me.chkSchacht19.ForeColor = System.Drawing.Color.Red
        Me.chkSchacht19.Name = "chkSchacht19"
        '
        'chkSchacht18
        '
        Me.chkSchacht18.AccessibleDescription = Nothing
        Me.chkSchacht18.AccessibleName = Nothing
        resources.ApplyResources(Me.chkSchacht18, "chkSchacht18")
        Me.chkSchacht18.BackgroundImage = Nothing
        Me.chkSchacht18.ForeColor = System.Drawing.Color.Red
        Me.chkSchacht18.Name = "chkSchacht18"
        '
        'chkSchacht17
        '
        Me.chkSchacht17.AccessibleDescription = Nothing
        Me.chkSchacht17.AccessibleName = Nothing
        resources.ApplyResources(Me.chkSchacht17, "chkSchacht17")
        Me.chkSchacht17.BackgroundImage = Nothing
        Me.chkSchacht17.ForeColor = System.Drawing.Color.Red
        Me.chkSchacht17.Name = "chkSchacht17"
        '
        'chkSchacht16
        '
        Me.chkSchacht16.AccessibleDescription = Nothing
        Me.chkSchacht16.AccessibleName = Nothing
        resources.ApplyResources(Me.chkSchacht16, "chkSchacht16")
        Me.chkSchacht16.BackgroundImage = Nothing
        Me.chkSchacht16.ForeColor = System.Drawing.Color.Red
        Me.chkSchacht16.Name = "chkSchacht16"
        '
        'chkSchacht15
        '
        Me.chkSchacht15.AccessibleDescription = Nothing
        Me.chkSchacht15.AccessibleName = Nothing
        resources.ApplyResources(Me.chkSchacht15, "chkSchacht15")
        Me.chkSchacht15.BackgroundImage = Nothing
        Me.chkSchacht15.ForeColor = System.Drawing.Color.Red
        Me.chkSchacht15.Name = "chkSchacht15"
        '
        'chkSchacht14
        '
        Me.chkSchacht14.AccessibleDescription = Nothing
        Me.chkSchacht14.AccessibleName = Nothing
        resources.ApplyResources(Me.chkSchacht14, "chkSchacht14")
        Me.chkSchacht14.BackgroundImage = Nothing
        Me.chkSchacht14.ForeColor = System.Drawing.Color.Red
        Me.chkSchacht14.Name = "chkSchacht14"
        '
        'chkSchacht13
        '
        Me.chkSchacht13.AccessibleDescription = Nothing
        Me.chkSchacht13.AccessibleName = Nothing
        resources.ApplyResources(Me.chkSchacht13, "chkSchacht13")
        Me.chkSchacht13.BackgroundImage = Nothing
        Me.chkSchacht13.ForeColor = System.Drawing.Color.Red
        Me.chkSchacht13.Name = "chkSchacht13"
        '
        'chkSchacht12
        '
        Me.chkSchacht12.AccessibleDescription = Nothing
        Me.chkSchacht12.AccessibleName = Nothing
        resources.ApplyResources(Me.chkSchacht12, "chkSchacht12")
        Me.chkSchacht12.BackgroundImage = Nothing
        Me.chkSchacht12.ForeColor = System.Drawing.Color.Red
        Me.chkSchacht12.Name = "chkSchacht12"
        '
        'chkSchacht11
        '
        Me.chkSchacht11.AccessibleDescription = Nothing
        Me.chkSchacht11.AccessibleName = Nothing
        resources.ApplyResources(Me.chkSchacht11, "chkSchacht11")
        Me.chkSchacht11.BackgroundImage = Nothing
        Me.chkSchacht11.ForeColor = System.Drawing.Color.Red
        Me.chkSchacht11.Name = "chkSchacht11"
        '
        'chkSchacht10
        '
        Me.chkSchacht10.AccessibleDescription = Nothing
        Me.chkSchacht10.AccessibleName = Nothing
        resources.ApplyResources(Me.chkSchacht10, "chkSchacht10")
        Me.chkSchacht10.BackgroundImage = Nothing
        Me.chkSchacht10.ForeColor = System.Drawing.Color.Red
        Me.chkSchacht10.Name = "chkSchacht10"
        '
        'chkSchacht9
        '
        Me.chkSchacht9.AccessibleDescription = Nothing
        Me.chkSchacht9.AccessibleName = Nothing
        resources.ApplyResources(Me.chkSchacht9, "chkSchacht9")
        Me.chkSchacht9.BackgroundImage = Nothing
        Me.chkSchacht9.ForeColor = System.Drawing.Color.Red
        Me.chkSchacht9.Name = "chkSchacht9"
        '
        'chkSchacht8
        '
        Me.chkSchacht8.AccessibleDescription = Nothing
        Me.chkSchacht8.AccessibleName = Nothing
        resources.ApplyResources(Me.chkSchacht8, "chkSchacht8")
        Me.chkSchacht8.BackgroundImage = Nothing
        Me.chkSchacht8.ForeColor = System.Drawing.Color.Red
        Me.chkSchacht8.Name = "chkSchacht8"
        '
        'chkSchacht7
        '
        Me.chkSchacht7.AccessibleDescription = Nothing
        Me.chkSchacht7.AccessibleName = Nothing
        resources.ApplyResources(Me.chkSchacht7, "chkSchacht7")
        Me.chkSchacht7.BackgroundImage = Nothing
        Me.chkSchacht7.ForeColor = System.Drawing.Color.Red
        Me.chkSchacht7.Name = "chkSchacht7"
        '
        'chkSchacht6
        '
        Me.chkSchacht6.AccessibleDescription = Nothing
        Me.chkSchacht6.AccessibleName = Nothing
        resources.ApplyResources(Me.chkSchacht6, "chkSchacht6")
        Me.chkSchacht6.BackgroundImage = Nothing
        Me.chkSchacht6.ForeColor = System.Drawing.Color.Red
        Me.chkSchacht6.Name = "chkSchacht6"
        '
        'chkSchacht5
        '
        Me.chkSchacht5.AccessibleDescription = Nothing
        Me.chkSchacht5.AccessibleName = Nothing
        resources.ApplyResources(Me.chkSchacht5, "chkSchacht5")
        Me.chkSchacht5.BackgroundImage = Nothing
        Me.chkSchacht5.ForeColor = System.Drawing.Color.Red
        Me.chkSchacht5.Name = "chkSchacht5"
        '
        'chkSchacht4
        '
        Me.chkSchacht4.AccessibleDescription = Nothing
        Me.chkSchacht4.AccessibleName = Nothing
        resources.ApplyResources(Me.chkSchacht4, "chkSchacht4")
        Me.chkSchacht4.BackgroundImage = Nothing
        Me.chkSchacht4.ForeColor = System.Drawing.Color.Red
        Me.chkSchacht4.Name = "chkSchacht4"
        '
        'chkSchacht3
        '
        Me.chkSchacht3.AccessibleDescription = Nothing
        Me.chkSchacht3.AccessibleName = Nothing
        resources.ApplyResources(Me.chkSchacht3, "chkSchacht3")
        Me.chkSchacht3.BackgroundImage = Nothing
        Me.chkSchacht3.ForeColor = System.Drawing.Color.Red
        Me.chkSchacht3.Name = "chkSchacht3"
        '
        'chkSchacht2
        '
        Me.chkSchacht2.AccessibleDescription = Nothing
        Me.chkSchacht2.AccessibleName = Nothing
        resources.ApplyResources(Me.chkSchacht2, "chkSchacht2")
        Me.chkSchacht2.BackgroundImage = Nothing
        Me.chkSchacht2.ForeColor = System.Drawing.Color.Red
        Me.chkSchacht2.Name = "chkSchacht2"
        '
        'chkSchacht1
        '
        Me.chkSchacht1.AccessibleDescription = Nothing
        Me.chkSchacht1.AccessibleName = Nothing
        resources.ApplyResources(Me.chkSchacht1, "chkSchacht1")
        Me.chkSchacht1.BackgroundImage = Nothing
        Me.chkSchacht1.ForeColor = System.Drawing.Color.Red
        Me.chkSchacht1.Name = "chkSchacht1"
        '
        'fraPreis
        '
        Me.fraPreis.AccessibleDescription = Nothing
        Me.fraPreis.AccessibleName = Nothing
        resources.ApplyResources(Me.fraPreis, "fraPreis")
        Me.fraPreis.BackgroundImage = Nothing
        Me.fraPreis.Controls.Add(Me.Label2)
        Me.fraPreis.Controls.Add(Me.dupPreis)
        Me.fraPreis.Font = Nothing
        Me.fraPreis.Name = "fraPreis"
        Me.fraPreis.TabStop = False
        '
        'Label2
        '
        Me.Label2.AccessibleDescription = Nothing
        Me.Label2.AccessibleName = Nothing
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'dupPreis
        '
        Me.dupPreis.AccessibleDescription = Nothing
        Me.dupPreis.AccessibleName = Nothing
        resources.ApplyResources(Me.dupPreis, "dupPreis")
        Me.dupPreis.Font = Nothing
        Me.dupPreis.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.dupPreis.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.dupPreis.Name = "dupPreis"
        '
        'fraEinstellung
        '
        Me.fraEinstellung.AccessibleDescription = Nothing
        Me.fraEinstellung.AccessibleName = Nothing
        resources.ApplyResources(Me.fraEinstellung, "fraEinstellung")
        Me.fraEinstellung.BackgroundImage = Nothing
        Me.fraEinstellung.Controls.Add(Me.chkJugendschutz16)
        Me.fraEinstellung.Controls.Add(Me.chkSperren)
        Me.fraEinstellung.Controls.Add(Me.chkFreiverkauf)
        Me.fraEinstellung.Font = Nothing
        Me.fraEinstellung.Name = "fraEinstellung"
        Me.fraEinstellung.TabStop = False
        '
        'chkJugendschutz16
        '
        Me.chkJugendschutz16.AccessibleDescription = Nothing
        Me.chkJugendschutz16.AccessibleName = Nothing
        resources.ApplyResources(Me.chkJugendschutz16, "chkJugendschutz16")
        Me.chkJugendschutz16.BackgroundImage = Nothing
        Me.chkJugendschutz16.Font = Nothing
        Me.chkJugendschutz16.Name = "chkJugendschutz16"
        '
        'chkSperren
        '
        Me.chkSperren.AccessibleDescription = Nothing
        Me.chkSperren.AccessibleName = Nothing
        resources.ApplyResources(Me.chkSperren, "chkSperren")
        Me.chkSperren.BackgroundImage = Nothing
        Me.chkSperren.Font = Nothing
        Me.chkSperren.Name = "chkSperren"
        '
        'chkFreiverkauf
        '
        Me.chkFreiverkauf.AccessibleDescription = Nothing
        Me.chkFreiverkauf.AccessibleName = Nothing
        resources.ApplyResources(Me.chkFreiverkauf, "chkFreiverkauf")
        Me.chkFreiverkauf.BackgroundImage = Nothing
        Me.chkFreiverkauf.Font = Nothing
        Me.chkFreiverkauf.Name = "chkFreiverkauf"
        '
        'fraBezeichnung
        '
        Me.fraBezeichnung.AccessibleDescription = Nothing
        Me.fraBezeichnung.AccessibleName = Nothing
        resources.ApplyResources(Me.fraBezeichnung, "fraBezeichnung")
        Me.fraBezeichnung.BackgroundImage = Nothing
        Me.fraBezeichnung.Controls.Add(Me.txtBezeichnung)
        Me.fraBezeichnung.Font = Nothing
        Me.fraBezeichnung.Name = "fraBezeichnung"
        Me.fraBezeichnung.TabStop = False
        '
        'txtBezeichnung
        '
        Me.txtBezeichnung.AccessibleDescription = Nothing
        Me.txtBezeichnung.AccessibleName = Nothing
        resources.ApplyResources(Me.txtBezeichnung, "txtBezeichnung")
        Me.txtBezeichnung.BackgroundImage = Nothing
        Me.txtBezeichnung.Font = Nothing
        Me.txtBezeichnung.Name = "txtBezeichnung"
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.DefaultExt = "xls"
        resources.ApplyResources(Me.SaveFileDialog1, "SaveFileDialog1")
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
        'PrintDocument1
        '
        Me.PrintDocument1.DocumentName = "ZuordnungCis500"
        '
        'PrintDialog1
        '
        Me.PrintDialog1.Document = Me.PrintDocument1
        '
        'ZuordnungSC20
        '
        Me.AccessibleDescription = Nothing
        Me.AccessibleName = Nothing
        resources.ApplyResources(Me, "$this")
        Me.BackgroundImage = Nothing
        Me.Controls.Add(Me.fraBezeichnung)
        Me.Controls.Add(Me.fraEinstellung)
        Me.Controls.Add(Me.fraPreis)
        Me.Controls.Add(Me.fraSchacht)
        Me.Controls.Add(Me.fraAnwahl)
        Me.Font = Nothing
        Me.Name = "ZuordnungSC20"
        Me.fraAnwahl.ResumeLayout(False)
        Me.fraAnwahl.PerformLayout()
        Me.pnlAnwahl.ResumeLayout(False)
        Me.fraSchacht.ResumeLayout(False)
        Me.fraPreis.ResumeLayout(False)
        CType(Me.dupPreis, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraEinstellung.ResumeLayout(False)
        Me.fraBezeichnung.ResumeLayout(False)
        Me.fraBezeichnung.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
