' User control part holding shared data-object arrays and a tooltip, releasing the tooltip and
' designer components on disposal.
Partial Public Class AutomatenspezifischCis500
    Inherits System.Windows.Forms.UserControl

    Public KontrollFlags(31) As BasisModul.DataObj 'Für interne Checks und Codetausch, W11...W41
    Public NewEvaPreis(60) As BasisModul.DataObj 'Für Neuen Preis Anzeige, PistEPreis(1-2),EPreis(1-15), ZPreis(1-10...
    Public ToolTipInfo As New ToolTip

    Public Sub New()
        InitializeComponent()
    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            ' The tooltip is not in the designer's components container, so it is released here.
            ToolTipInfo.Dispose()
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' Always runs, even from the finalizer path.
        MyBase.Dispose(disposing)
    End Sub

End Class
