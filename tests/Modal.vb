Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' テスト用：画面を操作している間に開いたモーダル画面を記録して閉じる
''' </summary>
Friend Module Modal
    ''' <summary>
    ''' action の間に開いたメッセージボックスの本文（ダイアログはクラス名）を開いた順に返す
    ''' </summary>
    Function Run(action As Action) As List(Of String)
        Dim seen As New List(Of String)
        ' The timer ticks on the UI thread, and a modal dialog's own message loop keeps
        ' dispatching those ticks, so the handler can close a dialog that blocks the action.
        Using t As New Timer()
            t.Interval = 100
            AddHandler t.Tick, Sub()
                                   ' The list is copied first because closing a form changes
                                   ' OpenForms during the loop.
                                   For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                       If f.Modal Then
                                           ' A modal form that has a private msgbox_text field is
                                           ' recorded by that text, and any other modal form by
                                           ' its type name.
                                           Dim fi As FieldInfo = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                                           seen.Add(If(fi Is Nothing, f.GetType().Name, CStr(fi.GetValue(f))))
                                           f.Close()
                                       End If
                                   Next
                               End Sub
            t.Start()
            action()
            ' Pumping after the action catches dialogs that open late, such as those raised during
            ' Load.
            Pump(500)
        End Using
        Return seen
    End Function

    ''' <summary>
    ''' ms ミリ秒の間、画面のメッセージを処理する
    ''' </summary>
    Sub Pump(ms As Integer)
        Dim until As DateTime = Now.AddMilliseconds(ms)
        Do While Now < until
            ' DoEvents lets timer ticks and calls queued to this thread run while the test waits.
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
    End Sub

    ''' <summary>
    ''' フォームの Private フィールドを読む
    ''' </summary>
    Function Field(o As Object, name As String) As Object
        ' GetField returns Nothing for an unknown name, so a wrong field name fails here with a
        ' NullReferenceException.
        Return o.GetType().GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(o)
    End Function

    ''' <summary>
    ''' At least five values are needed, and the settings are changed only in memory, without Save.
    ''' </summary>
    Sub SetPaths(ParamArray p() As String)
        With Global.MonitorNotice.My.MySettings.Default
            .WatchPath1 = p(0) : .WatchPath2 = p(1) : .WatchPath3 = p(2) : .WatchPath4 = p(3) : .WatchPath5 = p(4)
        End With
    End Sub

    ''' <summary>
    ''' Values come back in the same slot order that SetPaths takes.
    ''' </summary>
    Function Paths() As String()
        With Global.MonitorNotice.My.MySettings.Default
            Return {.WatchPath1, .WatchPath2, .WatchPath3, .WatchPath4, .WatchPath5}
        End With
    End Function
End Module
