''' <summary>
''' シンプル設定画面：監視パス1だけを設定する
''' </summary>
Public Class FrmPropertyOne
    ''' <summary>
    ''' The box starts with the stored WatchPath1, so reopening the dialog shows the value last
    ''' saved.
    ''' </summary>
    Private Sub FrmPropertyOne_Load(sender As Object, e As EventArgs) Handles Me.Load
        TxtWatchPath.Text = My.Settings.WatchPath1
    End Sub

    Private Sub BtnOK_Click(sender As System.Object, e As System.EventArgs) Handles BtnOK.Click
        Dim vPath As String = TxtWatchPath.Text

        ' Trim only decides emptiness, so input of only spaces is rejected, but a non-blank value
        ' is checked and saved untrimmed.
        If vPath.Trim() = "" Then
            MsgBox("監視パスを設定してください")
            Exit Sub
        End If

        '存在チェック
        If Not System.IO.Directory.Exists(vPath) Then
            MsgBox("監視パスに存在しないパスが設定されています")
            Exit Sub
        End If

        ' This runs only after both checks pass, so a rejected entry leaves the stored setting
        ' untouched.
        My.Settings.WatchPath1 = vPath

        ' 監視は FrmNotice_Load でしか作られないため、保存してから再起動する
        My.Settings.Save()

        ''設定を反映されるため、一度終了しておく
        Application.Restart()
    End Sub

    Private Sub BtnCancel_Click(sender As System.Object, e As System.EventArgs) Handles BtnCancel.Click
        ' Closing without saving discards whatever was typed in the box.
        Me.Close()
    End Sub
End Class
