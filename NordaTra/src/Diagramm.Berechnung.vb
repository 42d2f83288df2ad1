' Computes the timing layout of a dosing diagram and fills in the texts and tooltips of its Labels
' controls. SetValueForLabel reads the Dia_ arrays through each label's TabIndex and, depending on
' the label's Index and flags, shows a speed, a quantity or a pre-dosing amount. CalcStartZeiten
' turns wait and run times into start offsets for the diagram's components, using MaxVentilZeit
' and MaxProduktZeit for the slot arithmetic (product p owns slots 3p to 3p+2). ErmittleStart
' reads those offsets back, so CalcStartZeiten has to run first. CalcSequenzStart chains product
' groups into SequenzStart. Every routine reports exceptions through Fehler.Meldung instead of
' rethrowing them.
Option Explicit On

Imports FehlerMeldung

Partial Public Class Diagramm
    Inherits System.Windows.Forms.UserControl

#Region "Deklarationen"

#Region "Definitionen"

    Public Structure MotorNameDef
        Public mName As String
        Public mNumber As Integer
    End Structure

    ''' <summary>
    ''' Compared against MachTyp to choose which timing rules CalcStartZeiten, CalcSequenzStart and
    ''' MaxVentilZeit apply. A MachTyp left at MT_NONE falls into the final Else of CalcStartZeiten
    ''' and into neither loop of CalcSequenzStart.
    ''' </summary>
    Public Enum MACHTYPE_DEF
        MT_NONE
        MT_CIS
        MT_CIS_32
        MT_COOL
        MT_EXT
        MT_CVS
        MT_CVS_TS01
        MT_CIT
        MT_CVT
        MT_CFS
        MT_CFT
        MT_CVT_KP
        MT_HBU
        MT_HPE
        MT_SiCu
    End Enum

    'definition for the event handlers
    Public Delegate Sub ValueChangedEventHandler(ByVal LabelIndex As Integer, ByVal Index As Integer, ByVal Produktindex As Integer, ByVal Wartezeit As Single, ByVal Laufzeit As Single)
    Public Delegate Sub DrehzahlChangedEventHandler(ByVal LabelIndex As Integer, ByVal Index As Integer, ByVal Produktindex As Integer, ByVal Drehzahl As Integer)
    Public Delegate Sub MengeChangedEventHandler(ByVal LabelIndex As Integer, ByVal Index As Integer, ByVal Produktindex As Integer, ByVal Menge As Single)
    Public Delegate Sub ErrorEventHandler(ByVal myex As System.Exception)
    ''' <summary>
    ''' Unlike the other handlers, the pre-dosing ones carry no product or step index, which matches
    ''' the single scalar Dia_Vordosierwassermenge and Dia_Vordosierlaufzeit values used below.
    ''' </summary>
    Public Delegate Sub VordosMengeChangedEventHandler(ByVal LabelIndex As Integer, ByVal VordosMenge As Single)
    Public Delegate Sub VordosLZChangedEventHandler(ByVal LabelIndex As Integer, ByVal VordosLZ As Single)
    Public Delegate Sub SequenzChangedEventHandler(ByVal LabelIndex As Integer, ByVal ProduktIndex As Integer, ByVal Sequenz As Integer)

#End Region

#Region "Konstanten"

    ''' <summary>
    ''' SetValueForLabel also uses this as a width threshold, so a run-time label drawn narrower
    ''' than 10 seconds gets a smaller font.
    ''' </summary>
    Private Const y2pix As Integer = 60         ' 10 Sekunden entsprechen 60 Pixel 

    ''' <summary>
    ''' Motor number checked alongside WV_WEISSER when CalcStartZeiten looks for the whitener or
    ''' topping step in slots 7, 10, 16 and 13.
    ''' </summary>
    Private Const WV_TOPPING As Integer = 25

    ''' <summary>
    ''' When Dia_Bezeichnung holds this code for a slot, CalcStartZeiten sets the matching start
    ''' offset to 0 instead of chaining it after the previous step.
    ''' </summary>
    Private Const BZ_TROCKENZUCKER As Integer = 115

#End Region


#Region "Variable"

#Region "Kopie der Steuerungsvariablen"

#End Region

#Region "Startzeiten"
#End Region

#End Region

    ''' <summary>
    ''' Picks a font size from the label width, then branches on Label.Index (0, 1 or 2) to set the
    ''' tooltip data and, in most cases, the text. All values are read from the Dia_ arrays at
    ''' Label.TabIndex.
    ''' </summary>
    Private Sub SetValueForLabel(ByVal Label As Labels, ByVal value As String)
        Dim txtZusatz As String
        Dim MotNr As Integer
        Dim Flowmeterfaktor As Single
        Dim txtEinheit As String
        Try
            'gib hier ggf anpassung der schrift fuer auslauf labels ein 
            If (Label.lblLaufzeit.Width < y2pix) And (Label.lblLaufzeit.Width > 50) Then
                Label.lblLaufzeit.Font = New Font("Microsoft Sans Serif", 7)
            ElseIf Label.lblLaufzeit.Width <= 50 Then
                Label.lblLaufzeit.Font = New Font("Microsoft Sans Serif", 6)
            Else
                Label.lblLaufzeit.Font = New Font("Microsoft Sans Serif", 8)
            End If
            If Label.Index = 0 Then
                'Drehzahl
                Label.SetToolTipInfo(Dia_Wartezeit(Label.TabIndex), Dia_Laufzeit(Label.TabIndex), Dia_Menge(Label.TabIndex), Dia_Drehzahl(Label.TabIndex), 0)
                If Label.IsAuslaufzeit = False Then
                    ' Because & binds before the call, the argument is already a string, so the
                    ' text is the Drehzahl value followed by %, for example 80%. Run-out labels
                    ' keep their current text.
                    Label.lblLaufzeit.Text = String.Format("{0:0.0}", Dia_Drehzahl(Label.TabIndex) & "%")
                End If
            ElseIf Label.Index = 1 Then
                'Laufzeit
                txtZusatz = ErmittleZusatz(Label.TabIndex)
                If Label.IsBrüher Then
                    'Brühteile
                    If Label.IsVorbrühzeit Then
                        ' A pre-brew label shows the pre-dosing water amount on lblWartezeit
                        ' instead. Its tooltip uses the pre-dosing time in place of the wait and
                        ' the pre-dosing water as the quantity. Convert.ToInt16 rounds to the
                        ' nearest integer, and a value above 32767 throws, which ends the update
                        ' in the warning below.
                        Label.lblWartezeit.Text = String.Format("{0:0}", Convert.ToInt16(Dia_Vordosierwassermenge) & txtZusatz)
                        Label.SetToolTipInfo(Dia_Vordosierlaufzeit, Dia_Laufzeit(Label.TabIndex), CType(Dia_Vordosierwassermenge, Single), Dia_Drehzahl(Label.TabIndex), 0)
                    Else
                        Label.SetToolTipInfo(Dia_Wartezeit(Label.TabIndex), Dia_Laufzeit(Label.TabIndex), Dia_Menge(Label.TabIndex), Dia_Drehzahl(Label.TabIndex), 0)
                    End If
                    ' Only espresso brewers show the quantity on lblLaufzeit. Other brewers keep
                    ' their text.
                    If Label.IsEspressobrüher Then
                        Label.lblLaufzeit.Text = String.Format("{0:0}", Convert.ToInt16(Dia_Menge(Label.TabIndex)) & txtZusatz)
                    End If
                Else
                    If Label.IsFlowmeter Then
                        'Flowmeter
                        If Label.IsPiacere Then
                            MotNr = Dia_Motornummer(Label.TabIndex)
                            ' Factor is the quantity divided by a tenth of the motor's table
                            ' value, so Menge 150 with a table value of 300 gives 150 / 30 = 5.
                            ' The table is read without a ContainsKey check, so a missing motor
                            ' throws and the label keeps its old text.
                            Flowmeterfaktor = CType((Dia_Menge(Label.TabIndex) / (Dia_Ventillaufzeiten(MotNr) / 10)), Single)
                            Label.SetToolTipInfo(Dia_Wartezeit(Label.TabIndex), Dia_Laufzeit(Label.TabIndex), Dia_Menge(Label.TabIndex), Dia_Drehzahl(Label.TabIndex), Flowmeterfaktor)
                        Else
                            Label.SetToolTipInfo(Dia_Wartezeit(Label.TabIndex), Dia_Laufzeit(Label.TabIndex), Dia_Menge(Label.TabIndex), Dia_Drehzahl(Label.TabIndex), 0)
                        End If
                        ' Steam labels get only the tooltip. Every other flowmeter label shows the
                        ' rounded quantity with its unit.
                        If Not Label.IsDampf Then
                            Label.lblLaufzeit.Text = String.Format("{0:0}", Convert.ToInt16(Dia_Menge(Label.TabIndex)) & txtZusatz)
                        End If
                    ElseIf Label.IsNachblasen Then
                        ' Blow-out labels get only the tooltip, and their text is left as it is.
                        Label.SetToolTipInfo(Dia_Wartezeit(Label.TabIndex), Dia_Laufzeit(Label.TabIndex), Dia_Menge(Label.TabIndex), Dia_Drehzahl(Label.TabIndex), 0)
                    Else
                        Label.SetToolTipInfo(Dia_Wartezeit(Label.TabIndex), Dia_Laufzeit(Label.TabIndex), Dia_Menge(Label.TabIndex), Dia_Drehzahl(Label.TabIndex), 0)
                        ' Shows quantity and speed together: Menge 120.4 with Drehzahl 80 gives
                        ' 120, the unit suffix, then " / 80%".
                        Label.lblLaufzeit.Text = String.Format("{0:0}", Convert.ToInt16(Dia_Menge(Label.TabIndex)) & txtZusatz & " / " & Dia_Drehzahl(Label.TabIndex) & "%")
                    End If
                End If
            ElseIf Label.Index = 2 Then
                'Laufzeit
                txtEinheit = ErmittleZusatz(Label.TabIndex)
                ' At Index 2 the quantity is held in tenths, so it is divided by 10 for both the
                ' tooltip and the text. For example, 125 shows as 12.5 followed by the unit. Mills
                ' show only the amount, while the others add the speed.
                Label.SetToolTipInfo(Dia_Wartezeit(Label.TabIndex), Dia_Laufzeit(Label.TabIndex), Dia_Menge(Label.TabIndex) / 10, Dia_Drehzahl(Label.TabIndex), 0)
                If Label.IsMühle Then
                    Label.lblLaufzeit.Text = String.Format("{0:0.0}", (Dia_Menge(Label.TabIndex) / 10) & txtEinheit)
                Else
                    Label.lblLaufzeit.Text = String.Format("{0:0.0}", (Dia_Menge(Label.TabIndex) / 10) & txtEinheit & " / " & Dia_Drehzahl(Label.TabIndex) & "%")
                End If
            End If
        Catch ex As System.Exception
            ' A failing label is reported as a warning and not rethrown.
            Fehler.Meldung(Fehler.Art.Warnung, "SetValueForLabel", ex.Message, ex.StackTrace)
        End Try
    End Sub

    Public Sub ClearLabels()
        Dim Ctrl As Control
        Dim i As Integer
        Try
            ' Walks backwards because removing a control shifts the later indices down. A forward
            ' loop would skip the control that follows each removed one.
            For i = Controls.Count - 1 To 0 Step -1
                Ctrl = Controls(i)
                If TypeOf (Ctrl) Is Labels Then
                    Controls.Remove(Ctrl)
                End If
            Next
        Catch ex As System.Exception
            Fehler.Meldung(Fehler.Art.Warnung, "ClearLabels", ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' The first pass collects one run-time sum per ProduktIndex from the Index 1 labels. The
    ''' second pass chains groups so that SequenzStart(g) is the largest SequenzStart(g-1) plus the
    ''' sum of any product whose Dia_Sequenzindex is g-1. Machine types other than CVT, HBU, CVT_KP
    ''' and HPE leave SequenzStart cleared.
    ''' </summary>
    Private Sub CalcSequenzStart()
        Dim Ctrl As Control
        Dim LaufzeitSumme As Double()
        Dim gruppe As Integer
        Dim Index As Integer
        Dim Label As Labels
        Dim ProduktZeiten As Single
        Dim MotNr As Integer
        Try
            ' ReDim gives maxGruppen+1 zeroed sums, indexed by ProduktIndex. Array.Clear resets
            ' the first eight SequenzStart entries.
            ReDim LaufzeitSumme(maxGruppen)
            Array.Clear(SequenzStart, 0, 8)


            Index = 0
            For Each Ctrl In Controls
                If TypeOf (Ctrl) Is Labels Then
                    Label = CType(Ctrl, Labels)
                    If (Label.Index = 1) Then 'Label.Index Laufzeit
                        If Label.IsBrüher Then
                            ' A brewer's sum also covers the step three slots further on. For
                            ' example, its own 1 + 4 plus a following 2 + 6 gives 13. Sums are
                            ' assigned and not added, so the last Index 1 label of a product
                            ' decides its value.
                            ProduktZeiten = CType(Dia_Wartezeit(Label.TabIndex + 3) + Dia_Laufzeit(Label.TabIndex + 3), Single)
                            LaufzeitSumme(Label.ProduktIndex) = ProduktZeiten + Dia_Wartezeit(Label.TabIndex) + Dia_Laufzeit(Label.TabIndex)
                        ElseIf Label.IsPreinfusion Then
                            LaufzeitSumme(Label.ProduktIndex) = Dia_Wartezeit(Label.TabIndex) + Dia_Laufzeit(Label.TabIndex)
                        ElseIf Label.IsFrischMilch Or (Dia_Motornummer(Label.TabIndex) = WV_MILCH) Then
                            LaufzeitSumme(Label.ProduktIndex) = Dia_Wartezeit(Label.TabIndex) + Dia_Laufzeit(Label.TabIndex)
                        ElseIf Label.IsDampf Or (Dia_Motornummer(Label.TabIndex) = WV_DAMPF) Then
                            LaufzeitSumme(Label.ProduktIndex) = Dia_Wartezeit(Label.TabIndex) + Dia_Laufzeit(Label.TabIndex)
                        Else
                            'HPE261
                            If MachTyp = MACHTYPE_DEF.MT_HPE And Dia_Ventillaufzeiten.Count > 0 And Dia_Ventillaufzeiten.ContainsKey(Dia_Motornummer(Label.TabIndex)) Then
                                MotNr = Dia_Motornummer(Label.TabIndex)
                                ' With HPE and a valve table that holds the motor, the runtime is
                                ' derived from the quantity. Example: Menge 200 and a table value
                                ' of 400 give 200 / 40 = 5 seconds, plus the wait. A motor missing
                                ' from the table is timed by the flowmeter, as in MaxVentilZeit.
                                LaufzeitSumme(Label.ProduktIndex) = CType(Dia_Wartezeit(Label.TabIndex) + Dia_Menge(Label.TabIndex) / (Dia_Ventillaufzeiten(MotNr) / 10), Double)
                            Else
                                ' Here only the run time is scaled by FLOWMETER_FAKTOR, while the
                                ' wait is added unscaled.
                                LaufzeitSumme(Label.ProduktIndex) = Dia_Wartezeit(Label.TabIndex) + (Dia_Laufzeit(Label.TabIndex) * FLOWMETER_FAKTOR)
                            End If
                        End If
                    End If
                End If
            Next
            
            'Sequentialindex vwerwenden 
            If (MachTyp = MACHTYPE_DEF.MT_CVT) Or (MachTyp = MACHTYPE_DEF.MT_HBU) Then
                ' Example: products 0 and 2 in sequence 0 with sums 8 and 12 give SequenzStart(1)
                ' = 12. Product 1 in sequence 1 with sum 5 then gives SequenzStart(2) = 17.
                ' SequenzStart(0) stays 0.
                For gruppe = 1 To maxGruppen
                    For Index = 0 To maxGruppen
                        If Dia_Sequenzindex(Index) = gruppe - 1 Then
                            If SequenzStart(gruppe) < SequenzStart(gruppe - 1) + LaufzeitSumme(Index) Then
                                SequenzStart(gruppe) = SequenzStart(gruppe - 1) + LaufzeitSumme(Index)
                            End If
                        End If
                    Next
                Next


            ElseIf (MachTyp = MACHTYPE_DEF.MT_CVT_KP) Or (MachTyp = MACHTYPE_DEF.MT_HPE) Then
                For gruppe = 1 To maxGruppen
                    For Index = 0 To maxGruppen
                        If Dia_Sequenzindex(Index) = gruppe - 1 Then
                            ' Product 1 does not extend its group. It resets SequenzStart(gruppe)
                            ' to 0, which discards products visited before it in the same group.
                            ' Products with a higher index can still raise the value again.
                            If Index <> 1 Then
                                If SequenzStart(gruppe) < SequenzStart(gruppe - 1) + LaufzeitSumme(Index) Then
                                    SequenzStart(gruppe) = SequenzStart(gruppe - 1) + LaufzeitSumme(Index)
                                End If
                            Else
                                SequenzStart(gruppe) = 0
                            End If
                        End If
                    Next
                Next
            End If
        Catch ex As System.Exception
            Fehler.Meldung(Fehler.Art.Warnung, "CalcSequenzStart", ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' There are three families of rules, chosen by MachTyp. The results go into the start fields
    ''' that ErmittleStart returns. Types in the last family set only AnpressStart and
    ''' Instant1Start, and the other starts keep their previous values.
    ''' </summary>
    Private Sub CalcStartZeiten()
        Try
            If (MachTyp = MACHTYPE_DEF.MT_CVS) Or (MachTyp = MACHTYPE_DEF.MT_CVS_TS01) Or (MachTyp = MACHTYPE_DEF.MT_CVT) Or (MachTyp = MACHTYPE_DEF.MT_CVT_KP) Or (MachTyp = MACHTYPE_DEF.MT_HBU) Or (MachTyp = MACHTYPE_DEF.MT_HPE) Then
                ' Example: slot 2 with wait 1 and run 4 gives AnpressStart 5, so Instant1 starts
                ' at 8. If the slot 10 valve time (MaxVentilZeit(3)) is 6, Instant2 starts at 14,
                ' and Preinfusion then follows after the slot 16 time (MaxVentilZeit(5)).
                AnpressStart = CType(Dia_Wartezeit(2) + Dia_Laufzeit(2), Single)
                If Dia_Bezeichnung(11) = BZ_TROCKENZUCKER Then
                    Instant1Start = 0
                Else
                    Instant1Start = AnpressStart + 3
                End If

                If Dia_Bezeichnung(WV_DUMMY) = BZ_TROCKENZUCKER Then
                    Instant2Start = 0
                Else
                    Instant2Start = Instant1Start + MaxVentilZeit(3)
                End If

                PreinfusionStart = Instant2Start + MaxVentilZeit(5)
                ' The brewer waits for preinfusion plus the wait and run of slot 4.
                BrüherStart = CType(PreinfusionStart + Dia_Wartezeit(4) + Dia_Laufzeit(4), Single)
                ' When slot 7 drives the whitener or topping, the whitener and sugar steps follow
                ' the brewer rather than an instant slot.
                If (Dia_Motornummer(7) = WV_WEISSER) Or (Dia_Motornummer(7) = WV_TOPPING) Then
                    'Espressobrühtechnik mit Süßwasser
                    If (MachTyp = MACHTYPE_DEF.MT_CVT) Or (MachTyp = MACHTYPE_DEF.MT_CVT_KP) Or (MachTyp = MACHTYPE_DEF.MT_HBU) Or (MachTyp = MACHTYPE_DEF.MT_HPE) Then
                        ' Whitener starts once slot 1's wait and run have passed after the brewer.
                        ' Sugar starts with it, and Instant3 follows the sugar's valve time from
                        ' slot 4 (MaxVentilZeit(1)).
                        WeisserZWStart = CType(BrüherStart + Dia_Wartezeit(1) + Dia_Laufzeit(1), Single)
                        If Dia_Bezeichnung(5) = BZ_TROCKENZUCKER Then
                            ZuckerZWStart = 0
                            ' With dry sugar there is no sugar valve, so Instant3 follows the whitener's.
                            Instant3Start = WeisserZWStart + MaxVentilZeit(2)
                        Else
                            ZuckerZWStart = WeisserZWStart

                            If Dia_Bezeichnung(14) = BZ_TROCKENZUCKER Then
                                Instant3Start = 0
                            Else
                                Instant3Start = ZuckerZWStart + MaxVentilZeit(1)
                            End If
                        End If

                    ElseIf MachTyp = MACHTYPE_DEF.MT_CVS Then
                        ' On CVS the whitener starts after slot 1's wait only, which overlaps slot
                        ' 1's run, while Instant3 waits for both.
                        WeisserZWStart = CType(BrüherStart + Dia_Wartezeit(1), Single)
                        If Dia_Bezeichnung(5) = BZ_TROCKENZUCKER Then
                            ZuckerZWStart = 0
                        Else
                            ZuckerZWStart = WeisserZWStart
                        End If
                        If Dia_Bezeichnung(14) = BZ_TROCKENZUCKER Then
                            Instant3Start = 0
                        Else
                            Instant3Start = CType(BrüherStart + Dia_Wartezeit(1) + Dia_Laufzeit(1), Single)
                        End If
                    End If
                Else
                    If Dia_Bezeichnung(14) = BZ_TROCKENZUCKER Then
                        Instant3Start = 0
                    Else
                        Instant3Start = CType(BrüherStart + Dia_Wartezeit(1) + Dia_Laufzeit(1), Single)
                    End If
                    ' The whitener follows the first of slots 10, 16 and 13 whose motor is
                    ' whitener or topping. If none is, it follows the first of them that is not
                    ' WV_DUMMY. If all three are WV_DUMMY, WeisserZWStart is not assigned here.
                    If (Dia_Motornummer(10) = WV_WEISSER) Or (Dia_Motornummer(10) = WV_TOPPING) Then
                        WeisserZWStart = Instant1Start
                    ElseIf (Dia_Motornummer(16) = WV_WEISSER) Or (Dia_Motornummer(16) = WV_TOPPING) Then
                        WeisserZWStart = Instant2Start
                    ElseIf (Dia_Motornummer(13) = WV_WEISSER) Or (Dia_Motornummer(13) = WV_TOPPING) Then
                        WeisserZWStart = Instant3Start
                    Else
                        If Dia_Motornummer(10) <> WV_DUMMY Then
                            WeisserZWStart = Instant1Start
                        ElseIf Dia_Motornummer(16) <> WV_DUMMY Then
                            WeisserZWStart = Instant2Start
                        ElseIf Dia_Motornummer(13) <> WV_DUMMY Then
                            WeisserZWStart = Instant3Start
                        End If
                    End If
                    If Dia_Bezeichnung(5) = BZ_TROCKENZUCKER Then
                        ZuckerZWStart = 0
                    Else
                        ZuckerZWStart = WeisserZWStart
                    End If
                End If

            ElseIf (MachTyp = MACHTYPE_DEF.MT_CFS) Or (MachTyp = MACHTYPE_DEF.MT_CFT) Then
                BrüherStart = 0
                ' AnpressStart is an intermediate value here and is moved onto the whitener start
                ' two lines later. Example: Laufzeit(1) 10, pre-dosing 2 and Wartezeit(3) 1 put
                ' whitener, press and sugar at 13. A slot 4 run of 5 then puts Instant3 at 13 + 5
                ' + 3 = 21.
                AnpressStart = CType(BrüherStart + Dia_Laufzeit(1) + Dia_Vordosierlaufzeit, Single)
                Instant1Start = BrüherStart
                Instant2Start = Instant1Start
                WeisserZWStart = CType(AnpressStart + Dia_Wartezeit(3), Single)
                AnpressStart = WeisserZWStart
                ZuckerZWStart = WeisserZWStart
                Instant3Start = CType(WeisserZWStart + Dia_Laufzeit(4) + 3, Single)
            Else
                AnpressStart = CType(Dia_Wartezeit(2) + Dia_Laufzeit(2), Single)
                Instant1Start = CType(AnpressStart + Dia_Wartezeit(0) + Dia_Laufzeit(0), Single)
            End If
            ' The diagram ends after Instant3 plus the longest step of product 4, which is slots
            ' 12 to 14.
            LabelsEnde = Instant3Start + MaxProduktZeit(4)

        Catch ex As System.Exception
            ' Failures here are reported with the higher severity, Wichtig, and not as warnings.
            Fehler.Meldung(Fehler.Art.Wichtig, "DiagrammZeichenFehler", ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Returns the longest wait-plus-run over the three slots of a product. For products above 2,
    ''' the outer slots are shifted by the middle slot's wait. Example for product 4 with a slot 13
    ''' wait of 2: slot 12 (1 + 3) gives 6, slot 13 (2 + 4) gives 6, and slot 14 (0 + 5) gives 7, so
    ''' the result is 7. It returns 0 on error or when every time is zero.
    ''' </summary>
    Private Function MaxProduktZeit(ByVal Produktindex As Integer) As Single
        Dim Zeit As Single
        Dim Index As Integer
        Dim t3 As Single
        Try
            Zeit = 0
            t3 = 0
            For Index = 0 To 2
                If (Index <> 1) And (Produktindex > 2) Then
                    t3 = Dia_Wartezeit(Produktindex * 3 + 1)
                Else
                    t3 = 0
                End If
                If Zeit < CType(t3 + Dia_Wartezeit(Produktindex * 3 + Index) + Dia_Laufzeit(Produktindex * 3 + Index), Single) Then
                    Zeit = CType(t3 + Dia_Wartezeit(Produktindex * 3 + Index) + Dia_Laufzeit(Produktindex * 3 + Index), Single)
                End If

            Next

            Return Zeit
        Catch ex As System.Exception
            Fehler.Meldung(Fehler.Art.Warnung, "MaxProduktZeit", ex.Message, ex.StackTrace)
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Times only the middle slot of the product (3p+1) as wait plus valve time. Milk, steam and
    ''' non-CVT-family slots use the plain run time. HPE with a table entry adds the
    ''' quantity-derived time to the run time, so run 2, Menge 200 and table 400 give 2 + 5 = 7
    ''' before the wait. The other slots are scaled by FLOWMETER_FAKTOR.
    ''' </summary>
    Private Function MaxVentilZeit(ByVal Produktindex As Integer) As Single
        Dim VentilZeit1 As Single
        Dim VentilZeit2 As Double
        Dim VentilZeit3 As Single
        Dim index As Integer
        Dim MotNr As Integer

        Try
            VentilZeit1 = 0
            VentilZeit3 = 0

            index = Produktindex * 3 + 1
            If (MachTyp = MACHTYPE_DEF.MT_CVT) Or _
                (MachTyp = MACHTYPE_DEF.MT_CVT_KP) Or _
                (MachTyp = MACHTYPE_DEF.MT_HBU) Or _
                (MachTyp = MACHTYPE_DEF.MT_HPE) Then
                'bei CVT ist die Dosierzeit gleich der Laufzeit
                If (Dia_Motornummer(index) = WV_MILCH) Then
                    VentilZeit2 = Dia_Laufzeit(index)
                ElseIf (Dia_Motornummer(index) = WV_DAMPF) Then
                    VentilZeit2 = Dia_Laufzeit(index)
                Else
                    'HPE261
                    If MachTyp = MACHTYPE_DEF.MT_HPE And Dia_Ventillaufzeiten.Count > 0 Then
                        MotNr = Dia_Motornummer(index)
                        If Dia_Ventillaufzeiten.ContainsKey(MotNr) Then
                            VentilZeit2 = Dia_Laufzeit(index) + ((Dia_Menge(index) / (Dia_Ventillaufzeiten(MotNr) / 10)))
                        Else
                            'nur wegen Kompatibiliät
                            VentilZeit2 = Dia_Laufzeit(index) * FLOWMETER_FAKTOR
                        End If
                    Else
                        'nur wegen Kompatibiliät
                        VentilZeit2 = Dia_Laufzeit(index) * FLOWMETER_FAKTOR
                    End If
                End If
            Else
                VentilZeit2 = Dia_Laufzeit(index)
            End If
            ' VentilZeit3 stays 0, so the result is just the wait plus VentilZeit2, narrowed to
            ' Single.
            VentilZeit1 = CType(VentilZeit3 + Dia_Wartezeit(index) + VentilZeit2, Single)
            Return VentilZeit1
        Catch ex As System.Exception
            Fehler.Meldung(Fehler.Art.Warnung, "MaxVentilZeit", ex.Message, ex.StackTrace)
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Maps 1 to sugar, 2 to whitener, 3 to Instant1, 4 to Instant3 and 5 to Instant2. Any other
    ''' index reaches the end of the function and returns 0. The values are only meaningful after
    ''' CalcStartZeiten has run.
    ''' </summary>
    Private Function ErmittleStart(ByVal index As Integer) As Single
        Try
            Select Case index
                Case 1
                    Return ZuckerZWStart
                Case 2
                    Return WeisserZWStart
                Case 3
                    Return Instant1Start
                Case 4
                    Return Instant3Start
                Case 5
                    Return Instant2Start
            End Select
        Catch ex As System.Exception
            Fehler.Meldung(Fehler.Art.Wichtig, "DiagrammZeichenFehler", ex.Message, ex.StackTrace)
        End Try
    End Function


    'Feld Drehzahl wird als ganze Zahl eingegeben - ohne Überprüfung physikalischer Grenzen
    'Feld Wartezeit wird als 2-stellige Zahl eingegeben Bereich 0..9,9 
    'Feld Laufzeit wird als 2-stellige Zahl eingegeben Bereich 0..60,0 Sekunden 


    Private Sub Diagramm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

#End Region

End Class
