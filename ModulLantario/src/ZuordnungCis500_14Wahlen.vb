' Declares the state of a Windows Forms user control: fonts and a page counter for printing, data
' objects reached through a CIData reference, and string, status and assignment arrays sized like
' those data object arrays. Dispose releases the designer's component container and then the base
' control. The Disposed handler separately frees the tooltip created in a field initializer.
Option Explicit On 
Imports BasisModul.CIData


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ZuordnungCis500_14Wahlen
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes the base Dispose run even if releasing the component container throws.
        Try
            ' Managed components are released only on explicit disposal (disposing True), not
            ' during finalization, and only once the designer code has assigned a container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog


    Private printFont As Font
    Private ÜberschriftFont As Font
    Private ZwischenüberschriftFont As Font
    Private ZwischenüberschriftFont1 As Font
    Private HeaderFont As Font

    Private PrintPage As Integer

    Private m_IData As BasisModul.CIData

    Private SperrzeitenAktiv As BasisModul.DataObj

    ''' <summary>
    ''' VB array bounds are inclusive upper bounds, so (3, 13) holds 4 x 14 = 56 elements. Likewise
    ''' (108) holds 109 and (60) holds 61.
    ''' </summary>
    Private WahlZuSchacht(3, 13) As BasisModul.DataObj
    Private Produkttext(108) As BasisModul.DataObj
    Private Preis1(60) As BasisModul.DataObj
    Private Preis2(60) As BasisModul.DataObj
    Private PreisCash(60) As BasisModul.DataObj
    Private PreisListe1(60) As BasisModul.DataObj
    Private PreisListe2(60) As BasisModul.DataObj
    Private Displaybezeichnung(60) As BasisModul.DataObj
    Private SperrenWahl(3, 13) As BasisModul.DataObj

    Private Variante As BasisModul.DataObj
    Private Nachkommastellen As BasisModul.DataObj
    Private Ländercode As BasisModul.DataObj
    Private Währung As BasisModul.DataObj
    Private SondereinstellungenB As BasisModul.DataObj
    Private Zusatz As BasisModul.DataObj

    Private strSondereinstellungenb As String

    Private WahlStatus(3, 13) As String
    Private Schachtzuordnung(3, 13) As String
    Private VergleichSchacht(3, 13) As String

    Private LetzterIndex As String
    Private Wahlnummer As Integer

    Private boolUm1 As Boolean
    Private boolUm2 As Boolean

    Private StrProdukttext(108) As String
    Private StrPreis1(60) As String
    Private StrPreis2(60) As String
    Private StrPreisCash(60) As String
    Private StrPreisListe1(60) As String
    Private StrPreisListe2(60) As String
    Private StrDisplaybezeichnung(60) As String
    Private Displaytext(13) As String
    Private ToolTipInfo As New System.Windows.Forms.ToolTip
    Private boolDrucken As Boolean

    Private Auswahlbetätigt As Boolean

    Private ImagePath As String
    Private ImageFile As String

    Private strVariante As String
    Private intNachkommastellen As Integer
    Private strWährung As String


    Private boolAllePreiseÄndern As Boolean = False
    Private boolÄnderungsabfrage As Boolean = False


    Private SelectProduktIndex As New System.Collections.SortedList

    Private Const SONDERB4 As Integer = 8
    ''' <summary>
    ''' Field initializers run before the constructor body, so GetPath is called on each
    ''' construction. The plus operator concatenates the returned string with the subfolder and
    ''' trailing backslash.
    ''' </summary>
    Private path As String = GetPath() + "\Bilder\"   ' ermittelt Pfad aus dem das Program ausgeführt wurde

    Private boolFrameNewStart As Boolean = False

    Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        'Add any initialization after the InitializeComponent() call.     
    End Sub


    Private Sub ZuordnungCis500_14Wahlen_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        ' The tooltip is created with the parameterless constructor and never placed in
        ' components, so components.Dispose does not release it. This handler does.
        ToolTipInfo.Dispose()
    End Sub

End Class
