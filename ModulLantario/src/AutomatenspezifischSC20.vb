' Declares the state and designer-managed controls of a Windows Forms user control, chooses a
' language key from the current UI culture when constructed, and releases its tooltip and
' component container on disposal. The class is partial, so these declarations merge with its
' other parts at compile time. The constructor first sets CountryCode and then calls
' InitializeComponent, which builds the Friend WithEvents controls declared below. The card arrays
' run in parallel, each with ten slots indexed 0 to 9, so one index addresses the same card in
' every array.
Imports BasisModul.CIData
Imports System.Threading
Partial Public Class AutomatenspezifischSC20
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' These font fields are only declared here and stay Nothing until assigned, so any code that
    ''' draws with them must create them first.
    ''' </summary>
    Private printFont As System.Drawing.Font
    Private ÜberschriftFont As System.Drawing.Font
    Private ZwischenüberschriftFont As System.Drawing.Font
    Private ZwischenüberschriftFont1 As System.Drawing.Font
    Private HeaderFont As System.Drawing.Font
    ''' <summary>
    ''' This Integer starts at 0 and is not changed by the code shown.
    ''' </summary>
    Private PrintPage As Integer

    Private m_IData As BasisModul.CIData

    Private obj As SC20

    'ein Objekt pro Feld im Automaten
    Private Automatentyp As BasisModul.DataObj
    Private Version As BasisModul.DataObj
    Private Nachkommastellen As BasisModul.DataObj
    Private AutomatenNr As BasisModul.DataObj
    Private Variante As BasisModul.DataObj

    Private CodeA As BasisModul.DataObj
    Private CodeB As BasisModul.DataObj
    Private Ländercode As BasisModul.DataObj
    Private Währung As BasisModul.DataObj
    Private Telefonnummer As BasisModul.DataObj
    Private TelefonnummerT1 As BasisModul.DataObj
    Private TelefonnummerRZ As BasisModul.DataObj
    Private Displayzeilen As BasisModul.DataObj

    ''' <summary>
    ''' In VB the bound 9 is the upper index, so each of these arrays has ten elements, 0 through 9.
    ''' Kartennummer and Kartencode hold DataObj references that start as Nothing, while strPin and
    ''' strStatus hold strings at the same indexes.
    ''' </summary>
    Private Kartennummer(9) As BasisModul.DataObj
    Private Kartencode(9) As BasisModul.DataObj
    Private strPin(9) As String
    Private strStatus(9) As String
    ''' <summary>
    ''' This starts at 0 and Länderstring starts as Nothing until some code assigns them.
    ''' </summary>
    Private LändercodeVMC As Integer
    Private Länderstring As String
    ''' <summary>
    ''' The tooltip is created when the field is initialised, which happens before the constructor
    ''' body runs. It is not added to the components container, so Dispose releases it separately.
    ''' </summary>
    Private ToolTipInfo As New ToolTip

    ''' <summary>
    ''' This flag starts as False.
    ''' </summary>
    Private boolStart As Boolean

    ''' <summary>
    ''' At class level Dim means Private, so these two ten-slot string arrays behave like the fields
    ''' above and share their 0 to 9 indexing with Kartennummer and Kartencode.
    ''' </summary>
    Dim strKartennummer(9) As String
    Dim strKartencode(9) As String

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods attach to these controls' events through Handles clauses. Each
    ''' control stays Nothing until InitializeComponent assigns it.
    ''' </summary>
    Friend WithEvents fraAutomat As System.Windows.Forms.GroupBox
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
    ''' <summary>
    ''' These printing and save dialogs are declared here but are not used by any code shown.
    ''' </summary>
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents PrintPreviewDialog1 As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents fraÖffnerkarten As System.Windows.Forms.GroupBox
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
    Friend WithEvents Panel10 As System.Windows.Forms.Panel
    Friend WithEvents Panel11 As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Panel33 As System.Windows.Forms.Panel
    Friend WithEvents Panel34 As System.Windows.Forms.Panel
    Friend WithEvents Panel35 As System.Windows.Forms.Panel
    Friend WithEvents Panel36 As System.Windows.Forms.Panel
    Friend WithEvents Panel37 As System.Windows.Forms.Panel
    Friend WithEvents Panel38 As System.Windows.Forms.Panel
    Friend WithEvents Panel39 As System.Windows.Forms.Panel
    Friend WithEvents Panel40 As System.Windows.Forms.Panel
    Friend WithEvents Panel41 As System.Windows.Forms.Panel
    Friend WithEvents Panel42 As System.Windows.Forms.Panel
    Friend WithEvents Panel43 As System.Windows.Forms.Panel
    Friend WithEvents Panel44 As System.Windows.Forms.Panel
    Friend WithEvents Panel45 As System.Windows.Forms.Panel
    Friend WithEvents Panel46 As System.Windows.Forms.Panel
    Friend WithEvents Panel47 As System.Windows.Forms.Panel
    Friend WithEvents Panel48 As System.Windows.Forms.Panel
    Friend WithEvents Panel49 As System.Windows.Forms.Panel
    Friend WithEvents Panel50 As System.Windows.Forms.Panel
    Friend WithEvents Panel51 As System.Windows.Forms.Panel
    Friend WithEvents Panel52 As System.Windows.Forms.Panel
    Friend WithEvents Panel53 As System.Windows.Forms.Panel
    Friend WithEvents Panel54 As System.Windows.Forms.Panel
    Friend WithEvents Panel55 As System.Windows.Forms.Panel
    Friend WithEvents Panel56 As System.Windows.Forms.Panel
    Friend WithEvents TextBox39 As System.Windows.Forms.TextBox
    Friend WithEvents Panel57 As System.Windows.Forms.Panel
    Friend WithEvents TextBox40 As System.Windows.Forms.TextBox
    Friend WithEvents Panel58 As System.Windows.Forms.Panel
    Friend WithEvents TextBox41 As System.Windows.Forms.TextBox
    Friend WithEvents Panel59 As System.Windows.Forms.Panel
    Friend WithEvents RadioButton27 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton28 As System.Windows.Forms.RadioButton
    Friend WithEvents Panel60 As System.Windows.Forms.Panel
    Friend WithEvents Panel21 As System.Windows.Forms.Panel
    Friend WithEvents Panel22 As System.Windows.Forms.Panel
    Friend WithEvents Panel23 As System.Windows.Forms.Panel
    Friend WithEvents Panel24 As System.Windows.Forms.Panel
    Friend WithEvents Panel17 As System.Windows.Forms.Panel
    Friend WithEvents Panel18 As System.Windows.Forms.Panel
    Friend WithEvents Panel19 As System.Windows.Forms.Panel
    Friend WithEvents Panel20 As System.Windows.Forms.Panel
    Friend WithEvents Panel13 As System.Windows.Forms.Panel
    Friend WithEvents Panel14 As System.Windows.Forms.Panel
    Friend WithEvents Panel15 As System.Windows.Forms.Panel
    Friend WithEvents Panel16 As System.Windows.Forms.Panel
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Panel12 As System.Windows.Forms.Panel
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton4 As System.Windows.Forms.RadioButton
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents optBetreuer6 As System.Windows.Forms.RadioButton
    Friend WithEvents optTechniker6 As System.Windows.Forms.RadioButton
    Friend WithEvents txtPin6 As System.Windows.Forms.TextBox
    Friend WithEvents txtKartennummer6 As System.Windows.Forms.TextBox
    Friend WithEvents txtKarte6 As System.Windows.Forms.TextBox

    Public Sub New()

        ' The raw culture name is the fallback, so a culture whose language is neither German nor
        ' English, for example "fr-FR", leaves CountryCode as "fr-FR".
        CountryCode = Thread.CurrentThread.CurrentUICulture.Name
        ' The language decides, so a specific culture such as "de-DE" or "en-US" is mapped too.
        ' Any other culture keeps its raw culture name instead of "Deutsch" or "Englisch".
        If Thread.CurrentThread.CurrentUICulture.TwoLetterISOLanguageName = "de" Then
            ' For a UI culture of "de-CH", TwoLetterISOLanguageName is "de", so this branch yields
            ' "Deutsch" whatever the region.
            CountryCode = "Deutsch"
        ElseIf Thread.CurrentThread.CurrentUICulture.TwoLetterISOLanguageName = "en" Then
            ' For "en-GB" the language code is "en", so the result is "Englisch". The German
            ' branch is checked first, but no culture can match both branches.
            CountryCode = "Englisch"
        End If

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

    End Sub

    'UserControl overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed resources are released only on an explicit Dispose call. When disposing is
        ' False, this block is skipped and only the base class cleanup runs.
        If disposing Then
            ' ToolTipInfo is never placed in components, so disposing the container below would
            ' not release it. It has to be disposed here directly.
            ToolTipInfo.Dispose()
            ' components can be Nothing if the designer code never creates a container, so it is
            ' checked before Dispose is called.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' The base call always runs, whether or not disposing is True, so UserControl can release
        ' its window handle and its child controls.
        MyBase.Dispose(disposing)
    End Sub

End Class
