''' <summary>
''' Shown at start while the copy is unregistered. A key goes to the maker's registration check; a
''' player who does not register goes on unregistered.
''' </summary>
Public Class Register

    Private Sub BtnRegister_Click(sender As System.Object, e As System.EventArgs) Handles BtnRegister.Click
        If TxtKey.Text.Trim() = "" Then
            MessageBox.Show(My.Settings.Sname & " please enter your registration key.", "Registration", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        If RegistrationCheck.CheckKey(TxtKey.Text.Trim()) Then
            My.Settings.Registered = True
            My.Settings.Save()
            Me.Close()
        Else
            MessageBox.Show(My.Settings.Sname & " this registration key was refused.", "Registration", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

    Private Sub BtnUnregistered_Click(sender As System.Object, e As System.EventArgs) Handles BtnUnregistered.Click
        Me.Close()
    End Sub

End Class
