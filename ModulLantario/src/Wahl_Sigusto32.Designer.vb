<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Wahl_Sigusto32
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
        Me.WahlA = New System.Windows.Forms.PictureBox
        Me.WahlB = New System.Windows.Forms.PictureBox
        Me.txtWahlA = New System.Windows.Forms.TextBox
        Me.txtWahlB = New System.Windows.Forms.TextBox
        Me.pnlWahlA = New System.Windows.Forms.Panel
        Me.pnlWahlB = New System.Windows.Forms.Panel
        Me.PreisanzeigeA = New ModulLantario.Preisanzeige
        Me.PreisanzeigeB = New ModulLantario.Preisanzeige
        Me.WahleinstellungB = New ModulLantario.Wahleinstellung
        Me.WahleinstellungA = New ModulLantario.Wahleinstellung
        CType(Me.WahlA, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.WahlB, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlWahlA.SuspendLayout()
        Me.pnlWahlB.SuspendLayout()
        Me.SuspendLayout()
        '
        'WahlA
        '
        Me.WahlA.BackColor = System.Drawing.Color.Transparent
        Me.WahlA.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.WahlA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.WahlA.Cursor = System.Windows.Forms.Cursors.Hand
        Me.WahlA.Location = New System.Drawing.Point(0, 0)
        Me.WahlA.Name = "WahlA"
        Me.WahlA.Size = New System.Drawing.Size(26, 26)
        Me.WahlA.TabIndex = 0
        Me.WahlA.TabStop = False
        '
        'WahlB
        '
        Me.WahlB.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.WahlB.BackColor = System.Drawing.Color.Transparent
        Me.WahlB.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.WahlB.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.WahlB.Cursor = System.Windows.Forms.Cursors.Hand
        Me.WahlB.Location = New System.Drawing.Point(24, 0)
        Me.WahlB.Name = "WahlB"
        Me.WahlB.Size = New System.Drawing.Size(26, 26)
        Me.WahlB.TabIndex = 1
        Me.WahlB.TabStop = False
        '
        'txtWahlA
        '
        Me.txtWahlA.BackColor = System.Drawing.Color.DarkGray
        Me.txtWahlA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtWahlA.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtWahlA.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWahlA.ForeColor = System.Drawing.Color.White
        Me.txtWahlA.Location = New System.Drawing.Point(0, 70)
        Me.txtWahlA.MaxLength = 24
        Me.txtWahlA.Name = "txtWahlA"
        Me.txtWahlA.Size = New System.Drawing.Size(95, 20)
        Me.txtWahlA.TabIndex = 1
        Me.txtWahlA.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtWahlB
        '
        Me.txtWahlB.BackColor = System.Drawing.Color.Gray
        Me.txtWahlB.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtWahlB.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtWahlB.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWahlB.ForeColor = System.Drawing.Color.White
        Me.txtWahlB.Location = New System.Drawing.Point(5, 50)
        Me.txtWahlB.MaxLength = 24
        Me.txtWahlB.Name = "txtWahlB"
        Me.txtWahlB.Size = New System.Drawing.Size(95, 20)
        Me.txtWahlB.TabIndex = 3
        Me.txtWahlB.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'pnlWahlA
        '
        Me.pnlWahlA.BackColor = System.Drawing.Color.DarkGray
        Me.pnlWahlA.Controls.Add(Me.WahlA)
        Me.pnlWahlA.Location = New System.Drawing.Point(0, 90)
        Me.pnlWahlA.Name = "pnlWahlA"
        Me.pnlWahlA.Size = New System.Drawing.Size(50, 26)
        Me.pnlWahlA.TabIndex = 2
        '
        'pnlWahlB
        '
        Me.pnlWahlB.BackColor = System.Drawing.Color.Gray
        Me.pnlWahlB.Controls.Add(Me.WahlB)
        Me.pnlWahlB.Location = New System.Drawing.Point(50, 90)
        Me.pnlWahlB.Name = "pnlWahlB"
        Me.pnlWahlB.Size = New System.Drawing.Size(50, 26)
        Me.pnlWahlB.TabIndex = 3
        '
        'PreisanzeigeA
        '
        Me.PreisanzeigeA.BackColor = System.Drawing.Color.DarkGray
        Me.PreisanzeigeA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PreisanzeigeA.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.PreisanzeigeA.DecimalPlaces = 0
        Me.PreisanzeigeA.FontWährung = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold)
        Me.PreisanzeigeA.ForeColor = System.Drawing.Color.White
        Me.PreisanzeigeA.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        Me.PreisanzeigeA.Location = New System.Drawing.Point(0, 64)
        Me.PreisanzeigeA.Name = "PreisanzeigeA"
        Me.PreisanzeigeA.PreisText = "0"
        Me.PreisanzeigeA.Size = New System.Drawing.Size(75, 26)
        Me.PreisanzeigeA.TabIndex = 7
        Me.PreisanzeigeA.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.PreisanzeigeA.Währung = "€"
        '
        'PreisanzeigeB
        '
        Me.PreisanzeigeB.BackColor = System.Drawing.Color.Gray
        Me.PreisanzeigeB.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PreisanzeigeB.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.PreisanzeigeB.DecimalPlaces = 0
        Me.PreisanzeigeB.FontWährung = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold)
        Me.PreisanzeigeB.ForeColor = System.Drawing.Color.White
        Me.PreisanzeigeB.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        Me.PreisanzeigeB.Location = New System.Drawing.Point(25, 38)
        Me.PreisanzeigeB.Name = "PreisanzeigeB"
        Me.PreisanzeigeB.PreisText = "0"
        Me.PreisanzeigeB.Size = New System.Drawing.Size(75, 26)
        Me.PreisanzeigeB.TabIndex = 6
        Me.PreisanzeigeB.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.PreisanzeigeB.Währung = "€"
        '
        'WahleinstellungB
        '
        Me.WahleinstellungB.BackColor = System.Drawing.Color.Gray
        Me.WahleinstellungB.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.WahleinstellungB.CheckState = ModulLantario.Wahleinstellung.newCheckState.ausgroungen
        Me.WahleinstellungB.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.WahleinstellungB.EvaState = ModulLantario.Wahleinstellung.newEvaState.Eva5_0
        Me.WahleinstellungB.ForeColor = System.Drawing.Color.White
        Me.WahleinstellungB.Location = New System.Drawing.Point(26, 0)
        Me.WahleinstellungB.Name = "WahleinstellungB"
        Me.WahleinstellungB.ShowState = ModulLantario.Wahleinstellung.Ausrichtung.vertikal_extraextraschmal
        Me.WahleinstellungB.Size = New System.Drawing.Size(75, 45)
        Me.WahleinstellungB.TabIndex = 5
        '
        'WahleinstellungA
        '
        Me.WahleinstellungA.BackColor = System.Drawing.Color.DarkGray
        Me.WahleinstellungA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.WahleinstellungA.CheckState = ModulLantario.Wahleinstellung.newCheckState.ausgroungen
        Me.WahleinstellungA.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.WahleinstellungA.EvaState = ModulLantario.Wahleinstellung.newEvaState.Eva5_0
        Me.WahleinstellungA.ForeColor = System.Drawing.Color.White
        Me.WahleinstellungA.Location = New System.Drawing.Point(0, 45)
        Me.WahleinstellungA.Name = "WahleinstellungA"
        Me.WahleinstellungA.ShowState = ModulLantario.Wahleinstellung.Ausrichtung.vertikal_extraextraschmal
        Me.WahleinstellungA.Size = New System.Drawing.Size(75, 45)
        Me.WahleinstellungA.TabIndex = 2
        '
        'Wahl_Sigusto32
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.pnlWahlA)
        Me.Controls.Add(Me.pnlWahlB)
        Me.Controls.Add(Me.PreisanzeigeA)
        Me.Controls.Add(Me.PreisanzeigeB)
        Me.Controls.Add(Me.WahleinstellungB)
        Me.Controls.Add(Me.txtWahlB)
        Me.Controls.Add(Me.WahleinstellungA)
        Me.Controls.Add(Me.txtWahlA)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Name = "Wahl_Sigusto32"
        Me.Size = New System.Drawing.Size(100, 117)
        CType(Me.WahlA, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.WahlB, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlWahlA.ResumeLayout(False)
        Me.pnlWahlB.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents WahlA As System.Windows.Forms.PictureBox
    Public WithEvents WahlB As System.Windows.Forms.PictureBox
    Public WithEvents txtWahlA As System.Windows.Forms.TextBox
    Public WithEvents txtWahlB As System.Windows.Forms.TextBox
    Public WithEvents WahleinstellungA As Wahleinstellung
    Public WithEvents WahleinstellungB As Wahleinstellung
    Public WithEvents PreisanzeigeB As Preisanzeige
    Public WithEvents PreisanzeigeA As Preisanzeige
    Friend WithEvents pnlWahlB As System.Windows.Forms.Panel
    Friend WithEvents pnlWahlA As System.Windows.Forms.Panel

End Class
