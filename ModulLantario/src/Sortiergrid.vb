' Shows, for sixteen coin slots, each coin's value and the cash box it is routed to. The Münzdaten
' setter stores the caller's array and copies its entries into the controls, matching each control
' to an entry by its TabIndex minus one. The shared ValueChanged handler writes user edits back
' into that same array. The constructor resolves the UI language before Load uses it to pick the
' tooltip text. Exceptions in Load and in the change handler are passed to FehlerMeldung rather
' than rethrown.
Option Explicit On
Imports System.Threading
Imports System.Globalization

Partial Public Class Sortiergrid

    ''' <summary>
    ''' Sixteen entries with indexes 0 to 15; entry i belongs to the controls whose TabIndex is i +
    ''' 1.
    ''' </summary>
    Private _Münzdaten(15) As newMünzdaten
    Private ToolTipInfo As New ToolTip
    ''' <summary>
    ''' One slot of the sort table: the value added to a cash box, and the box position the coin is
    ''' routed to.
    ''' </summary>
    Public Structure newMünzdaten
        Public Münzwertigkeit As Integer 'Welcher Wert der Kasse hinzugefügt wird
        Public Kassenposition As Integer 'An welcher Position die Kasse in ausgerichtet ist

    End Structure

    '##############################################################################################################################
    '********************************************** Konstruktor: New ******************************************
    '##############################################################################################################################
    Public Sub New()
        'Mehrsprachigkeit ermitteln
        Dim Kultur As CultureInfo = Threading.Thread.CurrentThread.CurrentUICulture
        ' Only the languages "de" and "en" are mapped, whatever the region (e.g. "de-DE"); any other
        ' language code is kept as is, and Load then sets no tooltip.
        CountryCode = Kultur.TwoLetterISOLanguageName
        If CountryCode = "de" Then
            CountryCode = "Deutsch"
        ElseIf CountryCode = "en" Then
            CountryCode = "Englisch"
        End If

        InitializeComponent()
    End Sub

    '##############################################################################################################################
    '********************************************** Prozedur: Sortiergrid_Load ******************************************
    '##############################################################################################################################
    Private Sub Sortiergrid_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Dim ctrl As Control
            ' Only direct children of this control are visited, so NumericUpDowns placed inside
            ' nested containers get no tooltip.
            For Each ctrl In Me.Controls
                If TypeOf ctrl Is NumericUpDown Then
                    With CType(ctrl, NumericUpDown)
                        If CountryCode = "Deutsch" Then
                            ToolTipInfo.SetToolTip(ctrl, "Münze wird in diese Kasse geroutet")
                        ElseIf CountryCode = "Englisch" Then
                            ToolTipInfo.SetToolTip(ctrl, "Coin will be routed in this cash box")
                        End If

                    End With
                End If

            Next
        Catch ex As Exception
            ' An exception while setting tooltips is reported through FehlerMeldung, and Load ends
            ' without rethrowing it.
            FehlerMeldung.Fehler.Meldung(FehlerMeldung.Fehler.Art.Fehler, , ex.Message, ex.StackTrace)
        End Try

    End Sub

    '##############################################################################################################################
    '********************************************** Property: Münzdaten *********************************************
    '##############################################################################################################################
    'Uebergeben der Münzdaten an die Lables und Numerics der Sortergridbox
    Public Overloads Property Münzdaten() As newMünzdaten()
        Get
            Return _Münzdaten
        End Get
        Set(ByVal Value As newMünzdaten())
            ' Arrays are reference types, so the grid keeps the caller's array itself, and later
            ' edits in the numeric fields change that array too. The array needs an entry for the
            ' highest TabIndex among the matched controls.
            _Münzdaten = Value
            Dim ctrl As Control
            For Each ctrl In Me.Controls
                'Zustaendig fuer die Darstellung der Kassenposition
                If TypeOf ctrl Is NumericUpDown Then
                    With CType(ctrl, NumericUpDown)
                        ' For example, the numeric field with TabIndex 3 shows entry 2. Setting
                        ' Value raises ValueChanged, which writes the same position back into that
                        ' entry. A position outside the control's Minimum and Maximum makes
                        ' NumericUpDown throw, and the setter does not catch it.
                        .Value = _Münzdaten(.TabIndex - 1).Kassenposition
                    End With
                End If
                'Zustaendig fuer die Darstellung der Muenzwertigkeit
                If TypeOf ctrl Is Label Then
                    With CType(ctrl, Label)
                        If .Name.StartsWith("lblWert") Then
                            ' Only labels whose name begins with lblWert are filled, and the
                            ' Integer is converted to text implicitly.
                            .Text = _Münzdaten(.TabIndex - 1).Münzwertigkeit
                        End If
                    End With
                End If
            Next
        End Set
    End Property

    '##############################################################################################################################
    '********************************************** Prozedur: numPos1_ValueChanged ******************************************
    '##############################################################################################################################
    Private Sub numPos1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles numPos1.ValueChanged, numPos2.ValueChanged, numPos3.ValueChanged, _
                                                                    numPos4.ValueChanged, numPos5.ValueChanged, numPos6.ValueChanged, numPos7.ValueChanged, numPos8.ValueChanged, _
                                                                    numPos9.ValueChanged, numPos10.ValueChanged, numPos11.ValueChanged, numPos12.ValueChanged, numPos13.ValueChanged, _
                                                                    numPos14.ValueChanged, numPos15.ValueChanged, numPos16.ValueChanged
        Try
            ' sender is accessed late-bound, so every control wired to this handler must have a
            ' TabIndex and a Value. The Decimal value is converted to Integer on assignment.
            _Münzdaten(sender.TabIndex - 1).Kassenposition = sender.Value
        Catch ex As Exception
            FehlerMeldung.Fehler.Meldung(FehlerMeldung.Fehler.Art.Fehler, , ex.Message, ex.StackTrace)
        End Try
    End Sub


    Private Sub Sortiergrid_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        ' The tooltip is created in code, not in the designer's component container, so it is
        ' released here when the grid is disposed.
        ToolTipInfo.Dispose()
    End Sub

End Class
