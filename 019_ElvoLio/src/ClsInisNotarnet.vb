' Opens the program's INI configuration files as ClsIni objects, one field per file, and the
' constructor assigns every field. Most files live in the local directory passed in. Its
' Notarnet.ini must be loaded first, because the RutaDatos entry of its "Otros" section locates
' the shared data folder. ConfGeneral sits inside that folder, while the fax files and NiuServidor
' sit under its parent. ConfLocal is a per-user file in the roaming application data folder,
' seeded once from a machine-wide copy.
Option Compare Text
Imports System.Environment
Imports System.Runtime.InteropServices
Imports DalneRel

<ComVisible(False)> _
Friend Class ClsInisNotarnet

    ''' <summary>
    ''' Each field wraps one INI file. The fields are Friend, so other classes in the assembly read
    ''' and write entries on them directly.
    ''' </summary>
    Friend OPER As ClsIni = Nothing
    Friend Otorgant As ClsIni = Nothing
    Friend Prestamo As ClsIni = Nothing
    Friend Represen As ClsIni = Nothing
    Friend Sociedad As ClsIni = Nothing
    Friend Testam As ClsIni = Nothing
    Friend CompVent As ClsIni = Nothing
    Friend DecHer As ClsIni = Nothing
    Friend DocUni As ClsIni = Nothing
    Friend Escrit As ClsIni = Nothing
    Friend Legitimaciones As ClsIni = Nothing
    Friend ListaCausasComunicacion As ClsIni = Nothing
    Friend Listamar As ClsIni = Nothing
    Friend M198 As ClsIni = Nothing
    Friend Notarhis As ClsIni = Nothing
    Friend Notaria As ClsIni = Nothing
    Friend Notarnet As ClsIni = Nothing
    Friend Notaruta As ClsIni = Nothing
    Friend Objetos As ClsIni = Nothing
    Friend NiuServidor As ClsIni = Nothing

    ''' <summary>
    ''' ConfGeneral comes from the shared data folder, and ConfLocal from the current user's
    ''' profile.
    ''' </summary>
    Friend ConfGeneral As ClsIni = Nothing
    Friend ConfLocal As ClsIni = Nothing
