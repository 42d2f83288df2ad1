Imports System
Imports System.Xml.Serialization
Imports System.ComponentModel
Imports System.Windows.Forms
Imports System.Resources
Imports BasisModul
Imports NordaTra
Imports LanveTec
Imports GarreZo
Imports Common = BasisModul.CBase
Imports C1.C1Excel
Imports FehlerMeldung
Imports System.Drawing.Color
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Drawing.Text
Imports Anwahl

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ZuordnungHG
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' The five Font fields stay Nothing until assigned, and InitializeComponent does not set them,
    ''' so each must be given a Font before it is used to measure or draw text.
    ''' </summary>
    Dim printFont As Font
    Dim ÜberschriftFont As Font
    Dim ZwischenüberschriftFont As Font
    Dim ZwischenüberschriftFont1 As Font
    Dim HeaderFont As Font
    Dim PrintPage As Integer
    Private m_IData As CIData
    Dim Nachkommastellen As DataObj
    Dim Ländercode As DataObj
    Dim Währung As DataObj
    Dim intNachkommastellen As Integer
    Dim strWährung As String
    Dim SondereinstellungenB As DataObj
    Dim strSondereinstellungenb As String
    Dim Variante As DataObj
    ''' <summary>
    ''' Bound 108 gives 109 elements, fewer than the 211 of the selection arrays, so an index valid
    ''' there can overflow here.
    ''' </summary>
    Dim Produkttext(108) As DataObj
    Dim boolStart As Boolean
    ''' <summary>
    ''' An upper bound of 210 gives 211 elements, indices 0 to 210; the selection arrays below share
    ''' this bound, so an index in range for one is in range for the others.
    ''' </summary>
    Dim WahlZuSchacht(210) As DataObj
    Dim Wahlnummer As Integer
    ''' <summary>
    ''' Dim creates only the array: each of its 211 elements starts as Nothing rather than an empty
    ''' string. VB's = operator treats Nothing as equal to "", but calling a member such as Length
    ''' on an unset element throws NullReferenceException.
    ''' </summary>
    Dim Schachtzuordnung(210) As String
    Dim VergleichSchacht(210) As String
    Dim SperrenWahl(210) As DataObj
    Dim WahlStatus(210) As String
    Dim SperrzeitenAktiv As DataObj
    ''' <summary>
    ''' Each DataObj array starts with all 211 elements as Nothing, so every slot must be assigned
    ''' before any member is read through it.
    ''' </summary>
    Dim Preis1(210) As DataObj
    Dim Preis2(210) As DataObj
    Dim Displaybezeichnung(210) As DataObj
    Dim PreisCash(210) As DataObj
    Dim PreisListe1(210) As DataObj
    Dim PreisListe2(210) As DataObj
    Dim StrPreis1(210) As String
    Dim StrPreis2(210) As String
    Dim StrPreisCash(210) As String
    Dim StrPreisListe1(210) As String
    Dim StrPreisListe2(210) As String
    Dim StrDisplaybezeichnung(210) As String
    Dim boolDrucken As Boolean
    Dim Auswahlbetätigt As Boolean
    Dim ImagePath As String
    Dim ImageFile As String
    Dim strVariante As String
    Dim boolAllePreiseÄndern As Boolean = False
    Dim boolÄnderungsabfrage As Boolean = False
    Dim i_buttonChecked As Int32
    Dim boolUm1 As Boolean
    Dim boolUm2 As Boolean
    Dim boolMitTouch As Boolean = False
    Dim MehrfachProdukte As Boolean = False
    ''' <summary>
    ''' The starting values 29 and 60 fall inside the 0 to 108 range of Produkttext and the 0 to 210
    ''' range of the selection arrays, so they can index either set.
    ''' </summary>
    Dim BecherIndex As Integer = 29
    Dim Becher2Index As Integer = 60
    ' Instanzierung von Anwahl
    Friend WithEvents Anwahl_Touch1 As Anwahl_Touch
    Friend WithEvents Anwahl_Piacere1 As Anwahl_Piacere
    Friend WithEvents Anwahl_SielCup1 As Anwahl_SielCup
    Friend WithEvents Anwahl_Sigusto32_1 As Anwahl_Sigusto32

    ''' <summary>
    ''' SortedList keeps its keys in order and throws ArgumentException when Add is given a key it
    ''' already holds.
    ''' </summary>
    Dim SelectProduktIndex As SortedList = New System.Collections.SortedList
    Public NewDataWithTouch As Boolean = False
    ''' <summary>
    ''' A Const is copied into callers at compile time, so code in other assemblies keeps the old
    ''' value until rebuilt.
    ''' </summary>
    Public Const NO_OF_KEYS_ON_PAD As Integer = 16

    ''' <summary>
    ''' Field initializers run before the constructor body, so this ToolTip already exists when
    ''' InitializeComponent runs. It is not placed in components, so it is released in
    ''' ZuordnungHG_Disposed instead.
    ''' </summary>
    Private ToolTipInfo As New ToolTip
    ''' <summary>
    ''' InitializeComponent declares its own local named resources, a ComponentResourceManager,
    ''' which hides this field inside that method, so the field does not apply the designer layout.
    ''' </summary>
    Private resources As ResourceManager = New ResourceManager(GetType(ZuordnungHG))
    ''' <summary>
    ''' Starts at 255, which is none of TabControl3's page indices, 0 to 2.
    ''' </summary>
    Private OldTabIndex As Int32 = 255

    ''' <summary>
    ''' All control fields stay Nothing until InitializeComponent has run, so nothing may touch them
    ''' before this call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' With disposing False the call comes from the finalizer, where other managed objects
            ' must not be touched.
            If disposing AndAlso components IsNot Nothing Then
                ' Nothing in the InitializeComponent above assigns components, so it stays Nothing
                ' and this call is skipped; the call only runs once something fills that
                ' container.
                components.Dispose()
            End If
        Finally
            ' Runs in Finally so the base control is released even if disposing the components
            ' throws.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ZuordnungHG))
        Me.TabControl3 = New System.Windows.Forms.TabControl
        Me.Zuordnung = New System.Windows.Forms.TabPage
        Me.fraSchacht = New System.Windows.Forms.GroupBox
        Me.fraProdukte = New System.Windows.Forms.GroupBox
        Me.fraZuwahl = New System.Windows.Forms.GroupBox
        Me.Preise = New System.Windows.Forms.TabPage
        Me.optPreisliste1 = New System.Windows.Forms.RadioButton
        Me.optPreisliste2 = New System.Windows.Forms.RadioButton
        Me.fraBecherpreis = New System.Windows.Forms.GroupBox
        Me.pnlBecher2 = New System.Windows.Forms.Panel
        Me.Label2 = New System.Windows.Forms.Label
        Me.pnlBecher1 = New System.Windows.Forms.Panel
        Me.Label1 = New System.Windows.Forms.Label
        Me.pnlPreise = New System.Windows.Forms.Panel
        Me.optPreisB = New System.Windows.Forms.RadioButton
        Me.optPreisA = New System.Windows.Forms.RadioButton
        Me.Einstellungen = New System.Windows.Forms.TabPage
        Me.pnlEinstellungen = New System.Windows.Forms.Panel
        Me.chkUm2 = New System.Windows.Forms.CheckBox
        Me.chkUm1 = New System.Windows.Forms.CheckBox
        Me.lblEbene = New System.Windows.Forms.Label
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog
        Me.Becherpreis2 = New ModulLantario.Preisanzeige
        Me.Becherpreis1 = New ModulLantario.Preisanzeige
        Me.TabControl3.SuspendLayout()
        Me.Zuordnung.SuspendLayout()
        Me.fraSchacht.SuspendLayout()
        Me.Preise.SuspendLayout()
        Me.fraBecherpreis.SuspendLayout()
        Me.pnlBecher2.SuspendLayout()
        Me.pnlBecher1.SuspendLayout()
        Me.Einstellungen.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl3
        '
        resources.ApplyResources(Me.TabControl3, "TabControl3")
        Me.TabControl3.Controls.Add(Me.Zuordnung)
        Me.TabControl3.Controls.Add(Me.Preise)
        Me.TabControl3.Controls.Add(Me.Einstellungen)
        Me.TabControl3.Name = "TabControl3"
        Me.TabControl3.SelectedIndex = 0
        '
        'Zuordnung
        '
        Me.Zuordnung.BackColor = System.Drawing.Color.Transparent
        Me.Zuordnung.Controls.Add(Me.fraSchacht)
        resources.ApplyResources(Me.Zuordnung, "Zuordnung")
        Me.Zuordnung.Name = "Zuordnung"
        Me.Zuordnung.UseVisualStyleBackColor = True
        '
        'fraSchacht
        '
        resources.ApplyResources(Me.fraSchacht, "fraSchacht")
        Me.fraSchacht.BackColor = System.Drawing.Color.Transparent
        Me.fraSchacht.Controls.Add(Me.fraProdukte)
        Me.fraSchacht.Controls.Add(Me.fraZuwahl)
        Me.fraSchacht.Name = "fraSchacht"
        Me.fraSchacht.TabStop = False
        '
        'fraProdukte
        '
        resources.ApplyResources(Me.fraProdukte, "fraProdukte")
        Me.fraProdukte.Name = "fraProdukte"
        Me.fraProdukte.TabStop = False
        '
        'fraZuwahl
        '
        resources.ApplyResources(Me.fraZuwahl, "fraZuwahl")
        Me.fraZuwahl.Name = "fraZuwahl"
        Me.fraZuwahl.TabStop = False
        '
        'Preise
        '
        Me.Preise.BackColor = System.Drawing.Color.Transparent
        Me.Preise.Controls.Add(Me.optPreisliste1)
        Me.Preise.Controls.Add(Me.optPreisliste2)
        Me.Preise.Controls.Add(Me.fraBecherpreis)
        Me.Preise.Controls.Add(Me.pnlPreise)
        Me.Preise.Controls.Add(Me.optPreisB)
        Me.Preise.Controls.Add(Me.optPreisA)
        resources.ApplyResources(Me.Preise, "Preise")
        Me.Preise.Name = "Preise"
        Me.Preise.UseVisualStyleBackColor = True
        '
        'optPreisliste1
        '
        resources.ApplyResources(Me.optPreisliste1, "optPreisliste1")
        Me.optPreisliste1.Name = "optPreisliste1"
        '
        'optPreisliste2
        '
        resources.ApplyResources(Me.optPreisliste2, "optPreisliste2")
        Me.optPreisliste2.Name = "optPreisliste2"
        '
        'fraBecherpreis
        '
        Me.fraBecherpreis.Controls.Add(Me.pnlBecher2)
        Me.fraBecherpreis.Controls.Add(Me.pnlBecher1)
        resources.ApplyResources(Me.fraBecherpreis, "fraBecherpreis")
        Me.fraBecherpreis.Name = "fraBecherpreis"
        Me.fraBecherpreis.TabStop = False
        '
        'pnlBecher2
        '
        Me.pnlBecher2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlBecher2.Controls.Add(Me.Becherpreis2)
        Me.pnlBecher2.Controls.Add(Me.Label2)
        resources.ApplyResources(Me.pnlBecher2, "pnlBecher2")
        Me.pnlBecher2.Name = "pnlBecher2"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'pnlBecher1
        '
        Me.pnlBecher1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlBecher1.Controls.Add(Me.Becherpreis1)
        Me.pnlBecher1.Controls.Add(Me.Label1)
        resources.ApplyResources(Me.pnlBecher1, "pnlBecher1")
        Me.pnlBecher1.Name = "pnlBecher1"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'pnlPreise
        '
        resources.ApplyResources(Me.pnlPreise, "pnlPreise")
        Me.pnlPreise.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlPreise.Name = "pnlPreise"
        '
        'optPreisB
        '
        resources.ApplyResources(Me.optPreisB, "optPreisB")
        Me.optPreisB.Name = "optPreisB"
        '
        'optPreisA
        '
        resources.ApplyResources(Me.optPreisA, "optPreisA")
        Me.optPreisA.Checked = True
        Me.optPreisA.Name = "optPreisA"
        Me.optPreisA.TabStop = True
        '
        'Einstellungen
        '
        Me.Einstellungen.BackColor = System.Drawing.Color.Transparent
        Me.Einstellungen.Controls.Add(Me.pnlEinstellungen)
        resources.ApplyResources(Me.Einstellungen, "Einstellungen")
        Me.Einstellungen.Name = "Einstellungen"
        Me.Einstellungen.UseVisualStyleBackColor = True
        '
        'pnlEinstellungen
        '
        resources.ApplyResources(Me.pnlEinstellungen, "pnlEinstellungen")
        Me.pnlEinstellungen.Name = "pnlEinstellungen"
        '
        'chkUm2
        '
        resources.ApplyResources(Me.chkUm2, "chkUm2")
        Me.chkUm2.Name = "chkUm2"
        '
        'chkUm1
        '
        resources.ApplyResources(Me.chkUm1, "chkUm1")
        Me.chkUm1.BackColor = System.Drawing.SystemColors.Control
        Me.chkUm1.Name = "chkUm1"
        Me.chkUm1.UseVisualStyleBackColor = False
        '
        'lblEbene
        '
        resources.ApplyResources(Me.lblEbene, "lblEbene")
        Me.lblEbene.BackColor = System.Drawing.Color.Black
        Me.lblEbene.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblEbene.ForeColor = System.Drawing.Color.White
        Me.lblEbene.Name = "lblEbene"
        '
        'PrintDialog1
        '
        Me.PrintDialog1.Document = Me.PrintDocument1
        '
        'PrintDocument1
        '
        Me.PrintDocument1.DocumentName = "ZuordnungHG"
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.DefaultExt = "xls"
        resources.ApplyResources(Me.SaveFileDialog1, "SaveFileDialog1")
        '
        'PrintPreviewDialog1
        '
        resources.ApplyResources(Me.PrintPreviewDialog1, "PrintPreviewDialog1")
        Me.PrintPreviewDialog1.Document = Me.PrintDocument1
        Me.PrintPreviewDialog1.Name = "PrintPreviewDialog1"
        '
        'Becherpreis2
        '
        Me.Becherpreis2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Becherpreis2.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Becherpreis2.DecimalPlaces = 0
        Me.Becherpreis2.FontWährung = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Becherpreis2.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        resources.ApplyResources(Me.Becherpreis2, "Becherpreis2")
        Me.Becherpreis2.Name = "Becherpreis2"
        Me.Becherpreis2.PreisText = "0"
        Me.Becherpreis2.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.Becherpreis2.Währung = "€"
        '
        'Becherpreis1
        '
        Me.Becherpreis1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Becherpreis1.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Becherpreis1.DecimalPlaces = 0
        Me.Becherpreis1.FontWährung = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Becherpreis1.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        resources.ApplyResources(Me.Becherpreis1, "Becherpreis1")
        Me.Becherpreis1.Name = "Becherpreis1"
        Me.Becherpreis1.PreisText = "0"
        Me.Becherpreis1.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.Becherpreis1.Währung = "€"
        '
        'ZuordnungHG
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.chkUm2)
        Me.Controls.Add(Me.TabControl3)
        Me.Controls.Add(Me.lblEbene)
        Me.Controls.Add(Me.chkUm1)
        Me.Name = "ZuordnungHG"
        Me.TabControl3.ResumeLayout(False)
        Me.Zuordnung.ResumeLayout(False)
        Me.fraSchacht.ResumeLayout(False)
        Me.Preise.ResumeLayout(False)
        Me.Preise.PerformLayout()
        Me.fraBecherpreis.ResumeLayout(False)
        Me.pnlBecher2.ResumeLayout(False)
        Me.pnlBecher1.ResumeLayout(False)
        Me.Einstellungen.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    ''' <summary>
    ''' Holds the pages Zuordnung, Preise and Einstellungen in that order, and SelectedIndex 0 opens
    ''' Zuordnung first.
    ''' </summary>
    Friend WithEvents TabControl3 As System.Windows.Forms.TabControl
    Friend WithEvents Zuordnung As System.Windows.Forms.TabPage
    Friend WithEvents fraSchacht As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' chkUm1, chkUm2 and lblEbene are added to the user control itself rather than to a tab page,
    ''' so they stay visible whichever page is selected.
    ''' </summary>
    Friend WithEvents chkUm2 As System.Windows.Forms.CheckBox
    Friend WithEvents fraProdukte As System.Windows.Forms.GroupBox
    Friend WithEvents fraZuwahl As System.Windows.Forms.GroupBox
    Friend WithEvents chkUm1 As System.Windows.Forms.CheckBox
    Friend WithEvents lblEbene As System.Windows.Forms.Label
    Friend WithEvents Preise As System.Windows.Forms.TabPage
    Friend WithEvents pnlPreise As System.Windows.Forms.Panel
    Friend WithEvents optPreisB As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' optPreisA, optPreisB, optPreisliste1 and optPreisliste2 share the Preise page as their
    ''' parent, and WinForms treats RadioButtons with one parent as a single group. Checking
    ''' optPreisliste1 therefore unchecks optPreisA, which starts checked.
    ''' </summary>
    Friend WithEvents optPreisA As System.Windows.Forms.RadioButton
    Friend WithEvents Einstellungen As System.Windows.Forms.TabPage
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    ''' <summary>
    ''' PrintDialog1 and PrintPreviewDialog1 both point at this one document, so printing and
    ''' previewing run through the same page handlers.
    ''' </summary>
    Public WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    ''' <summary>
    ''' With DefaultExt "xls", a file name typed without an extension gets .xls appended, since
    ''' AddExtension is left at its default of True.
    ''' </summary>
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Public WithEvents PrintPreviewDialog1 As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents pnlEinstellungen As System.Windows.Forms.Panel
    Friend WithEvents fraBecherpreis As System.Windows.Forms.GroupBox
    Friend WithEvents pnlBecher2 As System.Windows.Forms.Panel
    ''' <summary>
    ''' Both price displays start at design time with Value 0, PreisText "0", DecimalPlaces 0,
    ''' Increment 1 and the currency text "€".
    ''' </summary>
    Friend WithEvents Becherpreis2 As Preisanzeige
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents pnlBecher1 As System.Windows.Forms.Panel
    Friend WithEvents Becherpreis1 As Preisanzeige
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents optPreisliste1 As System.Windows.Forms.RadioButton
    Friend WithEvents optPreisliste2 As System.Windows.Forms.RadioButton

    ''' <summary>
    ''' Handles Me.Disposed fires after the base control has been disposed, which covers the ToolTip
    ''' that Dispose does not reach through components.
    ''' </summary>
    Private Sub ZuordnungHG_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        ToolTipInfo.Dispose()
    End Sub

End Class
