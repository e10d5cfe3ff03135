' Exposes to COM a set of read-only string constants for field types (the C_TIPO names) and for
' date and time formats (the FORMATO names), plus a check of a type name, all answered by a
' wrapped PelleVan.ClsConstantesCampos. The wrapper holds no values itself: each property read
' goes back to the wrapped object, so a constant is whatever that object returns at that moment.
' VerificarConstanteTipo is the only member that takes input and the only one that can hand a
' second result back to the caller.
Option Strict On
Option Explicit On

''' <summary>
''' The three GUID constants fix the COM class, interface and event identities under which clients
''' find this type, and they must stay unchanged for existing clients to keep binding.
''' </summary>
<ComClass(ConstantesCampos.ClassId, ConstantesCampos.InterfaceId, ConstantesCampos.EventsId)> _
Public Class ConstantesCampos
    Public Const ClassId As String = "0e4d3ab4-8781-4e6f-b73b-3787bc6ac4aa"
    Public Const InterfaceId As String = "bb9601a9-6183-48e3-b185-3fb55bade896"
    Public Const EventsId As String = "df6c2754-8101-44fb-86d9-298d2d94417c"
    ''' <summary>
    ''' Set only in the constructor; every member reads through it, so a Nothing argument makes each
    ''' of them throw NullReferenceException.
    ''' </summary>
    Private _obj As PelleVan.ClsConstantesCampos
    Public Sub New(ByVal obj As PelleVan.ClsConstantesCampos)
        _obj = obj
    End Sub
    ''' <summary>
    ''' Each C_TIPO getter returns the wrapped object's property of the same name, unchanged; the
    ''' string is neither checked nor altered here.
    ''' </summary>
    Public ReadOnly Property C_TIPO198() As String
        Get
            C_TIPO198 = _obj.C_TIPO198
        End Get
    End Property
    Public ReadOnly Property C_TIPOCOM() As String
        Get
            C_TIPOCOM = _obj.C_TIPOCOM
        End Get
    End Property
    Public ReadOnly Property C_TIPODOC() As String
        Get
            C_TIPODOC = _obj.C_TIPODOC
        End Get
    End Property
    Public ReadOnly Property C_TIPOFECHA() As String
        Get
            C_TIPOFECHA = _obj.C_TIPOFECHA
        End Get
    End Property
    Public ReadOnly Property C_TIPOGENERONUMERO() As String
        Get
            C_TIPOGENERONUMERO = _obj.C_TIPOGENERONUMERO
        End Get
    End Property
    Public ReadOnly Property C_TIPOGES() As String
        Get
            C_TIPOGES = _obj.C_TIPOGES
        End Get
    End Property
    Public ReadOnly Property C_TIPOHER() As String
        Get
            C_TIPOHER = _obj.C_TIPOHER
        End Get
    End Property
    Public ReadOnly Property C_TIPOLEG() As String
        Get
            C_TIPOLEG = _obj.C_TIPOLEG
        End Get
    End Property
    Public ReadOnly Property C_TIPOMONEDA() As String
        Get
            C_TIPOMONEDA = _obj.C_TIPOMONEDA
        End Get
    End Property
    Public ReadOnly Property C_TIPONOT() As String
        Get
            C_TIPONOT = _obj.C_TIPONOT
        End Get
    End Property
    Public ReadOnly Property C_TIPOOBJ() As String
        Get
            C_TIPOOBJ = _obj.C_TIPOOBJ
        End Get
    End Property
    Public ReadOnly Property C_TIPOOPE() As String
        Get
            C_TIPOOPE = _obj.C_TIPOOPE
        End Get
    End Property
    Public ReadOnly Property C_TIPOOTO() As String
        Get
            C_TIPOOTO = _obj.C_TIPOOTO
        End Get
    End Property
    Public ReadOnly Property C_TIPOPARRAFO() As String
        Get
            C_TIPOPARRAFO = _obj.C_TIPOPARRAFO
        End Get
    End Property
    Public ReadOnly Property C_TIPOPRE() As String
        Get
            C_TIPOPRE = _obj.C_TIPOPRE
        End Get
    End Property
    Public ReadOnly Property C_TIPOREP() As String
        Get
            C_TIPOREP = _obj.C_TIPOREP
        End Get
    End Property
    Public ReadOnly Property C_TIPOSOC() As String
        Get
            C_TIPOSOC = _obj.C_TIPOSOC
        End Get
    End Property
    Public ReadOnly Property C_TIPOTES() As String
        Get
            C_TIPOTES = _obj.C_TIPOTES
        End Get
    End Property
    ''' <summary>
    ''' C_TIPOTODOS is forwarded like the other type constants and is not built from them in this
    ''' class.
    ''' </summary>
    Public ReadOnly Property C_TIPOTODOS() As String
        Get
            C_TIPOTODOS = _obj.C_TIPOTODOS
        End Get
    End Property
    ''' <summary>
    ''' The FORMATO getters follow the same one-to-one forwarding, and how a caller applies a format
    ''' string is not decided in this class.
    ''' </summary>
    Public ReadOnly Property FORMATO_FANNO() As String
        Get
            FORMATO_FANNO = _obj.FORMATO_FANNO
        End Get
    End Property
    Public ReadOnly Property FORMATO_FC() As String
        Get
            FORMATO_FC = _obj.FORMATO_FC
        End Get
    End Property
    Public ReadOnly Property FORMATO_FCONGUION() As String
        Get
            FORMATO_FCONGUION = _obj.FORMATO_FCONGUION
        End Get
    End Property
    Public ReadOnly Property FORMATO_FCUATRO() As String
        Get
            FORMATO_FCUATRO = _obj.FORMATO_FCUATRO
        End Get
    End Property
    Public ReadOnly Property FORMATO_FDDMAAAA() As String
        Get
            FORMATO_FDDMAAAA = _obj.FORMATO_FDDMAAAA
        End Get
    End Property
    Public ReadOnly Property FORMATO_FDMESA() As String
        Get
            FORMATO_FDMESA = _obj.FORMATO_FDMESA
        End Get
    End Property
    Public ReadOnly Property FORMATO_FDOS() As String
        Get
            FORMATO_FDOS = _obj.FORMATO_FDOS
        End Get
    End Property
    Public ReadOnly Property FORMATO_FHHMM() As String
        Get
            FORMATO_FHHMM = _obj.FORMATO_FHHMM
        End Get
    End Property
    Public ReadOnly Property FORMATO_FHHMMSS() As String
        Get
            FORMATO_FHHMMSS = _obj.FORMATO_FHHMMSS
        End Get
    End Property
    Public ReadOnly Property FORMATO_FHM() As String
        Get
            FORMATO_FHM = _obj.FORMATO_FHM
        End Get
    End Property
    Public ReadOnly Property FORMATO_FHMS() As String
        Get
            FORMATO_FHMS = _obj.FORMATO_FHMS
        End Get
    End Property
    Public ReadOnly Property FORMATO_FLETRAS() As String
        Get
            FORMATO_FLETRAS = _obj.FORMATO_FLETRAS
        End Get
    End Property
    Public ReadOnly Property FORMATO_FMES() As String
        Get
            FORMATO_FMES = _obj.FORMATO_FMES
        End Get
    End Property
    Public ReadOnly Property FORMATO_FMESANNO() As String
        Get
            FORMATO_FMESANNO = _obj.FORMATO_FMESANNO
        End Get
    End Property
    ''' <summary>
    ''' Because strMensajeError is ByRef, any message the wrapped check writes reaches the caller's
    ''' variable, while the Boolean verdict comes back as the return value; strNombretipo is passed
    ''' on without any check here.
    ''' </summary>
    Public Function VerificarConstanteTipo(ByVal strNombretipo As String, ByRef strMensajeError As String) As Boolean
        VerificarConstanteTipo = _obj.VerificarConstanteTipo(strNombretipo, strMensajeError)
    End Function


End Class
