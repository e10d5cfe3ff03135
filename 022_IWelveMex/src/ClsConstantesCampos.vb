' Declares a COM-identified contract that does not inherit ClsCamposTextos, so it offers no
' enumeration or field lookup. It exposes one check method plus read-only String values in two
' groups, the C_TIPO members and the FORMATO_ members. A caller passes a name to
' VerificarConstanteTipo and receives a Boolean together with a message returned through a ByRef
' argument.
Imports System.Runtime.InteropServices
Imports IWelveMex.Objetos

Namespace Textos

    <Guid("299C01D6-9BD4-4BA1-8393-81FA623900AB")>
    Public Interface ClsConstantesCampos
        ''' <summary>
        ''' Because strMensajeError is ByRef, the implementation can place text in the caller's own
        ''' variable, which the caller reads after the call alongside the Boolean. Passing a literal
        ''' instead of a variable leaves nothing to read back.
        ''' </summary>
        Function VerificarConstanteTipo(ByVal strNombretipo As String, ByRef strMensajeError As String) As Boolean

        ''' <summary>
        ''' Every member below is a parameterless read-only String, so callers can read these values
        ''' but never assign them through this interface.
        ''' </summary>
        ReadOnly Property C_TIPOGES As String
        ReadOnly Property C_TIPOOBJ As String
        ReadOnly Property C_TIPOOPE As String
        ReadOnly Property C_TIPOPRE As String
        ReadOnly Property C_TIPOREP As String
        ReadOnly Property C_TIPOTES As String
        ReadOnly Property C_TIPONOT As String
        ReadOnly Property C_TIPOOTO As String
        ReadOnly Property C_TIPO198 As String
        ReadOnly Property C_TIPOCOM As String
        ReadOnly Property C_TIPOSOC As String
        ReadOnly Property C_TIPOLEG As String
        ReadOnly Property C_TIPODOC As String
        ReadOnly Property C_TIPOTODOS As String
        ReadOnly Property C_TIPOPARRAFO As String
        ReadOnly Property C_TIPOGENERONUMERO As String
        ReadOnly Property C_TIPOFECHA As String
        ReadOnly Property C_TIPOMONEDA As String
        ReadOnly Property C_TIPOHER As String

        ReadOnly Property FORMATO_FC As String
        ReadOnly Property FORMATO_FLETRAS As String
        ReadOnly Property FORMATO_FDOS As String
        ReadOnly Property FORMATO_FCUATRO As String
        ReadOnly Property FORMATO_FDDMAAAA As String
        ReadOnly Property FORMATO_FDMESA As String
        ReadOnly Property FORMATO_FCONGUION As String
        ReadOnly Property FORMATO_FMESANNO As String
        ReadOnly Property FORMATO_FANNO As String
        ReadOnly Property FORMATO_FMES As String
        ReadOnly Property FORMATO_FHHMM As String
        ReadOnly Property FORMATO_FHHMMSS As String
        ReadOnly Property FORMATO_FHM As String
        ReadOnly Property FORMATO_FHMS As String
    End Interface

End Namespace
