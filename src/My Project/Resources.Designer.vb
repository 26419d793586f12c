Namespace My.Resources

    ''' <summary>
    ''' The pictures of My Project\Resources.resx.
    ''' </summary>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("PocketGearGear.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        ''' <summary>
        ''' The picture on the version panel of Form_Pref.
        ''' </summary>
        Friend ReadOnly Property bg() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("bg"), Global.System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
