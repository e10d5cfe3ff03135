' Reads and writes two folder paths (RutaModelos and RutaPolizasModelos) in the "Otros" section of
' the Notarnet settings, which it reaches through the parent EnlaceNotarnet. Nothing is cached, so
' each property access goes straight to the settings. The attribute class below attaches an
' ImportanciaCarpetaEnum level to each path property, and reflection can read that level from the
' property.
Imports System.Runtime.InteropServices
Imports ElvoLio.ImportanciaCarpetaAttribute

<ComClass(ClsCarpetasModelos.ClassId, ClsCarpetasModelos.InterfaceId, ClsCarpetasModelos.EventsId)> _
Public Class ClsCarpetasModelos

    Public Const ClassId As String = "439f17a3-5712-4a26-9694-62cd238b9458"
    Public Const InterfaceId As String = "2fd59448-e9b6-45f7-abf8-2a7fa2aeec52"
    Public Const EventsId As String = "2ac34bef-8db4-4995-87cb-af472c4a07d9"

    ''' <summary>
    ''' Set only by the constructor. Every property goes through it, so a Nothing parent makes any
    ''' access throw NullReferenceException.
    ''' </summary>
    Private _Parent As EnlaceNotarnet = Nothing

    ''' <summary>
    ''' Friend, so only code in this assembly can create the object; COM clients get it from the
    ''' parent rather than constructing it.
    ''' </summary>
    Friend Sub New(ByVal parent As EnlaceNotarnet)
        _Parent = parent
    End Sub

    <ComVisible(False)> Friend ReadOnly Property InisNotarnet As ClsInisNotarnet
        Get
            Return _Parent.InisNotarnet
        End Get
    End Property

    ''' <summary>
    ''' Raiz is tagged GenerarError and Polizas is tagged Ignorar, so the two paths carry different
    ''' levels.
    ''' </summary>
    <ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarError)> _
    Public Property Raiz() As String
        Get
            Return InisNotarnet.Notarnet.ReadEntry("Otros", "RutaModelos", "")
        End Get
        Set(ByVal strValue As String)
            ' Writes the value exactly as given, with no check that the folder exists or the path
            ' is well formed.
            InisNotarnet.Notarnet.WriteEntry("Otros", "RutaModelos", strValue)
        End Set
    End Property

    <ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.Ignorar)> _
    Public Property Polizas() As String
        Get
            Return InisNotarnet.Notarnet.ReadEntry("Otros", "RutaPolizasModelos", "")
        End Get
        Set(ByVal strValue As String)
            InisNotarnet.Notarnet.WriteEntry("Otros", "RutaPolizasModelos", strValue)
        End Set
    End Property

End Class

''' <summary>
''' The attribute can be applied only to properties, at most once per property, and it is inherited
''' by overriding properties.
''' </summary>
<System.AttributeUsage(System.AttributeTargets.Property, inherited:=True, AllowMultiple:=False)> _
Public Class ImportanciaCarpetaAttribute
    Inherits Attribute

    ''' <summary>
    ''' A fixed Guid keeps the enum's identity stable in the COM type library.
    ''' </summary>
    <Guid("76144044-396D-4f80-9050-C109A6FA86F8")> _
    Public Enum ImportanciaCarpetaEnum
        GenerarError = 0
        GenerarAviso = 1
        Ignorar = 2
    End Enum

    Private _ImportanciaCarpeta As ImportanciaCarpetaEnum = ImportanciaCarpetaEnum.GenerarAviso

    Public Sub New(ByVal importanciaCarpeta As ImportanciaCarpetaEnum)
        _ImportanciaCarpeta = importanciaCarpeta
    End Sub

    Public ReadOnly Property ImportanciaCarpeta As ImportanciaCarpetaEnum
        Get
            Return _ImportanciaCarpeta
        End Get
    End Property
End Class
