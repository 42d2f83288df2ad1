Partial Public Class Labels
    Inherits System.Windows.Forms.UserControl

    'UserControl überschreibt den Löschvorgang zum Bereinigen der Komponentenliste.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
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

    Public WithEvents lblLaufzeit As System.Windows.Forms.Label
    Public WithEvents lblWartezeit As System.Windows.Forms.Label
    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    Friend WithEvents conWartezeit As System.Windows.Forms.ContextMenu
    Friend WithEvents conLaufzeit As System.Windows.Forms.ContextMenu
    Public WithEvents cmnWartezeit As System.Windows.Forms.MenuItem
    Public WithEvents cmnLaufzeit As System.Windows.Forms.MenuItem
    Public WithEvents cmnSequenz1 As System.Windows.Forms.MenuItem
    Public WithEvents cmnSequenz2 As System.Windows.Forms.MenuItem
    Public WithEvents cmnMenge As System.Windows.Forms.MenuItem
    Public WithEvents cmnDrehzahl As System.Windows.Forms.MenuItem
    Public WithEvents cmnMenge1 As System.Windows.Forms.MenuItem


    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Labels))
        Me.lblLaufzeit = New System.Windows.Forms.Label()
        Me.conLaufzeit = New System.Windows.Forms.ContextMenu()
        Me.cmnLaufzeit = New System.Windows.Forms.MenuItem()
        Me.cmnDrehzahl = New System.Windows.Forms.MenuItem()
        Me.cmnMenge = New System.Windows.Forms.MenuItem()
        Me.cmnSequenz2 = New System.Windows.Forms.MenuItem()
        Me.lblWartezeit = New System.Windows.Forms.Label()
        Me.conWartezeit = New System.Windows.Forms.ContextMenu()
        Me.cmnWartezeit = New System.Windows.Forms.MenuItem()
        Me.cmnMenge1 = New System.Windows.Forms.MenuItem()
        Me.cmnSequenz1 = New System.Windows.Forms.MenuItem()
        Me.SuspendLayout()
        '
        'lblLaufzeit
        '
        Me.lblLaufzeit.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.lblLaufzeit.BackColor = System.Drawing.Color.Blue
        Me.lblLaufzeit.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLaufzeit.ContextMenu = Me.conLaufzeit
        Me.lblLaufzeit.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLaufzeit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        resources.ApplyResources(Me.lblLaufzeit, "lblLaufzeit")
        Me.lblLaufzeit.ForeColor = System.Drawing.Color.White
        Me.lblLaufzeit.Name = "lblLaufzeit"
        '
        'conLaufzeit
        '
        Me.conLaufzeit.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.cmnLaufzeit, Me.cmnDrehzahl, Me.cmnMenge, Me.cmnSequenz2})
        '
        'cmnLaufzeit
        '
        Me.cmnLaufzeit.Index = 0
        resources.ApplyResources(Me.cmnLaufzeit, "cmnLaufzeit")
        '
        'cmnDrehzahl
        '
        Me.cmnDrehzahl.Index = 1
        resources.ApplyResources(Me.cmnDrehzahl, "cmnDrehzahl")
        '
        'cmnMenge
        '
        Me.cmnMenge.Index = 2
        resources.ApplyResources(Me.cmnMenge, "cmnMenge")
        '
        'cmnSequenz2
        '
        Me.cmnSequenz2.Index = 3
        resources.ApplyResources(Me.cmnSequenz2, "cmnSequenz2")
        '
        'lblWartezeit
        '
        Me.lblWartezeit.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.lblWartezeit.BackColor = System.Drawing.Color.White
        Me.lblWartezeit.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblWartezeit.ContextMenu = Me.conWartezeit
        Me.lblWartezeit.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblWartezeit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblWartezeit.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        resources.ApplyResources(Me.lblWartezeit, "lblWartezeit")
        Me.lblWartezeit.Name = "lblWartezeit"
        '
        'conWartezeit
        '
        Me.conWartezeit.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.cmnWartezeit, Me.cmnMenge1, Me.cmnSequenz1})
        '
        'cmnWartezeit
        '
        Me.cmnWartezeit.Index = 0
        resources.ApplyResources(Me.cmnWartezeit, "cmnWartezeit")
        '
        'cmnMenge1
        '
        Me.cmnMenge1.Index = 1
        resources.ApplyResources(Me.cmnMenge1, "cmnMenge1")
        '
        'cmnSequenz1
        '
        Me.cmnSequenz1.Index = 2
        resources.ApplyResources(Me.cmnSequenz1, "cmnSequenz1")
        '
        'Labels
        '
        Me.Controls.Add(Me.lblLaufzeit)
        Me.Controls.Add(Me.lblWartezeit)
        Me.Name = "Labels"
        resources.ApplyResources(Me, "$this")
        Me.ResumeLayout(False)

    End Sub

End Class
