<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Sortiergrid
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Sortiergrid))
        Me.lblHeader1 = New System.Windows.Forms.Label
        Me.lblHeader2 = New System.Windows.Forms.Label
        Me.lblHeader3 = New System.Windows.Forms.Label
        Me.lblNummer1 = New System.Windows.Forms.Label
        Me.lblNummer2 = New System.Windows.Forms.Label
        Me.lblNummer3 = New System.Windows.Forms.Label
        Me.lblNummer4 = New System.Windows.Forms.Label
        Me.lblNummer5 = New System.Windows.Forms.Label
        Me.lblNummer6 = New System.Windows.Forms.Label
        Me.lblNummer7 = New System.Windows.Forms.Label
        Me.lblNummer8 = New System.Windows.Forms.Label
        Me.lblNummer9 = New System.Windows.Forms.Label
        Me.lblNummer10 = New System.Windows.Forms.Label
        Me.lblNummer11 = New System.Windows.Forms.Label
        Me.lblNummer12 = New System.Windows.Forms.Label
        Me.lblNummer13 = New System.Windows.Forms.Label
        Me.lblNummer14 = New System.Windows.Forms.Label
        Me.lblNummer15 = New System.Windows.Forms.Label
        Me.lblNummer16 = New System.Windows.Forms.Label
        Me.lblWertigkeit1 = New System.Windows.Forms.Label
        Me.lblWertigkeit2 = New System.Windows.Forms.Label
        Me.lblWertigkeit3 = New System.Windows.Forms.Label
        Me.lblWertigkeit4 = New System.Windows.Forms.Label
        Me.lblWertigkeit5 = New System.Windows.Forms.Label
        Me.lblWertigkeit6 = New System.Windows.Forms.Label
        Me.lblWertigkeit7 = New System.Windows.Forms.Label
        Me.lblWertigkeit8 = New System.Windows.Forms.Label
        Me.lblWertigkeit9 = New System.Windows.Forms.Label
        Me.lblWertigkeit10 = New System.Windows.Forms.Label
        Me.lblWertigkeit11 = New System.Windows.Forms.Label
        Me.lblWertigkeit12 = New System.Windows.Forms.Label
        Me.lblWertigkeit13 = New System.Windows.Forms.Label
        Me.lblWertigkeit14 = New System.Windows.Forms.Label
        Me.lblWertigkeit15 = New System.Windows.Forms.Label
        Me.lblWertigkeit16 = New System.Windows.Forms.Label
        Me.numPos1 = New System.Windows.Forms.NumericUpDown
        Me.numPos2 = New System.Windows.Forms.NumericUpDown
        Me.numPos3 = New System.Windows.Forms.NumericUpDown
        Me.numPos4 = New System.Windows.Forms.NumericUpDown
        Me.numPos5 = New System.Windows.Forms.NumericUpDown
        Me.numPos6 = New System.Windows.Forms.NumericUpDown
        Me.numPos7 = New System.Windows.Forms.NumericUpDown
        Me.numPos8 = New System.Windows.Forms.NumericUpDown
        Me.numPos9 = New System.Windows.Forms.NumericUpDown
        Me.numPos10 = New System.Windows.Forms.NumericUpDown
        Me.numPos11 = New System.Windows.Forms.NumericUpDown
        Me.numPos12 = New System.Windows.Forms.NumericUpDown
        Me.numPos13 = New System.Windows.Forms.NumericUpDown
        Me.numPos14 = New System.Windows.Forms.NumericUpDown
        Me.numPos15 = New System.Windows.Forms.NumericUpDown
        Me.numPos16 = New System.Windows.Forms.NumericUpDown
        CType(Me.numPos1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numPos2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numPos3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numPos4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numPos5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numPos6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numPos7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numPos8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numPos9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numPos10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numPos11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numPos12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numPos13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numPos14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numPos15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numPos16, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblHeader1
        '
        resources.ApplyResources(Me.lblHeader1, "lblHeader1")
        Me.lblHeader1.BackColor = System.Drawing.SystemColors.ControlDark
        Me.lblHeader1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblHeader1.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.lblHeader1.Name = "lblHeader1"
        '
        'lblHeader2
        '
        resources.ApplyResources(Me.lblHeader2, "lblHeader2")
        Me.lblHeader2.BackColor = System.Drawing.SystemColors.ControlDark
        Me.lblHeader2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblHeader2.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.lblHeader2.Name = "lblHeader2"
        '
        'lblHeader3
        '
        resources.ApplyResources(Me.lblHeader3, "lblHeader3")
        Me.lblHeader3.BackColor = System.Drawing.SystemColors.ControlDark
        Me.lblHeader3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblHeader3.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.lblHeader3.Name = "lblHeader3"
        '
        'lblNummer1
        '
        resources.ApplyResources(Me.lblNummer1, "lblNummer1")
        Me.lblNummer1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblNummer1.Name = "lblNummer1"
        '
        'lblNummer2
        '
        resources.ApplyResources(Me.lblNummer2, "lblNummer2")
        Me.lblNummer2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblNummer2.Name = "lblNummer2"
        '
        'lblNummer3
        '
        resources.ApplyResources(Me.lblNummer3, "lblNummer3")
        Me.lblNummer3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblNummer3.Name = "lblNummer3"
        '
        'lblNummer4
        '
        resources.ApplyResources(Me.lblNummer4, "lblNummer4")
        Me.lblNummer4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblNummer4.Name = "lblNummer4"
        '
        'lblNummer5
        '
        resources.ApplyResources(Me.lblNummer5, "lblNummer5")
        Me.lblNummer5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblNummer5.Name = "lblNummer5"
        '
        'lblNummer6
        '
        resources.ApplyResources(Me.lblNummer6, "lblNummer6")
        Me.lblNummer6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblNummer6.Name = "lblNummer6"
        '
        'lblNummer7
        '
        resources.ApplyResources(Me.lblNummer7, "lblNummer7")
        Me.lblNummer7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblNummer7.Name = "lblNummer7"
        '
        'lblNummer8
        '
        resources.ApplyResources(Me.lblNummer8, "lblNummer8")
        Me.lblNummer8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblNummer8.Name = "lblNummer8"
        '
        'lblNummer9
        '
        resources.ApplyResources(Me.lblNummer9, "lblNummer9")
        Me.lblNummer9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblNummer9.Name = "lblNummer9"
        '
        'lblNummer10
        '
        resources.ApplyResources(Me.lblNummer10, "lblNummer10")
        Me.lblNummer10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblNummer10.Name = "lblNummer10"
        '
        'lblNummer11
        '
        resources.ApplyResources(Me.lblNummer11, "lblNummer11")
        Me.lblNummer11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblNummer11.Name = "lblNummer11"
        '
        'lblNummer12
        '
        resources.ApplyResources(Me.lblNummer12, "lblNummer12")
        Me.lblNummer12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblNummer12.Name = "lblNummer12"
        '
        'lblNummer13
        '
        resources.ApplyResources(Me.lblNummer13, "lblNummer13")
        Me.lblNummer13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblNummer13.Name = "lblNummer13"
        '
        'lblNummer14
        '
        resources.ApplyResources(Me.lblNummer14, "lblNummer14")
        Me.lblNummer14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblNummer14.Name = "lblNummer14"
        '
        'lblNummer15
        '
        resources.ApplyResources(Me.lblNummer15, "lblNummer15")
        Me.lblNummer15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblNummer15.Name = "lblNummer15"
        '
        'lblNummer16
        '
        resources.ApplyResources(Me.lblNummer16, "lblNummer16")
        Me.lblNummer16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblNummer16.Name = "lblNummer16"
        '
        'lblWertigkeit1
        '
        resources.ApplyResources(Me.lblWertigkeit1, "lblWertigkeit1")
        Me.lblWertigkeit1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblWertigkeit1.Name = "lblWertigkeit1"
        '
        'lblWertigkeit2
        '
        resources.ApplyResources(Me.lblWertigkeit2, "lblWertigkeit2")
        Me.lblWertigkeit2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblWertigkeit2.Name = "lblWertigkeit2"
        '
        'lblWertigkeit3
        '
        resources.ApplyResources(Me.lblWertigkeit3, "lblWertigkeit3")
        Me.lblWertigkeit3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblWertigkeit3.Name = "lblWertigkeit3"
        '
        'lblWertigkeit4
        '
        resources.ApplyResources(Me.lblWertigkeit4, "lblWertigkeit4")
        Me.lblWertigkeit4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblWertigkeit4.Name = "lblWertigkeit4"
        '
        'lblWertigkeit5
        '
        resources.ApplyResources(Me.lblWertigkeit5, "lblWertigkeit5")
        Me.lblWertigkeit5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblWertigkeit5.Name = "lblWertigkeit5"
        '
        'lblWertigkeit6
        '
        resources.ApplyResources(Me.lblWertigkeit6, "lblWertigkeit6")
        Me.lblWertigkeit6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblWertigkeit6.Name = "lblWertigkeit6"
        '
        'lblWertigkeit7
        '
        resources.ApplyResources(Me.lblWertigkeit7, "lblWertigkeit7")
        Me.lblWertigkeit7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblWertigkeit7.Name = "lblWertigkeit7"
        '
        'lblWertigkeit8
        '
        resources.ApplyResources(Me.lblWertigkeit8, "lblWertigkeit8")
        Me.lblWertigkeit8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblWertigkeit8.Name = "lblWertigkeit8"
        '
        'lblWertigkeit9
        '
        resources.ApplyResources(Me.lblWertigkeit9, "lblWertigkeit9")
        Me.lblWertigkeit9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblWertigkeit9.Name = "lblWertigkeit9"
        '
        'lblWertigkeit10
        '
        resources.ApplyResources(Me.lblWertigkeit10, "lblWertigkeit10")
        Me.lblWertigkeit10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblWertigkeit10.Name = "lblWertigkeit10"
        '
        'lblWertigkeit11
        '
        resources.ApplyResources(Me.lblWertigkeit11, "lblWertigkeit11")
        Me.lblWertigkeit11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblWertigkeit11.Name = "lblWertigkeit11"
        '
        'lblWertigkeit12
        '
        resources.ApplyResources(Me.lblWertigkeit12, "lblWertigkeit12")
        Me.lblWertigkeit12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblWertigkeit12.Name = "lblWertigkeit12"
        '
        'lblWertigkeit13
        '
        resources.ApplyResources(Me.lblWertigkeit13, "lblWertigkeit13")
        Me.lblWertigkeit13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblWertigkeit13.Name = "lblWertigkeit13"
        '
        'lblWertigkeit14
        '
        resources.ApplyResources(Me.lblWertigkeit14, "lblWertigkeit14")
        Me.lblWertigkeit14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblWertigkeit14.Name = "lblWertigkeit14"
        '
        'lblWertigkeit15
        '
        resources.ApplyResources(Me.lblWertigkeit15, "lblWertigkeit15")
        Me.lblWertigkeit15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblWertigkeit15.Name = "lblWertigkeit15"
        '
        'lblWertigkeit16
        '
        resources.ApplyResources(Me.lblWertigkeit16, "lblWertigkeit16")
        Me.lblWertigkeit16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblWertigkeit16.Name = "lblWertigkeit16"
        '
        'numPos1
        '
        resources.ApplyResources(Me.numPos1, "numPos1")
        Me.numPos1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.numPos1.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.numPos1.Name = "numPos1"
        '
        'numPos2
        '
        resources.ApplyResources(Me.numPos2, "numPos2")
        Me.numPos2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.numPos2.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.numPos2.Name = "numPos2"
        '
        'numPos3
        '
        resources.ApplyResources(Me.numPos3, "numPos3")
        Me.numPos3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.numPos3.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.numPos3.Name = "numPos3"
        '
        'numPos4
        '
        resources.ApplyResources(Me.numPos4, "numPos4")
        Me.numPos4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.numPos4.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.numPos4.Name = "numPos4"
        '
        'numPos5
        '
        resources.ApplyResources(Me.numPos5, "numPos5")
        Me.numPos5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.numPos5.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.numPos5.Name = "numPos5"
        '
        'numPos6
        '
        resources.ApplyResources(Me.numPos6, "numPos6")
        Me.numPos6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.numPos6.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.numPos6.Name = "numPos6"
        '
        'numPos7
        '
        resources.ApplyResources(Me.numPos7, "numPos7")
        Me.numPos7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.numPos7.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.numPos7.Name = "numPos7"
        '
        'numPos8
        '
        resources.ApplyResources(Me.numPos8, "numPos8")
        Me.numPos8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.numPos8.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.numPos8.Name = "numPos8"
        '
        'numPos9
        '
        resources.ApplyResources(Me.numPos9, "numPos9")
        Me.numPos9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.numPos9.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.numPos9.Name = "numPos9"
        '
        'numPos10
        '
        resources.ApplyResources(Me.numPos10, "numPos10")
        Me.numPos10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.numPos10.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.numPos10.Name = "numPos10"
        '
        'numPos11
        '
        resources.ApplyResources(Me.numPos11, "numPos11")
        Me.numPos11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.numPos11.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.numPos11.Name = "numPos11"
        '
        'numPos12
        '
        resources.ApplyResources(Me.numPos12, "numPos12")
        Me.numPos12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.numPos12.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.numPos12.Name = "numPos12"
        '
        'numPos13
        '
        resources.ApplyResources(Me.numPos13, "numPos13")
        Me.numPos13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.numPos13.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.numPos13.Name = "numPos13"
        '
        'numPos14
        '
        resources.ApplyResources(Me.numPos14, "numPos14")
        Me.numPos14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.numPos14.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.numPos14.Name = "numPos14"
        '
        'numPos15
        '
        resources.ApplyResources(Me.numPos15, "numPos15")
        Me.numPos15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.numPos15.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.numPos15.Name = "numPos15"
        '
        'numPos16
        '
        resources.ApplyResources(Me.numPos16, "numPos16")
        Me.numPos16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.numPos16.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.numPos16.Name = "numPos16"
        '
        'Sortiergrid
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.numPos16)
        Me.Controls.Add(Me.numPos15)
        Me.Controls.Add(Me.numPos14)
        Me.Controls.Add(Me.numPos13)
        Me.Controls.Add(Me.numPos12)
        Me.Controls.Add(Me.numPos11)
        Me.Controls.Add(Me.numPos10)
        Me.Controls.Add(Me.numPos9)
        Me.Controls.Add(Me.numPos8)
        Me.Controls.Add(Me.numPos7)
        Me.Controls.Add(Me.numPos6)
        Me.Controls.Add(Me.numPos5)
        Me.Controls.Add(Me.numPos4)
        Me.Controls.Add(Me.numPos3)
        Me.Controls.Add(Me.numPos2)
        Me.Controls.Add(Me.numPos1)
        Me.Controls.Add(Me.lblWertigkeit16)
        Me.Controls.Add(Me.lblWertigkeit15)
        Me.Controls.Add(Me.lblWertigkeit14)
        Me.Controls.Add(Me.lblWertigkeit13)
        Me.Controls.Add(Me.lblWertigkeit12)
        Me.Controls.Add(Me.lblWertigkeit11)
        Me.Controls.Add(Me.lblWertigkeit10)
        Me.Controls.Add(Me.lblWertigkeit9)
        Me.Controls.Add(Me.lblWertigkeit8)
        Me.Controls.Add(Me.lblWertigkeit7)
        Me.Controls.Add(Me.lblWertigkeit6)
        Me.Controls.Add(Me.lblWertigkeit5)
        Me.Controls.Add(Me.lblWertigkeit4)
        Me.Controls.Add(Me.lblWertigkeit3)
        Me.Controls.Add(Me.lblWertigkeit2)
        Me.Controls.Add(Me.lblWertigkeit1)
        Me.Controls.Add(Me.lblNummer16)
        Me.Controls.Add(Me.lblNummer15)
        Me.Controls.Add(Me.lblNummer14)
        Me.Controls.Add(Me.lblNummer13)
        Me.Controls.Add(Me.lblNummer12)
        Me.Controls.Add(Me.lblNummer11)
        Me.Controls.Add(Me.lblNummer10)
        Me.Controls.Add(Me.lblNummer9)
        Me.Controls.Add(Me.lblNummer8)
        Me.Controls.Add(Me.lblNummer7)
        Me.Controls.Add(Me.lblNummer6)
        Me.Controls.Add(Me.lblNummer5)
        Me.Controls.Add(Me.lblNummer4)
        Me.Controls.Add(Me.lblNummer3)
        Me.Controls.Add(Me.lblNummer2)
        Me.Controls.Add(Me.lblNummer1)
        Me.Controls.Add(Me.lblHeader3)
        Me.Controls.Add(Me.lblHeader2)
        Me.Controls.Add(Me.lblHeader1)
        Me.Name = "Sortiergrid"
        CType(Me.numPos1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numPos2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numPos3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numPos4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numPos5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numPos6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numPos7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numPos8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numPos9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numPos10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numPos11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numPos12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numPos13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numPos14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numPos15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numPos16, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblHeader1 As System.Windows.Forms.Label
    Friend WithEvents lblHeader2 As System.Windows.Forms.Label
    Friend WithEvents lblHeader3 As System.Windows.Forms.Label
    Friend WithEvents lblNummer1 As System.Windows.Forms.Label
    Friend WithEvents lblNummer2 As System.Windows.Forms.Label
    Friend WithEvents lblNummer3 As System.Windows.Forms.Label
    Friend WithEvents lblNummer4 As System.Windows.Forms.Label
    Friend WithEvents lblNummer5 As System.Windows.Forms.Label
    Friend WithEvents lblNummer6 As System.Windows.Forms.Label
    Friend WithEvents lblNummer7 As System.Windows.Forms.Label
    Friend WithEvents lblNummer8 As System.Windows.Forms.Label
    Friend WithEvents lblNummer9 As System.Windows.Forms.Label
    Friend WithEvents lblNummer10 As System.Windows.Forms.Label
    Friend WithEvents lblNummer11 As System.Windows.Forms.Label
    Friend WithEvents lblNummer12 As System.Windows.Forms.Label
    Friend WithEvents lblNummer13 As System.Windows.Forms.Label
    Friend WithEvents lblNummer14 As System.Windows.Forms.Label
    Friend WithEvents lblNummer15 As System.Windows.Forms.Label
    Friend WithEvents lblNummer16 As System.Windows.Forms.Label
    Friend WithEvents lblWertigkeit1 As System.Windows.Forms.Label
    Friend WithEvents lblWertigkeit2 As System.Windows.Forms.Label
    Friend WithEvents lblWertigkeit3 As System.Windows.Forms.Label
    Friend WithEvents lblWertigkeit4 As System.Windows.Forms.Label
    Friend WithEvents lblWertigkeit5 As System.Windows.Forms.Label
    Friend WithEvents lblWertigkeit6 As System.Windows.Forms.Label
    Friend WithEvents lblWertigkeit7 As System.Windows.Forms.Label
    Friend WithEvents lblWertigkeit8 As System.Windows.Forms.Label
    Friend WithEvents lblWertigkeit9 As System.Windows.Forms.Label
    Friend WithEvents lblWertigkeit10 As System.Windows.Forms.Label
    Friend WithEvents lblWertigkeit11 As System.Windows.Forms.Label
    Friend WithEvents lblWertigkeit12 As System.Windows.Forms.Label
    Friend WithEvents lblWertigkeit13 As System.Windows.Forms.Label
    Friend WithEvents lblWertigkeit14 As System.Windows.Forms.Label
    Friend WithEvents lblWertigkeit15 As System.Windows.Forms.Label
    Friend WithEvents lblWertigkeit16 As System.Windows.Forms.Label
    Friend WithEvents numPos1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents numPos2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents numPos3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents numPos4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents numPos5 As System.Windows.Forms.NumericUpDown
    Friend WithEvents numPos6 As System.Windows.Forms.NumericUpDown
    Friend WithEvents numPos7 As System.Windows.Forms.NumericUpDown
    Friend WithEvents numPos8 As System.Windows.Forms.NumericUpDown
    Friend WithEvents numPos9 As System.Windows.Forms.NumericUpDown
    Friend WithEvents numPos10 As System.Windows.Forms.NumericUpDown
    Friend WithEvents numPos11 As System.Windows.Forms.NumericUpDown
    Friend WithEvents numPos12 As System.Windows.Forms.NumericUpDown
    Friend WithEvents numPos13 As System.Windows.Forms.NumericUpDown
    Friend WithEvents numPos14 As System.Windows.Forms.NumericUpDown
    Friend WithEvents numPos15 As System.Windows.Forms.NumericUpDown
    Friend WithEvents numPos16 As System.Windows.Forms.NumericUpDown

End Class