#Region "fax"
    ''' <summary>
    ''' Both fax files are read from the Fax folder beside the data folder.
    ''' </summary>
    Friend Fax As ClsIni = Nothing
    Friend Contadores As ClsIni = Nothing
#End Region
    Friend Serie As ClsIni = Nothing

    Public Sub New(ByVal strDirectorioLocal As String)

        ' Fails before any wrapper exists when the local INI folder is missing.
        If (Not IO.Directory.Exists(strDirectorioLocal)) Then
            Throw New Exception("El directorio de archivos ini de configuración no existe o no es accesible")
        End If
        Me.Notarnet = New ClsIni(IO.Path.Combine(strDirectorioLocal, "Notarnet.ini"))
        Me.DocUni = New ClsIni(IO.Path.Combine(strDirectorioLocal, "DOCUNI.ini"))
        Me.ListaCausasComunicacion = New ClsIni(IO.Path.Combine(strDirectorioLocal, "LISTACAUSASCOMUNICACION.ini"))
        Me.Listamar = New ClsIni(IO.Path.Combine(strDirectorioLocal, "Listamar.ini"))
        Me.Notarhis = New ClsIni(IO.Path.Combine(strDirectorioLocal, "Notarhis.ini"))
        Me.Notaruta = New ClsIni(IO.Path.Combine(strDirectorioLocal, "Notaruta.ini"))
        Me.Serie = New ClsIni(IO.Path.Combine(strDirectorioLocal, "Serie.ini"))


        'Configuracion general
        Dim strPathConfioguracionnotarnet As String
        ' Must run after Notarnet is created. An empty RutaDatos leaves both base paths empty, so
        ' ConfGeneral and the fax files become relative paths such as "Fax\Fax.ini".
        strPathConfioguracionnotarnet = Me.Notarnet.ReadEntry("Otros", "RutaDatos", "")
        Dim strPAthPadreConfiguracion As String = ""
        If (strPathConfioguracionnotarnet <> "") Then
            ' Example: RutaDatos "\\srv\N\Datos" gives the parent "\\srv\N". Fax.ini is then
            ' "\\srv\N\Fax\Fax.ini", while ConfGeneral is
            ' "\\srv\N\Datos\Configuraciongeneral.ini".
            strPAthPadreConfiguracion = System.IO.Directory.GetParent(strPathConfioguracionnotarnet).FullName
        Else
            strPAthPadreConfiguracion = ""
        End If

        Me.ConfGeneral = New ClsIni(IO.Path.Combine(strPathConfioguracionnotarnet, "Configuraciongeneral.ini"))

        'Parametrizacion de impresora
        Dim strPathImpresora As String = IO.Path.Combine(strPAthPadreConfiguracion, "Fax")

        Me.Fax = New ClsIni(IO.Path.Combine(strPathImpresora, "Fax.ini"))
        Me.Contadores = New ClsIni(IO.Path.Combine(strPathImpresora, "impresor.ini"))

        ' Uses this path as given under the parent folder, with no .ini extension added.
        Me.NiuServidor = New ClsIni(IO.Path.Combine(strPAthPadreConfiguracion, "Instalar\Notarnet\Gestion\NIU\NIU_Notarnet"))

        ' Resolving the local path may create folders and copy a file, so constructing this class
        ' can change the user profile.
        Dim strPRathConficuracionLocla = GetPathConfiguracionLocal()
        Me.ConfLocal = New ClsIni(strPRathConficuracionLocla)

        Me.CompVent = New ClsIni(IO.Path.Combine(strDirectorioLocal, "CompVent.ini"))
        Me.DecHer = New ClsIni(IO.Path.Combine(strDirectorioLocal, "DecHer.ini"))
        Me.Escrit = New ClsIni(IO.Path.Combine(strDirectorioLocal, "ESCRIT.ini"))
        Me.Legitimaciones = New ClsIni(IO.Path.Combine(strDirectorioLocal, "Legitimaciones.ini"))
        Me.M198 = New ClsIni(IO.Path.Combine(strDirectorioLocal, "M198.ini"))
        Me.Notaria = New ClsIni(IO.Path.Combine(strDirectorioLocal, "Notaria.ini"))
        Me.Objetos = New ClsIni(IO.Path.Combine(strDirectorioLocal, "Objetos.ini"))
        Me.OPER = New ClsIni(IO.Path.Combine(strDirectorioLocal, "OPER.ini"))
        Me.Otorgant = New ClsIni(IO.Path.Combine(strDirectorioLocal, "otorgant.ini"))
        Me.Prestamo = New ClsIni(IO.Path.Combine(strDirectorioLocal, "Prestamo.ini"))
        Me.Represen = New ClsIni(IO.Path.Combine(strDirectorioLocal, "Represen.ini"))
        Me.Sociedad = New ClsIni(IO.Path.Combine(strDirectorioLocal, "Sociedad.ini"))
        Me.Testam = New ClsIni(IO.Path.Combine(strDirectorioLocal, "Testam.ini"))
    End Sub
    Private Function GetPathConfiguracionLocal() As String
        ' Per-user folder under ApplicationData, created if absent.
        Dim strFileReturn As String = IO.Path.Combine(GetFolderPath(SpecialFolder.ApplicationData), "Notarnet\NotarnetConfig")
        If (Not IO.Directory.Exists(strFileReturn)) Then
            IO.Directory.CreateDirectory(strFileReturn)
        End If

        strFileReturn = IO.Path.Combine(strFileReturn, "ConfiguracionLocal.ini")
        ' Copies the CommonApplicationData file into the user folder only when the user file is
        ' missing, so later changes to the shared copy do not reach users who already have one.
        ' The path is returned even when neither file exists.
        If (Not IO.File.Exists(strFileReturn)) Then
            Dim strOtherFileReturn As String = IO.Path.Combine(GetFolderPath(SpecialFolder.CommonApplicationData), "Notarnet\Configuracion\ConfiguracionLocal.ini")
            If (IO.File.Exists(strOtherFileReturn)) Then
                IO.File.Copy(strOtherFileReturn, strFileReturn)
            End If
        End If
        Return strFileReturn
    End Function

    Public ReadOnly Property Lista As List(Of ClsIni)
        Get
            Dim objLista As New List(Of ClsIni)


            ' Collects the values of public instance members of property type ClsIni. The
            ' GetIndexParameters test skips indexed properties, and values are added in the order
            ' reflection returns them.
            Dim objFlags As Reflection.BindingFlags = Reflection.BindingFlags.Public Or Reflection.BindingFlags.[Instance] Or Reflection.BindingFlags.IgnoreCase Or Reflection.BindingFlags.GetProperty

            For Each objPropertyInfo As Reflection.PropertyInfo In Me.GetType().GetProperties(objFlags)
                If objPropertyInfo.PropertyType Is GetType(ClsIni) AndAlso objPropertyInfo.GetIndexParameters().Length <= 0 Then
                    objLista.Add(objPropertyInfo.GetValue(Me, Nothing))
                End If
            Next
            Return objLista
        End Get
    End Property
End Class
