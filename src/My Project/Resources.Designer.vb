Namespace My.Resources

    '''<summary>
    '''  The project's resources (My Project/Resources.resx), looked up by name.
    '''</summary>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("CursorUnicode_101.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property テキスト異体字入力ツール() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("テキスト異体字入力ツール"), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
