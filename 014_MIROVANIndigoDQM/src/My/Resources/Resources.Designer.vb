'------------------------------------------------------------------------------
' My.Resources of MIROVAN.IndigoDQM: the images its forms' designers read (tool strip buttons,
' menu items, pictures), the search window's icon and the root folder's name. The art is a blank
' placeholder.
'------------------------------------------------------------------------------

Option Strict On
Option Explicit On

Imports System

Namespace My.Resources

    '''<summary>
    '''  A strongly-typed resource module, for looking up localized strings, etc.
    '''</summary>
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
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("MIROVAN.IndigoDQM.Resources", GetType(Resources).Assembly)
                    resourceMan = temp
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

        Friend ReadOnly Property AutoGenerate() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("AutoGenerate", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property beziactions_connect() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("beziactions_connect", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property beziactions_save() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("beziactions_save", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property blank_16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("blank_16", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Checked() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Checked", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ChooseDates() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ChooseDates", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cmdMoveDown() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("cmdMoveDown", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cmdMoveUp() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("cmdMoveUp", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ConnectTo() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ConnectTo", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Cut() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Cut", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property DataFilter() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DataFilter", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Db_16x16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Db_16x16", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property DisconnectFrom() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DisconnectFrom", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property DoSearch() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DoSearch", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property down() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("down", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property editproperties() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("editproperties", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property EnterXML16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("EnterXML16", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property FileClose() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("FileClose", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property FileNew() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("FileNew", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property FileOpen() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("FileOpen", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property FileSave() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("FileSave", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property FilterClear() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("FilterClear", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property html() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("html", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property img_16x16_button_reject() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("img_16x16_button_reject", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property img_16x16_button_tick() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("img_16x16_button_tick", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property img_16x16_folder_add() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("img_16x16_folder_add", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property img_16x16_folder_page_clean() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("img_16x16_folder_page_clean", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property img_16x16_page() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("img_16x16_page", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property img_16x16_printer() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("img_16x16_printer", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property img_16x16_wand() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("img_16x16_wand", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property img_48x48_notes() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("img_48x48_notes", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property img_48x48easyform() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("img_48x48easyform", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property infowhitebg() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("infowhitebg", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property MyComputers_Icon() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("MyComputers_Icon", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property NewSearch() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("NewSearch", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Notes_48x48() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Notes_48x48", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property NotesBook16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("NotesBook16", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Open16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Open16", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property preview() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("preview", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property PrintPreview() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PrintPreview", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Properties_16x16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Properties_16x16", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Properties_48x48() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Properties_48x48", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Refresh() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Refresh", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ROOT_FOLDER() As String
            Get
                Return ResourceManager.GetString("ROOT_FOLDER", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property RSS_16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RSS_16", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property rss_64() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("rss_64", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Save16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Save16", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Seach_icon() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("Seach_icon", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property

        Friend ReadOnly Property Security_Locked_16x16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Security_Locked_16x16", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property text() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("text", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Transfer() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Transfer", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property up() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("up", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property user_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("user_1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property XMLDataTable() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("XMLDataTable", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property XQueryDesigner() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("XQueryDesigner", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
