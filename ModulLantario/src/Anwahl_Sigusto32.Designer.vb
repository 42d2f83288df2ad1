<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Anwahl_Sigusto32
    Inherits System.Windows.Forms.UserControl

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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
        Me.pnlWahl = New System.Windows.Forms.Panel
        Me.txtDisplay = New System.Windows.Forms.TextBox
        Me.Wahl16 = New ModulLantario.Wahl_Sigusto32
        Me.Wahl15 = New ModulLantario.Wahl_Sigusto32
        Me.Wahl14 = New ModulLantario.Wahl_Sigusto32
        Me.Wahl13 = New ModulLantario.Wahl_Sigusto32
        Me.Wahl12 = New ModulLantario.Wahl_Sigusto32
        Me.Wahl11 = New ModulLantario.Wahl_Sigusto32
        Me.Wahl10 = New ModulLantario.Wahl_Sigusto32
        Me.Wahl9 = New ModulLantario.Wahl_Sigusto32
        Me.Wahl8 = New ModulLantario.Wahl_Sigusto32
        Me.Wahl7 = New ModulLantario.Wahl_Sigusto32
        Me.Wahl6 = New ModulLantario.Wahl_Sigusto32
        Me.Wahl5 = New ModulLantario.Wahl_Sigusto32
        Me.Wahl4 = New ModulLantario.Wahl_Sigusto32
        Me.Wahl3 = New ModulLantario.Wahl_Sigusto32
        Me.Wahl2 = New ModulLantario.Wahl_Sigusto32
        Me.Wahl1 = New ModulLantario.Wahl_Sigusto32
        Me.pnlWahl.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlWahl
        '
        Me.pnlWahl.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlWahl.BackColor = System.Drawing.Color.Silver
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
        'Wahl16
        '
        Me.Wahl16.AnwahltextA = ""
        Me.Wahl16.AnwahltextB = ""
        Me.Wahl16.BackColor = System.Drawing.Color.Transparent
        Me.Wahl16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Wahl16.Checked = ModulLantario.Wahl_Sigusto32.Wahlchecked.None
        Me.Wahl16.Cursor = System.Windows.Forms.Cursors.Default
        Me.Wahl16.Location = New System.Drawing.Point(341, 449)
        Me.Wahl16.MaxTextLength = 20
        Me.Wahl16.Name = "Wahl16"
        Me.Wahl16.Size = New System.Drawing.Size(100, 117)
        Me.Wahl16.State = 0
        Me.Wahl16.Status = 0
        Me.Wahl16.TabIndex = 31
        Me.Wahl16.WahlAIndex = 31
        Me.Wahl16.WahlBIndex = 32
        '
        'Wahl15
        '
        Me.Wahl15.AnwahltextA = ""
        Me.Wahl15.AnwahltextB = ""
        Me.Wahl15.BackColor = System.Drawing.Color.Transparent
        Me.Wahl15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Wahl15.Checked = ModulLantario.Wahl_Sigusto32.Wahlchecked.None
        Me.Wahl15.Cursor = System.Windows.Forms.Cursors.Default
        Me.Wahl15.Location = New System.Drawing.Point(230, 449)
        Me.Wahl15.MaxTextLength = 20
        Me.Wahl15.Name = "Wahl15"
        Me.Wahl15.Size = New System.Drawing.Size(100, 117)
        Me.Wahl15.State = 0
        Me.Wahl15.Status = 0
        Me.Wahl15.TabIndex = 29
        Me.Wahl15.WahlAIndex = 29
        Me.Wahl15.WahlBIndex = 30
        '
        'Wahl14
        '
        Me.Wahl14.AnwahltextA = ""
        Me.Wahl14.AnwahltextB = ""
        Me.Wahl14.BackColor = System.Drawing.Color.Transparent
        Me.Wahl14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Wahl14.Checked = ModulLantario.Wahl_Sigusto32.Wahlchecked.None
        Me.Wahl14.Cursor = System.Windows.Forms.Cursors.Default
        Me.Wahl14.Location = New System.Drawing.Point(117, 449)
        Me.Wahl14.MaxTextLength = 20
        Me.Wahl14.Name = "Wahl14"
        Me.Wahl14.Size = New System.Drawing.Size(100, 117)
        Me.Wahl14.State = 0
        Me.Wahl14.Status = 0
        Me.Wahl14.TabIndex = 27
        Me.Wahl14.WahlAIndex = 27
        Me.Wahl14.WahlBIndex = 28
        '
        'Wahl13
        '
        Me.Wahl13.AnwahltextA = ""
        Me.Wahl13.AnwahltextB = ""
        Me.Wahl13.BackColor = System.Drawing.Color.Transparent
        Me.Wahl13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Wahl13.Checked = ModulLantario.Wahl_Sigusto32.Wahlchecked.None
        Me.Wahl13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Wahl13.Location = New System.Drawing.Point(4, 449)
        Me.Wahl13.MaxTextLength = 20
        Me.Wahl13.Name = "Wahl13"
        Me.Wahl13.Size = New System.Drawing.Size(100, 117)
        Me.Wahl13.State = 0
        Me.Wahl13.Status = 0
        Me.Wahl13.TabIndex = 25
        Me.Wahl13.WahlAIndex = 25
        Me.Wahl13.WahlBIndex = 26
        '
        'Wahl12
        '
        Me.Wahl12.AnwahltextA = ""
        Me.Wahl12.AnwahltextB = ""
        Me.Wahl12.BackColor = System.Drawing.Color.Transparent
        Me.Wahl12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Wahl12.Checked = ModulLantario.Wahl_Sigusto32.Wahlchecked.None
        Me.Wahl12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Wahl12.Location = New System.Drawing.Point(341, 308)
        Me.Wahl12.MaxTextLength = 20
        Me.Wahl12.Name = "Wahl12"
        Me.Wahl12.Size = New System.Drawing.Size(100, 117)
        Me.Wahl12.State = 0
        Me.Wahl12.Status = 0
        Me.Wahl12.TabIndex = 23
        Me.Wahl12.WahlAIndex = 23
        Me.Wahl12.WahlBIndex = 24
        '
        'Wahl11
        '
        Me.Wahl11.AnwahltextA = ""
        Me.Wahl11.AnwahltextB = ""
        Me.Wahl11.BackColor = System.Drawing.Color.Transparent
        Me.Wahl11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Wahl11.Checked = ModulLantario.Wahl_Sigusto32.Wahlchecked.None
        Me.Wahl11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Wahl11.Location = New System.Drawing.Point(230, 308)
        Me.Wahl11.MaxTextLength = 20
        Me.Wahl11.Name = "Wahl11"
        Me.Wahl11.Size = New System.Drawing.Size(100, 117)
        Me.Wahl11.State = 0
        Me.Wahl11.Status = 0
        Me.Wahl11.TabIndex = 21
        Me.Wahl11.WahlAIndex = 21
        Me.Wahl11.WahlBIndex = 22
        '
        'Wahl10
        '
        Me.Wahl10.AnwahltextA = ""
        Me.Wahl10.AnwahltextB = ""
        Me.Wahl10.BackColor = System.Drawing.Color.Transparent
        Me.Wahl10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Wahl10.Checked = ModulLantario.Wahl_Sigusto32.Wahlchecked.None
        Me.Wahl10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Wahl10.Location = New System.Drawing.Point(117, 308)
        Me.Wahl10.MaxTextLength = 20
        Me.Wahl10.Name = "Wahl10"
        Me.Wahl10.Size = New System.Drawing.Size(100, 117)
        Me.Wahl10.State = 0
        Me.Wahl10.Status = 0
        Me.Wahl10.TabIndex = 19
        Me.Wahl10.WahlAIndex = 19
        Me.Wahl10.WahlBIndex = 20
        '
        'Wahl9
        '
        Me.Wahl9.AnwahltextA = ""
        Me.Wahl9.AnwahltextB = ""
        Me.Wahl9.BackColor = System.Drawing.Color.Transparent
        Me.Wahl9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Wahl9.Checked = ModulLantario.Wahl_Sigusto32.Wahlchecked.None
        Me.Wahl9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Wahl9.Location = New System.Drawing.Point(4, 308)
        Me.Wahl9.MaxTextLength = 20
        Me.Wahl9.Name = "Wahl9"
        Me.Wahl9.Size = New System.Drawing.Size(100, 117)
        Me.Wahl9.State = 0
        Me.Wahl9.Status = 0
        Me.Wahl9.TabIndex = 17
        Me.Wahl9.WahlAIndex = 17
        Me.Wahl9.WahlBIndex = 18
        '
        'Wahl8
        '
        Me.Wahl8.AnwahltextA = ""
        Me.Wahl8.AnwahltextB = ""
        Me.Wahl8.BackColor = System.Drawing.Color.Transparent
        Me.Wahl8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Wahl8.Checked = ModulLantario.Wahl_Sigusto32.Wahlchecked.None
        Me.Wahl8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Wahl8.Location = New System.Drawing.Point(341, 165)
        Me.Wahl8.MaxTextLength = 20
        Me.Wahl8.Name = "Wahl8"
        Me.Wahl8.Size = New System.Drawing.Size(100, 117)
        Me.Wahl8.State = 0
        Me.Wahl8.Status = 0
        Me.Wahl8.TabIndex = 15
        Me.Wahl8.WahlAIndex = 15
        Me.Wahl8.WahlBIndex = 16
        '
        'Wahl7
        '
        Me.Wahl7.AnwahltextA = ""
        Me.Wahl7.AnwahltextB = ""
        Me.Wahl7.BackColor = System.Drawing.Color.Transparent
        Me.Wahl7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Wahl7.Checked = ModulLantario.Wahl_Sigusto32.Wahlchecked.None
        Me.Wahl7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Wahl7.Location = New System.Drawing.Point(230, 165)
        Me.Wahl7.MaxTextLength = 20
        Me.Wahl7.Name = "Wahl7"
        Me.Wahl7.Size = New System.Drawing.Size(100, 117)
        Me.Wahl7.State = 0
        Me.Wahl7.Status = 0
        Me.Wahl7.TabIndex = 13
        Me.Wahl7.WahlAIndex = 13
        Me.Wahl7.WahlBIndex = 14
        '
        'Wahl6
        '
        Me.Wahl6.AnwahltextA = ""
        Me.Wahl6.AnwahltextB = ""
        Me.Wahl6.BackColor = System.Drawing.Color.Transparent
        Me.Wahl6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Wahl6.Checked = ModulLantario.Wahl_Sigusto32.Wahlchecked.None
        Me.Wahl6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Wahl6.Location = New System.Drawing.Point(117, 165)
        Me.Wahl6.MaxTextLength = 20
        Me.Wahl6.Name = "Wahl6"
        Me.Wahl6.Size = New System.Drawing.Size(100, 117)
        Me.Wahl6.State = 0
        Me.Wahl6.Status = 0
        Me.Wahl6.TabIndex = 11
        Me.Wahl6.WahlAIndex = 11
        Me.Wahl6.WahlBIndex = 12
        '
        'Wahl5
        '
        Me.Wahl5.AnwahltextA = ""
        Me.Wahl5.AnwahltextB = ""
        Me.Wahl5.BackColor = System.Drawing.Color.Transparent
        Me.Wahl5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Wahl5.Checked = ModulLantario.Wahl_Sigusto32.Wahlchecked.None
        Me.Wahl5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Wahl5.Location = New System.Drawing.Point(4, 165)
        Me.Wahl5.MaxTextLength = 20
        Me.Wahl5.Name = "Wahl5"
        Me.Wahl5.Size = New System.Drawing.Size(100, 117)
        Me.Wahl5.State = 0
        Me.Wahl5.Status = 0
        Me.Wahl5.TabIndex = 9
        Me.Wahl5.WahlAIndex = 9
        Me.Wahl5.WahlBIndex = 10
        '
        'Wahl4
        '
        Me.Wahl4.AnwahltextA = ""
        Me.Wahl4.AnwahltextB = ""
        Me.Wahl4.BackColor = System.Drawing.Color.Transparent
        Me.Wahl4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Wahl4.Checked = ModulLantario.Wahl_Sigusto32.Wahlchecked.None
        Me.Wahl4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Wahl4.Location = New System.Drawing.Point(341, 20)
        Me.Wahl4.MaxTextLength = 20
        Me.Wahl4.Name = "Wahl4"
        Me.Wahl4.Size = New System.Drawing.Size(100, 117)
        Me.Wahl4.State = 0
        Me.Wahl4.Status = 0
        Me.Wahl4.TabIndex = 7
        Me.Wahl4.WahlAIndex = 7
        Me.Wahl4.WahlBIndex = 8
        '
        'Wahl3
        '
        Me.Wahl3.AnwahltextA = ""
        Me.Wahl3.AnwahltextB = ""
        Me.Wahl3.BackColor = System.Drawing.Color.Transparent
        Me.Wahl3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Wahl3.Checked = ModulLantario.Wahl_Sigusto32.Wahlchecked.None
        Me.Wahl3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Wahl3.Location = New System.Drawing.Point(230, 20)
        Me.Wahl3.MaxTextLength = 20
        Me.Wahl3.Name = "Wahl3"
        Me.Wahl3.Size = New System.Drawing.Size(100, 117)
        Me.Wahl3.State = 0
        Me.Wahl3.Status = 0
        Me.Wahl3.TabIndex = 5
        Me.Wahl3.WahlAIndex = 5
        Me.Wahl3.WahlBIndex = 6
        '
        'Wahl2
        '
        Me.Wahl2.AnwahltextA = ""
        Me.Wahl2.AnwahltextB = ""
        Me.Wahl2.BackColor = System.Drawing.Color.Transparent
        Me.Wahl2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Wahl2.Checked = ModulLantario.Wahl_Sigusto32.Wahlchecked.None
        Me.Wahl2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Wahl2.Location = New System.Drawing.Point(117, 20)
        Me.Wahl2.MaxTextLength = 20
        Me.Wahl2.Name = "Wahl2"
        Me.Wahl2.Size = New System.Drawing.Size(100, 117)
        Me.Wahl2.State = 0
        Me.Wahl2.Status = 0
        Me.Wahl2.TabIndex = 3
        Me.Wahl2.WahlAIndex = 3
        Me.Wahl2.WahlBIndex = 4
        '
        'Wahl1
        '
        Me.Wahl1.AnwahltextA = ""
        Me.Wahl1.AnwahltextB = ""
        Me.Wahl1.BackColor = System.Drawing.Color.Transparent
        Me.Wahl1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Wahl1.Checked = ModulLantario.Wahl_Sigusto32.Wahlchecked.None
        Me.Wahl1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Wahl1.Location = New System.Drawing.Point(4, 20)
        Me.Wahl1.MaxTextLength = 20
        Me.Wahl1.Name = "Wahl1"
        Me.Wahl1.Size = New System.Drawing.Size(100, 117)
        Me.Wahl1.State = 0
        Me.Wahl1.Status = 0
        Me.Wahl1.TabIndex = 1
        Me.Wahl1.WahlAIndex = 1
        Me.Wahl1.WahlBIndex = 2
        '
        'Anwahl_Sigusto32
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Black
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Controls.Add(Me.txtDisplay)
        Me.Controls.Add(Me.pnlWahl)
        Me.Name = "Anwahl_Sigusto32"
        Me.Size = New System.Drawing.Size(446, 657)
        Me.pnlWahl.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnlWahl As System.Windows.Forms.Panel
    Friend WithEvents txtDisplay As System.Windows.Forms.TextBox
    Friend WithEvents Wahl1 As ModulLantario.Wahl_Sigusto32
    Friend WithEvents Wahl2 As ModulLantario.Wahl_Sigusto32
    Friend WithEvents Wahl16 As ModulLantario.Wahl_Sigusto32
    Friend WithEvents Wahl15 As ModulLantario.Wahl_Sigusto32
    Friend WithEvents Wahl14 As ModulLantario.Wahl_Sigusto32
    Friend WithEvents Wahl13 As ModulLantario.Wahl_Sigusto32
    Friend WithEvents Wahl12 As ModulLantario.Wahl_Sigusto32
    Friend WithEvents Wahl11 As ModulLantario.Wahl_Sigusto32
    Friend WithEvents Wahl10 As ModulLantario.Wahl_Sigusto32
    Friend WithEvents Wahl9 As ModulLantario.Wahl_Sigusto32
    Friend WithEvents Wahl8 As ModulLantario.Wahl_Sigusto32
    Friend WithEvents Wahl7 As ModulLantario.Wahl_Sigusto32
    Friend WithEvents Wahl6 As ModulLantario.Wahl_Sigusto32
    Friend WithEvents Wahl5 As ModulLantario.Wahl_Sigusto32
    Friend WithEvents Wahl4 As ModulLantario.Wahl_Sigusto32
    Friend WithEvents Wahl3 As ModulLantario.Wahl_Sigusto32

End Class
