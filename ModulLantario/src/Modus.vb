''' <summary>
''' Chooses between the normal and the expert mode (ModusExpert). The expert mode needs the
''' password strPasswort; OK with a wrong password keeps the dialog open.
''' </summary>
Public Class Modus
    Inherits System.Windows.Forms.Form

    Friend WithEvents optNormal As New RadioButton()
    Friend WithEvents optExperte As New RadioButton()
    Friend WithEvents txtPasswort As New TextBox()
    Friend WithEvents cmdOk As New Button()
    Friend WithEvents cmdAbbrechen As New Button()

    Public Sub New()
        ' Any CountryCode other than "Englisch" gives the German texts.
        Dim Deutsch As Boolean = CountryCode <> "Englisch"
        Text = If(Deutsch, "Modus", "Mode")
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False
        MinimizeBox = False
        StartPosition = FormStartPosition.CenterParent
        ClientSize = New Size(260, 140)
        optNormal.SetBounds(12, 12, 230, 22)
        optNormal.Text = If(Deutsch, "Normalmodus", "Normal mode")
        optExperte.SetBounds(12, 38, 230, 22)
        optExperte.Text = If(Deutsch, "Expertenmodus, Passwort:", "Expert mode, password:")
        txtPasswort.SetBounds(30, 64, 212, 22)
        txtPasswort.UseSystemPasswordChar = True
        cmdOk.SetBounds(86, 100, 75, 26)
        cmdOk.Text = "OK"
        cmdAbbrechen.SetBounds(167, 100, 75, 26)
        cmdAbbrechen.Text = If(Deutsch, "Abbrechen", "Cancel")
        ' Cancel closes the dialog without touching ModusExpert.
        cmdAbbrechen.DialogResult = DialogResult.Cancel
        AcceptButton = cmdOk
        CancelButton = cmdAbbrechen
        Controls.AddRange(New Control() {optNormal, optExperte, txtPasswort, cmdOk, cmdAbbrechen})
        ' The dialog opens showing the current mode. The password box is enabled only when expert
        ' is selected.
        optExperte.Checked = ModusExpert
        optNormal.Checked = Not ModusExpert
        txtPasswort.Enabled = ModusExpert
    End Sub

    Private Sub optExperte_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles optExperte.CheckedChanged
        txtPasswort.Enabled = optExperte.Checked
    End Sub

    Private Sub cmdOk_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdOk.Click
        ' The password is checked only on a switch from normal to expert. Staying expert or going
        ' back to normal needs no password. On a wrong password, Return leaves DialogResult unset,
        ' so the modal dialog stays open.
        If optExperte.Checked And Not ModusExpert And txtPasswort.Text <> strPasswort Then
            MyMsg(If(CountryCode = "Englisch", "Wrong password", "Falsches Passwort"), MsgBoxStyle.Exclamation)
            txtPasswort.Focus()
            Return
        End If
        ' ModusExpert changes only after the check passes. Setting DialogResult then closes the
        ' modal dialog with OK.
        ModusExpert = optExperte.Checked
        DialogResult = DialogResult.OK
    End Sub

End Class
