'------------------------------------------------------------------------------
' My.Resources.Printing.Images of MIROVAN.DataAssetDesigner: the images InsertFunctionForm's tool strip reads.
'------------------------------------------------------------------------------

Option Strict On
Option Explicit On

Namespace My.Resources.Printing

    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),  _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>  _
    Friend Module Images

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("MIROVAN.DataAssetDesigner.Printing.Images", GetType(Images).Assembly)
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

        Friend ReadOnly Property Insertformfield32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Insertformfield32", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property PrintPreview32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("PrintPreview32", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Copy16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Copy16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Refresh32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Refresh32", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property [String]() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("String", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

    End Module
End Namespace
