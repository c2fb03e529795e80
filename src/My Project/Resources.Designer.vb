Namespace My.Resources

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("BlueM.Win.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property control_pause_blue() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("control_pause_blue"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property control_play_blue() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("control_play_blue"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property control_stop_blue() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("control_stop_blue"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Icon_Error() As System.Drawing.Icon
            Get
                Return CType(ResourceManager.GetObject("Icon_Error"), System.Drawing.Icon)
            End Get
        End Property

        Friend ReadOnly Property Icon_Warning() As System.Drawing.Icon
            Get
                Return CType(ResourceManager.GetObject("Icon_Warning"), System.Drawing.Icon)
            End Get
        End Property

        Friend ReadOnly Property sound() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("sound"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Warning() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Warning"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property wave() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("wave"), System.Drawing.Bitmap)
            End Get
        End Property

    End Module

End Namespace
