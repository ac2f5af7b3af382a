''' <summary>
''' Manages a settings form: the Windows-authentication checkbox disables the login and password
''' boxes, and the browse button opens a file dialog preset from the current path text, keeping the
''' chosen executable only if the user confirms.
''' </summary>
Public Class frmSettings

    Private Sub chkIsWinAutentification_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkIsWinAutentification.CheckedChanged
        SetEnabledLoginPwd()

    End Sub

    Private Sub SetEnabledLoginPwd()
        txtSCCM_Login.Enabled = Not chkIsWinAutentification.Checked
        txtSCCM_Pwd.Enabled = Not chkIsWinAutentification.Checked
    End Sub

    Private Sub btnOpenFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpenFile.Click
        Dim rc_path As String = ""
        Dim file_name As String = ""
        Dim pos_slash As Integer

        pos_slash = txtRC_path.Text.LastIndexOf("\")

        ' No backslash, or one at index 0, leaves folder and name empty; "C:\tools\rc.exe" splits
        ' into "C:\tools" and "rc.exe".
        If pos_slash > 0 Then
            rc_path = txtRC_path.Text.Substring(0, pos_slash)
            file_name = txtRC_path.Text.Substring(pos_slash + 1)
        End If

        OpenFileDialog1.FileName = file_name
        OpenFileDialog1.Filter = "Иполняемые файлы|*.exe"
        OpenFileDialog1.Title = "Выберите файл rc.exe"
        OpenFileDialog1.Multiselect = False
        OpenFileDialog1.InitialDirectory = rc_path

        ' Cancelling leaves the old path text unchanged.
        If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            txtRC_path.Text = OpenFileDialog1.FileName
        End If
    End Sub
End Class
