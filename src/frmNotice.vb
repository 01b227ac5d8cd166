' Watches up to five folders named in the app settings for file writes, creations, deletions and
' renames, and reports changes as tray balloons or console lines. The load handler builds one
' FileSystemWatcher per usable setting and the tray icon; all watcher events are marshalled to the
' form's thread and share one timestamp that limits balloons to one per ten seconds. Clicking a
' balloon opens the folder of the file it reported, whose path is kept in the tray icon's Tag.
' Closing the form stops and disposes every watcher and hides the icon.
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices
Imports System.ComponentModel
Imports System.IO
Imports System.Windows.Forms
Imports System.Drawing

Public Class FrmNotice
    ''' <summary>
    ''' タスクトレイに表示するアイコン
    ''' </summary>
    ''' <remarks></remarks>
    Private _taskIcon As NotifyIcon = Nothing
    ''' <summary>
    ''' Five slots, one per WatchPath setting; a slot stays Nothing when its setting is blank or
    ''' names a missing folder, so every use checks for Nothing.
    ''' </summary>
    Dim watcher() As FileSystemWatcher = Nothing
    ''' <summary>
    ''' Time of the last balloon (or of form load), shared by all watchers; Watcher_Changed measures
    ''' the ten-second gap from it.
    ''' </summary>
    Dim lastWriteTimeSav As DateTime
    ''' <summary>
    ''' 応答可能フラグ
    ''' </summary>
    ''' <remarks></remarks>
    Private isFree As Boolean = True
    ''' <summary>
    ''' 読込完了フラグ
    ''' </summary>
    ''' <remarks></remarks>
    Private isLoad As Boolean = False
    Private Sub FrmNotice_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Indexes 0 to 4 give the five slots that the StartWatch calls below and the Closing loop
        ' rely on.
        ReDim watcher(4)

        StartWatch( _
            My.Settings.WatchPath1 _
            , 0)
        StartWatch( _
            My.Settings.WatchPath2 _
            , 1)
        StartWatch( _
            My.Settings.WatchPath3 _
            , 2)
        StartWatch( _
            My.Settings.WatchPath4 _
            , 3)
        StartWatch( _
            My.Settings.WatchPath5 _
            , 4)

        '------------------------
        'アイコンを作成
        '------------------------
        Me._taskIcon = New NotifyIcon()
        ' The menu is shared with the form, so its Settings and Exit items also work from the tray
        ' after the form is hidden.
        Me._taskIcon.Icon = My.Resources.app
        Me._taskIcon.ContextMenuStrip = Me.ContextMenuStrip
        Me._taskIcon.Visible = True

        AddHandler _taskIcon.BalloonTipClicked, AddressOf Me.BalloonClick

        ' Starting the clock at load means events in the first ten seconds after start-up raise no
        ' balloon.
        lastWriteTimeSav = Now

    End Sub
    Private Sub FrmNotice_Shown(sender As Object, e As System.EventArgs) Handles MyBase.Shown
        ' isLoad stays False only when none of the five settings produced a watcher, so the user
        ' is sent straight to the settings dialog.
        If isLoad = False Then
            MsgBox("監視パスを設定してください")
            ShowSetting()
        End If
    End Sub

    Private Sub FrmNotice_SizeChanged(sender As Object, e As System.EventArgs) Handles MyBase.SizeChanged
        If (Me.WindowState = FormWindowState.Minimized) Then
            Me.ShowInTaskbar = False
        Else
            Me.ShowInTaskbar = True
        End If
    End Sub
    ''' <summary>
    ''' Events are switched off before Dispose so no handler runs on a half-released watcher, and
    ''' hiding the icon removes it from the tray instead of leaving it until the shell notices.
    ''' </summary>
    Private Sub FrmNotice_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        For i = 0 To 4
            If IsNothing(watcher(i)) = False Then
                watcher(i).EnableRaisingEvents = False
                watcher(i).Dispose()
                watcher(i) = Nothing
            End If
        Next

        If IsNothing(_taskIcon) = False Then
            _taskIcon.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Minimizing hides the form entirely, leaving the tray icon as the only way back to its menu.
    ''' </summary>
    Private Sub FrmNotice_Deactivate(sender As Object, e As System.EventArgs) Handles MyBase.Deactivate
        If (Me.WindowState = FormWindowState.Minimized) Then
            Application.DoEvents()
            Me.ShowInTaskbar = False
            Me.Hide()
        End If
    End Sub

    ''' <summary>
    ''' Creates a watcher in slot vIndex only for a non-blank path to an existing folder; otherwise
    ''' the slot is left unchanged and nothing is reported.
    ''' </summary>
    Private Sub StartWatch(vWatchPath As String, vIndex As Integer)
        If IsNothing(vWatchPath) = False AndAlso _
            vWatchPath.Trim() <> "" AndAlso _
            System.IO.Directory.Exists(vWatchPath) = True _
            Then
            '------------------------
            '監視の対象とするファイルシステムの設定
            '------------------------
            watcher(vIndex) = New System.IO.FileSystemWatcher()

            'コンピュータ上の、監視するべきディレクトリ又はファイルのパスを設定します。
            watcher(vIndex).Path = vWatchPath

            '通知するイベントの種類を決定します。
            watcher(vIndex).NotifyFilter = IO.NotifyFilters.LastWrite

            'イベントを通知する対象となるファイルの種類を指定します。 
            watcher(vIndex).Filter = ""

            'サブディレクトリも通知する方を設定します。
            watcher(vIndex).IncludeSubdirectories = False

            'イベントをフォームのスレッドで受け取ります（バルーン表示のため）。
            watcher(vIndex).SynchronizingObject = Me


            '------------------------
            'イベントハンドラの設定。
            '------------------------
            'ファイルに変更があった時に行う処理。
            AddHandler watcher(vIndex).Changed, AddressOf Watcher_Changed
            'ファイル等が作成された時に行う処理。
            AddHandler watcher(vIndex).Created, AddressOf Watcher_Changed
            'ファイルが削除された時に行う処理。
            AddHandler watcher(vIndex).Deleted, AddressOf Watcher_Changed
            'ファイル名が変更された時に行う処理。
            AddHandler watcher(vIndex).Renamed, AddressOf Watcher_Renamed

            '------------------------
            '有効に設定。
            '------------------------
            watcher(vIndex).EnableRaisingEvents = True

            ' Set when at least one watcher starts; FrmNotice_Shown reads it to decide whether to
            ' prompt for settings.
            isLoad = True
        End If
    End Sub

    ''' <summary>
    ''' 設定
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub 設定ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 設定ToolStripMenuItem.Click
        ShowSetting()
    End Sub

    Private Sub ShowSetting()
        ' isFree picks the simple dialog when True and the full PropertyGrid dialog when False;
        ' nothing in this form changes it from True.
        If isFree = True Then
            'シンプル設定画面
            Using f As New MonitorNotice.FrmPropertyOne
                f.ShowDialog()
            End Using
        Else
            Using f As New MonitorNotice.FrmProperty
                f.ShowDialog()
            End Using
        End If
    End Sub

    ''' <summary>
    ''' 終了
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub 終了ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 終了ToolStripMenuItem.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' タスクトレイに退避
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub BtnTask_Click(sender As System.Object, e As System.EventArgs) Handles BtnTask.Click
        Me.WindowState = FormWindowState.Minimized
    End Sub

    ''' <summary>
    ''' Handles Changed, Created and Deleted from every watcher; the ten-second gate is checked
    ''' first, so a Created or Deleted event that passes also consumes the window and delays the
    ''' next balloon.
    ''' </summary>
    Private Sub Watcher_Changed(ByVal source As Object, ByVal e As System.IO.FileSystemEventArgs)
        Dim oInfo As New System.IO.FileInfo(e.FullPath)

        ' Compares the file's own write time with the last balloon time. Example: balloon at
        ' 12:00:00, write at 12:00:07 gives 7, ignored; write at 12:00:12 gives 12, shown.
        ' A deleted file has no write time (FileInfo gives 1601), so its event's time is used.
        Dim dtWrite As DateTime = If(e.ChangeType = WatcherChangeTypes.Deleted, Now, oInfo.LastWriteTime)
        If dtWrite.Subtract(lastWriteTimeSav).TotalSeconds >= 10 Then
            ' The clock is reset to the handling time, not to dtWrite, so the next accepted event
            ' must come ten seconds after this one was processed.
            lastWriteTimeSav = Now

            Dim stDate As String = Now.ToString("yyyy-MM-dd HH:mm:ss")
            Dim stFileName As String = System.IO.Path.GetFileName(e.FullPath)

            ' Only Changed events produce a balloon; Created and Deleted are written to the
            ' console, and Renamed goes to its own handler without the time gate.
            Select Case e.ChangeType

                Case WatcherChangeTypes.Changed

                    '------------------------
                    '通知アイコンの設定
                    '------------------------
                    Me._taskIcon.BalloonTipText = stFileName & _
                        "が変更されました。" & vbCrLf & stDate
                    '値を格納（バルーンクリック時に値を使用する）
                    Me._taskIcon.Tag = e.FullPath
                    '通知時間
                    Me._taskIcon.ShowBalloonTip(50)

                Case WatcherChangeTypes.Created
                    Console.WriteLine(stFileName & "が作成されました。" + stDate)

                Case WatcherChangeTypes.Deleted
                    Console.WriteLine(stFileName & "が削除されました。" + stDate)
            End Select
        End If
    End Sub

    Private Sub Watcher_Renamed( _
        ByVal source As Object, _
        ByVal e As System.IO.RenamedEventArgs)
        Console.WriteLine( _
            "ファイル 「" & e.FullPath & _
            "」の名前が変更されました。")
    End Sub

    ''' <summary>
    ''' バルーンクリック時　アクション
    ''' </summary>
    ''' <param name="source">通知アイコン（タグに値を格納）</param>
    ''' <param name="e">空　を表す</param>
    ''' <remarks></remarks>
    Private Sub BalloonClick(source As NotifyIcon, e As EventArgs)
        'ｿｰｽの値を確認（後発でClick実行時に）
        Console.WriteLine(source.Tag)

        'ファイルのパスを取得する
        Dim path As String = CType(source.Tag, String).Trim()
        ' For Tag "C:\data\a.txt" the folder is "C:\data", which Process.Start hands to the shell
        ' to open; a blank Tag or a folder removed since the balloon does nothing.
        If path <> "" Then
            'ファイルがあるフォルダをエクスプローラで開く
            Dim strDir = System.IO.Path.GetDirectoryName(path)
            If System.IO.Directory.Exists(strDir) = True Then
                System.Diagnostics.Process.Start(strDir)
            End If
        End If

    End Sub


End Class
