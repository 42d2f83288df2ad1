<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Anwahl_Piacere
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Anwahl_Piacere))
        Me.gbxAnwahl = New System.Windows.Forms.GroupBox
        Me.lblAblendung = New System.Windows.Forms.Label
        Me.txtWahl10 = New System.Windows.Forms.TextBox
        Me.txtWahl9 = New System.Windows.Forms.TextBox
        Me.txtWahl8 = New System.Windows.Forms.TextBox
        Me.txtWahl7 = New System.Windows.Forms.TextBox
        Me.txtWahl6 = New System.Windows.Forms.TextBox
        Me.txtWahl5 = New System.Windows.Forms.TextBox
        Me.txtWahl4 = New System.Windows.Forms.TextBox
        Me.txtWahl3 = New System.Windows.Forms.TextBox
        Me.txtWahl2 = New System.Windows.Forms.TextBox
        Me.optAnwahl9 = New System.Windows.Forms.RadioButton
        Me.optAnwahl10 = New System.Windows.Forms.RadioButton
        Me.optAnwahl3 = New System.Windows.Forms.RadioButton
        Me.optAnwahl4 = New System.Windows.Forms.RadioButton
        Me.optAnwahl5 = New System.Windows.Forms.RadioButton
        Me.optAnwahl6 = New System.Windows.Forms.RadioButton
        Me.optAnwahl7 = New System.Windows.Forms.RadioButton
        Me.optAnwahl8 = New System.Windows.Forms.RadioButton
        Me.optAnwahl2 = New System.Windows.Forms.RadioButton
        Me.lblAnwahl = New System.Windows.Forms.Label
        Me.txtDisplay = New System.Windows.Forms.TextBox
        Me.txtWahl1 = New System.Windows.Forms.TextBox
        Me.optAnwahl1 = New System.Windows.Forms.RadioButton
        Me.gbxAnwahl.SuspendLayout()
        Me.SuspendLayout()
        '
        'gbxAnwahl
        '
        resources.ApplyResources(Me.gbxAnwahl, "gbxAnwahl")
        Me.gbxAnwahl.Controls.Add(Me.lblAblendung)
        Me.gbxAnwahl.Controls.Add(Me.txtWahl10)
        Me.gbxAnwahl.Controls.Add(Me.txtWahl9)
        Me.gbxAnwahl.Controls.Add(Me.txtWahl8)
        Me.gbxAnwahl.Controls.Add(Me.txtWahl7)
        Me.gbxAnwahl.Controls.Add(Me.txtWahl6)
        Me.gbxAnwahl.Controls.Add(Me.txtWahl5)
        Me.gbxAnwahl.Controls.Add(Me.txtWahl4)
        Me.gbxAnwahl.Controls.Add(Me.txtWahl3)
        Me.gbxAnwahl.Controls.Add(Me.txtWahl2)
        Me.gbxAnwahl.Controls.Add(Me.optAnwahl9)
        Me.gbxAnwahl.Controls.Add(Me.optAnwahl10)
        Me.gbxAnwahl.Controls.Add(Me.optAnwahl3)
        Me.gbxAnwahl.Controls.Add(Me.optAnwahl4)
        Me.gbxAnwahl.Controls.Add(Me.optAnwahl5)
        Me.gbxAnwahl.Controls.Add(Me.optAnwahl6)
        Me.gbxAnwahl.Controls.Add(Me.optAnwahl7)
        Me.gbxAnwahl.Controls.Add(Me.optAnwahl8)
        Me.gbxAnwahl.Controls.Add(Me.optAnwahl2)
        Me.gbxAnwahl.Controls.Add(Me.lblAnwahl)
        Me.gbxAnwahl.Controls.Add(Me.txtDisplay)
        Me.gbxAnwahl.Controls.Add(Me.txtWahl1)
        Me.gbxAnwahl.Controls.Add(Me.optAnwahl1)
        Me.gbxAnwahl.ForeColor = System.Drawing.Color.Transparent
        Me.gbxAnwahl.Name = "gbxAnwahl"
        Me.gbxAnwahl.TabStop = False
        '
        'lblAblendung
        '
        Me.lblAblendung.BackColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer))
        resources.ApplyResources(Me.lblAblendung, "lblAblendung")
        Me.lblAblendung.Name = "lblAblendung"
        '
        'txtWahl10
        '
        Me.txtWahl10.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtWahl10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtWahl10, "txtWahl10")
        Me.txtWahl10.ForeColor = System.Drawing.Color.White
        Me.txtWahl10.Name = "txtWahl10"
        '
        'txtWahl9
        '
        Me.txtWahl9.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtWahl9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtWahl9, "txtWahl9")
        Me.txtWahl9.ForeColor = System.Drawing.Color.White
        Me.txtWahl9.Name = "txtWahl9"
        '
        'txtWahl8
        '
        Me.txtWahl8.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtWahl8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtWahl8, "txtWahl8")
        Me.txtWahl8.ForeColor = System.Drawing.Color.White
        Me.txtWahl8.Name = "txtWahl8"
        '
        'txtWahl7
        '
        Me.txtWahl7.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtWahl7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtWahl7, "txtWahl7")
        Me.txtWahl7.ForeColor = System.Drawing.Color.White
        Me.txtWahl7.Name = "txtWahl7"
        '
        'txtWahl6
        '
        Me.txtWahl6.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtWahl6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtWahl6, "txtWahl6")
        Me.txtWahl6.ForeColor = System.Drawing.Color.White
        Me.txtWahl6.Name = "txtWahl6"
        '
        'txtWahl5
        '
        Me.txtWahl5.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtWahl5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtWahl5, "txtWahl5")
        Me.txtWahl5.ForeColor = System.Drawing.Color.White
        Me.txtWahl5.Name = "txtWahl5"
        '
        'txtWahl4
        '
        Me.txtWahl4.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtWahl4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtWahl4, "txtWahl4")
        Me.txtWahl4.ForeColor = System.Drawing.Color.White
        Me.txtWahl4.Name = "txtWahl4"
        '
        'txtWahl3
        '
        Me.txtWahl3.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtWahl3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtWahl3, "txtWahl3")
        Me.txtWahl3.ForeColor = System.Drawing.Color.White
        Me.txtWahl3.Name = "txtWahl3"
        '
        'txtWahl2
        '
        Me.txtWahl2.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtWahl2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtWahl2, "txtWahl2")
        Me.txtWahl2.ForeColor = System.Drawing.Color.White
        Me.txtWahl2.Name = "txtWahl2"
        '
        'optAnwahl9
        '
        resources.ApplyResources(Me.optAnwahl9, "optAnwahl9")
        Me.optAnwahl9.BackColor = System.Drawing.Color.Transparent
        Me.optAnwahl9.Cursor = System.Windows.Forms.Cursors.Hand
        Me.optAnwahl9.FlatAppearance.BorderSize = 0
        Me.optAnwahl9.Name = "optAnwahl9"
        Me.optAnwahl9.UseVisualStyleBackColor = False
        '
        'optAnwahl10
        '
        resources.ApplyResources(Me.optAnwahl10, "optAnwahl10")
        Me.optAnwahl10.BackColor = System.Drawing.Color.Transparent
        Me.optAnwahl10.Cursor = System.Windows.Forms.Cursors.Hand
        Me.optAnwahl10.FlatAppearance.BorderSize = 0
        Me.optAnwahl10.Name = "optAnwahl10"
        Me.optAnwahl10.UseVisualStyleBackColor = False
        '
        'optAnwahl3
        '
        resources.ApplyResources(Me.optAnwahl3, "optAnwahl3")
        Me.optAnwahl3.BackColor = System.Drawing.Color.Transparent
        Me.optAnwahl3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.optAnwahl3.FlatAppearance.BorderSize = 0
        Me.optAnwahl3.Name = "optAnwahl3"
        Me.optAnwahl3.UseVisualStyleBackColor = False
        '
        'optAnwahl4
        '
        resources.ApplyResources(Me.optAnwahl4, "optAnwahl4")
        Me.optAnwahl4.BackColor = System.Drawing.Color.Transparent
        Me.optAnwahl4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.optAnwahl4.FlatAppearance.BorderSize = 0
        Me.optAnwahl4.Name = "optAnwahl4"
        Me.optAnwahl4.UseVisualStyleBackColor = False
        '
        'optAnwahl5
        '
        resources.ApplyResources(Me.optAnwahl5, "optAnwahl5")
        Me.optAnwahl5.BackColor = System.Drawing.Color.Transparent
        Me.optAnwahl5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.optAnwahl5.FlatAppearance.BorderSize = 0
        Me.optAnwahl5.Name = "optAnwahl5"
        Me.optAnwahl5.UseVisualStyleBackColor = False
        '
        'optAnwahl6
        '
        resources.ApplyResources(Me.optAnwahl6, "optAnwahl6")
        Me.optAnwahl6.BackColor = System.Drawing.Color.Transparent
        Me.optAnwahl6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.optAnwahl6.FlatAppearance.BorderSize = 0
        Me.optAnwahl6.Name = "optAnwahl6"
        Me.optAnwahl6.UseVisualStyleBackColor = False
        '
        'optAnwahl7
        '
        resources.ApplyResources(Me.optAnwahl7, "optAnwahl7")
        Me.optAnwahl7.BackColor = System.Drawing.Color.Transparent
        Me.optAnwahl7.Cursor = System.Windows.Forms.Cursors.Hand
        Me.optAnwahl7.FlatAppearance.BorderSize = 0
        Me.optAnwahl7.Name = "optAnwahl7"
        Me.optAnwahl7.UseVisualStyleBackColor = False
        '
        'optAnwahl8
        '
        resources.ApplyResources(Me.optAnwahl8, "optAnwahl8")
        Me.optAnwahl8.BackColor = System.Drawing.Color.Transparent
        Me.optAnwahl8.Cursor = System.Windows.Forms.Cursors.Hand
        Me.optAnwahl8.FlatAppearance.BorderSize = 0
        Me.optAnwahl8.Name = "optAnwahl8"
        Me.optAnwahl8.UseVisualStyleBackColor = False
        '
        'optAnwahl2
        '
        resources.ApplyResources(Me.optAnwahl2, "optAnwahl2")
        Me.optAnwahl2.BackColor = System.Drawing.Color.Transparent
        Me.optAnwahl2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.optAnwahl2.FlatAppearance.BorderSize = 0
        Me.optAnwahl2.Name = "optAnwahl2"
        Me.optAnwahl2.UseVisualStyleBackColor = False
        '
        'lblAnwahl
        '
        resources.ApplyResources(Me.lblAnwahl, "lblAnwahl")
        Me.lblAnwahl.BackColor = System.Drawing.Color.Transparent
        Me.lblAnwahl.ForeColor = System.Drawing.Color.Red
        Me.lblAnwahl.Name = "lblAnwahl"
        '
        'txtDisplay
        '
        Me.txtDisplay.BackColor = System.Drawing.Color.MediumBlue
        Me.txtDisplay.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.txtDisplay, "txtDisplay")
        Me.txtDisplay.ForeColor = System.Drawing.Color.White
        Me.txtDisplay.Name = "txtDisplay"
        Me.txtDisplay.ReadOnly = True
        '
        'txtWahl1
        '
        Me.txtWahl1.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtWahl1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtWahl1, "txtWahl1")
        Me.txtWahl1.ForeColor = System.Drawing.Color.White
        Me.txtWahl1.Name = "txtWahl1"
        '
        'optAnwahl1
        '
        resources.ApplyResources(Me.optAnwahl1, "optAnwahl1")
        Me.optAnwahl1.BackColor = System.Drawing.Color.Transparent
        Me.optAnwahl1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.optAnwahl1.FlatAppearance.BorderSize = 0
        Me.optAnwahl1.Name = "optAnwahl1"
        Me.optAnwahl1.UseVisualStyleBackColor = False
        '
        'Anwahl_Piacere
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.gbxAnwahl)
        Me.Name = "Anwahl_Piacere"
        Me.gbxAnwahl.ResumeLayout(False)
        Me.gbxAnwahl.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents gbxAnwahl As System.Windows.Forms.GroupBox
    Friend WithEvents txtWahl10 As System.Windows.Forms.TextBox
    Friend WithEvents txtWahl9 As System.Windows.Forms.TextBox
    Friend WithEvents txtWahl8 As System.Windows.Forms.TextBox
    Friend WithEvents txtWahl7 As System.Windows.Forms.TextBox
    Friend WithEvents txtWahl6 As System.Windows.Forms.TextBox
    Friend WithEvents txtWahl5 As System.Windows.Forms.TextBox
    Friend WithEvents txtWahl4 As System.Windows.Forms.TextBox
    Friend WithEvents txtWahl3 As System.Windows.Forms.TextBox
    Friend WithEvents txtWahl2 As System.Windows.Forms.TextBox
    Friend WithEvents optAnwahl9 As System.Windows.Forms.RadioButton
    Friend WithEvents optAnwahl10 As System.Windows.Forms.RadioButton
    Friend WithEvents optAnwahl3 As System.Windows.Forms.RadioButton
    Friend WithEvents optAnwahl4 As System.Windows.Forms.RadioButton
    Friend WithEvents optAnwahl5 As System.Windows.Forms.RadioButton
    Friend WithEvents optAnwahl6 As System.Windows.Forms.RadioButton
    Friend WithEvents optAnwahl7 As System.Windows.Forms.RadioButton
    Friend WithEvents optAnwahl8 As System.Windows.Forms.RadioButton
    Friend WithEvents optAnwahl2 As System.Windows.Forms.RadioButton
    Friend WithEvents lblAnwahl As System.Windows.Forms.Label
    Friend WithEvents txtDisplay As System.Windows.Forms.TextBox
    Friend WithEvents txtWahl1 As System.Windows.Forms.TextBox
    Friend WithEvents optAnwahl1 As System.Windows.Forms.RadioButton
    Friend WithEvents lblAblendung As System.Windows.Forms.Label

End Class
