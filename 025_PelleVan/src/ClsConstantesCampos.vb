''' <summary>
''' Read-only catalogue of fixed text values, returned as literals on every read. It holds field
''' type names and sample renderings of date and time formats. Instances carry no state, and the
''' Friend constructor means only code in the same assembly creates them.
''' </summary>
public Class ClsConstantesCampos

  Friend Sub New()
  End Sub

  ''' <summary>
  ''' Returns False for every type name and never assigns strMensajeError, so the caller's message
  ''' keeps whatever value it had.
  ''' </summary>
  Public Function VerificarConstanteTipo(ByVal strNombretipo As String, ByRef strMensajeError As String) As Boolean
    Return False
  End Function

  #Region "CONSTANTES DE TIPO"
    ''' <summary>
    ''' The type names are plain uppercase labels, several with spaces, hyphens or parentheses, e.g.
    ''' CAMPO INI, GENERO-NUMERO and PARRAFO (P), so they are compared as whole strings.
    ''' </summary>
    Public ReadOnly Property C_TIPOGES() As String
    Get
      Return "ESCRITURAS"
    End Get
  End Property

  Public ReadOnly Property C_TIPOOBJ() As String
    Get
      Return "OBJETOS"
    End Get
  End Property
  Public ReadOnly Property C_TIPOOPE() As String
    Get
      Return "OPERACIONES"
    End Get
  End Property
  Public ReadOnly Property C_TIPOPRE() As String
    Get
      Return "PRESTAMOS"
    End Get
  End Property
  Public ReadOnly Property C_TIPOREP() As String
    Get
      Return "REPRESENTANTES"
    End Get
  End Property
  Public ReadOnly Property C_TIPOTES() As String
    Get
      Return "TESTAMENTOS"
    End Get
  End Property
  Public ReadOnly Property C_TIPONOT() As String
    Get
      Return "CAMPO INI"
    End Get
  End Property
  Public ReadOnly Property C_TIPOOTO() As String
    Get
      Return "OTORGANTES"
    End Get
  End Property

  Public ReadOnly Property C_TIPO198() As String
    Get
      Return "M198"
    End Get
  End Property

  Public ReadOnly Property C_TIPOCOM() As String
    Get
      Return "COMPRAVENTA"
    End Get
  End Property

  Public ReadOnly Property C_TIPOSOC() As String
    Get
      Return "SOCIEDADES"
    End Get
  End Property

  Public ReadOnly Property C_TIPOLEG() As String
    Get
      Return "LEGITIMACIONES"
    End Get
  End Property

  Public ReadOnly Property C_TIPODOC() As String
    Get
      Return "DOCUMENTO"
    End Get
  End Property

  Public ReadOnly Property C_TIPOTODOS() As String
    Get
      Return "TODOS"
    End Get
  End Property

  Public ReadOnly Property C_TIPOPARRAFO() As String
    Get
      Return "PARRAFO (P)"
    End Get
  End Property
  Public ReadOnly Property C_TIPOGENERONUMERO() As String
    Get
      Return "GENERO-NUMERO"
    End Get
  End Property

  Public ReadOnly Property C_TIPOFECHA() As String
    Get
      Return "FECHAS"
    End Get
  End Property

  Public ReadOnly Property C_TIPOMONEDA() As String
    Get
      Return "MONEDA"
    End Get
  End Property

  Public ReadOnly Property C_TIPOHER() As String
    Get
      Return "DECL HEREDEROS"
    End Get
  End Property
  #End Region

  #Region "Formatos de Fecha"
  ''' <summary>
  ''' Apart from FORMATO_FC, which is a label, these values are sample renderings of one fixed date
  ''' rather than .NET format strings, so passing them to Format or ToString would not produce the
  ''' shown text.
  ''' </summary>
  Public ReadOnly Property FORMATO_FC() As String
    Get
      Return "Fecha Completa"
    End Get
  End Property
  Public ReadOnly Property FORMATO_FLETRAS() As String
    Get
      Return "Uno de enero de mil novecientos noventa y ocho"
    End Get
  End Property

  Public ReadOnly Property FORMATO_FDOS() As String
    Get
      ' FORMATO_FDOS and FORMATO_FCUATRO differ only in the width of the year, two digits against
      ' four.
      Return "01/01/98"
    End Get
  End Property
  Public ReadOnly Property FORMATO_FCUATRO() As String
    Get
      Return "01/01/1998"
    End Get
  End Property

  Public ReadOnly Property FORMATO_FDDMAAAA() As String
    Get
      Return "Jueves 1 de Enero de 1998"
    End Get
  End Property
  Public ReadOnly Property FORMATO_FDMESA() As String
    Get
      Return "1 de Enero de 1998"
    End Get
  End Property
  ''' <summary>
  ''' Month names and abbreviations are in Spanish and capitalised, e.g. Ene and Enero.
  ''' </summary>
  Public ReadOnly Property FORMATO_FCONGUION() As String
    Get
      Return "01-Ene-1998"
    End Get
  End Property

  Public ReadOnly Property FORMATO_FMESANNO() As String
    Get
      Return "Enero, 1998"
    End Get
  End Property
  Public ReadOnly Property FORMATO_FANNO() As String
    Get
      Return "1998"
    End Get
  End Property
  Public ReadOnly Property FORMATO_FMES() As String
    Get
      Return "Enero"
    End Get
  End Property

  ''' <summary>
  ''' Time samples come in 12-hour forms with an AM suffix and 24-hour forms without one, each with
  ''' and without seconds.
  ''' </summary>
  Public ReadOnly Property FORMATO_FHHMM() As String
    Get
      Return "00:00 AM"
    End Get
  End Property
  Public ReadOnly Property FORMATO_FHHMMSS() As String
    Get
      Return "00:00:00 AM"
    End Get
  End Property
  Public ReadOnly Property FORMATO_FHM() As String
    Get
      Return "00:00"
    End Get
  End Property
  Public ReadOnly Property FORMATO_FHMS() As String
    Get
      Return "00:00:00"
    End Get
  End Property

#End Region
End Class
