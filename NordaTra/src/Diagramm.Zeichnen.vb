' Builds the process-timing chart on this user control. FillWithNewLabels resets the start times
' and derives the time scale xSkala, then calls DrawKoordinatensystem to paint the axes and row
' captions, and to set the pixel-per-unit factors varify and varifx. It then walks the motor
' arrays three entries per product group and calls DrawLabels for each motor that has timing.
' DrawLabels sizes one Labels control and adds it to Me.Controls. Both the painted grid and the
' label positions use the origin (x0, y0), so the bars stay aligned with the grid rows.
Option Explicit On 

Imports System
Imports System.Windows.Forms
Imports System.Drawing.Printing
Imports System.math
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports FehlerMeldung

Partial Public Class Diagramm
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Top offset of the plot area in pixels. The grid is translated by it and every label's y
    ''' position adds it, so changing it moves both together.
    ''' </summary>
    Private Const y0 As Single = 60
    ''' <summary>
    ''' Plot height in pixels. It is split evenly into ySkala rows, giving varify = ypix / ySkala.
    ''' </summary>
    Private Const ypix As Integer = 360
    ''' <summary>
    ''' A motor slot holding this motor number is treated as empty. Its label, row and motor caption
    ''' are skipped.
    ''' </summary>
    Private Const WV_DUMMY As Integer = 17
    ''' <summary>
    ''' A motor number equal to this sets IsFrischMilch on the label, which draws it in gray.
    ''' </summary>
    Private Const WV_MILCH As Integer = 29
    ''' <summary>
    ''' A motor number equal to this sets IsDampf on the label, which also excludes it from the
    ''' impulse-width scaling in DrawLabels.
    ''' </summary>
    Private Const WV_DAMPF As Integer = 36
    ''' <summary>
    ''' Multiplies the run time of impulse-driven labels in DrawLabels, so their bar is 1.787 times
    ''' the plain run-time width.
    ''' </summary>
    Private Const FLOWMETER_FAKTOR As Double = 1.787

    ''' <summary>
    ''' Redraws the whole chart: axes first, then one row of up to three timing bars per product
    ''' group that has at least one non-empty motor slot.
    ''' </summary>
    Private Sub FillWithNewLabels()
        Try
            Dim m As Integer
            Dim Gr As Integer
            Dim Gr2 As Integer
            Dim n As Integer
            Dim j As Integer
            Dim maxProdLzeit As Single = 0

            lblHeader.Text = MyResourcetext("strHeader") & Header

            ' Cleared before each fill so values from an earlier chart cannot shift the bars. For
            ' Siebträger charts CalcStartZeiten computes them again.
            AnpressStart = 0
            Instant1Start = 0
            Instant2Start = 0
            BrüherStart = 0
            PreinfusionStart = 0
            ZuckerZWStart = 0
            WeisserZWStart = 0
            Instant3Start = 0

            ' For normal machines the scale is the longest wait plus run time, plus 2 units of
            ' margin. For example, a maximum of 3 + 5 gives xSkala = 10.
            If Produkttyp = 0 Then ' Siebträger
                CalcStartZeiten()
                xSkala = LabelsEnde + 2
            Else ' normale Maschine
                For m = 0 To maxMotore
                    If maxProdLzeit < Dia_Laufzeit(m) + Dia_Wartezeit(m) Then maxProdLzeit = Dia_Laufzeit(m) + Dia_Wartezeit(m)
                Next
                xSkala = maxProdLzeit + 2
            End If
            ' Must run before any label is placed, because it sets varify and varifx from the
            ' scales, and every position and width below depends on them.
            DrawKoordinatensystem(True)
            m = 0
            Gr2 = 0
            ' m indexes the motor arrays: group Gr owns motors 3·Gr, 3·Gr+1 and 3·Gr+2.
            For Gr = 0 To maxGruppen
                ' ------- Darf gezeichnet werden ? -------------
                If (Dia_Motornummer(m) <> WV_DUMMY) Or (Dia_Motornummer(m + 1) <> WV_DUMMY) Or (Dia_Motornummer(m + 2) <> WV_DUMMY) Then
                    ' ------------- y-Wert berechnen -------------------
                    n = (Gr2 + 1) * varify
                    ' ------- 3 Labels für 1 Produkt ----------------------
                    j = (varify / 2)
                    Dim yWZ As Integer = n - j
                    ' ------- Umrechnung der Werte von den drei Labels
                    Dim y1 As Integer = yWZ - (j / 2)
                    Dim y2 As Integer = yWZ
                    Dim y3 As Integer = yWZ + (j / 2)
                    ' ------- Höhe der Labels, variabel ---------------
                    Dim Height As Integer = varify / 4 - 1
                    ' ----- y-Position eines Labels **********************
                    Dim ypos1 As Integer = y0 + y1 - Height / 2
                    Dim ypos2 As Integer = y0 + y2 - Height / 2
                    Dim ypos3 As Integer = y0 + y3 - Height / 2
                    ' ----- Variable-Deklaration -------------------
                    Dim [Label] As New Labels
                    Dim grafic As Graphics = Me.CreateGraphics
                    Dim drawBrush As New SolidBrush(Color.Black) ' Brush for DrawFont()
                    ' Siebträger layout: the bars of the first group are placed at the computed
                    ' phase starts instead of at sequence offsets.
                    If Produkttyp = 0 Then
                        If MachTyp = MACHTYPE_DEF.MT_CVT_KP Or MachTyp = MACHTYPE_DEF.MT_HPE Then
                        End If
                        ' 1. Produkt
                        If Gr = 0 Then     ' <---- ******* Anderung 230504 **********************
                            ' For the CVS, CVS_TS01, CVT, CVT_KP, HBU and HPE types, the first bar
                            ' is drawn even when its wait and run times are both zero.
                            If ((Dia_Wartezeit(m) <> 0) Or (Dia_Laufzeit(m) <> 0) Or (MachTyp = MACHTYPE_DEF.MT_CVS Or MachTyp = MACHTYPE_DEF.MT_CVS_TS01 Or MachTyp = MACHTYPE_DEF.MT_CVT Or MachTyp = MACHTYPE_DEF.MT_CVT_KP Or MachTyp = MACHTYPE_DEF.MT_HBU Or MachTyp = MACHTYPE_DEF.MT_HPE)) _
                             And (Dia_Motornummer(m) <> WV_DUMMY) Then ' geändert 311004
                                [Label] = ErmittleLabel(m)
                                SetLabelParameters([Label], 0, Gr, False, True, False, False)
                                If MachTyp = MACHTYPE_DEF.MT_CVS Or MachTyp = MACHTYPE_DEF.MT_CVS_TS01 Or MachTyp = MACHTYPE_DEF.MT_CVT Or MachTyp = MACHTYPE_DEF.MT_CVT_KP Or MachTyp = MACHTYPE_DEF.MT_HBU Or MachTyp = MACHTYPE_DEF.MT_HPE Then ' geändert 031204
                                    ' These machine types show a fixed bar, with no wait and 3
                                    ' units of run, starting at AnpressStart.
                                    DrawLabels([Label], x0 + AnpressStart * varifx, ypos1, 0, 3, Dia_Menge(m), Height, m, Color.White, Color.DarkOrange)
                                Else
                                    DrawLabels([Label], x0 + AnpressStart * varifx, ypos1, Dia_Wartezeit(m), Dia_Laufzeit(m), Dia_Menge(m), Height, m, Color.White, Color.DarkOrange)
                                End If
                            End If
                            ' 3. Produkt
                            If ((Dia_Wartezeit(m + 1) <> 0) Or (Dia_Laufzeit(m + 1) <> 0) Or (Dia_Vordosierlaufzeit <> 0)) And (Dia_Motornummer(m + 1) <> WV_DUMMY) Then    ' geändert 311004
                                [Label] = ErmittleLabel(m + 1)
                                SetLabelParameters([Label], 1, Gr, False, False, True, False)
                                If MachTyp = MACHTYPE_DEF.MT_CFS Or MachTyp = MACHTYPE_DEF.MT_CFT Then
                                    [Label].IsVorbrühzeit = True
                                End If
                                ' Pre-brew bars use the pre-dosing run time and water quantity as
                                ' the wait part, drawn blue instead of white.
                                If [Label].IsVorbrühzeit Then
                                    DrawLabels([Label], x0 + BrüherStart * varifx, ypos2, Dia_Vordosierlaufzeit, Dia_Laufzeit(m + 1), Dia_Vordosierwassermenge, Height, m + 1, Color.Blue, Color.Red)
                                Else
                                    DrawLabels([Label], x0 + BrüherStart * varifx, ypos2, Dia_Wartezeit(m + 1), Dia_Laufzeit(m + 1), Dia_Menge(m + 1), Height, m + 1, Color.White, Color.Red)
                                End If
                            End If
                            ' 2. Produkt
                            If ((Dia_Wartezeit(m + 2) <> 0) Or (Dia_Laufzeit(m + 2) <> 0)) And (Dia_Motornummer(m + 2) <> WV_DUMMY) Then   ' geändert 311004
                                [Label] = ErmittleLabel(m + 2)
                                SetLabelParameters([Label], 2, Gr, True, False, False, False)
                                DrawLabels([Label], x0, ypos3, Dia_Wartezeit(m + 2), Dia_Laufzeit(m + 2), Dia_Menge(m + 2), Height, m + 2, Color.White, Color.Purple)
                            End If
                        Else
                            ' 1. Produkt
                            If ((Dia_Wartezeit(m) <> 0) Or (Dia_Laufzeit(m) <> 0) Or (MachTyp = MACHTYPE_DEF.MT_CVS Or MachTyp = MACHTYPE_DEF.MT_CVS_TS01 Or MachTyp = MACHTYPE_DEF.MT_CVT Or MachTyp = MACHTYPE_DEF.MT_CVT_KP Or MachTyp = MACHTYPE_DEF.MT_HBU Or MachTyp = MACHTYPE_DEF.MT_HPE)) _
                             And (Dia_Motornummer(m) <> WV_DUMMY) Then ' geändert 311004
                                [Label] = ErmittleLabel(m)
                                SetLabelParameters([Label], 0, Gr, False, False, False, True)
                                ' For CFS and CFT, a first slot whose ProduktIndex is 1 is shown
                                ' as a run-out phase.
                                If ([Label].ProduktIndex = 1) And (MachTyp = MACHTYPE_DEF.MT_CFS Or MachTyp = MACHTYPE_DEF.MT_CFT) Then
                                    [Label].IsAuslaufzeit = True
                                End If
                                If (MachTyp = MACHTYPE_DEF.MT_CVS Or MachTyp = MACHTYPE_DEF.MT_CVS_TS01 Or MachTyp = MACHTYPE_DEF.MT_CVT Or MachTyp = MACHTYPE_DEF.MT_CVT_KP Or MachTyp = MACHTYPE_DEF.MT_HBU Or MachTyp = MACHTYPE_DEF.MT_HPE) And Gr > 2 Then
                                End If
                                If [Label].IsAuslaufzeit Then
                                    ' A run-out bar starts earlier than ErmittleStart(Gr) by the
                                    ' wait time of motor 3, and its run part is fixed at 3 units.
                                    Dim sTemp As Single = ErmittleStart(Gr) - Dia_Wartezeit(3)
                                    DrawLabels([Label], x0 + sTemp * varifx + SequenzStart(Dia_Sequenzindex(Gr)) * varifx, ypos1, Dia_Wartezeit(m), 3, Dia_Menge(m), Height, m, Color.White, Color.Black)
                                Else
                                    DrawLabels([Label], x0 + varifx + SequenzStart(Dia_Sequenzindex(Gr)) * varifx, ypos1, Dia_Wartezeit(m), Dia_Laufzeit(m), Dia_Menge(m), Height, m, Color.White, Color.Black)
                                End If
                            End If
                            ' 2. Produkt
                            If ((Dia_Wartezeit(m + 1) <> 0) Or (Dia_Laufzeit(m + 1) <> 0)) And (Dia_Motornummer(m + 1) <> WV_DUMMY) Then
                                [Label] = ErmittleLabel(m + 1)
                                ' Only group 1 gives its middle slot a special role: preinfusion
                                ' on the CVS/CVT/HBU/HPE types, post-blowing on CFS/CFT.
                                If (Gr = 1) Then
                                    If (MachTyp = MACHTYPE_DEF.MT_CVS Or MachTyp = MACHTYPE_DEF.MT_CVS_TS01 Or MachTyp = MACHTYPE_DEF.MT_CVT Or MachTyp = MACHTYPE_DEF.MT_CVT_KP Or MachTyp = MACHTYPE_DEF.MT_HBU Or MachTyp = MACHTYPE_DEF.MT_HPE) Then
                                        [Label].IsPreinfusion = True
                                        SetLabelParameters([Label], 1, Gr, False, False, False, False)
                                    ElseIf MachTyp = MACHTYPE_DEF.MT_CFS Or MachTyp = MACHTYPE_DEF.MT_CFT Then
                                        [Label].IsNachblasen = True
                                        SetLabelParameters([Label], 1, Gr, False, False, False, True)
                                    Else
                                        SetLabelParameters([Label], 1, Gr, False, False, False, True)
                                    End If
                                Else
                                    SetLabelParameters([Label], 1, Gr, False, False, False, True)
                                End If
                                ' Milk and steam flags come only from the motor number. They are
                                ' set after SetLabelParameters so that call cannot overwrite them.
                                If Dia_Motornummer(m + 1) = WV_MILCH Then
                                    [Label].IsFrischMilch = True
                                ElseIf Dia_Motornummer(m + 1) = WV_DAMPF Then
                                    [Label].IsDampf = True
                                End If
                                ' The flags choose the x start. Preinfusion starts at
                                ' PreinfusionStart, post-blowing three units after the brewer's
                                ' wait time ends, and all others one unit into the sequence. Milk
                                ' differs only in its gray run colour.
                                If [Label].IsPreinfusion Then
                                    DrawLabels([Label], CType(x0 + PreinfusionStart * varifx + SequenzStart(Dia_Sequenzindex(Gr)) * varifx, Integer), ypos2, Dia_Wartezeit(m + 1), Dia_Laufzeit(m + 1), Dia_Menge(m + 1), Height, m + 1, Color.White, Color.Blue)
                                ElseIf [Label].IsNachblasen Then ' erst hier so unterscheiden, bevor die Dia_Sequenzindizes hier brutal zerstört werden
                                    ' Post-blowing starts at BrüherStart plus the wait time of
                                    ' motor 5 plus 3 units, shifted by the sequence start.
                                    DrawLabels([Label], CType(x0 + (BrüherStart + Dia_Wartezeit(5) + 3) * varifx + SequenzStart(Dia_Sequenzindex(Gr)) * varifx, Integer), ypos2, Dia_Wartezeit(m + 1), Dia_Laufzeit(m + 1), Dia_Menge(m + 1), Height, m + 1, Color.White, Color.Blue)
                                ElseIf Not [Label].IsFrischMilch Then
                                    DrawLabels([Label], CType(x0 + varifx + SequenzStart(Dia_Sequenzindex(Gr)) * varifx, Integer), ypos2, Dia_Wartezeit(m + 1), Dia_Laufzeit(m + 1), Dia_Menge(m + 1), Height, m + 1, Color.White, Color.Blue)
                                Else
                                    DrawLabels([Label], CType(x0 + varifx + SequenzStart(Dia_Sequenzindex(Gr)) * varifx, Integer), ypos2, Dia_Wartezeit(m + 1), Dia_Laufzeit(m + 1), Dia_Menge(m + 1), Height, m + 1, Color.White, Color.Gray)
                                End If
                            End If
                            ' 3. Produkt
                            If ((Dia_Wartezeit(m + 2) <> 0) Or (Dia_Laufzeit(m + 2) <> 0)) And (Dia_Motornummer(m + 2) <> WV_DUMMY) Then   ' geändert 311004
                                [Label] = ErmittleLabel(m + 2)
                                SetLabelParameters([Label], 2, Gr, False, False, False, True)
                                DrawLabels([Label], CType(x0 + varifx + SequenzStart(Dia_Sequenzindex(Gr)) * varifx, Integer), ypos3, Dia_Wartezeit(m + 2), Dia_Laufzeit(m + 2), Dia_Menge(m + 2), Height, m + 2, Color.White, Color.Brown)
                            End If
                        End If
                    Else    ' Dampfautomat
                        If ((Dia_Wartezeit(m) <> 0) Or (Dia_Laufzeit(m) <> 0)) And (Dia_Motornummer(m) <> WV_DUMMY) Then    ' geändert 311004
                            [Label] = ErmittleLabel(m)
                            SetLabelParameters([Label], 0, Gr, False, False, False, True)
                            DrawLabels([Label], CType(x0 + SequenzStart(Dia_Sequenzindex(Gr)) * varifx, Integer), ypos1, Dia_Wartezeit(m), Dia_Laufzeit(m), Dia_Menge(m), Height, m, Color.White, Color.Black)
                        End If
                        ' 2. Produkt
                        If ((Dia_Wartezeit(m + 1) <> 0) Or (Dia_Laufzeit(m + 1) <> 0)) And (Dia_Motornummer(m + 1) <> WV_DUMMY) Then
                            [Label] = ErmittleLabel(m + 1)
                            SetLabelParameters([Label], 1, Gr, False, False, False, True)
                            If Dia_Motornummer(m + 1) = WV_MILCH Then
                                [Label].IsFrischMilch = True
                            ElseIf Dia_Motornummer(m + 1) = WV_DAMPF Then
                                [Label].IsDampf = True
                            End If
                            If Not [Label].IsFrischMilch Then
                                DrawLabels([Label], CType(x0 + SequenzStart(Dia_Sequenzindex(Gr)) * varifx, Integer), ypos2, Dia_Wartezeit(m + 1), Dia_Laufzeit(m + 1), Dia_Menge(m + 1), Height, m + 1, Color.White, Color.Blue)
                            Else
                                DrawLabels([Label], CType(x0 + SequenzStart(Dia_Sequenzindex(Gr)) * varifx, Integer), ypos2, Dia_Wartezeit(m + 1), Dia_Laufzeit(m + 1), Dia_Menge(m + 1), Height, m + 1, Color.White, Color.Gray)
                            End If
                        End If
                        ' 3. Produkt
                        If ((Dia_Wartezeit(m + 2) <> 0) Or (Dia_Laufzeit(m + 2) <> 0)) And (Dia_Motornummer(m + 2) <> WV_DUMMY) Then   ' geändert 311004
                            [Label] = ErmittleLabel(m + 2)
                            SetLabelParameters([Label], 2, Gr, False, False, False, True)
                            DrawLabels([Label], CType(x0 + SequenzStart(Dia_Sequenzindex(Gr)) * varifx, Integer), ypos3, Dia_Wartezeit(m + 2), Dia_Laufzeit(m + 2), Dia_Menge(m + 2), Height, m + 2, Color.White, Color.Brown)
                        End If
                    End If  ' ---- Ende: Dampfautomat
                    ' A Graphics object and a brush are created and released once per drawn group.
                    grafic.Dispose()
                    drawBrush.Dispose()

                    ' ------------------------------------------
                    Gr2 += 1
                End If
                ' Advanced for every group, drawn or not, so m stays at 3·Gr.
                m += 3
            Next  ' Gr

            ' Runs after every label has been added, so it sees the full set of bars.
            PrüfeMaxWidth()
            Me.Refresh()
        Catch ex As Exception
            ' Any failure is reported through Fehler.Meldung and ends the fill. Labels added up to
            ' that point stay on the control.
            Fehler.Meldung(Fehler.Art.Exception, "FillWithNewLabels", ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Paints the axes, the tick marks, the dashed grid, the product names to the left of the y
    ''' axis and the motor names to the right of the x axis end. It also sets the scale factors that
    ''' FillWithNewLabels uses afterwards.
    ''' </summary>
    Private Sub DrawKoordinatensystem(ByVal Brühanteil As Boolean)
        Try
            ' Scales are clamped to their maxima before the pixel factors are derived, so an
            ' oversized chart is cut off rather than squeezed.
            If xSkala > xmaxSkala Then xSkala = xmaxSkala
            If ySkala > ymaxSkala Then ySkala = ymaxSkala '120509
            ' ySkala must be at least 1. ypix / 0 yields Infinity, its conversion to Integer
            ' throws, and the Catch leaves the chart undrawn. The limit of 9 rows keeps varify at
            ' 40 pixels or more.
            varify = ypix / ySkala
            ' Pixels per time unit along x. With xpix 600 and xSkala 10 this gives 60.
            varifx = xpix / xSkala
            ' xpix is rebuilt from the stored varifx so that the x axis ends exactly at the last
            ' whole tick.
            xpix = varifx * xSkala
            Dim grafic As Graphics = Me.CreateGraphics
            ' From here on (0, 0) is the top-left of the plot, and the x axis is drawn at y =
            ' ypix.
            grafic.TranslateTransform(x0, y0)
            Dim penBlack As New Pen(System.Drawing.Color.Black, 2)
            Dim penGray As New Pen(System.Drawing.Color.Gray, 1)

            ' A 5-on, 3-off dash pattern gives the gray grid lines a dashed look.
            Dim dashValues() As Single = {5, 3}
            penGray.DashPattern = dashValues
            penGray.DashStyle = System.Drawing.Drawing2D.DashStyle.Custom
            Dim drawBrush As New SolidBrush(Color.Black) ' Brush for DrawFont()
            Dim fontProdukt As New Font("Courier New", 9, FontStyle.Regular)
            Dim fontMotor As New Font("Arial", 8, FontStyle.Bold)
            Dim fontSkala As New Font("Arial", 8)
            Dim pointsY() As Point = {New Point(0, 0), New Point(0, ypix)}
            Dim pointsX() As Point = {New Point(0, ypix), New Point(xpix, ypix)}
            grafic.DrawLines(penBlack, pointsY)    'Y-Achse
            grafic.DrawLines(penBlack, pointsX)    'X-Achse

            ' --------- Horizontalen- und Vertikalen-Beschriftung ---------------------
            Dim aktY As Integer = 0
            ' aktY counts visible rows only. The row order must match the Gr2 order in
            ' FillWithNewLabels for the captions to line up with the bars.
            For m As Integer = 0 To maxGruppen
                If Produkt(m) <> Nothing Then
                    If ShowProdukt(m) Then
                        Dim brushAnpress1 As SolidBrush
                        Dim brushAnpress2 As SolidBrush
                        Dim brushAnpress3 As SolidBrush
                        ' The first Siebträger group uses the same orange, red and purple as its
                        ' bars, so each motor caption matches its bar colour.
                        If m = 0 And Produkttyp = 0 Then
                            brushAnpress1 = New SolidBrush(Color.DarkOrange) ' for DrawFont()
                            brushAnpress2 = New SolidBrush(Color.Red) ' for DrawFont()
                            brushAnpress3 = New SolidBrush(Color.Purple) ' for DrawFont()
                        Else
                            brushAnpress1 = New SolidBrush(Color.Black) ' for DrawFont()
                            brushAnpress2 = New SolidBrush(Color.Blue) ' for DrawFont()
                            brushAnpress3 = New SolidBrush(Color.Brown) ' for DrawFont()
                        End If
                        ' A short tick left of the y axis marks the top of each row.
                        grafic.DrawLine(penBlack, -4, aktY * varify, 0, aktY * varify)   '080507

                        ' ------ Produktnamen ---------
                        If Not aktY = ySkala Then
                            Dim deltaXprodukt As Integer = 0
                            Dim aktYkoord As Integer = aktY * varify + varify / 2 - 8
                            ' Names without a dash are padded to 15 characters and drawn 8 pixels
                            ' per character left of the axis, ending at it: 15 × 8 = 120 pixels.
                            ' The padding is stored back into Produkt(m).
                            If Produkt(m).IndexOf("-") = -1 Then        ' keine Trennlinie enthalten
                                Produkt(m) = Produkt(m).PadLeft(15)
                                deltaXprodukt = Produkt(m).Length * 8
                                Dim str As String = Produkt(m)
                                grafic.DrawString(str, fontProdukt, drawBrush, -deltaXprodukt, aktYkoord)
                            Else    ' Trennlinie enthalten
                                ' A name containing a dash is split, and the first two parts are
                                ' drawn 20 pixels above and below the row centre. Split always
                                ' yields at least two parts here because a dash is present.
                                Dim parts As String() = Produkt(m).Split(New [Char]() {"-"c})

                                If parts.Length > 0 Then
                                    deltaXprodukt = parts(0).Length * 8
                                    grafic.DrawString(parts(0), fontProdukt, drawBrush, -deltaXprodukt, aktYkoord - 20)
                                    deltaXprodukt = parts(1).Length * 8
                                    grafic.DrawString(parts(1), fontProdukt, drawBrush, -deltaXprodukt, aktYkoord + 20)
                                End If
                            End If

                            ' ------- Motornamen -------------
                            Dim motorKoordR1 As Integer = aktY * varify + varify / 2 - varify / 2 / 2 - 8
                            Dim motorKoord3 As Integer = aktY * varify + varify / 2 + varify / 2 / 2 - 8
                            If (Dia_MotorNames(m * 3).mNumber <> WV_DUMMY) And (Dia_MotorNames(m * 3).mName <> Nothing) Then
                                grafic.DrawString(Dia_MotorNames(m * 3).mName, fontMotor, brushAnpress1, xpix + 10, motorKoordR1)
                            End If
                            If (Dia_MotorNames(m * 3 + 1).mNumber <> WV_DUMMY) And (Dia_MotorNames(m * 3 + 1).mName <> Nothing) Then
                                grafic.DrawString(Dia_MotorNames(m * 3 + 1).mName, fontMotor, brushAnpress2, xpix + 10, aktYkoord)
                            End If
                            If (Dia_MotorNames(m * 3 + 2).mNumber <> WV_DUMMY) And (Dia_MotorNames(m * 3 + 2).mName <> Nothing) Then
                                grafic.DrawString(Dia_MotorNames(m * 3 + 2).mName, fontMotor, brushAnpress3, xpix + 10, motorKoord3)
                            End If
                        End If

                        brushAnpress1.Dispose()
                        brushAnpress2.Dispose()
                        brushAnpress3.Dispose()
                        ' ------ Horizontal-Gitternetz --------
                        If Not aktY = ySkala Then grafic.DrawLine(penGray, 0, aktY * varify, xpix, aktY * varify)   '080507
                        aktY += 1
                    End If
                End If
            Next

            Dim offset As Single = 0.5F

            Dim x As Integer
            ' Long ticks mark every whole unit and short ticks mark the half units between them.
            ' The last whole tick has no half tick after it.
            For x = 0 To xSkala
                grafic.DrawLine(penBlack, x * varifx, ypix + 8, x * varifx, ypix)
                If Not x = xSkala Then grafic.DrawLine(penBlack, (offset + x) * varifx, ypix + 4, (offset + x) * varifx, ypix)
                ' Counting x up while labelling at xSkala − x still labels each tick with its own
                ' value. With xSkala 10 and x 3, "7·mx" is written under the tick at 7·varifx.
                Dim MeasureValue As Integer = (xSkala - x) * mx
                Dim DrawString As String = MeasureValue.ToString
                grafic.DrawString(DrawString, fontSkala, drawBrush, (xSkala - x) * varifx - 6, ypix + 10)
                If Not x = 0 Then grafic.DrawLine(penGray, x * varifx, 0, x * varifx, ypix)   '080507
            Next
            fontProdukt.Dispose()
            fontMotor.Dispose()
            fontSkala.Dispose()
            drawBrush.Dispose()
            penGray.Dispose()
            penBlack.Dispose()
            grafic.Dispose()
            ' Runs last, after varifx has been set for this chart.
            ChangeLabelWidth()
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Exception, "DrawKoordinatensystem", ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Places one bar control: a wait part and a run part whose widths are times scaled by varifx,
    ''' coloured WZColor and LZColor. TabIndex is also used as the index into the motor arrays.
    ''' </summary>
    Private Sub DrawLabels(ByVal [Label] As Labels, ByVal xPos As Integer, ByVal yPos As Integer, ByVal Wartezeit As Single, ByVal Laufzeit As Single, ByVal Menge As String, ByVal Height As Integer, ByVal TabIndex As Integer, ByVal WZColor As Color, ByVal LZColor As Color)
        Try
            [Label].Location = New Point(xPos, yPos)
            [Label].Height = Height
            ' Wait width in pixels. For example, 2 units at varifx 60 gives 120.
            [Label].lblWartezeit.Width = Wartezeit * varifx
            [Label].IsImpulse = False
            ' On CVT, CVT_KP and HBU, the instant slot with Index 1 that is neither milk nor steam
            ' is marked as impulse. Its run part is stretched by FLOWMETER_FAKTOR: 2 units at
            ' varifx 60 gives 214.44, stored as 214.
            If MachTyp = MACHTYPE_DEF.MT_CVT Or MachTyp = MACHTYPE_DEF.MT_CVT_KP Or MachTyp = MACHTYPE_DEF.MT_HBU Then
                If [Label].Index = 1 And [Label].IsInstant And Not [Label].IsFrischMilch And Not [Label].IsDampf Then
                    [Label].IsImpulse = True
                    [Label].lblLaufzeit.Width = Diagramm.FLOWMETER_FAKTOR * Laufzeit * varifx
                Else
                    [Label].lblLaufzeit.Width = Laufzeit * varifx
                End If
            ElseIf MachTyp = MACHTYPE_DEF.MT_HPE Then
                If [Label].Index = 1 And [Label].IsInstant And Not [Label].IsFrischMilch And Not [Label].IsDampf Then
                    [Label].IsImpulse = True
                    ' On HPE, if valve run times are present, the motor number selects one of
                    ' them. A zero entry falls back to the factor. Otherwise the width is the
                    ' quantity divided by a tenth of that value.
                    If Dia_Ventillaufzeiten.Count > 0 Then    '300509
                        Dim idx As Integer = Dia_Motornummer(TabIndex)
                        If Dia_Ventillaufzeiten(idx) = 0 Then 'Konstantzeit
                            [Label].lblLaufzeit.Width = Diagramm.FLOWMETER_FAKTOR * Laufzeit * varifx
                        Else
                            ' Example: Dia_Menge 50 and a valve value of 25 give 50 / 2.5 = 20
                            ' units, or 1200 pixels at varifx 60.
                            [Label].lblLaufzeit.Width = (Dia_Menge(TabIndex) / (Dia_Ventillaufzeiten(idx) / 10)) * varifx  '250509
                        End If
                    Else
                        [Label].lblLaufzeit.Width = Diagramm.FLOWMETER_FAKTOR * Laufzeit * varifx
                    End If
                Else
                    [Label].lblLaufzeit.Width = Laufzeit * varifx
                End If
            Else
                [Label].lblLaufzeit.Width = Laufzeit * varifx
            End If
            [Label].lblWartezeit.BackColor = WZColor
            [Label].lblLaufzeit.BackColor = LZColor
            [Label].TabIndex = TabIndex
            ' The label's IsPiacere flag follows the same test as the HPE valve-time branch above.
            If MachTyp = MACHTYPE_DEF.MT_HPE And Dia_Ventillaufzeiten.Count > 0 Then    '300509
                [Label].IsPiacere = True
            Else
                [Label].IsPiacere = False
            End If
            ' The quantity text is applied after the widths and flags are set.
            SetValueForLabel([Label], Menge)
            ' DoEvents lets pending messages run before the label becomes a child control and is
            ' shown.
            DarfKSysZeichnen = True
            Application.DoEvents()
            Me.Controls.Add([Label])
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Exception, "DrawLabels", ex.Message, ex.StackTrace)
        End Try

    End Sub

End Class
