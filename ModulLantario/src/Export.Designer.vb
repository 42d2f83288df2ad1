<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Export
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents cmdOk As System.Windows.Forms.Button
    Friend WithEvents cmdAbbrechen As System.Windows.Forms.Button
    Friend WithEvents fraExport As System.Windows.Forms.GroupBox
    Friend WithEvents optAusgewähltemotorgruppe As System.Windows.Forms.RadioButton
    Friend WithEvents optAusgewähltesProdukt As System.Windows.Forms.RadioButton
    Friend WithEvents optAlleProdukte As System.Windows.Forms.RadioButton

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Export))
        Me.cmdOk = New System.Windows.Forms.Button
        Me.cmdAbbrechen = New System.Windows.Forms.Button
        Me.fraExport = New System.Windows.Forms.GroupBox
        Me.optAusgewähltemotorgruppe = New System.Windows.Forms.RadioButton
        Me.optAusgewähltesProdukt = New System.Windows.Forms.RadioButton
        Me.optAlleProdukte = New System.Windows.Forms.RadioButton
        Me.fraExport.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdOk
        '
        Me.cmdOk.AccessibleDescription = resources.GetString("cmdOk.AccessibleDescription")
        Me.cmdOk.AccessibleName = resources.GetString("cmdOk.AccessibleName")
        Me.cmdOk.Anchor = CType(resources.GetObject("cmdOk.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.cmdOk.BackgroundImage = CType(resources.GetObject("cmdOk.BackgroundImage"), System.Drawing.Image)
        Me.cmdOk.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.cmdOk.Dock = CType(resources.GetObject("cmdOk.Dock"), System.Windows.Forms.DockStyle)
        Me.cmdOk.Enabled = CType(resources.GetObject("cmdOk.Enabled"), Boolean)
        Me.cmdOk.FlatStyle = CType(resources.GetObject("cmdOk.FlatStyle"), System.Windows.Forms.FlatStyle)
        Me.cmdOk.Font = CType(resources.GetObject("cmdOk.Font"), System.Drawing.Font)
        Me.cmdOk.Image = CType(resources.GetObject("cmdOk.Image"), System.Drawing.Image)
        Me.cmdOk.ImageAlign = CType(resources.GetObject("cmdOk.ImageAlign"), System.Drawing.ContentAlignment)
        Me.cmdOk.ImageIndex = CType(resources.GetObject("cmdOk.ImageIndex"), Integer)
        Me.cmdOk.ImeMode = CType(resources.GetObject("cmdOk.ImeMode"), System.Windows.Forms.ImeMode)
        Me.cmdOk.Location = CType(resources.GetObject("cmdOk.Location"), System.Drawing.Point)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.RightToLeft = CType(resources.GetObject("cmdOk.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.cmdOk.Size = CType(resources.GetObject("cmdOk.Size"), System.Drawing.Size)
        Me.cmdOk.TabIndex = CType(resources.GetObject("cmdOk.TabIndex"), Integer)
        Me.cmdOk.Text = resources.GetString("cmdOk.Text")
        Me.cmdOk.TextAlign = CType(resources.GetObject("cmdOk.TextAlign"), System.Drawing.ContentAlignment)
        Me.cmdOk.Visible = CType(resources.GetObject("cmdOk.Visible"), Boolean)
        '
        'cmdAbbrechen
        '
        Me.cmdAbbrechen.AccessibleDescription = resources.GetString("cmdAbbrechen.AccessibleDescription")
        Me.cmdAbbrechen.AccessibleName = resources.GetString("cmdAbbrechen.AccessibleName")
        Me.cmdAbbrechen.Anchor = CType(resources.GetObject("cmdAbbrechen.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.cmdAbbrechen.BackgroundImage = CType(resources.GetObject("cmdAbbrechen.BackgroundImage"), System.Drawing.Image)
        Me.cmdAbbrechen.DialogResult = System.Windows.Forms.DialogResult.Abort
        Me.cmdAbbrechen.Dock = CType(resources.GetObject("cmdAbbrechen.Dock"), System.Windows.Forms.DockStyle)
        Me.cmdAbbrechen.Enabled = CType(resources.GetObject("cmdAbbrechen.Enabled"), Boolean)
        Me.cmdAbbrechen.FlatStyle = CType(resources.GetObject("cmdAbbrechen.FlatStyle"), System.Windows.Forms.FlatStyle)
        Me.cmdAbbrechen.Font = CType(resources.GetObject("cmdAbbrechen.Font"), System.Drawing.Font)
        Me.cmdAbbrechen.Image = CType(resources.GetObject("cmdAbbrechen.Image"), System.Drawing.Image)
        Me.cmdAbbrechen.ImageAlign = CType(resources.GetObject("cmdAbbrechen.ImageAlign"), System.Drawing.ContentAlignment)
        Me.cmdAbbrechen.ImageIndex = CType(resources.GetObject("cmdAbbrechen.ImageIndex"), Integer)
        Me.cmdAbbrechen.ImeMode = CType(resources.GetObject("cmdAbbrechen.ImeMode"), System.Windows.Forms.ImeMode)
        Me.cmdAbbrechen.Location = CType(resources.GetObject("cmdAbbrechen.Location"), System.Drawing.Point)
        Me.cmdAbbrechen.Name = "cmdAbbrechen"
        Me.cmdAbbrechen.RightToLeft = CType(resources.GetObject("cmdAbbrechen.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.cmdAbbrechen.Size = CType(resources.GetObject("cmdAbbrechen.Size"), System.Drawing.Size)
        Me.cmdAbbrechen.TabIndex = CType(resources.GetObject("cmdAbbrechen.TabIndex"), Integer)
        Me.cmdAbbrechen.Text = resources.GetString("cmdAbbrechen.Text")
        Me.cmdAbbrechen.TextAlign = CType(resources.GetObject("cmdAbbrechen.TextAlign"), System.Drawing.ContentAlignment)
        Me.cmdAbbrechen.Visible = CType(resources.GetObject("cmdAbbrechen.Visible"), Boolean)
        '
        'fraExport
        '
        Me.fraExport.AccessibleDescription = resources.GetString("fraExport.AccessibleDescription")
        Me.fraExport.AccessibleName = resources.GetString("fraExport.AccessibleName")
        Me.fraExport.Anchor = CType(resources.GetObject("fraExport.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.fraExport.BackgroundImage = CType(resources.GetObject("fraExport.BackgroundImage"), System.Drawing.Image)
        Me.fraExport.Controls.Add(Me.optAusgewähltemotorgruppe)
        Me.fraExport.Controls.Add(Me.optAusgewähltesProdukt)
        Me.fraExport.Controls.Add(Me.optAlleProdukte)
        Me.fraExport.Dock = CType(resources.GetObject("fraExport.Dock"), System.Windows.Forms.DockStyle)
        Me.fraExport.Enabled = CType(resources.GetObject("fraExport.Enabled"), Boolean)
        Me.fraExport.Font = CType(resources.GetObject("fraExport.Font"), System.Drawing.Font)
        Me.fraExport.ImeMode = CType(resources.GetObject("fraExport.ImeMode"), System.Windows.Forms.ImeMode)
        Me.fraExport.Location = CType(resources.GetObject("fraExport.Location"), System.Drawing.Point)
        Me.fraExport.Name = "fraExport"
        Me.fraExport.RightToLeft = CType(resources.GetObject("fraExport.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.fraExport.Size = CType(resources.GetObject("fraExport.Size"), System.Drawing.Size)
        Me.fraExport.TabIndex = CType(resources.GetObject("fraExport.TabIndex"), Integer)
        Me.fraExport.TabStop = False
        Me.fraExport.Text = resources.GetString("fraExport.Text")
        Me.fraExport.Visible = CType(resources.GetObject("fraExport.Visible"), Boolean)
        '
        'optAusgewähltemotorgruppe
        '
        Me.optAusgewähltemotorgruppe.AccessibleDescription = resources.GetString("optAusgewähltemotorgruppe.AccessibleDescription")
        Me.optAusgewähltemotorgruppe.AccessibleName = resources.GetString("optAusgewähltemotorgruppe.AccessibleName")
        Me.optAusgewähltemotorgruppe.Anchor = CType(resources.GetObject("optAusgewähltemotorgruppe.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.optAusgewähltemotorgruppe.Appearance = CType(resources.GetObject("optAusgewähltemotorgruppe.Appearance"), System.Windows.Forms.Appearance)
        Me.optAusgewähltemotorgruppe.BackgroundImage = CType(resources.GetObject("optAusgewähltemotorgruppe.BackgroundImage"), System.Drawing.Image)
        Me.optAusgewähltemotorgruppe.CheckAlign = CType(resources.GetObject("optAusgewähltemotorgruppe.CheckAlign"), System.Drawing.ContentAlignment)
        Me.optAusgewähltemotorgruppe.Dock = CType(resources.GetObject("optAusgewähltemotorgruppe.Dock"), System.Windows.Forms.DockStyle)
        Me.optAusgewähltemotorgruppe.Enabled = CType(resources.GetObject("optAusgewähltemotorgruppe.Enabled"), Boolean)
        Me.optAusgewähltemotorgruppe.FlatStyle = CType(resources.GetObject("optAusgewähltemotorgruppe.FlatStyle"), System.Windows.Forms.FlatStyle)
        Me.optAusgewähltemotorgruppe.Font = CType(resources.GetObject("optAusgewähltemotorgruppe.Font"), System.Drawing.Font)
        Me.optAusgewähltemotorgruppe.Image = CType(resources.GetObject("optAusgewähltemotorgruppe.Image"), System.Drawing.Image)
        Me.optAusgewähltemotorgruppe.ImageAlign = CType(resources.GetObject("optAusgewähltemotorgruppe.ImageAlign"), System.Drawing.ContentAlignment)
        Me.optAusgewähltemotorgruppe.ImageIndex = CType(resources.GetObject("optAusgewähltemotorgruppe.ImageIndex"), Integer)
        Me.optAusgewähltemotorgruppe.ImeMode = CType(resources.GetObject("optAusgewähltemotorgruppe.ImeMode"), System.Windows.Forms.ImeMode)
        Me.optAusgewähltemotorgruppe.Location = CType(resources.GetObject("optAusgewähltemotorgruppe.Location"), System.Drawing.Point)
        Me.optAusgewähltemotorgruppe.Name = "optAusgewähltemotorgruppe"
        Me.optAusgewähltemotorgruppe.RightToLeft = CType(resources.GetObject("optAusgewähltemotorgruppe.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.optAusgewähltemotorgruppe.Size = CType(resources.GetObject("optAusgewähltemotorgruppe.Size"), System.Drawing.Size)
        Me.optAusgewähltemotorgruppe.TabIndex = CType(resources.GetObject("optAusgewähltemotorgruppe.TabIndex"), Integer)
        Me.optAusgewähltemotorgruppe.Text = resources.GetString("optAusgewähltemotorgruppe.Text")
        Me.optAusgewähltemotorgruppe.TextAlign = CType(resources.GetObject("optAusgewähltemotorgruppe.TextAlign"), System.Drawing.ContentAlignment)
        Me.optAusgewähltemotorgruppe.Visible = CType(resources.GetObject("optAusgewähltemotorgruppe.Visible"), Boolean)
        '
        'optAusgewähltesProdukt
        '
        Me.optAusgewähltesProdukt.AccessibleDescription = resources.GetString("optAusgewähltesProdukt.AccessibleDescription")
        Me.optAusgewähltesProdukt.AccessibleName = resources.GetString("optAusgewähltesProdukt.AccessibleName")
        Me.optAusgewähltesProdukt.Anchor = CType(resources.GetObject("optAusgewähltesProdukt.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.optAusgewähltesProdukt.Appearance = CType(resources.GetObject("optAusgewähltesProdukt.Appearance"), System.Windows.Forms.Appearance)
        Me.optAusgewähltesProdukt.BackgroundImage = CType(resources.GetObject("optAusgewähltesProdukt.BackgroundImage"), System.Drawing.Image)
        Me.optAusgewähltesProdukt.CheckAlign = CType(resources.GetObject("optAusgewähltesProdukt.CheckAlign"), System.Drawing.ContentAlignment)
        Me.optAusgewähltesProdukt.Dock = CType(resources.GetObject("optAusgewähltesProdukt.Dock"), System.Windows.Forms.DockStyle)
        Me.optAusgewähltesProdukt.Enabled = CType(resources.GetObject("optAusgewähltesProdukt.Enabled"), Boolean)
        Me.optAusgewähltesProdukt.FlatStyle = CType(resources.GetObject("optAusgewähltesProdukt.FlatStyle"), System.Windows.Forms.FlatStyle)
        Me.optAusgewähltesProdukt.Font = CType(resources.GetObject("optAusgewähltesProdukt.Font"), System.Drawing.Font)
        Me.optAusgewähltesProdukt.Image = CType(resources.GetObject("optAusgewähltesProdukt.Image"), System.Drawing.Image)
        Me.optAusgewähltesProdukt.ImageAlign = CType(resources.GetObject("optAusgewähltesProdukt.ImageAlign"), System.Drawing.ContentAlignment)
        Me.optAusgewähltesProdukt.ImageIndex = CType(resources.GetObject("optAusgewähltesProdukt.ImageIndex"), Integer)
        Me.optAusgewähltesProdukt.ImeMode = CType(resources.GetObject("optAusgewähltesProdukt.ImeMode"), System.Windows.Forms.ImeMode)
        Me.optAusgewähltesProdukt.Location = CType(resources.GetObject("optAusgewähltesProdukt.Location"), System.Drawing.Point)
        Me.optAusgewähltesProdukt.Name = "optAusgewähltesProdukt"
        Me.optAusgewähltesProdukt.RightToLeft = CType(resources.GetObject("optAusgewähltesProdukt.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.optAusgewähltesProdukt.Size = CType(resources.GetObject("optAusgewähltesProdukt.Size"), System.Drawing.Size)
        Me.optAusgewähltesProdukt.TabIndex = CType(resources.GetObject("optAusgewähltesProdukt.TabIndex"), Integer)
        Me.optAusgewähltesProdukt.Text = resources.GetString("optAusgewähltesProdukt.Text")
        Me.optAusgewähltesProdukt.TextAlign = CType(resources.GetObject("optAusgewähltesProdukt.TextAlign"), System.Drawing.ContentAlignment)
        Me.optAusgewähltesProdukt.Visible = CType(resources.GetObject("optAusgewähltesProdukt.Visible"), Boolean)
        '
        'optAlleProdukte
        '
        Me.optAlleProdukte.AccessibleDescription = resources.GetString("optAlleProdukte.AccessibleDescription")
        Me.optAlleProdukte.AccessibleName = resources.GetString("optAlleProdukte.AccessibleName")
        Me.optAlleProdukte.Anchor = CType(resources.GetObject("optAlleProdukte.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.optAlleProdukte.Appearance = CType(resources.GetObject("optAlleProdukte.Appearance"), System.Windows.Forms.Appearance)
        Me.optAlleProdukte.BackgroundImage = CType(resources.GetObject("optAlleProdukte.BackgroundImage"), System.Drawing.Image)
        Me.optAlleProdukte.CheckAlign = CType(resources.GetObject("optAlleProdukte.CheckAlign"), System.Drawing.ContentAlignment)
        Me.optAlleProdukte.Checked = True
        Me.optAlleProdukte.Dock = CType(resources.GetObject("optAlleProdukte.Dock"), System.Windows.Forms.DockStyle)
        Me.optAlleProdukte.Enabled = CType(resources.GetObject("optAlleProdukte.Enabled"), Boolean)
        Me.optAlleProdukte.FlatStyle = CType(resources.GetObject("optAlleProdukte.FlatStyle"), System.Windows.Forms.FlatStyle)
        Me.optAlleProdukte.Font = CType(resources.GetObject("optAlleProdukte.Font"), System.Drawing.Font)
        Me.optAlleProdukte.Image = CType(resources.GetObject("optAlleProdukte.Image"), System.Drawing.Image)
        Me.optAlleProdukte.ImageAlign = CType(resources.GetObject("optAlleProdukte.ImageAlign"), System.Drawing.ContentAlignment)
        Me.optAlleProdukte.ImageIndex = CType(resources.GetObject("optAlleProdukte.ImageIndex"), Integer)
        Me.optAlleProdukte.ImeMode = CType(resources.GetObject("optAlleProdukte.ImeMode"), System.Windows.Forms.ImeMode)
        Me.optAlleProdukte.Location = CType(resources.GetObject("optAlleProdukte.Location"), System.Drawing.Point)
        Me.optAlleProdukte.Name = "optAlleProdukte"
        Me.optAlleProdukte.RightToLeft = CType(resources.GetObject("optAlleProdukte.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.optAlleProdukte.Size = CType(resources.GetObject("optAlleProdukte.Size"), System.Drawing.Size)
        Me.optAlleProdukte.TabIndex = CType(resources.GetObject("optAlleProdukte.TabIndex"), Integer)
        Me.optAlleProdukte.TabStop = True
        Me.optAlleProdukte.Text = resources.GetString("optAlleProdukte.Text")
        Me.optAlleProdukte.TextAlign = CType(resources.GetObject("optAlleProdukte.TextAlign"), System.Drawing.ContentAlignment)
        Me.optAlleProdukte.Visible = CType(resources.GetObject("optAlleProdukte.Visible"), Boolean)
        '
        'Export
        '
        Me.AccessibleDescription = resources.GetString("$this.AccessibleDescription")
        Me.AccessibleName = resources.GetString("$this.AccessibleName")
        Me.AutoScaleBaseSize = CType(resources.GetObject("$this.AutoScaleBaseSize"), System.Drawing.Size)
        Me.AutoScroll = CType(resources.GetObject("$this.AutoScroll"), Boolean)
        Me.AutoScrollMargin = CType(resources.GetObject("$this.AutoScrollMargin"), System.Drawing.Size)
        Me.AutoScrollMinSize = CType(resources.GetObject("$this.AutoScrollMinSize"), System.Drawing.Size)
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = CType(resources.GetObject("$this.ClientSize"), System.Drawing.Size)
        Me.ControlBox = False
        Me.Controls.Add(Me.fraExport)
        Me.Controls.Add(Me.cmdAbbrechen)
        Me.Controls.Add(Me.cmdOk)
        Me.Enabled = CType(resources.GetObject("$this.Enabled"), Boolean)
        Me.Font = CType(resources.GetObject("$this.Font"), System.Drawing.Font)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.ImeMode = CType(resources.GetObject("$this.ImeMode"), System.Windows.Forms.ImeMode)
        Me.Location = CType(resources.GetObject("$this.Location"), System.Drawing.Point)
        Me.MaximizeBox = False
        Me.MaximumSize = CType(resources.GetObject("$this.MaximumSize"), System.Drawing.Size)
        Me.MinimizeBox = False
        Me.MinimumSize = CType(resources.GetObject("$this.MinimumSize"), System.Drawing.Size)
        Me.Name = "Export"
        Me.RightToLeft = CType(resources.GetObject("$this.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.StartPosition = CType(resources.GetObject("$this.StartPosition"), System.Windows.Forms.FormStartPosition)
        Me.Text = resources.GetString("$this.Text")
        Me.fraExport.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
