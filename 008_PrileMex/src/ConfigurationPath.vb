''' <summary>
''' The configuration folder of the office when the caller gives none (COM's parameterless
''' constructors): the Windows folder (%windir%), where the office keeps Notarnet.ini.
''' </summary>
Friend Module ConfigurationPath
    Public Function GetConfigurationDirectory() As String
        Return Environment.GetEnvironmentVariable("windir")
    End Function
End Module
