Imports System.IO

Public Class DialogTests
    ''' <summary>
    ''' Slot 1 is the temp directory, which exists, and slots 2 and 4 are empty, so the tests cover
    ''' filled and blank slots together.
    ''' </summary>
    Private ReadOnly saved As String() = {Path.GetTempPath(), "", "/saved/3", "", "/saved/5"}

    <Fact>
    Public Sub 設定画面は保存済みの5件を表示する()
        SetPaths(saved)
        Using f As New FrmProperty
            ' Show runs the form's Load, and Modal.Run closes any dialog it raises so the test
            ' cannot hang.
            Modal.Run(Sub() f.Show())
            Dim o As ClsSettings = f.PropertyGrid.SelectedObject
            Assert.Equal(saved, {o.監視パス1, o.監視パス2, o.監視パス3, o.監視パス4, o.監視パス5})
        End Using
    End Sub

    <Fact>
    Public Sub 設定画面は空欄と存在しないパスを保存せずキャンセルで閉じる()
        SetPaths(saved)
        Using f As New FrmProperty
            Modal.Run(Sub() f.Show())
            Dim o As ClsSettings = f.PropertyGrid.SelectedObject
            ' With slots 2 and 4 already empty, this leaves every slot empty or a single space,
            ' which must trigger the at-least-one message.
            o.監視パス1 = "" : o.監視パス3 = "" : o.監視パス5 = " "
            Assert.Equal({"監視パスは最低1件設定してください"}, Modal.Run(Sub() f.BtnOK.PerformClick()))
            ' Slot 5 is still a single space, yet the only expected message names slot 3, so a
            ' blank slot is not reported as missing and the bad slot is named by its number.
            o.監視パス1 = Path.GetTempPath() : o.監視パス3 = "/no/such/dir"
            Assert.Equal({"監視パス3に存在しないパスが設定されています"}, Modal.Run(Sub() f.BtnOK.PerformClick()))
            ' Edits on the grid object must not reach the settings while OK keeps failing.
            Assert.Equal(saved, Paths())
            f.BtnCancel.PerformClick()
            ' Closing a form shown with Show disposes it, which the test uses as proof that Cancel
            ' closed the form.
            Assert.True(f.IsDisposed)
            Assert.Equal(saved, Paths())
        End Using
    End Sub

    <Fact>
    Public Sub シンプル設定画面は監視パス1を表示する()
        SetPaths(saved)
        Using f As New FrmPropertyOne
            Modal.Run(Sub() f.Show())
            Assert.Equal(saved(0), f.TxtWatchPath.Text)
        End Using
    End Sub

    <Fact>
    Public Sub シンプル設定画面は空欄と存在しないパスを保存せずキャンセルで閉じる()
        SetPaths(saved)
        Using f As New FrmPropertyOne
            Modal.Run(Sub() f.Show())
            ' A lone space counts as empty because the form trims before comparing.
            f.TxtWatchPath.Text = " "
            Assert.Equal({"監視パスを設定してください"}, Modal.Run(Sub() f.BtnOK.PerformClick()))
            f.TxtWatchPath.Text = "/no/such/dir"
            Assert.Equal({"監視パスに存在しないパスが設定されています"}, Modal.Run(Sub() f.BtnOK.PerformClick()))
            Assert.Equal(saved, Paths())
            ' A value is typed and then cancelled, so the unchanged settings show that Cancel
            ' discards it.
            f.TxtWatchPath.Text = "/cancelled"
            f.BtnCancel.PerformClick()
            Assert.True(f.IsDisposed)
            Assert.Equal(saved, Paths())
        End Using
    End Sub
End Class
