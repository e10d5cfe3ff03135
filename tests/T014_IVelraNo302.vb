Imports System.IO
Imports System.Security.Cryptography

''' <summary>
''' Builds an IHash through the IVelraNo_3_0_2 factory after Gac.Preparar, and checks that its SHA-1
''' of a file matches the framework's SHA1 over the same bytes, ignoring hex case.
''' </summary>
<Collection("AppData")>
Public Class T014_IVelraNo302

    <Fact>
    Public Sub Hash_PorLaFactoriaDelGacCalculaElSha1()
        Gac.Preparar()
        Dim archivo = Path.Combine(TempFolder.Create(), "instalador.exe")
        File.WriteAllText(archivo, "contenido")
        Dim esperado = BitConverter.ToString(SHA1.Create().ComputeHash(File.ReadAllBytes(archivo))).Replace("-", "")
        Dim hash As IVelraNo_3_0_2.IHash = New IVelraNo_3_0_2.ClsFactory().NewClsHash()
        Assert.Equal(esperado, hash.ComputeSha1(archivo), ignoreCase:=True)
    End Sub
End Class
