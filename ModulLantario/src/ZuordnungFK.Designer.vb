Partial Class ZuordnungFK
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

    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents fraAnwahlgesamt As System.Windows.Forms.GroupBox
    Friend WithEvents txtDisplay As System.Windows.Forms.TextBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents txtWahl12 As System.Windows.Forms.TextBox
    Friend WithEvents txtWahl11 As System.Windows.Forms.TextBox
    Friend WithEvents txtWahl10 As System.Windows.Forms.TextBox
    Friend WithEvents txtWahl9 As System.Windows.Forms.TextBox
    Friend WithEvents txtWahl8 As System.Windows.Forms.TextBox
    Friend WithEvents txtWahl7 As System.Windows.Forms.TextBox
    Friend WithEvents txtWahl6 As System.Windows.Forms.TextBox
    Friend WithEvents txtWahl5 As System.Windows.Forms.TextBox
    Friend WithEvents txtWahl4 As System.Windows.Forms.TextBox
    Friend WithEvents txtWahl3 As System.Windows.Forms.TextBox
    Friend WithEvents txtWahl2 As System.Windows.Forms.TextBox
    Friend WithEvents txtWahl1 As System.Windows.Forms.TextBox
    Friend WithEvents fraAnwahl As System.Windows.Forms.GroupBox
    Friend WithEvents optAnwahl12 As Anwahl.UserControl1
    Friend WithEvents optAnwahl11 As Anwahl.UserControl1
    Friend WithEvents optAnwahl10 As Anwahl.UserControl1
    Friend WithEvents optAnwahl9 As Anwahl.UserControl1
    Friend WithEvents optAnwahl8 As Anwahl.UserControl1
    Friend WithEvents optAnwahl7 As Anwahl.UserControl1
    Friend WithEvents optAnwahl6 As Anwahl.UserControl1
    Friend WithEvents optAnwahl5 As Anwahl.UserControl1
    Friend WithEvents optAnwahl4 As Anwahl.UserControl1
    Friend WithEvents optAnwahl3 As Anwahl.UserControl1
    Friend WithEvents optAnwahl2 As Anwahl.UserControl1
    Friend WithEvents optAnwahl1 As Anwahl.UserControl1
    Friend WithEvents fraSchacht As System.Windows.Forms.GroupBox
    Friend WithEvents chkSchacht32 As System.Windows.Forms.CheckBox
    Friend WithEvents chkSchacht31 As System.Windows.Forms.CheckBox
    Friend WithEvents chkSchacht30 As System.Windows.Forms.CheckBox
    Friend WithEvents chkSchacht29 As System.Windows.Forms.CheckBox
    Friend WithEvents chkSchacht28 As System.Windows.Forms.CheckBox
    Friend WithEvents chkSchacht27 As System.Windows.Forms.CheckBox
    Friend WithEvents chkSchacht26 As System.Windows.Forms.CheckBox
    Friend WithEvents chkSchacht25 As System.Windows.Forms.CheckBox
    Friend WithEvents chkSchacht24 As System.Windows.Forms.CheckBox
    Friend WithEvents chkSchacht23 As System.Windows.Forms.CheckBox
    Friend WithEvents chkSchacht22 As System.Windows.Forms.CheckBox
    Friend WithEvents chkSchacht21 As System.Windows.Forms.CheckBox
    Friend WithEvents chkSchacht20 As System.Windows.Forms.CheckBox
    Friend WithEvents chkSchacht19 As System.Windows.Forms.CheckBox
    Friend WithEvents chkSchacht18 As System.Windows.Forms.CheckBox
    Friend WithEvents chkSchacht17 As System.Windows.Forms.CheckBox
    Friend WithEvents chkSchacht16 As System.Windows.Forms.CheckBox
    Friend WithEvents chkSchacht15 As System.Windows.Forms.CheckBox
    Friend WithEvents chkSchacht14 As System.Windows.Forms.CheckBox
    Friend WithEvents chkSchacht13 As System.Windows.Forms.CheckBox
    Friend WithEvents chkSchacht1 As System.Windows.Forms.CheckBox
    Friend WithEvents fraEinstellung As System.Windows.Forms.GroupBox
    Friend WithEvents chkSperren As System.Windows.Forms.CheckBox
    Friend WithEvents chkFreiverkauf As System.Windows.Forms.CheckBox
    Friend WithEvents fraPreis As System.Windows.Forms.GroupBox
    Friend WithEvents dupPreis As System.Windows.Forms.NumericUpDown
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
    Public WithEvents PrintPreviewDialog1 As System.Windows.Forms.PrintPreviewDialog
    Public WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog

    'NOTE: The following procedure is required by the Windows Form Designer
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ZuordnungFK))
        Me.fraAnwahlgesamt = New System.Windows.Forms.GroupBox
        Me.txtDisplay = New System.Windows.Forms.TextBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.Panel7 = New System.Windows.Forms.Panel
        Me.txtWahl12 = New System.Windows.Forms.TextBox
        Me.txtWahl11 = New System.Windows.Forms.TextBox
        Me.txtWahl10 = New System.Windows.Forms.TextBox
        Me.txtWahl9 = New System.Windows.Forms.TextBox
        Me.txtWahl8 = New System.Windows.Forms.TextBox
        Me.txtWahl7 = New System.Windows.Forms.TextBox
        Me.txtWahl6 = New System.Windows.Forms.TextBox
        Me.txtWahl5 = New System.Windows.Forms.TextBox
        Me.txtWahl4 = New System.Windows.Forms.TextBox
        Me.txtWahl3 = New System.Windows.Forms.TextBox
        Me.txtWahl2 = New System.Windows.Forms.TextBox
        Me.txtWahl1 = New System.Windows.Forms.TextBox
        Me.fraAnwahl = New System.Windows.Forms.GroupBox
        Me.optAnwahl12 = New Anwahl.UserControl1
        Me.optAnwahl11 = New Anwahl.UserControl1
        Me.optAnwahl10 = New Anwahl.UserControl1
        Me.optAnwahl9 = New Anwahl.UserControl1
        Me.optAnwahl8 = New Anwahl.UserControl1
        Me.optAnwahl7 = New Anwahl.UserControl1
        Me.optAnwahl6 = New Anwahl.UserControl1
        Me.optAnwahl5 = New Anwahl.UserControl1
        Me.optAnwahl4 = New Anwahl.UserControl1
        Me.optAnwahl3 = New Anwahl.UserControl1
        Me.optAnwahl2 = New Anwahl.UserControl1
        Me.optAnwahl1 = New Anwahl.UserControl1
        Me.fraSchacht = New System.Windows.Forms.GroupBox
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
        Me.fraEinstellung = New System.Windows.Forms.GroupBox
        Me.chkSperren = New System.Windows.Forms.CheckBox
        Me.chkFreiverkauf = New System.Windows.Forms.CheckBox
        Me.fraPreis = New System.Windows.Forms.GroupBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.dupPreis = New System.Windows.Forms.NumericUpDown
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.fraAnwahlgesamt.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel7.SuspendLayout()
        Me.fraAnwahl.SuspendLayout()
        Me.fraSchacht.SuspendLayout()
        Me.fraEinstellung.SuspendLayout()
        Me.fraPreis.SuspendLayout()
        CType(Me.dupPreis, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'fraAnwahlgesamt
        '
        Me.fraAnwahlgesamt.AccessibleDescription = Nothing
        Me.fraAnwahlgesamt.AccessibleName = Nothing
        resources.ApplyResources(Me.fraAnwahlgesamt, "fraAnwahlgesamt")
        Me.fraAnwahlgesamt.BackgroundImage = Nothing
        Me.fraAnwahlgesamt.Controls.Add(Me.txtDisplay)
        Me.fraAnwahlgesamt.Controls.Add(Me.PictureBox1)
        Me.fraAnwahlgesamt.Controls.Add(Me.Panel7)
        Me.fraAnwahlgesamt.Font = Nothing
        Me.fraAnwahlgesamt.Name = "fraAnwahlgesamt"
        Me.fraAnwahlgesamt.TabStop = False
        '
        'txtDisplay
        '
        Me.txtDisplay.AccessibleDescription = Nothing
        Me.txtDisplay.AccessibleName = Nothing
        resources.ApplyResources(Me.txtDisplay, "txtDisplay")
        Me.txtDisplay.BackColor = System.Drawing.Color.Green
        Me.txtDisplay.BackgroundImage = Nothing
        Me.txtDisplay.ForeColor = System.Drawing.Color.White
        Me.txtDisplay.Name = "txtDisplay"
        Me.txtDisplay.ReadOnly = True
        '
        'PictureBox1
        '
        Me.PictureBox1.AccessibleDescription = Nothing
        Me.PictureBox1.AccessibleName = Nothing
        resources.ApplyResources(Me.PictureBox1, "PictureBox1")
        Me.PictureBox1.BackgroundImage = Nothing
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBox1.Font = Nothing
        Me.PictureBox1.ImageLocation = Nothing
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.TabStop = False
        '
        'Panel7
        '
        Me.Panel7.AccessibleDescription = Nothing
        Me.Panel7.AccessibleName = Nothing
        resources.ApplyResources(Me.Panel7, "Panel7")
        Me.Panel7.BackColor = System.Drawing.SystemColors.Control
        Me.Panel7.BackgroundImage = Nothing
        Me.Panel7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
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
        Me.Panel7.Font = Nothing
        Me.Panel7.Name = "Panel7"
        '
        'txtWahl12
        '
        Me.txtWahl12.AccessibleDescription = Nothing
        Me.txtWahl12.AccessibleName = Nothing
        resources.ApplyResources(Me.txtWahl12, "txtWahl12")
        Me.txtWahl12.BackColor = System.Drawing.Color.Gainsboro
        Me.txtWahl12.BackgroundImage = Nothing
        Me.txtWahl12.Name = "txtWahl12"
        '
        'txtWahl11
        '
        Me.txtWahl11.AccessibleDescription = Nothing
        Me.txtWahl11.AccessibleName = Nothing
        resources.ApplyResources(Me.txtWahl11, "txtWahl11")
        Me.txtWahl11.BackColor = System.Drawing.Color.Gainsboro
        Me.txtWahl11.BackgroundImage = Nothing
        Me.txtWahl11.Name = "txtWahl11"
        '
        'txtWahl10
        '
        Me.txtWahl10.AccessibleDescription = Nothing
        Me.txtWahl10.AccessibleName = Nothing
        resources.ApplyResources(Me.txtWahl10, "txtWahl10")
        Me.txtWahl10.BackColor = System.Drawing.Color.Gainsboro
        Me.txtWahl10.BackgroundImage = Nothing
        Me.txtWahl10.Name = "txtWahl10"
        '
        'txtWahl9
        '
        Me.txtWahl9.AccessibleDescription = Nothing
        Me.txtWahl9.AccessibleName = Nothing
        resources.ApplyResources(Me.txtWahl9, "txtWahl9")
        Me.txtWahl9.BackColor = System.Drawing.Color.Gainsboro
        Me.txtWahl9.BackgroundImage = Nothing
        Me.txtWahl9.Name = "txtWahl9"
        '
        'txtWahl8
        '
        Me.txtWahl8.AccessibleDescription = Nothing
        Me.txtWahl8.AccessibleName = Nothing
        resources.ApplyResources(Me.txtWahl8, "txtWahl8")
        Me.txtWahl8.BackColor = System.Drawing.Color.Gainsboro
        Me.txtWahl8.BackgroundImage = Nothing
        Me.txtWahl8.Name = "txtWahl8"
        '
        'txtWahl7
        '
        Me.txtWahl7.AccessibleDescription = Nothing
        Me.txtWahl7.AccessibleName = Nothing
        resources.ApplyResources(Me.txtWahl7, "txtWahl7")
        Me.txtWahl7.BackColor = System.Drawing.Color.Gainsboro
        Me.txtWahl7.BackgroundImage = Nothing
        Me.txtWahl7.Name = "txtWahl7"
        '
        'txtWahl6
        '
        Me.txtWahl6.AccessibleDescription = Nothing
        Me.txtWahl6.AccessibleName = Nothing
        resources.ApplyResources(Me.txtWahl6, "txtWahl6")
        Me.txtWahl6.BackColor = System.Drawing.Color.Gainsboro
        Me.txtWahl6.BackgroundImage = Nothing
        Me.txtWahl6.Name = "txtWahl6"
        '
        'txtWahl5
        '
        Me.txtWahl5.AccessibleDescription = Nothing
        Me.txtWahl5.AccessibleName = Nothing
        resources.ApplyResources(Me.txtWahl5, "txtWahl5")
        Me.txtWahl5.BackColor = System.Drawing.Color.Gainsboro
        Me.txtWahl5.BackgroundImage = Nothing
        Me.txtWahl5.Name = "txtWahl5"
        '
        'txtWahl4
        '
        Me.txtWahl4.AccessibleDescription = Nothing
        Me.txtWahl4.AccessibleName = Nothing
        resources.ApplyResources(Me.txtWahl4, "txtWahl4")
        Me.txtWahl4.BackColor = System.Drawing.Color.Gainsboro
        Me.txtWahl4.BackgroundImage = Nothing
        Me.txtWahl4.Name = "txtWahl4"
        '
        'txtWahl3
        '
        Me.txtWahl3.AccessibleDescription = Nothing
        Me.txtWahl3.AccessibleName = Nothing
        resources.ApplyResources(Me.txtWahl3, "txtWahl3")
        Me.txtWahl3.BackColor = System.Drawing.Color.Gainsboro
        Me.txtWahl3.BackgroundImage = Nothing
        Me.txtWahl3.Name = "txtWahl3"
        '
        'txtWahl2
        '
        Me.txtWahl2.AccessibleDescription = Nothing
        Me.txtWahl2.AccessibleName = Nothing
        resources.ApplyResources(Me.txtWahl2, "txtWahl2")
        Me.txtWahl2.BackColor = System.Drawing.Color.Gainsboro
        Me.txtWahl2.BackgroundImage = Nothing
        Me.txtWahl2.Name = "txtWahl2"
        '
        'txtWahl1
        '
        Me.txtWahl1.AccessibleDescription = Nothing
        Me.txtWahl1.AccessibleName = Nothing
        resources.ApplyResources(Me.txtWahl1, "txtWahl1")
        Me.txtWahl1.BackColor = System.Drawing.Color.Gainsboro
        Me.txtWahl1.BackgroundImage = Nothing
        Me.txtWahl1.Name = "txtWahl1"
        '
        'fraAnwahl
        '
        Me.fraAnwahl.AccessibleDescription = Nothing
        Me.fraAnwahl.AccessibleName = Nothing
        resources.ApplyResources(Me.fraAnwahl, "fraAnwahl")
        Me.fraAnwahl.BackgroundImage = Nothing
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
        Me.fraAnwahl.Font = Nothing
        Me.fraAnwahl.Name = "fraAnwahl"
        Me.fraAnwahl.TabStop = False
        '
        'optAnwahl12
        '
        Me.optAnwahl12.AccessibleDescription = Nothing
        Me.optAnwahl12.AccessibleName = Nothing
        resources.ApplyResources(Me.optAnwahl12, "optAnwahl12")
        Me.optAnwahl12.BackColor = System.Drawing.Color.White
        Me.optAnwahl12.BackgroundImage = Nothing
        Me.optAnwahl12.Font = Nothing
        Me.optAnwahl12.Name = "optAnwahl12"
        '
        'optAnwahl11
        '
        Me.optAnwahl11.AccessibleDescription = Nothing
        Me.optAnwahl11.AccessibleName = Nothing
        resources.ApplyResources(Me.optAnwahl11, "optAnwahl11")
        Me.optAnwahl11.BackColor = System.Drawing.Color.White
        Me.optAnwahl11.BackgroundImage = Nothing
        Me.optAnwahl11.Font = Nothing
        Me.optAnwahl11.Name = "optAnwahl11"
        '
        'optAnwahl10
        '
        Me.optAnwahl10.AccessibleDescription = Nothing
        Me.optAnwahl10.AccessibleName = Nothing
        resources.ApplyResources(Me.optAnwahl10, "optAnwahl10")
        Me.optAnwahl10.BackColor = System.Drawing.Color.White
        Me.optAnwahl10.BackgroundImage = Nothing
        Me.optAnwahl10.Font = Nothing
        Me.optAnwahl10.Name = "optAnwahl10"
        '
        'optAnwahl9
        '
        Me.optAnwahl9.AccessibleDescription = Nothing
        Me.optAnwahl9.AccessibleName = Nothing
        resources.ApplyResources(Me.optAnwahl9, "optAnwahl9")
        Me.optAnwahl9.BackColor = System.Drawing.Color.White
        Me.optAnwahl9.BackgroundImage = Nothing
        Me.optAnwahl9.Font = Nothing
        Me.optAnwahl9.Name = "optAnwahl9"
        '
        'optAnwahl8
        '
        Me.optAnwahl8.AccessibleDescription = Nothing
        Me.optAnwahl8.AccessibleName = Nothing
        resources.ApplyResources(Me.optAnwahl8, "optAnwahl8")
        Me.optAnwahl8.BackColor = System.Drawing.Color.White
        Me.optAnwahl8.BackgroundImage = Nothing
        Me.optAnwahl8.Font = Nothing
        Me.optAnwahl8.Name = "optAnwahl8"
        '
        'optAnwahl7
        '
        Me.optAnwahl7.AccessibleDescription = Nothing
        Me.optAnwahl7.AccessibleName = Nothing
        resources.ApplyResources(Me.optAnwahl7, "optAnwahl7")
        Me.optAnwahl7.BackColor = System.Drawing.Color.White
        Me.optAnwahl7.BackgroundImage = Nothing
        Me.optAnwahl7.Font = Nothing
        Me.optAnwahl7.Name = "optAnwahl7"
        '
        'optAnwahl6
        '
        Me.optAnwahl6.AccessibleDescription = Nothing
        Me.optAnwahl6.AccessibleName = Nothing
        resources.ApplyResources(Me.optAnwahl6, "optAnwahl6")
        Me.optAnwahl6.BackColor = System.Drawing.Color.White
        Me.optAnwahl6.BackgroundImage = Nothing
        Me.optAnwahl6.Font = Nothing
        Me.optAnwahl6.Name = "optAnwahl6"
        '
        'optAnwahl5
        '
        Me.optAnwahl5.AccessibleDescription = Nothing
        Me.optAnwahl5.AccessibleName = Nothing
        resources.ApplyResources(Me.optAnwahl5, "optAnwahl5")
        Me.optAnwahl5.BackColor = System.Drawing.Color.White
        Me.optAnwahl5.BackgroundImage = Nothing
        Me.optAnwahl5.Font = Nothing
        Me.optAnwahl5.Name = "optAnwahl5"
        '
        'optAnwahl4
        '
        Me.optAnwahl4.AccessibleDescription = Nothing
        Me.optAnwahl4.AccessibleName = Nothing
        resources.ApplyResources(Me.optAnwahl4, "optAnwahl4")
        Me.optAnwahl4.BackColor = System.Drawing.Color.White
        Me.optAnwahl4.BackgroundImage = Nothing
        Me.optAnwahl4.Font = Nothing
        Me.optAnwahl4.Name = "optAnwahl4"
        '
        'optAnwahl3
        '
        Me.optAnwahl3.AccessibleDescription = Nothing
        Me.optAnwahl3.AccessibleName = Nothing
        resources.ApplyResources(Me.optAnwahl3, "optAnwahl3")
        Me.optAnwahl3.BackColor = System.Drawing.Color.White
        Me.optAnwahl3.BackgroundImage = Nothing
        Me.optAnwahl3.Font = Nothing
        Me.optAnwahl3.Name = "optAnwahl3"
        '
        'optAnwahl2
        '
        Me.optAnwahl2.AccessibleDescription = Nothing
        Me.optAnwahl2.AccessibleName = Nothing
        resources.ApplyResources(Me.optAnwahl2, "optAnwahl2")
        Me.optAnwahl2.BackColor = System.Drawing.Color.White
        Me.optAnwahl2.BackgroundImage = Nothing
        Me.optAnwahl2.Font = Nothing
        Me.optAnwahl2.Name = "optAnwahl2"
        '
        'optAnwahl1
        '
        Me.optAnwahl1.AccessibleDescription = Nothing
        Me.optAnwahl1.AccessibleName = Nothing
        resources.ApplyResources(Me.optAnwahl1, "optAnwahl1")
        Me.optAnwahl1.BackColor = System.Drawing.Color.White
        Me.optAnwahl1.BackgroundImage = Nothing
        Me.optAnwahl1.Font = Nothing
        Me.optAnwahl1.Name = "optAnwahl1"
        '
        'fraSchacht
        '
        Me.fraSchacht.AccessibleDescription = Nothing
        Me.fraSchacht.AccessibleName = Nothing
        resources.ApplyResources(Me.fraSchacht, "fraSchacht")
        Me.fraSchacht.BackgroundImage = Nothing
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
        'fraEinstellung
        '
        Me.fraEinstellung.AccessibleDescription = Nothing
        Me.fraEinstellung.AccessibleName = Nothing
        resources.ApplyResources(Me.fraEinstellung, "fraEinstellung")
        Me.fraEinstellung.BackgroundImage = Nothing
        Me.fraEinstellung.Controls.Add(Me.chkSperren)
        Me.fraEinstellung.Controls.Add(Me.chkFreiverkauf)
        Me.fraEinstellung.Font = Nothing
        Me.fraEinstellung.Name = "fraEinstellung"
        Me.fraEinstellung.TabStop = False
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
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.DefaultExt = "xls"
        resources.ApplyResources(Me.SaveFileDialog1, "SaveFileDialog1")
        '
        'ZuordnungFK
        '
        Me.AccessibleDescription = Nothing
        Me.AccessibleName = Nothing
        resources.ApplyResources(Me, "$this")
        Me.BackgroundImage = Nothing
        Me.Controls.Add(Me.fraEinstellung)
        Me.Controls.Add(Me.fraPreis)
        Me.Controls.Add(Me.fraSchacht)
        Me.Controls.Add(Me.fraAnwahlgesamt)
        Me.Font = Nothing
        Me.Name = "ZuordnungFK"
        Me.fraAnwahlgesamt.ResumeLayout(False)
        Me.fraAnwahlgesamt.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.fraAnwahl.ResumeLayout(False)
        Me.fraSchacht.ResumeLayout(False)
        Me.fraEinstellung.ResumeLayout(False)
        Me.fraPreis.ResumeLayout(False)
        CType(Me.dupPreis, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
