Partial Class AutomatenspezifischPL100
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            ToolTipInfo.Dispose()
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AutomatenspezifischPL100))
        Me.fraAllgemein = New System.Windows.Forms.GroupBox
        Me.txtNachkommastellen = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtVersion = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtAutomatentyp = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.fraAutomat = New System.Windows.Forms.GroupBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.txtVariante = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtTelefonnummerRZ = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtTelefonnummer = New System.Windows.Forms.TextBox
        Me.cboWährung = New System.Windows.Forms.ComboBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtCodeB = New System.Windows.Forms.TextBox
        Me.txtCodeA = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtAutomatenNr = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.cboLändercode = New System.Windows.Forms.ComboBox
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog
        Me.fraDruckerdaten = New System.Windows.Forms.GroupBox
        Me.txtServicetelefonnummer = New System.Windows.Forms.TextBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.txtFirmaOrt = New System.Windows.Forms.TextBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.txtFirmaPLZ = New System.Windows.Forms.TextBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.txtFirmaStrasse = New System.Windows.Forms.TextBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.txtStandortZusatz = New System.Windows.Forms.TextBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.txtStandortStrasse = New System.Windows.Forms.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.txtStandortPLZ = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.txtStandort = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.txtFirma = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.fraAllgemein.SuspendLayout()
        Me.fraAutomat.SuspendLayout()
        Me.fraDruckerdaten.SuspendLayout()
        Me.SuspendLayout()
        '
        'fraAllgemein
        '
        Me.fraAllgemein.AccessibleDescription = Nothing
        Me.fraAllgemein.AccessibleName = Nothing
        resources.ApplyResources(Me.fraAllgemein, "fraAllgemein")
        Me.fraAllgemein.BackgroundImage = Nothing
        Me.fraAllgemein.Controls.Add(Me.txtNachkommastellen)
        Me.fraAllgemein.Controls.Add(Me.Label8)
        Me.fraAllgemein.Controls.Add(Me.txtVersion)
        Me.fraAllgemein.Controls.Add(Me.Label5)
        Me.fraAllgemein.Controls.Add(Me.txtAutomatentyp)
        Me.fraAllgemein.Controls.Add(Me.Label14)
        Me.fraAllgemein.Font = Nothing
        Me.fraAllgemein.Name = "fraAllgemein"
        Me.fraAllgemein.TabStop = False
        '
        'txtNachkommastellen
        '
        Me.txtNachkommastellen.AccessibleDescription = Nothing
        Me.txtNachkommastellen.AccessibleName = Nothing
        resources.ApplyResources(Me.txtNachkommastellen, "txtNachkommastellen")
        Me.txtNachkommastellen.BackgroundImage = Nothing
        Me.txtNachkommastellen.Font = Nothing
        Me.txtNachkommastellen.Name = "txtNachkommastellen"
        Me.txtNachkommastellen.ReadOnly = True
        '
        'Label8
        '
        Me.Label8.AccessibleDescription = Nothing
        Me.Label8.AccessibleName = Nothing
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Font = Nothing
        Me.Label8.Name = "Label8"
        '
        'txtVersion
        '
        Me.txtVersion.AccessibleDescription = Nothing
        Me.txtVersion.AccessibleName = Nothing
        resources.ApplyResources(Me.txtVersion, "txtVersion")
        Me.txtVersion.BackgroundImage = Nothing
        Me.txtVersion.Font = Nothing
        Me.txtVersion.Name = "txtVersion"
        Me.txtVersion.ReadOnly = True
        '
        'Label5
        '
        Me.Label5.AccessibleDescription = Nothing
        Me.Label5.AccessibleName = Nothing
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Font = Nothing
        Me.Label5.Name = "Label5"
        '
        'txtAutomatentyp
        '
        Me.txtAutomatentyp.AccessibleDescription = Nothing
        Me.txtAutomatentyp.AccessibleName = Nothing
        resources.ApplyResources(Me.txtAutomatentyp, "txtAutomatentyp")
        Me.txtAutomatentyp.BackgroundImage = Nothing
        Me.txtAutomatentyp.Font = Nothing
        Me.txtAutomatentyp.Name = "txtAutomatentyp"
        Me.txtAutomatentyp.ReadOnly = True
        '
        'Label14
        '
        Me.Label14.AccessibleDescription = Nothing
        Me.Label14.AccessibleName = Nothing
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.Font = Nothing
        Me.Label14.Name = "Label14"
        '
        'fraAutomat
        '
        Me.fraAutomat.AccessibleDescription = Nothing
        Me.fraAutomat.AccessibleName = Nothing
        resources.ApplyResources(Me.fraAutomat, "fraAutomat")
        Me.fraAutomat.BackgroundImage = Nothing
        Me.fraAutomat.Controls.Add(Me.Label15)
        Me.fraAutomat.Controls.Add(Me.txtVariante)
        Me.fraAutomat.Controls.Add(Me.Label7)
        Me.fraAutomat.Controls.Add(Me.txtTelefonnummerRZ)
        Me.fraAutomat.Controls.Add(Me.Label1)
        Me.fraAutomat.Controls.Add(Me.txtTelefonnummer)
        Me.fraAutomat.Controls.Add(Me.cboWährung)
        Me.fraAutomat.Controls.Add(Me.Label11)
        Me.fraAutomat.Controls.Add(Me.Label10)
        Me.fraAutomat.Controls.Add(Me.Label9)
        Me.fraAutomat.Controls.Add(Me.txtCodeB)
        Me.fraAutomat.Controls.Add(Me.txtCodeA)
        Me.fraAutomat.Controls.Add(Me.Label6)
        Me.fraAutomat.Controls.Add(Me.txtAutomatenNr)
        Me.fraAutomat.Controls.Add(Me.Label4)
        Me.fraAutomat.Controls.Add(Me.cboLändercode)
        Me.fraAutomat.Font = Nothing
        Me.fraAutomat.Name = "fraAutomat"
        Me.fraAutomat.TabStop = False
        '
        'Label15
        '
        Me.Label15.AccessibleDescription = Nothing
        Me.Label15.AccessibleName = Nothing
        resources.ApplyResources(Me.Label15, "Label15")
        Me.Label15.Font = Nothing
        Me.Label15.Name = "Label15"
        '
        'txtVariante
        '
        Me.txtVariante.AccessibleDescription = Nothing
        Me.txtVariante.AccessibleName = Nothing
        resources.ApplyResources(Me.txtVariante, "txtVariante")
        Me.txtVariante.BackgroundImage = Nothing
        Me.txtVariante.Font = Nothing
        Me.txtVariante.Name = "txtVariante"
        '
        'Label7
        '
        Me.Label7.AccessibleDescription = Nothing
        Me.Label7.AccessibleName = Nothing
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Font = Nothing
        Me.Label7.Name = "Label7"
        '
        'txtTelefonnummerRZ
        '
        Me.txtTelefonnummerRZ.AccessibleDescription = Nothing
        Me.txtTelefonnummerRZ.AccessibleName = Nothing
        resources.ApplyResources(Me.txtTelefonnummerRZ, "txtTelefonnummerRZ")
        Me.txtTelefonnummerRZ.BackgroundImage = Nothing
        Me.txtTelefonnummerRZ.Font = Nothing
        Me.txtTelefonnummerRZ.Name = "txtTelefonnummerRZ"
        '
        'Label1
        '
        Me.Label1.AccessibleDescription = Nothing
        Me.Label1.AccessibleName = Nothing
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Font = Nothing
        Me.Label1.Name = "Label1"
        '
        'txtTelefonnummer
        '
        Me.txtTelefonnummer.AccessibleDescription = Nothing
        Me.txtTelefonnummer.AccessibleName = Nothing
        resources.ApplyResources(Me.txtTelefonnummer, "txtTelefonnummer")
        Me.txtTelefonnummer.BackgroundImage = Nothing
        Me.txtTelefonnummer.Font = Nothing
        Me.txtTelefonnummer.Name = "txtTelefonnummer"
        '
        'cboWährung
        '
        Me.cboWährung.AccessibleDescription = Nothing
        Me.cboWährung.AccessibleName = Nothing
        resources.ApplyResources(Me.cboWährung, "cboWährung")
        Me.cboWährung.BackgroundImage = Nothing
        Me.cboWährung.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboWährung.Font = Nothing
        Me.cboWährung.Name = "cboWährung"
        '
        'Label11
        '
        Me.Label11.AccessibleDescription = Nothing
        Me.Label11.AccessibleName = Nothing
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.Font = Nothing
        Me.Label11.Name = "Label11"
        '
        'Label10
        '
        Me.Label10.AccessibleDescription = Nothing
        Me.Label10.AccessibleName = Nothing
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.Font = Nothing
        Me.Label10.Name = "Label10"
        '
        'Label9
        '
        Me.Label9.AccessibleDescription = Nothing
        Me.Label9.AccessibleName = Nothing
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Font = Nothing
        Me.Label9.Name = "Label9"
        '
        'txtCodeB
        '
        Me.txtCodeB.AccessibleDescription = Nothing
        Me.txtCodeB.AccessibleName = Nothing
        resources.ApplyResources(Me.txtCodeB, "txtCodeB")
        Me.txtCodeB.BackgroundImage = Nothing
        Me.txtCodeB.Font = Nothing
        Me.txtCodeB.Name = "txtCodeB"
        '
        'txtCodeA
        '
        Me.txtCodeA.AccessibleDescription = Nothing
        Me.txtCodeA.AccessibleName = Nothing
        resources.ApplyResources(Me.txtCodeA, "txtCodeA")
        Me.txtCodeA.BackgroundImage = Nothing
        Me.txtCodeA.Font = Nothing
        Me.txtCodeA.Name = "txtCodeA"
        '
        'Label6
        '
        Me.Label6.AccessibleDescription = Nothing
        Me.Label6.AccessibleName = Nothing
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Font = Nothing
        Me.Label6.Name = "Label6"
        '
        'txtAutomatenNr
        '
        Me.txtAutomatenNr.AccessibleDescription = Nothing
        Me.txtAutomatenNr.AccessibleName = Nothing
        resources.ApplyResources(Me.txtAutomatenNr, "txtAutomatenNr")
        Me.txtAutomatenNr.BackgroundImage = Nothing
        Me.txtAutomatenNr.Font = Nothing
        Me.txtAutomatenNr.Name = "txtAutomatenNr"
        '
        'Label4
        '
        Me.Label4.AccessibleDescription = Nothing
        Me.Label4.AccessibleName = Nothing
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Font = Nothing
        Me.Label4.Name = "Label4"
        '
        'cboLändercode
        '
        Me.cboLändercode.AccessibleDescription = Nothing
        Me.cboLändercode.AccessibleName = Nothing
        resources.ApplyResources(Me.cboLändercode, "cboLändercode")
        Me.cboLändercode.BackgroundImage = Nothing
        Me.cboLändercode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLändercode.Font = Nothing
        Me.cboLändercode.Name = "cboLändercode"
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.DefaultExt = "xls"
        resources.ApplyResources(Me.SaveFileDialog1, "SaveFileDialog1")
        '
        'PrintDocument1
        '
        '
        'PrintDialog1
        '
        Me.PrintDialog1.Document = Me.PrintDocument1
        '
        'PrintPreviewDialog1
        '
        Me.PrintPreviewDialog1.AccessibleDescription = Nothing
        Me.PrintPreviewDialog1.AccessibleName = Nothing
        resources.ApplyResources(Me.PrintPreviewDialog1, "PrintPreviewDialog1")
        Me.PrintPreviewDialog1.BackgroundImage = Nothing
        Me.PrintPreviewDialog1.Document = Me.PrintDocument1
        Me.PrintPreviewDialog1.Font = Nothing
        Me.PrintPreviewDialog1.Name = "PrintPreviewDialog1"
        '
        'fraDruckerdaten
        '
        Me.fraDruckerdaten.AccessibleDescription = Nothing
        Me.fraDruckerdaten.AccessibleName = Nothing
        resources.ApplyResources(Me.fraDruckerdaten, "fraDruckerdaten")
        Me.fraDruckerdaten.BackgroundImage = Nothing
        Me.fraDruckerdaten.Controls.Add(Me.txtServicetelefonnummer)
        Me.fraDruckerdaten.Controls.Add(Me.Label21)
        Me.fraDruckerdaten.Controls.Add(Me.txtFirmaOrt)
        Me.fraDruckerdaten.Controls.Add(Me.Label20)
        Me.fraDruckerdaten.Controls.Add(Me.txtFirmaPLZ)
        Me.fraDruckerdaten.Controls.Add(Me.Label19)
        Me.fraDruckerdaten.Controls.Add(Me.txtFirmaStrasse)
        Me.fraDruckerdaten.Controls.Add(Me.Label18)
        Me.fraDruckerdaten.Controls.Add(Me.txtStandortZusatz)
        Me.fraDruckerdaten.Controls.Add(Me.Label17)
        Me.fraDruckerdaten.Controls.Add(Me.txtStandortStrasse)
        Me.fraDruckerdaten.Controls.Add(Me.Label16)
        Me.fraDruckerdaten.Controls.Add(Me.txtStandortPLZ)
        Me.fraDruckerdaten.Controls.Add(Me.Label13)
        Me.fraDruckerdaten.Controls.Add(Me.txtStandort)
        Me.fraDruckerdaten.Controls.Add(Me.Label12)
        Me.fraDruckerdaten.Controls.Add(Me.txtFirma)
        Me.fraDruckerdaten.Controls.Add(Me.Label3)
        Me.fraDruckerdaten.Font = Nothing
        Me.fraDruckerdaten.Name = "fraDruckerdaten"
        Me.fraDruckerdaten.TabStop = False
        '
        'txtServicetelefonnummer
        '
        Me.txtServicetelefonnummer.AccessibleDescription = Nothing
        Me.txtServicetelefonnummer.AccessibleName = Nothing
        resources.ApplyResources(Me.txtServicetelefonnummer, "txtServicetelefonnummer")
        Me.txtServicetelefonnummer.BackgroundImage = Nothing
        Me.txtServicetelefonnummer.Font = Nothing
        Me.txtServicetelefonnummer.Name = "txtServicetelefonnummer"
        '
        'Label21
        '
        Me.Label21.AccessibleDescription = Nothing
        Me.Label21.AccessibleName = Nothing
        resources.ApplyResources(Me.Label21, "Label21")
        Me.Label21.Font = Nothing
        Me.Label21.Name = "Label21"
        '
        'txtFirmaOrt
        '
        Me.txtFirmaOrt.AccessibleDescription = Nothing
        Me.txtFirmaOrt.AccessibleName = Nothing
        resources.ApplyResources(Me.txtFirmaOrt, "txtFirmaOrt")
        Me.txtFirmaOrt.BackgroundImage = Nothing
        Me.txtFirmaOrt.Font = Nothing
        Me.txtFirmaOrt.Name = "txtFirmaOrt"
        '
        'Label20
        '
        Me.Label20.AccessibleDescription = Nothing
        Me.Label20.AccessibleName = Nothing
        resources.ApplyResources(Me.Label20, "Label20")
        Me.Label20.Font = Nothing
        Me.Label20.Name = "Label20"
        '
        'txtFirmaPLZ
        '
        Me.txtFirmaPLZ.AccessibleDescription = Nothing
        Me.txtFirmaPLZ.AccessibleName = Nothing
        resources.ApplyResources(Me.txtFirmaPLZ, "txtFirmaPLZ")
        Me.txtFirmaPLZ.BackgroundImage = Nothing
        Me.txtFirmaPLZ.Font = Nothing
        Me.txtFirmaPLZ.Name = "txtFirmaPLZ"
        '
        'Label19
        '
        Me.Label19.AccessibleDescription = Nothing
        Me.Label19.AccessibleName = Nothing
        resources.ApplyResources(Me.Label19, "Label19")
        Me.Label19.Font = Nothing
        Me.Label19.Name = "Label19"
        '
        'txtFirmaStrasse
        '
        Me.txtFirmaStrasse.AccessibleDescription = Nothing
        Me.txtFirmaStrasse.AccessibleName = Nothing
        resources.ApplyResources(Me.txtFirmaStrasse, "txtFirmaStrasse")
        Me.txtFirmaStrasse.BackgroundImage = Nothing
        Me.txtFirmaStrasse.Font = Nothing
        Me.txtFirmaStrasse.Name = "txtFirmaStrasse"
        '
        'Label18
        '
        Me.Label18.AccessibleDescription = Nothing
        Me.Label18.AccessibleName = Nothing
        resources.ApplyResources(Me.Label18, "Label18")
        Me.Label18.Font = Nothing
        Me.Label18.Name = "Label18"
        '
        'txtStandortZusatz
        '
        Me.txtStandortZusatz.AccessibleDescription = Nothing
        Me.txtStandortZusatz.AccessibleName = Nothing
        resources.ApplyResources(Me.txtStandortZusatz, "txtStandortZusatz")
        Me.txtStandortZusatz.BackgroundImage = Nothing
        Me.txtStandortZusatz.Font = Nothing
        Me.txtStandortZusatz.Name = "txtStandortZusatz"
        '
        'Label17
        '
        Me.Label17.AccessibleDescription = Nothing
        Me.Label17.AccessibleName = Nothing
        resources.ApplyResources(Me.Label17, "Label17")
        Me.Label17.Font = Nothing
        Me.Label17.Name = "Label17"
        '
        'txtStandortStrasse
        '
        Me.txtStandortStrasse.AccessibleDescription = Nothing
        Me.txtStandortStrasse.AccessibleName = Nothing
        resources.ApplyResources(Me.txtStandortStrasse, "txtStandortStrasse")
        Me.txtStandortStrasse.BackgroundImage = Nothing
        Me.txtStandortStrasse.Font = Nothing
        Me.txtStandortStrasse.Name = "txtStandortStrasse"
        '
        'Label16
        '
        Me.Label16.AccessibleDescription = Nothing
        Me.Label16.AccessibleName = Nothing
        resources.ApplyResources(Me.Label16, "Label16")
        Me.Label16.Font = Nothing
        Me.Label16.Name = "Label16"
        '
        'txtStandortPLZ
        '
        Me.txtStandortPLZ.AccessibleDescription = Nothing
        Me.txtStandortPLZ.AccessibleName = Nothing
        resources.ApplyResources(Me.txtStandortPLZ, "txtStandortPLZ")
        Me.txtStandortPLZ.BackgroundImage = Nothing
        Me.txtStandortPLZ.Font = Nothing
        Me.txtStandortPLZ.Name = "txtStandortPLZ"
        '
        'Label13
        '
        Me.Label13.AccessibleDescription = Nothing
        Me.Label13.AccessibleName = Nothing
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.Font = Nothing
        Me.Label13.Name = "Label13"
        '
        'txtStandort
        '
        Me.txtStandort.AccessibleDescription = Nothing
        Me.txtStandort.AccessibleName = Nothing
        resources.ApplyResources(Me.txtStandort, "txtStandort")
        Me.txtStandort.BackgroundImage = Nothing
        Me.txtStandort.Font = Nothing
        Me.txtStandort.Name = "txtStandort"
        '
        'Label12
        '
        Me.Label12.AccessibleDescription = Nothing
        Me.Label12.AccessibleName = Nothing
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.Font = Nothing
        Me.Label12.Name = "Label12"
        '
        'txtFirma
        '
        Me.txtFirma.AccessibleDescription = Nothing
        Me.txtFirma.AccessibleName = Nothing
        resources.ApplyResources(Me.txtFirma, "txtFirma")
        Me.txtFirma.BackgroundImage = Nothing
        Me.txtFirma.Font = Nothing
        Me.txtFirma.Name = "txtFirma"
        '
        'Label3
        '
        Me.Label3.AccessibleDescription = Nothing
        Me.Label3.AccessibleName = Nothing
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Font = Nothing
        Me.Label3.Name = "Label3"
        '
        'AutomatenspezifischPL100
        '
        Me.AccessibleDescription = Nothing
        Me.AccessibleName = Nothing
        resources.ApplyResources(Me, "$this")
        Me.BackgroundImage = Nothing
        Me.Controls.Add(Me.fraDruckerdaten)
        Me.Controls.Add(Me.fraAllgemein)
        Me.Controls.Add(Me.fraAutomat)
        Me.Font = Nothing
        Me.Name = "AutomatenspezifischPL100"
        Me.fraAllgemein.ResumeLayout(False)
        Me.fraAllgemein.PerformLayout()
        Me.fraAutomat.ResumeLayout(False)
        Me.fraAutomat.PerformLayout()
        Me.fraDruckerdaten.ResumeLayout(False)
        Me.fraDruckerdaten.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents fraAllgemein As System.Windows.Forms.GroupBox
    Friend WithEvents txtNachkommastellen As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtVersion As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtAutomatentyp As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents fraAutomat As System.Windows.Forms.GroupBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtVariante As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtTelefonnummerRZ As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtTelefonnummer As System.Windows.Forms.TextBox
    Friend WithEvents cboWährung As System.Windows.Forms.ComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtCodeB As System.Windows.Forms.TextBox
    Friend WithEvents txtCodeA As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtAutomatenNr As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cboLändercode As System.Windows.Forms.ComboBox
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents PrintPreviewDialog1 As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents fraDruckerdaten As System.Windows.Forms.GroupBox
    Friend WithEvents txtFirma As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtStandort As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtStandortPLZ As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtStandortStrasse As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtStandortZusatz As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtFirmaStrasse As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtFirmaPLZ As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents txtFirmaOrt As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents txtServicetelefonnummer As System.Windows.Forms.TextBox
End Class
