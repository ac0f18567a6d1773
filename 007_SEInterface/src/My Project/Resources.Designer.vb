Namespace My.Resources
    ''' <summary>The project's resources (My Project\Resources.resx).</summary>
    Friend Module Resources
        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("SE_Interface.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property Undo16() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Undo16"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Redo16() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Redo16"), Global.System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
