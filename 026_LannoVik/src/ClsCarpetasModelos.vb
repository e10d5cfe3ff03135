' Exposes the folder paths for model documents as COM-visible properties that read and write
' entries in the "Otros" section of the Notarnet settings, which are reached through the parent's
' InisNotarnet. Nothing is cached: every get and every set goes straight to the settings object,
' so a change made elsewhere shows up on the next read. Each property carries the
' ImportanciaCarpeta attribute, also declared here, which records how serious that folder is: Raiz
' is GenerarError and Polizas is Ignorar.
Imports System.Runtime.InteropServices

<Guid("6A95AD66-97C1-4AFE-BBEB-0F9B1A7E00E4"), _
ComClass("6A95AD66-97C1-4AFE-BBEB-0F9B1A7E00E4", "2E9647E8-0605-42B9-B656-6295B0C725A9", _
 "B196EFE1-5602-4C32-9C2E-AC0601A5266D")> _
Public Class ClsCarpetasModelos

    Public Const ClassId As String = "6A95AD66-97C1-4AFE-BBEB-0F9B1A7E00E4"
    Public Const InterfaceId As String = "2E9647E8-0605-42B9-B656-6295B0C725A9"
    Public Const EventsId As String = "B196EFE1-5602-4C32-9C2E-AC0601A5266D"

    ''' <summary>
    ''' Every property goes through this parent to reach the settings, and only the constructor
    ''' assigns it.
    ''' </summary>
    Dim _Parent As EnlaceNotarnet = Nothing
    Friend Sub New(ByVal parent As EnlaceNotarnet)
        MyBase.New()
        _Parent = parent
    End Sub


    ''' <summary>
    ''' This is an internal shortcut to the parent's settings, and ComVisible(False) keeps it off
    ''' the COM interface.
    ''' </summary>
    <ComVisible(False)> _
    Friend ReadOnly Property InisNotarnet() As ClsInisNotarnet
        Get
            Return _Parent.InisNotarnet
        End Get
    End Property

    ''' <summary>
    ''' Raiz de los documentos modelo
    ''' </summary>
    <ImportanciaCarpeta(LannoVik.ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarError)> _
    Public Property Raiz() As String
        Get
            Return InisNotarnet.Notarnet.ReadEntry("Otros", "RutaModelos", "")
        End Get
        Set(ByVal Value As String)
            ' Writes the value exactly as given, with no check that the folder exists.
            InisNotarnet.Notarnet.WriteEntry("Otros", "RutaModelos", Value)
        End Set
    End Property

    <ImportanciaCarpeta(LannoVik.ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.Ignorar)> _
    Public Property Polizas() As String
        Get
            Return InisNotarnet.Notarnet.ReadEntry("Otros", "RutaPolizasModelos", "")
        End Get
        Set(ByVal Value As String)
            InisNotarnet.Notarnet.WriteEntry("Otros", "RutaPolizasModelos", Value)
        End Set
    End Property

End Class

''' <summary>
''' The attribute is only allowed on properties, at most once on each, and overriding properties
''' inherit it.
''' </summary>
<AttributeUsage(AttributeTargets.Property, Inherited:=True, AllowMultiple:=False)> _
Public Class ImportanciaCarpetaAttribute
    Inherits Attribute

    ''' <summary>
    ''' The only constructor overwrites this field, so the GenerarAviso default never stays in
    ''' effect on an attribute instance.
    ''' </summary>
    Dim _ImportanciaCarpeta As ImportanciaCarpetaEnum = ImportanciaCarpetaEnum.GenerarAviso

    Public Sub New(ByVal importanciaCarpeta As ImportanciaCarpetaEnum)
        _ImportanciaCarpeta = importanciaCarpeta
    End Sub

    Public ReadOnly Property ImportanciaCarpeta() As ImportanciaCarpetaEnum
        Get
            Return _ImportanciaCarpeta
        End Get
    End Property

    <Guid("C49EB6EF-5FED-4E7F-ADE9-452FB32F0F69")> _
    Public Enum ImportanciaCarpetaEnum As Integer
        ''' <summary>
        ''' The explicit numbers keep each level's integer value fixed for any caller that compares
        ''' them as numbers.
        ''' </summary>
        GenerarError = 0
        GenerarAviso = 1
        Ignorar = 2
    End Enum

End Class
