' Builds, from one configuration root folder, an INI accessor and the helper objects for folders,
' files, other settings, the notary office and the notaries, and exposes them through the policy
' interface. Both constructors end by setting DirectorioRaizConf, so the helpers exist once
' construction finishes. Policy data objects are made from an INI path, given directly or derived
' from a full policy number through Archivos.
Option Strict On

Imports PrileMex.ClsInisNotarnet
Imports IPrileMex

''' <summary>
''' Objeto getionador de los Ficheros de configuracion INI de la Gestion desde Lorvivex
''' </summary>
<Microsoft.VisualBasic.ComClass("7a94fef6-5417-4b0d-ad2f-b3f447f78949", "51b825c6-4acd-4259-9d6a-ddbbb12650fc", _
   "1b57cf79-4f2a-4b73-bdac-c0c7edd54331")> _
Public Class ClsPolizas
  Implements IPrileMex.IPolizas

  Public Sub New()
    MyBase.new()

    Dim strDirRaizConf As String
    'Para las aplicaciones WindowsForms
    strDirRaizConf = ConfigurationPath.GetConfigurationDirectory()
    ' Assigning through the property rather than the field is what creates the helpers.
    DirectorioRaizConf = strDirRaizConf
  End Sub

  Public Sub New(ByVal strDirRaizConf As String)
    MyBase.new()

    ' Visual styles are switched on only when a root folder is passed in; the parameterless
    ' constructor skips this.
    System.Windows.Forms.Application.EnableVisualStyles()
    DirectorioRaizConf = strDirRaizConf
  End Sub

  Private _DirectorioRaizConf As String = Nothing
  Private _Inis As ClsInisNotarnet = Nothing
  Private _archivos As ClsArchivosPolizas
  Private _carpetas As ClsCarpetasPolizas
  Private _otros As ClsOtrosPolizas
  Private _Notarios As ClsNotarios = Nothing
  Private _Notaria As ClsNotaria = Nothing


  ''' <summary>
  ''' Each assignment replaces every helper with a new one, so references taken earlier still point
  ''' to the helpers built for the previous root.
  ''' </summary>
  Property DirectorioRaizConf() As String Implements IPolizas.DirectorioRaizConf
    Get
      Return _DirectorioRaizConf
    End Get
    Set(ByVal Value As String)
      _DirectorioRaizConf = Value

      ' The INI accessor must exist before the helpers below, since all but _archivos are built
      ' from it.
      _Inis = ClsInisNotarnet.NewInisNotarnet(_DirectorioRaizConf)

      ' The file helper gets this object itself, not the INI accessor.
      _archivos = New ClsArchivosPolizas(Me)
      _carpetas = New ClsCarpetasPolizas(_Inis)
      _otros = New ClsOtrosPolizas(_Inis)

      _Notarios = New ClsNotarios(_Inis)
      _Notaria = New ClsNotaria(_Inis)

    End Set
  End Property

  ''' <summary>
  ''' Agrupacion de carpetas de lorvivex
  ''' </summary>
  ReadOnly Property Carpetas() As IPrileMex.ICarpetasPolizas Implements IPolizas.Carpetas
    Get
      Return _carpetas
    End Get
  End Property

  ReadOnly Property Otros() As IPrileMex.IOtrosPolizas Implements IPolizas.Otros
    Get
      Return _otros
    End Get
  End Property


  ''' <summary>
  ''' Acceso a los datos de la notaria del titular de la notaria
  ''' </summary>
  ReadOnly Property Notaria() As IPrileMex.INotaria Implements _
      IPolizas.Notaria
    Get
      Return _Notaria
    End Get
  End Property

  ReadOnly Property Notarios() As IPrileMex.INotarios Implements _
      IPrileMex.IPolizas.Notarios
    Get
      Return _Notarios
    End Get
  End Property

  ReadOnly Property Archivos() As IPrileMex.IArchivosPolizas Implements _
    IPolizas.Archivos
    Get
      Return _archivos
    End Get
  End Property

  Function NewDatosPolizaFromNumeroCompleto(ByVal strNumeroCompleto As String) _
    As IPrileMex.IDatosPoliza Implements _
      IPolizas.NewDatosPolizaFromNumeroCompleto

    ' The INI path comes from the file helper with the ".ini" extension, so it follows whatever
    ' root was set last.
    Return New ClsDatosPoliza(Me.Archivos.RutaIniDatosPoliza(strNumeroCompleto, _
      ".ini"))

  End Function

  Function NewDatosPolizaFromPath(ByVal strPathIni As String) As _
    IPrileMex.IDatosPoliza Implements _
    IPolizas.NewDatosPolizaFromPath

    Return New ClsDatosPoliza(strPathIni)

  End Function

End Class
