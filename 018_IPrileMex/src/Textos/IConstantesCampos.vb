' Declares a contract that exposes type-name strings (the C_TIPO members) and format strings (the
' FORMATO_ members) as read-only properties, plus a check on a type name. Interfaces in Visual
' Basic cannot hold constants, so these values are reached through an implementing object. That
' also lets COM clients read them through the Guid-identified interface.
Imports IBelneTro.config.datacarga.modelos
Imports IBelneTro
Imports IBelneTro.config.datacarga

Namespace Textos
<System.Runtime.InteropServices.Guid("CFE1D5B4-EA2E-4BE0-94CB-4BF3B685A939")> _
Public Interface IConstantesCampos
	''' <summary>
	''' Answers with a Boolean and passes a message back through the ByRef argument, so the caller
	''' must supply a writable String variable. When it is filled, and with what text, is up to the
	''' implementing class.
	''' </summary>
	Function VerificarConstanteTipo(ByVal strNombretipo As String, ByRef strMensajeError As String) As Boolean
	ReadOnly Property C_TIPOGES() As String
	ReadOnly Property C_TIPOOBJ() As String
	ReadOnly Property C_TIPOOPE() As String
	ReadOnly Property C_TIPOPRE() As String
	ReadOnly Property C_TIPOREP() As String
	ReadOnly Property C_TIPOTES() As String
	ReadOnly Property C_TIPONOT() As String
	ReadOnly Property C_TIPOOTO() As String
	ReadOnly Property C_TIPO198() As String
	ReadOnly Property C_TIPOCOM() As String
	ReadOnly Property C_TIPOSOC() As String
    ReadOnly Property C_TIPOLEG() As String
	ReadOnly Property C_TIPODOC() As String
	ReadOnly Property C_TIPOTODOS() As String
	ReadOnly Property C_TIPOPARRAFO() As String
	ReadOnly Property C_TIPOGENERONUMERO() As String
	ReadOnly Property C_TIPOFECHA() As String
    ReadOnly Property C_TIPOMONEDA() As String
    ReadOnly Property C_TIPOHER() As String

    ReadOnly Property FORMATO_FC() As String
    ReadOnly Property FORMATO_FLETRAS() As String
    ReadOnly Property FORMATO_FDOS() As String
    ReadOnly Property FORMATO_FCUATRO() As String
    ReadOnly Property FORMATO_FDDMAAAA() As String
    ReadOnly Property FORMATO_FDMESA() As String
    ReadOnly Property FORMATO_FCONGUION() As String

    ReadOnly Property FORMATO_FMESANNO() As String
    ReadOnly Property FORMATO_FANNO() As String
    ReadOnly Property FORMATO_FMES() As String
    ReadOnly Property FORMATO_FHHMM() As String
    ReadOnly Property FORMATO_FHHMMSS() As String
    ReadOnly Property FORMATO_FHM() As String
    ReadOnly Property FORMATO_FHMS() As String

End Interface
End Namespace
