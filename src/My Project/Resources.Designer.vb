Namespace My.Resources

    ''' <summary>
    ''' The images of the game, read from Resources.resx.
    ''' </summary>
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("WindowsApplication21.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property brick1() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("brick1"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property brick2() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("brick2"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property brick3() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("brick3"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property brick4() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("brick4"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property brick5() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("brick5"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property brick6() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("brick6"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property brick7() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("brick7"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property brick8() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("brick8"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property brick9() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("brick9"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property brick10() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("brick10"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property brick11() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("brick11"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property brick12() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("brick12"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property brick13() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("brick13"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property brick14() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("brick14"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property brick15() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("brick15"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property brick16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("brick16"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property brick17() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("brick17"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property brick18() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("brick18"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property brick19() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("brick19"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property brick101() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("brick101"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property brickrow10() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("brickrow10"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property brickcol10() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("brickcol10"), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
