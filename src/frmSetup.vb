Public Class frmSetup

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click

        Dim pathQsl As String = txtPatheQsl.Text.Trim

        ' The card folder must end with "\": LoadImage and the rename append file names to it.
        If pathQsl.EndsWith("\") = False Then pathQsl = pathQsl & "\"

        Settings.SetSetting("Path Directory eQSL", pathQsl)
        Settings.SetSetting("User eQSL", txtUser.Text.Trim)
        Settings.SetSetting("Password eQSL", txtPassword.Text)

        ' Reload the main window from the new settings.
        frmMain.Init()

        Me.Close()

    End Sub

End Class
