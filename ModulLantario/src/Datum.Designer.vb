Partial Class Datum
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents cmdok As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents dupStunden As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmdAbbrechen As System.Windows.Forms.Button
    Friend WithEvents dupMinuten As System.Windows.Forms.NumericUpDown
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents MonthCalendar1 As System.Windows.Forms.MonthCalendar
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Datum))
        Me.cmdok = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.dupMinuten = New System.Windows.Forms.NumericUpDown()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.dupStunden = New System.Windows.Forms.NumericUpDown()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmdAbbrechen = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.MonthCalendar1 = New System.Windows.Forms.MonthCalendar()
        Me.Panel1.SuspendLayout()
        CType(Me.dupMinuten, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dupStunden, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdok
        '
        Me.cmdok.AccessibleDescription = Nothing
        Me.cmdok.AccessibleName = Nothing
        resources.ApplyResources(Me.cmdok, "cmdok")
        Me.cmdok.BackgroundImage = Nothing
        Me.cmdok.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.cmdok.Font = Nothing
        Me.cmdok.Name = "cmdok"
        '
        'Panel1
        '
        Me.Panel1.AccessibleDescription = Nothing
        Me.Panel1.AccessibleName = Nothing
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.BackgroundImage = Nothing
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.dupMinuten)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.dupStunden)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Font = Nothing
        Me.Panel1.Name = "Panel1"
        '
        'Label3
        '
        Me.Label3.AccessibleDescription = Nothing
        Me.Label3.AccessibleName = Nothing
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'dupMinuten
        '
        Me.dupMinuten.AccessibleDescription = Nothing
        Me.dupMinuten.AccessibleName = Nothing
        resources.ApplyResources(Me.dupMinuten, "dupMinuten")
        Me.dupMinuten.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.dupMinuten.Name = "dupMinuten"
        '
        'Label2
        '
        Me.Label2.AccessibleDescription = Nothing
        Me.Label2.AccessibleName = Nothing
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'dupStunden
        '
        Me.dupStunden.AccessibleDescription = Nothing
        Me.dupStunden.AccessibleName = Nothing
        resources.ApplyResources(Me.dupStunden, "dupStunden")
        Me.dupStunden.Maximum = New Decimal(New Integer() {23, 0, 0, 0})
        Me.dupStunden.Name = "dupStunden"
        '
        'Label1
        '
        Me.Label1.AccessibleDescription = Nothing
        Me.Label1.AccessibleName = Nothing
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'cmdAbbrechen
        '
        Me.cmdAbbrechen.AccessibleDescription = Nothing
        Me.cmdAbbrechen.AccessibleName = Nothing
        resources.ApplyResources(Me.cmdAbbrechen, "cmdAbbrechen")
        Me.cmdAbbrechen.BackgroundImage = Nothing
        Me.cmdAbbrechen.DialogResult = System.Windows.Forms.DialogResult.Abort
        Me.cmdAbbrechen.Font = Nothing
        Me.cmdAbbrechen.Name = "cmdAbbrechen"
        '
        'Panel2
        '
        Me.Panel2.AccessibleDescription = Nothing
        Me.Panel2.AccessibleName = Nothing
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Panel2.BackgroundImage = Nothing
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.MonthCalendar1)
        Me.Panel2.Font = Nothing
        Me.Panel2.Name = "Panel2"
        '
        'MonthCalendar1
        '
        Me.MonthCalendar1.AccessibleDescription = Nothing
        Me.MonthCalendar1.AccessibleName = Nothing
        resources.ApplyResources(Me.MonthCalendar1, "MonthCalendar1")
        Me.MonthCalendar1.BackgroundImage = Nothing
        Me.MonthCalendar1.MaxSelectionCount = 1
        Me.MonthCalendar1.Name = "MonthCalendar1"
        '
        'Datum
        '
        Me.AccessibleDescription = Nothing
        Me.AccessibleName = Nothing
        resources.ApplyResources(Me, "$this")
        Me.BackgroundImage = Nothing
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.cmdAbbrechen)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.cmdok)
        Me.Font = Nothing
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Datum"
        Me.Panel1.ResumeLayout(False)
        CType(Me.dupMinuten, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dupStunden, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
