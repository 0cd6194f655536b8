Public Class FrmMessageBox

    Private Sub Btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOne.Click, BtnTwo.Click, BtnThree.Click
        'Tells the caller of MBox which button was clicked: 0 first, 1 second, 2 third
        If sender Is BtnOne Then
            Message = 0
        ElseIf sender Is BtnTwo Then
            Message = 1
        Else
            Message = 2
        End If
        ' MBox shows the second and third buttons again only when it gives them a caption.
        BtnTwo.Visible = False
        BtnThree.Visible = False
        Me.Close()
    End Sub

End Class
