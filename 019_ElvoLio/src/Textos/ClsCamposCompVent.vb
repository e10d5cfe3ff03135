Namespace Textos
''' <summary>
''' The three GUIDs below identify this class, its interface and its event interface to COM.
''' Changing any of them breaks clients registered against the old values.
''' </summary>
<ComClass(ClsCamposCompVent.ClassId, ClsCamposCompVent.InterfaceId, ClsCamposCompVent.EventsId)> _
Public Class ClsCamposCompVent
    Inherits ClsCamposTextos

#Region "Declaraciones"
#Region "Guid´s"
    ' Para asignar GUID's a clases COM hay que definir en el proyecto
    ' su GUID, así como el de la interface y sus eventos
    ' Los valores se pueden generar con el programa Guidgen.exe 
    ' El GUID esta en formato 00000000-0000-0000-0000-000000000000 (clase, interface, eventos)

    ' Sobre los eventos un tipo COM debe definir dos interfaces:
    ' - Una de tipo dual o dispatch que incluya los métodos que el objeto exporta.
    ' - Otra interface dispinterface (dispatch solamente) donde se declaren 
    '   los eventos que el tipo expondrá.
    ' Definiremos un nuevo GUID y lo asignaremos a la interface de eventos.


    Public Const ClassId As String = "746ffb14-fdc6-4a53-b130-4aea2b894d6f"
    Public Const InterfaceId As String = "3e075005-f362-4c09-92d7-6b91fa46284e"
    Public Const EventsId As String = "d955c586-52a0-4ad4-8e80-d08b4c66409e"
#End Region
#End Region


#Region "Constructor"
    ''' <summary>
    ''' The class holds no state of its own. Every field lookup is served by the base class from the
    ''' settings object given here.
    ''' </summary>
    Sub New(ByVal iniCompVent As DalneRel.ClsIni)

        MyBase.New(iniCompVent)

    End Sub

#End Region

#Region "Propiedades"

    ''' <summary>
    ''' This is re-declared only so it appears on the COM interface generated for this class. The
    ''' lookup itself is the base one, unchanged.
    ''' </summary>
    Public Overrides ReadOnly Property CampoPorNombre(ByVal strnombreCampo As String) As ClsCampoTextos
        Get
            Return MyBase.CampoPorNombre(strnombreCampo)
        End Get
    End Property

    ''' <summary>
    ''' The id is a Short, so a COM caller's value must fit in -32768 to 32767.
    ''' </summary>
    Public Overrides ReadOnly Property CampoPorId(ByVal id As Short) As ClsCampoTextos
        Get
            Return MyBase.CampoPorId(id)
        End Get
    End Property

    Public Overrides ReadOnly Property NumeroCampos() As Integer
        Get
            Return MyBase.NumeroCampos
        End Get
    End Property

    ''' <summary>
    ''' This builds a new constants object on every read. This set answers with C_TIPOCOM, which
    ''' differs from the other field sets.
    ''' </summary>
    Public Overrides ReadOnly Property ConstanteAsociada() As String
        Get
            Return New ClsConstantesCampos().C_TIPOCOM

        End Get
    End Property

    ''' <summary>
    ''' Each named property passes its own name as the literal. Renaming the property does not
    ''' rename the field looked up, so keep the two in step.
    ''' </summary>
    Public ReadOnly Property Adquisicion_Codigo() As ClsCampoTextos
        Get
            Return CampoPorNombre("Adquisicion_Codigo")

        End Get
    End Property

    Public ReadOnly Property Adquisicion_Descripcion() As ClsCampoTextos
        Get
            Return CampoPorNombre("Adquisicion_Descripcion")

        End Get
    End Property

    Public ReadOnly Property Gastos_Codigo() As ClsCampoTextos
        Get
            Return CampoPorNombre("Gastos_Codigo")

        End Get
    End Property

    Public ReadOnly Property Gastos_Descripcion() As ClsCampoTextos
        Get
            Return CampoPorNombre("Gastos_Descripcion")

        End Get
    End Property

    Public ReadOnly Property Posesion_Codigo() As ClsCampoTextos
        Get
            Return CampoPorNombre("Posesion_Codigo")

        End Get
    End Property

    Public ReadOnly Property Posesion_Descripcion() As ClsCampoTextos
        Get
            Return CampoPorNombre("Posesion_Descripcion")

        End Get
    End Property

    Public ReadOnly Property PrecioFormaPago_Codigo() As ClsCampoTextos
        Get
            Return CampoPorNombre("PrecioFormaPago_Codigo")

        End Get
    End Property

    Public ReadOnly Property PrecioFormaPago_Descripcion() As ClsCampoTextos
        Get
            Return CampoPorNombre("PrecioFormaPago_Descripcion")

        End Get
    End Property

    Public ReadOnly Property PrecioMedioMercado_Codigo() As ClsCampoTextos
        Get
            Return CampoPorNombre("PrecioMedioMercado_Codigo")

        End Get
    End Property

    Public ReadOnly Property PrecioMedioMercado_Descripcion() As ClsCampoTextos
        Get
            Return CampoPorNombre("PrecioMedioMercado_Descripcion")

        End Get
    End Property

    Public ReadOnly Property Responsabilidad_Codigo() As ClsCampoTextos
        Get
            Return CampoPorNombre("Responsabilidad_Codigo")

        End Get
    End Property

    Public ReadOnly Property Responsabilidad_Descripcion() As ClsCampoTextos
        Get
            Return CampoPorNombre("Responsabilidad_Descripcion")

        End Get
    End Property


#End Region


    ''' <summary>
    ''' This is exposed here so COM clients can enumerate the fields of this set with For Each.
    ''' </summary>
    Public Overrides Function GetEnumerator() As System.Collections.IEnumerator
        Return MyBase.GetEnumerator
    End Function
End Class
End Namespace
