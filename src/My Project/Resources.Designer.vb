Namespace My.Resources

    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("GopherBrowser.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        '''<summary>
        '''  The built-in help page, a gopher menu with {VERSION} where the version goes.
        '''</summary>
        Friend ReadOnly Property about() As String
            Get
                Return ResourceManager.GetString("about")
            End Get
        End Property

        Friend ReadOnly Property toolbar_back() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("toolbar_back"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property toolbar_back_grey2() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("toolbar_back_grey2"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property toolbar_go() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("toolbar_go"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property toolbar_reload() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("toolbar_reload"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property toolbar_stop() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("toolbar_stop"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property toolbar_up() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("toolbar_up"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property toolbar_up_grey2() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("toolbar_up_grey2"), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
