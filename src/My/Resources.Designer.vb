Option Strict On
Option Explicit On


Namespace My.Resources

    '厳密に型指定されたリソース クラス (My/Resources.resx)
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("MonitorNotice.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        'タスクトレイのアイコン
        Friend ReadOnly Property app() As Global.System.Drawing.Icon
            Get
                Return CType(ResourceManager.GetObject("app"), Global.System.Drawing.Icon)
            End Get
        End Property
    End Module
End Namespace
