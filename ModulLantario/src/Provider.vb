' Forwards the Enter event of each of the three option controls as its own public event,
' Prov1_Enter to Prov3_Enter, passing the original sender and arguments unchanged. A parent form
' can then react when one of the provider options gets focus without handling the inner controls
' directly.
Partial Public Class Provider

    Sub New()
        MyBase.New

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

    End Sub

    Public Delegate Sub ProvEnterEventHandler(ByVal sender As Object, ByVal e As EventArgs)

    Public Event Prov1_Enter As ProvEnterEventHandler
    Public Event Prov2_Enter As ProvEnterEventHandler
    Public Event Prov3_Enter As ProvEnterEventHandler

    Private Sub optProvider1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles optProvider1.Enter
        RaiseEvent Prov1_Enter(sender, e)
    End Sub

    Private Sub optProvider2_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles optProvider2.Enter
        RaiseEvent Prov2_Enter(sender, e)
    End Sub

    Private Sub optProvider3_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles optProvider3.Enter
        RaiseEvent Prov3_Enter(sender, e)
    End Sub
End Class
