Imports System.IO
Imports System.Xml
Imports InterfaceFactoryFromGAC40

<Collection("AppData")>
Public Class T010_InterfaceFactoryFromGAC40

    Private Shared Function Resolve(interfaz As String) As XmlNode
        ' The resolution cache is read from disk each time, so each lookup sees what the factory
        ' has just written.
        Dim xml As New XmlDocument()
        xml.Load(Gac.Cache)
        ' Returns Nothing when no entry exists for the interface.
        Return xml.SelectSingleNode("//resolve[@interface='" & interfaz & "']")
    End Function

    Private Shared Sub EscribirCache(ParamArray entradas As String())
        Directory.CreateDirectory(Path.GetDirectoryName(Gac.Cache))
        ' Replaces the whole cache with just the given entries inside a root element.
        File.WriteAllText(Gac.Cache, "<root>" & String.Join("", entradas) & "</root>")
    End Sub

    Private Shared Function Entrada(interfaz As String, ensamblado As String, clase As String) As String
        Return "<resolve interface=""" & interfaz & """><assembly-name>" & ensamblado & "</assembly-name><class-name>" & clase & "</class-name></resolve>"
    End Function

    <Fact>
    Public Sub LaVersionMasAltaGanaYSeSacaDeLaLista()
        Dim candidatos As New List(Of Type) From {GetType(Assert), GetType(BelneTro.ClsHash), GetType(String)}
        ' The expected winner is computed the same way, from each candidate's assembly version, so
        ' the test does not depend on which assembly is actually the newest.
        Dim esperado = candidatos.OrderByDescending(Function(t) t.Assembly.GetName().Version).First()
        Gac.Preparar()
        Dim f As New Factory()
        ' PopMaxVersion both returns the newest type and removes it from the list, which leaves
        ' two.
        Assert.Same(esperado, f.PopMaxVersion(candidatos))
        Assert.Equal(2, candidatos.Count)
        Assert.DoesNotContain(esperado, candidatos)

        ' A build number of 1000 or more is still below a higher minor version.
        Dim antigua = Tipo(New Version(1, 0, 2000, 0)), nueva = Tipo(New Version(1, 1, 0, 0))
        Assert.Same(nueva, f.PopMaxVersion(New List(Of Type) From {antigua, nueva}))
    End Sub

    Private Shared Function Tipo(version As Version) As Type
        ' Each version gets its own assembly name, so both emitted assemblies can exist in the run
        ' at the same time.
        Dim nombre As New Reflection.AssemblyName("Version" & version.ToString().Replace(".", "_")) With {.Version = version}
        Dim ensamblado = Reflection.Emit.AssemblyBuilder.DefineDynamicAssembly(nombre, Reflection.Emit.AssemblyBuilderAccess.Run)
        Return ensamblado.DefineDynamicModule(nombre.Name).DefineType("Candidato", Reflection.TypeAttributes.Public).CreateType()
    End Function

    <Fact>
    Public Sub UnEnsambladoConOtroTokenSeDescarta()
        Gac.Preparar("0123456789abcdef")
        ' With the GAC laid out under a different token, nothing resolves and no cache file is
        ' written.
        Assert.Null(New Factory().CreateInstance(Of IVelraNo_3_0_1.IHash)())
        Assert.False(File.Exists(Gac.Cache))
    End Sub

    <Fact>
    Public Sub LaEleccionSeGuardaYSeUsaSinVolverABuscar()
        Dim carpeta = Gac.Preparar()
        Assert.IsType(Of BelneTro.ClsHash)(New Factory().CreateInstance(Of IVelraNo_3_0_1.IHash)())
        ' The first resolution records the chosen assembly's full name in the cache.
        Assert.Equal(GetType(BelneTro.ClsHash).Assembly.FullName, Resolve("IVelraNo_3_0_1.IHash").SelectSingleNode("assembly-name").InnerText)

        ' The GAC folder is deleted, yet IHash still resolves through the cached entry. IPath was
        ' never cached, so it now gives Nothing.
        Directory.Delete(Path.GetDirectoryName(carpeta), True)
        Assert.IsType(Of BelneTro.ClsHash)(New Factory().CreateInstance(Of IVelraNo_3_0_1.IHash)())
        Assert.Null(New Factory().CreateInstance(Of IVelraNo_3_0_1.IPath)())
    End Sub

    <Fact>
    Public Sub UnaEntradaDeEnsambladoDesaparecidoSeRenueva()
        Gac.Preparar()
        EscribirCache(Entrada("IVelraNo_3_0_2.IHash", "PrilaTec, Version=3.0.0.0, Culture=neutral, PublicKeyToken=" & Gac.Token, "PrilaTec.ClsHash"))
        ' The entry names an assembly that cannot be found, so the factory searches again and
        ' overwrites both the assembly-name and the class-name.
        Assert.IsType(Of BelneTro.ClsHash)(New Factory().CreateInstance(Of IVelraNo_3_0_2.IHash)())
        Dim nodo = Resolve("IVelraNo_3_0_2.IHash")
        Assert.Equal(GetType(BelneTro.ClsHash).Assembly.FullName, nodo.SelectSingleNode("assembly-name").InnerText)
        Assert.Equal("BelneTro.ClsHash", nodo.SelectSingleNode("class-name").InnerText)

        ' An entry by assembly-path alone is renewed too, gaining its assembly-name.
        EscribirCache("<resolve interface=""IVelraNo_3_0_2.IHash""><assembly-path>" & Path.Combine(Path.GetDirectoryName(Gac.Cache), "PrilaTec.dll") & "</assembly-path><class-name>PrilaTec.ClsHash</class-name></resolve>")
        Assert.IsType(Of BelneTro.ClsHash)(New Factory().CreateInstance(Of IVelraNo_3_0_2.IHash)())
        Assert.Equal(GetType(BelneTro.ClsHash).Assembly.FullName, Resolve("IVelraNo_3_0_2.IHash").SelectSingleNode("assembly-name").InnerText)
    End Sub

    <Fact>
    Public Sub UnaDllEnLaCarpetaDeLaCacheBorraLasEntradasDeSuEnsamblado()
        Gac.Preparar()
        Dim adaptador = GetType(BelneTro.ClsHash).Assembly.FullName
        EscribirCache(Entrada("IVelraNo_3_0_1.IHash", adaptador, "BelneTro.ClsHash"), Entrada("IVelraNo_3_0_2.IHash", adaptador, "BelneTro.ClsHash"))
        Dim senal = Path.Combine(Path.GetDirectoryName(Gac.Cache), "IVelraNo_3_0_1.dll")
        ' A copy of the interface assembly is placed beside the cache.
        File.Copy(GetType(IVelraNo_3_0_1.IHash).Assembly.Location, senal)

        ' Merely constructing the Factory deletes that DLL and drops the cached entry for its
        ' interface, while the other interface's entry stays.
        Dim f As New Factory()
        Assert.False(File.Exists(senal))
        Assert.Null(Resolve("IVelraNo_3_0_1.IHash"))
        Assert.NotNull(Resolve("IVelraNo_3_0_2.IHash"))
    End Sub
End Class
