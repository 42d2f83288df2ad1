Partial Class ZuordnungPL100
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)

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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents fraAnwahl As System.Windows.Forms.GroupBox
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
    Friend WithEvents pnlAnwahl As System.Windows.Forms.Panel
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Public WithEvents PrintPreviewDialog1 As System.Windows.Forms.PrintPreviewDialog
    Public WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents lblBezeichnung As System.Windows.Forms.Label
    Friend WithEvents fraEinstellung As System.Windows.Forms.GroupBox
    Friend WithEvents chkJugendschutz16 As System.Windows.Forms.CheckBox
    Friend WithEvents chkeload As System.Windows.Forms.CheckBox
    Friend WithEvents chkPrePaid As System.Windows.Forms.CheckBox
    Friend WithEvents chkSperren As System.Windows.Forms.CheckBox
    Friend WithEvents chkFreiverkauf As System.Windows.Forms.CheckBox
    Friend WithEvents fraPreis As System.Windows.Forms.GroupBox
    Friend WithEvents dupPreis As System.Windows.Forms.NumericUpDown
    Friend WithEvents fraWahlbezeichnung As System.Windows.Forms.GroupBox
    Friend WithEvents optAlphyra As System.Windows.Forms.RadioButton
    Friend WithEvents optTransact As System.Windows.Forms.RadioButton
    Friend WithEvents cmdweitere As System.Windows.Forms.Button
    Friend WithEvents CCcontainer As System.Windows.Forms.ContainerControl

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ZuordnungPL100))
        Me.fraAnwahl = New System.Windows.Forms.GroupBox
        Me.pnlAnwahl = New System.Windows.Forms.Panel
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
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog
        Me.lblBezeichnung = New System.Windows.Forms.Label
        Me.fraEinstellung = New System.Windows.Forms.GroupBox
        Me.chkJugendschutz16 = New System.Windows.Forms.CheckBox
        Me.chkeload = New System.Windows.Forms.CheckBox
        Me.chkPrePaid = New System.Windows.Forms.CheckBox
        Me.chkSperren = New System.Windows.Forms.CheckBox
        Me.chkFreiverkauf = New System.Windows.Forms.CheckBox
        Me.fraPreis = New System.Windows.Forms.GroupBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.dupPreis = New System.Windows.Forms.NumericUpDown
        Me.fraWahlbezeichnung = New System.Windows.Forms.GroupBox
        Me.CCcontainer = New System.Windows.Forms.ContainerControl
        Me.optAlphyra = New System.Windows.Forms.RadioButton
        Me.optTransact = New System.Windows.Forms.RadioButton
        Me.cmdweitere = New System.Windows.Forms.Button
        Me.fraAnwahl.SuspendLayout()
        Me.pnlAnwahl.SuspendLayout()
        Me.fraEinstellung.SuspendLayout()
        Me.fraPreis.SuspendLayout()
        CType(Me.dupPreis, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraWahlbezeichnung.SuspendLayout()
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
        'lblBezeichnung
        '
        Me.lblBezeichnung.AccessibleDescription = Nothing
        Me.lblBezeichnung.AccessibleName = Nothing
        resources.ApplyResources(Me.lblBezeichnung, "lblBezeichnung")
        Me.lblBezeichnung.BackColor = System.Drawing.SystemColors.Info
        Me.lblBezeichnung.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblBezeichnung.Name = "lblBezeichnung"
        '
        'fraEinstellung
        '
        Me.fraEinstellung.AccessibleDescription = Nothing
        Me.fraEinstellung.AccessibleName = Nothing
        resources.ApplyResources(Me.fraEinstellung, "fraEinstellung")
        Me.fraEinstellung.BackgroundImage = Nothing
        Me.fraEinstellung.Controls.Add(Me.chkJugendschutz16)
        Me.fraEinstellung.Controls.Add(Me.chkeload)
        Me.fraEinstellung.Controls.Add(Me.chkPrePaid)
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
        'chkeload
        '
        Me.chkeload.AccessibleDescription = Nothing
        Me.chkeload.AccessibleName = Nothing
        resources.ApplyResources(Me.chkeload, "chkeload")
        Me.chkeload.BackgroundImage = Nothing
        Me.chkeload.Font = Nothing
        Me.chkeload.Name = "chkeload"
        '
        'chkPrePaid
        '
        Me.chkPrePaid.AccessibleDescription = Nothing
        Me.chkPrePaid.AccessibleName = Nothing
        resources.ApplyResources(Me.chkPrePaid, "chkPrePaid")
        Me.chkPrePaid.BackgroundImage = Nothing
        Me.chkPrePaid.Font = Nothing
        Me.chkPrePaid.Name = "chkPrePaid"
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
        'fraWahlbezeichnung
        '
        Me.fraWahlbezeichnung.AccessibleDescription = Nothing
        Me.fraWahlbezeichnung.AccessibleName = Nothing
        resources.ApplyResources(Me.fraWahlbezeichnung, "fraWahlbezeichnung")
        Me.fraWahlbezeichnung.BackgroundImage = Nothing
        Me.fraWahlbezeichnung.Controls.Add(Me.CCcontainer)
        Me.fraWahlbezeichnung.Controls.Add(Me.optAlphyra)
        Me.fraWahlbezeichnung.Controls.Add(Me.optTransact)
        Me.fraWahlbezeichnung.Controls.Add(Me.cmdweitere)
        Me.fraWahlbezeichnung.Font = Nothing
        Me.fraWahlbezeichnung.Name = "fraWahlbezeichnung"
        Me.fraWahlbezeichnung.TabStop = False
        '
        'CCcontainer
        '
        Me.CCcontainer.AccessibleDescription = Nothing
        Me.CCcontainer.AccessibleName = Nothing
        resources.ApplyResources(Me.CCcontainer, "CCcontainer")
        Me.CCcontainer.BackgroundImage = Nothing
        Me.CCcontainer.Font = Nothing
        Me.CCcontainer.Name = "CCcontainer"
        '
        'optAlphyra
        '
        Me.optAlphyra.AccessibleDescription = Nothing
        Me.optAlphyra.AccessibleName = Nothing
        resources.ApplyResources(Me.optAlphyra, "optAlphyra")
        Me.optAlphyra.BackgroundImage = Nothing
        Me.optAlphyra.Font = Nothing
        Me.optAlphyra.Name = "optAlphyra"
        '
        'optTransact
        '
        Me.optTransact.AccessibleDescription = Nothing
        Me.optTransact.AccessibleName = Nothing
        resources.ApplyResources(Me.optTransact, "optTransact")
        Me.optTransact.BackgroundImage = Nothing
        Me.optTransact.Font = Nothing
        Me.optTransact.Name = "optTransact"
        '
        'cmdweitere
        '
        Me.cmdweitere.AccessibleDescription = Nothing
        Me.cmdweitere.AccessibleName = Nothing
        resources.ApplyResources(Me.cmdweitere, "cmdweitere")
        Me.cmdweitere.BackgroundImage = Nothing
        Me.cmdweitere.Font = Nothing
        Me.cmdweitere.Name = "cmdweitere"
        '
        'ZuordnungPL100
        '
        Me.AccessibleDescription = Nothing
        Me.AccessibleName = Nothing
        resources.ApplyResources(Me, "$this")
        Me.BackgroundImage = Nothing
        Me.Controls.Add(Me.fraWahlbezeichnung)
        Me.Controls.Add(Me.lblBezeichnung)
        Me.Controls.Add(Me.fraEinstellung)
        Me.Controls.Add(Me.fraPreis)
        Me.Controls.Add(Me.fraAnwahl)
        Me.Font = Nothing
        Me.Name = "ZuordnungPL100"
        Me.fraAnwahl.ResumeLayout(False)
        Me.fraAnwahl.PerformLayout()
        Me.pnlAnwahl.ResumeLayout(False)
        Me.fraEinstellung.ResumeLayout(False)
        Me.fraPreis.ResumeLayout(False)
        CType(Me.dupPreis, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraWahlbezeichnung.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
