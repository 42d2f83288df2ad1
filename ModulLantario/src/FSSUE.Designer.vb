Partial Class FSSUE

    Friend WithEvents Wahlzuordnung As System.Windows.Forms.TabPage
    Friend WithEvents Installation As System.Windows.Forms.TabPage
    Friend WithEvents TabControl2 As System.Windows.Forms.TabControl
    Friend WithEvents AutomatenspezifischAutomat As System.Windows.Forms.TabPage
    Friend WithEvents AllgemeinAutomat As System.Windows.Forms.TabPage
    Friend WithEvents SperrzeitenAutomat As System.Windows.Forms.TabPage
    Friend WithEvents ZuordnungFSSUE1 As ModulLantario.ZuordnungFSSUE
    Friend WithEvents AutomatenspezifischFSSUE1 As ModulLantario.AutomatenspezifischFSSUE
    Friend WithEvents Allgemein1 As ModulLantario.Allgemein
    Friend WithEvents Sperrzeiten1 As ModulLantario.Sperrzeiten

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FSSUE))
        Me.Wahlzuordnung = New System.Windows.Forms.TabPage
        Me.ZuordnungFSSUE1 = New ModulLantario.ZuordnungFSSUE
        Me.Installation = New System.Windows.Forms.TabPage
        Me.TabControl2 = New System.Windows.Forms.TabControl
        Me.AutomatenspezifischAutomat = New System.Windows.Forms.TabPage
        Me.AutomatenspezifischFSSUE1 = New ModulLantario.AutomatenspezifischFSSUE
        Me.AllgemeinAutomat = New System.Windows.Forms.TabPage
        Me.Allgemein1 = New ModulLantario.Allgemein
        Me.SperrzeitenAutomat = New System.Windows.Forms.TabPage
        Me.Sperrzeiten1 = New ModulLantario.Sperrzeiten
        Me.tabControl1.SuspendLayout()
        Me.Wahlzuordnung.SuspendLayout()
        Me.Installation.SuspendLayout()
        Me.TabControl2.SuspendLayout()
        Me.AutomatenspezifischAutomat.SuspendLayout()
        Me.AllgemeinAutomat.SuspendLayout()
        Me.SperrzeitenAutomat.SuspendLayout()
        Me.SuspendLayout()
        '
        'tabControl1
        '
        Me.tabControl1.Controls.Add(Me.Wahlzuordnung)
        Me.tabControl1.Controls.Add(Me.Installation)
        Me.tabControl1.Controls.SetChildIndex(Me.Installation, 0)
        Me.tabControl1.Controls.SetChildIndex(Me.Wahlzuordnung, 0)
        Me.tabControl1.Controls.SetChildIndex(Me.PgMonitor, 0)
        '
        'Wahlzuordnung
        '
        resources.ApplyResources(Me.Wahlzuordnung, "Wahlzuordnung")
        Me.Wahlzuordnung.Controls.Add(Me.ZuordnungFSSUE1)
        Me.Wahlzuordnung.Name = "Wahlzuordnung"
        '
        'ZuordnungFSSUE1
        '
        resources.ApplyResources(Me.ZuordnungFSSUE1, "ZuordnungFSSUE1")
        Me.ZuordnungFSSUE1.Name = "ZuordnungFSSUE1"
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
        Me.AutomatenspezifischAutomat.Controls.Add(Me.AutomatenspezifischFSSUE1)
        Me.AutomatenspezifischAutomat.Name = "AutomatenspezifischAutomat"
        '
        'AutomatenspezifischFSSUE1
        '
        resources.ApplyResources(Me.AutomatenspezifischFSSUE1, "AutomatenspezifischFSSUE1")
        Me.AutomatenspezifischFSSUE1.Name = "AutomatenspezifischFSSUE1"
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
        'FSSUE
        '
        resources.ApplyResources(Me, "$this")
        Me.Name = "FSSUE"
        Me.tabControl1.ResumeLayout(False)
        Me.Wahlzuordnung.ResumeLayout(False)
        Me.Installation.ResumeLayout(False)
        Me.TabControl2.ResumeLayout(False)
        Me.AutomatenspezifischAutomat.ResumeLayout(False)
        Me.AllgemeinAutomat.ResumeLayout(False)
        Me.SperrzeitenAutomat.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
