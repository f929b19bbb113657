Option Strict On
Option Explicit On


<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "16.6.0.0"),  _
 Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
Partial Friend NotInheritable Class MySettings
    Inherits Global.System.Configuration.ApplicationSettingsBase
    
    Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()),MySettings)
    
#Region "My.Settings Auto-Save Functionality"
#If _MyType = "WindowsForms" Then
    Private Shared addedHandler As Boolean

    Private Shared addedHandlerLockObject As New Object

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
    Private Shared Sub AutoSaveSettings(ByVal sender As Global.System.Object, ByVal e As Global.System.EventArgs)
        If My.Application.SaveMySettingsOnExit Then
            My.Settings.Save()
        End If
    End Sub
#End If
#End Region
    
    Public Shared ReadOnly Property [Default]() As MySettings
        Get
            
#If _MyType = "WindowsForms" Then
               If Not addedHandler Then
                    SyncLock addedHandlerLockObject
                        If Not addedHandler Then
                            AddHandler My.Application.Shutdown, AddressOf AutoSaveSettings
                            addedHandler = True
                        End If
                    End SyncLock
                End If
#End If
            Return defaultInstance
        End Get
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("Terjemahan Elvitro 2019")>  _
    Public Property DefaulTranslation() As String
        Get
            Return CType(Me("DefaulTranslation"),String)
        End Get
        Set
            Me("DefaulTranslation") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
    Public Property ArabicFontBold() As String
        Get
            Return CType(Me("ArabicFontBold"),String)
        End Get
        Set
            Me("ArabicFontBold") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("14")>  _
    Public Property ArabicFontSize() As String
        Get
            Return CType(Me("ArabicFontSize"),String)
        End Get
        Set
            Me("ArabicFontSize") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("10")>  _
    Public Property TranslationSize() As String
        Get
            Return CType(Me("TranslationSize"),String)
        End Get
        Set
            Me("TranslationSize") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
    Public Property TranlationFontBold() As String
        Get
            Return CType(Me("TranlationFontBold"),String)
        End Get
        Set
            Me("TranlationFontBold") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
    Public Property UseBrcket() As String
        Get
            Return CType(Me("UseBrcket"),String)
        End Get
        Set
            Me("UseBrcket") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
    Public Property UseTandaAyat() As String
        Get
            Return CType(Me("UseTandaAyat"),String)
        End Get
        Set
            Me("UseTandaAyat") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
    Public Property UseEnter() As String
        Get
            Return CType(Me("UseEnter"),String)
        End Get
        Set
            Me("UseEnter") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
    Public Property UseAddress() As String
        Get
            Return CType(Me("UseAddress"),String)
        End Get
        Set
            Me("UseAddress") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
    Public Property UseSwitch() As String
        Get
            Return CType(Me("UseSwitch"),String)
        End Get
        Set
            Me("UseSwitch") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("LANRODEX Isep Misbah")>  _
    Public Property ArabicFontName() As String
        Get
            Return CType(Me("ArabicFontName"),String)
        End Get
        Set
            Me("ArabicFontName") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("Traditional Arabic")>  _
    Public Property PureFontName() As String
        Get
            Return CType(Me("PureFontName"),String)
        End Get
        Set
            Me("PureFontName") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("Arial")>  _
    Public Property TranslationFontDefault() As String
        Get
            Return CType(Me("TranslationFontDefault"),String)
        End Get
        Set
            Me("TranslationFontDefault") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
    Public Property ByWord() As String
        Get
            Return CType(Me("ByWord"),String)
        End Get
        Set
            Me("ByWord") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
    Public Property InsertAyah() As String
        Get
            Return CType(Me("InsertAyah"),String)
        End Get
        Set
            Me("InsertAyah") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
    Public Property InsertTranslation() As String
        Get
            Return CType(Me("InsertTranslation"),String)
        End Get
        Set
            Me("InsertTranslation") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("6")>  _
    Public Property jmlColumn() As String
        Get
            Return CType(Me("jmlColumn"),String)
        End Get
        Set
            Me("jmlColumn") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("Terjemahan Elvitro 2019")>  _
    Public Property Translation() As String
        Get
            Return CType(Me("Translation"),String)
        End Get
        Set
            Me("Translation") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("")>  _
    Public Property root() As String
        Get
            Return CType(Me("root"),String)
        End Get
        Set
            Me("root") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
    Public Property useBorder() As String
        Get
            Return CType(Me("useBorder"),String)
        End Get
        Set
            Me("useBorder") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("1")>  _
    Public Property border() As String
        Get
            Return CType(Me("border"),String)
        End Get
        Set
            Me("border") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Property MultiTrans() As Global.System.Collections.Specialized.StringCollection
        Get
            Return CType(Me("MultiTrans"),Global.System.Collections.Specialized.StringCollection)
        End Get
        Set
            Me("MultiTrans") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Property MultiTranFont() As Global.System.Collections.Specialized.StringCollection
        Get
            Return CType(Me("MultiTranFont"),Global.System.Collections.Specialized.StringCollection)
        End Get
        Set
            Me("MultiTranFont") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
    Public Property insertIsyarat() As String
        Get
            Return CType(Me("insertIsyarat"),String)
        End Get
        Set
            Me("insertIsyarat") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("https://drive.google.com/u/0/uc?id=FILE_ID_PLACEHOLDER&export=download")>  _
    Public Property PanduanUrl() As String
        Get
            Return CType(Me("PanduanUrl"),String)
        End Get
        Set
            Me("PanduanUrl") = value
        End Set
    End Property
End Class

Namespace My

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Friend Module MySettingsProperty
        Private valuesSet As Boolean

        Friend ReadOnly Property Settings() As Global.QuranElvitroSimple.MySettings
            Get
                ' Mono's settings provider saves a setting that still holds its default as empty,
                ' so that later reads give "" in place of the default: each is given its own value
                ' once, before any save.
                If Not valuesSet Then
                    valuesSet = True
                    For Each p As Global.System.Configuration.SettingsProperty In Global.QuranElvitroSimple.MySettings.Default.Properties
                        Global.QuranElvitroSimple.MySettings.Default(p.Name) = Global.QuranElvitroSimple.MySettings.Default(p.Name)
                    Next
                End If
                Return Global.QuranElvitroSimple.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
