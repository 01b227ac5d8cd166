''' <summary>
''' 設定画面（FrmProperty）のプロパティグリッドで編集する監視パス
''' </summary>
Public Class ClsSettings
    ''' <summary>
    ''' Five slots that the tests match in order to the settings WatchPath1 through WatchPath5.
    ''' </summary>
    Public Property 監視パス1 As String
    Public Property 監視パス2 As String
    Public Property 監視パス3 As String
    Public Property 監視パス4 As String
    Public Property 監視パス5 As String
End Class
