Namespace My.Resources

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),  _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>  _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                Return Nothing
            End Get
        End Property

        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property

        Friend ReadOnly Property about_image() As System.Drawing.Bitmap
            Get
                Return Nothing
            End Get
        End Property

        Friend ReadOnly Property about_logo() As System.Drawing.Bitmap
            Get
                Return Nothing
            End Get
        End Property

        Friend ReadOnly Property comment_rss_info_16() As System.Drawing.Bitmap
            Get
                Return Nothing
            End Get
        End Property

        Friend ReadOnly Property CUSTOM_101() As Byte()
            Get
                Return Nothing
            End Get
        End Property

        Friend ReadOnly Property CUSTOM_102() As Byte()
            Get
                Return Nothing
            End Get
        End Property

        Friend ReadOnly Property default_style() As String
            Get
                Return Nothing
            End Get
        End Property

        Friend ReadOnly Property icon_enclosure_picture() As System.Drawing.Bitmap
            Get
                Return Nothing
            End Get
        End Property
    End Module
End Namespace
