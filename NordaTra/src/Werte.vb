''' <summary>
''' Dialog that, when OK is clicked, copies dupWert's value into the public ReturnWert field for the
''' caller to read.
''' </summary>
Public Class Werte
    Public ReturnWert As Decimal

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        ReturnWert = dupWert.Value

    End Sub
End Class
