' Pushes the stored status of each drink selection into the on-screen setting controls, and builds
' a text record of the machine settings and slot assignments. EinstellungenWahlen picks a control
' family from boolMitTouch, MachTyp and WahlTyp. It reads WahlStatus, directly or through
' NewWahlindex, and sets each control's EvaState, CheckState and tooltip number. GetDataString
' needs no call order: it reads m_IData, the price and display arrays and Schachtzuordnung, and
' returns one header line plus one line per recognised slot, all ending in vbLf. Both methods
' catch their own exceptions and show them through FehlerMeldung.
Partial Public Class ZuordnungHG
    Inherits System.Windows.Forms.UserControl

#Region "Wahlübersicht"
    ''' <summary>
    ''' Copies EvaState to every setting control and turns each four-character WahlStatus code into
    ''' a CheckState: "0000"→0, "1000"→1, "0010"→2, "0001"→3. Any other code leaves that control's
    ''' CheckState unchanged.
    ''' </summary>
    Private Sub EinstellungenWahlen()
        Try
            ' While boolDrucken is True nothing is updated at all.
            If boolDrucken = False Then
                ' The touch layout has three panels, and all three are handled here. Without
                ' touch, only one machine type's layout is handled, chosen by MachTyp.
                If boolMitTouch = True Then
                    For Each Ctrl As Control In Anwahl_Touch1.pnlWahlen.Controls
                        If TypeOf Ctrl Is AnwahlTouch Then
                            Dim Wahl As AnwahlTouch
                            Dim intTabIndex As Integer

                            Wahl = CType(Ctrl, AnwahlTouch)
                            intTabIndex = Wahl.TabIndex
                            Wahl.Wahleinstellung1.EvaState = EvaState
                            ' In the Wahlen panel the TabIndex is mapped through NewWahlindex
                            ' before WahlStatus is read. The Zuwahlen and Espresso panels below
                            ' index WahlStatus with the raw TabIndex.
                            If WahlStatus(NewWahlindex(intTabIndex)) = "0000" Then
                                Wahl.Wahleinstellung1.CheckState = 0
                            ElseIf WahlStatus(NewWahlindex(intTabIndex)) = "1000" Then
                                Wahl.Wahleinstellung1.CheckState = 1
                            ElseIf WahlStatus(NewWahlindex(intTabIndex)) = "0010" Then
                                Wahl.Wahleinstellung1.CheckState = 2
                            ElseIf WahlStatus(NewWahlindex(intTabIndex)) = "0001" Then
                                Wahl.Wahleinstellung1.CheckState = 3
                            End If
                            ' The tooltip number is one-based, so TabIndex 0 shows as 1.
                            Wahl.Wahleinstellung1.SetToolTip(intTabIndex + 1)
                        End If
                    Next

                    ' Same mapping as above, but WahlStatus is indexed by TabIndex directly.
                    For Each Ctrl As Control In Anwahl_Touch1.pnlZuwahlen.Controls
                        If TypeOf Ctrl Is AnwahlTouch Then
                            Dim Wahl As AnwahlTouch
                            Dim intTabIndex As Integer

                            Wahl = CType(Ctrl, AnwahlTouch)
                            intTabIndex = Wahl.TabIndex
                            Wahl.Wahleinstellung1.EvaState = EvaState
                            If WahlStatus(intTabIndex) = "0000" Then
                                Wahl.Wahleinstellung1.CheckState = 0
                            ElseIf WahlStatus(intTabIndex) = "1000" Then
                                Wahl.Wahleinstellung1.CheckState = 1
                            ElseIf WahlStatus(intTabIndex) = "0010" Then
                                Wahl.Wahleinstellung1.CheckState = 2
                            ElseIf WahlStatus(intTabIndex) = "0001" Then
                                Wahl.Wahleinstellung1.CheckState = 3
                            End If
                            Wahl.Wahleinstellung1.SetToolTip(intTabIndex + 1)
                        End If
                    Next
                    ' Espresso controls also use the raw TabIndex as the WahlStatus index.
                    For Each Ctrl As Control In Anwahl_Touch1.pnlEspresso.Controls
                        If TypeOf Ctrl Is AnwahlTouch Then
                            Dim Wahl As AnwahlTouch
                            Dim intTabIndex As Integer

                            Wahl = CType(Ctrl, AnwahlTouch)
                            intTabIndex = Wahl.TabIndex
                            Wahl.Wahleinstellung1.EvaState = EvaState
                            If WahlStatus(intTabIndex) = "0000" Then
                                Wahl.Wahleinstellung1.CheckState = 0
                            ElseIf WahlStatus(intTabIndex) = "1000" Then
                                Wahl.Wahleinstellung1.CheckState = 1
                            ElseIf WahlStatus(intTabIndex) = "0010" Then
                                Wahl.Wahleinstellung1.CheckState = 2
                            ElseIf WahlStatus(intTabIndex) = "0001" Then
                                Wahl.Wahleinstellung1.CheckState = 3
                            End If
                            Wahl.Wahleinstellung1.SetToolTip(intTabIndex + 1)
                        End If
                    Next
                Else
                    ' Non-touch layouts: only HPE, SiCu and CIS/CVS are handled, and any other
                    ' MachTyp leaves the controls untouched.
                    If MachTyp = MACHTYPE_DEF.MT_HPE Then
                        For Each Ctrl As Control In pnlEinstellungen.Controls
                            If TypeOf Ctrl Is Wahleinstellung Then
                                Dim Wahl As Wahleinstellung
                                Dim intTabIndex As Integer

                                Wahl = CType(Ctrl, Wahleinstellung)
                                Wahl.EvaState = EvaState
                                ' Here TabIndex is one-based, so subtracting 1 gives the
                                ' zero-based index for NewWahlindex. The tooltip below uses
                                ' TabIndex, which equals intTabIndex + 1 as in the other branches.
                                intTabIndex = Wahl.TabIndex - 1
                                If WahlStatus(NewWahlindex(intTabIndex)) = "0000" Then
                                    Wahl.CheckState = 0
                                ElseIf WahlStatus(NewWahlindex(intTabIndex)) = "1000" Then
                                    Wahl.CheckState = 1
                                ElseIf WahlStatus(NewWahlindex(intTabIndex)) = "0010" Then
                                    Wahl.CheckState = 2
                                ElseIf WahlStatus(NewWahlindex(intTabIndex)) = "0001" Then
                                    Wahl.CheckState = 3
                                End If
                                Wahl.SetToolTip(Wahl.TabIndex)
                            End If
                        Next
                    ElseIf MachTyp = MACHTYPE_DEF.MT_SiCu Then
                        For Each Ctrl As Control In Anwahl_SielCup1.pnlWahl.Controls
                            If TypeOf Ctrl Is Wahl_SielCup Then
                                Dim Wahl As Wahl_SielCup
                                Dim intTabIndex As Integer

                                Wahl = CType(Ctrl, Wahl_SielCup)
                                Wahl.Wahleinstellung1.EvaState = EvaState
                                ' SiCu also converts the one-based TabIndex to zero-based, but
                                ' reads WahlStatus without NewWahlindex.
                                intTabIndex = Wahl.TabIndex - 1
                                If WahlStatus(intTabIndex) = "0000" Then
                                    Wahl.Wahleinstellung1.CheckState = 0
                                ElseIf WahlStatus(intTabIndex) = "1000" Then
                                    Wahl.Wahleinstellung1.CheckState = 1
                                ElseIf WahlStatus(intTabIndex) = "0010" Then
                                    Wahl.Wahleinstellung1.CheckState = 2
                                ElseIf WahlStatus(intTabIndex) = "0001" Then
                                    Wahl.Wahleinstellung1.CheckState = 3
                                End If
                                Wahl.Wahleinstellung1.SetToolTip(intTabIndex + 1)
                            End If
                        Next
                    ElseIf MachTyp = MACHTYPE_DEF.MT_CIS Or MachTyp = MACHTYPE_DEF.MT_CVS Then
                        ' Only the 32-selection type is updated for CIS/CVS. Any other WahlTyp
                        ' leaves these controls as they were.
                        If WahlTyp = Wahl_Typen.Wahl_32 Then
                            For Each Ctrl As Control In Anwahl_Sigusto32_1.pnlWahl.Controls
                                If TypeOf Ctrl Is Wahl_Sigusto32 Then
                                    Dim Wahl As Wahl_Sigusto32
                                    Dim intTabIndex As Integer

                                    Wahl = CType(Ctrl, Wahl_Sigusto32)
                                    Wahl.WahleinstellungA.EvaState = EvaState
                                    Wahl.WahleinstellungB.EvaState = EvaState
                                    ' Each Wahl_Sigusto32 holds two settings. A uses index
                                    ' TabIndex-1 and B uses the next index. For example, TabIndex
                                    ' 3 gives A index 2 and B index 3, with tooltips 3 and 4.
                                    intTabIndex = Wahl.TabIndex - 1
                                    If WahlStatus(NewWahlindex(intTabIndex)) = "0000" Then
                                        Wahl.WahleinstellungA.CheckState = 0
                                    ElseIf WahlStatus(NewWahlindex(intTabIndex)) = "1000" Then
                                        Wahl.WahleinstellungA.CheckState = 1
                                    ElseIf WahlStatus(NewWahlindex(intTabIndex)) = "0010" Then
                                        Wahl.WahleinstellungA.CheckState = 2
                                    ElseIf WahlStatus(NewWahlindex(intTabIndex)) = "0001" Then
                                        Wahl.WahleinstellungA.CheckState = 3
                                    End If
                                    ' B's status comes from the following mapped index, so
                                    ' WahlStatus and NewWahlindex must cover one entry past the
                                    ' last A index.
                                    If WahlStatus(NewWahlindex(intTabIndex + 1)) = "0000" Then
                                        Wahl.WahleinstellungB.CheckState = 0
                                    ElseIf WahlStatus(NewWahlindex(intTabIndex + 1)) = "1000" Then
                                        Wahl.WahleinstellungB.CheckState = 1
                                    ElseIf WahlStatus(NewWahlindex(intTabIndex + 1)) = "0010" Then
                                        Wahl.WahleinstellungB.CheckState = 2
                                    ElseIf WahlStatus(NewWahlindex(intTabIndex + 1)) = "0001" Then
                                        Wahl.WahleinstellungB.CheckState = 3
                                    End If
                                    Wahl.WahleinstellungA.SetToolTip(intTabIndex + 1)
                                    Wahl.WahleinstellungB.SetToolTip(intTabIndex + 2)
                                End If
                            Next

                        End If
                    End If
                End If
            End If

        Catch ex As System.Exception
            ' The error is only displayed and not rethrown. Controls handled before the failure
            ' keep their new state, and the rest keep their old state.
            FehlerMeldung.Fehler.Meldung(FehlerMeldung.Fehler.Art.MsgNurAnzeigen, "", ex.Message, ex.StackTrace)
        End Try
     End Sub

    ''' <summary>
    ''' Builds the record that is returned to the caller. The first line has six settings fields.
    ''' Each following line has eight fields for one slot: one-based slot number, short product
    ''' name, code, price 1, price 2, display name, and two permission values. Fields are separated
    ''' by ";" and lines by vbLf.
    ''' </summary>
    Public Function GetDataString() As String
        Try
            Dim strText As String
            Dim strCode As String
            Dim intCode As Integer
            Dim strProduktkurzbezeichner As String
            Dim i As Integer
            Dim strSchacht As String
            Dim intAnz As Integer
            Dim check, check1 As Boolean

            strText = String.Empty
            intCode = 0
            strProduktkurzbezeichner = String.Empty

            ' Header fields come from m_IData, except currency and decimal places, which come from
            ' strWährung and intNachkommastellen.
            strText = String.Format("{0};{1};{2};{3};{4};{5}", New Object() {m_IData("Automatentyp").m_strValue, _
                                               m_IData("Laendercode").m_strValue, strWährung, intNachkommastellen, _
                                               m_IData("Slideshowtimer").m_strValue, m_IData("Kontrast").m_strValue})
            strText += vbLf

            ' Exactly 60 slots are scanned (0 to 59). Slots that yield no product produce no line,
            ' so line count and slot number need not match.
            For i = 0 To 59
                strSchacht = Schachtzuordnung(i)
                If strSchacht <> "00" Then

                    strProduktkurzbezeichner = String.Empty
                    intCode = 0

                    ' "/" yields a Double, which is implicitly rounded to Integer with banker's
                    ' rounding. A 2-character entry gives 1 code and a 4-character entry gives 2.
                    ' A 1-character entry gives 0, so no code is read and the slot is skipped.
                    intAnz = Len(strSchacht) / 2 ' längere Strings sind = Beverage

                    If intAnz = 1 Then
                        'Produktkurzbezeichner beim Bypass ermitteln 
                        intCode = Convert.ToInt16(strSchacht)
                        If newKurzbezeichner.HGKurzbezeichner.ContainsKey(CStr(intCode)) Then
                            strProduktkurzbezeichner = newKurzbezeichner.HGKurzbezeichner(CStr(intCode)).ProduktkurzbezeichnerDE
                        Else
                            GoTo VorbeiNichtsGefunden
                        End If
                    Else
                        ' Multi-code entry: the scan stops at the first two-digit code between 15
                        ' and 70. For "0320" the pairs are 3 and 20, so 20 is looked up. If no
                        ' pair is in range, the name stays empty and the slot is skipped.
                        For n As Integer = 0 To intAnz - 1
                            intCode = Convert.ToInt16(strSchacht.Substring(n * 2, 2))
                            If intCode >= 15 And intCode <= 70 Then
                                check1 = newKurzbezeichner.HGKurzbezeichner.ContainsKey(Convert.ToString(intCode))
                                If check1 = True Then
                                    strProduktkurzbezeichner = newKurzbezeichner.HGKurzbezeichner(Convert.ToString(intCode)).ProduktkurzbezeichnerDE
                                End If
                                Exit For ' ich will nur den ersten Wert für die Preisanzeige
                            End If
                        Next n
                    End If

                    ' This guard catches a multi-code entry with no in-range or known code, and a
                    ' single code of 0.
                    check1 = strProduktkurzbezeichner = String.Empty Or intCode = 0
                    If check1 = True Then GoTo VorbeiNichtsGefunden

                    ' HPE writes both Zuwahlerlaubnis_ and ZuwahlerlaubnisLow_ for the code. Other
                    ' machine types write only the first and put 0 as the last field.
                    check1 = MachTyp = MACHTYPE_DEF.MT_HPE
                    If check1 = True Then
                        ' Codes outside 15..70 can only get here through the single-code path.
                        ' Their permission fields are written as 0, so no m_IData key is built for
                        ' them.
                        check = intCode >= 15 And intCode <= 70
                        If check = True Then
                            strCode = String.Format("{0};{1};{2};{3};{4};{5};{6};{7}", _
                                                    New Object() {i + 1, strProduktkurzbezeichner, _
                                                    intCode, StrPreis1(i), StrPreis2(i), StrDisplaybezeichnung(i), _
                                                    m_IData("Zuwahlerlaubnis_" & intCode).m_strValue, _
                                                     m_IData("ZuwahlerlaubnisLow_" & intCode).m_strValue})
                            strText &= strCode
                        Else
                            strCode = String.Format("{0};{1};{2};{3};{4};{5};{6};{7}", _
                                                    New Object() {i + 1, strProduktkurzbezeichner, _
                                                    intCode, StrPreis1(i), StrPreis2(i), StrDisplaybezeichnung(i), _
                                                    0, 0})
                            strText &= strCode
                        End If
                    Else
                        ' Same range test as the HPE branch, but the last field is always 0.
                        check1 = intCode >= 15 And intCode <= 70
                        If check1 = True Then
                            strCode = String.Format("{0};{1};{2};{3};{4};{5};{6};{7}", _
                               New Object() {i + 1, strProduktkurzbezeichner, _
                              intCode, StrPreis1(i), StrPreis2(i), StrDisplaybezeichnung(i), _
                              m_IData("Zuwahlerlaubnis_" & intCode).m_strValue, _
                             0})
                            strText &= strCode
                        Else
                            strCode = String.Format("{0};{1};{2};{3};{4};{5};{6};{7}", _
                               New Object() {i + 1, strProduktkurzbezeichner, _
                              intCode, StrPreis1(i), StrPreis2(i), StrDisplaybezeichnung(i), _
                              0, 0})
                            strText &= strCode
                        End If

                    End If
                    ' The line break is added only for slots that produced a line. Skipped slots
                    ' jump past it to the label.
                    strText += vbLf
                End If
' GoTo target placed just before Next, so a skipped slot continues with the next i.
VorbeiNichtsGefunden:
            Next i
            ' On success the header line is always present, even when no slot produced a line.
            GetDataString = strText
        Catch ex As System.Exception
            FehlerMeldung.Fehler.Meldung(FehlerMeldung.Fehler.Art.MsgNurAnzeigen, "GetDataString", ex.Message, ex.StackTrace)
            ' After the error message, callers get an empty string instead of a partial record.
            Return String.Empty
        End Try
    End Function

    Private Delegate Sub DelPreiseForWahl()
    Private Delegate Sub DelUmTooltips()
#End Region

End Class
