Namespace My.Resources

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module media

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("APPCtrlInfo.media", GetType(media).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property CtrlMedia() As Global.System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("CtrlMedia")
            End Get
        End Property
    End Module
End Namespace
