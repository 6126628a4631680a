''' <summary>
''' Typed access to the images in Resources.resx (blank placeholders), as My.Resources.X or My.Resources.Resources.X.
''' </summary>
Namespace My.Resources

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("Aldenor.Dalvirix.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>
        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property

        Friend ReadOnly Property home2() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("home2", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ScreenSelectionV4() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ScreenSelectionV4", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ModuleSelectionSensors() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ModuleSelectionSensors", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property EN_Excel_fw() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("EN_Excel_fw", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property EN_save_fw() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("EN_save_fw", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property EN_print_fw() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("EN_print_fw", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property EN_email_fw() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("EN_email_fw", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property EN_media() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("EN_media", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property EN_print() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("EN_print", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

    End Module
End Namespace
