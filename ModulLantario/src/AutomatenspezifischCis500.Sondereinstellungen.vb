' Handlers for a user control's special settings. Checkbox clicks in nine checked lists become bit
' flags in one integer field per group, and each new value goes to DataCompare together with its
' matching setting. Three radio buttons are turned into a number through their tab index. A page
' counter is reset when a print job starts. Every handler catches its own exceptions and reports
' them through Fehler.Meldung, so an error never leaves the event handler.
Imports System.Runtime.InteropServices
Imports System.Drawing.Printing
Imports BasisModul
Imports FehlerMeldung
Partial Public Class AutomatenspezifischCis500
    Inherits System.Windows.Forms.UserControl

#Region "Deklarationen"

#End Region
#Region "Steuerroutinen"
    ''' <summary>
    ''' Runs on Leave, so the heat-time text is handed to DataCompare with HeizzeitBisMin only after
    ''' focus moves off the field, not on each keystroke.
    ''' </summary>
    Private Sub dupHeizzeitBisMin_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles dupHeizzeitBisMin.Leave
        Try
            DataCompare(HeizzeitBisMin, dupHeizzeitBisMin.Text)
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Warnung, "", ex.Message, ex.StackTrace)
        End Try
    End Sub
    ''' <summary>
    ''' One handler serves all nine lists, and sender is late-bound. The target field is chosen only
    ''' by the sender's TabIndex, 0 to 8 in the order A to H then M, so these tab indices must not
    ''' be renumbered.
    ''' </summary>
    Private Sub clbSondereinstellungen_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        clbSondereinstellungenA.SelectedValueChanged, clbSondereinstellungenB.SelectedValueChanged, clbSondereinstellungenC.SelectedValueChanged, clbSondereinstellungenD.SelectedValueChanged, _
        clbSondereinstellungenE.SelectedValueChanged, clbSondereinstellungenF.SelectedValueChanged, clbSondereinstellungenG.SelectedValueChanged, clbSondereinstellungenH.SelectedValueChanged, clbSondereinstellungenM.SelectedValueChanged
        Try
            Dim Index As Integer = sender.SelectedIndex
            ' SelectedIndex is -1 when no item is selected, and GetItemChecked(-1) would throw, so
            ' the handler stops here.
            If Index = -1 Then
                Exit Sub
            End If
            Dim Status As Boolean = sender.GetItemChecked(Index)
            ' The item's position is its bit number, so the order of items in each list fixes the
            ' bit layout. For example, index 3 gives 2^3 = 8. The operator yields a Double, which
            ' is converted to Integer.
            Dim Wert As Integer = 2 ^ Index

            ' There is no Case Else, so a list with any other tab index changes nothing.
            Select Case sender.TabIndex
                Case 0 'A
                    ' Checking sets the bit and unchecking clears it. For example, if the value is
                    ' 5 (binary 101) and index 2 (Wert 4) is unchecked, 5 And Not 4 = 1.
                    If Status Then
                        strSondereinstellungenA = strSondereinstellungenA Or Wert
                    Else
                        strSondereinstellungenA = strSondereinstellungenA And Not Wert
                    End If
                    DataCompare(SondereinstellungenA, strSondereinstellungenA)
                Case 1 'B
                    If Status Then
                        strSondereinstellungenB = strSondereinstellungenB Or Wert
                    Else
                        strSondereinstellungenB = strSondereinstellungenB And Not Wert
                    End If
                    DataCompare(SondereinstellungenB, strSondereinstellungenB)
                Case 2 'C
                    If Status Then
                        strSondereinstellungenC = strSondereinstellungenC Or Wert
                    Else
                        strSondereinstellungenC = strSondereinstellungenC And Not Wert
                    End If
                    DataCompare(SondereinstellungenC, strSondereinstellungenC)
                Case 3 'D
                    If Status Then
                        strSondereinstellungenD = strSondereinstellungenD Or Wert
                    Else
                        strSondereinstellungenD = strSondereinstellungenD And Not Wert
                    End If
                    DataCompare(SondereinstellungenD, strSondereinstellungenD)
                Case 4 'E
                    If Status Then
                        strSondereinstellungenE = strSondereinstellungenE Or Wert
                    Else
                        strSondereinstellungenE = strSondereinstellungenE And Not Wert
                    End If
                    DataCompare(SondereinstellungenE, strSondereinstellungenE)
                Case 5 'F
                    If Status Then
                        strSondereinstellungenF = strSondereinstellungenF Or Wert
                    Else
                        strSondereinstellungenF = strSondereinstellungenF And Not Wert
                    End If
                    ' The test runs on the updated value, so bit 3 (value 8, the fourth item of
                    ' group F) sets ProjektStart whenever it is on, even when a different item was
                    ' clicked. Clearing the bit leaves ProjektStart as it was.
                    If (strSondereinstellungenF And 8) Then ProjektStart = True
                    DataCompare(SondereinstellungenF, strSondereinstellungenF)
                Case 6 'G
                    If Status Then
                        strSondereinstellungenG = strSondereinstellungenG Or Wert
                    Else
                        strSondereinstellungenG = strSondereinstellungenG And Not Wert
                    End If
                    DataCompare(SondereinstellungenG, strSondereinstellungenG)
                Case 7 'H
                    If Status Then
                        strSondereinstellungenH = strSondereinstellungenH Or Wert
                    Else
                        strSondereinstellungenH = strSondereinstellungenH And Not Wert
                    End If
                    DataCompare(SondereinstellungenH, strSondereinstellungenH)
                Case 8 'M
                    If Status Then
                        strSondereinstellungenM = strSondereinstellungenM Or Wert
                    Else
                        strSondereinstellungenM = strSondereinstellungenM And Not Wert
                    End If
                    DataCompare(SondereinstellungenM, strSondereinstellungenM)
            End Select
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Warnung, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' The value is the tab index minus one, so tab indices 1, 2 and 3 give 0, 1 and 2.
    ''' CheckedChanged fires for a button losing its check as well as for one gaining it, so this
    ''' runs for both buttons on a switch.
    ''' </summary>
    Private Sub optKeinBecherwerk_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optKeinBecherwerk.CheckedChanged, optAltesBecherwerk.CheckedChanged, optNeuesBecherwerk.CheckedChanged
        Try
            DataCompare(MitBecherwerk, sender.tabindex - 1)
        Catch ex As Exception
            ' Unlike the other handlers, which report a warning, this one reports a failure at the
            ' Fehler level.
            Fehler.Meldung(Fehler.Art.Fehler, "", ex.Message, ex.StackTrace)
        End Try
    End Sub
    ''' <summary>
    ''' BeginPrint fires once per print job, before the first page. DoEvents lets pending window
    ''' messages run first, and PrintPage is reset so each job counts its pages from zero.
    ''' </summary>
    Private Sub PrintDocument1_BeginPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles PrintDocument1.BeginPrint
        'Initialisierungen vor dem ersten Drucken
        Try
            Application.DoEvents()
            PrintPage = 0
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Warnung, "DruckFehler", ex.Message, ex.StackTrace)
        End Try
    End Sub
#End Region
End Class
