Partial Class Provider
    Inherits System.Windows.Forms.UserControl

    'UserControl überschreibt Dispose, um die Komponentenliste zu bereinigen.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.fraProvider = New System.Windows.Forms.GroupBox
        Me.optProvider3 = New System.Windows.Forms.RadioButton
        Me.optProvider2 = New System.Windows.Forms.RadioButton
        Me.optProvider1 = New System.Windows.Forms.RadioButton
        Me.fraProvider.SuspendLayout()
        Me.SuspendLayout()
        '
        'fraProvider
        '
        Me.fraProvider.Controls.Add(Me.optProvider3)
        Me.fraProvider.Controls.Add(Me.optProvider2)
        Me.fraProvider.Controls.Add(Me.optProvider1)
        Me.fraProvider.Location = New System.Drawing.Point(0, 0)
        Me.fraProvider.Name = "fraProvider"
        Me.fraProvider.Size = New System.Drawing.Size(368, 40)
        Me.fraProvider.TabIndex = 1
        Me.fraProvider.TabStop = False
        Me.fraProvider.Text = "Provider:"
        '
        'optProvider3
        '
        Me.optProvider3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.optProvider3.Location = New System.Drawing.Point(248, 16)
        Me.optProvider3.Name = "optProvider3"
        Me.optProvider3.Size = New System.Drawing.Size(116, 20)
        Me.optProvider3.TabIndex = 3
        Me.optProvider3.Text = "Provider3"
        '
        'optProvider2
        '
        Me.optProvider2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.optProvider2.Location = New System.Drawing.Point(128, 16)
        Me.optProvider2.Name = "optProvider2"
        Me.optProvider2.Size = New System.Drawing.Size(116, 20)
        Me.optProvider2.TabIndex = 2
        Me.optProvider2.Text = "Provider2"
        '
        'optProvider1
        '
        Me.optProvider1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.optProvider1.Location = New System.Drawing.Point(8, 16)
        Me.optProvider1.Name = "optProvider1"
        Me.optProvider1.Size = New System.Drawing.Size(116, 20)
        Me.optProvider1.TabIndex = 1
        Me.optProvider1.Text = "Provider1"
        '
        'Provider
        '
        Me.Controls.Add(Me.fraProvider)
        Me.Name = "Provider"
        Me.Size = New System.Drawing.Size(372, 44)
        Me.fraProvider.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents fraProvider As System.Windows.Forms.GroupBox
    Friend WithEvents optProvider3 As System.Windows.Forms.RadioButton
    Friend WithEvents optProvider2 As System.Windows.Forms.RadioButton
    Friend WithEvents optProvider1 As System.Windows.Forms.RadioButton

End Class
