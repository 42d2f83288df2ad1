' Manages the life cycle of the Zuordnung_BaristaUno control. On load, it fills the price list and
' selection texts, hides the setting and price displays in gbxAnwahl, and sets up the form.
' Whenever the control becomes visible, it takes the data object from a Cis500 parent, adjusts the
' price options to EvaState and language, and rereads the assignment values. Leaving the control
' logs and saves, while leaving Preise clears the two change flags. Errors are reported through
' Fehler.Meldung and not rethrown.
Imports C1.C1Excel
Imports FehlerMeldung

Partial Public Class Zuordnung_BaristaUno
    Inherits System.Windows.Forms.UserControl

    Public WithEvents PrintPreviewDialog1 As System.Windows.Forms.PrintPreviewDialog
    Public WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument

#Region "Declare"

#End Region

#Region "Load, Enter, Leave, Visible, Close, Abfragen"

    Private Sub Zuordnung_BaristaUno_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try
            Dim ctr As System.Windows.Forms.Control
            Dim i As Integer
            'Values in Array for Pricechange
            For i = 0 To 31

                ' Adds one zero entry per pass, so each load appends 32 entries for indexes 0 to
                ' 31.
                al_prices.Add(CDbl(0)) 'Global declared there mod_Declare.vb

            Next
            For i = 0 To s_selectionTexts.Length - 1
                s_selectionTexts(i) = ""
            Next


            ' alle Controls, die keine Wahleinstellungen mehr enthalten warden, ausgeblendet
            For Each ctr In Me.gbxAnwahl.Controls

                ' Only Wahleinstellung and Preisanzeige children are hidden; other controls in the
                ' group box keep their current visibility.
                If TypeOf ctr Is ModulLantario.Wahleinstellung Then
                    CType(ctr, Wahleinstellung).Visible = False
                ElseIf TypeOf ctr Is ModulLantario.Preisanzeige Then
                    CType(ctr, Preisanzeige).Visible = False
                End If
            Next ctr

            i_buttonChecked = 0

            configureForm()

            InputLog("Start zuordnung_baristauno")

            ' TypeOf yields False when ParentForm is Nothing, so a control with no Cis500 parent
            ' keeps its previous data object.
            If TypeOf Me.ParentForm Is ModulLantario.Cis500 Then
                Dim cis500par As ModulLantario.Cis500 = CType(Me.ParentForm, ModulLantario.Cis500)
                If Not cis500par Is Nothing Then
                    Me.m_IData = cis500par.getDataObj()
                End If
            End If
        Catch ex As Exception

            Fehler.Meldung(Fehler.Art.Warnung, "KeinAutomat", ex.Message, ex.StackTrace)
            ' When loading fails, the control disposes itself after showing the warning.
            MyBase.Dispose()      ' Close

        End Try
    End Sub

    Private Sub Zuordnung_BaristaUno_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        Try
            If Me.Visible Then

                If TypeOf Me.ParentForm Is ModulLantario.Cis500 Then
                    Dim cis500par As ModulLantario.Cis500 = CType(Me.ParentForm, ModulLantario.Cis500)
                    If Not cis500par Is Nothing Then
                        Me.m_IData = cis500par.getDataObj()

                        ' Eva6_1 shows a cash price plus two price lists and hides price B; every
                        ' other state shows price A and price B only.
                        If EvaState = newEvaState.Eva6_1 Then
                            If CountryCode = "Deutsch" Then
                                optPreisA.Text = "Barpreis"
                            Else
                                optPreisA.Text = "Cash price"
                            End If
                            optPreisliste1.Visible = True
                            optPreisliste2.Visible = True
                            optPreisB.Visible = False
                        Else
                            If CountryCode = "Deutsch" Then optPreisA.Text = "PreisA" Else optPreisA.Text = "PriceA"
                            optPreisliste1.Visible = False
                            optPreisliste2.Visible = False
                            optPreisB.Visible = True
                        End If
                        ' Selects price A each time the control is shown, before the values are
                        ' read in again.
                        optPreisA.Checked = True
                        ZuordnungWerteLesen()

                        UmToolTips()
                    End If
                End If
            End If

        Catch ex As Exception

            Fehler.Meldung(Fehler.Art.Warnung, "KeinAutomat", ex.Message, ex.StackTrace)

        End Try

    End Sub

    Private Sub Zuordnung_BaristaUno_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Leave
        Try

            InputLog("Ende zuordnung_baristauno")
            ' Saves on every Leave after logging; a failed save only produces a hint.
            DataSave()

        Catch ex As Exception

            Fehler.Meldung(Fehler.Art.Hinweis, "", ex.Message, ex.StackTrace)

        End Try
    End Sub

    Sub Preise_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Preise.Leave
        Try
            ' Leaving Preise resets both flags, so any change-all-prices mode ends once focus
            ' moves away.
            boolAllePreiseÄndern = False
            boolÄnderungsabfrage = False 'global declared

        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Hinweis, "", ex.Message, ex.StackTrace)

        End Try
    End Sub

#End Region

End Class
