' A Windows Forms user control that holds sequence data per motor and per motor group in public
' arrays and draws a diagram from it. Callers size the arrays with ReDimValues, fill them, then
' call DrawDiagramm, which sets the header text and calls FillWithNewLabels and then
' PrüfeMaxWidth. OnPaint draws the coordinate system only while DarfKSysZeichnen is True.
' Exceptions in these methods go to Fehler.Meldung and are not rethrown.
Imports System.ComponentModel
Imports System.Drawing.Drawing2D
Imports FehlerMeldung

Partial Public Class Diagramm
	Inherits System.Windows.Forms.UserControl

	''' <summary>
	''' Starts at the constant xmaxSkala, so its initial value is 120.
	''' </summary>
	Public x0 As Int32 = xmaxSkala

	'Sequenzdaten:
	Public Produkt() As String = New String(8) {}, ShowProdukt() As Boolean = New Boolean(8) {}
	''' <summary>
	''' New Double(26) gives upper bound 26, so each per-motor array starts with 27 elements (0 to
	''' 26) until ReDimValues resizes it.
	''' </summary>
	Public Dia_Laufzeit() As Double = New Double(26) {}, Dia_Ventillaufzeiten As New SortedList
	Public Dia_Wartezeit() As Single = New Single(26) {}, Dia_Menge() As Single = New Single(26) {}
	Public Dia_Drehzahl() As Integer = New Integer(26) {}, Dia_Motornummer() As Integer = New Integer(26) {}, Dia_Bezeichnung() As Integer = New Integer(26) {}
	Public Dia_Sequenzindex() As Integer = New Integer(8) {}
	Public Dia_MotorNames() As MotorNameDef = New MotorNameDef(26) {}
	Public MitFrischMilch As Boolean = False

	Private SequenzStart() As Single = New Single(9) {}
	Private myTextlabel As New Windows.Forms.Label

	Private xpix As Int32 = 550

	Private DarfKSysZeichnen As Boolean = False
	Const xmaxSkala As Int32 = 120
	Const fy As Int32 = 40
	Const WV_WEISSER As Int32 = 27

	Private WithEvents newLabel1 As New Labels
	Private WithEvents newLabel2 As New Labels
	Private WithEvents newLabel3 As New Labels
	Private WithEvents newLabel4 As New Labels
	Private WithEvents newLabel5 As New Labels
	Private WithEvents newLabel6 As New Labels
	Private WithEvents newLabel7 As New Labels
	Private WithEvents newLabel8 As New Labels
	Private WithEvents newLabel9 As New Labels
	Private WithEvents newLabel10 As New Labels
	Private WithEvents newLabel11 As New Labels
	Private WithEvents newLabel12 As New Labels
	Private WithEvents newLabel13 As New Labels
	Private WithEvents newLabel14 As New Labels
	Private WithEvents newLabel15 As New Labels
	Private WithEvents newLabel16 As New Labels
	Private WithEvents newLabel17 As New Labels
	Private WithEvents newLabel18 As New Labels
	Private WithEvents newLabel19 As New Labels
	Private WithEvents newLabel20 As New Labels
	Private WithEvents newLabel21 As New Labels
	Private WithEvents newLabel22 As New Labels
	Private WithEvents newLabel23 As New Labels
	Private WithEvents newLabel24 As New Labels
	Private WithEvents newLabel25 As New Labels
	Private WithEvents newLabel26 As New Labels
	Private WithEvents newLabel27 As New Labels

	Public Sub New()
		System.Windows.Forms.Application.DoEvents()
		'—–Get current thread’s UI culture
		Dim c As System.Globalization.CultureInfo = System.Threading.Thread.CurrentThread.CurrentUICulture

		' The full culture name is set first, so a culture such as "fr-FR" keeps that exact name.
		CountryCode = c.Name
		' The languages "de" and "en" are mapped whatever the region (e.g. "de-DE"). Other
		' cultures keep their culture name unchanged.
		If c.TwoLetterISOLanguageName = "de" Then
			CountryCode = "Deutsch"
		ElseIf c.TwoLetterISOLanguageName = "en" Then
			CountryCode = "Englisch"
		End If

		InitializeComponent()
	End Sub


	Protected Overrides Sub Dispose(ByVal disposing As Boolean)
		If disposing Then
			If Not (components Is Nothing) Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(disposing)
	End Sub

#Region " Vom Windows Form Designer generierter Code "

	'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
	'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
	'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Diagramm))
		Me.lblHeader = New System.Windows.Forms.Label()
		Me.SuspendLayout()
		'
		'lblHeader
		'
		resources.ApplyResources(Me.lblHeader, "lblHeader")
		Me.lblHeader.Name = "lblHeader"
		'
		'Diagramm
		'
		Me.Controls.Add(Me.lblHeader)
		Me.Name = "Diagramm"
		resources.ApplyResources(Me, "$this")
		Me.ResumeLayout(False)

	End Sub

#End Region

	''' <summary>
	''' Any exception from the base OnLoad, including one from Load handlers, is passed to
	''' Fehler.Meldung with Art.nur_loggen and does not reach the caller.
	''' </summary>
	Protected Overrides Sub OnLoad(ByVal e As EventArgs)
		Try
			MyBase.OnLoad(e)
		Catch ex As System.Exception
			Fehler.Meldung(Fehler.Art.nur_loggen, "", ex.Message, ex.StackTrace)
		End Try
	End Sub

	Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
		Try
			If DarfKSysZeichnen Then DrawKoordinatensystem(True)
		Catch ex As Exception
			' Clearing the flag makes every later paint skip DrawKoordinatensystem until other
			' code sets it to True again. Without this, each repaint would hit the same error.
			DarfKSysZeichnen = False
			Fehler.Meldung(Fehler.Art.zustandsinfo, "DiagrammZeichenFehler", ex.Message, ex.StackTrace)
		End Try
	End Sub


	''' <summary>
	''' ReDim takes the upper bound, so each array gets one more element than the count. For
	''' example, AnzMotore = 26 gives indices 0 to 26, matching the initial sizes. ReDim without
	''' Preserve discards earlier contents, so this must run before the arrays are filled.
	''' Dia_Ventillaufzeiten is not touched here.
	''' </summary>
	Public Sub ReDimValues(ByVal AnzMotore As Int32, ByVal AnzMotorgruppen As Int32)

		Try
			maxMotore = AnzMotore
			maxGruppen = AnzMotorgruppen
			ReDim Produkt(AnzMotorgruppen)
			ReDim ShowProdukt(AnzMotorgruppen)
			ReDim Dia_Laufzeit(AnzMotore)
			ReDim Dia_Wartezeit(AnzMotore)
			ReDim Dia_Menge(AnzMotore)
			ReDim Dia_Drehzahl(AnzMotore)
			ReDim Dia_Motornummer(AnzMotore)
			ReDim Dia_Bezeichnung(AnzMotore) 'Wasser, Reiniger od. weiß?
			ReDim Dia_Sequenzindex(AnzMotorgruppen)
			ReDim Dia_MotorNames(AnzMotore)

		Catch ex As Exception
			Fehler.Meldung(Fehler.Art.nur_loggen, "", ex.Message, ex.StackTrace)
		End Try

	End Sub

	'Zeichnet am Formular das Diagramm mit den gefüllten Labels
	Public Sub DrawDiagramm()
		Try
			Me.Controls.Add(myTextlabel)

			myTextlabel.Font = New Drawing.Font("Courier New", 8)
			' The width comes from the constant fy, giving a label 40 pixels wide and 16 pixels
			' high.
			myTextlabel.Width = fy
			myTextlabel.Height = 16
			myTextlabel.BackColor = Color.Yellow
			myTextlabel.BorderStyle = BorderStyle.FixedSingle
			' The header is the resource text "strHeader" followed directly by Header, with no
			' separator between them.
			lblHeader.Text = MyResourcetext("strHeader") & Header
			FillWithNewLabels()
			PrüfeMaxWidth()
		Catch ex As System.Exception
			' Errors here use the same Art.zustandsinfo category and "DiagrammZeichenFehler" text
			' as paint errors. Unlike OnPaint, this path does not clear DarfKSysZeichnen.
			Fehler.Meldung(Fehler.Art.zustandsinfo, "DiagrammZeichenFehler", ex.Message, ex.StackTrace)
		End Try
	End Sub


End Class
