<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Anwahl_Touch
    Inherits System.Windows.Forms.UserControl

    'UserControl überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.pnlWahlen = New System.Windows.Forms.Panel
        Me.optWahlen = New System.Windows.Forms.RadioButton
        Me.optZuwahlen = New System.Windows.Forms.RadioButton
        Me.pnlZuwahlen = New System.Windows.Forms.Panel
        Me.optEspresso = New System.Windows.Forms.RadioButton
        Me.pnlEspresso = New System.Windows.Forms.Panel
        Me.pnlBedienung = New System.Windows.Forms.Panel
        Me.cmdSieDesigner = New System.Windows.Forms.Button
        Me.pnlBedienung.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlWahlen
        '
        Me.pnlWahlen.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlWahlen.Location = New System.Drawing.Point(0, 0)
        Me.pnlWahlen.Name = "pnlWahlen"
        Me.pnlWahlen.Size = New System.Drawing.Size(480, 800)
        Me.pnlWahlen.TabIndex = 0
        '
        'optWahlen
        '
        Me.optWahlen.AutoSize = True
        Me.optWahlen.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optWahlen.ForeColor = System.Drawing.Color.White
        Me.optWahlen.Location = New System.Drawing.Point(12, 5)
        Me.optWahlen.Name = "optWahlen"
        Me.optWahlen.Size = New System.Drawing.Size(78, 20)
        Me.optWahlen.TabIndex = 1
        Me.optWahlen.TabStop = True
        Me.optWahlen.Text = "Wahlen"
        Me.optWahlen.UseVisualStyleBackColor = True
        '
        'optZuwahlen
        '
        Me.optZuwahlen.AutoSize = True
        Me.optZuwahlen.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.optZuwahlen.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optZuwahlen.ForeColor = System.Drawing.Color.White
        Me.optZuwahlen.Location = New System.Drawing.Point(118, 5)
        Me.optZuwahlen.Name = "optZuwahlen"
        Me.optZuwahlen.Size = New System.Drawing.Size(91, 20)
        Me.optZuwahlen.TabIndex = 2
        Me.optZuwahlen.TabStop = True
        Me.optZuwahlen.Text = "Zuwahlen"
        Me.optZuwahlen.UseVisualStyleBackColor = False
        '
        'pnlZuwahlen
        '
        Me.pnlZuwahlen.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlZuwahlen.Location = New System.Drawing.Point(0, 0)
        Me.pnlZuwahlen.Name = "pnlZuwahlen"
        Me.pnlZuwahlen.Size = New System.Drawing.Size(480, 800)
        Me.pnlZuwahlen.TabIndex = 1
        '
        'optEspresso
        '
        Me.optEspresso.AutoSize = True
        Me.optEspresso.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optEspresso.ForeColor = System.Drawing.Color.White
        Me.optEspresso.Location = New System.Drawing.Point(243, 5)
        Me.optEspresso.Name = "optEspresso"
        Me.optEspresso.Size = New System.Drawing.Size(87, 20)
        Me.optEspresso.TabIndex = 3
        Me.optEspresso.TabStop = True
        Me.optEspresso.Text = "Espressi"
        Me.optEspresso.UseVisualStyleBackColor = True
        '
        'pnlEspresso
        '
        Me.pnlEspresso.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlEspresso.Location = New System.Drawing.Point(0, 0)
        Me.pnlEspresso.Name = "pnlEspresso"
        Me.pnlEspresso.Size = New System.Drawing.Size(480, 800)
        Me.pnlEspresso.TabIndex = 4
        '
        'pnlBedienung
        '
        Me.pnlBedienung.BackColor = System.Drawing.Color.Black
        Me.pnlBedienung.Controls.Add(Me.pnlEspresso)
        Me.pnlBedienung.Controls.Add(Me.pnlZuwahlen)
        Me.pnlBedienung.Controls.Add(Me.pnlWahlen)
        Me.pnlBedienung.Location = New System.Drawing.Point(0, 60)
        Me.pnlBedienung.Name = "pnlBedienung"
        Me.pnlBedienung.Size = New System.Drawing.Size(480, 800)
        Me.pnlBedienung.TabIndex = 5
        '
        'cmdSieDesigner
        '
        Me.cmdSieDesigner.ForeColor = System.Drawing.Color.Maroon
        Me.cmdSieDesigner.Location = New System.Drawing.Point(85, 30)
        Me.cmdSieDesigner.Name = "cmdSieDesigner"
        Me.cmdSieDesigner.Size = New System.Drawing.Size(158, 25)
        Me.cmdSieDesigner.TabIndex = 6
        Me.cmdSieDesigner.Text = "SiDesigner starten"
        Me.cmdSieDesigner.UseVisualStyleBackColor = True
        '
        'Anwahl_Touch
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Controls.Add(Me.cmdSieDesigner)
        Me.Controls.Add(Me.pnlBedienung)
        Me.Controls.Add(Me.optEspresso)
        Me.Controls.Add(Me.optZuwahlen)
        Me.Controls.Add(Me.optWahlen)
        Me.Name = "Anwahl_Touch"
        Me.Size = New System.Drawing.Size(480, 860)
        Me.pnlBedienung.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnlWahlen As System.Windows.Forms.Panel
    Friend WithEvents optWahlen As System.Windows.Forms.RadioButton
    Friend WithEvents optZuwahlen As System.Windows.Forms.RadioButton
    Friend WithEvents pnlZuwahlen As System.Windows.Forms.Panel
    Friend WithEvents optEspresso As System.Windows.Forms.RadioButton
    Friend WithEvents pnlEspresso As System.Windows.Forms.Panel
    Friend WithEvents pnlBedienung As System.Windows.Forms.Panel
    Friend WithEvents cmdSieDesigner As System.Windows.Forms.Button
    Friend WithEvents newAnwahl As ModulLantario.AnwahlTouch
    Friend WithEvents newZuckerstep As ModulLantario.AnwahlTouch
    Friend WithEvents newWeiserstep As ModulLantario.AnwahlTouch
    Friend WithEvents newEigeneTasse As ModulLantario.AnwahlTouch
    Friend WithEvents Weitere As ModulLantario.AnwahlTouch
End Class
