' Dialog for entering an offset as text. Each time the form is activated, focus goes to edtOffset.
' OK and Cancel set the matching DialogResult and close the form. The caller then reads the typed
' text through offset(). No parsing or validation happens in the handlers, so whatever was typed,
' including an empty string, is passed on.
Partial Public Class Offset
    Dim m_fOffset As Double

#Region "Eigene Funktionen"
    Private Sub Offset_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Activated
        edtOffset.Focus()
    End Sub
#End Region

#Region "TableLayout Funktionen"
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' Setting DialogResult lets a caller of ShowDialog tell OK from Cancel.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
#End Region

#Region "Controls Funktionen"
    Private Sub edtOffset_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles edtOffset.TextChanged

    End Sub

    Private Sub edtOffset_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles edtOffset.KeyPress

    End Sub
#End Region

#Region "Objekt Funktionen"
    ''' <summary>
    ''' Returns the raw text, not a number, so callers must convert it and handle empty or
    ''' non-numeric input.
    ''' </summary>
    Public Function offset() As String

        Return edtOffset.Text

    End Function
#End Region

    Private Sub TableLayoutPanel1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles TableLayoutPanel1.Paint

    End Sub
End Class
