' Handles the check boxes and combo box of the hot-dosing control that switch extra time and the
' water-reduction ("Mokka") option for one motor group. Click handlers each set one bit in the
' shared Display_Extrazeiterlaubt entry of the group and then call Produkt_CalcZuwahlerlaubnis to
' recompute. CheckedChanged handlers only enable and recolor the dependent controls. Each handler
' reports exceptions through Fehler.Meldung instead of letting them escape. Motor is divided by 3
' to index per-group arrays, while the calibration arrays use Motor + 2.
#Region "Imports"

Option Explicit On
Imports BasisModul
Imports GarreZo
Imports FehlerMeldung
#End Region

Partial Public Class DosierungHeiss
    Inherits System.Windows.Forms.UserControl
#Region "Konstanten"
#End Region
#Region "Displayfelder"
#End Region
#Region "Display-Felder (Sonderwerte)"
#End Region
#Region "Parameter"
#End Region
#Region "Steuerelemente"
#End Region
#Region "Extrazeit"
    Private Sub chkZeit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkZeit.Click
        Try
            Application.DoEvents()
            ' Integer division maps the motor number to its group index, e.g. Motor 7 gives 7 \ 3
            ' = 2.
            Dim int_MotorArray As Integer = Motor \ 3            '0..5 beim Aufruf
            Dim Erlaubt As Integer
            ' Checked is read through late binding on the Object sender, so this fails at runtime
            ' if the sender has no Checked property.
            If sender.Checked = False Then
                Erlaubt = 0
            Else
                Erlaubt = 1
            End If
            ' Only bit 1 is cleared and replaced, so the Mokka bit 2 survives, e.g. value 3
            ' unchecked gives (3 And Not 1) Or 0 = 2.
            Display_Extrazeiterlaubt(int_MotorArray) = (Display_Extrazeiterlaubt(int_MotorArray) And (Not 1)) Or Erlaubt
            ' Runs after the bit is written so the recalculation sees the new permission.
            Call Produkt_CalcZuwahlerlaubnis(int_MotorArray)
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.FEHLER, "", ex.Message, ex.StackTrace)
        End Try
    End Sub
    Private Sub chkZeit_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkZeit.CheckedChanged
        Try
            Application.DoEvents()
            ' All extra-time inputs follow the check box, so they are locked while extra time is
            ' off.
            Me.DrehzahlExtra1.Enabled = chkZeit.Checked
            Me.DrehzahlExtra2.Enabled = chkZeit.Checked
            fraExtraMengenstep1.Enabled = chkZeit.Checked
            fraExtraMengenstep2.Enabled = chkZeit.Checked
            fraExtraLaufzeit1.Enabled = chkZeit.Checked
            fraExtraLaufzeit2.Enabled = chkZeit.Checked

            If chkZeit.Checked = True Then
                Me.DrehzahlExtra1.BackColor = Color.Black
                Me.DrehzahlExtra2.BackColor = Color.Black
                Me.DrehzahlExtra1.AnzeigeBackColor = Color.FromArgb(BZ_VORBRUEH, BZ_VORBRUEH, BZ_VORBRUEH)
                Me.DrehzahlExtra1.ForeColor = Color.White
                Me.DrehzahlExtra2.AnzeigeBackColor = Color.FromArgb(BZ_VORBRUEH, BZ_VORBRUEH, BZ_VORBRUEH)
                Me.DrehzahlExtra2.ForeColor = Color.White
                ' The amount fields open when two-point calibration applies to this motor or a
                ' nonzero single calibration factor exists. The second amount field also needs
                ' boolExtraNeu. Without any calibration both stay disabled.
                If boolZweipunktKalib And Display_ZweipunktKalib(Motor + 2) Then
                    Me.dupExtraProduktMenge.Enabled = True
                    If boolExtraNeu Then Me.dupExtraProduktMenge2.Enabled = True
                ElseIf Not Display_Kalibrierfaktor(Motor + 2) = 0 Then
                    Me.dupExtraProduktMenge.Enabled = True
                    If boolExtraNeu Then Me.dupExtraProduktMenge2.Enabled = True
                Else
                    Me.dupExtraProduktMenge.Enabled = False
                    Me.dupExtraProduktMenge2.Enabled = False
                End If
            Else
                Me.DrehzahlExtra1.BackColor = Color.DarkGray
                Me.DrehzahlExtra2.BackColor = Color.DarkGray
                Me.DrehzahlExtra1.AnzeigeBackColor = Color.Black
                Me.DrehzahlExtra2.AnzeigeBackColor = Color.Black
            End If
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.FEHLER, "", ex.Message, ex.StackTrace)
        End Try
    End Sub
#End Region
#Region "Wasserreduzierwert"
    Private Sub chkMokkaerlauben_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
     Handles chkMokkaerlauben.CheckedChanged
        Try
            Me.DrehzahlMokka.Enabled = Me.chkMokkaerlauben.Checked
            Me.optReduzierwert1.Enabled = Me.chkMokkaerlauben.Checked
            Me.optReduzierwert2.Enabled = Me.chkMokkaerlauben.Checked
            Me.optReduzierwert3.Enabled = Me.chkMokkaerlauben.Checked
            ' Same colour scheme as the extra-time speed displays: black with the pre-brew grey
            ' when active, dark grey with black when inactive.
            If Me.chkMokkaerlauben.Checked = True Then
                Me.DrehzahlMokka.BackColor = Color.Black
                Me.DrehzahlMokka.AnzeigeBackColor = Color.FromArgb(BZ_VORBRUEH, BZ_VORBRUEH, BZ_VORBRUEH)
            Else
                Me.DrehzahlMokka.BackColor = Color.DarkGray
                Me.DrehzahlMokka.AnzeigeBackColor = Color.Black
            End If
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.FEHLER, "", ex.Message, ex.StackTrace)
        End Try
    End Sub
    Private Sub chkMokkaerlauben_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkMokkaerlauben.Click
        Try
            Application.DoEvents()
            Dim int_MotorArray As Integer = Motor \ 3        '0..5 beim Aufruf
            Dim Erlaubt As Integer
            If sender.Checked = False Then
                Erlaubt = 0
                ' Switching Mokka off also resets the reduction value to 0.
                Display_Wasserreduzierwert = 0
            Else
                Erlaubt = 2
                ' Switching it on preselects the first reduction option and loads its stored water
                ' value into the speed display.
                optReduzierwert1.Checked = True
                DrehzahlMokka.Value = Display_Wasserwertmokka1
            End If
            ' Same masking as for extra time but on bit 2, e.g. value 1 checked gives (1 And Not
            ' 2) Or 2 = 3.
            Display_Extrazeiterlaubt(int_MotorArray) = (Display_Extrazeiterlaubt(int_MotorArray) And _
              (Not 2)) Or Erlaubt
            Call Produkt_CalcZuwahlerlaubnis(int_MotorArray)
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.FEHLER, "", ex.Message, ex.StackTrace)
        End Try
    End Sub
#End Region
#Region "Motorgruppe"
    Public Sub cboMotorgruppe_SelectionChangeCommitted(ByVal sender As System.Object, ByVal e As System.EventArgs) _
      Handles cboMotorgruppe.SelectionChangeCommitted
        Try
            ' Reacts only to a committed user choice, not to programmatic index changes, and
            ' leaves the work to Change_Motorgruppe.
            Call Change_Motorgruppe()
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.FEHLER, "", ex.Message, ex.StackTrace)
        End Try
    End Sub
#End Region

End Class
