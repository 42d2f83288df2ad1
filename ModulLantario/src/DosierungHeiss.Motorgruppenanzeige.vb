Imports FehlerMeldung

Partial Class DosierungHeiss
    Inherits UserControl

    ''' <summary>
    ''' Fills the motor settings panel for one dosing group. Motor is the index of the first of
    ''' three consecutive slots in the shared Display_* arrays: slot Motor feeds the fraMixer frame,
    ''' Motor + 1 the fraVentil frame and Motor + 2 the fraProdukt and fraExtra frames, while Motor
    ''' \ 3 selects the per-group values. For example, Motor 3 reads slots 3, 4 and 5 and group 1.
    ''' The body first makes every control visible again. It then hides or relabels controls by
    ''' machine type, product type and the motor types in the three slots, and finally loads the
    ''' stored values into the input controls.
    ''' </summary>
    Public Sub Display_Motorgruppe(ByVal Motor As Integer)
        Dim DIGIT As Boolean
        Dim MDIGIT As String
        ' MINDEX first holds the group number Motor \ 3. It is later overwritten with that group's
        ' Display_Extrazeiterlaubt bit flags, and every use after that reassignment reads the
        ' flags, not the group number.
        Dim MINDEX As Integer
        Dim boolIsProdukt As Boolean
        Try
            ' Processes any queued window messages before the controls are rewritten.
            Application.DoEvents()

            ' The three torque displays get a grey shade, because red, green and blue all take
            ' BZ_VORBRUEH. The four time fields are reset to white, so a background colour set on
            ' an earlier call does not carry over to the next group.
            DrehzahlMixer.AnzeigeBackColor = Color.FromArgb(BZ_VORBRUEH, BZ_VORBRUEH, BZ_VORBRUEH)
            DrehzahlVentil.AnzeigeBackColor = Color.FromArgb(BZ_VORBRUEH, BZ_VORBRUEH, BZ_VORBRUEH)
            DrehzahlProdukt.AnzeigeBackColor = Color.FromArgb(BZ_VORBRUEH, BZ_VORBRUEH, BZ_VORBRUEH)

            dupProduktmotorwartezeit.BackColor = Color.White
            dupProduktmotorlaufzeit.BackColor = Color.White
            dupVentilwartezeit.BackColor = Color.White
            dupVentillaufzeit.BackColor = Color.White

            ' A value of -1 stands for no selected group. The Else branch at the end then hides
            ' the group frames and clears the preselection permission instead of loading values.
            If Motor <> -1 Then

                ' Makes every control in Motoreinstellungen and each of their direct children
                ' visible again. The later steps only hide or re-show controls, so without this
                ' reset a frame hidden for the previous group would stay hidden for the next one.
                ' Deeper nesting levels are not reset here.
                For Each objUserControl As Control In Motoreinstellungen.Controls
                    Dim UserControlName As String = objUserControl.Name
                    objUserControl.Visible = True

                    For Each unter_control As Control In objUserControl.Controls
                        Dim unter_controlname As String = unter_control.Name
                        unter_control.Visible = True
                    Next

                Next

                ' Clears the preselection controls. chkZuwahl, the two options and fraWasser are
                ' set again only by the HPE block further down; clbZuwahlen and chkZuwahlerlaubnis
                ' stay cleared.
                chkZuwahl.Checked = False
                optOnTop.Checked = False
                optAnpassung.Checked = False
                fraWasser.Enabled = False
                clbZuwahlen.Visible = False
                chkZuwahlerlaubnis.Checked = False

                ' Cuts each caption back to the text before its first "-" and appends " ():". For
                ' example, "Ventil - ZU/WE (M4):x" becomes "Ventil ():". The later inserts of "-
                ' Preinfusion " or "- ZU/WE " and the rebuild from ErsatzmotorNames rely on this;
                ' otherwise the suffix from the previous group would pile up on each call. A
                ' caption without "-" keeps its text.
                If fraVentil.Text.IndexOf("-") <> -1 Then fraVentil.Text = fraVentil.Text.Substring(0, fraVentil.Text.IndexOf("-")).Trim & " ():"
                If fraMixer.Text.IndexOf("-") <> -1 Then fraMixer.Text = fraMixer.Text.Substring(0, fraMixer.Text.IndexOf("-")).Trim & " ():"

                ' Chooses the captions of the two extra amount frames and the two extra runtime
                ' frames. With boolExtraNeu, the groups at Motor 3 and 6 on the listed machine
                ' types get sugar or whitener step labels, and every other group gets
                ' stronger/weaker labels. Without boolExtraNeu, plain numbered labels are used.
                ' Any CountryCode other than "Deutsch" gets English text.
                If boolExtraNeu Then
                    If (Motor = 3 Or Motor = 6) And (MachTyp = MACHTYPE_DEF.MT_CVT Or MachTyp = MACHTYPE_DEF.MT_CVS_TS01 Or MachTyp = MACHTYPE_DEF.MT_CVS _
                                                    Or MachTyp = MACHTYPE_DEF.MT_CIS_32 Or MachTyp = MACHTYPE_DEF.MT_CIS Or MachTyp = MACHTYPE_DEF.MT_CFT Or MachTyp = MACHTYPE_DEF.MT_CFS) Then
                        If Motor = 3 Then
                            If CountryCode = "Deutsch" Then
                                fraExtraMengenstep1.Text = "Zuckerstep1"
                                fraExtraMengenstep2.Text = "Zuckerstep2"
                                fraExtraLaufzeit1.Text = "LZ Step1"
                                fraExtraLaufzeit2.Text = "LZ Step2"
                            Else
                                fraExtraMengenstep1.Text = "sugar step1"
                                fraExtraMengenstep2.Text = "sugar step2"
                                fraExtraLaufzeit1.Text = "RT step1"
                                fraExtraLaufzeit2.Text = "RT step2"
                            End If
                        ElseIf Motor = 6 Then
                            If CountryCode = "Deutsch" Then
                                fraExtraMengenstep1.Text = "Weiserstep1"
                                fraExtraMengenstep2.Text = "Weiserstep2"
                                fraExtraLaufzeit1.Text = "LZ Step1"
                                fraExtraLaufzeit2.Text = "LZ Step2"
                            Else
                                fraExtraMengenstep1.Text = "whitener step1"
                                fraExtraMengenstep2.Text = "whitener step2"
                                fraExtraLaufzeit1.Text = "RT step1"
                                fraExtraLaufzeit2.Text = "RT step2"
                            End If
                        End If
                    Else
                        If CountryCode = "Deutsch" Then
                            fraExtraMengenstep1.Text = "Menge stärker"
                            fraExtraMengenstep2.Text = "Menge schwächer"
                            fraExtraLaufzeit1.Text = "LZ stärker"
                            fraExtraLaufzeit2.Text = "LZ schwächer"
                        Else
                            fraExtraMengenstep1.Text = "Quantity stronger"
                            fraExtraMengenstep2.Text = "Quantity weaker"
                            fraExtraLaufzeit1.Text = "RT stronger"
                            fraExtraLaufzeit2.Text = "RT weaker"
                        End If
                    End If
                Else
                    If CountryCode = "Deutsch" Then
                        fraExtraMengenstep1.Text = "Mengenstep1"
                        fraExtraMengenstep2.Text = "Mengenstep2"
                        fraExtraLaufzeit1.Text = "Laufzeit1"
                        fraExtraLaufzeit2.Text = "Laufzeit2"
                    Else
                        fraExtraMengenstep1.Text = "Quantity step1"
                        fraExtraMengenstep2.Text = "Quantity step2"
                        fraExtraLaufzeit1.Text = "Running time1"
                        fraExtraLaufzeit2.Text = "Running time2"
                    End If
                End If

                ' The torque labels follow a similar split, but here only Motor 3 gets the
                ' sugar-step wording. With boolExtraNeu, the group at Motor 6 gets the
                ' stronger/weaker torque wording, even though its frame captions say whitener.
                If CountryCode = "Deutsch" Then
                    Wasserlaufzeit1.DefaultText = "Wasserlaufzeit:"
                    DrehzahlMixer.DefaultText = "Drehzahl:"
                    DrehzahlVentil.DefaultText = "Drehzahl:"
                    DrehzahlProdukt.DefaultText = "Drehzahl:"

                    If boolExtraNeu Then
                        If Motor <> 3 Then
                            DrehzahlExtra1.DefaultText = "Drehzahl stärker:"
                            DrehzahlExtra2.DefaultText = "Drehzahl schwächer:"
                        Else
                            DrehzahlExtra1.DefaultText = "Drehzahl Zuckerstep1:"
                            DrehzahlExtra2.DefaultText = "Drehzahl Zuckerstep2:"
                        End If
                    Else
                        DrehzahlExtra1.DefaultText = "Drehzahl 1:"
                        DrehzahlExtra2.DefaultText = "Drehzahl 2:"
                    End If
                Else
                    Wasserlaufzeit1.DefaultText = "Water running time:"
                    DrehzahlMixer.DefaultText = "Torque:"
                    DrehzahlVentil.DefaultText = "Torque:"
                    DrehzahlProdukt.DefaultText = "Torque:"
                    If boolExtraNeu Then
                        If Motor <> 3 Then
                            DrehzahlExtra1.DefaultText = "Torque stronger:"
                            DrehzahlExtra2.DefaultText = "Torque weaker:"
                        Else
                            DrehzahlExtra1.DefaultText = "Torque sugar step1:"
                            DrehzahlExtra2.DefaultText = "Torque sugar step2:"
                        End If
                    Else
                        DrehzahlExtra1.DefaultText = "Torque 1:"
                        DrehzahlExtra2.DefaultText = "Torque 2:"
                    End If
                End If

                ' The replace buttons are shown only in expert mode.
                cmdErsetzenMixer.Visible = ModusExpert
                cmdErsetzenProdukt.Visible = ModusExpert
                cmdErsetzenVentil.Visible = ModusExpert

                ' The non-expert path decides which frames stay visible. The expert path, in the
                ' Else further down, shows or hides the fresh-brewer frame, sets all five torque
                ' maxima to 255 and attaches the product type context menu.
                If Not ModusExpert Then
                    lblProdukttyp.ContextMenuStrip = Nothing

                    ' Product types 0, 16 and 32 are handled alike throughout this method. The
                    ' coffee-related frame rules below apply only to them.
                    If Display_ProduktTyp = 0 Or Display_ProduktTyp = 16 Or Display_ProduktTyp = 32 Then
                        ' When the product slot holds MTP_KAFFEE1 or MTP_KAFFEE2, the product wait
                        ' time frame is hidden, and on the listed machine types the mixer frame is
                        ' hidden too. Any other product motor shows the wait time frame.
                        If Display_Motornummer(Motor + 2) = MTP_KAFFEE1 Or Display_Motornummer(Motor + 2) = MTP_KAFFEE2 Then
                            If MachTyp = MACHTYPE_DEF.MT_CVS Or MachTyp = MACHTYPE_DEF.MT_CVS_TS01 Or _
                                        MachTyp = MACHTYPE_DEF.MT_CVT Or MachTyp = MACHTYPE_DEF.MT_CVT_KP Or _
                                        MachTyp = MACHTYPE_DEF.MT_HBU Or MachTyp = MACHTYPE_DEF.MT_HPE Then
                                ' hier werden einige optische Anzeigen unterdrückt es handelt sich um die 
                                ' Produkdosiergruppe "Reiner Kaffee"
                                fraMixer.Visible = False
                            End If
                            fraProduktwartezeit.Visible = False
                        Else
                            fraProduktwartezeit.Visible = True
                        End If

                        ' Ausgabe der Werte für die Motoreinstellung ist die ausgewählte Maschine
                        ' ein Kombigerät 
                        If MachTyp = MACHTYPE_DEF.MT_CFS Or MachTyp = MACHTYPE_DEF.MT_CFT Then
                            chkDoublePress.Visible = False
                            If Motor = 0 Then
                                chkVorspuelen.Visible = False
                            Else
                                chkVorspuelen.Visible = True
                            End If
                            ' DIGIT is True only when Motor equals WASSER2INDEX, WASSER3INDEX or
                            ' WASSER4INDEX. It then switches the water runtime, the water wait
                            ' time and the valve torque fields together.
                            If Motor = WASSER2INDEX Or Motor = WASSER4INDEX Then
                                DIGIT = True
                            Else
                                ' schaut ob Wasser 3 Einstellung gefordert ist
                                If Motor = WASSER3INDEX Then
                                    DIGIT = True
                                Else
                                    DIGIT = False
                                End If
                            End If
                            ' Groups starting at slot 9 or higher hide the fresh-brewer frame and
                            ' the three pressure frames. For example, Motor 9 hides them while
                            ' Motor 6 shows them.
                            If Motor >= 9 Then
                                fraFrischbrüher.Visible = False
                                fraDruckwert1.Visible = False
                                fraDruckwert2.Visible = False
                                fraDruckwert3.Visible = False
                            Else
                                fraFrischbrüher.Visible = True
                                fraDruckwert1.Visible = True
                                fraDruckwert2.Visible = True
                                fraDruckwert3.Visible = True

                            End If
                            fraWasserlaufzeit.Visible = DIGIT
                            DrehzahlVentil.Visible = DIGIT
                            fraWasserwartezeit.Visible = DIGIT
                            ' The valve frame is shown only when the valve slot holds a real motor
                            ' rather than WV_DUMMY.
                            If Display_Motornummer(Motor + 1) <> WV_DUMMY Then
                                fraVentil.Visible = True
                            Else
                                fraVentil.Visible = False
                            End If
                        Else
                            ' On machines other than CFS and CFT, coffee product motors show the
                            ' general extras frame with the double press option, and every other
                            ' product motor hides double press. The pressure and fresh-brewer
                            ' frames are hidden, and the water runtime frame is hidden only on
                            ' SiCu.
                            If Display_Motornummer(Motor + 2) = MTP_KAFFEE1 Or Display_Motornummer(Motor + 2) = MTP_KAFFEE2 Then
                                'Beschriftungsrahmen "Allgemeine Extras" sichtbar
                                fraAllgemeinExtras.Visible = True
                                chkDoublePress.Visible = True
                            Else
                                chkDoublePress.Visible = False
                            End If
                            fraDruckwert1.Visible = False
                            fraDruckwert2.Visible = False
                            fraDruckwert3.Visible = False
                            fraFrischbrüher.Visible = False
                            fraWasserwartezeit.Visible = True
                            If MachTyp = MACHTYPE_DEF.MT_SiCu Then
                                fraWasserlaufzeit.Visible = False
                            Else
                                fraWasserlaufzeit.Visible = True
                            End If
                            If Display_Motornummer(Motor + 1) <> WV_DUMMY Then
                                fraVentil.Visible = True
                            Else
                                fraVentil.Visible = True
                            End If
                            ' Prerinse is offered only for Motor 0 on CVT, CVT_KP, HBU and HPE,
                            ' and not at all on SiCu. Other machine types keep the visibility from
                            ' the reset at the start.
                            If MachTyp = MACHTYPE_DEF.MT_CVT Or MachTyp = MACHTYPE_DEF.MT_CVT_KP Or _
                                  MachTyp = MACHTYPE_DEF.MT_HBU Or MachTyp = MACHTYPE_DEF.MT_HPE Then
                                If Motor = 0 Then
                                    chkVorspuelen.Visible = True
                                Else
                                    chkVorspuelen.Visible = False
                                End If
                            ElseIf MachTyp = MACHTYPE_DEF.MT_SiCu Then
                                chkVorspuelen.Visible = False
                            End If

                        End If


                        'Diverse Einrichtarbeiten
                        If Motor = 3 Then ' für Motor Extra 1 Drehzahl und Laufzeit einstellen
                            ' For the group at Motor 3 on the listed machine types, the valve
                            ' frame shows its amount but not its torque. The mixer frame drops its
                            ' wait time and runtime, gets a repress torque label, and "-
                            ' Preinfusion " is inserted before the "(" of the valve caption. On
                            ' other machine types both frames are hidden for this group.
                            If MachTyp = MACHTYPE_DEF.MT_CVS Or MachTyp = MACHTYPE_DEF.MT_CVS_TS01 Or _
                                MachTyp = MACHTYPE_DEF.MT_CVT Or MachTyp = MACHTYPE_DEF.MT_CVT_KP Or _
                                MachTyp = MACHTYPE_DEF.MT_HBU Or MachTyp = MACHTYPE_DEF.MT_HPE Then
                                fraVentil.Visible = True
                                fraWassermenge.Visible = True
                                DrehzahlVentil.Visible = False
                                fraMixer.Visible = True
                                fraMixerwartezeit.Visible = False
                                fraMixerlaufzeit.Visible = False
                                ' Relies on the "(" that the caption reset left in place. If
                                ' IndexOf returned -1, Insert would throw and control would pass
                                ' to the Catch.
                                fraVentil.Text = fraVentil.Text.Insert(fraVentil.Text.IndexOf("("), "- Preinfusion ")
                                If CountryCode = "Deutsch" Then
                                    DrehzahlMixer.DefaultText = "NachpressDZ:"
                                Else
                                    DrehzahlMixer.DefaultText = "Repress torque:"
                                End If
                            Else
                                fraMixer.Visible = False
                                fraVentil.Visible = False
                            End If
                        ElseIf Motor = 6 Then ' für Motor Extra 2 Drehzahl und Laufzeit einstellen
                            ' The group at Motor 6 marks both the valve and the mixer captions
                            ' with "- ZU/WE " or "- SU/WH ", then shows the water and torque
                            ' fields by machine type. At this point the valve amount becomes
                            ' read-only on CVS and CVS_TS01 and editable on CVT, CVT_KP, HBU, HPE,
                            ' CFS and CFT.
                            If CountryCode = "Deutsch" Then
                                fraVentil.Text = fraVentil.Text.Insert(fraVentil.Text.IndexOf("("), "- ZU/WE ")
                                fraMixer.Text = fraMixer.Text.Insert(fraMixer.Text.IndexOf("("), "- ZU/WE ")
                            Else
                                fraVentil.Text = fraVentil.Text.Insert(fraVentil.Text.IndexOf("("), "- SU/WH ")
                                fraMixer.Text = fraMixer.Text.Insert(fraMixer.Text.IndexOf("("), "- SU/WH ")
                            End If
                            If MachTyp = MACHTYPE_DEF.MT_CVS Or MachTyp = MACHTYPE_DEF.MT_CVS_TS01 Then
                                fraWasserlaufzeit.Visible = True
                                DrehzahlVentil.Visible = True
                                dupVentilMenge.Enabled = False
                            ElseIf MachTyp = MACHTYPE_DEF.MT_CVT Or MachTyp = MACHTYPE_DEF.MT_CVT_KP Or _
                                    MachTyp = MACHTYPE_DEF.MT_HBU Or MachTyp = MACHTYPE_DEF.MT_HPE Then
                                fraMixer.Visible = True

                                fraWasserlaufzeit.Visible = True
                                fraWasserwartezeit.Visible = True
                                dupVentilMenge.Enabled = True
                            ElseIf MachTyp = MACHTYPE_DEF.MT_CFS Or MachTyp = MACHTYPE_DEF.MT_CFT Then
                                fraVentil.Visible = True
                                DrehzahlVentil.Visible = True
                                fraWasserlaufzeit.Visible = True
                                fraWasserwartezeit.Visible = True
                                dupVentilMenge.Enabled = True
                                fraMixer.Visible = True
                            End If

                        Else
                            ' For any other group with a coffee product motor on the listed types,
                            ' the valve torque is hidden and the mixer frame keeps only a press-on
                            ' torque. The mixer frame is hidden when its own slot is WV_DUMMY.
                            If Display_Motornummer(Motor + 2) = MTP_KAFFEE1 Or Display_Motornummer(Motor + 2) = MTP_KAFFEE2 Then
                                DrehzahlVentil.Visible = False
                                If MachTyp = MACHTYPE_DEF.MT_CVS Or MachTyp = MACHTYPE_DEF.MT_CVS_TS01 Or _
                                        MachTyp = MACHTYPE_DEF.MT_CVT Or MachTyp = MACHTYPE_DEF.MT_CVT_KP Or _
                                        MachTyp = MACHTYPE_DEF.MT_HBU Or MachTyp = MACHTYPE_DEF.MT_HPE Then
                                    fraFrischbrüher.Visible = False
                                    If Display_Motornummer(Motor) <> WV_DUMMY Then
                                        fraMixer.Visible = True
                                    Else
                                        fraMixer.Visible = False
                                    End If
                                    fraMixerlaufzeit.Visible = False
                                    fraMixerwartezeit.Visible = False
                                    If CountryCode = "Deutsch" Then
                                        DrehzahlMixer.DefaultText = "AnpressDZ:"
                                    Else
                                        DrehzahlMixer.DefaultText = "Press on torque:"
                                    End If
                                End If
                            End If
                        End If

                    Else
                        ' Product types other than 0, 16 and 32 drop the coffee-only frames and
                        ' show the valve torque and the water runtime.
                        fraDruckwert1.Visible = False
                        fraDruckwert2.Visible = False
                        fraDruckwert3.Visible = False
                        fraFrischbrüher.Visible = False
                        chkDoublePress.Visible = False
                        DrehzahlVentil.Visible = True
                        fraWasserlaufzeit.Visible = True


                    End If

                    ' On HPE, for Motor above 1, cocoa, topping or milk groups read their
                    ' preselection from Display_Zuwahl(Motor). Bit 1 ticks the checkbox and
                    ' enables fraWasser. Bit 2 selects On top, and bit 4 selects adaptation only
                    ' when bit 2 is clear.
                    If MachTyp = MACHTYPE_DEF.MT_HPE And Motor > 1 Then
                        If Display_Motornummer(Motor + 2) = MTP_KAKAO Or Display_Motornummer(Motor + 2) = MTP_TOPPING Or Display_Motornummer(Motor + 1) = WV_MILCH Then
                            If (Display_Zuwahl(Motor) And 1) <> 0 Then
                                chkZuwahl.Checked = True
                                fraWasser.Enabled = True
                                If (Display_Zuwahl(Motor) And 2) <> 0 Then
                                    optOnTop.Checked = True
                                ElseIf (Display_Zuwahl(Motor) And 4) <> 0 Then
                                    optAnpassung.Checked = True
                                End If
                                ' Writes a fixed code into the next slot, Display_Zuwahl(Motor +
                                ' 1): 5 for a cocoa product motor, 3 for topping, 4 for a milk
                                ' valve. This changes stored data while it is being displayed, and
                                ' only when bit 1 is set.
                                If Display_Motornummer(Motor + 2) = MTP_KAKAO Then
                                    Display_Zuwahl(Motor + 1) = 5
                                ElseIf Display_Motornummer(Motor + 2) = MTP_TOPPING Then
                                    Display_Zuwahl(Motor + 1) = 3
                                ElseIf Display_Motornummer(Motor + 1) = WV_MILCH Then
                                    Display_Zuwahl(Motor + 1) = 4
                                Else
                                    Display_Zuwahl(Motor + 1) = 0
                                End If
                            End If
                        Else
                            ' Groups without cocoa, topping or milk clear both options and disable
                            ' fraWasser; chkZuwahl is already unchecked by the reset above.
                            optOnTop.Checked = False
                            optAnpassung.Checked = False
                            fraWasser.Enabled = False
                        End If
                    End If

                    'HPE336 Zuwahlen zu den einzelnen Motoren anzeigen
                    'prüfen ob für Kakao Topping oder Milch für den angewählten Motor Zuwahlen zulässig sind

                    If MachTyp <> MACHTYPE_DEF.MT_HPE Then
                        chkKopplung.Visible = False
                        fraZuwahl.Visible = False
                        Wasserlaufzeit1.Visible = False
                    Else
                        If Ventilwasserlaufzeit(0).m_strValue = Nothing Then
                            Wasserlaufzeit1.Visible = False
                        Else
                            Wasserlaufzeit1.Visible = True
                        End If
                    End If

                    ' On CVT, CVT_KP, HBU and HPE the valve torque is hidden, and the water
                    ' runtime caption depends on the valve motor. Milk and steam valves count
                    ' running time, and steam also hides the amount frame. Any other valve counts
                    ' pulses. Label98 is shown only with running time. A CountryCode other than
                    ' "Deutsch" or "Englisch" leaves the caption unchanged.
                    If MachTyp = MACHTYPE_DEF.MT_CVT Or MachTyp = MACHTYPE_DEF.MT_CVT_KP Or _
                        MachTyp = MACHTYPE_DEF.MT_HBU Or MachTyp = MACHTYPE_DEF.MT_HPE Then
                        ' The amount is locked when the HGF_ADDFRISCH bit of
                        ' Display_Zuwahlerlaubnis is combined with a WV_WEISSER valve motor. The
                        ' same rule is applied again below and when the amount is derived.
                        If Display_Zuwahlerlaubnis And HGF_ADDFRISCH And Display_Motornummer(Motor + 1) = WV_WEISSER Then
                            dupVentilMenge.Enabled = False
                        Else
                            dupVentilMenge.Enabled = True
                        End If
                        DrehzahlVentil.Visible = False
                        If Display_Motornummer(Motor + 1) = WV_MILCH Then
                            If CountryCode = "Deutsch" Then
                                fraWasserlaufzeit.Text = "Laufzeit:"
                            ElseIf CountryCode = "Englisch" Then
                                fraWasserlaufzeit.Text = "Running time:"
                            End If
                            Label98.Visible = True
                        ElseIf Display_Motornummer(Motor + 1) = WV_DAMPF Then
                            If CountryCode = "Deutsch" Then
                                fraWasserlaufzeit.Text = "Laufzeit:"
                            ElseIf CountryCode = "Englisch" Then
                                fraWasserlaufzeit.Text = "Running time:"
                            End If
                            Label98.Visible = True
                            fraWassermenge.Visible = False
                        Else
                            If CountryCode = "Deutsch" Then
                                fraWasserlaufzeit.Text = "Impulse:"
                            ElseIf CountryCode = "Englisch" Then
                                fraWasserlaufzeit.Text = "Pulses:"
                            End If
                            Label98.Visible = False
                        End If

                    Else
                        ' On other machines, CVS and CVS_TS01 with an MTP_KAFFEE1 product count
                        ' pulses and hide Label98. All other cases use a running time caption and
                        ' leave Label98 as it was.
                        If (MachTyp = MACHTYPE_DEF.MT_CVS Or MachTyp = MACHTYPE_DEF.MT_CVS_TS01) And Display_Motornummer(Motor + 2) = MTP_KAFFEE1 Then
                            If CountryCode = "Deutsch" Then
                                fraWasserlaufzeit.Text = "Impulse:"
                            ElseIf CountryCode = "Englisch" Then
                                fraWasserlaufzeit.Text = "Pulses:"
                            End If
                            Label98.Visible = False
                        Else

                            If CountryCode = "Deutsch" Then
                                fraWasserlaufzeit.Text = "Laufzeit:"
                            ElseIf CountryCode = "Englisch" Then
                                fraWasserlaufzeit.Text = "Running time:"
                            End If
                        End If
                    End If

                    ' For coffee groups, and on CVT, CVT_KP, HBU and HPE, the valve amount is
                    ' enabled unless the whitener lock applies. Otherwise it is only switched on
                    ' when slot Motor + 1 has a non-zero calibration factor. A zero factor leaves
                    ' the Enabled state from the earlier steps unchanged.
                    If ((Display_ProduktTyp = 0 Or Display_ProduktTyp = 16 Or Display_ProduktTyp = 32) And _
                        (Display_Motornummer(Motor + 2) = MTP_KAFFEE1 Or Display_Motornummer(Motor + 2) = MTP_KAFFEE2)) _
                        Or MachTyp = MACHTYPE_DEF.MT_CVT Or MachTyp = MACHTYPE_DEF.MT_CVT_KP Or _
                        MachTyp = MACHTYPE_DEF.MT_HBU Or MachTyp = MACHTYPE_DEF.MT_HPE Then

                        If Display_Zuwahlerlaubnis And HGF_ADDFRISCH And Display_Motornummer(Motor + 1) = WV_WEISSER Then
                            dupVentilMenge.Enabled = False
                        Else
                            dupVentilMenge.Enabled = True
                        End If
                    Else
                        If Display_Kalibrierfaktor(Motor + 1) <> 0 Then
                            dupVentilMenge.Enabled = True
                        End If
                    End If

                    ' boolIsProdukt decides whether the extra frame is shown. It starts True and
                    ' becomes False on HPE for every group except Motor 0, on SiCu for all groups,
                    ' and on other machines for Motor above 6. So Motor 9 on a CVS gets False
                    ' while Motor 6 keeps True. A dummy product motor clears it further down.
                    boolIsProdukt = True
                    If MachTyp = MACHTYPE_DEF.MT_HPE Then
                        If Motor <> 0 Then
                            boolIsProdukt = False
                        End If

                    ElseIf MachTyp = MACHTYPE_DEF.MT_SiCu Then
                        boolIsProdukt = False
                    ElseIf Motor > 6 Then
                        boolIsProdukt = False
                    End If

                    ' The mokka frame belongs only to the group at Motor 0, and it is hidden on
                    ' SiCu.
                    If MachTyp = MACHTYPE_DEF.MT_SiCu Then
                        fraMokka.Visible = False
                    Else
                        If Motor = 0 Then
                            fraMokka.Visible = True
                        Else
                            fraMokka.Visible = False
                        End If
                    End If

                    ' Applies to coffee groups outside CFS and CFT, that is KAFFEE1, or KAFFEE2
                    ' only on HPE. They hide the product torque and show the extra runtimes when
                    ' boolIsProdukt is True, or the extra torques when it is False. Without
                    ' boolExtraNeu, the second extra runtime is shown exactly when boolIsProdukt
                    ' is False.
                    If ((Display_ProduktTyp = 0 Or Display_ProduktTyp = 16 Or Display_ProduktTyp = 32) And _
                        (Display_Motornummer(Motor + 2) = MTP_KAFFEE1 Or _
                        (Display_Motornummer(Motor + 2) = MTP_KAFFEE2 And MachTyp = MACHTYPE_DEF.MT_HPE))) And MachTyp <> MACHTYPE_DEF.MT_CFS And MachTyp <> MACHTYPE_DEF.MT_CFT Then
                        DrehzahlProdukt.Visible = False
                        ' A WV_DUMMY product slot hides fraProdukt and clears boolIsProdukt before
                        ' the flag is applied to the extra frames.
                        If Display_Motornummer(Motor + 2) <> WV_DUMMY Then
                            fraProdukt.Visible = True
                        Else
                            fraProdukt.Visible = False
                            boolIsProdukt = False
                        End If

                        fraExtra.Visible = boolIsProdukt
                        fraExtraLaufzeit1.Visible = boolIsProdukt
                        DrehzahlExtra1.Visible = Not (boolIsProdukt)
                        If boolExtraNeu Then
                            fraExtraLaufzeit2.Visible = boolIsProdukt
                            DrehzahlExtra2.Visible = Not (boolIsProdukt)
                        Else
                            fraExtraLaufzeit2.Visible = Not (boolIsProdukt)
                            DrehzahlExtra2.Visible = Not (boolIsProdukt)
                        End If
                    Else
                        ' All other groups show the product torque, hide both extra runtimes and
                        ' show the first extra torque. The second extra torque is shown only with
                        ' boolExtraNeu.
                        DrehzahlProdukt.Visible = True
                        If Display_Motornummer(Motor + 2) <> WV_DUMMY Then
                            fraProdukt.Visible = True
                        Else
                            fraProdukt.Visible = False
                            boolIsProdukt = False
                        End If

                        fraExtra.Visible = boolIsProdukt

                        fraExtraLaufzeit1.Visible = False
                        fraExtraLaufzeit2.Visible = False
                        DrehzahlExtra1.Visible = True

                        If boolExtraNeu Then
                            DrehzahlExtra2.Visible = True
                        Else
                            DrehzahlExtra2.Visible = False
                        End If

                    End If

                    ' Counts how many of the three slots hold WV_DUMMY and hides the frames of
                    ' each dummy slot, even where earlier steps made them visible. fraExtra is
                    ' then set again from boolIsProdukt, which a dummy product has already
                    ' cleared.
                    Dim AnzDummyMotoren As Integer = 0
                    If Display_Motornummer(Motor) = WV_DUMMY Then
                        fraMixer.Visible = False
                        AnzDummyMotoren = AnzDummyMotoren + 1
                    End If
                    If Display_Motornummer(Motor + 1) = WV_DUMMY Then
                        fraVentil.Visible = False
                        fraFrischbrüher.Visible = False
                        fraExtrasAllgemein.Visible = False
                        AnzDummyMotoren = AnzDummyMotoren + 1
                    End If
                    If Display_Motornummer(Motor + 2) = WV_DUMMY Then
                        fraProdukt.Visible = False
                        boolIsProdukt = False
                        AnzDummyMotoren = AnzDummyMotoren + 1
                    End If
                    fraExtra.Visible = boolIsProdukt

                    ' When all three slots are dummies, the remaining frames are hidden and the
                    ' method returns at once. The captions, values and checkboxes below are then
                    ' not loaded for this group.
                    If AnzDummyMotoren = 3 Then
                        fraMokka.Visible = False
                        fraAllgemeinExtras.Visible = False
                        fraExtrasAllgemein.Visible = False

                        fraDruckwert1.Visible = False
                        fraDruckwert2.Visible = False
                        fraDruckwert3.Visible = False
                        lbSeqIndex.Visible = False
                        cbSeqIndex.Visible = False
                        'hierdurch wird verhindert, daß Mokka zugeordnet werden kann
                        Exit Sub
                    End If

                    ' The product amount is made editable only when two-point calibration is
                    ' active both globally and for the product slot. Otherwise its Enabled state
                    ' stays as it was.
                    If boolZweipunktKalib And Display_ZweipunktKalib(Motor + 2) Then
                        dupProduktmotormenge.Enabled = True
                    End If
                Else
                    ' In expert mode, the fresh-brewer frame is shown only on CFS and CFT, and all
                    ' five torque maxima become 255. The product type menu is attached here, and
                    ' the non-expert path removes it.
                    If MachTyp = MACHTYPE_DEF.MT_CFS Or MachTyp = MACHTYPE_DEF.MT_CFT Then
                        fraFrischbrüher.Visible = True
                    ElseIf MachTyp = MACHTYPE_DEF.MT_HPE Then
                        fraFrischbrüher.Visible = False
                    Else
                        fraFrischbrüher.Visible = False
                    End If

                    DrehzahlMixer.Maximum = 255
                    DrehzahlVentil.Maximum = 255
                    DrehzahlProdukt.Maximum = 255
                    DrehzahlExtra1.Maximum = 255
                    DrehzahlExtra2.Maximum = 255

                    lblProdukttyp.ContextMenuStrip = conProdukttyp
                End If

                ' Rebuilds each caption as its text before "(", then "(", ErsatzmotorNames(slot,
                ' 0), "):" and ErsatzmotorNames(slot, 1). For example, the prefix "Mixer " with
                ' the names "A" and "B" gives "Mixer (A):B". Each caption must contain "(" at this
                ' point, or Substring throws and control passes to the Catch. fraExtra takes the
                ' names of the product slot Motor + 2, the same as fraProdukt.
                MDIGIT = fraMixer.Text.Substring(0, fraMixer.Text.IndexOf("("))
                fraMixer.Text = MDIGIT & "(" & ErsatzmotorNames(Motor, 0) & "):" & ErsatzmotorNames(Motor, 1)
                MDIGIT = fraVentil.Text.Substring(0, fraVentil.Text.IndexOf("("))
                fraVentil.Text = MDIGIT & "(" & ErsatzmotorNames(Motor + 1, 0) & "):" & ErsatzmotorNames(Motor + 1, 1)
                MDIGIT = fraProdukt.Text.Substring(0, fraProdukt.Text.IndexOf("("))
                fraProdukt.Text = MDIGIT & "(" & ErsatzmotorNames(Motor + 2, 0) & "):" & ErsatzmotorNames(Motor + 2, 1)
                MDIGIT = fraExtra.Text.Substring(0, fraExtra.Text.IndexOf("("))
                fraExtra.Text = MDIGIT & "(" & ErsatzmotorNames(Motor + 2, 0) & "):" & ErsatzmotorNames(Motor + 2, 1)
                ' Times are stored in tenths, so a stored 25 is shown as 2.5. The mixer wait time
                ' is written both as Text and as Value.
                dupMixermotorwartezeit.Text = String.Format("{0}", Display_Wartezeit(Motor) / 10)
                dupMixermotorwartezeit.Value = CDec(Display_Wartezeit(Motor) / 10)

                dupMixermotorlaufzeit.Value = CDec(Display_Laufzeit(Motor) / 10)

                ' In non-expert mode, the mixer limit comes from ReadIniFile with section
                ' "Sielector" and key "MaxMixerDrehzahl". On the listed machines with product
                ' types 0, 16 or 32, the groups at Motor 0 and 3 use 100 instead. Valve and
                ' product use 100. A stored speed above its limit raises Maximum to that speed, so
                ' Maximum never ends below Value: with limit 100 and a stored 130, Maximum becomes
                ' 130.
                If Not ModusExpert Then
                    MixerdrehzahlEnde = ReadIniFile("Sielector", "MaxMixerDrehzahl")
                    If (Display_ProduktTyp = 0 Or Display_ProduktTyp = 16 Or Display_ProduktTyp = 32) And _
                        (MachTyp = MACHTYPE_DEF.MT_CVS Or MachTyp = MACHTYPE_DEF.MT_CVS_TS01 Or _
                        MachTyp = MACHTYPE_DEF.MT_CVT Or MachTyp = MACHTYPE_DEF.MT_CVT_KP Or _
                        MachTyp = MACHTYPE_DEF.MT_HBU Or MachTyp = MACHTYPE_DEF.MT_HPE) Then
                        If Motor = 0 Or Motor = 3 Then
                            MixerdrehzahlEnde = 100
                        End If
                    End If
                    If Display_Drehzahl(Motor) <= MixerdrehzahlEnde Then
                        DrehzahlMixer.Maximum = MixerdrehzahlEnde
                        DrehzahlMixer.Value = Display_Drehzahl(Motor)
                    Else
                        DrehzahlMixer.Maximum = Display_Drehzahl(Motor)
                        DrehzahlMixer.Value = Display_Drehzahl(Motor)
                    End If
                    If Display_Drehzahl(Motor + 1) <= 100 Then
                        DrehzahlVentil.Maximum = 100
                        DrehzahlVentil.Value = Display_Drehzahl(Motor + 1)
                    Else
                        DrehzahlVentil.Maximum = Display_Drehzahl(Motor + 1)
                        DrehzahlVentil.Value = Display_Drehzahl(Motor + 1)
                    End If
                    If Display_Drehzahl(Motor + 2) <= 100 Then
                        DrehzahlProdukt.Maximum = 100
                        DrehzahlProdukt.Value = Display_Drehzahl(Motor + 2)
                    Else
                        DrehzahlProdukt.Maximum = Display_Drehzahl(Motor + 2)
                        DrehzahlProdukt.Value = Display_Drehzahl(Motor + 2)
                    End If

                    ' The two extra torque controls share the product torque maximum set just
                    ' above.
                    DrehzahlExtra1.Maximum = DrehzahlProdukt.Maximum
                    DrehzahlExtra2.Maximum = DrehzahlProdukt.Maximum

                    lblProdukttyp.ContextMenuStrip = Nothing
                End If

                ' The valve wait time and runtime texts are always written; the runtime Value is
                ' set only under the condition below.
                dupVentilwartezeit.Text = CStr(Display_Wartezeit(Motor + 1) / 10)
                dupVentillaufzeit.Text = CStr(Display_Laufzeit(Motor + 1) / 10)
                ' Value is set only when the group is not a coffee type with an MTP_KAFFEE1
                ' product, and the machine is neither CVT, CVT_KP nor HBU; HPE passes. For
                ' example, a CVT with product type 0 and KAFFEE1 gets only the text.
                If ((Display_ProduktTyp <> 0 And Display_ProduktTyp <> 16 And Display_ProduktTyp <> 32) Or Display_Motornummer(Motor + 2) <> MTP_KAFFEE1) And _
                    (Not (MachTyp = MACHTYPE_DEF.MT_CVT Or MachTyp = MACHTYPE_DEF.MT_CVT_KP Or MachTyp = MACHTYPE_DEF.MT_HBU) Or MachTyp = MACHTYPE_DEF.MT_HPE) Then
                    dupVentillaufzeit.Value = CDec(Display_Laufzeit(Motor + 1) / 10)
                End If

                ' On CFS and CFT with product types 0, 16 or 32, the brewer times are read from
                ' fixed slots whatever Motor is. Prebrew comes from runtime slot 1, blow-out from
                ' runtime slot 4 and brew time from wait time slot 3, all in tenths.
                If Display_ProduktTyp = 0 Or Display_ProduktTyp = 16 Or Display_ProduktTyp = 32 Then
                    If MachTyp = MACHTYPE_DEF.MT_CFS Or MachTyp = MACHTYPE_DEF.MT_CFT Then
                        dupVentillaufzeit.Value = CDec(Display_Laufzeit(Motor + 1) / 10)
                        dupVorbrühzeit.Value = CDec(Display_Laufzeit(1) / 10)
                        dupNachblasen.Value = CDec(Display_Laufzeit(4) / 10)
                        dupBrühzeit.Value = CDec(Display_Wartezeit(3) / 10)
                    End If
                End If
                ' For a KAFFEE1 product on CFS or CFT, the stored amount of slot 1 is reset to 0
                ' and written back as the three-digit string "000". If the stored prerinse water
                ' amount is 0, calc_dupVordosierlaufzeit is called only for Motor 0, and
                ' Display_Vordosierwassermenge is then written in the same three-digit form. A
                ' non-zero amount goes straight into the valve amount field.
                If (Display_Motornummer(Motor + 2) = MTP_KAFFEE1 And (MachTyp = MACHTYPE_DEF.MT_CFS Or MachTyp = MACHTYPE_DEF.MT_CFT)) Then
                    Display_Mengenwert(1) = 0
                    Mengenwert(1).m_strValue = String.Format("{0:000}", Display_Mengenwert(1))
                    dupVordosierlaufzeit.Value = CDec(Display_Vordosierlaufzeit / 10)
                    If Display_Vordosierwassermenge = 0 Then
                        If Motor = 0 Then calc_dupVordosierlaufzeit()
                        Vordosierwassermenge.m_strValue = String.Format("{0:000}", Display_Vordosierwassermenge)
                    Else
                        dupVentilMenge.Value = CDec(Display_Vordosierwassermenge)
                    End If
                End If

                ' A stored valve amount of 0 means the amount must be derived. On CVT, CVT_KP, HBU
                ' and HPE it is twice the stored runtime, so runtime 40 gives 80, or 0 under the
                ' whitener lock. For product type 1 on other machines, Kalibrierrechnung computes
                ' it from the motor in slot 1, the valve motor, its speed and the runtime divided
                ' by 10. Product types not listed here leave the field unchanged.
                If Display_Mengenwert(Motor + 1) = 0 Then
                    If Display_ProduktTyp = 1 Then
                        If MachTyp = MACHTYPE_DEF.MT_CVT Or MachTyp = MACHTYPE_DEF.MT_CVT_KP Or _
                                            MachTyp = MACHTYPE_DEF.MT_HBU Or MachTyp = MACHTYPE_DEF.MT_HPE Then
                            If Display_Zuwahlerlaubnis And HGF_ADDFRISCH _
                                And Display_Motornummer(Motor + 1) = WV_WEISSER Then
                                dupVentilMenge.Value = 0
                            Else
                                dupVentilMenge.Value = CDec(Display_Laufzeit(Motor + 1) * 2)
                            End If
                        Else
                            dupVentilMenge.Value = CDec(Kalibrierrechnung(Display_Motornummer(1), _
                                                                    Display_Motornummer(Motor + 1), _
                                                                    Display_Drehzahl(Motor + 1), _
                                                                    Display_Laufzeit(Motor + 1) / 10))
                        End If
                    ElseIf Display_ProduktTyp = 0 Or Display_ProduktTyp = 16 Or Display_ProduktTyp = 32 Then
                        If MachTyp = MACHTYPE_DEF.MT_CVT Or MachTyp = MACHTYPE_DEF.MT_CVT_KP Or _
                                            MachTyp = MACHTYPE_DEF.MT_HBU Or MachTyp = MACHTYPE_DEF.MT_HPE Then
                            If Display_Zuwahlerlaubnis And HGF_ADDFRISCH _
                                       And Display_Motornummer(Motor + 1) = WV_WEISSER Then
                                dupVentilMenge.Value = 0
                            Else
                                dupVentilMenge.Value = CDec(Display_Laufzeit(Motor + 1) * 2)
                            End If

                        ElseIf MachTyp = MACHTYPE_DEF.MT_CVS Or MachTyp = MACHTYPE_DEF.MT_CVS_TS01 Then

                            ' On CVS, a KAFFEE1 product or the group at Motor 3 uses the doubled
                            ' runtime. Other groups are computed only when their product slot is
                            ' not WV_DUMMY; otherwise the field keeps its previous value.
                            If Display_Motornummer(Motor + 2) = MTP_KAFFEE1 Then
                                dupVentilMenge.Value = CDec(Display_Laufzeit(Motor + 1) * 2)
                            Else
                                If Motor = 3 Then
                                    dupVentilMenge.Value = CDec(Display_Laufzeit(Motor + 1) * 2)
                                Else
                                    If Motor <> 3 And Display_Motornummer(Motor + 2) <> WV_DUMMY Then

                                        dupVentilMenge.Value = CDec(Kalibrierrechnung(Display_Motornummer(1), _
                                                                            Display_Motornummer(Motor + 1), _
                                                                            Display_Drehzahl(Motor + 1), _
                                                                            Display_Laufzeit(Motor + 1) / 10))
                                    End If
                                End If
                            End If
                        ElseIf MachTyp = MACHTYPE_DEF.MT_CFS Or MachTyp = MACHTYPE_DEF.MT_CFT Then

                            ' On CFS and CFT, a Motor equal to WASSER2INDEX, WASSER3INDEX or
                            ' WASSER4INDEX is computed. Otherwise Motor 6 gets 0, and any other
                            ' group keeps the previous field value.
                            If Motor = WASSER2INDEX Or Motor = WASSER4INDEX Then
                                dupVentilMenge.Value = CDec(Kalibrierrechnung(Display_Motornummer(1), _
                                                                    Display_Motornummer(Motor + 1), _
                                                                    Display_Drehzahl(Motor + 1), _
                                                                    Display_Laufzeit(Motor + 1) / 10))

                            Else
                                If Motor = WASSER3INDEX Then
                                    dupVentilMenge.Value = CDec(Kalibrierrechnung(Display_Motornummer(1), _
                                                                        Display_Motornummer(Motor + 1), _
                                                                        Display_Drehzahl(Motor + 1), _
                                                                        Display_Laufzeit(Motor + 1) / 10))

                                ElseIf Motor = 6 Then
                                    dupVentilMenge.Value = 0
                                End If
                            End If
                        End If
                    ElseIf Display_ProduktTyp = 2 Then
                        ' Product type 2 uses Kalibrierrechnung_cool, which takes no valve motor
                        ' number.
                        dupVentilMenge.Value = CDec(Kalibrierrechnung_cool(Display_Motornummer(1), _
                                                                        Display_Drehzahl(Motor + 1), _
                                                                       Display_Laufzeit(Motor + 1) / 10))
                    End If
                Else
                    ' A non-zero stored amount is shown as stored, without division by 10.
                    dupVentilMenge.Value = CDec(Display_Mengenwert(Motor + 1)) 'Millilitermenge zuweisen
                End If

                ' Product wait time, runtime and amount are stored in tenths, so an amount of 125
                ' becomes 12.5.
                dupProduktmotorwartezeit.Value = CDec(Display_Wartezeit(Motor + 2) / 10)
                dupProduktmotorlaufzeit.Value = CDec(Display_Laufzeit(Motor + 2) / 10)
                dupProduktmotormenge.Value = CDec(Display_Mengenwert(Motor + 2) / 10) ' Millilitermenge zuweisen

                ' Integer division gives the group number: Motor 0, 3 and 6 give 0, 1 and 2.
                MINDEX = Motor \ 3

                ' Coffee groups outside CFS and CFT show the group's extra times in tenths. All
                ' other groups load the same stored values unscaled into the extra torque
                ' controls.
                If (Display_ProduktTyp = 0 Or Display_ProduktTyp = 16 Or Display_ProduktTyp = 32) And _
                    (Display_Motornummer(Motor + 2) = MTP_KAFFEE1 Or Display_Motornummer(Motor + 2) = MTP_KAFFEE2) And _
                    MachTyp <> MACHTYPE_DEF.MT_CFS And MachTyp <> MACHTYPE_DEF.MT_CFT Then
                    dupExtraProduktZeit.Value = CDec(Display_Extrazeit(MINDEX) / 10)

                    dupExtraProduktZeit2.Value = CDec(Display_Extra2Zeit(MINDEX) / 10)

                Else
                    DrehzahlExtra1.Value = Display_Extrazeit(MINDEX)

                    DrehzahlExtra2.Value = Display_Extra2Zeit(MINDEX)

                End If

                ' From here on, MINDEX holds the group's permission bits: 1 for extra time, 2 for
                ' mokka, 4 for double press and 8 for the cleaning splash.
                MINDEX = Display_Extrazeiterlaubt(MINDEX)

                If (MINDEX And 1) <> 0 Then
                    chkZeit.Checked = True
                Else
                    chkZeit.Checked = False
                End If

                ' Bit 4 ticks double press only when its checkbox is visible, but a clear bit
                ' unchecks it in every case.
                If (MINDEX And 4) <> 0 Then
                    If chkDoublePress.Visible Then
                        chkDoublePress.Checked = True
                    End If
                Else
                    chkDoublePress.Checked = False
                End If

                ' Bit 8 ticks the cleaning splash checkbox whether or not it is visible.
                If (MINDEX And 8) <> 0 Then
                    If chkReinigungsspritzer.Visible Then
                        chkReinigungsspritzer.Checked = True
                    End If
                    chkReinigungsspritzer.Checked = True
                Else
                    chkReinigungsspritzer.Checked = False
                End If


                If (MINDEX And 2) <> 0 Then
                    chkMokkaerlauben.Checked = True
                Else
                    chkMokkaerlauben.Checked = False
                End If
                ' The three reduction options can only be chosen while mokka is allowed.
                optReduzierwert1.Enabled = chkMokkaerlauben.Checked
                optReduzierwert2.Enabled = chkMokkaerlauben.Checked
                optReduzierwert3.Enabled = chkMokkaerlauben.Checked

                ' A Display_Wasserreduzierwert of 1 to 3 selects the matching option and loads its
                ' mokka value into DrehzahlMokka. Any other value clears all three options and
                ' leaves DrehzahlMokka as it was.
                Select Case Display_Wasserreduzierwert
                    Case 1
                        optReduzierwert1.Checked = True
                        DrehzahlMokka.Value = Display_Wasserwertmokka1
                    Case 2
                        optReduzierwert2.Checked = True
                        DrehzahlMokka.Value = Display_Wasserwertmokka2
                    Case 3
                        optReduzierwert3.Checked = True
                        DrehzahlMokka.Value = Display_Wasserwertmokka3
                    Case Else
                        optReduzierwert1.Checked = False
                        optReduzierwert2.Checked = False
                        optReduzierwert3.Checked = False
                End Select

                ' The position is used as a 1-based index: position p reads KalXMenge_Produkt(p -
                ' 1). A position of 0, or one beyond the array, skips the limit update.
                Dim motorposition As Integer = Get_MotorPosition(Display_Motornummer(Motor + 2))

                If motorposition > 0 And motorposition <= KalXMenge_Produkt.Length Then
                    Dim kalibPunkt As Integer = 0
                    If Not IsNothing(KalXMenge_Produkt(motorposition - 1)) Then kalibPunkt = CInt(KalXMenge_Produkt(motorposition - 1).m_strValue)
                    ' A non-zero two-point calibration point lets both extra amounts go up to 10
                    ' above the product amount maximum. Otherwise the maximum is 10000 times the
                    ' product slot's calibration factor, rounded to one decimal, so a factor of
                    ' 0.0125 gives 125.0.
                    If boolZweipunktKalib And kalibPunkt <> 0 Then
                        dupExtraProduktMenge.Minimum = 0
                        dupExtraProduktMenge.Maximum = dupProduktmotormenge.Maximum + 10
                        dupExtraProduktMenge2.Minimum = 0
                        dupExtraProduktMenge2.Maximum = dupProduktmotormenge.Maximum + 10
                    Else
                        dupExtraProduktMenge.Minimum = 0
                        dupExtraProduktMenge.Maximum = Math.Round(10000 * Display_Kalibrierfaktor(Motor + 2), 1)
                        dupExtraProduktMenge2.Minimum = 0
                        dupExtraProduktMenge2.Maximum = Math.Round(10000 * Display_Kalibrierfaktor(Motor + 2), 1)
                    End If
                End If

                ' Extra amounts are loaded only when the product slot has a calibration factor or
                ' two-point calibration. The per-slot value in Display_ExtraMenge1 or
                ' Display_ExtraMenge2 at Motor + 2 is preferred. When it is Nothing, the per-group
                ' value at Motor \ 3 is used. Both are in tenths.
                If Display_Kalibrierfaktor(Motor + 2) <> 0 Or Display_ZweipunktKalib(Motor + 2) Then
                    If IsNothing(Display_ExtraMenge1(Motor + 2)) Then
                        dupExtraProduktMenge.Value = CDec(Display_ExtraProduktmenge(Motor \ 3) / 10)
                    Else
                        dupExtraProduktMenge.Value = CDec(Display_ExtraMenge1(Motor + 2) / 10)
                    End If
                    If IsNothing(Display_ExtraMenge2(Motor + 2)) Then
                        dupExtraProduktMenge2.Value = CDec(Display_ExtraProduktmenge2(Motor \ 3) / 10)
                    Else
                        dupExtraProduktMenge2.Value = CDec(Display_ExtraMenge2(Motor + 2) / 10)
                    End If
                Else
                    dupExtraProduktMenge.Value = 0
                    dupExtraProduktMenge2.Value = 0
                End If

                ' The swing arm wait time is shown without scaling.
                dupSchwenkarmwartezeit.Value = CDec(Display_Schwenkarmwartezeit)
                ' On CFS and CFT with product types 0, 16 or 32, the cleaning splash option is
                ' shown and set again from bit 8; everywhere else it is hidden.
                If (MachTyp = MACHTYPE_DEF.MT_CFS Or MachTyp = MACHTYPE_DEF.MT_CFT) And _
                 (Display_ProduktTyp = 0 Or Display_ProduktTyp = 16 Or Display_ProduktTyp = 32) Then

                    fraAllgemeinExtras.Visible = True
                    chkReinigungsspritzer.Visible = True
                    If (MINDEX And 8) <> 0 Then
                        chkReinigungsspritzer.Checked = True
                    Else
                        chkReinigungsspritzer.Checked = False
                    End If
                Else
                    chkReinigungsspritzer.Visible = False
                End If

                'Beschriftungsrahmen "Allgemeine Extras" nur zeigen, wenn eine der Checkboxen sichtbar ist
                If chkReinigungsspritzer.Visible = False And chkDoublePress.Visible = False Then
                    fraAllgemeinExtras.Visible = False
                Else
                    fraAllgemeinExtras.Visible = True
                End If

                ' The three pressure values are loaded only when the first pressure frame is
                ' visible; the three frames are shown and hidden together above.
                If fraDruckwert1.Visible Then
                    dupDruckwert1.Value = CDec(Display_Druckwert(0))
                    dupDruckwert2.Value = CDec(Display_Druckwert(1))
                    dupDruckwert3.Value = CDec(Display_Druckwert(2))
                End If

                ' The sequence index is offered on CVT and HBU only for product type 1 with a real
                ' valve motor. On CVT_KP and HPE it is offered for any real valve motor except in
                ' the group at Motor 3. On all other machines it is hidden.
                If MachTyp = MACHTYPE_DEF.MT_CVT Or MachTyp = MACHTYPE_DEF.MT_HBU Then
                    If Display_ProduktTyp = 1 Then
                        If Display_Motornummer(Motor + 1) <> WV_DUMMY Then
                            lbSeqIndex.Visible = True
                            cbSeqIndex.Visible = True
                        Else
                            lbSeqIndex.Visible = False
                            cbSeqIndex.Visible = False
                        End If
                    Else
                        lbSeqIndex.Visible = False
                        cbSeqIndex.Visible = False
                    End If
                ElseIf MachTyp = MACHTYPE_DEF.MT_CVT_KP Or MachTyp = MACHTYPE_DEF.MT_HPE Then
                    If Display_Motornummer(Motor + 1) <> WV_DUMMY And Motor <> 3 Then
                        lbSeqIndex.Visible = True
                        cbSeqIndex.Visible = True
                    Else
                        lbSeqIndex.Visible = False
                        cbSeqIndex.Visible = False
                    End If
                Else
                    lbSeqIndex.Visible = False
                    cbSeqIndex.Visible = False
                End If

                ' The plausibility check runs only outside expert mode, after all values are
                ' loaded, and receives the current mouse button flag and Motor.
                If Not ModusExpert Then
                    Plausibilitätsprüfung(Gadget_Mousebuttondownflag, Motor)
                End If
                ' Selects the group's stored sequence index. An index outside the combo box items,
                ' other than -1, raises an exception, and control passes to the Catch.
                cbSeqIndex.SelectedIndex = Display_SeqIndex(Motor \ 3)


                ' Vorspülung
                If ((MachTyp = MACHTYPE_DEF.MT_CVS _
                     Or MachTyp = MACHTYPE_DEF.MT_CVS_TS01) _
                   And (Display_ProduktTyp = 0 _
                     Or Display_ProduktTyp = 16 _
                     Or Display_ProduktTyp = 32)) Then
                    ' Prerinse flags: on CVS and CVS_TS01 with product types 0, 16 or 32, the
                    ' group at Motor 0 reads bit 1 of Display_Spezialflag and every other group
                    ' reads bit 2. All other cases read bit 1.
                    If Motor = 0 Then
                        chkVorspuelen.Checked = (Display_Spezialflag And 1) <> 0
                    Else
                        chkVorspuelen.Checked = (Display_Spezialflag And 2) <> 0
                    End If
                Else
                    ' alle anderen Maschinen kennen nur einen DosierMotor
                    chkVorspuelen.Checked = (Display_Spezialflag And 1) <> 0
                End If

                If MachTyp = MACHTYPE_DEF.MT_HPE Then
                    ' Bit 16 of the same flag word holds the HPE coupling.
                    chkKopplung.Checked = (Display_Spezialflag And 16) <> 0
                End If


            Else
                ' Without a group, the swing arm wait time is still loaded when Produktnummer is
                ' not -1.
                If Produktnummer <> -1 Then

                    dupSchwenkarmwartezeit.Value = CDec(Display_Schwenkarmwartezeit)
                End If

                ' Hides every group frame and clears the preselection permission, so only controls
                ' outside these frames remain visible.
                chkDoublePress.Visible = False
                chkReinigungsspritzer.Visible = False
                fraAllgemeinExtras.Visible = False
                fraDruckwert1.Visible = False
                fraDruckwert2.Visible = False
                fraDruckwert3.Visible = False
                fraMixer.Visible = False
                fraVentil.Visible = False
                fraProdukt.Visible = False
                fraExtra.Visible = False
                fraMokka.Visible = False
                fraExtrasAllgemein.Visible = False
                fraFrischbrüher.Visible = False
                fraZuwahl.Visible = False
                clbZuwahlen.Visible = False
                chkZuwahlerlaubnis.Checked = False
            End If
        Catch ex As Exception
            ' Any exception from the steps above is reported as a fatal message with its text and
            ' stack trace, and the method then returns. Controls updated before the failure keep
            ' their new state.
            Fehler.Meldung(Fehler.Art.Fatal, "", ex.Message, ex.StackTrace)
        End Try
    End Sub
End Class
