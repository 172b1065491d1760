Option Strict On
Imports System.Configuration
Imports System.Drawing

Namespace My
<Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced),
 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "8.0.0.0")>
Partial Friend NotInheritable Class MySettings
    Inherits Global.System.Configuration.ApplicationSettingsBase

    ''' <summary>
    ''' Marks whether AutoSaveSettings is already attached to My.Application.Shutdown, so the
    ''' handler is added only once however often Default is read.
    ''' </summary>
    Private Shared addedHandler As Boolean

    ''' <summary>
    ''' The single shared instance is built when the class is first used and passed through
    ''' SettingsBase.Synchronized, so reads and writes of its values are synchronized across
    ''' threads; the CType turns the returned SettingsBase back into MySettings.
    ''' </summary>
    Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.SettingsBase.Synchronized(New MySettings()), MySettings)

    ''' <summary>
    ''' Lock used only by Default, to serialize the one-time handler registration.
    ''' </summary>
    Private Shared addedHandlerLockObject As New Object

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Public Sub New()
        MyBase.New()
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>
    Private Shared Sub AutoSaveSettings(ByVal sender As Global.System.Object, ByVal e As Global.System.EventArgs)
        If My.Application.SaveMySettingsOnExit Then
            My.Settings.Save()
        End If
    End Sub

    ''' <summary>
    ''' Every caller gets the same instance, and the first read also arranges for settings to be
    ''' saved at shutdown.
    ''' </summary>
    Public Shared ReadOnly Property [Default]() As MySettings
        Get
            ' The unlocked check skips the lock on every call after the first; the second check
            ' inside the lock stops two threads that both passed the first test from attaching the
            ' handler twice, which would make Save run twice at shutdown.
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

    ''' <summary>
    ''' The default text is turned into a Font by the settings type conversion, giving Palatino
    ''' Linotype at 14.25 points; being user-scoped, a changed value is stored per Windows user
    ''' rather than for the whole application.
    ''' </summary>
    <Global.System.Configuration.UserScopedSettingAttribute(),
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
     Global.System.Configuration.DefaultSettingValueAttribute("Palatino Linotype, 14.25pt")>
    Public Property txtfontvar() As Font
        Get
            ' The indexer key must match the property name exactly, because the settings store
            ' looks values up by that name.
            Return CType(Me("txtfontvar"), Font)
        End Get
        Set(ByVal value As Font)
            ' Assigning changes only the in-memory value; nothing reaches disk until Save runs,
            ' for example from AutoSaveSettings at shutdown.
            Me("txtfontvar") = value
        End Set
    End Property


    ''' <summary>
    ''' "Black" is converted to a Color when the default is first loaded.
    ''' </summary>
    <Global.System.Configuration.UserScopedSettingAttribute(),
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
     Global.System.Configuration.DefaultSettingValueAttribute("Black")>
    Public Property txtcolorvar() As Color
        Get
            Return CType(Me("txtcolorvar"), Color)
        End Get
        Set(ByVal value As Color)
            Me("txtcolorvar") = value
        End Set
    End Property


    <Global.System.Configuration.UserScopedSettingAttribute(),
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
     Global.System.Configuration.DefaultSettingValueAttribute("Palatino Linotype, 14.25pt")>
    Public Property ipfontvar() As Font
        Get
            Return CType(Me("ipfontvar"), Font)
        End Get
        Set(ByVal value As Font)
            Me("ipfontvar") = value
        End Set
    End Property


    <Global.System.Configuration.UserScopedSettingAttribute(),
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
     Global.System.Configuration.DefaultSettingValueAttribute("Black")>
    Public Property ipcolorvar() As Color
        Get
            Return CType(Me("ipcolorvar"), Color)
        End Get
        Set(ByVal value As Color)
            Me("ipcolorvar") = value
        End Set
    End Property


    ''' <summary>
    ''' Kept as a plain integer with a default of 0, so any range of accepted values is up to the
    ''' code that reads it.
    ''' </summary>
    <Global.System.Configuration.UserScopedSettingAttribute(),
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
     Global.System.Configuration.DefaultSettingValueAttribute("0")>
    Public Property windowstartmodevar() As Integer
        Get
            Return CType(Me("windowstartmodevar"), Integer)
        End Get
        Set(ByVal value As Integer)
            Me("windowstartmodevar") = value
        End Set
    End Property


    ''' <summary>
    ''' Defaults to False, so a new user starts with this switched off.
    ''' </summary>
    <Global.System.Configuration.UserScopedSettingAttribute(),
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
     Global.System.Configuration.DefaultSettingValueAttribute("False")>
    Public Property autostartvar() As Boolean
        Get
            Return CType(Me("autostartvar"), Boolean)
        End Get
        Set(ByVal value As Boolean)
            Me("autostartvar") = value
        End Set
    End Property


    <Global.System.Configuration.UserScopedSettingAttribute(),
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
     Global.System.Configuration.DefaultSettingValueAttribute("True")>
    Public Property rightclickcopyipvar() As Boolean
        Get
            Return CType(Me("rightclickcopyipvar"), Boolean)
        End Get
        Set(ByVal value As Boolean)
            Me("rightclickcopyipvar") = value
        End Set
    End Property


    <Global.System.Configuration.UserScopedSettingAttribute(),
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
     Global.System.Configuration.DefaultSettingValueAttribute("True")>
    Public Property autostarttimervar() As Boolean
        Get
            Return CType(Me("autostarttimervar"), Boolean)
        End Get
        Set(ByVal value As Boolean)
            Me("autostarttimervar") = value
        End Set
    End Property


    ''' <summary>
    ''' Held as text with the default "2,1" and no conversion here, so whoever reads it must parse
    ''' it and deal with text that does not parse.
    ''' </summary>
    <Global.System.Configuration.UserScopedSettingAttribute(),
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
     Global.System.Configuration.DefaultSettingValueAttribute("2,1")>
    Public Property timertimeinmilisec() As String
        Get
            Return CType(Me("timertimeinmilisec"), String)
        End Get
        Set(ByVal value As String)
            Me("timertimeinmilisec") = value
        End Set
    End Property


    ''' <summary>
    ''' Defaults to True, like most of the Boolean switches below.
    ''' </summary>
    <Global.System.Configuration.UserScopedSettingAttribute(),
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
     Global.System.Configuration.DefaultSettingValueAttribute("True")>
    Public Property playsoundvar() As Boolean
        Get
            Return CType(Me("playsoundvar"), Boolean)
        End Get
        Set(ByVal value As Boolean)
            Me("playsoundvar") = value
        End Set
    End Property


    <Global.System.Configuration.UserScopedSettingAttribute(),
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
     Global.System.Configuration.DefaultSettingValueAttribute("True")>
    Public Property closeapplyvar() As Boolean
        Get
            Return CType(Me("closeapplyvar"), Boolean)
        End Get
        Set(ByVal value As Boolean)
            Me("closeapplyvar") = value
        End Set
    End Property


    <Global.System.Configuration.UserScopedSettingAttribute(),
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
     Global.System.Configuration.DefaultSettingValueAttribute("True")>
    Public Property playsounderrorvar() As Boolean
        Get
            Return CType(Me("playsounderrorvar"), Boolean)
        End Get
        Set(ByVal value As Boolean)
            Me("playsounderrorvar") = value
        End Set
    End Property


    <Global.System.Configuration.UserScopedSettingAttribute(),
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
     Global.System.Configuration.DefaultSettingValueAttribute("True")>
    Public Property enablenotifyvar() As Boolean
        Get
            Return CType(Me("enablenotifyvar"), Boolean)
        End Get
        Set(ByVal value As Boolean)
            Me("enablenotifyvar") = value
        End Set
    End Property


    <Global.System.Configuration.UserScopedSettingAttribute(),
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
     Global.System.Configuration.DefaultSettingValueAttribute("True")>
    Public Property autocheckupdatevar() As Boolean
        Get
            Return CType(Me("autocheckupdatevar"), Boolean)
        End Get
        Set(ByVal value As Boolean)
            Me("autocheckupdatevar") = value
        End Set
    End Property


    <Global.System.Configuration.UserScopedSettingAttribute(),
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
     Global.System.Configuration.DefaultSettingValueAttribute("True")>
    Public Property logvar() As Boolean
        Get
            Return CType(Me("logvar"), Boolean)
        End Get
        Set(ByVal value As Boolean)
            Me("logvar") = value
        End Set
    End Property


    ''' <summary>
    ''' Defaults to False, while autocheckupdatevar defaults to True, so a new user gets update
    ''' checks without this second switch.
    ''' </summary>
    <Global.System.Configuration.UserScopedSettingAttribute(),
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
     Global.System.Configuration.DefaultSettingValueAttribute("False")>
    Public Property autoupdatevar() As Boolean
        Get
            Return CType(Me("autoupdatevar"), Boolean)
        End Get
        Set(ByVal value As Boolean)
            Me("autoupdatevar") = value
        End Set
    End Property
End Class

''' <summary>
''' HideModuleName lets the property be reached as My.Settings without naming the module.
''' </summary>
<Global.Microsoft.VisualBasic.HideModuleNameAttribute(),
 Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
Friend Module MySettingsProperty

    <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")>
    Friend ReadOnly Property Settings() As MySettings
        Get
            ' Going through Default means the first use of My.Settings also registers the
            ' save-on-shutdown handler.
            Return MySettings.Default
        End Get
    End Property
End Module
End Namespace
