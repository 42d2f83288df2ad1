<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Anwahl_SielCup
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Anwahl_SielCup))
        Me.pnlWahl = New System.Windows.Forms.Panel
        Me.Wahl16 = New ModulLantario.Wahl_SielCup
        Me.Wahl15 = New ModulLantario.Wahl_SielCup
        Me.Wahl14 = New ModulLantario.Wahl_SielCup
        Me.Wahl13 = New ModulLantario.Wahl_SielCup
        Me.Wahl12 = New ModulLantario.Wahl_SielCup
        Me.Wahl11 = New ModulLantario.Wahl_SielCup
        Me.Wahl10 = New ModulLantario.Wahl_SielCup
        Me.Wahl9 = New ModulLantario.Wahl_SielCup
        Me.Wahl8 = New ModulLantario.Wahl_SielCup
        Me.Wahl7 = New ModulLantario.Wahl_SielCup
        Me.Wahl6 = New ModulLantario.Wahl_SielCup
        Me.Wahl5 = New ModulLantario.Wahl_SielCup
        Me.Wahl4 = New ModulLantario.Wahl_SielCup
        Me.Wahl3 = New ModulLantario.Wahl_SielCup
        Me.Wahl2 = New ModulLantario.Wahl_SielCup
        Me.Wahl1 = New ModulLantario.Wahl_SielCup
        Me.txtDisplay = New System.Windows.Forms.TextBox
        Me.pnlWahl.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlWahl
        '
        Me.pnlWahl.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlWahl.BackgroundImage = CType(resources.GetObject("pnlWahl.BackgroundImage"), System.Drawing.Image)
        Me.pnlWahl.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlWahl.Controls.Add(Me.Wahl16)
        Me.pnlWahl.Controls.Add(Me.Wahl15)
        Me.pnlWahl.Controls.Add(Me.Wahl14)
        Me.pnlWahl.Controls.Add(Me.Wahl13)
        Me.pnlWahl.Controls.Add(Me.Wahl12)
        Me.pnlWahl.Controls.Add(Me.Wahl11)
        Me.pnlWahl.Controls.Add(Me.Wahl10)
        Me.pnlWahl.Controls.Add(Me.Wahl9)
        Me.pnlWahl.Controls.Add(Me.Wahl8)
        Me.pnlWahl.Controls.Add(Me.Wahl7)
        Me.pnlWahl.Controls.Add(Me.Wahl6)
        Me.pnlWahl.Controls.Add(Me.Wahl5)
        Me.pnlWahl.Controls.Add(Me.Wahl4)
        Me.pnlWahl.Controls.Add(Me.Wahl3)
        Me.pnlWahl.Controls.Add(Me.Wahl2)
        Me.pnlWahl.Controls.Add(Me.Wahl1)
        Me.pnlWahl.Location = New System.Drawing.Point(0, 85)
        Me.pnlWahl.Name = "pnlWahl"
        Me.pnlWahl.Size = New System.Drawing.Size(446, 571)
        Me.pnlWahl.TabIndex = 84
        '
        'Wahl16
        '
        Me.Wahl16.Anwahltext = ""
        Me.Wahl16.BackColor = System.Drawing.Color.Transparent
        Me.Wahl16.Checked = False
        Me.Wahl16.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Wahl16.Location = New System.Drawing.Point(340, 496)
        Me.Wahl16.MaxTextLength = 20
        Me.Wahl16.Name = "Wahl16"
        Me.Wahl16.Size = New System.Drawing.Size(100, 71)
        Me.Wahl16.State = CType(0, Byte)
        Me.Wahl16.Status = CType(0, Byte)
        Me.Wahl16.TabIndex = 16
        '
        'Wahl15
        '
        Me.Wahl15.Anwahltext = ""
        Me.Wahl15.BackColor = System.Drawing.Color.Transparent
        Me.Wahl15.Checked = False
        Me.Wahl15.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Wahl15.Location = New System.Drawing.Point(228, 496)
        Me.Wahl15.MaxTextLength = 20
        Me.Wahl15.Name = "Wahl15"
        Me.Wahl15.Size = New System.Drawing.Size(100, 71)
        Me.Wahl15.State = CType(0, Byte)
        Me.Wahl15.Status = CType(0, Byte)
        Me.Wahl15.TabIndex = 15
        '
        'Wahl14
        '
        Me.Wahl14.Anwahltext = ""
        Me.Wahl14.BackColor = System.Drawing.Color.Transparent
        Me.Wahl14.Checked = False
        Me.Wahl14.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Wahl14.Location = New System.Drawing.Point(116, 496)
        Me.Wahl14.MaxTextLength = 20
        Me.Wahl14.Name = "Wahl14"
        Me.Wahl14.Size = New System.Drawing.Size(100, 71)
        Me.Wahl14.State = CType(0, Byte)
        Me.Wahl14.Status = CType(0, Byte)
        Me.Wahl14.TabIndex = 14
        '
        'Wahl13
        '
        Me.Wahl13.Anwahltext = ""
        Me.Wahl13.BackColor = System.Drawing.Color.Transparent
        Me.Wahl13.Checked = False
        Me.Wahl13.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Wahl13.Location = New System.Drawing.Point(3, 496)
        Me.Wahl13.MaxTextLength = 20
        Me.Wahl13.Name = "Wahl13"
        Me.Wahl13.Size = New System.Drawing.Size(100, 71)
        Me.Wahl13.State = CType(0, Byte)
        Me.Wahl13.Status = CType(0, Byte)
        Me.Wahl13.TabIndex = 13
        '
        'Wahl12
        '
        Me.Wahl12.Anwahltext = ""
        Me.Wahl12.BackColor = System.Drawing.Color.Transparent
        Me.Wahl12.Checked = False
        Me.Wahl12.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Wahl12.Location = New System.Drawing.Point(340, 352)
        Me.Wahl12.MaxTextLength = 20
        Me.Wahl12.Name = "Wahl12"
        Me.Wahl12.Size = New System.Drawing.Size(100, 71)
        Me.Wahl12.State = CType(0, Byte)
        Me.Wahl12.Status = CType(0, Byte)
        Me.Wahl12.TabIndex = 12
        '
        'Wahl11
        '
        Me.Wahl11.Anwahltext = ""
        Me.Wahl11.BackColor = System.Drawing.Color.Transparent
        Me.Wahl11.Checked = False
        Me.Wahl11.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Wahl11.Location = New System.Drawing.Point(228, 352)
        Me.Wahl11.MaxTextLength = 20
        Me.Wahl11.Name = "Wahl11"
        Me.Wahl11.Size = New System.Drawing.Size(100, 71)
        Me.Wahl11.State = CType(0, Byte)
        Me.Wahl11.Status = CType(0, Byte)
        Me.Wahl11.TabIndex = 11
        '
        'Wahl10
        '
        Me.Wahl10.Anwahltext = ""
        Me.Wahl10.BackColor = System.Drawing.Color.Transparent
        Me.Wahl10.Checked = False
        Me.Wahl10.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Wahl10.Location = New System.Drawing.Point(116, 352)
        Me.Wahl10.MaxTextLength = 20
        Me.Wahl10.Name = "Wahl10"
        Me.Wahl10.Size = New System.Drawing.Size(100, 71)
        Me.Wahl10.State = CType(0, Byte)
        Me.Wahl10.Status = CType(0, Byte)
        Me.Wahl10.TabIndex = 10
        '
        'Wahl9
        '
        Me.Wahl9.Anwahltext = ""
        Me.Wahl9.BackColor = System.Drawing.Color.Transparent
        Me.Wahl9.Checked = False
        Me.Wahl9.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Wahl9.Location = New System.Drawing.Point(3, 352)
        Me.Wahl9.MaxTextLength = 20
        Me.Wahl9.Name = "Wahl9"
        Me.Wahl9.Size = New System.Drawing.Size(100, 71)
        Me.Wahl9.State = CType(0, Byte)
        Me.Wahl9.Status = CType(0, Byte)
        Me.Wahl9.TabIndex = 9
        '
        'Wahl8
        '
        Me.Wahl8.Anwahltext = ""
        Me.Wahl8.BackColor = System.Drawing.Color.Transparent
        Me.Wahl8.Checked = False
        Me.Wahl8.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Wahl8.Location = New System.Drawing.Point(340, 208)
        Me.Wahl8.MaxTextLength = 20
        Me.Wahl8.Name = "Wahl8"
        Me.Wahl8.Size = New System.Drawing.Size(100, 71)
        Me.Wahl8.State = CType(0, Byte)
        Me.Wahl8.Status = CType(0, Byte)
        Me.Wahl8.TabIndex = 8
        '
        'Wahl7
        '
        Me.Wahl7.Anwahltext = ""
        Me.Wahl7.BackColor = System.Drawing.Color.Transparent
        Me.Wahl7.Checked = False
        Me.Wahl7.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Wahl7.Location = New System.Drawing.Point(228, 208)
        Me.Wahl7.MaxTextLength = 20
        Me.Wahl7.Name = "Wahl7"
        Me.Wahl7.Size = New System.Drawing.Size(100, 71)
        Me.Wahl7.State = CType(0, Byte)
        Me.Wahl7.Status = CType(0, Byte)
        Me.Wahl7.TabIndex = 7
        '
        'Wahl6
        '
        Me.Wahl6.Anwahltext = ""
        Me.Wahl6.BackColor = System.Drawing.Color.Transparent
        Me.Wahl6.Checked = False
        Me.Wahl6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Wahl6.Location = New System.Drawing.Point(116, 208)
        Me.Wahl6.MaxTextLength = 20
        Me.Wahl6.Name = "Wahl6"
        Me.Wahl6.Size = New System.Drawing.Size(100, 71)
        Me.Wahl6.State = CType(0, Byte)
        Me.Wahl6.Status = CType(0, Byte)
        Me.Wahl6.TabIndex = 6
        '
        'Wahl5
        '
        Me.Wahl5.Anwahltext = ""
        Me.Wahl5.BackColor = System.Drawing.Color.Transparent
        Me.Wahl5.Checked = False
        Me.Wahl5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Wahl5.Location = New System.Drawing.Point(3, 208)
        Me.Wahl5.MaxTextLength = 20
        Me.Wahl5.Name = "Wahl5"
        Me.Wahl5.Size = New System.Drawing.Size(100, 71)
        Me.Wahl5.State = CType(0, Byte)
        Me.Wahl5.Status = CType(0, Byte)
        Me.Wahl5.TabIndex = 5
        '
        'Wahl4
        '
        Me.Wahl4.Anwahltext = ""
        Me.Wahl4.BackColor = System.Drawing.Color.Transparent
        Me.Wahl4.Checked = False
        Me.Wahl4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Wahl4.Location = New System.Drawing.Point(340, 65)
        Me.Wahl4.MaxTextLength = 20
        Me.Wahl4.Name = "Wahl4"
        Me.Wahl4.Size = New System.Drawing.Size(100, 71)
        Me.Wahl4.State = CType(0, Byte)
        Me.Wahl4.Status = CType(0, Byte)
        Me.Wahl4.TabIndex = 4
        '
        'Wahl3
        '
        Me.Wahl3.Anwahltext = ""
        Me.Wahl3.BackColor = System.Drawing.Color.Transparent
        Me.Wahl3.Checked = False
        Me.Wahl3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Wahl3.Location = New System.Drawing.Point(228, 65)
        Me.Wahl3.MaxTextLength = 20
        Me.Wahl3.Name = "Wahl3"
        Me.Wahl3.Size = New System.Drawing.Size(100, 71)
        Me.Wahl3.State = CType(0, Byte)
        Me.Wahl3.Status = CType(0, Byte)
        Me.Wahl3.TabIndex = 3
        '
        'Wahl2
        '
        Me.Wahl2.Anwahltext = ""
        Me.Wahl2.BackColor = System.Drawing.Color.Transparent
        Me.Wahl2.Checked = False
        Me.Wahl2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Wahl2.Location = New System.Drawing.Point(116, 65)
        Me.Wahl2.MaxTextLength = 20
        Me.Wahl2.Name = "Wahl2"
        Me.Wahl2.Size = New System.Drawing.Size(100, 71)
        Me.Wahl2.State = CType(0, Byte)
        Me.Wahl2.Status = CType(0, Byte)
        Me.Wahl2.TabIndex = 2
        '
        'Wahl1
        '
        Me.Wahl1.Anwahltext = ""
        Me.Wahl1.BackColor = System.Drawing.Color.Transparent
        Me.Wahl1.Checked = False
        Me.Wahl1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Wahl1.Location = New System.Drawing.Point(3, 65)
        Me.Wahl1.MaxTextLength = 20
        Me.Wahl1.Name = "Wahl1"
        Me.Wahl1.Size = New System.Drawing.Size(100, 71)
        Me.Wahl1.State = CType(0, Byte)
        Me.Wahl1.Status = CType(0, Byte)
        Me.Wahl1.TabIndex = 1
        '
        'txtDisplay
        '
        Me.txtDisplay.BackColor = System.Drawing.Color.MediumBlue
        Me.txtDisplay.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtDisplay.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.749999!)
        Me.txtDisplay.ForeColor = System.Drawing.Color.White
        Me.txtDisplay.Location = New System.Drawing.Point(118, 2)
        Me.txtDisplay.Multiline = True
        Me.txtDisplay.Name = "txtDisplay"
        Me.txtDisplay.ReadOnly = True
        Me.txtDisplay.Size = New System.Drawing.Size(210, 80)
        Me.txtDisplay.TabIndex = 1025
        Me.txtDisplay.Text = "Herzlich" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Willkommen !"
        Me.txtDisplay.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Anwahl_SielCup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Black
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Controls.Add(Me.txtDisplay)
        Me.Controls.Add(Me.pnlWahl)
        Me.Name = "Anwahl_SielCup"
        Me.Size = New System.Drawing.Size(446, 657)
        Me.pnlWahl.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Wahl1 As Wahl_SielCup
    Friend WithEvents pnlWahl As System.Windows.Forms.Panel
    Friend WithEvents txtDisplay As System.Windows.Forms.TextBox
    Friend WithEvents Wahl16 As Wahl_SielCup
    Friend WithEvents Wahl15 As Wahl_SielCup
    Friend WithEvents Wahl14 As Wahl_SielCup
    Friend WithEvents Wahl13 As Wahl_SielCup
    Friend WithEvents Wahl12 As Wahl_SielCup
    Friend WithEvents Wahl11 As Wahl_SielCup
    Friend WithEvents Wahl10 As Wahl_SielCup
    Friend WithEvents Wahl9 As Wahl_SielCup
    Friend WithEvents Wahl8 As Wahl_SielCup
    Friend WithEvents Wahl7 As Wahl_SielCup
    Friend WithEvents Wahl6 As Wahl_SielCup
    Friend WithEvents Wahl5 As Wahl_SielCup
    Friend WithEvents Wahl4 As Wahl_SielCup
    Friend WithEvents Wahl3 As Wahl_SielCup
    Friend WithEvents Wahl2 As Wahl_SielCup

End Class
