Partial Class SCPL

    Friend WithEvents WahlzuordnungSC As System.Windows.Forms.TabPage
    Friend WithEvents WahlzuordnungPL As System.Windows.Forms.TabPage
    Friend WithEvents Installation As System.Windows.Forms.TabPage
    Friend WithEvents TabControl2 As System.Windows.Forms.TabControl
    Friend WithEvents AutomatenspezifischAutomat As System.Windows.Forms.TabPage
    Friend WithEvents AllgemeinAutomat As System.Windows.Forms.TabPage
    Friend WithEvents SperrzeitenAutomat As System.Windows.Forms.TabPage
    Friend WithEvents ZuordnungSC1 As ModulLantario.ZuordnungSC
    Friend WithEvents ZuordnungPL_Kombi1 As ModulLantario.ZuordnungPL_Kombi
    Friend WithEvents AutomatenspezifischPL1001 As ModulLantario.AutomatenspezifischPL100
    Friend WithEvents Allgemein1 As ModulLantario.Allgemein
    Friend WithEvents Sperrzeiten1 As ModulLantario.Sperrzeiten

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SCPL))
        Me.WahlzuordnungSC = New System.Windows.Forms.TabPage
        Me.ZuordnungSC1 = New ModulLantario.ZuordnungSC
        Me.WahlzuordnungPL = New System.Windows.Forms.TabPage
        Me.ZuordnungPL_Kombi1 = New ModulLantario.ZuordnungPL_Kombi
        Me.Installation = New System.Windows.Forms.TabPage
        Me.TabControl2 = New System.Windows.Forms.TabControl
        Me.AutomatenspezifischAutomat = New System.Windows.Forms.TabPage
        Me.AutomatenspezifischPL1001 = New ModulLantario.AutomatenspezifischPL100
        Me.AllgemeinAutomat = New System.Windows.Forms.TabPage
        Me.Allgemein1 = New ModulLantario.Allgemein
        Me.SperrzeitenAutomat = New System.Windows.Forms.TabPage
        Me.Sperrzeiten1 = New ModulLantario.Sperrzeiten
        Me.tabControl1.SuspendLayout()
        Me.WahlzuordnungSC.SuspendLayout()
        Me.WahlzuordnungPL.SuspendLayout()
        Me.Installation.SuspendLayout()
        Me.TabControl2.SuspendLayout()
        Me.AutomatenspezifischAutomat.SuspendLayout()
        Me.AllgemeinAutomat.SuspendLayout()
        Me.SperrzeitenAutomat.SuspendLayout()
        Me.SuspendLayout()
        '
        'tabControl1
        '
        Me.tabControl1.Controls.Add(Me.WahlzuordnungSC)
        Me.tabControl1.Controls.Add(Me.WahlzuordnungPL)
        Me.tabControl1.Controls.Add(Me.Installation)
        Me.tabControl1.Controls.SetChildIndex(Me.Installation, 0)
        Me.tabControl1.Controls.SetChildIndex(Me.WahlzuordnungPL, 0)
        Me.tabControl1.Controls.SetChildIndex(Me.WahlzuordnungSC, 0)
        Me.tabControl1.Controls.SetChildIndex(Me.PgMonitor, 0)
        '
        'WahlzuordnungSC
        '
        resources.ApplyResources(Me.WahlzuordnungSC, "WahlzuordnungSC")
        Me.WahlzuordnungSC.Controls.Add(Me.ZuordnungSC1)
        Me.WahlzuordnungSC.Name = "WahlzuordnungSC"
        '
        'ZuordnungSC1
        '
        resources.ApplyResources(Me.ZuordnungSC1, "ZuordnungSC1")
        Me.ZuordnungSC1.Name = "ZuordnungSC1"
        '
        'WahlzuordnungPL
        '
        resources.ApplyResources(Me.WahlzuordnungPL, "WahlzuordnungPL")
        Me.WahlzuordnungPL.Controls.Add(Me.ZuordnungPL_Kombi1)
        Me.WahlzuordnungPL.Name = "WahlzuordnungPL"
        '
        'ZuordnungPL_Kombi1
        '
        resources.ApplyResources(Me.ZuordnungPL_Kombi1, "ZuordnungPL_Kombi1")
        Me.ZuordnungPL_Kombi1.Name = "ZuordnungPL_Kombi1"
        '
        'Installation
        '
        resources.ApplyResources(Me.Installation, "Installation")
        Me.Installation.Controls.Add(Me.TabControl2)
        Me.Installation.Name = "Installation"
        '
        'TabControl2
        '
        resources.ApplyResources(Me.TabControl2, "TabControl2")
        Me.TabControl2.Controls.Add(Me.AutomatenspezifischAutomat)
        Me.TabControl2.Controls.Add(Me.AllgemeinAutomat)
        Me.TabControl2.Controls.Add(Me.SperrzeitenAutomat)
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.SelectedIndex = 0
        '
        'AutomatenspezifischAutomat
        '
        resources.ApplyResources(Me.AutomatenspezifischAutomat, "AutomatenspezifischAutomat")
        Me.AutomatenspezifischAutomat.Controls.Add(Me.AutomatenspezifischPL1001)
        Me.AutomatenspezifischAutomat.Name = "AutomatenspezifischAutomat"
        '
        'AutomatenspezifischPL1001
        '
        resources.ApplyResources(Me.AutomatenspezifischPL1001, "AutomatenspezifischPL1001")
        Me.AutomatenspezifischPL1001.Name = "AutomatenspezifischPL1001"
        '
        'AllgemeinAutomat
        '
        resources.ApplyResources(Me.AllgemeinAutomat, "AllgemeinAutomat")
        Me.AllgemeinAutomat.Controls.Add(Me.Allgemein1)
        Me.AllgemeinAutomat.Name = "AllgemeinAutomat"
        '
        'Allgemein1
        '
        resources.ApplyResources(Me.Allgemein1, "Allgemein1")
        Me.Allgemein1.Name = "Allgemein1"
        '
        'SperrzeitenAutomat
        '
        resources.ApplyResources(Me.SperrzeitenAutomat, "SperrzeitenAutomat")
        Me.SperrzeitenAutomat.Controls.Add(Me.Sperrzeiten1)
        Me.SperrzeitenAutomat.Name = "SperrzeitenAutomat"
        '
        'Sperrzeiten1
        '
        resources.ApplyResources(Me.Sperrzeiten1, "Sperrzeiten1")
        Me.Sperrzeiten1.Name = "Sperrzeiten1"
        '
        'SCPL
        '
        resources.ApplyResources(Me, "$this")
        Me.Name = "SCPL"
        Me.tabControl1.ResumeLayout(False)
        Me.WahlzuordnungSC.ResumeLayout(False)
        Me.WahlzuordnungPL.ResumeLayout(False)
        Me.Installation.ResumeLayout(False)
        Me.TabControl2.ResumeLayout(False)
        Me.AutomatenspezifischAutomat.ResumeLayout(False)
        Me.AllgemeinAutomat.ResumeLayout(False)
        Me.SperrzeitenAutomat.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
