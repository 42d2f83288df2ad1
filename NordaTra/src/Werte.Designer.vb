<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Werte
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

    Friend WithEvents lblBezeichnung As System.Windows.Forms.Label
    Friend WithEvents dupWert As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblAnhang As System.Windows.Forms.Label
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Werte))
        Me.lblBezeichnung = New System.Windows.Forms.Label
        Me.dupWert = New System.Windows.Forms.NumericUpDown
        Me.lblAnhang = New System.Windows.Forms.Label
        Me.cmdOK = New System.Windows.Forms.Button
        CType(Me.dupWert, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblBezeichnung
        '
        Me.lblBezeichnung.Location = New System.Drawing.Point(8, 8)
        Me.lblBezeichnung.Name = "lblBezeichnung"
        Me.lblBezeichnung.Size = New System.Drawing.Size(100, 20)
        Me.lblBezeichnung.TabIndex = 0
        Me.lblBezeichnung.Text = "Label1"
        Me.lblBezeichnung.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dupWert
        '
        Me.dupWert.Location = New System.Drawing.Point(112, 8)
        Me.dupWert.Name = "dupWert"
        Me.dupWert.Size = New System.Drawing.Size(72, 20)
        Me.dupWert.TabIndex = 1
        Me.dupWert.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblAnhang
        '
        Me.lblAnhang.Location = New System.Drawing.Point(188, 8)
        Me.lblAnhang.Name = "lblAnhang"
        Me.lblAnhang.Size = New System.Drawing.Size(46, 20)
        Me.lblAnhang.TabIndex = 2
        Me.lblAnhang.Text = "Label1"
        Me.lblAnhang.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdOK
        '
        Me.cmdOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.cmdOK.Location = New System.Drawing.Point(72, 36)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(88, 24)
        Me.cmdOK.TabIndex = 3
        Me.cmdOK.Text = "&OK"
        '
        'Werte
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(240, 66)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.lblAnhang)
        Me.Controls.Add(Me.dupWert)
        Me.Controls.Add(Me.lblBezeichnung)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Werte"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Werte"
        CType(Me.dupWert, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
