' Positions and sizes the time-bar labels of the diagram along the x axis and assigns their
' values. LabelWidth and LabelValue use the same rules. The X position is x0 plus a start time
' times varifx, and the start depends on Produkttyp, MachTyp and the label's role flags. The wait
' and run sub-labels then get widths from Dia_Wartezeit and Dia_Laufzeit, and the label's width is
' their sum. LabelValue finds the label by index through ErmittleLabel, then calls PrüfeMaxWidth
' and repaints. SetLabelParameters sets the role flags both methods branch on, so it runs for a
' label before its geometry is computed.
#Region "Imports"

Imports System.Drawing
Imports System.Collections
Imports System.Windows.Forms
Imports Microsoft.VisualBasic

#End Region

Partial Public Class Diagramm
    Inherits System.Windows.Forms.UserControl

#Region "Declares"

#End Region
    ''' <summary>
    ''' Recomputes one label's X position, segment widths, IsPiacere flag and displayed value from
    ''' the shared Dia_ arrays. Every X follows x0 + start * varifx; for example x0 = 10, varifx = 2
    ''' and a start of 5 give X = 20. The Single result is narrowed to Integer when the Point is
    ''' built. Y is always kept.
    ''' </summary>
    Private Sub LabelWidth(ByVal myLabel As Labels)
        'Calculates the width of the labels

        Try
            ' IsChanged works as a one-shot skip. When it is set, the whole recalculation is
            ' bypassed and the flag is cleared at the Else below, so the next call recalculates.
            If myLabel.IsChanged = False Then
                ' Produkttyp 0 uses per-role start times; any other product type falls to the
                ' sequence-based placement in the outer Else.
                If Produkttyp = 0 Then
                    ' For these two machine types, every role is placed relative to the sequence
                    ' starts, except the pressing and mill labels.
                    If MachTyp = MACHTYPE_DEF.MT_CVT_KP Or MachTyp = MACHTYPE_DEF.MT_HPE Then
                        ' CalcStartZeiten runs before any start field is read on this path, so
                        ' AnpressStart and the other starts used below come after it.
                        CalcStartZeiten()
                        If myLabel.IsAnpressen Then
                            myLabel.Location = New Point(x0 + AnpressStart * varifx, myLabel.Location.Y)
                        ElseIf myLabel.IsPreinfusion Then
                            ' Preinfusion is tied to the sequence of product slot 0, whatever the
                            ' label's own ProduktIndex is.
                            CalcSequenzStart()
                            myLabel.Location = New Point(x0 + Instant1Start * varifx + SequenzStart(Dia_Sequenzindex(0)) * varifx, myLabel.Location.Y)
                        ElseIf myLabel.IsBrüher Then
                            CalcSequenzStart()
                            ' The brewer label begins where slot 4's segment ends: the product's
                            ' sequence start plus slot 4's wait and run time. With varifx = 2, a
                            ' sequence start of 10 and slot 4 times of 3 and 5 give
                            ' Instant1Start*2 + 36 px.
                            myLabel.Location = New Point(x0 + Instant1Start * varifx + (SequenzStart(Dia_Sequenzindex(myLabel.ProduktIndex)) + Dia_Wartezeit(4) + Dia_Laufzeit(4)) * varifx, myLabel.Location.Y)
                        ElseIf myLabel.IsMühle Then
                            ' The mill label always starts at time zero, on the axis origin x0.
                            myLabel.Location = New Point(x0, myLabel.Location.Y)
                        Else
                            CalcSequenzStart()

                            'Zusätzlichen Abstand ermitteln!

                            Dim ZusatzAbstand As Single = 0

                            ' Only instant labels of products beyond the first get an extra
                            ' offset. Index 2 takes the wait time of the previous slot and Index 0
                            ' that of the next. For TabIndex 7 with Index 0, the offset is
                            ' Dia_Wartezeit(8).
                            If myLabel.IsInstant Then
                                If myLabel.ProduktIndex > 1 Then
                                    If myLabel.Index = 2 Then
                                        ZusatzAbstand = Dia_Wartezeit(myLabel.TabIndex - 1)
                                    ElseIf myLabel.Index = 0 Then
                                        ZusatzAbstand = Dia_Wartezeit(myLabel.TabIndex + 1)
                                    End If
                                End If
                            End If

                            ' ZusatzAbstand is added to Instant1Start before scaling, so with no
                            ' offset this is the same placement the sequence-based branch uses.
                            myLabel.Location = New Point(x0 + (ZusatzAbstand + Instant1Start) * varifx + SequenzStart(Dia_Sequenzindex(myLabel.ProduktIndex)) * varifx, myLabel.Location.Y)
                        End If
                    Else
                        CalcStartZeiten()
                        ' Non-instant labels that match none of the three roles keep their current
                        ' X.
                        If myLabel.IsInstant = False Then
                            If myLabel.IsAnpressen Then
                                myLabel.Location = New Point(x0 + AnpressStart * varifx, myLabel.Location.Y)
                            ElseIf myLabel.IsBrüher Then
                                myLabel.Location = New Point(x0 + BrüherStart * varifx, myLabel.Location.Y)
                            ElseIf myLabel.IsPreinfusion Then
                                myLabel.Location = New Point(x0 + PreinfusionStart * varifx, myLabel.Location.Y)
                            End If
                        Else
                            ' Instant labels start from the product's start time given by
                            ' ErmittleStart, then get the role-specific adjustments below.
                            Dim tmpStart As Single = ErmittleStart(myLabel.ProduktIndex)

                            ' Same neighbour-slot offset as in the sequence branch above: Index 2
                            ' adds the previous slot's wait time and Index 0 the next slot's.
                            If myLabel.ProduktIndex > 1 Then
                                If myLabel.Index = 2 Then
                                    tmpStart += Dia_Wartezeit(myLabel.TabIndex - 1)
                                ElseIf myLabel.Index = 0 Then
                                    tmpStart += Dia_Wartezeit(myLabel.TabIndex + 1)
                                End If
                            ElseIf myLabel.ProduktIndex = 1 And myLabel.Index = 1 Then
                                ' The listed espresso machine types keep the ErmittleStart value
                                ' unchanged for product 1, index 1.
                                If MachTyp = MACHTYPE_DEF.MT_CVS Or MachTyp = MACHTYPE_DEF.MT_CVS_TS01 Or MachTyp = MACHTYPE_DEF.MT_CVT Or MachTyp = MACHTYPE_DEF.MT_CVT_KP Or MachTyp = MACHTYPE_DEF.MT_HBU Or MachTyp = MACHTYPE_DEF.MT_HPE Then
                                    'Nothing
                                ElseIf MachTyp = MACHTYPE_DEF.MT_CFS Or MachTyp = MACHTYPE_DEF.MT_CFT Then
                                    ' For CFS/CFT this replaces the start instead of adding to it:
                                    ' 3 time units after WeisserZWStart.
                                    tmpStart = WeisserZWStart + 3
                                End If
                            ElseIf myLabel.ProduktIndex = 1 And myLabel.Index = 2 Then
                                ' For product 1 the third label is delayed by the wait time stored
                                ' in slot 7.
                                tmpStart += Dia_Wartezeit(7)
                            End If

                            ' A run-out label is shifted left by slot 3's wait time, so its wait
                            ' segment sits before the computed start.
                            If myLabel.IsAuslaufzeit Then
                                tmpStart -= Dia_Wartezeit(3)
                            End If
                            myLabel.Location = New Point(x0 + tmpStart * varifx, myLabel.Location.Y)
                        End If
                    End If
                Else
                    ' Non-zero product types place every label at the sequence start of its
                    ' product, offset by Instant1Start, with no role distinction.
                    CalcSequenzStart()
                    myLabel.Location = New Point(x0 + Instant1Start * varifx + SequenzStart(Dia_Sequenzindex(myLabel.ProduktIndex)) * varifx, myLabel.Location.Y)
                End If

                'Wartezeit und Laufzeit definieren
                If myLabel.IsAnpressen And (MachTyp = MACHTYPE_DEF.MT_CVS Or MachTyp = MACHTYPE_DEF.MT_CVS_TS01 Or MachTyp = MACHTYPE_DEF.MT_CVT Or MachTyp = MACHTYPE_DEF.MT_CVT_KP Or MachTyp = MACHTYPE_DEF.MT_HBU Or MachTyp = MACHTYPE_DEF.MT_HPE) Then
                    ' On espresso machines the pressing label has no wait segment and a fixed run
                    ' of 3 time units, for example 6 px with varifx = 2.
                    myLabel.lblWartezeit.Width = 0
                    myLabel.lblLaufzeit.Width = 3 * varifx
                ElseIf myLabel.IsAuslaufzeit Then
                    ' Run-out labels keep their real wait time but always show the same fixed
                    ' 3-unit run.
                    myLabel.lblWartezeit.Width = Dia_Wartezeit(myLabel.TabIndex) * varifx
                    myLabel.lblLaufzeit.Width = 3 * varifx
                Else
                    ' On CFS/CFT the pre-brew label's wait segment shows the pre-dosing run time
                    ' instead of the slot's wait time.
                    If ((MachTyp = MACHTYPE_DEF.MT_CFS Or MachTyp = MACHTYPE_DEF.MT_CFT) And myLabel.IsVorbrühzeit) Then
                        myLabel.lblWartezeit.Width = Dia_Vordosierlaufzeit * varifx
                    Else
                        myLabel.lblWartezeit.Width = Dia_Wartezeit(myLabel.TabIndex) * varifx
                    End If
                    ' VB's And/Or evaluate every operand, so each condition in these tests is read
                    ' even when an earlier one already decides the result.
                    If MachTyp = MACHTYPE_DEF.MT_CVT Or MachTyp = MACHTYPE_DEF.MT_CVT_KP Or MachTyp = MACHTYPE_DEF.MT_HBU Then
                        ' The flowmeter-driven main slot (index 1) of an instant product is scaled
                        ' by FLOWMETER_FAKTOR, except for fresh-milk and steam labels. CInt rounds
                        ' the scaled width to a whole pixel.
                        If ((myLabel.Index = 1) And (myLabel.IsInstant) And (myLabel.IsFrischMilch = False) And (myLabel.IsDampf = False)) Then
                            myLabel.lblLaufzeit.Width = CInt(FLOWMETER_FAKTOR * Dia_Laufzeit(myLabel.TabIndex) * varifx)
                        Else
                            myLabel.lblLaufzeit.Width = Dia_Laufzeit(myLabel.TabIndex) * varifx
                        End If
                    ElseIf MachTyp = MACHTYPE_DEF.MT_HPE Then
                        If ((myLabel.Index = 1) And (myLabel.IsInstant)) And (myLabel.IsFrischMilch = False) And (myLabel.IsDampf = False) Then
                            ' On HPE a non-empty Dia_Ventillaufzeiten list switches the run time
                            ' from the stored duration to one computed from quantity and valve
                            ' time.
                            If Dia_Ventillaufzeiten.Count > 0 Then
                                Dim tmpMotor As Integer = Dia_Motornummer(myLabel.TabIndex)
                                ' A valve time of zero for this motor falls back to the flowmeter
                                ' formula, which keeps the division below from using a zero
                                ' divisor.
                                If Dia_Ventillaufzeiten.Item(tmpMotor) = 0 Then
                                    myLabel.lblLaufzeit.Width = CInt(FLOWMETER_FAKTOR * Dia_Laufzeit(myLabel.TabIndex) * varifx)
                                Else
                                    ' The valve value is divided by 10 before the quantity is
                                    ' divided by it. For example, quantity 50 with valve value 25
                                    ' gives 50 / 2.5 = 20 time units, which is 40 px at varifx =
                                    ' 2.
                                    myLabel.lblLaufzeit.Width = Dia_Menge(myLabel.TabIndex) / (Dia_Ventillaufzeiten.Item(tmpMotor) / 10) * varifx
                                End If
                            Else
                                myLabel.lblLaufzeit.Width = CInt(FLOWMETER_FAKTOR * Dia_Laufzeit(myLabel.TabIndex) * varifx)
                            End If
                        Else
                            myLabel.lblLaufzeit.Width = Dia_Laufzeit(myLabel.TabIndex) * varifx
                        End If
                    Else
                        myLabel.lblLaufzeit.Width = Dia_Laufzeit(myLabel.TabIndex) * varifx
                    End If
                End If
                ' The label spans its wait segment followed by its run segment, so its width is
                ' exactly the sum of the two.
                myLabel.Width = myLabel.lblLaufzeit.Width + myLabel.lblWartezeit.Width

                'Piacere ermitteln
                If (MachTyp = MACHTYPE_DEF.MT_HPE) And (Dia_Ventillaufzeiten.Count > 0) Then
                    ' IsPiacere follows the same condition that enables the valve-time run
                    ' calculation on HPE.
                    myLabel.IsPiacere = True
                Else
                    myLabel.IsPiacere = False
                End If

                'Wert des Labels festlegen
                SetValueForLabel(myLabel, Dia_Menge(myLabel.TabIndex))
            Else
                ' Consumes the skip request so that only this single pass is suppressed.
                myLabel.IsChanged = False
            End If

        Catch ex As Exception
            ' Any exception is reported as severe under this method's name. Properties assigned
            ' before the failure keep their new values.
            FehlerMeldung.Fehler.Meldung(FehlerMeldung.Fehler.Art.Schwer, "LabelWidth", ex.Message, ex.StackTrace)
        End Try
    End Sub
    ''' <summary>
    ''' Public entry that recomputes the label at LabelIndex, then calls PrüfeMaxWidth and repaints.
    ''' Unlike LabelWidth, it ignores IsChanged. It also places product-1 instant labels by
    ''' IsNachblasen/IsAuslaufzeit, and it adds no neighbour offset in the CVT_KP/HPE branch.
    ''' </summary>
    Public Sub LabelValue(ByVal LabelIndex As Integer)

        Try
            ' An index outside 0..26 yields Nothing. The first member access then throws, and the
            ' Catch below reports it.
            Dim myLabel As Labels = ErmittleLabel(LabelIndex)

            If Produkttyp = 0 Then
                If MachTyp = MACHTYPE_DEF.MT_CVT_KP Or MachTyp = MACHTYPE_DEF.MT_HPE Then
                    CalcStartZeiten()
                    If myLabel.IsAnpressen Then
                        myLabel.Location = New Point(x0 + AnpressStart * varifx, myLabel.Location.Y)
                    ElseIf myLabel.IsPreinfusion Then
                        CalcSequenzStart()
                        myLabel.Location = New Point(x0 + Instant1Start * varifx + SequenzStart(Dia_Sequenzindex(0)) * varifx, myLabel.Location.Y)
                    ElseIf myLabel.IsBrüher Then
                        CalcSequenzStart()
                        myLabel.Location = New Point(x0 + Instant1Start * varifx + (SequenzStart(Dia_Sequenzindex(myLabel.ProduktIndex)) + Dia_Wartezeit(4) + Dia_Laufzeit(4)) * varifx, myLabel.Location.Y)
                    ElseIf myLabel.IsMühle Then
                        myLabel.Location = New Point(x0, myLabel.Location.Y)
                    Else
                        CalcSequenzStart()
                        ' Unlike LabelWidth, this branch adds no neighbour-slot wait offset for
                        ' instant labels.
                        myLabel.Location = New Point(x0 + Instant1Start * varifx + SequenzStart(Dia_Sequenzindex(myLabel.ProduktIndex)) * varifx, myLabel.Location.Y)
                    End If
                Else
                    CalcStartZeiten()
                    If myLabel.IsInstant = False Then
                        If myLabel.IsAnpressen Then
                            myLabel.Location = New Point(x0 + AnpressStart * varifx, myLabel.Location.Y)
                        ElseIf myLabel.IsBrüher Then
                            myLabel.Location = New Point(x0 + BrüherStart * varifx, myLabel.Location.Y)
                        ElseIf myLabel.IsPreinfusion Then
                            myLabel.Location = New Point(x0 + PreinfusionStart * varifx, myLabel.Location.Y)
                        End If
                    Else
                        Dim tmpStart As Single = ErmittleStart(myLabel.ProduktIndex)
                        ' Products beyond the first get the neighbour-slot wait offset, exactly as
                        ' in LabelWidth.
                        If myLabel.ProduktIndex > 1 Then
                            If myLabel.Index = 2 Then
                                tmpStart += Dia_Wartezeit(myLabel.TabIndex - 1)
                            ElseIf myLabel.Index = 0 Then
                                tmpStart += Dia_Wartezeit(myLabel.TabIndex + 1)
                            End If
                        ElseIf myLabel.ProduktIndex = 1 Then
                            ' For product 1 the role decides the start. Blow-out starts 3 units
                            ' after WeisserZWStart, and run-out starts that wait time before it.
                            ' Any other label adds slot 7's wait time to the ErmittleStart value.
                            If myLabel.IsNachblasen Then
                                tmpStart = WeisserZWStart + 3
                            ElseIf myLabel.IsAuslaufzeit Then
                                ' This sets the start absolutely, whereas LabelWidth subtracts
                                ' Dia_Wartezeit(3) from the already adjusted start.
                                tmpStart = WeisserZWStart - Dia_Wartezeit(3)
                            Else
                                tmpStart += Dia_Wartezeit(7)
                            End If
                        End If
                        myLabel.Location = New Point(x0 + tmpStart * varifx, myLabel.Location.Y)
                    End If
                End If
            Else 'Lungo
                CalcSequenzStart()
                myLabel.Location = New Point(x0 + Instant1Start * varifx + SequenzStart(Dia_Sequenzindex(myLabel.ProduktIndex)) * varifx, myLabel.Location.Y)
            End If


            'Wartezeit und Laufzeit definieren
            If myLabel.IsAnpressen And (MachTyp = MACHTYPE_DEF.MT_CVS Or MachTyp = MACHTYPE_DEF.MT_CVS_TS01 Or MachTyp = MACHTYPE_DEF.MT_CVT Or MachTyp = MACHTYPE_DEF.MT_CVT_KP Or MachTyp = MACHTYPE_DEF.MT_HBU Or MachTyp = MACHTYPE_DEF.MT_HPE) Then
                myLabel.lblWartezeit.Width = 0
                myLabel.lblLaufzeit.Width = 3 * varifx
            ElseIf myLabel.IsAuslaufzeit Then
                myLabel.lblWartezeit.Width = Dia_Wartezeit(myLabel.TabIndex) * varifx
                myLabel.lblLaufzeit.Width = 3 * varifx
            Else
                If ((MachTyp = MACHTYPE_DEF.MT_CFS Or MachTyp = MACHTYPE_DEF.MT_CFT) And myLabel.IsVorbrühzeit) Then
                    myLabel.lblWartezeit.Width = Dia_Vordosierlaufzeit * varifx
                Else
                    myLabel.lblWartezeit.Width = Dia_Wartezeit(myLabel.TabIndex) * varifx
                End If

                If MachTyp = MACHTYPE_DEF.MT_CVT Or MachTyp = MACHTYPE_DEF.MT_CVT_KP Or MachTyp = MACHTYPE_DEF.MT_HBU Then
                    If ((myLabel.Index = 1) And (myLabel.IsInstant) And (myLabel.IsFrischMilch = False) And (myLabel.IsDampf = False)) Then
                        myLabel.lblLaufzeit.Width = CInt(FLOWMETER_FAKTOR * Dia_Laufzeit(myLabel.TabIndex) * varifx)
                    Else
                        myLabel.lblLaufzeit.Width = Dia_Laufzeit(myLabel.TabIndex) * varifx
                    End If
                ElseIf MachTyp = MACHTYPE_DEF.MT_HPE Then
                    If ((myLabel.Index = 1) And (myLabel.IsInstant)) And (myLabel.IsFrischMilch = False) And (myLabel.IsDampf = False) Then
                        If Dia_Ventillaufzeiten.Count > 0 Then
                            Dim tmpMotor As Integer = Dia_Motornummer(myLabel.TabIndex)
                            If Dia_Ventillaufzeiten.Item(tmpMotor) = 0 Then
                                myLabel.lblLaufzeit.Width = CInt(FLOWMETER_FAKTOR * Dia_Laufzeit(myLabel.TabIndex) * varifx)
                            Else
                                ' Quantity divided by a tenth of the motor's valve time, scaled by
                                ' varifx. The zero check above keeps the divisor non-zero.
                                myLabel.lblLaufzeit.Width = Dia_Menge(myLabel.TabIndex) / (Dia_Ventillaufzeiten.Item(tmpMotor) / 10) * varifx
                            End If
                        Else
                            myLabel.lblLaufzeit.Width = CInt(FLOWMETER_FAKTOR * Dia_Laufzeit(myLabel.TabIndex) * varifx)
                        End If
                    Else
                        myLabel.lblLaufzeit.Width = Dia_Laufzeit(myLabel.TabIndex) * varifx
                    End If
                Else
                    myLabel.lblLaufzeit.Width = Dia_Laufzeit(myLabel.TabIndex) * varifx
                End If
            End If
            myLabel.Width = myLabel.lblLaufzeit.Width + myLabel.lblWartezeit.Width

            'Piacere ermitteln
            If (MachTyp = MACHTYPE_DEF.MT_HPE) And (Dia_Ventillaufzeiten.Count > 0) Then
                myLabel.IsPiacere = True
            Else
                myLabel.IsPiacere = False
            End If

            'Wert des Labels festlegen
            SetValueForLabel(myLabel, Dia_Menge(myLabel.TabIndex))
            ' Runs after the new width is set, so PrüfeMaxWidth sees this label's updated size.
            ' Refresh then repaints the control with the new geometry.
            PrüfeMaxWidth()
            Me.Refresh()

        Catch ex As Exception
            FehlerMeldung.Fehler.Meldung(FehlerMeldung.Fehler.Art.Schwer, "LabelValue", ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Returns the unit text for a value slot: "ml" for slots 1, 4, 7 … 22 (every third slot
    ''' starting at 1) and for WV_TOPPING, otherwise "g".
    ''' </summary>
    Private Function ErmittleZusatz(ByVal LabelIndex As Integer) As String
        Try
            If LabelIndex = 1 Or LabelIndex = 4 Or LabelIndex = 7 Or LabelIndex = 10 Or LabelIndex = 13 Or LabelIndex = 16 Or LabelIndex = 19 Or LabelIndex = 22 Or LabelIndex = WV_TOPPING Then
                ErmittleZusatz = "ml"
            Else
                ErmittleZusatz = "g"
            End If
        Catch ex As Exception
            FehlerMeldung.Fehler.Meldung(FehlerMeldung.Fehler.Art.Schwer, "ErmittleZusatz", ex.Message, ex.StackTrace)
            ' Callers get Nothing rather than a unit string if the check throws.
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' Maps a zero-based index to one of the 27 fixed label fields, for example 0 gives newLabel1
    ''' and 26 gives newLabel27.
    ''' </summary>
    Private Function ErmittleLabel(ByVal Index As Integer) As Labels
        Try
            Select Case Index

                Case 0
                    Return newLabel1

                Case 1
                    Return newLabel2

                Case 2
                    Return newLabel3

                Case 3
                    Return newLabel4

                Case 4
                    Return newLabel5

                Case 5
                    Return newLabel6

                Case 6
                    Return newLabel7

                Case 7
                    Return newLabel8

                Case 8
                    Return newLabel9

                Case 9
                    Return newLabel10

                Case 10
                    Return newLabel11

                Case 11
                    Return newLabel12

                Case 12
                    Return newLabel13

                Case 13
                    Return newLabel14

                Case 14
                    Return newLabel15

                Case 15
                    Return newLabel16

                Case 16
                    Return newLabel17

                Case 17
                    Return newLabel18

                Case 18
                    Return newLabel19

                Case 19
                    Return newLabel20

                Case 20
                    Return newLabel21

                Case 21
                    Return newLabel22

                Case 22
                    Return newLabel23

                Case 23
                    Return newLabel24

                Case 24
                    Return newLabel25

                Case 25
                    Return newLabel26

                Case 26
                    Return newLabel27

                Case Else
                    ' Any other index returns Nothing, so callers have to handle a missing label.
                    Return Nothing


            End Select
        Catch ex As Exception
            FehlerMeldung.Fehler.Meldung(FehlerMeldung.Fehler.Art.Schwer, "ErmittleLabel", ex.Message, ex.StackTrace)
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' Sets the role flags that LabelWidth and LabelValue branch on, from MachTyp, Produkttyp and
    ''' the passed role values. Label.IsPreinfusion is read, not set, so it is expected to be
    ''' assigned before this call.
    ''' </summary>
    Private Sub SetLabelParameters(ByVal Label As Labels, ByVal Index As Integer, ByVal Produktindex As Integer, ByVal Mühle As Boolean, ByVal Anpressen As Boolean, ByVal Brüher As Boolean, ByVal Instant As Boolean)
        Try


            'Label als eigener Brüher markieren
            Label.MitSequenzindex = False
            ' MitSequenzindex is cleared just above, so only the branches below can turn it on.
            ' The brewer-kind flags are only ever set to True here; on a non-matching machine type
            ' they keep their previous value.
            If MachTyp = MACHTYPE_DEF.MT_CFS Or MachTyp = MACHTYPE_DEF.MT_CFT Then
                Label.IsFrischbrüher = True
            ElseIf MachTyp = MACHTYPE_DEF.MT_CVS Or MachTyp = MACHTYPE_DEF.MT_CVS_TS01 Or MachTyp = MACHTYPE_DEF.MT_CVT Or MachTyp = MACHTYPE_DEF.MT_CVT_KP Or MachTyp = MACHTYPE_DEF.MT_HBU Or MachTyp = MACHTYPE_DEF.MT_HPE Then
                Label.IsEspressobrüher = True

            End If

            ' Label als Nachpressen identifizieren
            If Label.IsEspressobrüher = True And Index = 0 And Produktindex = 1 And Produkttyp = 0 Then
                Label.IsNachpressen = True
            Else
                Label.IsNachpressen = False
            End If


            ' On CVT_KP/HPE the main slot (Index 1) uses the sequence index unless the label is a
            ' preinfusion label.
            If MachTyp = MACHTYPE_DEF.MT_CVT_KP Or MachTyp = MACHTYPE_DEF.MT_HPE Then
                If Index = 1 Then
                    If Not Label.IsPreinfusion Then
                        Label.MitSequenzindex = True
                    End If
                End If
                'Label als FrischMilch markieren
                If Dia_Motornummer(Produktindex * 3 + 1) = WV_WEISSER Then
                    Label.IsFrischMilch = MitFrischMilch
                Else
                    Label.IsFrischMilch = False
                End If
            Else
                Label.IsFrischMilch = False
            End If

            ' Product type 1 on CVT or HBU also puts the main slot on the sequence index.
            If Produkttyp = 1 And (MachTyp = MACHTYPE_DEF.MT_CVT Or MachTyp = MACHTYPE_DEF.MT_HBU) Then
                If Index = 1 Then
                    Label.MitSequenzindex = True
                End If
            End If

            'Label als Flowmeter markieren
            If MachTyp = MACHTYPE_DEF.MT_CVT Or MachTyp = MACHTYPE_DEF.MT_CVT_KP Or MachTyp = MACHTYPE_DEF.MT_HBU Or MachTyp = MACHTYPE_DEF.MT_HPE Then
                ' IsFlowmeter is only ever set to True here; a label that is not matched keeps its
                ' earlier value.
                If Index = 1 Then
                    Label.IsFlowmeter = True
                End If


            ElseIf MachTyp = MACHTYPE_DEF.MT_CVS Then
                ' Preinfusion is read from the label's existing state, while Brüher comes from the
                ' parameter being assigned below.
                If Label.IsPreinfusion Or Brüher Then
                    Label.IsFlowmeter = True
                End If
            End If


            ' The flag logic above reads the parameters, not these properties, so assigning them
            ' last does not change any result.
            Label.Index = Index
            Label.ProduktIndex = Produktindex
            Label.IsMühle = Mühle
            Label.IsAnpressen = Anpressen
            Label.IsBrüher = Brüher
            Label.IsInstant = Instant

        Catch ex As Exception
            ' A failure is reported as severe, and the flags set so far stay on the label.
            FehlerMeldung.Fehler.Meldung(FehlerMeldung.Fehler.Art.Schwer, "SetLabelParameters", ex.Message, ex.StackTrace)
        End Try
    End Sub

End Class
