<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Wahl_SielCup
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
        Me.WahlA = New System.Windows.Forms.PictureBox()
        Me.WahlB = New System.Windows.Forms.PictureBox()
        Me.txtWahl = New System.Windows.Forms.TextBox()
        Me.pnlAnwahl = New System.Windows.Forms.Panel()
        Me.Preisanzeige1 = New ModulLantario.Preisanzeige()
        Me.Wahleinstellung1 = New ModulLantario.Wahleinstellung()
        CType(Me.WahlA, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.WahlB, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlAnwahl.SuspendLayout()
        Me.SuspendLayout()
        '
        'WahlA
        '
        Me.WahlA.BackColor = System.Drawing.Color.Transparent
        Me.WahlA.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.WahlA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.WahlA.Location = New System.Drawing.Point(1, 0)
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
        Me.WahlB.Location = New System.Drawing.Point(66, 0)
        Me.WahlB.Name = "WahlB"
        Me.WahlB.Size = New System.Drawing.Size(26, 26)
        Me.WahlB.TabIndex = 1
        Me.WahlB.TabStop = False
        '
        'txtWahl
        '
        Me.txtWahl.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtWahl.BackColor = System.Drawing.Color.FromArgb(CType(CType(145, Byte), Integer), CType(CType(135, Byte), Integer), CType(CType(125, Byte), Integer))
        Me.txtWahl.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtWahl.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtWahl.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWahl.ForeColor = System.Drawing.Color.White
        Me.txtWahl.Location = New System.Drawing.Point(0, 25)
        Me.txtWahl.MaxLength = 24
        Me.txtWahl.Name = "txtWahl"
        Me.txtWahl.Size = New System.Drawing.Size(93, 20)
        Me.txtWahl.TabIndex = 1
        Me.txtWahl.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'pnlAnwahl
        '
        Me.pnlAnwahl.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlAnwahl.BackColor = System.Drawing.Color.FromArgb(CType(CType(145, Byte), Integer), CType(CType(135, Byte), Integer), CType(CType(125, Byte), Integer))
        Me.pnlAnwahl.Controls.Add(Me.WahlA)
        Me.pnlAnwahl.Controls.Add(Me.WahlB)
        Me.pnlAnwahl.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pnlAnwahl.Location = New System.Drawing.Point(0, 45)
        Me.pnlAnwahl.Name = "pnlAnwahl"
        Me.pnlAnwahl.Size = New System.Drawing.Size(93, 26)
        Me.pnlAnwahl.TabIndex = 1
        '
        'Preisanzeige1
        '
        Me.Preisanzeige1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Preisanzeige1.BackColor = System.Drawing.Color.FromArgb(CType(CType(145, Byte), Integer), CType(CType(135, Byte), Integer), CType(CType(125, Byte), Integer))
        Me.Preisanzeige1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Preisanzeige1.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Preisanzeige1.DecimalPlaces = 0
        Me.Preisanzeige1.FontWährung = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Preisanzeige1.ForeColor = System.Drawing.Color.White
        Me.Preisanzeige1.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        Me.Preisanzeige1.Location = New System.Drawing.Point(0, 19)
        Me.Preisanzeige1.Name = "Preisanzeige1"
        Me.Preisanzeige1.PreisText = "0"
        Me.Preisanzeige1.Size = New System.Drawing.Size(93, 26)
        Me.Preisanzeige1.TabIndex = 1
        Me.Preisanzeige1.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.Preisanzeige1.Währung = "€"
        '
        'Wahleinstellung1
        '
        Me.Wahleinstellung1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Wahleinstellung1.BackColor = System.Drawing.Color.FromArgb(CType(CType(145, Byte), Integer), CType(CType(135, Byte), Integer), CType(CType(125, Byte), Integer))
        Me.Wahleinstellung1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Wahleinstellung1.CheckState = 0
        Me.Wahleinstellung1.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Wahleinstellung1.EvaState = ModulLantario.Wahleinstellung.newEvaState.Eva5_0
        Me.Wahleinstellung1.ForeColor = System.Drawing.Color.White
        Me.Wahleinstellung1.Location = New System.Drawing.Point(0, 0)
        Me.Wahleinstellung1.Name = "Wahleinstellung1"
        Me.Wahleinstellung1.ShowState = ModulLantario.Wahleinstellung.Ausrichtung.veritkal_extraschmal
        Me.Wahleinstellung1.Size = New System.Drawing.Size(93, 45)
        Me.Wahleinstellung1.TabIndex = 1
        '
        'Wahl_SielCup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.pnlAnwahl)
        Me.Controls.Add(Me.txtWahl)
        Me.Controls.Add(Me.Preisanzeige1)
        Me.Controls.Add(Me.Wahleinstellung1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Name = "Wahl_SielCup"
        Me.Size = New System.Drawing.Size(93, 71)
        CType(Me.WahlA, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.WahlB, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlAnwahl.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents WahlA As System.Windows.Forms.PictureBox
    Public WithEvents WahlB As System.Windows.Forms.PictureBox
    Public WithEvents Wahleinstellung1 As ModulLantario.Wahleinstellung
    Public WithEvents Preisanzeige1 As ModulLantario.Preisanzeige
    Public WithEvents txtWahl As System.Windows.Forms.TextBox
    Public WithEvents pnlAnwahl As System.Windows.Forms.Panel

End Class
