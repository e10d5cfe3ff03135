Imports System.IO

''' <summary>
''' Lays out a fresh %windir% whose Microsoft.NET\assembly\GAC_MSIL holds 009's BelneTro.dll, as the
''' factory of 010 expects it, and points windir and the application-data folder (XDG_CONFIG_HOME
''' under Mono) at new folders. The tests that use it share one collection with the others that change the application-data folder (003): the variables are the
''' process's.
''' </summary>
Public Module Gac
    Public ReadOnly Property Token As String
        Get
            Return BitConverter.ToString(GetType(InterfaceFactoryFromGAC40.Factory).Assembly.GetName().GetPublicKeyToken()).Replace("-", "").ToLowerInvariant()
        End Get
    End Property

    Public Function Preparar(Optional token As String = Nothing) As String
        Dim windir = TempFolder.Create()
        Dim adaptador = GetType(BelneTro.ClsVelraNo).Assembly
        Dim carpeta = Path.Combine(windir, "Microsoft.NET", "assembly", "GAC_MSIL", "BelneTro",
                                   "v4.0_" & adaptador.GetName().Version.ToString() & "__" & If(token, Gac.Token))
        Directory.CreateDirectory(carpeta)
        File.Copy(adaptador.Location, Path.Combine(carpeta, "BelneTro.dll"))
        Environment.SetEnvironmentVariable("windir", windir)
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", TempFolder.Create())
        Return carpeta
    End Function

    ''' <summary>The factory's cache file under the current application-data folder.</summary>
    Public ReadOnly Property Cache As String
        Get
            Return Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "Lorvivex", "InterfaceFactoryFromGAC", "InterfaceFactoryFromGAC.xml")
        End Get
    End Property
End Module

<CollectionDefinition("AppData")>
Public Class GacCollection
    Implements ICollectionFixture(Of RegistroGuardado)
End Class
