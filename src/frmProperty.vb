''' <summary>
''' Edits the five watch-folder settings in a PropertyGrid bound to a ClsSettings copy, validates
''' them and saves them. OK requires at least one non-blank path and every non-blank path to exist;
''' then it saves and restarts the application so FrmNotice rebuilds its watchers from the new
''' values. Cancel closes without saving.
''' </summary>
Public Class FrmProperty
    Private Sub FrmProperty_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim objClass As New ClsSettings()
        objClass.監視パス1 = My.Settings.WatchPath1
        objClass.監視パス2 = My.Settings.WatchPath2
        objClass.監視パス3 = My.Settings.WatchPath3
        objClass.監視パス4 = My.Settings.WatchPath4
        objClass.監視パス5 = My.Settings.WatchPath5

        PropertyGrid.SelectedObject = objClass
        ' Widens the name column to 90 pixels so the property labels are readable.
        SetLabelColumnWidth(PropertyGrid, 90)
    End Sub

    Private Sub BtnOK_Click(sender As System.Object, e As System.EventArgs) Handles BtnOK.Click
        ' Declared As Object, so the property reads below are late-bound and need Option Strict
        ' Off.
        Dim objClass As Object = PropertyGrid.SelectedObject

        ' A Nothing setting joins as an empty string, so five blank or whitespace-only paths trim
        ' to "" and the save is refused.
        If CStr(objClass.監視パス1 & _
           objClass.監視パス2 & _
           objClass.監視パス3 & _
           objClass.監視パス4 & _
           objClass.監視パス5).Trim() = "" Then
            MsgBox("監視パスは最低1件設定してください")
            Exit Sub
        End If

        '存在チェック
        If IsPath(CStr(objClass.監視パス1), "監視パス1") = True AndAlso _
           IsPath(CStr(objClass.監視パス2), "監視パス2") = True AndAlso _
           IsPath(CStr(objClass.監視パス3), "監視パス3") = True AndAlso _
           IsPath(CStr(objClass.監視パス4), "監視パス4") = True AndAlso _
           IsPath(CStr(objClass.監視パス5), "監視パス5") = True Then
        Else
            Exit Sub
        End If

        My.Settings.WatchPath1 = objClass.監視パス1
        My.Settings.WatchPath2 = objClass.監視パス2
        My.Settings.WatchPath3 = objClass.監視パス3
        My.Settings.WatchPath4 = objClass.監視パス4
        My.Settings.WatchPath5 = objClass.監視パス5

        objClass = Nothing

        ' Saved before Application.Restart, since the restarted process reads the settings from
        ' storage.
        My.Settings.Save()

        ''設定を反映されるため、一度終了しておく
        Application.Restart()
    End Sub

    Private Sub BtnCancel_Click(sender As System.Object, e As System.EventArgs) Handles BtnCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' 項目名のカラム幅を設定する。
    ''' </summary>
    ''' <param name="grid">プロパティグリッド。</param>
    ''' <param name="width">カラム幅。</param>
    Private Sub SetLabelColumnWidth(ByVal grid As System.Windows.Forms.PropertyGrid, ByVal width As Integer)
        ' Reaches the grid's non-public gridView field and its MoveSplitterTo method by
        ' reflection; if either is missing the method just returns and the default width stays.
        If (grid Is Nothing) Then
            Return
        End If

        '
        ' 項目/値の境界を指定するコントロール (gridView)
        '
        Dim fi As System.Reflection.FieldInfo = _
                        grid.GetType().GetField( _
                                "gridView", _
                                System.Reflection.BindingFlags.Instance _
                                    Or System.Reflection.BindingFlags.NonPublic)

        If (fi Is Nothing) Then
            Return
        End If

        '
        ' 境界を指定する関数 (MoveSplitterTo) を取得する。
        '
        Dim ctrl As Control = fi.GetValue(grid)
        If (ctrl Is Nothing) Then
            Return
        End If

        Dim mi As System.Reflection.MethodInfo = _
                        ctrl.GetType().GetMethod("MoveSplitterTo", _
                            System.Reflection.BindingFlags.Instance _
                                Or System.Reflection.BindingFlags.NonPublic)

        If (mi Is Nothing) Then
            Return
        End If
        '
        ' 関数を実行する。
        '
        mi.Invoke(ctrl, New Object() {width})

    End Sub

    ''' <summary>
    ''' パス入力チェック
    ''' </summary>
    ''' <param name="vPath">パス</param>
    ''' <param name="vName">呼出元の場所を示す名称</param>
    ''' <returns>True:正常　False：異常</returns>
    ''' <remarks></remarks>
    Private Function IsPath(vPath As String, vName As String) As Boolean
        ' Blank or Nothing counts as valid because an unused slot is allowed; only a filled-in
        ' folder that does not exist fails.
        If IsNothing(vPath) = True OrElse vPath.Trim() = "" Then
            Return True
        End If

        If Not System.IO.Directory.Exists(vPath) Then
            MsgBox(vName & "に存在しないパスが設定されています")
            Return False
        End If

        Return True
    End Function

End Class
