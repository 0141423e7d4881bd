'------------------------------------------------------------------------------
' My.Resources: キー配列 (mojidata) だけを持つ。
'------------------------------------------------------------------------------
Namespace My.Resources

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("talking.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        'キー配列: KEY#C0#C1#C2#C3#C4 の行を CR LF でつないだもの
        Friend ReadOnly Property mojidata() As String
            Get
                Return ResourceManager.GetString("mojidata")
            End Get
        End Property
    End Module
End Namespace
