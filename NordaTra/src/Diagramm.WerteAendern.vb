' Lets the user edit the amount, speed and sequence values behind the diagram's 27 label controls
' through a modal Werte dialog opened at the mouse pointer, and hides the hover text when a label
' raises ChangeEnde. Each edit handler reads the current value from the control's shared arrays:
' Dia_Menge and Dia_Drehzahl are keyed by the label's TabIndex, and Dia_Sequenzindex by its
' ProduktIndex. On OK the handler writes the value back, calls PrüfeMaxWidth to adapt the
' horizontal scale, and raises a matching event so the host can take over the change.
' PrüfeMaxWidth reads the label layout and the fields xSkala, xmaxSkala and varifx; it grows
' xSkala at once but shrinks it by at most 5 per call. Exceptions in every handler are caught and
' reported through FehlerMeldung instead of propagating.
#Region "Imports"

Imports System
Imports System.Drawing
Imports System.Windows.Forms
Imports System.Runtime.InteropServices

#End Region

Partial Public Class Diagramm
    Inherits UserControl

#Region "Fields"

#End Region

#Region "konstanten"

#End Region

#Region "labelevents"

    ''' <summary>
    ''' One handler serves all 27 labels. sender is a late-bound Object, so IsChanged, Index,
    ''' tabindex and the other members are resolved at runtime, and a missing member ends up in the
    ''' Catch as a warning. Nothing is edited unless IsChanged is True.
    ''' </summary>
    Private Sub newLabel1_ChangeMenge(ByVal sender As Object) Handles newLabel1.ChangeMenge, newLabel2.ChangeMenge, newLabel3.ChangeMenge, newLabel4.ChangeMenge, _
        newLabel5.ChangeMenge, newLabel6.ChangeMenge, newLabel7.ChangeMenge, newLabel8.ChangeMenge, newLabel9.ChangeMenge, newLabel10.ChangeMenge, newLabel11.ChangeMenge, newLabel12.ChangeMenge, newLabel13.ChangeMenge, newLabel14.ChangeMenge, _
        newLabel15.ChangeMenge, newLabel16.ChangeMenge, newLabel17.ChangeMenge, newLabel18.ChangeMenge, newLabel19.ChangeMenge, newLabel20.ChangeMenge, newLabel21.ChangeMenge, newLabel22.ChangeMenge, newLabel23.ChangeMenge, newLabel24.ChangeMenge, _
        newLabel25.ChangeMenge, newLabel26.ChangeMenge, newLabel27.ChangeMenge
        Try
            If sender.IsChanged = True Then
                Dim wert As New Werte
                If sender.IsVorbrühzeit = True Then
                    ' The caption is the menu text up to its first space, plus ":". If the text
                    ' has no space, IndexOf returns -1 and Substring throws, so the Catch reports
                    ' "WertFalsch" and no dialog opens.
                    wert.lblBezeichnung.Text = sender.cmnMenge1.Text.Substring(0, sender.cmnMenge1.Text.IndexOf(" ")).Trim & ":"
                Else
                    wert.lblBezeichnung.Text = sender.cmnMenge.Text.Substring(0, sender.cmnMenge.Text.IndexOf(" ")).Trim & ":"
                End If
                ' Index 1 edits a volume in whole ml, and index 2 edits a weight with one decimal.
                ' Any other index leaves the dialog at its own defaults but still opens it.
                Select Case sender.Index
                    Case 1
                        wert.lblAnhang.Text = "ml"
                        wert.dupWert.Maximum = 1000
                        wert.dupWert.DecimalPlaces = 0
                        wert.dupWert.Increment = 1

                        If sender.IsVorbrühzeit = True Then
                            wert.dupWert.Value = Dia_Vordosierwassermenge
                        Else
                            wert.dupWert.Value = Dia_Menge(sender.tabindex)
                        End If

                    Case 2
                        wert.lblAnhang.Text = "g"
                        wert.dupWert.DecimalPlaces = 1
                        wert.dupWert.Increment = 0.1D
                        ' Dia_Menge holds grams in tenths, so a stored 125 is shown as 12.5 g.
                        wert.dupWert.Value = Dia_Menge(sender.tabindex) / 10
                End Select


                ' MousePosition is in screen coordinates; together with the Manual start position
                ' it puts the dialog's corner at the pointer.
                wert.Location = New Point(MousePosition.X, MousePosition.Y)
                wert.StartPosition = FormStartPosition.Manual

                If wert.ShowDialog() = DialogResult.OK Then
                    ' Single keeps the one-decimal gram value until it is scaled below.
                    Dim neueMenge As Single = Convert.ToSingle(wert.ReturnWert)

                    If sender.IsVorbrühzeit = True Then
                        ' The pre-infusion amount is a single field, not a per-label entry, so
                        ' writing it affects every label that shows it.
                        Dia_Vordosierwassermenge = neueMenge
                        PrüfeMaxWidth()
                        RaiseEvent VordosMengeChanged(sender.tabindex, Dia_Vordosierwassermenge)
                    Else
                        Select Case sender.index
                            Case 1
                                Dia_Menge(sender.tabindex) = neueMenge
                            Case 2
                                ' Converts back to tenths, so entering 12.5 g stores 125.
                                Dia_Menge(sender.tabindex) = neueMenge * 10
                        End Select
                        PrüfeMaxWidth()
                        ' The event passes the stored value, which is in tenths for grams.
                        RaiseEvent MengeChanged(sender.tabindex, sender.index, sender.produktindex, Dia_Menge(sender.tabindex))
                    End If
                End If
            End If
            ' Runs even when the dialog was cancelled or IsChanged was False, letting queued
            ' window messages be processed before the handler returns.
            Application.DoEvents()
        Catch ex As Exception
            FehlerMeldung.Fehler.Meldung(FehlerMeldung.Fehler.Art.Warnung, "WertFalsch", ex.Message, ex.StackTrace)
        End Try
    End Sub

    Private Sub newLabel1_ChangeDrehzahl(ByVal sender As Object) Handles newLabel1.ChangeDrehzahl, newLabel2.ChangeDrehzahl, newLabel3.ChangeDrehzahl, newLabel4.ChangeDrehzahl, newLabel5.ChangeDrehzahl, newLabel6.ChangeDrehzahl, newLabel7.ChangeDrehzahl, newLabel8.ChangeDrehzahl, newLabel9.ChangeDrehzahl, newLabel10.ChangeDrehzahl, newLabel11.ChangeDrehzahl, newLabel12.ChangeDrehzahl, newLabel13.ChangeDrehzahl, newLabel14.ChangeDrehzahl, newLabel15.ChangeDrehzahl, newLabel16.ChangeDrehzahl, newLabel17.ChangeDrehzahl, newLabel18.ChangeDrehzahl, newLabel19.ChangeDrehzahl, newLabel20.ChangeDrehzahl, newLabel21.ChangeDrehzahl, newLabel22.ChangeDrehzahl, newLabel23.ChangeDrehzahl, newLabel24.ChangeDrehzahl, newLabel25.ChangeDrehzahl, newLabel26.ChangeDrehzahl, newLabel27.ChangeDrehzahl
        Try
            If sender.IsChanged = True Then
                Dim wert As New Werte
                wert.lblBezeichnung.Text = sender.cmnDrehzahl.Text.Substring(0, sender.cmnDrehzahl.Text.IndexOf(" ")).Trim & ":"
                wert.lblAnhang.Text = "%"
                ' Pressing phases outside instant mode are capped at 100 %, and every other case
                ' allows up to 255. And and Or do not short-circuit, so all three flags are read
                ' each time.
                If (sender.IsAnpressen = True Or sender.IsNachpressen) And sender.isInstant = False Then
                    wert.dupWert.Maximum = 100
                Else
                    wert.dupWert.Maximum = 255
                End If
                wert.dupWert.Minimum = 0
                wert.dupWert.DecimalPlaces = 0
                wert.dupWert.Increment = 1

                wert.dupWert.Value = Dia_Drehzahl(sender.tabindex)
                wert.Location = New Point(MousePosition.X, MousePosition.Y)
                wert.StartPosition = FormStartPosition.Manual

                If wert.ShowDialog() = DialogResult.OK Then
                    ' Int16 is wide enough because the dialog allows at most 255.
                    Dim neueDrehzahl As Integer = Convert.ToInt16(wert.ReturnWert)

                    Dia_Drehzahl(sender.tabindex) = neueDrehzahl
                    PrüfeMaxWidth()
                    RaiseEvent DrehzahlChanged(sender.tabindex, sender.index, sender.produktindex, Dia_Drehzahl(sender.tabindex))
                End If
            End If
            Application.DoEvents()
        Catch ex As Exception
            FehlerMeldung.Fehler.Meldung(FehlerMeldung.Fehler.Art.Warnung, "WertFalsch", ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' The sequence is stored per product rather than per label. All labels with the same
    ''' ProduktIndex share one Dia_Sequenzindex entry, so editing one of them changes them all.
    ''' </summary>
    Private Sub newLabel1_ChangeSequenz(ByVal sender As Object) Handles newLabel1.ChangeSequenz, newLabel2.ChangeSequenz, newLabel3.ChangeSequenz, newLabel4.ChangeSequenz, newLabel5.ChangeSequenz, newLabel6.ChangeSequenz, newLabel7.ChangeSequenz, newLabel8.ChangeSequenz, newLabel9.ChangeSequenz, newLabel10.ChangeSequenz, newLabel11.ChangeSequenz, newLabel12.ChangeSequenz, newLabel13.ChangeSequenz, newLabel14.ChangeSequenz, newLabel15.ChangeSequenz, newLabel16.ChangeSequenz, newLabel17.ChangeSequenz, newLabel18.ChangeSequenz, newLabel19.ChangeSequenz, newLabel20.ChangeSequenz, newLabel21.ChangeSequenz, newLabel22.ChangeSequenz, newLabel23.ChangeSequenz, newLabel24.ChangeSequenz, newLabel25.ChangeSequenz, newLabel26.ChangeSequenz, newLabel27.ChangeSequenz
        Try
            If sender.IsChanged = True Then
                Dim wert As New Werte
                wert.lblBezeichnung.Text = MyResourcetext("strToolTip14")
                wert.lblAnhang.Text = ""
                wert.dupWert.Value = Dia_Sequenzindex(sender.ProduktIndex)
                ' The upper bound follows the current vertical scale ySkala.
                wert.dupWert.Maximum = ySkala
                wert.dupWert.DecimalPlaces = 0
                wert.dupWert.Increment = 1

                wert.Location = New Point(MousePosition.X, MousePosition.Y)
                wert.StartPosition = FormStartPosition.Manual

                If wert.ShowDialog() = DialogResult.OK Then
                    Dim neueSequenz As Integer = Convert.ToInt16(wert.ReturnWert)

                    Dia_Sequenzindex(sender.ProduktIndex) = neueSequenz
                    PrüfeMaxWidth()
                    RaiseEvent SequenzChanged(sender.Tabindex, sender.ProduktIndex, Dia_Sequenzindex(sender.ProduktIndex))
                End If
            End If
            Application.DoEvents()
        Catch ex As Exception
            ' Unlike the other edit handlers, this one reports errors as Fehler and with an empty
            ' text key.
            FehlerMeldung.Fehler.Meldung(FehlerMeldung.Fehler.Art.Fehler, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    Private Sub newLabel1_ChangeEnde(ByVal sender As Object) Handles newLabel1.ChangeEnde, newLabel2.ChangeEnde, newLabel3.ChangeEnde, newLabel4.ChangeEnde, newLabel5.ChangeEnde, newLabel6.ChangeEnde, newLabel7.ChangeEnde, newLabel8.ChangeEnde, newLabel9.ChangeEnde, newLabel10.ChangeEnde, newLabel11.ChangeEnde, newLabel12.ChangeEnde, newLabel13.ChangeEnde, newLabel14.ChangeEnde, newLabel15.ChangeEnde, newLabel16.ChangeEnde, newLabel17.ChangeEnde, newLabel18.ChangeEnde, newLabel19.ChangeEnde, newLabel20.ChangeEnde, newLabel21.ChangeEnde, newLabel22.ChangeEnde, newLabel23.ChangeEnde, newLabel24.ChangeEnde, newLabel25.ChangeEnde, newLabel26.ChangeEnde, newLabel27.ChangeEnde
        Try
            ' ChangeEnde only hides the shared hover text label and changes no values.
            myTextlabel.Visible = False
        Catch ex As Exception
            FehlerMeldung.Fehler.Meldung(FehlerMeldung.Fehler.Art.Fehler, "MausUeberFehler", ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Finds the widest label extent in pixels and adapts xSkala, which is in scale units, by
    ''' comparing it with that extent divided by varifx.
    ''' </summary>
    Private Sub PrüfeMaxWidth()
        Try
            Dim widthLabel, widthMax As Integer
            widthMax = 0

            If Produkttyp = 0 Then
                For Each ctl As Control In Me.Controls
                    If TypeOf (ctl) Is Labels Then
                        Dim newlbl As Labels = ctl
                        ' For Produkttyp 0 the extent is the label's right edge measured from
                        ' xmaxSkala. For example, X 250, xmaxSkala 50 and Width 80 give 280.
                        widthLabel = newlbl.Location.X - xmaxSkala

                        If widthLabel + newlbl.Width > widthMax Then widthMax = widthLabel + newlbl.Width
                    End If
                Next
            Else
                For Each ctl As Control In Me.Controls
                    If TypeOf (ctl) Is Labels Then
                        Dim newlbl As Labels = ctl
                        ' For other product types the extent is derived from the product's
                        ' sequence start and Instant1Start, scaled by varifx, plus the label
                        ' width, not from the label's position. For example, Width 80,
                        ' Instant1Start 2, SequenzStart 3 and varifx 10 give 130.
                        If newlbl.Width + Instant1Start * varifx + SequenzStart(Dia_Sequenzindex(newlbl.ProduktIndex)) * varifx > widthMax Then widthMax = CInt(newlbl.Width + Instant1Start * varifx + SequenzStart(Dia_Sequenzindex(newlbl.ProduktIndex)) * varifx)
                    End If
                Next
            End If


            ' Growth is immediate. A widthMax of 430 with varifx 10 gives 43, so an xSkala of 40,
            ' or exactly 43, becomes 45 once the margin of 2 is added.
            If xSkala <= widthMax / varifx Then
                xSkala = CInt(widthMax / varifx)
                xSkala += 2 'um zu verhindern dass alles oben steht und die skala zu einem dünnen strich wird
                ' Refresh repaints at once, so the diagram is redrawn against the new scale.
                Me.Refresh()
            ElseIf xSkala > widthMax / varifx Then
                Dim newVal As Integer = CInt(widthMax / varifx)

                ' Shrinking is gradual and ignores gaps of 5 or less. An xSkala of 60 against 43
                ' goes to 55, then 50, then 45 over three calls and stops there.
                If xSkala - newVal > 5 Then
                    xSkala -= 5 ' Max einheit pro schritt die Skala kleiner machen
                    Me.Refresh()
                End If

            End If
        Catch ex As Exception
            FehlerMeldung.Fehler.Meldung(FehlerMeldung.Fehler.Art.Fehler, "PrüfeMaxWidth", ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Passes the result of ErmittleLabel for each label's TabIndex to LabelWidth. It does not call
    ''' PrüfeMaxWidth, so the scale is not adapted here.
    ''' </summary>
    Private Sub ChangeLabelWidth()
        Try
            For Each ctl As Control In Me.Controls
                If TypeOf (ctl) Is Labels Then
                    Dim newlbl As Labels = ctl
                    LabelWidth(ErmittleLabel(newlbl.TabIndex))
                End If
            Next

        Catch ex As Exception
            FehlerMeldung.Fehler.Meldung(FehlerMeldung.Fehler.Art.Fehler, "ChangeLabelWidth", ex.Message, ex.StackTrace)
        End Try
    End Sub

#End Region

End Class
