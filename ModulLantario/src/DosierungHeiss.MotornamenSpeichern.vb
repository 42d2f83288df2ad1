' Turns the motor numbers stored for a product into display names, and saves or discards the
' product's edited values for the DosierungHeiss control. Names come from the shared MotorBase
' table: each motor slot gets a name, and every group of three slots is reduced to one entry in
' cboMotorgruppe and Display_Motornamen. DataSave is the entry point for saving. It calls
' GetChanges to compare every Display_* value with its stored parameter. It then commits through
' mod_Declare, or reloads the product and restores the held test-status flags, and finally
' rebuilds the names, because motor numbers may have changed. Mouse handlers on six up-down
' controls track a pressed-button flag and run the plausibility check on release.
Imports BasisModul

Partial Public Class DosierungHeiss
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Fills MotorNames and ErsatzmotorNames for slots 0 to AnzMotoren, then derives one caption
    ''' per motor group from the group's three slots (i*3, i*3+1, i*3+2). Unresolved slots keep a
    ''' placeholder name and the number WV_DUMMY, which the group logic treats as "no motor".
    ''' </summary>
    Private Sub Build_MotorNames()
        Try
            Dim i, n As Integer

            ' Each slot starts as "Undefined_Motor#" plus its motor number with number WV_DUMMY,
            ' so a number missing from MotorBase still shows a name but counts as unused.
            For i = 0 To AnzMotoren
                MotorNames(i).mName = "Undefined_Motor#" & CStr(Display_Motornummer(i))
                MotorNames(i).mNumber = WV_DUMMY
                For n = 0 To MaxMotorBaseNum - 1
                    ' A slot marked BZ_TROCKENZUCKER takes the motor registered for that group in
                    ' MotorGroupBase instead of matching by number. This happens on the first pass
                    ' (n = 0), so the loop never scans MotorBase for such a slot.
                    If (Display_Bezeichnung(i) = BZ_TROCKENZUCKER) And (MGB_TrockenzuckerID <> -1) Then
                        MotorNames(i).mName = MotorBase(MotorGroupBase(MGB_TrockenzuckerID).mMotorId).mName
                        MotorNames(i).mNumber = MotorBase(MotorGroupBase(MGB_TrockenzuckerID).mMotorId).mNumber
                        Exit For
                    Else
                        ' The first MotorBase entry whose number matches wins; later duplicates
                        ' are ignored.
                        If Display_Motornummer(i) = MotorBase(n).mNumber Then
                            MotorNames(i).mName = MotorBase(n).mName
                            MotorNames(i).mNumber = MotorBase(n).mNumber
                            Exit For
                        End If
                    End If
                Next
                ' Column 0 of the replacement-name table mirrors the resolved name and column 1 is
                ' cleared on every rebuild.
                ErsatzmotorNames(i, 0) = MotorNames(i).mName
                ErsatzmotorNames(i, 1) = Nothing
            Next

            ' For the "HW" product, slot 2 is renamed by language; other language codes keep the
            ' MotorBase name.
            If cboProdukt.Text = "HW" Then
                If mod_Declare.CountryCode = "Deutsch" Then
                    MotorNames(2).mName = "Heißwasser"
                ElseIf mod_Declare.CountryCode = "Englisch" Then
                    MotorNames(2).mName = "Hot water"
                End If
            End If

            With cboMotorgruppe
                .BeginUpdate()

                ' Empty strings are added only when the combo box is empty, so later calls
                ' overwrite items by index instead of appending duplicates; the list must then
                ' already hold AnzMotorgruppen + 1 items.
                If .Items.Count = 0 Then
                    .Items.Clear()
                    For i = 0 To AnzMotorgruppen
                        .Items.Add("")
                    Next i
                End If

                ' ReDim without Preserve drops all previous captions, so any group that no branch
                ' below assigns stays Nothing.
                ReDim Display_Motornamen(AnzMotorgruppen)

                For i = 0 To AnzMotorgruppen
                    ' n is the third slot of group i; for example, group 1 covers slots 3, 4 and
                    ' 5, so n = 5.
                    n = i * 3 + 2
                    ' VB string comparison treats "" as equal to Nothing, so an empty name skips
                    ' the group and leaves its combo item unchanged.
                    If MotorNames(n).mName <> Nothing Then
                        ' Extended machines use the fallback for every group; other machine types
                        ' use it for all groups except 1 and 2.
                        If mod_Declare.MachTyp = MACHTYPE_DEF.MT_EXT Or ((i <> 1) And (i <> 2)) Then   'or HPE
                            If MotorNames(n).mNumber <> WV_DUMMY Then
                                cboMotorgruppe.Items(i) = MotorNames(n).mName
                                ' The Zuwahl bit is read from the group's first slot (n - 2 =
                                ' i*3), even though the name comes from the third slot; any odd
                                ' value adds the strZuwahl suffix.
                                If (Display_Zuwahl(n - 2) And &H1) Then
                                    Display_Motornamen(i) = MotorNames(n).mName & " " & strZuwahl
                                Else
                                    Display_Motornamen(i) = MotorNames(n).mName
                                End If
                            Else
                                ' Fallback order is third slot, then second, then first, taking
                                ' the first slot that has a real motor number.
                                If MotorNames(i * 3 + 1).mNumber <> WV_DUMMY Then
                                    If (Display_Zuwahl(i * 3) And &H1) Then
                                        Display_Motornamen(i) = MotorNames(i * 3 + 1).mName & " " & strZuwahl
                                    Else
                                        Display_Motornamen(i) = MotorNames(i * 3 + 1).mName
                                    End If
                                    cboMotorgruppe.Items(i) = MotorNames(i * 3 + 1).mName
                                Else
                                    ' The first slot never gets the strZuwahl suffix.
                                    If MotorNames(i * 3).mNumber <> WV_DUMMY Then
                                        Display_Motornamen(i) = MotorNames(i * 3).mName
                                        cboMotorgruppe.Items(i) = MotorNames(i * 3).mName
                                    Else
                                        ' With no real motor in the group, the combo box still
                                        ' shows the third slot's placeholder name, but the display
                                        ' caption is cleared.
                                        Display_Motornamen(i) = Nothing
                                        cboMotorgruppe.Items(i) = MotorNames(n).mName
                                    End If
                                End If
                            End If
                        Else
                            ' Group 1 becomes a preinfusion entry only for product types 0, 16 or
                            ' 32 on machines other than CFS and CFT.
                            If i = 1 Then
                                If ((Display_ProduktTyp = 0) Or (Display_ProduktTyp = 16) Or (Display_ProduktTyp = 32)) And (mod_Declare.MachTyp <> MACHTYPE_DEF.MT_CFS) And (mod_Declare.MachTyp <> MACHTYPE_DEF.MT_CFT) Then
                                    ' On HPE the third slot's name is overwritten in MotorNames
                                    ' itself, so later readers of MotorNames(5) see "Preinfusion"
                                    ' until the next rebuild.
                                    If mod_Declare.MachTyp = MACHTYPE_DEF.MT_HPE Then
                                        MotorNames(n).mName = "Preinfusion"
                                        Display_Motornamen(i) = MotorNames(n).mName
                                        cboMotorgruppe.Items(i) = MotorNames(n).mName
                                    Else
                                        ' With a real motor, the motor name is kept inside the
                                        ' preinfusion label; without one, the placeholder is
                                        ' replaced by "Preinfusion".
                                        If MotorNames(n).mNumber <> WV_DUMMY Then
                                            Display_Motornamen(i) = "Preinfusion - " & MotorNames(n).mName & " " & strZuwahl
                                            cboMotorgruppe.Items(i) = "Preinfusion - " & MotorNames(n).mName & " " & strZuwahl
                                        Else
                                            MotorNames(n).mName = "Preinfusion"
                                            Display_Motornamen(i) = MotorNames(n).mName
                                            cboMotorgruppe.Items(i) = MotorNames(n).mName
                                        End If
                                    End If
                                Else
                                    ' Other product or machine types show group 1 as the plain
                                    ' motor name with the strZuwahl suffix, whatever the Zuwahl
                                    ' bit holds.
                                    Display_Motornamen(i) = MotorNames(n).mName & " " & strZuwahl
                                    cboMotorgruppe.Items(i) = MotorNames(n).mName & " " & strZuwahl
                                End If

                            Else
                                ' Group 2 on non-extended machines always carries the strZuwahl
                                ' suffix.
                                Display_Motornamen(i) = MotorNames(n).mName & " " & strZuwahl
                                cboMotorgruppe.Items(i) = MotorNames(n).mName & " " & strZuwahl
                            End If
                        End If
                    End If
                Next i
                ' Pairs with BeginUpdate so the combo box redraws once after all items are set.
                .EndUpdate()
            End With
        Catch ex As Exception
            FehlerMeldung.Fehler.Meldung(FehlerMeldung.Fehler.Art.Fehler, "", ex.Message, ex.StackTrace)
        End Try
    End Sub
    ''' <summary>
    ''' Linear search of MotorBase; it returns the same placeholder text as Build_MotorNames when
    ''' the number is not found, and "" only if an exception occurs.
    ''' </summary>
    Private Function Get_Motorname(ByVal Motornummer As Integer) As String
        Try

            Dim i As Integer
            Dim tmpName As String

            tmpName = "Undefined_Motor#" & CStr(Motornummer)
            For i = 0 To MaxMotorBaseNum - 1
                If Motornummer = MotorBase(i).mNumber Then
                    tmpName = MotorBase(i).mName
                    Exit For
                End If
            Next

            Return tmpName

        Catch ex As Exception
            FehlerMeldung.Fehler.Meldung(FehlerMeldung.Fehler.Art.Fehler, "", ex.Message, ex.StackTrace)
            Return ""
        End Try
    End Function
    ''' <summary>
    ''' Returns the mPosition of the first MotorBase entry with the given number. When none matches,
    ''' tmpPosition keeps its default of 0, the same value the error path returns.
    ''' </summary>
    Public Function Get_MotorPosition(ByVal Motornummer As Integer) As Integer
        Try

            Dim i As Integer
            Dim tmpPosition As Integer

            For i = 0 To MaxMotorBaseNum - 1
                If Motornummer = MotorBase(i).mNumber Then
                    tmpPosition = MotorBase(i).mPosition
                    Exit For
                End If
            Next

            Return tmpPosition

        Catch ex As Exception
            FehlerMeldung.Fehler.Meldung(FehlerMeldung.Fehler.Art.Fehler, "", ex.Message, ex.StackTrace)
            Return 0
        End Try
    End Function
    ''' <summary>
    ''' Applies pending changes of m_IData through mod_Declare, after first resetting the
    ''' water-reduction value to its default where the rule below applies. SiCu machines skip that
    ''' rule.
    ''' </summary>
    Public Sub Produkt_Wertespeichern()

        Try

            ' Processes pending window messages before any value is read.
            Application.DoEvents()

            If Not (mod_Declare.MachTyp = MACHTYPE_DEF.MT_SiCu) Then
                If Zuwahlerlaubnis.m_bChangeValue Then
                    ' When Zuwahlerlaubnis changed and the water-reduction value is the string
                    ' "000", the display value is set from the parameter's default and the
                    ' parameter is flagged as changed.
                    If (Wasserreduzierwert.m_strValue = "000") Then
                        Display_Wasserreduzierwert = CInt(Wasserreduzierwert.m_strDefault)
                        Wasserreduzierwert.m_bChangeValue = True
                    End If
                End If
            End If

            ' Set and Reset run only when mod_Declare reports a pending change, so calling this
            ' with nothing edited does nothing further.
            If mod_Declare.ÄnderungVorhanden(m_IData) Then
                mod_Declare.SetÄnderungen(m_IData)
                mod_Declare.ResetÄnderung(m_IData)
            End If

        Catch ex As Exception
            FehlerMeldung.Fehler.Meldung(FehlerMeldung.Fehler.Art.Fehlermituser, "", ex.Message, ex.StackTrace)
        End Try
    End Sub
    ''' <summary>
    ''' Feeds each Display_* value, formatted as text, into mod_Declare.DataCompare against its
    ''' stored parameter. ÄnderungVorhanden in DataSave depends on this having run first. Format
    ''' "{0:000}" pads to three digits, for example 5 becomes "005"; "{0:00}" pads to two.
    ''' </summary>
    Private Sub GetChanges()
        Dim Counter As Integer
        Dim LowByte As Integer
        Dim HighByte As Integer

        Try
            mod_Declare.DataCompare(ProduktTyp, String.Format("{0:00}", Display_ProduktTyp))

            For Counter = 0 To AnzMotoren
                mod_Declare.DataCompare(Motornummer(Counter), String.Format("{0:000}", Display_Motornummer(Counter)))
                ' Wait and run times are split into two base-256 parts. For example, 700 gives
                ' HighByte = 700 \ 256 = 2 and LowByte = 700 - 512 = 188, stored as "188" and "2".
                LowByte = CInt(Display_Wartezeit(Counter))
                HighByte = LowByte \ 256
                LowByte = LowByte - (HighByte * 256)
                mod_Declare.DataCompare(Wartezeit(Counter), String.Format("{0:000}", LowByte))
                mod_Declare.DataCompare(WartezeitHigh(Counter), CStr(HighByte))
                LowByte = CInt(Display_Laufzeit(Counter))
                HighByte = LowByte \ 256
                LowByte = LowByte - (HighByte * 256)
                mod_Declare.DataCompare(Laufzeit(Counter), String.Format("{0:000}", LowByte))
                mod_Declare.DataCompare(LaufzeitHigh(Counter), CStr(HighByte))
                mod_Declare.DataCompare(Drehzahl(Counter), String.Format("{0:000}", Display_Drehzahl(Counter)))
                mod_Declare.DataCompare(Mengenwert(Counter), String.Format("{0:000}", Display_Mengenwert(Counter)))
                mod_Declare.DataCompare(ExtraMenge1(Counter), String.Format("{0:000}", Display_ExtraMenge1(Counter)))
                mod_Declare.DataCompare(ExtraMenge2(Counter), String.Format("{0:000}", Display_ExtraMenge2(Counter)))
                ' Zuwahl per motor is compared only on HPE machines; on other types that parameter
                ' is not touched here.
                If (mod_Declare.MachTyp = MACHTYPE_DEF.MT_HPE) Then
                    mod_Declare.DataCompare(Zuwahl(Counter), String.Format("{0:000}", Display_Zuwahl(Counter)))
                End If
                mod_Declare.DataCompare(Bezeichnung(Counter), String.Format("{0:000}", Display_Bezeichnung(Counter)))
            Next Counter

            ' The six extra-time, extra-time-allowed and second extra-time parameters map
            ' one-to-one to indices 0 to 5 of their display arrays.
            mod_Declare.DataCompare(ExtraZeit1, String.Format("{0:000}", Display_Extrazeit(0)))
            mod_Declare.DataCompare(ExtraZeit2, String.Format("{0:000}", Display_Extrazeit(1)))
            mod_Declare.DataCompare(ExtraZeit3, String.Format("{0:000}", Display_Extrazeit(2)))
            mod_Declare.DataCompare(ExtraZeit4, String.Format("{0:000}", Display_Extrazeit(3)))
            mod_Declare.DataCompare(ExtraZeit5, String.Format("{0:000}", Display_Extrazeit(4)))
            mod_Declare.DataCompare(ExtraZeit6, String.Format("{0:000}", Display_Extrazeit(5)))

            mod_Declare.DataCompare(ExtraZeit1Erlaubt, String.Format("{0:000}", Display_Extrazeiterlaubt(0)))
            mod_Declare.DataCompare(ExtraZeit2Erlaubt, String.Format("{0:000}", Display_Extrazeiterlaubt(1)))
            mod_Declare.DataCompare(ExtraZeit3Erlaubt, String.Format("{0:000}", Display_Extrazeiterlaubt(2)))
            mod_Declare.DataCompare(ExtraZeit4Erlaubt, String.Format("{0:000}", Display_Extrazeiterlaubt(3)))
            mod_Declare.DataCompare(ExtraZeit5Erlaubt, String.Format("{0:000}", Display_Extrazeiterlaubt(4)))
            mod_Declare.DataCompare(ExtraZeit6Erlaubt, String.Format("{0:000}", Display_Extrazeiterlaubt(5)))

            mod_Declare.DataCompare(Extra2Zeit1, String.Format("{0:000}", Display_Extra2Zeit(0)))
            mod_Declare.DataCompare(Extra2Zeit2, String.Format("{0:000}", Display_Extra2Zeit(1)))
            mod_Declare.DataCompare(Extra2Zeit3, String.Format("{0:000}", Display_Extra2Zeit(2)))
            mod_Declare.DataCompare(Extra2Zeit4, String.Format("{0:000}", Display_Extra2Zeit(3)))
            mod_Declare.DataCompare(Extra2Zeit5, String.Format("{0:000}", Display_Extra2Zeit(4)))
            mod_Declare.DataCompare(Extra2Zeit6, String.Format("{0:000}", Display_Extra2Zeit(5)))

            ' One sequence index per motor group, so the loop bound matches the group count used
            ' in Build_MotorNames.
            For Counter = 0 To AnzMotorgruppen
                mod_Declare.DataCompare(SeqIndex(Counter), String.Format("{0:00}", Display_SeqIndex(Counter)))
            Next Counter
            mod_Declare.DataCompare(Zuwahlerlaubnis, CStr(Display_Zuwahlerlaubnis))
            If (mod_Declare.MachTyp = MACHTYPE_DEF.MT_HPE) Then
                mod_Declare.DataCompare(ZuwahlerlaubnisLow, CStr(Display_ZuwahlerlaubnisLow))
            End If

            mod_Declare.DataCompare(Kannenverkäufe, CStr(Display_Kannenverkäufe))
            mod_Declare.DataCompare(Spezialflag, String.Format("{0:000}", Display_Spezialflag))
            mod_Declare.DataCompare(Schwenkarmwartezeit, String.Format("{0:00}", Display_Schwenkarmwartezeit))

            ' Pre-dosing and the three pressure values are compared only for CFS and CFT machines.
            If (mod_Declare.MachTyp = MACHTYPE_DEF.MT_CFS) Or (mod_Declare.MachTyp = MACHTYPE_DEF.MT_CFT) Then
                mod_Declare.DataCompare(Vordosierwassermenge, String.Format("{0:000}", Display_Vordosierwassermenge))
                mod_Declare.DataCompare(Vordosierlaufzeit, String.Format("{0:000}", Display_Vordosierlaufzeit))
                mod_Declare.DataCompare(Druckwert1, String.Format("{0:000}", Display_Druckwert(0)))
                mod_Declare.DataCompare(Druckwert2, String.Format("{0:000}", Display_Druckwert(1)))
                mod_Declare.DataCompare(Druckwert3, String.Format("{0:000}", Display_Druckwert(2)))
            End If

            mod_Declare.DataCompare(Wasserreduzierwert, String.Format("{0:000}", Display_Wasserreduzierwert))
            mod_Declare.DataCompare(WasserwertMokka1, String.Format("{0:00}", Display_Wasserwertmokka1))
            mod_Declare.DataCompare(WasserwertMokka2, String.Format("{0:00}", Display_Wasserwertmokka2))
            mod_Declare.DataCompare(WasserwertMokka3, String.Format("{0:00}", Display_Wasserwertmokka3))

        Catch ex As Exception
            FehlerMeldung.Fehler.Meldung(FehlerMeldung.Fehler.Art.Fehler, "", ex.Message, ex.StackTrace)
        End Try
    End Sub
    ''' <summary>
    ''' Saves the current product's edits. With MitAbfrage the user is asked first, and only when
    ''' changes exist; without it, changes are applied directly. In both cases the change state is
    ''' reset and the motor names are rebuilt.
    ''' </summary>
    Public Sub DataSave(ByVal MitAbfrage As Boolean)
        Try
            Dim ws As MsgBoxResult

            Application.DoEvents()

            ' Produktnummer -1 means no product is loaded, so nothing is compared, saved or
            ' rebuilt.
            If Not Produktnummer = -1 Then

                ' Must run before ÄnderungVorhanden so the comparison reflects the values
                ' currently on screen.
                GetChanges()

                If MitAbfrage Then
                    If mod_Declare.ÄnderungVorhanden(m_IData) Then
                        ws = mod_Declare.Datenänderung()
                        If ws = MsgBoxResult.Yes Then
                            mod_Declare.SetÄnderungen(m_IData)
                            Produkt_Wertespeichern()
                            ' After a confirmed save, the current test status and flags become the
                            ' new reference copies that a later rejection restores.
                            Hold_TestStatus = TestStatus
                            Hold_TSFlag_WZLZ = TSFlag_WZLZ
                            Hold_TSFlag_WZ = TSFlag_WZ
                            Hold_TSFlag_ZuwahlWZLZ = TSFlag_ZuwahlWZLZ
                            Hold_TSFlag_BrewZuwahlMax = TSFlag_BrewZuwahlMax
                            Hold_TSFlag_Preinfusion = TSFlag_Preinfusion
                            Hold_TSFlag_Warning = TSFlag_Warning

                        Else
                            ' On rejection the pending changes are dropped and the product is read
                            ' again. The test status and flags then come from the held copies, so
                            ' the values set here win over anything the reload assigns.
                            mod_Declare.ResetÄnderung(m_IData)
                            Produkt_Wertelesen(Produktnummer, False)
                            TestStatus = Hold_TestStatus
                            TSFlag_WZLZ = Hold_TSFlag_WZLZ
                            TSFlag_WZ = Hold_TSFlag_WZ
                            TSFlag_ZuwahlWZLZ = Hold_TSFlag_ZuwahlWZLZ
                            TSFlag_BrewZuwahlMax = Hold_TSFlag_BrewZuwahlMax
                            TSFlag_Preinfusion = Hold_TSFlag_Preinfusion
                            TSFlag_Warning = Hold_TSFlag_Warning
                        End If

                    End If
                Else
                    ' Without a prompt, the Hold_ snapshot is taken just as after a confirmed
                    ' save.
                    mod_Declare.SetÄnderungen(m_IData)
                    Produkt_Wertespeichern()
                    Hold_TestStatus = TestStatus
                    Hold_TSFlag_WZLZ = TSFlag_WZLZ
                    Hold_TSFlag_WZ = TSFlag_WZ
                    Hold_TSFlag_ZuwahlWZLZ = TSFlag_ZuwahlWZLZ
                    Hold_TSFlag_BrewZuwahlMax = TSFlag_BrewZuwahlMax
                    Hold_TSFlag_Preinfusion = TSFlag_Preinfusion
                    Hold_TSFlag_Warning = TSFlag_Warning
                End If

                ' Runs on every path, including when the prompt found no changes.
                mod_Declare.ResetÄnderung(m_IData)

                ' Rebuilt after saving or reloading because motor numbers and designations may
                ' have changed.
                Build_MotorNames()

            End If

        Catch ex As Exception
            FehlerMeldung.Fehler.Meldung(FehlerMeldung.Fehler.Art.Fehlermituser, "", ex.Message, ex.StackTrace)
        End Try

    End Sub
    ''' <summary>
    ''' Handles the release on six up-down controls: it clears the shared pressed flag and, outside
    ''' expert mode, runs the plausibility check with that flag (now False) and the current Motor.
    ''' </summary>
    Private Sub Gadget_Mouseup(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dupExtraProduktZeit2.MouseUp, dupExtraProduktZeit.MouseUp, dupExtraProduktMenge2.MouseUp, dupExtraProduktMenge.MouseUp, dupMixermotorlaufzeit.MouseUp, dupMixermotorwartezeit.MouseUp
        Try

            Gadget_Mousebuttondownflag = False

            If Not mod_Declare.ModusExpert Then
                Plausibilitätsprüfung(Gadget_Mousebuttondownflag, Motor)
            End If

        Catch ex As Exception
            FehlerMeldung.Fehler.Meldung(FehlerMeldung.Fehler.Art.Fehler, "", ex.Message, ex.StackTrace)
        End Try
    End Sub
    ''' <summary>
    ''' Sets the shared flag on press, so it reads True between press and release on any of these
    ''' six controls.
    ''' </summary>
    Private Sub Gadget_Mousedown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dupExtraProduktZeit2.MouseDown, dupExtraProduktZeit.MouseDown, dupExtraProduktMenge2.MouseDown, dupExtraProduktMenge.MouseDown, dupMixermotorlaufzeit.MouseDown, dupMixermotorwartezeit.MouseDown
        Try

            Gadget_Mousebuttondownflag = True

        Catch ex As Exception
            FehlerMeldung.Fehler.Meldung(FehlerMeldung.Fehler.Art.Fehler, "", ex.Message, ex.StackTrace)
        End Try
    End Sub
End Class
