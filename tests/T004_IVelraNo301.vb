Imports System.IO

<Collection("AppData")>
Public Class T004_IVelraNo301

    <Fact>
    Public Sub Ini_PorLaFactoriaDelGacEscribeYLee()
        ' Runs before the factory is created, so ClsFactory's assemblies are laid out for loading.
        Gac.Preparar()
        Dim ruta = Path.Combine(TempFolder.Create(), "Notarnet.ini")
        ' The object is used only through IIni; its file shows the entry was written to disk.
        Dim ini As IVelraNo_3_0_1.IIni = New IVelraNo_3_0_1.ClsFactory().NewClsIni(ruta)
        ini.WriteEntry("General", "RutaDatos", "C:\Datos")
        Assert.Equal("C:\Datos", ini.ReadEntry("General", "RutaDatos"))
        Assert.Equal(ruta, ini.Path)
        Assert.Contains("RutaDatos=C:\Datos", File.ReadAllText(ruta))
    End Sub
End Class
