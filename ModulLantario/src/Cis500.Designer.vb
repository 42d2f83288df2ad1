Partial Class Cis500

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
            If (NeuerStart.Visible = True) Then
                NeuerStart.Close()
            End If
        End If
        MyBase.Dispose(disposing)

    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Wahlzuordnung As System.Windows.Forms.TabPage
    Friend WithEvents Dosierung As System.Windows.Forms.TabPage
    Friend WithEvents Installation As System.Windows.Forms.TabPage
    Friend WithEvents Info As System.Windows.Forms.TabPage
    Friend WithEvents InfoCis5001 As ModulLantario.InfoCis500
    Friend WithEvents TabControl2 As System.Windows.Forms.TabControl
    Friend WithEvents AutomatenspezifischCis5001 As ModulLantario.AutomatenspezifischCis500
    Friend WithEvents Allgemein1 As ModulLantario.Allgemein
    Friend WithEvents Sperrzeiten1 As ModulLantario.Sperrzeiten
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents AutomatenspezifischAutomat As System.Windows.Forms.TabPage
    Friend WithEvents AllgemeinAutomat As System.Windows.Forms.TabPage
    Friend WithEvents SperrzeitenAutomat As System.Windows.Forms.TabPage
    Friend WithEvents RezeptID As System.Windows.Forms.TabPage
    Friend WithEvents RezeptID1 As ModulLantario.RezeptID
    Friend WithEvents Zuordnung_dratera1 As ModulLantario.zuordnung_dratera
    Friend WithEvents Zuordnung_BaristaUno1 As ModulLantario.Zuordnung_BaristaUno
    Friend WithEvents ZuordnungCis500_14Wahlen1 As ModulLantario.ZuordnungCis500_14Wahlen
    Friend WithEvents DosierungHeiss1 As ModulLantario.DosierungHeiss
    Friend WithEvents ZuordnungCis500_21Wahlen1 As ModulLantario.ZuordnungCis500_21Wahlen
    Friend WithEvents ZuordnungHG1 As ModulLantario.ZuordnungHG

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Cis500))
        Me.Wahlzuordnung = New System.Windows.Forms.TabPage
        Me.ZuordnungCis500_21Wahlen1 = New ModulLantario.ZuordnungCis500_21Wahlen
        Me.Zuordnung_BaristaUno1 = New ModulLantario.Zuordnung_BaristaUno
        Me.Zuordnung_dratera1 = New ModulLantario.zuordnung_dratera
        Me.ZuordnungCis500_14Wahlen1 = New ModulLantario.ZuordnungCis500_14Wahlen
        Me.ZuordnungHG1 = New ModulLantario.ZuordnungHG
        Me.Dosierung = New System.Windows.Forms.TabPage
        Me.DosierungHeiss1 = New ModulLantario.DosierungHeiss
        Me.Installation = New System.Windows.Forms.TabPage
        Me.TabControl2 = New System.Windows.Forms.TabControl
        Me.AutomatenspezifischAutomat = New System.Windows.Forms.TabPage
        Me.AutomatenspezifischCis5001 = New ModulLantario.AutomatenspezifischCis500
        Me.AllgemeinAutomat = New System.Windows.Forms.TabPage
        Me.Allgemein1 = New ModulLantario.Allgemein
        Me.SperrzeitenAutomat = New System.Windows.Forms.TabPage
        Me.Sperrzeiten1 = New ModulLantario.Sperrzeiten
        Me.RezeptID = New System.Windows.Forms.TabPage
        Me.RezeptID1 = New ModulLantario.RezeptID
        Me.Info = New System.Windows.Forms.TabPage
        Me.InfoCis5001 = New ModulLantario.InfoCis500
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.tabControl1.SuspendLayout()
        CType(Me.dataGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PgMonitor.SuspendLayout()
        CType(Me.TransmittingBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Wahlzuordnung.SuspendLayout()
        Me.Dosierung.SuspendLayout()
        Me.Installation.SuspendLayout()
        Me.TabControl2.SuspendLayout()
        Me.AutomatenspezifischAutomat.SuspendLayout()
        Me.AllgemeinAutomat.SuspendLayout()
        Me.SperrzeitenAutomat.SuspendLayout()
        Me.RezeptID.SuspendLayout()
        Me.Info.SuspendLayout()
        Me.SuspendLayout()
        '
        'tabControl1
        '
        Me.tabControl1.Controls.Add(Me.Wahlzuordnung)
        Me.tabControl1.Controls.Add(Me.Dosierung)
        Me.tabControl1.Controls.Add(Me.Installation)
        Me.tabControl1.Controls.Add(Me.Info)
        resources.ApplyResources(Me.tabControl1, "tabControl1")
        Me.tabControl1.Controls.SetChildIndex(Me.Info, 0)
        Me.tabControl1.Controls.SetChildIndex(Me.Installation, 0)
        Me.tabControl1.Controls.SetChildIndex(Me.Dosierung, 0)
        Me.tabControl1.Controls.SetChildIndex(Me.Wahlzuordnung, 0)
        Me.tabControl1.Controls.SetChildIndex(Me.PgMonitor, 0)
        '
        'richTextBox1
        '
        resources.ApplyResources(Me.RichTextBox1, "richTextBox1")
        '
        'richTextBox2
        '
        resources.ApplyResources(Me.RichTextBox2, "richTextBox2")
        '
        'dataGrid1
        '
        resources.ApplyResources(Me.dataGrid1, "dataGrid1")
        '
        'statusBar1
        '
        resources.ApplyResources(Me.StatusBar1, "statusBar1")
        '
        'PgMonitor
        '
        resources.ApplyResources(Me.PgMonitor, "PgMonitor")
        '
        'TransmittingBox
        '
        resources.ApplyResources(Me.TransmittingBox, "TransmittingBox")
        '
        'Wahlzuordnung
        '
        resources.ApplyResources(Me.Wahlzuordnung, "Wahlzuordnung")
        Me.Wahlzuordnung.Controls.Add(Me.ZuordnungCis500_21Wahlen1)
        Me.Wahlzuordnung.Controls.Add(Me.Zuordnung_BaristaUno1)
        Me.Wahlzuordnung.Controls.Add(Me.Zuordnung_dratera1)
        Me.Wahlzuordnung.Controls.Add(Me.ZuordnungCis500_14Wahlen1)
        Me.Wahlzuordnung.Controls.Add(Me.ZuordnungHG1)
        Me.Wahlzuordnung.Name = "Wahlzuordnung"
        '
        'ZuordnungCis500_21Wahlen1
        '
        Me.ZuordnungCis500_21Wahlen1.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.ZuordnungCis500_21Wahlen1, "ZuordnungCis500_21Wahlen1")
        Me.ZuordnungCis500_21Wahlen1.Name = "ZuordnungCis500_21Wahlen1"
        '
        'Zuordnung_BaristaUno1
        '
        Me.Zuordnung_BaristaUno1.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.Zuordnung_BaristaUno1, "Zuordnung_BaristaUno1")
        Me.Zuordnung_BaristaUno1.Name = "Zuordnung_BaristaUno1"
        '
        'Zuordnung_dratera1
        '
        Me.Zuordnung_dratera1.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.Zuordnung_dratera1, "Zuordnung_dratera1")
        Me.Zuordnung_dratera1.Name = "Zuordnung_dratera1"
        '
        'ZuordnungCis500_14Wahlen1
        '
        Me.ZuordnungCis500_14Wahlen1.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.ZuordnungCis500_14Wahlen1, "ZuordnungCis500_14Wahlen1")
        Me.ZuordnungCis500_14Wahlen1.Name = "ZuordnungCis500_14Wahlen1"
        '
        'ZuordnungHG1
        '
        Me.ZuordnungHG1.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.ZuordnungHG1, "ZuordnungHG1")
        Me.ZuordnungHG1.Name = "ZuordnungHG1"
        '
        'Dosierung
        '
        resources.ApplyResources(Me.Dosierung, "Dosierung")
        Me.Dosierung.Controls.Add(Me.DosierungHeiss1)
        Me.Dosierung.Name = "Dosierung"
        '
        'DosierungHeiss1
        '
        Me.DosierungHeiss1.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.DosierungHeiss1, "DosierungHeiss1")
        Me.DosierungHeiss1.Name = "DosierungHeiss1"
        '
        'Installation
        '
        Me.Installation.Controls.Add(Me.TabControl2)
        resources.ApplyResources(Me.Installation, "Installation")
        Me.Installation.Name = "Installation"
        '
        'TabControl2
        '
        resources.ApplyResources(Me.TabControl2, "TabControl2")
        Me.TabControl2.Controls.Add(Me.AutomatenspezifischAutomat)
        Me.TabControl2.Controls.Add(Me.AllgemeinAutomat)
        Me.TabControl2.Controls.Add(Me.SperrzeitenAutomat)
        Me.TabControl2.Controls.Add(Me.RezeptID)
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.SelectedIndex = 0
        '
        'AutomatenspezifischAutomat
        '
        resources.ApplyResources(Me.AutomatenspezifischAutomat, "AutomatenspezifischAutomat")
        Me.AutomatenspezifischAutomat.Controls.Add(Me.AutomatenspezifischCis5001)
        Me.AutomatenspezifischAutomat.Name = "AutomatenspezifischAutomat"
        '
        'AutomatenspezifischCis5001
        '
        resources.ApplyResources(Me.AutomatenspezifischCis5001, "AutomatenspezifischCis5001")
        Me.AutomatenspezifischCis5001.Cursor = System.Windows.Forms.Cursors.Default
        Me.AutomatenspezifischCis5001.Name = "AutomatenspezifischCis5001"
        '
        'AllgemeinAutomat
        '
        resources.ApplyResources(Me.AllgemeinAutomat, "AllgemeinAutomat")
        Me.AllgemeinAutomat.Controls.Add(Me.Allgemein1)
        Me.AllgemeinAutomat.Name = "AllgemeinAutomat"
        '
        'Allgemein1
        '
        Me.Allgemein1.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.Allgemein1, "Allgemein1")
        Me.Allgemein1.Name = "Allgemein1"
        '
        'SperrzeitenAutomat
        '
        Me.SperrzeitenAutomat.Controls.Add(Me.Sperrzeiten1)
        resources.ApplyResources(Me.SperrzeitenAutomat, "SperrzeitenAutomat")
        Me.SperrzeitenAutomat.Name = "SperrzeitenAutomat"
        '
        'Sperrzeiten1
        '
        resources.ApplyResources(Me.Sperrzeiten1, "Sperrzeiten1")
        Me.Sperrzeiten1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Sperrzeiten1.Name = "Sperrzeiten1"
        '
        'RezeptID
        '
        Me.RezeptID.Controls.Add(Me.RezeptID1)
        resources.ApplyResources(Me.RezeptID, "RezeptID")
        Me.RezeptID.Name = "RezeptID"
        '
        'RezeptID1
        '
        resources.ApplyResources(Me.RezeptID1, "RezeptID1")
        Me.RezeptID1.Name = "RezeptID1"
        '
        'Info
        '
        Me.Info.Controls.Add(Me.InfoCis5001)
        resources.ApplyResources(Me.Info, "Info")
        Me.Info.Name = "Info"
        '
        'InfoCis5001
        '
        Me.InfoCis5001.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.InfoCis5001, "InfoCis5001")
        Me.InfoCis5001.Name = "InfoCis5001"
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.DefaultExt = "xls"
        resources.ApplyResources(Me.SaveFileDialog1, "SaveFileDialog1")
        '
        'Cis500
        '
        resources.ApplyResources(Me, "$this")
        Me.Name = "Cis500"
        Me.WindowState = System.Windows.Forms.FormWindowState.Normal
        Me.tabControl1.ResumeLayout(False)
        CType(Me.dataGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PgMonitor.ResumeLayout(False)
        CType(Me.TransmittingBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Wahlzuordnung.ResumeLayout(False)
        Me.Dosierung.ResumeLayout(False)
        Me.Installation.ResumeLayout(False)
        Me.TabControl2.ResumeLayout(False)
        Me.AutomatenspezifischAutomat.ResumeLayout(False)
        Me.AllgemeinAutomat.ResumeLayout(False)
        Me.SperrzeitenAutomat.ResumeLayout(False)
        Me.RezeptID.ResumeLayout(False)
        Me.Info.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
