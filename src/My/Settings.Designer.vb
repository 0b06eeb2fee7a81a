Option Strict On
Option Explicit On


Namespace My
    
    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "12.0.0.0"),  _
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
        
        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property AccNameText() As String
            Get
                Return CType(Me("AccNameText"),String)
            End Get
            Set
                Me("AccNameText") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property AutomaticLogin() As Boolean
            Get
                Return CType(Me("AutomaticLogin"),Boolean)
            End Get
            Set
                Me("AutomaticLogin") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property CustomColor() As Global.System.Drawing.Color
            Get
                Return CType(Me("CustomColor"),Global.System.Drawing.Color)
            End Get
            Set
                Me("CustomColor") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("HH:mm:ss")> _
        Public Property dateformat() As String
            Get
                Return CType(Me("dateformat"),String)
            End Get
            Set
                Me("dateformat") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("en_US")> _
        Public Property default_dictionary() As String
            Get
                Return CType(Me("default_dictionary"),String)
            End Get
            Set
                Me("default_dictionary") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property Email() As String
            Get
                Return CType(Me("Email"),String)
            End Get
            Set
                Me("Email") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("Black")> _
        Public Property fontcolor() As Global.System.Drawing.Color
            Get
                Return CType(Me("fontcolor"),Global.System.Drawing.Color)
            End Get
            Set
                Me("fontcolor") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("Arial")> _
        Public Property fontfamilylist() As String
            Get
                Return CType(Me("fontfamilylist"),String)
            End Get
            Set
                Me("fontfamilylist") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("1")> _
        Public Property fontsizelist() As Integer
            Get
                Return CType(Me("fontsizelist"),Integer)
            End Get
            Set
                Me("fontsizelist") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property HideConsoleTrayClose() As Boolean
            Get
                Return CType(Me("HideConsoleTrayClose"),Boolean)
            End Get
            Set
                Me("HideConsoleTrayClose") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property HideConsoleTrayMin() As Boolean
            Get
                Return CType(Me("HideConsoleTrayMin"),Boolean)
            End Get
            Set
                Me("HideConsoleTrayMin") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("Top")> _
        Public Property HLocation() As String
            Get
                Return CType(Me("HLocation"),String)
            End Get
            Set
                Me("HLocation") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property isrtl() As Boolean
            Get
                Return CType(Me("isrtl"),Boolean)
            End Get
            Set
                Me("isrtl") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property Logs() As Boolean
            Get
                Return CType(Me("Logs"),Boolean)
            End Get
            Set
                Me("Logs") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("5")> _
        Public Property Minutes() As Integer
            Get
                Return CType(Me("Minutes"),Integer)
            End Get
            Set
                Me("Minutes") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property Name() As String
            Get
                Return CType(Me("Name"),String)
            End Get
            Set
                Me("Name") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("Default")> _
        Public Property OfficeColor() As Global.Janus.Windows.Common.OfficeColorScheme
            Get
                Return CType(Me("OfficeColor"),Global.Janus.Windows.Common.OfficeColorScheme)
            End Get
            Set
                Me("OfficeColor") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property OpImage() As String
            Get
                Return CType(Me("OpImage"),String)
            End Get
            Set
                Me("OpImage") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property OpLoginText() As String
            Get
                Return CType(Me("OpLoginText"),String)
            End Get
            Set
                Me("OpLoginText") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property OpPassText() As String
            Get
                Return CType(Me("OpPassText"),String)
            End Get
            Set
                Me("OpPassText") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("Bottom")> _
        Public Property panelLocation() As String
            Get
                Return CType(Me("panelLocation"),String)
            End Get
            Set
                Me("panelLocation") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("Ring Once")> _
        Public Property playSoundFrq() As String
            Get
                Return CType(Me("playSoundFrq"),String)
            End Get
            Set
                Me("playSoundFrq") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property playSoundInOps() As Boolean
            Get
                Return CType(Me("playSoundInOps"),Boolean)
            End Get
            Set
                Me("playSoundInOps") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property playSoundNtf1() As Boolean
            Get
                Return CType(Me("playSoundNtf1"),Boolean)
            End Get
            Set
                Me("playSoundNtf1") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property playSoundNtf4() As Boolean
            Get
                Return CType(Me("playSoundNtf4"),Boolean)
            End Get
            Set
                Me("playSoundNtf4") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property PlaySoundOut() As Boolean
            Get
                Return CType(Me("PlaySoundOut"),Boolean)
            End Get
            Set
                Me("PlaySoundOut") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property playSoundOutOps() As Boolean
            Get
                Return CType(Me("playSoundOutOps"),Boolean)
            End Get
            Set
                Me("playSoundOutOps") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property Remember() As Boolean
            Get
                Return CType(Me("Remember"),Boolean)
            End Get
            Set
                Me("Remember") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property ShowAway() As Boolean
            Get
                Return CType(Me("ShowAway"),Boolean)
            End Get
            Set
                Me("ShowAway") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property ShowAwayLogin() As Boolean
            Get
                Return CType(Me("ShowAwayLogin"),Boolean)
            End Get
            Set
                Me("ShowAwayLogin") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property ShowNtf1() As Boolean
            Get
                Return CType(Me("ShowNtf1"),Boolean)
            End Get
            Set
                Me("ShowNtf1") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property ShowNtf3() As Boolean
            Get
                Return CType(Me("ShowNtf3"),Boolean)
            End Get
            Set
                Me("ShowNtf3") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property ShowNtf4() As Boolean
            Get
                Return CType(Me("ShowNtf4"),Boolean)
            End Get
            Set
                Me("ShowNtf4") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property ShowNtf5() As Boolean
            Get
                Return CType(Me("ShowNtf5"),Boolean)
            End Get
            Set
                Me("ShowNtf5") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property showNtf6() As Boolean
            Get
                Return CType(Me("showNtf6"),Boolean)
            End Get
            Set
                Me("showNtf6") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property ShowVisitorCount() As Boolean
            Get
                Return CType(Me("ShowVisitorCount"),Boolean)
            End Get
            Set
                Me("ShowVisitorCount") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property spellcheck() As Boolean
            Get
                Return CType(Me("spellcheck"),Boolean)
            End Get
            Set
                Me("spellcheck") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property Username() As String
            Get
                Return CType(Me("Username"),String)
            End Get
            Set
                Me("Username") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property welcome_message() As String
            Get
                Return CType(Me("welcome_message"),String)
            End Get
            Set
                Me("welcome_message") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property launchConsole() As Boolean
            Get
                Return CType(Me("launchConsole"),Boolean)
            End Get
            Set
                Me("launchConsole") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property showNtf2() As Boolean
            Get
                Return CType(Me("showNtf2"),Boolean)
            End Get
            Set
                Me("showNtf2") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property saveArchive() As Boolean
            Get
                Return CType(Me("saveArchive"),Boolean)
            End Get
            Set
                Me("saveArchive") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property playSoundIn() As Boolean
            Get
                Return CType(Me("playSoundIn"),Boolean)
            End Get
            Set
                Me("playSoundIn") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property logs_1() As Boolean
            Get
                Return CType(Me("logs_1"),Boolean)
            End Get
            Set
                Me("logs_1") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property logs_2() As Boolean
            Get
                Return CType(Me("logs_2"),Boolean)
            End Get
            Set
                Me("logs_2") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property logs_3() As Boolean
            Get
                Return CType(Me("logs_3"),Boolean)
            End Get
            Set
                Me("logs_3") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property logs_4() As Boolean
            Get
                Return CType(Me("logs_4"),Boolean)
            End Get
            Set
                Me("logs_4") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property welcome_message_send() As Boolean
            Get
                Return CType(Me("welcome_message_send"),Boolean)
            End Get
            Set
                Me("welcome_message_send") = value
            End Set
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("http://localhost:8088/")> _
        Public ReadOnly Property siteurl() As String
            Get
                Return CType(Me("siteurl"),String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("Server=localhost;Port=3306;Database=mivarix;Uid=mivarix;Pwd=mivarix;Allow User Variables=True")> _
        Public ReadOnly Property connString_Server() As String
            Get
                Return CType(Me("connString_Server"),String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("localhost")> _
        Public ReadOnly Property INetUrl() As String
            Get
                Return CType(Me("INetUrl"),String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("http://localhost:8088/signup.php")> _
        Public ReadOnly Property AccUrl() As String
            Get
                Return CType(Me("AccUrl"),String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl), _
         Global.System.Configuration.DefaultSettingValueAttribute("http://localhost:8088/console/server/addNow.php")> _
        Public ReadOnly Property mivaRix_AddTransVisitor_addNow() As String
            Get
                Return CType(Me("mivaRix_AddTransVisitor_addNow"),String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl), _
         Global.System.Configuration.DefaultSettingValueAttribute("http://localhost:8088/console/server/loadReport.php")> _
        Public ReadOnly Property mivaRix_LoadMyReport_loadReport() As String
            Get
                Return CType(Me("mivaRix_LoadMyReport_loadReport"),String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl), _
         Global.System.Configuration.DefaultSettingValueAttribute("http://localhost:8088/console/server/register.php")> _
        Public ReadOnly Property mivaRix_RegisterAccount_register() As String
            Get
                Return CType(Me("mivaRix_RegisterAccount_register"),String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl), _
         Global.System.Configuration.DefaultSettingValueAttribute("http://localhost:8088/console/server/addReply.php")> _
        Public ReadOnly Property mivaRix_SendMessageReply_addReply() As String
            Get
                Return CType(Me("mivaRix_SendMessageReply_addReply"),String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl), _
         Global.System.Configuration.DefaultSettingValueAttribute("http://localhost:8088/console/server/sendnow.php")> _
        Public ReadOnly Property mivaRix_SendOperatorMail_sendnow() As String
            Get
                Return CType(Me("mivaRix_SendOperatorMail_sendnow"),String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl), _
         Global.System.Configuration.DefaultSettingValueAttribute("http://localhost:8088/console/server/startTransOperators.php")> _
        Public ReadOnly Property mivaRix_StartTransOperators_startTransOperators() As String
            Get
                Return CType(Me("mivaRix_StartTransOperators_startTransOperators"),String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl), _
         Global.System.Configuration.DefaultSettingValueAttribute("http://localhost:8088/console/server/updateImage.php")> _
        Public ReadOnly Property mivaRix_UpdateProfileImage_updateImage() As String
            Get
                Return CType(Me("mivaRix_UpdateProfileImage_updateImage"),String)
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DefaultCurrentUserID() As Integer
            Get
                Return CType(Me("DefaultCurrentUserID"),Integer)
            End Get
            Set
                Me("DefaultCurrentUserID") = value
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
        Friend ReadOnly Property Settings() As Global.mivaRix.My.MySettings
            Get
                Return Global.mivaRix.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
