' Declares two linked interfaces: IDatosPoliza hands out DatosTestimonio, and IDatostestimonio
' points back through Parent, so code holding either can reach the other. PathIni is read-only;
' the rest can be set.
Imports System.Runtime.InteropServices

<Guid("A4D531C7-65FB-4b36-80F3-5CD963B03F60")> _
Public Interface IDatosPoliza
    ReadOnly Property PathIni() As String
    Property NumeroAsiento() As String
    Property FechaFirma() As String
    ReadOnly Property DatosTestimonio() As IDatostestimonio
End Interface

<Guid("9FC332BD-1879-4b18-8485-0A62FBBCA776")> _
Public Interface IDatostestimonio
    ReadOnly Property Parent() As IDatosPoliza
    ''' <summary>
    ''' Counts and flags such as NumSimples or BorrarNota are typed String, so checking that they
    ''' hold numbers or yes/no values is left to callers.
    ''' </summary>
    Property NumSimples() As String
    Property InstanciasdeSimples() As String
    Property NumTestEjecutivo() As String
    Property InstanciasdeEjecutivo() As String
    Property NumTestNoEjecutivo() As String
    Property InstanciasdeNoEjecutivo() As String
    Property NotarioSustituo() As String
    Property FechaExpedicion() As String
    Property BorrarNota() As String
    Property NumHoja() As String
    Property BorrarFirmas() As String
    Property NumHojasFirmas() As String
End Interface
