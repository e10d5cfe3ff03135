Option Strict On
Option Explicit On

<Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(), _
 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "14.0.0.0"), _
 Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
Partial Friend NotInheritable Class ColorsSetting
    Inherits Global.System.Configuration.ApplicationSettingsBase

    Private Shared defaultInstance As ColorsSetting = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New ColorsSetting), ColorsSetting)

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

    Public Shared ReadOnly Property [Default]() As ColorsSetting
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
     Global.System.Configuration.DefaultSettingValueAttribute("#FF473239")> _
    Public Property BackGroundColor() As Global.System.Windows.Media.Color
        Get
            Return CType(Me("BackGroundColor"), Global.System.Windows.Media.Color)
        End Get
        Set(ByVal value As Global.System.Windows.Media.Color)
            Me("BackGroundColor") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("#FFF5F5F5")> _
    Public Property ForeGroundColor() As Global.System.Windows.Media.Color
        Get
            Return CType(Me("ForeGroundColor"), Global.System.Windows.Media.Color)
        End Get
        Set(ByVal value As Global.System.Windows.Media.Color)
            Me("ForeGroundColor") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("#FF573285")> _
    Public Property HighLightColor() As Global.System.Windows.Media.Color
        Get
            Return CType(Me("HighLightColor"), Global.System.Windows.Media.Color)
        End Get
        Set(ByVal value As Global.System.Windows.Media.Color)
            Me("HighLightColor") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("#FF007ACC")> _
    Public Property High() As Global.System.Windows.Media.Color
        Get
            Return CType(Me("High"), Global.System.Windows.Media.Color)
        End Get
        Set(ByVal value As Global.System.Windows.Media.Color)
            Me("High") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("#FFFFFFFF")> _
    Public Property Letter() As Global.System.Windows.Media.Color
        Get
            Return CType(Me("Letter"), Global.System.Windows.Media.Color)
        End Get
        Set(ByVal value As Global.System.Windows.Media.Color)
            Me("Letter") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("#FF573285")> _
    Public Property Selected() As Global.System.Windows.Media.Color
        Get
            Return CType(Me("Selected"), Global.System.Windows.Media.Color)
        End Get
        Set(ByVal value As Global.System.Windows.Media.Color)
            Me("Selected") = value
        End Set
    End Property
End Class
