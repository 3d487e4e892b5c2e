' The shared library's own resources: the four images CustomMsgBox shows beside its caption.
Namespace My.Resources

    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property imgStop() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("imgStop"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property imgExclamation() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("imgExclamation"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property imgInformation() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("imgInformation"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property imgQuestion() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("imgQuestion"), System.Drawing.Bitmap)
            End Get
        End Property

    End Module

End Namespace
