''' <summary>
''' A reminder dialog: Register hands the registration link to ShellExecute with the "open" verb,
''' and Continue closes the dialog.
''' </summary>
Public Class Register

    Private Sub BtnRegister_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRegister.Click
        'Opens the registration page in the browser
        ShellExecute(0, "open", STR_LINK, "", "", SW_SHOWNORMAL)
    End Sub

    Private Sub BtnContinue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnContinue.Click
        Me.Close()
    End Sub

End Class
