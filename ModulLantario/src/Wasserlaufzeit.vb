''' <summary>
''' Shows the running time of a water valve in seconds, as DosierungHeiss works it out from the
''' quantity and the valve's calibration, behind its name (DefaultText).
''' </summary>
Public Class Wasserlaufzeit
    Inherits System.Windows.Forms.UserControl

    Private ReadOnly lblText As New Label()
    Private ReadOnly lblWert As New Label()
    Private ReadOnly tip As New ToolTip()
    Private m_Value As Double

    Public Sub New()
        lblText.TextAlign = ContentAlignment.MiddleLeft
        lblWert.TextAlign = ContentAlignment.MiddleRight
        lblText.Dock = DockStyle.Left
        lblWert.Dock = DockStyle.Fill
        ' Docking is applied from the last control added to the first. lblText therefore takes its
        ' left strip first, and lblWert fills only the remaining width.
        Controls.AddRange(New Control() {lblWert, lblText})
        ' Runs the setter so the value label shows "0.0 s" from the start instead of being empty.
        Value = 0
    End Sub

    Public Property DefaultText() As String
        Get
            Return lblText.Text
        End Get
        Set(ByVal value As String)
            lblText.Text = value
        End Set
    End Property

    Public Property ToolTipText() As String
        Get
            Return tip.GetToolTip(lblWert)
        End Get
        Set(ByVal value As String)
            tip.SetToolTip(lblWert, value)
        End Set
    End Property

    Public Property Value() As Double
        Get
            Return m_Value
        End Get
        Set(ByVal value As Double)
            m_Value = value
            ' The format rounds to one decimal and uses the current culture's decimal separator.
            ' For example, 7 shows "7.0 s" and 12.345 shows "12.3 s".
            lblWert.Text = String.Format("{0:0.0} s", value)
        End Set
    End Property

    Private Sub Wasserlaufzeit_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        tip.Dispose()
    End Sub

End Class
