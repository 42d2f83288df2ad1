<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class StatistikAnzeige
    Inherits System.Windows.Forms.UserControl

#Region " Windows Form Designer generierter Code "

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer. 
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(StatistikAnzeige))
        Me.txtAnzeige = New System.Windows.Forms.TextBox
        Me.lblText = New System.Windows.Forms.Label
        Me.lblEinheit = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'txtAnzeige
        '
        resources.ApplyResources(Me.txtAnzeige, "txtAnzeige")
        Me.txtAnzeige.BackColor = System.Drawing.Color.White
        Me.txtAnzeige.Name = "txtAnzeige"
        Me.txtAnzeige.ReadOnly = True
        '
        'lblText
        '
        resources.ApplyResources(Me.lblText, "lblText")
        Me.lblText.BackColor = System.Drawing.Color.Transparent
        Me.lblText.Name = "lblText"
        '
        'lblEinheit
        '
        resources.ApplyResources(Me.lblEinheit, "lblEinheit")
        Me.lblEinheit.BackColor = System.Drawing.Color.Transparent
        Me.lblEinheit.Name = "lblEinheit"
        '
        'StatistikAnzeige
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.lblEinheit)
        Me.Controls.Add(Me.txtAnzeige)
        Me.Controls.Add(Me.lblText)
        Me.Name = "StatistikAnzeige"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblText As System.Windows.Forms.Label
    Friend WithEvents lblEinheit As System.Windows.Forms.Label
    Friend WithEvents txtAnzeige As System.Windows.Forms.TextBox

#End Region

End Class
