' Holds user-scoped scanner preferences on top of ApplicationSettingsBase, with five typed
' properties. All callers share one synchronized instance, reached through Default. In a Windows
' Forms build, the first read of Default also attaches a handler to application shutdown. That
' handler saves the settings if SaveMySettingsOnExit is set. Each property reads and writes the
' base-class indexer under its own string key and converts the value to the declared type. Changes
' persist only once Save runs.
Option Strict On
Option Explicit On


<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "14.0.0.0")> _
Friend NotInheritable Class Digitalizar
    Inherits Global.System.Configuration.ApplicationSettingsBase

    ''' <summary>
    ''' Synchronized wraps the instance so that access from several threads is serialized. Default
    ''' always returns this one object.
    ''' </summary>
    Private Shared defaultInstance As Digitalizar = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New Digitalizar), Digitalizar)

#Region "My.Settings Auto-Save Functionality"
#If _MyType = "WindowsForms" Then
    ''' <summary>
    ''' Becomes true once the Shutdown handler is attached, so the handler is added at most once per
    ''' process.
    ''' </summary>
    Private Shared addedHandler As Boolean

    ''' <summary>
    ''' Lock object used for the second check in Default.
    ''' </summary>
    Private Shared addedHandlerLockObject As New Object

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
    Private Shared Sub AutoSaveSettings(ByVal sender As Global.System.Object, ByVal e As Global.System.EventArgs)
        If My.Application.SaveMySettingsOnExit Then
            My.Settings.Save()
        End If
    End Sub
#End If
#End Region

    Public Shared ReadOnly Property [Default]() As Digitalizar
        Get

#If _MyType = "WindowsForms" Then
                   ' Double-checked test. The outer check skips the lock on every later read. The
                   ' inner check stops two threads that both saw False from attaching the handler
                   ' twice, which would mean two saves at shutdown.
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

    ''' <summary>
    ''' With no stored user value, this returns the empty-string default.
    ''' </summary>
    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("")> _
    Public Property NombreEscaner() As String
        Get
            ' The indexer returns Object, so CType raises InvalidCastException if the stored value
            ' cannot be converted to String.
            Return CType(Me("NombreEscaner"), String)
        End Get
        Set(ByVal value As String)
            Me("NombreEscaner") = value
        End Set
    End Property

    ''' <summary>
    ''' The settings infrastructure converts the default text "True" to Boolean.
    ''' </summary>
    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("True")> _
    Public Property MostrarDriverTwain() As Boolean
        Get
            Return CType(Me("MostrarDriverTwain"), Boolean)
        End Get
        Set(ByVal value As Boolean)
            Me("MostrarDriverTwain") = value
        End Set
    End Property

    ''' <summary>
    ''' Defaults to 0 until a user value is saved.
    ''' </summary>
    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("0")> _
    Public Property EscanerLampara() As Integer
        Get
            Return CType(Me("EscanerLampara"), Integer)
        End Get
        Set(ByVal value As Integer)
            Me("EscanerLampara") = value
        End Set
    End Property

    ''' <summary>
    ''' Defaults to "ES" until a user value is saved.
    ''' </summary>
    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("ES")> _
    Public Property Lenguaje() As String
        Get
            Return CType(Me("Lenguaje"), String)
        End Get
        Set(ByVal value As String)
            Me("Lenguaje") = value
        End Set
    End Property

    ''' <summary>
    ''' Defaults to True, converted from text like the other Boolean setting.
    ''' </summary>
    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("True")> _
    Public Property MostrarProgresoEscaner() As Boolean
        Get
            Return CType(Me("MostrarProgresoEscaner"), Boolean)
        End Get
        Set(ByVal value As Boolean)
            Me("MostrarProgresoEscaner") = value
        End Set
    End Property


End Class
