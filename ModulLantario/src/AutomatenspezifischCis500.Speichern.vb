' Handles the option-flag grid dgvE60Opt and the saving of pending changes in m_IData. Each grid
' row is read back as a 0/1 flag by comparing its text with a resource string. One row switches
' the data set between EVA 5.0 and 6.1 naming for the 60 selection prices. The prices are
' captured, DataSave and RebuildObjList run, and then the captured prices are written under the
' new names. DataSave asks the user to confirm changes; for some machine types it also reloads
' variant defaults for two paired product slots before committing or discarding. Errors are
' reported through Fehler.Meldung and never rethrown.
Option Explicit On

Imports BasisModul
Imports System.Windows.Forms
Imports FehlerMeldung

Partial Public Class AutomatenspezifischCis500
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Grid row whose column-1 value toggles the EVA 5.0/6.1 switch in the cell-end-edit handler.
    ''' </summary>
    Private Const E61FLAG_ROW As Integer = 20

    ''' <summary>
    ''' Returns True only when Value is numeric and equal to 1. For example, "1" gives True and "2"
    ''' gives False. Nothing gives False, and so does "abc", because CDbl throws and the catch
    ''' returns False.
    ''' </summary>
    Private Function boolSetItemChecked(ByVal Value As String) As Boolean
        Try
            If Value = Nothing Then
                Return False
            Else
                If CDbl(Value) = 1 Then
                    Return True
                End If
            End If
            Return False
        Catch ex As Exception
            Return False
        End Try
    End Function

    Private Sub dgvE60Opt_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvE60Opt.CellEndEdit
        Dim DTSRev As DataObj
        Dim DTSVers As DataObj
        Try
            If e.ColumnIndex = 1 Then
                ' Passes the edited row's flag as "0" or "1" to DataCompare, together with that
                ' row's KontrollFlags entry.
                DataCompare(KontrollFlags(e.RowIndex), CStr(getE60FlagValue(e.RowIndex)))
                ' Only row 20 triggers the EVA switch, and only when its text differs from
                ' momentaneEVA. Re-committing the same value therefore does nothing.
                If e.RowIndex = E61FLAG_ROW _
                And dgvE60Opt.Item(1, E61FLAG_ROW).Value <> momentaneEVA Then
                    ' Remember the new text so the next edit of this row is compared against it.
                    momentaneEVA = CStr(dgvE60Opt.Item(1, E61FLAG_ROW).Value)
                    DTSVers = Me.m_IData.GetData("DTSVersion")
                    DTSRev = Me.m_IData.GetData("DTSRevision")
                    ' Flag on means EVA 6.1. The 60 prices are taken from the old WahlPreis2_
                    ' names only when the current state is 5.0; otherwise NewEvaPreis keeps what
                    ' it held before.
                    If getE60FlagValue(e.RowIndex) = 1 Then
                        If EvaState = newEvaState.Eva5_0 Then
                            For iIndex As Integer = 0 To 59
                                NewEvaPreis(iIndex) = Me.m_IData.GetData("WahlPreis2_" & CStr(iIndex + 1))
                            Next
                        End If
                        ' Setting mach_EVA and the DTS version/revision before DataSave lets the
                        ' save and the following RebuildObjList see the new mode.
                        Me.m_IData.mach_EVA = "6.1"
                        DTSVers.m_strValue = "6"
                        DTSRev.m_strValue = "1"
                        EvaState = newEvaState.Eva6_1
                    Else
                        ' Reverse direction: when leaving 6.1, the prices are read from the
                        ' WahlPreis_PL1_ names.
                        If EvaState = newEvaState.Eva6_1 Then
                            For iIndex As Integer = 0 To 59
                                NewEvaPreis(iIndex) = Me.m_IData.GetData("WahlPreis_PL1_" & CStr(iIndex + 1))
                            Next
                        End If
                        Me.m_IData.mach_EVA = "5.0"
                        DTSVers.m_strValue = "5"
                        DTSRev.m_strValue = "0"

                        EvaState = newEvaState.Eva5_0
                    End If
                    ' Order matters: prices were captured above, and only after saving and
                    ' rebuilding the object list are they written under the new mode's names.
                    Me.DataSave()
                    m_IData.RebuildObjList()
                    ' Writes the captured prices into the objects that exist after the rebuild.
                    ' m_bModified is cleared on each one, so the carried-over prices are not
                    ' treated as new user changes.
                    For index As Integer = 0 To 59
                        If EvaState = newEvaState.Eva5_0 Then
                            m_IData.GetData("WahlPreis2_" & CStr(index + 1)).m_strValue = NewEvaPreis(index).m_strValue
                            m_IData.GetData("WahlPreis2_" & CStr(index + 1)).m_bModified = False
                        Else
                            m_IData.GetData("WahlPreis_PL1_" & CStr(index + 1)).m_strValue = NewEvaPreis(index).m_strValue
                            ' In 6.1 mode, PL1 and PL2 both receive the same captured price, while
                            ' Cash is copied from the WahlPreis1_ entry of the same index.
                            m_IData.GetData("WahlPreis_PL2_" & CStr(index + 1)).m_strValue = NewEvaPreis(index).m_strValue
                            'DAS ist dann doch ganz heftig
                            m_IData.GetData("WahlPreis_Cash_" & CStr(index + 1)).m_strValue = m_IData.GetData("WahlPreis1_" & CStr(index + 1)).m_strValue
                            m_IData.GetData("WahlPreis_PL1_" & CStr(index + 1)).m_bModified = False
                            m_IData.GetData("WahlPreis_PL2_" & CStr(index + 1)).m_bModified = False
                            m_IData.GetData("WahlPreis_Cash_" & CStr(index + 1)).m_bModified = False
                        End If
                    Next

                End If

            End If
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.UNBEKANNTER_FEHLER, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    Private Function getE60FlagValue(ByVal Flagnummer As Integer) As Integer
        Dim onText As String
        Dim resText As String
        Try
            ' Reads column 1 of the given row as text and returns 1 if it equals the resource
            ' string "E60Flag_<row>_set", otherwise 0. For row 20 the key is "E60Flag_20_set"; if
            ' no resource text exists, "(on)" is used instead.
            resText = CStr(dgvE60Opt.Item(1, Flagnummer).Value)
            onText = MyResourcetext("E60Flag_" & Flagnummer & "_set")
            If onText Is Nothing Then onText = "(on)"
            If resText = onText Then
                Return 1
            Else
                Return 0
            End If
        Catch ex As Exception
            ' After reporting, the function ends without a Return, so VB yields the Integer
            ' default 0, the same as "off".
            Fehler.Meldung(Fehler.Art.UNBEKANNTER_FEHLER, "", ex.Message, ex.StackTrace)
        End Try
    End Function

    ''' <summary>
    ''' Does nothing unless ÄnderungVorhanden finds pending changes. In that case the user is asked;
    ''' on Yes the changes are applied with SetÄnderungen, otherwise they are discarded.
    ''' ResetÄnderung then runs in both cases. ProduktSelection is set to 255 on every call that
    ''' does not throw, whether or not anything changed.
    ''' </summary>
    Public Sub DataSave()
        Dim mbResult As MsgBoxResult
        Dim i As Integer
        Dim MOTNUMM() As DataObj
        Dim DREHZ() As DataObj
        Dim LAUFZ() As DataObj
        Dim WARTZ() As DataObj
        Dim MENGE() As DataObj
        Dim gepaart1 As Integer
        Dim gepaart2 As Integer
        Dim m_Produkttyp As DataObj
        Dim myProduktTyp As String
        Dim produktTyp16bit As Integer

        Try
            If ÄnderungVorhanden(m_IData) Then
                mbResult = Datenänderung()
                If mbResult = MsgBoxResult.Yes Then

                    ' The default reload below runs only for these five machine types and only
                    ' when Zusatz has a pending change.
                    If MachTyp = MACHTYPE_DEF.MT_CFS Or MachTyp = MACHTYPE_DEF.MT_CFT Or MachTyp = MACHTYPE_DEF.MT_CVS Or MachTyp = MACHTYPE_DEF.MT_CVS_TS01 Or MachTyp = MACHTYPE_DEF.MT_CVT Then
                        'Telecashwerte nur wenn DatenAnderungsflag vorhanden. Es soll genügen, 
                        'wenn die Schnellwertsystemflags geändert werden
                        If Zusatz.m_bChangeValue = True Then
                            'test ob eventuell Motortypen verändert wurden
                            ReDim DREHZ(18)
                            ReDim LAUFZ(18)
                            ReDim WARTZ(18)
                            ReDim MENGE(18)
                            ReDim MOTNUMM(18)

                            ' gepaart1 and gepaart2 are the variant's default numbers for the
                            ' Kaltwasserschacht and CO2Kaltwasserschacht entries. They select
                            ' which ProduktTyp_ and motor entries get reset.
                            gepaart1 = Me.m_IData.getDefault(Variante.m_strValue, "Kaltwasserschacht")
                            gepaart2 = Me.m_IData.getDefault(Variante.m_strValue, "CO2Kaltwasserschacht")
                            ' Kaltwasser is True when intZusatz has bit 4 or bit 8 set. For
                            ' example, 4, 8 and 12 give True, and 0 or 1 give False.
                            If (intZusatz And 4) Or (intZusatz And 8) Then
                                m_IData.Kaltwasser = True
                            Else
                                m_IData.Kaltwasser = False
                            End If

                            m_Produkttyp = Me.m_IData.GetData("ProduktTyp_" + CStr(gepaart1))
                            myProduktTyp = CStr(Me.m_IData.getDefault(Variante.m_strValue, "ProduktTyp_" + CStr(gepaart1)))
                            produktTyp16bit = Convert.ToInt16(Me.m_IData.getDefault(Variante.m_strValue, "ProduktTyp_" + CStr(gepaart1)))
                            ' The product type is reset to the variant default as two digits, so a
                            ' default of 3 becomes "03". Convert.ToInt16 throws on non-numeric
                            ' values or values above 32767, which ends the save in the catch
                            ' block.
                            m_Produkttyp.m_strValue = String.Format("{0:00}", _
                                                                    Convert.ToInt16(Me.m_IData.getDefault(Variante.m_strValue, _
                                                                        "ProduktTyp_" + CStr(gepaart1))))
                            m_Produkttyp = Me.m_IData.GetData("ProduktTyp_" + CStr(gepaart2))

                            m_Produkttyp.m_strValue = String.Format("{0:00}", _
                                                                    Convert.ToInt16(Me.m_IData.getDefault(Variante.m_strValue, _
                                                                        "ProduktTyp_" + CStr(gepaart2))))
                            ' Resets all 18 motor slots of the first paired entry to the variant
                            ' defaults, formatted as three digits (7 becomes "007"). Mengenwert is
                            ' always "000". The arrays are reused for the second pair below.
                            For i = 0 To 17
                                MOTNUMM(i) = Me.m_IData.GetData("Motornummer_" + CStr(gepaart1) + "_" + CStr(i + 1))
                                DREHZ(i) = Me.m_IData.GetData("Drehzahl_" + CStr(gepaart1) + "_" + CStr(i + 1))
                                LAUFZ(i) = Me.m_IData.GetData("Laufzeit_" + CStr(gepaart1) + "_" + CStr(i + 1))
                                WARTZ(i) = Me.m_IData.GetData("Wartezeit_" + CStr(gepaart1) + "_" + CStr(i + 1))
                                MENGE(i) = Me.m_IData.GetData("Mengenwert_" + CStr(gepaart1) + "_" + CStr(i + 1))
                                MOTNUMM(i).m_strValue = String.Format("{0:000}", Convert.ToInt16(Me.m_IData.getDefault(Variante.m_strValue, "Motornummer_" + CStr(gepaart1) + "_" + CStr(i + 1))))
                                DREHZ(i).m_strValue = String.Format("{0:000}", Convert.ToInt16(Me.m_IData.getDefault(Variante.m_strValue, "Drehzahl_" + CStr(gepaart1) + "_" + CStr(i + 1))))
                                LAUFZ(i).m_strValue = String.Format("{0:000}", Convert.ToInt16(Me.m_IData.getDefault(Variante.m_strValue, "Laufzeit_" + CStr(gepaart1) + "_" + CStr(i + 1))))
                                WARTZ(i).m_strValue = String.Format("{0:000}", Convert.ToInt16(Me.m_IData.getDefault(Variante.m_strValue, "Wartezeit_" + CStr(gepaart1) + "_" + CStr(i + 1))))
                                MENGE(i).m_strValue = String.Format("{0:000}", 0)
                            Next
                            For i = 0 To 17
                                MOTNUMM(i) = Me.m_IData.GetData("Motornummer_" + CStr(gepaart2) + "_" + CStr(i + 1))
                                DREHZ(i) = Me.m_IData.GetData("Drehzahl_" + CStr(gepaart2) + "_" + CStr(i + 1))
                                LAUFZ(i) = Me.m_IData.GetData("Laufzeit_" + CStr(gepaart2) + "_" + CStr(i + 1))
                                WARTZ(i) = Me.m_IData.GetData("Wartezeit_" + CStr(gepaart2) + "_" + CStr(i + 1))
                                MENGE(i) = Me.m_IData.GetData("Mengenwert_" + CStr(gepaart2) + "_" + CStr(i + 1))
                                MOTNUMM(i).m_strValue = String.Format("{0:000}", Convert.ToInt16(Me.m_IData.getDefault(Variante.m_strValue, "Motornummer_" + CStr(gepaart2) + "_" + CStr(i + 1))))
                                DREHZ(i).m_strValue = String.Format("{0:000}", Convert.ToInt16(Me.m_IData.getDefault(Variante.m_strValue, "Drehzahl_" + CStr(gepaart2) + "_" + CStr(i + 1))))
                                LAUFZ(i).m_strValue = String.Format("{0:000}", Convert.ToInt16(Me.m_IData.getDefault(Variante.m_strValue, "Laufzeit_" + CStr(gepaart2) + "_" + CStr(i + 1))))
                                WARTZ(i).m_strValue = String.Format("{0:000}", Convert.ToInt16(Me.m_IData.getDefault(Variante.m_strValue, "Wartezeit_" + CStr(gepaart2) + "_" + CStr(i + 1))))
                                MENGE(i).m_strValue = String.Format("{0:000}", 0)
                            Next
                            ' ResetMotoreinstellungen becomes True if bit 4 or bit 8 differs
                            ' between intZusatz and the stored Zusatz value. Not works bitwise
                            ' here. Example: intZusatz 4 and stored "0": the first test is Not 4 =
                            ' -5, And 0 = 0; the ElseIf is Not 0 = -1, And 4 = 4, which is
                            ' nonzero, so True.
                            ResetMotoreinstellungen = False
                            If (Not (intZusatz And 4) And (CLng(Zusatz.m_strValue) And 4)) Then
                                ResetMotoreinstellungen = True
                            ElseIf (Not (CLng(Zusatz.m_strValue) And 4) And (intZusatz And 4)) Then
                                ResetMotoreinstellungen = True
                            End If
                            If (Not (intZusatz And 8) And (CLng(Zusatz.m_strValue) And 8)) Then
                                ResetMotoreinstellungen = True
                            ElseIf (Not (CLng(Zusatz.m_strValue) And 8) And (intZusatz And 8)) Then
                                ResetMotoreinstellungen = True
                            End If


                            ' The stored Zusatz value is overwritten only after the bit comparison
                            ' above, which still needs the old value.
                            Zusatz.m_strValue = Convert.ToString(intZusatz)


                        End If
                    End If
                    ' A pending change to Variante or Zusatz forces ResetMotoreinstellungen for
                    ' every machine type. Otherwise the flag keeps its earlier value, because it
                    ' is only cleared inside the block above.
                    If Variante.m_bChangeValue = True Then
                        ResetMotoreinstellungen = True
                    End If
                    If Zusatz.m_bChangeValue = True Then
                        ResetMotoreinstellungen = True
                    End If


                    SetÄnderungen(m_IData)

                Else

                    ' Discards the pending changes when the user does not confirm. The reset that
                    ' follows runs for both answers.
                    ResetÄnderung(m_IData)
                End If
                'Immer ResetÄnderung
                ResetÄnderung(m_IData)
            End If
            'ReStart

            ProduktSelection = CType(255, Byte)
        Catch ex As Exception
            ' Any failure in the save path, including format or conversion errors, is reported
            ' here, and the remaining steps for that call are skipped.
            Fehler.Meldung(Fehler.Art.UNBEKANNTE_ROUTINE, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

End Class
