Imports Microsoft.Win32
Imports VelraNo

''' <summary>
''' 028's own rules that no 021 class hands on: where an installed ActiveX's file lives, found
''' through the registry (HKEY_CLASSES_ROOT in Mono's registry).
''' </summary>
Public Class T028_VelraNo
    Implements IClassFixture(Of RegistroGuardado)

    ''' <summary>
    ''' Three ProgIDs are made under HKEY_CLASSES_ROOT with one random suffix, so a run never meets
    ''' real keys or keys left by another run: one for a native in-process server, one for a .NET
    ''' server, and one with no Clsid subkey.
    ''' </summary>
    <Fact>
    Public Sub ActiveX_RutaDelServidorNativoONetYSinRegistrar()
        ' "N" gives 32 hex digits with no hyphens, which suits a name suffix; "B" gives the braced
        ' form that CLSID subkeys are named with.
        Dim id = Guid.NewGuid().ToString("N")
        Dim clsidNativo = Guid.NewGuid().ToString("B"), clsidNet = Guid.NewGuid().ToString("B")
        Try
            Registry.ClassesRoot.CreateSubKey("Prueba.Nativo" & id & "\Clsid").SetValue("", clsidNativo)
            ' For a native server the file is the default value of InprocServer32, and the test
            ' expects it back unchanged.
            Registry.ClassesRoot.CreateSubKey("CLSID\" & clsidNativo & "\InprocServer32").SetValue("", "C:\Windows\System32\imgedit.ocx")
            Registry.ClassesRoot.CreateSubKey("Prueba.Net" & id & "\Clsid").SetValue("", clsidNet)
            Using k = Registry.ClassesRoot.CreateSubKey("CLSID\" & clsidNet & "\InprocServer32")
                k.SetValue("", "mscoree.dll")
                k.SetValue("Assembly", "RenneRel, Version=1.0.0.0")
                k.SetValue("CodeBase", "file:///C:/Lorvivex/RenneRel.dll")
            End Using
            Registry.ClassesRoot.CreateSubKey("Prueba.SinClsid" & id)

            Dim ax As New ClsActiveX
            Dim ruta As String = Nothing, mensaje As String = Nothing
            Assert.True(ax.ObtenerPathDeActiveX("Prueba.Nativo" & id, ruta, mensaje))
            Assert.Equal("C:\Windows\System32\imgedit.ocx", ruta)
            Assert.True(ax.ObtenerPathDeActiveX("Prueba.Net" & id, ruta, mensaje))
            Assert.Equal("C:/Lorvivex/RenneRel.dll", ruta)
            ' A ProgID that is not registered at all still returns True, with an empty path; only
            ' a ProgID that exists without a Clsid subkey returns False with a message.
            Assert.True(ax.ObtenerPathDeActiveX("Prueba.NoInstalado" & id, ruta, mensaje))
            Assert.Equal("", ruta)
            Assert.False(ax.ObtenerPathDeActiveX("Prueba.SinClsid" & id, ruta, mensaje))
            Assert.Contains("no contiene una subrama CLSID", mensaje)
        Finally
            ' DeleteSubKeyTree with False does not throw on a missing key, so cleanup still runs
            ' when the test stopped before creating every key.
            For Each rama In {"Prueba.Nativo" & id, "Prueba.Net" & id, "Prueba.SinClsid" & id, "CLSID\" & clsidNativo, "CLSID\" & clsidNet}
                Registry.ClassesRoot.DeleteSubKeyTree(rama, False)
            Next
        End Try
    End Sub
End Class
