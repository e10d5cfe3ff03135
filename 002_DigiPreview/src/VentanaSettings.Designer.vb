<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "14.0.0.0")>  _
Friend NotInheritable Class VentanaSettings
    Inherits Global.System.Configuration.ApplicationSettingsBase
    
    Private Shared defaultInstance As VentanaSettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New VentanaSettings()),VentanaSettings)
    
    Public Shared ReadOnly Property [Default]() As VentanaSettings
        Get
            Return defaultInstance
        End Get
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("Maximized")>  _
    Public Property EstadoVentana() As Global.System.Windows.WindowState
        Get
            Return CType(Me("EstadoVentana"),Global.System.Windows.WindowState)
        End Get
        Set
            Me("EstadoVentana") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("Pages")>  _
    Public Property VistaVentana() As String
        Get
            Return CType(Me("VistaVentana"),String)
        End Get
        Set
            Me("VistaVentana") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("1")>  _
    Public Property Zoom() As Double
        Get
            Return CType(Me("Zoom"),Double)
        End Get
        Set
            Me("Zoom") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("150")>  _
    Public Property ZoomThumbnails() As Double
        Get
            Return CType(Me("ZoomThumbnails"),Double)
        End Get
        Set
            Me("ZoomThumbnails") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("300")>  _
    Public Property SplitterSize() As Integer
        Get
            Return CType(Me("SplitterSize"),Integer)
        End Get
        Set
            Me("SplitterSize") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
    Public Property userModified() As Boolean
        Get
            Return CType(Me("userModified"),Boolean)
        End Get
        Set
            Me("userModified") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("*")>  _
    Public Property splitterWidthSize() As Global.System.Windows.GridLength
        Get
            Return CType(Me("splitterWidthSize"),Global.System.Windows.GridLength)
        End Get
        Set
            Me("splitterWidthSize") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
    Public Property EsNecesarioActualizarConfiguracion() As Boolean
        Get
            Return CType(Me("EsNecesarioActualizarConfiguracion"),Boolean)
        End Get
        Set
            Me("EsNecesarioActualizarConfiguracion") = value
        End Set
    End Property
End Class
