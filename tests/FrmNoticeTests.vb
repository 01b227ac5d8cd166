Imports System.IO

Public Class FrmNoticeTests
    Implements IDisposable

    ''' <summary>
    ''' A random name under the temp folder gives each test instance its own directory, made in the
    ''' constructor and removed with its contents in Dispose.
    ''' </summary>
    Private ReadOnly dir As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())

    Public Sub New()
        Directory.CreateDirectory(dir)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Directory.Delete(dir, True)
    End Sub

    <Fact>
    Public Sub 起動すると監視パスを監視しトレイにアイコンを出す()
        SetPaths(dir, "", "", "", "")
        Using f As New FrmNotice
            Assert.Empty(Modal.Run(Sub() f.Show()))
            ' The watchers are kept in an array by slot, and unused slots stay Nothing rather than
            ' holding an idle watcher.
            Dim w As FileSystemWatcher() = Field(f, "watcher")
            Assert.Equal(dir, w(0).Path)
            Assert.True(w(0).EnableRaisingEvents)
            Assert.All(w.Skip(1), Sub(x) Assert.Null(x))
            Dim icon As NotifyIcon = Field(f, "_taskIcon")
            Assert.NotNull(icon.Icon)
            Assert.True(icon.Visible)
            f.Close()
        End Using
    End Sub

    <Fact>
    Public Sub 監視できるパスが無ければ設定を促して設定画面を開く()
        ' Slot 1 is empty, slot 2 names a directory that was never created, and slot 3 is a space,
        ' so no slot can be watched; the form prompts and then opens FrmPropertyOne modally,
        ' recorded by its class name.
        SetPaths("", Path.Combine(dir, "none"), " ", "", "")
        Using f As New FrmNotice
            Assert.Equal({"監視パスを設定してください", "FrmPropertyOne"}, Modal.Run(Sub() f.Show()))
            f.Close()
        End Using
    End Sub

    <Fact>
    Public Sub 書き込みは前のバルーンから10秒以上ならフォームのスレッドでバルーンに出す()
        SetPaths(dir, "", "", "", "")
        Using f As New FrmNotice
            Modal.Run(Sub() f.Show())
            Dim icon As NotifyIcon = Field(f, "_taskIcon")

            ' 更新日時を15秒先にして、10秒待たずに「10秒以上あと」の書き込みにする
            Dim a As String = Path.Combine(dir, "a.txt")
            File.WriteAllText(a, "x")
            File.SetLastWriteTime(a, Now.AddSeconds(15))
            Threading.Thread.Sleep(500)
            ' Without pumping messages the balloon is still blank, because the update has to run
            ' on the form's thread.
            Assert.Equal("", icon.BalloonTipText)
            Pump(1000)
            ' The text is the file name, a CRLF, and the write time as yyyy-MM-dd HH:mm:ss.
            Assert.Matches("^a\.txtが変更されました。\r\n\d{4}-\d\d-\d\d \d\d:\d\d:\d\d$", icon.BalloonTipText)
            Assert.Equal(a, icon.Tag)

            ' This write is stamped now, less than 10 seconds after a.txt's time 15 seconds ahead,
            ' so the balloon must still show a.txt.
            File.WriteAllText(Path.Combine(dir, "b.txt"), "x")
            Pump(1000)
            Assert.StartsWith("a.txt", icon.BalloonTipText)
            f.Close()
        End Using
    End Sub
End Class
