''' <summary>
''' Shows a custom modal message box. MBox copies the text, the title and up to three button
''' captions onto FrmMessageBox, picks an icon and opens the form with ShowDialog.
''' </summary>
Module ModMessageBox
    Public Const TITLE = "Blackout"
    Public Const ERRORMSG = "Error"
    Public Message As Short
    Public Result As Short

    'This is returned by the form when something is clicked
    Public Function MBox(ByVal Mtxt As String, ByVal Mbut0 As String, ByVal Mbut1 As String, ByVal Mbut2 As String, Optional ByVal Micon As Integer = 0, Optional ByVal Mtitle As String = TITLE) As Integer
        FrmMessageBox.RTBMessage.Text = Mtxt
        FrmMessageBox.LblTitle.Text = "   " & Mtitle
        FrmMessageBox.BtnOne.Text = Mbut0
        FrmMessageBox.BtnTwo.Text = Mbut1
        FrmMessageBox.BtnThree.Text = Mbut2

        ' Micon 1 shows the info image and 2 the question image; any other value leaves the
        ' picture as it was.
        If Micon = 1 Then
            FrmMessageBox.PictureBox1.Image = My.Resources.MSGBInfo1
        ElseIf Micon = 2 Then
            FrmMessageBox.PictureBox1.Image = My.Resources.MsgboxQuestion1
        End If

        ' The second and third buttons are made visible only when their captions are not empty.
        If Mbut1 <> "" Then
            FrmMessageBox.BtnTwo.Visible = True
        End If
        If Mbut2 <> "" Then
            FrmMessageBox.BtnThree.Visible = True
        End If

        FrmMessageBox.ShowDialog()
    End Function
End Module
