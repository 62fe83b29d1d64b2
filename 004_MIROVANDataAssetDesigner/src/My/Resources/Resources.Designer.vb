'------------------------------------------------------------------------------
' My.Resources of MIROVAN.DataAssetDesigner: the images its forms' tool strips and dialogs read.
'------------------------------------------------------------------------------

Option Strict On
Option Explicit On

Namespace My.Resources

    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),  _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>  _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("MIROVAN.DataAssetDesigner.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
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

        Friend ReadOnly Property Document_Category() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Document_Category", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property IpamPt128() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("IpamPt128", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property RefreshHS() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("RefreshHS", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property AddHS() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("AddHS", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property PrintHS() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("PrintHS", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property FindHS() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("FindHS", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property CopyToClipboardHS() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("CopyToClipboardHS", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property CancelHS() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("CancelHS", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Read() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Read", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property FileSave() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("FileSave", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Print() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Print", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property PrintPreview() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("PrintPreview", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property newIcon() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("newIcon", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property saveIcon() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("saveIcon", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property writeIcon() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("writeIcon", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property MelreRix_3DPlayscript_DataAsset() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("MelreRix_3DPlayscript_DataAsset", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

    End Module
End Namespace
