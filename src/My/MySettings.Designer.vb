Namespace My
    
    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "8.0.0.0"),  _
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase
        
        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()),MySettings)
        
#Region "My.Settings Auto-Save Functionality"
    Private Shared addedHandler As Boolean

    Private Shared addedHandlerLockObject as New Object

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
    Private Shared Sub AutoSaveSettings(sender As Global.System.Object, e As Global.System.EventArgs)
        If My.Application.SaveMySettingsOnExit Then
            My.Settings.Save()
        End If
    End Sub
#End Region
        
        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                
               If Not addedHandler Then
                    SyncLock addedHandlerLockObject
                        If Not addedHandler Then
                            AddHandler My.Application.Shutdown, AddressOf AutoSaveSettings
                            addedHandler = True
                        End If
                    End SyncLock
                End If
                Return defaultInstance
            End Get
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0, 0")>  _
        Public Property UploaderLocation() As Global.System.Drawing.Point
            Get
                Return CType(Me("UploaderLocation"),Global.System.Drawing.Point)
            End Get
            Set
                Me("UploaderLocation") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property UploaderAuthToken() As String
            Get
                Return CType(Me("UploaderAuthToken"),String)
            End Get
            Set
                Me("UploaderAuthToken") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("952, 577")>  _
        Public Property UploaderSize() As Global.System.Drawing.Size
            Get
                Return CType(Me("UploaderSize"),Global.System.Drawing.Size)
            End Get
            Set
                Me("UploaderSize") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property UploaderPreviousPath() As String
            Get
                Return CType(Me("UploaderPreviousPath"),String)
            End Get
            Set
                Me("UploaderPreviousPath") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Checked")>  _
        Public Property UploaderApplyTitle() As Global.System.Windows.Forms.CheckState
            Get
                Return CType(Me("UploaderApplyTitle"),Global.System.Windows.Forms.CheckState)
            End Get
            Set
                Me("UploaderApplyTitle") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Checked")>  _
        Public Property UploaderApplyTags() As Global.System.Windows.Forms.CheckState
            Get
                Return CType(Me("UploaderApplyTags"),Global.System.Windows.Forms.CheckState)
            End Get
            Set
                Me("UploaderApplyTags") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Checked")>  _
        Public Property UploaderApplyPrivacy() As Global.System.Windows.Forms.CheckState
            Get
                Return CType(Me("UploaderApplyPrivacy"),Global.System.Windows.Forms.CheckState)
            End Get
            Set
                Me("UploaderApplyPrivacy") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Checked")>  _
        Public Property UploaderApplyPhotoset() As Global.System.Windows.Forms.CheckState
            Get
                Return CType(Me("UploaderApplyPhotoset"),Global.System.Windows.Forms.CheckState)
            End Get
            Set
                Me("UploaderApplyPhotoset") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Checked")>  _
        Public Property UploaderApplyDescription() As Global.System.Windows.Forms.CheckState
            Get
                Return CType(Me("UploaderApplyDescription"),Global.System.Windows.Forms.CheckState)
            End Get
            Set
                Me("UploaderApplyDescription") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Unchecked")>  _
        Public Property UploaderIncludeSubFolders() As Global.System.Windows.Forms.CheckState
            Get
                Return CType(Me("UploaderIncludeSubFolders"),Global.System.Windows.Forms.CheckState)
            End Get
            Set
                Me("UploaderIncludeSubFolders") = value
            End Set
        End Property
    End Class
    
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()>  _
    Friend Module MySettingsProperty
        
        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")>  _
        Friend ReadOnly Property Settings() As Global.ZalviVia.My.MySettings
            Get
                Return Global.ZalviVia.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
