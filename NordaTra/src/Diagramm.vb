Partial Public Class Diagramm
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' ValueChanged passes a bar's tab index, index, product index, wait time and run time; it
    ''' follows accepted dialog entries and edge drags, except on pre-brew wait bars, and is raised
    ''' again for tab index 7 when the fill valve is shortened to stay under the brewer.
    ''' </summary>
    Public Event ValueChanged As ValueChangedEventHandler
    Public Event MengeChanged As MengeChangedEventHandler
    Public Event DrehzahlChanged As DrehzahlChangedEventHandler
    Public Event SequenzChanged As SequenzChangedEventHandler
    ''' <summary>
    ''' Pre-brew wait changes raise this instead, with the tab index and Dia_Vordosierlaufzeit.
    ''' </summary>
    Public Event VordosLZChanged As VordosLZChangedEventHandler
    Public Event VordosMengeChanged As VordosMengeChangedEventHandler


    ''' <summary>
    ''' These are plain public fields. Assigning one runs no code here, so a host write by itself
    ''' neither redraws the chart nor raises an event.
    ''' </summary>
    Public ySkala As Integer
    Public my As Integer
    Public mx As Integer
    Public Header As String
    Public xBeschriftung As String
    Public Dia_Vordosierlaufzeit As Single
    Public Dia_Vordosierwassermenge As Double
    Public Produkttyp As Integer
    ''' <summary>
    ''' Only the CVS, CVT, HBU and HPE types and their variants get the bar 7 limit and the brewer
    ''' coupling.
    ''' </summary>
    Public MachTyp As MACHTYPE_DEF

    Dim xSkala As Integer
    Dim varify As Integer

    Dim AnpressStart As Single
    Dim Instant1Start As Single
    Dim Instant2Start As Single
    Dim BrüherStart As Single
    Dim PreinfusionStart As Single
    Dim ZuckerZWStart As Single
    Dim WeisserZWStart As Single
    Dim Instant3Start As Single
    Dim LabelsEnde As Single

    Const ymaxSkala As Integer = 9

    Const fx As Integer = 45
    Const y1pix As Integer = 300

    Private WithEvents lblHeader As System.Windows.Forms.Label
    Private components As System.ComponentModel.IContainer

    Dim maxMotore As Integer
    Dim maxGruppen As Integer


End Class
