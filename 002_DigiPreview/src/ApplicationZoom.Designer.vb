<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "14.0.0.0")>  _
Friend NotInheritable Class ApplicationZoom
    Inherits Global.System.Configuration.ApplicationSettingsBase
    
    Private Shared defaultInstance As ApplicationZoom = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New ApplicationZoom()),ApplicationZoom)
    
    Public Shared ReadOnly Property [Default]() As ApplicationZoom
        Get
            Return defaultInstance
        End Get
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
