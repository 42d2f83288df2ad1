' Fills the price displays and selection tooltips of the zuordnung_dratera control for the level
' that ErmittleEbene returns, keeps edited display texts and selection states in shared arrays,
' and prints an assignment table. Price and display-text arrays are shifted by 30 entries per
' level, while WahlStatus and Schachtzuordnung are indexed by level and the control's TabIndex
' directly. Edit handlers write the working arrays on every change and hand them, with their
' paired arrays, to DataCompare when focus leaves; DataSave then asks whether pending changes are
' kept. BeginPrint resets the page counter before PrintPage draws both levels on one page.
Imports BasisModul
Imports BasisModul.basismodul
Imports FehlerMeldung.Fehler
Imports mod_Declare

Partial Public Class zuordnung_dratera
    Inherits System.Windows.Forms.UserControl

#Region " Windows Form Designer generated code "

#End Region

#Region "PRIVATE VARIABLES"
#End Region

#Region "PRIVATE METHODEN"

  '#############################################################################
  ' Der Preisfür die momentan angewahlte Bedarfskarte einstellen
  '#############################################################################
  Private Sub PreiseForWahl()
    ' Offset into the price arrays for the current level: 0 for level 0 and 30 for level 1. Any
    ' other value from ErmittleEbene matches no case and leaves the offset at its default of 0.
    Dim intFirstPrice As Integer
    Try
      Select Case ErmittleEbene()
        Case 0
          intFirstPrice = 0
        Case 1
          intFirstPrice = 30
      End Select
      'der Tooltip für die Preise eventuell Ändern (wegen print-screen)
      Dim strPreisBezeichner As String = String.Empty
      ' The tooltip label depends on which price option is checked, and price A has separate texts
      ' for Eva 5.0 and 6.1. If no option is checked, the label stays empty and the loop below
      ' only rewrites tooltips without touching any PreisText.
      If optPreisA.Checked = True Then
        If EvaState = newEvaState.Eva5_0 Then
          strPreisBezeichner = MyResourcetext("strPreisAEva50")
        Else
          strPreisBezeichner = MyResourcetext("strPreisAEva61")
        End If
      ElseIf optPreisB.Checked = True Then
        strPreisBezeichner = MyResourcetext("strPreisB")
      ElseIf optPreisliste1.Checked = True Then
        strPreisBezeichner = MyResourcetext("strPreisListe1")
      ElseIf optPreisliste2.Checked = True Then
        strPreisBezeichner = MyResourcetext("strPreisListe2")
      End If
      ' A Preisanzeige's TabIndex is its position within the level. Example: on level 1, TabIndex
      ' 4 gets tooltip number 35 (30 + 4 + 1, one-based) and shows entry 34 of the chosen price
      ' array. Other controls in pnlPreise are skipped.
      For Each Steuerelement As Object In pnlPreise.Controls
        If TypeOf Steuerelement Is Preisanzeige Then
          With CType(Steuerelement, Preisanzeige)
            .SetToolTip(strPreisBezeichner & " " & (intFirstPrice + .TabIndex + 1).ToString)

            If optPreisA.Checked = True Then
              .PreisText = StrPreis1(intFirstPrice + .TabIndex)
            ElseIf optPreisB.Checked = True Then
              .PreisText = StrPreis2(intFirstPrice + .TabIndex)
            ElseIf optPreisliste1.Checked = True Then
              .PreisText = StrPreisListe1(intFirstPrice + .TabIndex)
            ElseIf optPreisliste2.Checked = True Then
              .PreisText = StrPreisListe2(intFirstPrice + .TabIndex)
            End If
          End With
        End If
      Next
      ' The cup panel is always made visible but is only enabled when the MitBecherwerk setting is
      ' not 0.
      pnlBecher.Visible = True 'Nur für CIT Becherwerk- und Zuckereinstellung
      If m_IData("MitBecherwerk").m_strValue = 0 Then
        pnlBecher.Enabled = False
      Else
        pnlBecher.Enabled = True
        ' The cup price always uses fixed slot 29, shown as number 30, so unlike the panel prices
        ' above it is not shifted on level 1.
        Becherpreis.SetToolTip(strPreisBezeichner & " " & "30")
        If optPreisA.Checked = True Then
          Becherpreis.PreisText = StrPreis1(29)
        ElseIf optPreisB.Checked = True Then
          Becherpreis.PreisText = StrPreis2(29)
        ElseIf optPreisliste1.Checked = True Then
          Becherpreis.PreisText = StrPreisListe1(29)
        ElseIf optPreisliste2.Checked = True Then
          Becherpreis.PreisText = StrPreisListe2(29)
        End If
      End If
    Catch excFehler As Exception ' Fehlerauswertung
      ' Errors are reported through Meldung with message and stack trace instead of being
      ' rethrown. Every handler in this file follows the same pattern.
      Meldung(Art.Fehler, "", excFehler.Message, excFehler.StackTrace)
    End Try
  End Sub
  ''' <summary>
  ''' Relabels the selection radio buttons and display-text boxes in gbxAnwahl for the current
  ''' level. Numbers shown are one-based and shifted by 30 per level, the same offset used for
  ''' prices and display texts.
  ''' </summary>
  Private Sub UmToolTips()
    Try
      Dim anwahlbereich As Integer = ErmittleEbene()
      Dim adder As Integer = anwahlbereich * 30
      For Each Steuerelement As Control In Me.gbxAnwahl.Controls

        If TypeOf Steuerelement Is RadioButton Then ' wenn dieses Steuerelement ein RadioButt...
          Dim optSteuerelement As RadioButton = CType(Steuerelement, RadioButton) ' umwandeln
          ' TextBoxes im Rahmen dieser Funktion durchnummerieren und deren Toltip texte zu setzen
          Dim TextBoxIndex As Integer = optSteuerelement.TabIndex    ' aktuellen Control-Index bereitstellen
          ' Only TabIndex 0 to 15 counts as a selection. Tooltips are only written for CountryCode
          ' "Deutsch" or "Englisch", and any other value keeps the previous tooltip. Example:
          ' level 1, TabIndex 0 gives "Selection 31".
          If TextBoxIndex >= 0 And TextBoxIndex < 16 Then
            If CountryCode = "Deutsch" Then
              ToolTipInfo.SetToolTip(optSteuerelement, "Wahl " & (TextBoxIndex + adder + 1).ToString)
            ElseIf CountryCode = "Englisch" Then
              ToolTipInfo.SetToolTip(optSteuerelement, "Selection " & (TextBoxIndex + adder + 1).ToString)
            End If
            ' Every counted radio button gets the background image stored under the optAnwahl1
            ' resource key.
            optSteuerelement.BackgroundImage = CType(resources.GetObject("optAnwahl1.BackgroundImage"), System.Drawing.Image)
          End If

        End If
      Next Steuerelement
      ' The display-text boxes sit inside panels within gbxAnwahl, so this second pass looks one
      ' container deeper than the first.
      For Each Steuerelement As Control In Me.gbxAnwahl.Controls
        If TypeOf Steuerelement Is Panel Then
          For Each AnzeigeSteuerelement As Control In Steuerelement.Controls
            If TypeOf AnzeigeSteuerelement Is TextBox Then
              Dim textSteuerelement As TextBox = CType(AnzeigeSteuerelement, TextBox)

              Dim TextBoxIndex As Integer = textSteuerelement.TabIndex   ' aktuellen Control-Index bereitstellen
              If TextBoxIndex < 16 Then
                ' A Nothing entry leaves the box's current text as it is; otherwise the stored
                ' text is shown trimmed.
                If Not IsNothing(StrDisplaybezeichnung(TextBoxIndex + adder)) Then
                  textSteuerelement.Text = StrDisplaybezeichnung(TextBoxIndex + adder).Trim
                End If
                If CountryCode = "Deutsch" Then
                  ToolTipInfo.SetToolTip(textSteuerelement, "Displaytext für Wahl " & (TextBoxIndex + adder + 1).ToString)
                ElseIf CountryCode = "Englisch" Then
                  ToolTipInfo.SetToolTip(textSteuerelement, "Display text for selection " & (TextBoxIndex + adder + 1).ToString)
                End If
              End If
            End If
          Next
        End If
      Next Steuerelement
    Catch excFehler As Exception ' Fehlerauswertung
      Meldung(Art.Fehler, "", excFehler.Message, excFehler.StackTrace)
    End Try
  End Sub

#End Region

#Region " ÖFFENTLICHE METHODEN "
  '##########################################################################################
  Public Sub DataSave()
    Try
      ' Datenänderung vorhanden
      If ÄnderungVorhanden(m_IData) Then
        ' Only a Yes answer applies the changes through SetÄnderungen. Any other answer goes to
        ' ResetÄnderung.
        Select Case Datenänderung()
          Case MsgBoxResult.Yes
            SetÄnderungen(m_IData)
          Case Else '  MsgBoxResult.No
            ResetÄnderung(m_IData)
        End Select
        ' This call runs after either branch, so for an answer other than Yes ResetÄnderung is
        ' called twice in a row.
        ResetÄnderung(m_IData)
      End If
    Catch excFehler As Exception ' Fehlerauswertung
      Meldung(Art.Fehler, "", excFehler.Message, excFehler.StackTrace)
    End Try
  End Sub

#End Region

#Region "CONTROL-EVENTS"
  '#############################################################################
  ' Alle Preise auf einmal ändern
  '#############################################################################
  Public Sub Preise_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Preise.Leave
    Try
      ' Leaving Preise clears both flags and does nothing else.
      boolAllePreiseÄndern = False
      boolÄnderungsabfrage = False
    Catch excFehler As Exception ' Fehlerauswertung
      Meldung(Art.Fehler, "", excFehler.Message, excFehler.StackTrace)
    End Try
  End Sub

  '#############################################################################
  ' Änderung von Wahloption 1-16 erkennen
  '#############################################################################
  Private Sub txtWahl1_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtWahl1.Leave, _
                              txtWahl2.Leave, _
                              txtWahl3.Leave, _
                              txtWahl4.Leave, _
                              txtWahl5.Leave, _
                              txtWahl6.Leave, _
                              txtWahl7.Leave, _
                              txtWahl8.Leave, _
                              txtWahl9.Leave, _
                              txtWahl10.Leave, _
                              txtWahl11.Leave, _
                              txtWahl12.Leave, _
                              txtWahl13.Leave, _
                              txtWahl14.Leave, txtWahl15.Leave, txtWahl16.Leave
    ' sender is late-bound to read its TabIndex (0 to 15 for txtWahl1 to txtWahl16), and 30 per
    ' level is added to it. Example: level 1 with TabIndex 2 gives array index 32.
    Try
      ' TextBoxen im Rahmen dieser Funktion durchnummerieren
      Dim intWahl As Integer = sender.TabIndex ' aktuellen Control-Index bereitstellen
      Dim intAnwahlbereich As Integer = ErmittleEbene()
      Dim adder As Integer = intAnwahlbereich * 30
      ' Hands the matching Displaybezeichnung entry and the edited StrDisplaybezeichnung entry at
      ' the same index to DataCompare.
      DataCompare(Displaybezeichnung(intWahl + adder), _
                  StrDisplaybezeichnung(intWahl + adder))
    Catch excFehler As Exception ' Fehlerauswertung
      Meldung(Art.Fehler, "", excFehler.Message, excFehler.StackTrace)
    End Try
  End Sub

  '#############################################################################
  ' Reaktion auf eine Eigeneingabe in die txtWahl-Felder
  '#############################################################################
  Private Sub txtWahl1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtWahl1.TextChanged, _
                                  txtWahl2.TextChanged, _
                                  txtWahl3.TextChanged, _
                                  txtWahl4.TextChanged, _
                                  txtWahl5.TextChanged, _
                                  txtWahl6.TextChanged, _
                                  txtWahl7.TextChanged, _
                                  txtWahl8.TextChanged, _
                                  txtWahl9.TextChanged, _
                                  txtWahl10.TextChanged, _
                                  txtWahl11.TextChanged, _
                                  txtWahl12.TextChanged, _
                                  txtWahl13.TextChanged, _
                                  txtWahl14.TextChanged, txtWahl15.TextChanged, txtWahl16.TextChanged
    Try
      Dim intTextBoxIndex As Integer = sender.TabIndex ' aktuellen Control-Index bereitstellen
      Dim intAnwahlbereich As Integer = ErmittleEbene()
      Dim adder As Integer = intAnwahlbereich * 30
      ' The text is stored before the length check. When it is too long, setting sender.Text below
      ' fires this handler again, which overwrites the entry with the shortened text. That shorter
      ' text passes the check, so the message appears only once.
      StrDisplaybezeichnung(intTextBoxIndex + adder) = sender.Text
      ' CIT and CVT machine types allow 20 display characters and all others allow 16. Example: 23
      ' characters typed on a CIT machine give the message and keep the first 20.
      If (MachTyp = MACHTYPE_DEF.MT_CIT Or MachTyp = MACHTYPE_DEF.MT_CVT) Then
        If sender.Text.Length > 20 Then
          If CountryCode = "Deutsch" Then
            MyMsg("Es können nur 20 Zeichen am Display angezeigt werden!", MsgBoxStyle.Information)
          ElseIf CountryCode = "Englisch" Then
            MyMsg("It can only be shown 20 signs in the display!", MsgBoxStyle.Information)
          End If
          ' Truncation happens whatever CountryCode is, though the message only shows for the two
          ' known languages. Selecting all text and refocusing leaves the shortened entry ready
          ' for correction.
          sender.Text = sender.Text.Substring(0, 20)
          sender.SelectionStart = 0
          sender.SelectionLength = Len(sender.Text)
          sender.Focus()
        End If
      Else
        If sender.Text.Length > 16 Then
          If CountryCode = "Deutsch" Then
            MyMsg("Es können nur 16 Zeichen am Display angezeigt werden!", MsgBoxStyle.Information)
          ElseIf CountryCode = "Englisch" Then
            MyMsg("It can only be shown 16 signs in the display!", MsgBoxStyle.Information)
          End If
          sender.Text = sender.Text.Substring(0, 16)
          sender.SelectionStart = 0
          sender.SelectionLength = Len(sender.Text)
          sender.Focus()
        End If
      End If
    Catch excFehler As Exception ' Fehlerauswertung
      Meldung(Art.Fehler, "", excFehler.Message, excFehler.StackTrace)
    End Try
  End Sub

  '#############################################################################
  ' Wenn in die Radiobuttons geklickt wird
  '#############################################################################
  Private Sub Wahleinstellung1_StateChange(ByVal sender As System.Object, _
                                           ByVal State As Byte) _
                                           Handles Wahleinstellung1.StateChange, _
                                           Wahleinstellung2.StateChange, _
                                           Wahleinstellung3.StateChange, _
                                           Wahleinstellung4.StateChange, _
                                           Wahleinstellung5.StateChange, _
                                           Wahleinstellung6.StateChange, _
                                           Wahleinstellung7.StateChange, _
                                           Wahleinstellung8.StateChange, _
                                           Wahleinstellung9.StateChange, _
                                           Wahleinstellung10.StateChange, _
                                           Wahleinstellung11.StateChange, _
                                           Wahleinstellung12.StateChange, _
                                           Wahleinstellung13.StateChange, _
                                           Wahleinstellung14.StateChange, _
                                           Wahleinstellung15.StateChange, _
                                           Wahleinstellung16.StateChange
    Try
      ' WahlStatus is indexed by level and TabIndex without the 30-per-level offset used for
      ' display texts and prices.
      Dim intTextBoxIndex As Integer = sender.TabIndex ' aktuellen Control-Index bereitstellen
      Dim intindex As Integer = ErmittleEbene()
      ' State mapping: 0 to "0000", 1 to "1000", 2 to "0010" and 3 to "0001". Any other value
      ' leaves the entry unchanged. These strings are what the printout shows in its last column.
      If State = 0 Then
        WahlStatus(intindex, intTextBoxIndex) = "0000"
      ElseIf State = 3 Then
        WahlStatus(intindex, intTextBoxIndex) = "0001"
      ElseIf State = 2 Then
        WahlStatus(intindex, intTextBoxIndex) = "0010"
      ElseIf State = 1 Then
        WahlStatus(intindex, intTextBoxIndex) = "1000"
      End If
    Catch excFehler As Exception ' Fehlerauswertung
      Meldung(Art.Fehler, "", excFehler.Message, excFehler.StackTrace)
    End Try
  End Sub

  ''' <summary>
  ''' On leaving a selection control, the SperrenWahl and WahlStatus entries for the same level and
  ''' index are passed to DataCompare, in the same way as the txtWahl Leave handler.
  ''' </summary>
  Private Sub Wahleinstellung1_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Wahleinstellung1.Leave, _
                                                                                                  Wahleinstellung2.Leave, _
                                                                                                  Wahleinstellung3.Leave, _
                                                                                                  Wahleinstellung4.Leave, _
                                                                                                  Wahleinstellung5.Leave, _
                                                                                                  Wahleinstellung6.Leave, _
                                                                                                  Wahleinstellung7.Leave, _
                                                                                                  Wahleinstellung8.Leave, _
                                                                                                  Wahleinstellung9.Leave, _
                                                                                                  Wahleinstellung10.Leave, _
                                                                                                  Wahleinstellung11.Leave, _
                                                                                                  Wahleinstellung12.Leave, _
                                                                                                  Wahleinstellung13.Leave, _
                                                                                                  Wahleinstellung14.Leave, _
                                                                                                  Wahleinstellung15.Leave, Wahleinstellung16.Leave
    Try
      Dim intTextBoxIndex As Integer = sender.TabIndex ' aktuellen Control-Index bereitstellen
      Dim intindex As Integer = ErmittleEbene()
      DataCompare(SperrenWahl(intindex, intTextBoxIndex), WahlStatus(intindex, intTextBoxIndex))
    Catch excFehler As Exception ' Fehlerauswertung
      Meldung(Art.Fehler, "", excFehler.Message, excFehler.StackTrace)
    End Try
  End Sub
#End Region

#Region "PRINT-EVENTS"
  '#############################################################################
  ' Hier passiert bei BeginPrint alles, was vor dem Drucken gemacht werden muss
  '#############################################################################
  Private Sub PrintDocument1_BeginPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles PrintDocument1.BeginPrint
    Try
      ' Resetting PrintPage to 0 lets the PrintPage handler count from 1 on every new print job.
      ' Only page 1 has content.
      Windows.Forms.Application.DoEvents()
      PrintPage = 0   'Seitenzähler
    Catch excFehler As Exception ' Fehlerauswertung
      Meldung(Art.Fehler, "DruckFehler", excFehler.Message, excFehler.StackTrace)
    End Try
  End Sub

  '#############################################################################
  ' Hier werden die Seiten gedruckt
  '#############################################################################
  Private Sub PrintDocument1_PrintPage(ByVal sender As Object, _
                                       ByVal e As System.Drawing.Printing.PrintPageEventArgs) _
                                       Handles PrintDocument1.PrintPage
    Try
      ' leftMargin and topMargin are pulled 20 units left and 75 units up from the margin bounds.
      ' offset, which is used only for the title, lies 50 units right of the margin's left edge.
      Dim intCounterPreis As Single = 0 'summiert die y-Positionen für das Drucken
      Dim yPos As Single = 0
      Dim StrZuordnung As String
      Dim intCounter As Integer = 0  'Zählt die Sorten
      Dim leftMargin As Single = e.MarginBounds.Left - 20 ' linker Schnittpunkt "kleenex"
      Dim topMargin As Single = e.MarginBounds.Top - 75  ' oberer Schnitpnkt "kleenex"
      Dim rightMargin As Single = leftMargin + 210 'Für BinärZahl mit Zeilenumbruch
      Dim offset As Single = e.MarginBounds.Left + 50  'Versatz nach rechts

      Dim columnWidth() As Integer
      Dim intPrintPage As Integer
      Dim intAnwahlbereich As Integer
      Dim adder As Integer
      Dim TextZwischenüberschrift As String
      Windows.Forms.Application.DoEvents()

      ' boolDrucken stays true while the page is being drawn and is cleared after it finishes
      ' without error.
      boolDrucken = True

      yPos = topMargin

      ' The font fields are disposed before new ones are created, so repeated print calls do not
      ' keep old font objects open.
      If printFont IsNot Nothing Then printFont.Dispose()
      If ÜberschriftFont IsNot Nothing Then ÜberschriftFont.Dispose()
      If ZwischenüberschriftFont IsNot Nothing Then ZwischenüberschriftFont.Dispose()
      If ZwischenüberschriftFont1 IsNot Nothing Then ZwischenüberschriftFont1.Dispose()
      If HeaderFont IsNot Nothing Then HeaderFont.Dispose()
      printFont = New System.Drawing.Font("Arial", 10)
      ÜberschriftFont = New System.Drawing.Font("Arial", 12, _
                                    Drawing.FontStyle.Bold Or _
                                    Drawing.FontStyle.Underline)
      ZwischenüberschriftFont = New System.Drawing.Font("Arial", 10, _
                                   Drawing.FontStyle.Bold Or _
                                   Drawing.FontStyle.Underline)
      ZwischenüberschriftFont1 = New System.Drawing.Font("Arial", 10, _
                                    Drawing.FontStyle.Bold)
      HeaderFont = New System.Drawing.Font("Arial", 10, _
                             Drawing.FontStyle.Bold)
      ' The counter is incremented before the Select Case, so the first call after BeginPrint is
      ' page 1.
      PrintPage += 1 'Seitenzähler+1
      TextZwischenüberschrift = MyResourcetext("ZuordnungHeader")
      ' columnWidth holds x offsets from leftMargin, not widths. Eva 5.0 uses six columns: number,
      ' display text, products, price 1, price 2 and status. Eva 6.1 uses seven columns with two
      ' extra price lists, and the table moves a further 10 units left to fit.
      If EvaState = newEvaState.Eva5_0 Then
        TextZwischenüberschrift += " (Evadts 5.0)"
        ReDim columnWidth(5)
        columnWidth(0) = 0
        columnWidth(1) = 60
        columnWidth(2) = 210
        columnWidth(3) = 410
        columnWidth(4) = 485
        columnWidth(5) = 560
      Else
        leftMargin -= 10
        TextZwischenüberschrift += " (Evadts 6.1)"
        ReDim columnWidth(6)
        columnWidth(0) = 0
        columnWidth(1) = 50
        columnWidth(2) = 190
        columnWidth(3) = 370
        columnWidth(4) = 450
        columnWidth(5) = 530
        columnWidth(6) = 610
      End If
      ' Only page 1 is drawn. Any later call draws nothing.
      Select Case PrintPage
        Case 1
          e.Graphics.DrawString(TextZwischenüberschrift, _
                                ÜberschriftFont, _
                                Drawing.Brushes.Black, _
                                offset, _
                                yPos, _
                                New StringFormat())
          ' Seitenkopf fertig, um eine Zeile nach unten
          yPos += 30  ' Zeilenabstand Einzeln (Zeile fertig)
          ' Both levels are printed one after the other on the single page. Each level takes 20
          ' for the subheading, 15 for the header row, 16 × 15 for the rows and 25 for the gap,
          ' which is 300 units. With the 30-unit title, the table ends 630 units below topMargin.
          For intAnwahlbereich = 0 To 1
            ' The subheading is the resource text followed by the one-based level number, for
            ' example "…2:" for level 1.
            e.Graphics.DrawString(MyResourcetext("ZuordnungExcel0") & _
                                    (intAnwahlbereich + 1).ToString & ":", _
                                  ZwischenüberschriftFont, _
                                  Drawing.Brushes.Black, _
                                  leftMargin, _
                                  yPos, _
                                  New StringFormat())
            ' Seitenüberschrift fertig, um zwei Zeilen nach unten
            yPos += 20
            ' The header texts come from resources. The first three columns are shared, and the
            ' price headers differ between Eva 5.0 and 6.1.
            e.Graphics.DrawString(MyResourcetext("ZuordnungExcel1"), _
                                  HeaderFont, _
                                  Drawing.Brushes.Black, _
                                  leftMargin + columnWidth(0), _
                                  yPos, _
                                  New StringFormat())
            e.Graphics.DrawString(MyResourcetext("ZuordnungExcel2"), _
                                 HeaderFont, _
                                 Drawing.Brushes.Black, _
                                 leftMargin + columnWidth(1), _
                                 yPos, _
                                 New StringFormat())
            e.Graphics.DrawString(MyResourcetext("ZuordnungExcel3"), _
                                 HeaderFont, _
                                 Drawing.Brushes.Black, _
                                 leftMargin + columnWidth(2), _
                                 yPos, _
                                 New StringFormat())
            ' Eva 5.0 gets three more headers (two prices and status). Eva 6.1 gets four (three
            ' price headers and status).
            If EvaState = newEvaState.Eva5_0 Then
              e.Graphics.DrawString(MyResourcetext("ZuordnungExcel4"), _
                                   HeaderFont, _
                                   Drawing.Brushes.Black, _
                                   leftMargin + columnWidth(3), _
                                   yPos, _
                                   New StringFormat())
              e.Graphics.DrawString(MyResourcetext("ZuordnungExcel5"), _
                                    HeaderFont, _
                                    Drawing.Brushes.Black, _
                                    leftMargin + columnWidth(4), _
                                    yPos, _
                                    New StringFormat())
              e.Graphics.DrawString(MyResourcetext("ZuordnungExcel6"), _
                                     HeaderFont, _
                                     Drawing.Brushes.Black, _
                                     leftMargin + columnWidth(5), _
                                     yPos, _
                                     New StringFormat())
            Else
              e.Graphics.DrawString(MyResourcetext("ZuordnungExcel5a"), _
                                  HeaderFont, _
                                  Drawing.Brushes.Black, _
                                  leftMargin + columnWidth(3), _
                                  yPos, _
                                  New StringFormat())
              e.Graphics.DrawString(MyResourcetext("ZuordnungExcel5b"), _
                                    HeaderFont, _
                                    Drawing.Brushes.Black, _
                                    leftMargin + columnWidth(4), _
                                    yPos, _
                                    New StringFormat())
              e.Graphics.DrawString(MyResourcetext("ZuordnungExcel5c"), _
                                    HeaderFont, _
                                    Drawing.Brushes.Black, _
                                    leftMargin + columnWidth(5), _
                                    yPos, _
                                    New StringFormat())
              e.Graphics.DrawString(MyResourcetext("ZuordnungExcel6"), _
                                    HeaderFont, _
                                    Drawing.Brushes.Black, _
                                    leftMargin + columnWidth(6), _
                                    yPos, _
                                    New StringFormat())

            End If
            ' Daten drucken: Vorher abteilen in Felder!
            yPos += 15
            ' adder repeats the 30-per-level offset used by PreiseForWahl and the edit handlers,
            ' so rows line up with the price and display-text arrays.
            adder = 0
            Select Case intAnwahlbereich
              Case 0
                adder = 0
              Case 1
                adder = 30
            End Select
            For intPrintPage = 0 To 15
              ' The row number is one-based and includes the level offset. Row 0 of level 1 prints
              ' 31.
              e.Graphics.DrawString((intPrintPage + adder + 1).ToString, _
                                     printFont, _
                                     Drawing.Brushes.Black, _
                                     leftMargin, _
                                     yPos, _
                                     New StringFormat())
              e.Graphics.DrawString(StrDisplaybezeichnung(intPrintPage + adder), _
                                       printFont, _
                                       Drawing.Brushes.Black, _
                                       leftMargin + columnWidth(1), _
                                       yPos, _
                                       New StringFormat())
              ' Each Schachtzuordnung entry is a string of two-character numbers, and each pair
              ' stands for one product.
              StrZuordnung = Schachtzuordnung(intAnwahlbereich, intPrintPage)
              Dim strHexSorte As String
              Dim strKurzbezeichner As String
              Dim strProduktBezeichnung As String = Nothing
              ' intAnzahl is the number of two-character pairs, the string length divided by 2.
              Dim intAnzahl As Integer = Len(Schachtzuordnung(intAnwahlbereich, intPrintPage)) / 2
              For y = 0 To (intAnzahl - 1)
                ' Convert.ToInt16 parses the pair as a decimal number, and ToString drops any
                ' leading zero, so "07" becomes the key "7". A pair that is not numeric throws,
                ' and the catch below ends drawing of this page.
                strHexSorte = Convert.ToInt16(StrZuordnung.Substring(y * 2, 2)).ToString
                ' The string is compared with 0 through late-bound numeric conversion, so negative
                ' values are skipped.
                If strHexSorte >= 0 Then
                  ' Pairs with no key in HGKurzbezeichner are skipped silently. The German short
                  ' name is always the one used.
                  If newKurzbezeichner.HGKurzbezeichner.ContainsKey(strHexSorte) = True Then
                    strKurzbezeichner = newKurzbezeichner.HGKurzbezeichner.Item(strHexSorte).ProduktkurzbezeichnerDE
                    ' strProduktBezeichnung starts as Nothing, which VB string comparison treats
                    ' as equal to String.Empty. The first found name is therefore taken alone, and
                    ' later names are joined with "+". Example: "0712" gives the names for keys
                    ' "7" and "12" joined as "name7+name12".
                    If strProduktBezeichnung = String.Empty Then
                      strProduktBezeichnung = strKurzbezeichner
                    Else
                      strProduktBezeichnung = strProduktBezeichnung & "+" & strKurzbezeichner
                    End If
                  End If
                End If
              Next
              e.Graphics.DrawString(strProduktBezeichnung, _
                                     printFont, _
                                     Drawing.Brushes.Black, _
                                     leftMargin + columnWidth(2), _
                                     yPos, _
                                     New StringFormat())
              ' Eva 5.0 prints price 1 and price 2. Eva 6.1 prints price 1 and both price lists.
              ' The currency text is appended to each price.
              If EvaState = newEvaState.Eva5_0 Then
                e.Graphics.DrawString(StrPreis1(intPrintPage + adder) & " " & strWährung, _
                                 printFont, _
                                 Drawing.Brushes.Black, _
                                 leftMargin + columnWidth(3), _
                                 yPos, _
                                 New StringFormat())
                e.Graphics.DrawString(StrPreis2(intPrintPage + adder) & " " & strWährung, _
                                       printFont, _
                                       Drawing.Brushes.Black, _
                                       leftMargin + columnWidth(4), _
                                       yPos, _
                                       New StringFormat())
                ' The status is the four-character WahlStatus string that the StateChange handler
                ' set for this level and row.
                e.Graphics.DrawString(WahlStatus(intAnwahlbereich, intPrintPage), _
                                      printFont, _
                                      Drawing.Brushes.Black, _
                                      leftMargin + columnWidth(5), _
                                      yPos, _
                                      New StringFormat())

              Else
                e.Graphics.DrawString(StrPreis1(intPrintPage + adder) & " " & strWährung, _
                                 printFont, _
                                 Drawing.Brushes.Black, _
                                 leftMargin + columnWidth(3), _
                                 yPos, _
                                 New StringFormat())
                e.Graphics.DrawString(StrPreisListe1(intPrintPage + adder) & " " & strWährung, _
                                       printFont, _
                                       Drawing.Brushes.Black, _
                                       leftMargin + columnWidth(4), _
                                       yPos, _
                                       New StringFormat())
                e.Graphics.DrawString(StrPreisListe2(intPrintPage + adder) & " " & strWährung, _
                                       printFont, _
                                       Drawing.Brushes.Black, _
                                       leftMargin + columnWidth(5), _
                                       yPos, _
                                       New StringFormat())
                e.Graphics.DrawString(WahlStatus(intAnwahlbereich, intPrintPage), _
                                      printFont, _
                                      Drawing.Brushes.Black, _
                                      leftMargin + columnWidth(6), _
                                      yPos, _
                                      New StringFormat())
              End If

              ' Each table row moves 15 units down.
              yPos += 15
            Next
            ' Daten-Tabelle fertig, um drei Zeile nach unten
            yPos += 25
          Next intAnwahlbereich

          ' Setting HasMorePages to false ends the print job after this page.
          e.HasMorePages = False
      End Select
      boolDrucken = False
    Catch excFehler As Exception ' Fehlerauswertung
      ' Print errors are reported with the "DruckFehler" caption instead of the empty one used
      ' elsewhere.
      Meldung(Art.Fehler, "DruckFehler", excFehler.Message, excFehler.StackTrace)
    End Try
  End Sub
#End Region

End Class
