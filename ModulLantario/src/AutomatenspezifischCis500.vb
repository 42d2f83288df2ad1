' Holds the state of a Windows Forms user control: fonts and a page counter for printing, a data
' object and a device object, one DataObj field per setting, a String copy of each
' special-settings group, bit-mask constants, and references to tab pages and input controls.
' Because the class is Partial, these declarations join every other Partial Class
' AutomatenspezifischCis500 block into one type. Every field here is Private or Friend, so all
' members of that type can read and write them directly. Option Explicit On requires every
' variable to be declared before use.
Option Explicit On 

Imports System.Data.SqlClient
Imports BasisModul
Imports System.Drawing
Imports System.Drawing.Printing
Imports C1.C1Excel
Imports GarreZo
Imports System.Object

Partial Public Class AutomatenspezifischCis500
    Inherits System.Windows.Forms.UserControl

#Region "Variable"

    ''' <summary>
    ''' Five fonts declared on one line; each stays Nothing until it is assigned, so any drawing
    ''' code must create them first.
    ''' </summary>
    Private printFont As Font, ÜberschriftFont As Font, ZwischenüberschriftFont As Font, ZwischenüberschriftFont1 As Font, HeaderFont As Font
    ''' <summary>
    ''' At class level, Dim declares a Private field. As an Integer, it starts at 0.
    ''' </summary>
    Dim PrintPage As Integer

    ''' <summary>
    ''' Both object references start as Nothing until they are assigned.
    ''' </summary>
    Private m_IData As CIData
    Private obj As Cis500

    'Flags: gibt an, welche Einstellungen übergeben werden
    Private Variante, AutomatenNr, CodeA, CodeB, Ländercode, Währung, Telefonnummer, TelefonnummerRZ, Ventilanzahl, Spülzeit As DataObj
    ''' <summary>
    ''' The heating window is held in four separate fields, hour and minute for the start (Von) and
    ''' for the end (Bis), rather than as one time value.
    ''' </summary>
    Private TempBoiler1, TempErhöhung, TempBoiler2, TempErhöhung2, HeizzeitVonStd, HeizzeitVonMin, HeizzeitBisStd, HeizzeitBisMin, Heiztage As DataObj
    Private Heizung1Standby, Heizung2Standby As DataObj
    ''' <summary>
    ''' A String, not a DataObj, so it does not follow the same flag pattern as Heiztage.
    ''' </summary>
    Private HeiztageBitfeld As String
    Private Feuchtesensor, Satzsensor, StandardPortionen, MitLeerkennung, MitMünzanzeige, MitSpülen, SpülenAnzahl As DataObj
    Private MitZirkulation, Heizung, MitLichtschranke, MitFiltermeldung As DataObj
    Private Filterzähler, FilterzählerRück, Servicezähler, ServicezählerRück As DataObj
    Private MitAusgabeverschliessung, MitBecherwerk, Becherzwang, Reinigungszwang, Tropfschale As DataObj
    Private Zusatz, Kanisterbetrieb As DataObj
    Private ZirkulationsperiodeKalt, ZirkulationsdauerKalt, ZirkulationVorVerkauf As DataObj
    Private MaxVerkäufe, MaxPortionen As DataObj
    ''' <summary>
    ''' One DataObj per special-settings group, A to H and then M. Each group has a String field
    ''' with the same letter further down.
    ''' </summary>
    Private SondereinstellungenA As DataObj
    Private SondereinstellungenB As DataObj
    Private SondereinstellungenC As DataObj
    Private SondereinstellungenD As DataObj
    Private SondereinstellungenE As DataObj
    Private SondereinstellungenF As DataObj
    Private SondereinstellungenG As DataObj
    Private SondereinstellungenH As DataObj
    Private SondereinstellungenM As DataObj

    Private LüfterdrehzahlVerkauf, LüfterdrehzahlStandby, Lüfternachlaufzeit As DataObj

    ''' <summary>
    ''' As a Boolean field, it starts as False.
    ''' </summary>
    Private boolStart As Boolean

    Private strNachspülenNachCO2 As String
    ''' <summary>
    ''' Nine strings, one for each special-settings group, so their letters match the DataObj fields
    ''' declared above.
    ''' </summary>
    Private strSondereinstellungenA, strSondereinstellungenB, strSondereinstellungenC, strSondereinstellungenD, strSondereinstellungenE, strSondereinstellungenF, strSondereinstellungenG, strSondereinstellungenH, strSondereinstellungenM As String

    Private LändercodeVMC As Integer
    Private Länderstring As String
    Private intZusatz As Integer
    ''' <summary>
    ''' Declared without bounds, so both arrays are Nothing until they are assigned with ReDim or a
    ''' new array.
    ''' </summary>
    Private Sensoren1(), Sensoren2() As String

    Private momentaneEVA As String

#End Region

