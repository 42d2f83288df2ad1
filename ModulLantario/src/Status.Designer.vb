Partial Class Status
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang der Basisklasse
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents prgStatus As System.Windows.Forms.ProgressBar


    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Status))
        Me.prgStatus = New System.Windows.Forms.ProgressBar
        Me.SuspendLayout()
        '
        'prgStatus
        '
        Me.prgStatus.AccessibleDescription = resources.GetString("prgStatus.AccessibleDescription")
        Me.prgStatus.AccessibleName = resources.GetString("prgStatus.AccessibleName")
        Me.prgStatus.Anchor = CType(resources.GetObject("prgStatus.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.prgStatus.BackgroundImage = CType(resources.GetObject("prgStatus.BackgroundImage"), System.Drawing.Image)
        Me.prgStatus.Dock = CType(resources.GetObject("prgStatus.Dock"), System.Windows.Forms.DockStyle)
        Me.prgStatus.Enabled = CType(resources.GetObject("prgStatus.Enabled"), Boolean)
        Me.prgStatus.Font = CType(resources.GetObject("prgStatus.Font"), System.Drawing.Font)
        Me.prgStatus.ImeMode = CType(resources.GetObject("prgStatus.ImeMode"), System.Windows.Forms.ImeMode)
        Me.prgStatus.Location = CType(resources.GetObject("prgStatus.Location"), System.Drawing.Point)
        Me.prgStatus.Name = "prgStatus"
        Me.prgStatus.RightToLeft = CType(resources.GetObject("prgStatus.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.prgStatus.Size = CType(resources.GetObject("prgStatus.Size"), System.Drawing.Size)
        Me.prgStatus.TabIndex = CType(resources.GetObject("prgStatus.TabIndex"), Integer)
        Me.prgStatus.Text = resources.GetString("prgStatus.Text")
        Me.prgStatus.Visible = CType(resources.GetObject("prgStatus.Visible"), Boolean)
        '
        'Status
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
        Me.Controls.Add(Me.prgStatus)
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        Me.Enabled = CType(resources.GetObject("$this.Enabled"), Boolean)
        Me.Font = CType(resources.GetObject("$this.Font"), System.Drawing.Font)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.ImeMode = CType(resources.GetObject("$this.ImeMode"), System.Windows.Forms.ImeMode)
        Me.Location = CType(resources.GetObject("$this.Location"), System.Drawing.Point)
        Me.MaximizeBox = False
        Me.MaximumSize = CType(resources.GetObject("$this.MaximumSize"), System.Drawing.Size)
        Me.MinimizeBox = False
        Me.MinimumSize = CType(resources.GetObject("$this.MinimumSize"), System.Drawing.Size)
        Me.Name = "Status"
        Me.RightToLeft = CType(resources.GetObject("$this.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.StartPosition = CType(resources.GetObject("$this.StartPosition"), System.Windows.Forms.FormStartPosition)
        Me.Text = resources.GetString("$this.Text")
        Me.ResumeLayout(False)

    End Sub

End Class
