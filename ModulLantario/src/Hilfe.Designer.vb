<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Hilfe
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


    Friend WithEvents optHtml As System.Windows.Forms.RadioButton
    Friend WithEvents optWin As System.Windows.Forms.RadioButton
    Friend WithEvents cmdStarten As System.Windows.Forms.Button
    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Hilfe))
        Me.optHtml = New System.Windows.Forms.RadioButton
        Me.optWin = New System.Windows.Forms.RadioButton
        Me.cmdStarten = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'optHtml
        '
        resources.ApplyResources(Me.optHtml, "optHtml")
        Me.optHtml.Name = "optHtml"
        '
        'optWin
        '
        resources.ApplyResources(Me.optWin, "optWin")
        Me.optWin.Name = "optWin"
        '
        'cmdStarten
        '
        resources.ApplyResources(Me.cmdStarten, "cmdStarten")
        Me.cmdStarten.Name = "cmdStarten"
        '
        'Hilfe
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.cmdStarten)
        Me.Controls.Add(Me.optWin)
        Me.Controls.Add(Me.optHtml)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Hilfe"
        Me.ResumeLayout(False)

    End Sub

End Class