#Region "Konstanten"

    ''' <summary>
    ''' Single-bit masks 2^0 to 2^7 for group A. Combining SONDERA1 Or SONDERA3 gives 1 + 4 = 5, and
    ''' (value And SONDERA3) &lt;&gt; 0 tests the third bit. The eight masks together span one byte,
    ''' 0 to 255.
    ''' </summary>
    Const SONDERA1 As Integer = 1
    Const SONDERA2 As Integer = 2
    Const SONDERA3 As Integer = 4
    Const SONDERA4 As Integer = 8
    Const SONDERA5 As Integer = 16
    Const SONDERA6 As Integer = 32
    Const SONDERA7 As Integer = 64
    Const SONDERA8 As Integer = 128

    ''' <summary>
    ''' These are the same eight bit values as group A, declared under separate names so that group
    ''' B can be read on its own.
    ''' </summary>
    Const SONDERB1 As Integer = 1 '2^0
    Const SONDERB2 As Integer = 2 '2^1
    Const SONDERB3 As Integer = 4 '2^2
    Const SONDERB4 As Integer = 8 '2^3
    Const SONDERB5 As Integer = 16 '2^4
    Const SONDERB6 As Integer = 32 '2^5
    Const SONDERB7 As Integer = 64 '2^6
    Const SONDERB8 As Integer = 128 '2^7

    ''' <summary>
    ''' Group C uses the same 1 to 128 bit layout. Setting all eight masks gives 255.
    ''' </summary>
    Const SONDERC1 As Integer = 1
    Const SONDERC2 As Integer = 2
    Const SONDERC3 As Integer = 4
    Const SONDERC4 As Integer = 8
    Const SONDERC5 As Integer = 16
    Const SONDERC6 As Integer = 32
    Const SONDERC7 As Integer = 64
    Const SONDERC8 As Integer = 128

    ''' <summary>
    ''' Equals the smallest value a 16-bit signed Short can hold, stored here in an Integer. It lies
    ''' outside 0 to 255, so it never equals a combination of the byte masks above.
    ''' </summary>
    Const NULLZUSATZ As Integer = -32768

#End Region

    ''' <summary>
    ''' Stays Nothing until it is assigned. Disposing this container disposes the components that
    ''' were added to it.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods attach to these controls' events through Handles clauses. Each
    ''' reference is Nothing until it is assigned.
    ''' </summary>
    Friend WithEvents tabSpezifisch As System.Windows.Forms.TabControl
    Friend WithEvents Automat As System.Windows.Forms.TabPage
    Friend WithEvents Einstellungen As System.Windows.Forms.TabPage
    Friend WithEvents fraAutomat As System.Windows.Forms.GroupBox
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents txtTelefonnummerRZ As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtTelefonnummer As System.Windows.Forms.TextBox
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents cboWährung As System.Windows.Forms.ComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents cboLändercode As System.Windows.Forms.ComboBox
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtAutomatenNr As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
    Friend WithEvents txtCodeA As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cboVentilanzahl As System.Windows.Forms.ComboBox
    Friend WithEvents fraHeizung As System.Windows.Forms.GroupBox
    Friend WithEvents fraTemp2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents cboTemperaturerhöhung2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents cboTempBoiler2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents fraTemp1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents cboTemperaturerhöhung As System.Windows.Forms.ComboBox
    Friend WithEvents cboTempBoiler1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents sonderEinstellungG As System.Windows.Forms.TabPage
    Friend WithEvents fraG As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Each CheckedListBox stands for one special-settings group, so its checked items can map onto
    ''' that group's bits.
    ''' </summary>
    Friend WithEvents clbSondereinstellungenG As System.Windows.Forms.CheckedListBox
    Friend WithEvents sonderEinstellungH As System.Windows.Forms.TabPage
    Friend WithEvents fraH As System.Windows.Forms.GroupBox
    Friend WithEvents clbSondereinstellungenH As System.Windows.Forms.CheckedListBox
    Friend WithEvents fraBecherwerk As System.Windows.Forms.GroupBox
    Friend WithEvents chkBecherzwang As System.Windows.Forms.CheckBox
    Friend WithEvents Splitter5 As System.Windows.Forms.Splitter
    ''' <summary>
    ''' The three radio buttons in fraBecherwerk give three mutually exclusive choices, because only
    ''' one RadioButton per container can be checked.
    ''' </summary>
    Friend WithEvents optNeuesBecherwerk As System.Windows.Forms.RadioButton
    Friend WithEvents optAltesBecherwerk As System.Windows.Forms.RadioButton
    Friend WithEvents optKeinBecherwerk As System.Windows.Forms.RadioButton
    Friend WithEvents sonderEinstellungM As System.Windows.Forms.TabPage
    Friend WithEvents fraM As System.Windows.Forms.GroupBox
    Friend WithEvents clbSondereinstellungenM As System.Windows.Forms.CheckedListBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents txtCodeB As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents pnlCodeA As System.Windows.Forms.Panel
    Friend WithEvents fraE60_Optionen As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' The grid's columns are declared as the separate fields that follow.
    ''' </summary>
    Friend WithEvents dgvE60Opt As System.Windows.Forms.DataGridView
    Friend WithEvents dgvE60OptColName As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' This column type comes from the DataGridViewRadioButtonElements namespace, not from
    ''' System.Windows.Forms.
    ''' </summary>
    Friend WithEvents dgvE60OptCol3 As DataGridViewRadioButtonElements.DataGridViewRadioButtonColumn
    Friend WithEvents DataGridViewRadioButtonColumn1 As DataGridViewRadioButtonElements.DataGridViewRadioButtonColumn
End Class
