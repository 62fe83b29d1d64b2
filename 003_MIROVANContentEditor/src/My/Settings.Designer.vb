'------------------------------------------------------------------------------
' My.Settings of MIROVAN.ContentEditor, as My/Settings.settings describes them: the files and the
' compare level that TextComparerFilesForm saves and loads again.
'------------------------------------------------------------------------------

Option Strict On
Option Explicit On


Namespace My

    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "16.0.0.0"),  _
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property FormState_TextComparer_File1() As String
            Get
                Return CType(Me("FormState_TextComparer_File1"), String)
            End Get
            Set
                Me("FormState_TextComparer_File1") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property FormState_TextComparer_File2() As String
            Get
                Return CType(Me("FormState_TextComparer_File2"), String)
            End Get
            Set
                Me("FormState_TextComparer_File2") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property FormState_TextComparer_File1_Level() As Boolean
            Get
                Return CType(Me("FormState_TextComparer_File1_Level"), Boolean)
            End Get
            Set
                Me("FormState_TextComparer_File1_Level") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property FormState_TextComparer_File2_Level() As Boolean
            Get
                Return CType(Me("FormState_TextComparer_File2_Level"), Boolean)
            End Get
            Set
                Me("FormState_TextComparer_File2_Level") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property FormState_TextComparer_File3_Level() As Boolean
            Get
                Return CType(Me("FormState_TextComparer_File3_Level"), Boolean)
            End Get
            Set
                Me("FormState_TextComparer_File3_Level") = value
            End Set
        End Property
    End Class
End Namespace

Namespace My

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()>  _
    Friend Module MySettingsProperty

        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")>  _
        Friend ReadOnly Property Settings() As Global.MIROVAN.ContentEditor.My.MySettings
            Get
                Return Global.MIROVAN.ContentEditor.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
