<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AnwahlTouch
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
        Me.txtAnwahl = New System.Windows.Forms.TextBox()
        Me.Wahleinstellung1 = New ModulLantario.Wahleinstellung()
        Me.Preisanzeige1 = New ModulLantario.Preisanzeige()
        Me.SuspendLayout()
        '
        'txtAnwahl
        '
        Me.txtAnwahl.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtAnwahl.BackColor = System.Drawing.SystemColors.ControlLight
        Me.txtAnwahl.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtAnwahl.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAnwahl.Location = New System.Drawing.Point(14, 102)
        Me.txtAnwahl.Name = "txtAnwahl"
        Me.txtAnwahl.Size = New System.Drawing.Size(190, 19)
        Me.txtAnwahl.TabIndex = 0
        '
        'Wahleinstellung1
        '
        Me.Wahleinstellung1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Wahleinstellung1.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Wahleinstellung1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Wahleinstellung1.CheckState = 0S
        Me.Wahleinstellung1.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Wahleinstellung1.Enabled = False
        Me.Wahleinstellung1.EvaState = ModulLantario.Wahleinstellung.newEvaState.Eva5_0
        Me.Wahleinstellung1.Location = New System.Drawing.Point(5, 55)
        Me.Wahleinstellung1.Name = "Wahleinstellung1"
        Me.Wahleinstellung1.ShowState = ModulLantario.Wahleinstellung.Ausrichtung.vertikal_normal
        Me.Wahleinstellung1.Size = New System.Drawing.Size(212, 75)
        Me.Wahleinstellung1.TabIndex = 2
        '
        'Preisanzeige1
        '
        Me.Preisanzeige1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Preisanzeige1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Preisanzeige1.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Preisanzeige1.DecimalPlaces = 0
        Me.Preisanzeige1.FontWährung = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Preisanzeige1.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        Me.Preisanzeige1.Location = New System.Drawing.Point(5, 100)
        Me.Preisanzeige1.Name = "Preisanzeige1"
        Me.Preisanzeige1.PreisText = "0"
        Me.Preisanzeige1.Size = New System.Drawing.Size(212, 25)
        Me.Preisanzeige1.TabIndex = 1
        Me.Preisanzeige1.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.Preisanzeige1.Währung = "€"
        '
        'AnwahlTouch
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Controls.Add(Me.Wahleinstellung1)
        Me.Controls.Add(Me.Preisanzeige1)
        Me.Controls.Add(Me.txtAnwahl)
        Me.Name = "AnwahlTouch"
        Me.Size = New System.Drawing.Size(222, 139)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents txtAnwahl As System.Windows.Forms.TextBox
    Public WithEvents Preisanzeige1 As ModulLantario.Preisanzeige
    Public WithEvents Wahleinstellung1 As ModulLantario.Wahleinstellung

End Class
