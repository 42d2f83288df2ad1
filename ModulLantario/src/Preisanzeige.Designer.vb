<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Preisanzeige
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.dupPreis = New System.Windows.Forms.NumericUpDown
        Me.lblWährung = New System.Windows.Forms.Label
        CType(Me.dupPreis, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dupPreis
        '
        Me.dupPreis.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dupPreis.Location = New System.Drawing.Point(2, 2)
        Me.dupPreis.Maximum = New Decimal(New Integer() {200, 0, 0, 0})
        Me.dupPreis.Name = "dupPreis"
        Me.dupPreis.Size = New System.Drawing.Size(95, 20)
        Me.dupPreis.TabIndex = 49
        Me.dupPreis.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblWährung
        '
        Me.lblWährung.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblWährung.AutoSize = True
        Me.lblWährung.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold)
        Me.lblWährung.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblWährung.Location = New System.Drawing.Point(100, 3)
        Me.lblWährung.Name = "lblWährung"
        Me.lblWährung.Size = New System.Drawing.Size(17, 18)
        Me.lblWährung.TabIndex = 50
        Me.lblWährung.Text = "€"
        '
        'Preisanzeige
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Controls.Add(Me.dupPreis)
        Me.Controls.Add(Me.lblWährung)
        Me.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Name = "Preisanzeige"
        Me.Size = New System.Drawing.Size(119, 24)
        CType(Me.dupPreis, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents lblWährung As System.Windows.Forms.Label
    Friend WithEvents dupPreis As System.Windows.Forms.NumericUpDown

End Class
