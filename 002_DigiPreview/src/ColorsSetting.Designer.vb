<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "14.0.0.0")>  _
Friend NotInheritable Class ColorsSetting
    Inherits Global.System.Configuration.ApplicationSettingsBase
    
    Private Shared defaultInstance As ColorsSetting = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New ColorsSetting()),ColorsSetting)
    
    Public Shared ReadOnly Property [Default]() As ColorsSetting
        Get
            Return defaultInstance
        End Get
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("#FFF0F8FF")>  _
    Public Property BackGroundColorPie() As Global.System.Windows.Media.Color
        Get
            Return CType(Me("BackGroundColorPie"),Global.System.Windows.Media.Color)
        End Get
        Set
            Me("BackGroundColorPie") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("#FF808080")>  _
    Public Property BackGroundColor() As Global.System.Windows.Media.Color
        Get
            Return CType(Me("BackGroundColor"),Global.System.Windows.Media.Color)
        End Get
        Set
            Me("BackGroundColor") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Property ForeGroundColor() As Global.System.Windows.Media.Color
        Get
            Return CType(Me("ForeGroundColor"),Global.System.Windows.Media.Color)
        End Get
        Set
            Me("ForeGroundColor") = value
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
