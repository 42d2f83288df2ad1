Partial Class InfoCis500
    Inherits System.Windows.Forms.UserControl

    'UserControl überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(InfoCis500))
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.fraAllgemein = New System.Windows.Forms.GroupBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtTestverkäufe = New System.Windows.Forms.TextBox
        Me.txtFreiverkäufe = New System.Windows.Forms.TextBox
        Me.txtGesamtverkäufe = New System.Windows.Forms.TextBox
        Me.Label93 = New System.Windows.Forms.Label
        Me.txtNachkommastellen = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtVersion = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtAutomatentyp = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtBetriebsstundenzähler = New System.Windows.Forms.TextBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.txtDatenwiederherstellungszähler = New System.Windows.Forms.TextBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.txtAnzahlSpülungen = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.txtReinigungszähler = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.txtWatchdog = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.lblVariante = New System.Windows.Forms.Label
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraAllgemein.SuspendLayout()
        Me.SuspendLayout()
        '
        'PictureBox2
        '
        resources.ApplyResources(Me.PictureBox2, "PictureBox2")
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.TabStop = False
        '
        'fraAllgemein
        '
        resources.ApplyResources(Me.fraAllgemein, "fraAllgemein")
        Me.fraAllgemein.Controls.Add(Me.Label5)
        Me.fraAllgemein.Controls.Add(Me.Label4)
        Me.fraAllgemein.Controls.Add(Me.txtTestverkäufe)
        Me.fraAllgemein.Controls.Add(Me.txtFreiverkäufe)
        Me.fraAllgemein.Controls.Add(Me.txtGesamtverkäufe)
        Me.fraAllgemein.Controls.Add(Me.Label93)
        Me.fraAllgemein.Controls.Add(Me.txtNachkommastellen)
        Me.fraAllgemein.Controls.Add(Me.Label8)
        Me.fraAllgemein.Controls.Add(Me.txtVersion)
        Me.fraAllgemein.Controls.Add(Me.Label3)
        Me.fraAllgemein.Controls.Add(Me.txtAutomatentyp)
        Me.fraAllgemein.Controls.Add(Me.Label1)
        Me.fraAllgemein.Controls.Add(Me.txtBetriebsstundenzähler)
        Me.fraAllgemein.Controls.Add(Me.Label19)
        Me.fraAllgemein.Controls.Add(Me.txtDatenwiederherstellungszähler)
        Me.fraAllgemein.Controls.Add(Me.Label18)
        Me.fraAllgemein.Controls.Add(Me.txtAnzahlSpülungen)
        Me.fraAllgemein.Controls.Add(Me.Label13)
        Me.fraAllgemein.Controls.Add(Me.txtReinigungszähler)
        Me.fraAllgemein.Controls.Add(Me.Label12)
        Me.fraAllgemein.Controls.Add(Me.txtWatchdog)
        Me.fraAllgemein.Controls.Add(Me.Label2)
        Me.fraAllgemein.Name = "fraAllgemein"
        Me.fraAllgemein.TabStop = False
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'txtTestverkäufe
        '
        resources.ApplyResources(Me.txtTestverkäufe, "txtTestverkäufe")
        Me.txtTestverkäufe.Name = "txtTestverkäufe"
        Me.txtTestverkäufe.ReadOnly = True
        '
        'txtFreiverkäufe
        '
        resources.ApplyResources(Me.txtFreiverkäufe, "txtFreiverkäufe")
        Me.txtFreiverkäufe.Name = "txtFreiverkäufe"
        Me.txtFreiverkäufe.ReadOnly = True
        '
        'txtGesamtverkäufe
        '
        resources.ApplyResources(Me.txtGesamtverkäufe, "txtGesamtverkäufe")
        Me.txtGesamtverkäufe.Name = "txtGesamtverkäufe"
        Me.txtGesamtverkäufe.ReadOnly = True
        '
        'Label93
        '
        resources.ApplyResources(Me.Label93, "Label93")
        Me.Label93.Name = "Label93"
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
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'txtAutomatentyp
        '
        resources.ApplyResources(Me.txtAutomatentyp, "txtAutomatentyp")
        Me.txtAutomatentyp.Name = "txtAutomatentyp"
        Me.txtAutomatentyp.ReadOnly = True
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'txtBetriebsstundenzähler
        '
        resources.ApplyResources(Me.txtBetriebsstundenzähler, "txtBetriebsstundenzähler")
        Me.txtBetriebsstundenzähler.Name = "txtBetriebsstundenzähler"
        Me.txtBetriebsstundenzähler.ReadOnly = True
        '
        'Label19
        '
        resources.ApplyResources(Me.Label19, "Label19")
        Me.Label19.Name = "Label19"
        '
        'txtDatenwiederherstellungszähler
        '
        resources.ApplyResources(Me.txtDatenwiederherstellungszähler, "txtDatenwiederherstellungszähler")
        Me.txtDatenwiederherstellungszähler.Name = "txtDatenwiederherstellungszähler"
        Me.txtDatenwiederherstellungszähler.ReadOnly = True
        '
        'Label18
        '
        resources.ApplyResources(Me.Label18, "Label18")
        Me.Label18.Name = "Label18"
        '
        'txtAnzahlSpülungen
        '
        resources.ApplyResources(Me.txtAnzahlSpülungen, "txtAnzahlSpülungen")
        Me.txtAnzahlSpülungen.Name = "txtAnzahlSpülungen"
        Me.txtAnzahlSpülungen.ReadOnly = True
        '
        'Label13
        '
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.Name = "Label13"
        '
        'txtReinigungszähler
        '
        resources.ApplyResources(Me.txtReinigungszähler, "txtReinigungszähler")
        Me.txtReinigungszähler.Name = "txtReinigungszähler"
        Me.txtReinigungszähler.ReadOnly = True
        '
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.Name = "Label12"
        '
        'txtWatchdog
        '
        resources.ApplyResources(Me.txtWatchdog, "txtWatchdog")
        Me.txtWatchdog.Name = "txtWatchdog"
        Me.txtWatchdog.ReadOnly = True
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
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
        'lblVariante
        '
        resources.ApplyResources(Me.lblVariante, "lblVariante")
        Me.lblVariante.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblVariante.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblVariante.ForeColor = System.Drawing.Color.White
        Me.lblVariante.Name = "lblVariante"
        '
        'InfoCis500
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.lblVariante)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.fraAllgemein)
        Me.Name = "InfoCis500"
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraAllgemein.ResumeLayout(False)
        Me.fraAllgemein.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtTestverkäufe As System.Windows.Forms.TextBox
    Friend WithEvents txtFreiverkäufe As System.Windows.Forms.TextBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents fraAllgemein As System.Windows.Forms.GroupBox
    Friend WithEvents txtGesamtverkäufe As System.Windows.Forms.TextBox
    Friend WithEvents Label93 As System.Windows.Forms.Label
    Friend WithEvents txtNachkommastellen As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtVersion As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtAutomatentyp As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtBetriebsstundenzähler As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents txtDatenwiederherstellungszähler As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtAnzahlSpülungen As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtReinigungszähler As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtWatchdog As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents PrintPreviewDialog1 As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents lblVariante As System.Windows.Forms.Label
End Class
