''' <summary>
''' Supplies fixed text constants to COM and .NET callers as read-only properties. The C_TIPO group
''' returns labels such as ESCRITURAS or CAMPO INI, and the FORMATO group returns sample renderings
''' of a date or time, one per format. Each getter assigns its literal to the property name, which
''' Visual Basic returns as the result, so there is no state and no required order of calls. Callers
''' receive exactly these strings, spaces and punctuation included, so editing a literal changes
''' every comparison or display that uses it.
''' </summary>
<ComClass(ClsConstantesCampos.ClassId, ClsConstantesCampos.InterfaceId, ClsConstantesCampos.EventsId)> _
Public Class ClsConstantesCampos

    Public Const ClassId As String = "116422B0-B37B-4F88-BCE8-67CBAAEC67D6"
    Public Const InterfaceId As String = "B21B59C1-CB0E-43B0-99B8-807AFE19EB8C"
    Public Const EventsId As String = "37158A2C-FABB-476F-9BB8-1C85CB7CA75F"

    Public Function VerificarConstanteTipo(ByVal strNombretipo As String, ByRef strMensajeError As String) As Boolean
    End Function


    ''' <summary>
    ''' Assigning to the property name inside its own getter sets the return value; it does not call
    ''' the getter again.
    ''' </summary>
    Public ReadOnly Property [C_TIPOGES]() As String
        Get
            [C_TIPOGES] = "ESCRITURAS"
        End Get
    End Property

    Public ReadOnly Property [C_TIPOOBJ]() As String
        Get
            [C_TIPOOBJ] = "OBJETOS"
        End Get
    End Property

    Public ReadOnly Property [C_TIPOOPE]() As String
        Get
            [C_TIPOOPE] = "OPERACIONES"
        End Get
    End Property

    Public ReadOnly Property [C_TIPOPRE]() As String
        Get
            [C_TIPOPRE] = "PRESTAMOS"
        End Get
    End Property

    Public ReadOnly Property [C_TIPOREP]() As String
        Get
            [C_TIPOREP] = "REPRESENTANTES"
        End Get
    End Property

    Public ReadOnly Property [C_TIPOTES]() As String
        Get
            [C_TIPOTES] = "TESTAMENTOS"
        End Get
    End Property

    ''' <summary>
    ''' The returned text does not follow the property name here: C_TIPONOT yields CAMPO INI.
    ''' </summary>
    Public ReadOnly Property [C_TIPONOT]() As String
        Get
            [C_TIPONOT] = "CAMPO INI"
        End Get
    End Property

    Public ReadOnly Property [C_TIPOOTO]() As String
        Get
            [C_TIPOOTO] = "OTORGANTES"
        End Get
    End Property

    Public ReadOnly Property [C_TIPO198]() As String
        Get
            [C_TIPO198] = "M198"
        End Get
    End Property

    Public ReadOnly Property [C_TIPOCOM]() As String
        Get
            [C_TIPOCOM] = "COMPRAVENTA"
        End Get
    End Property

    Public ReadOnly Property [C_TIPOSOC]() As String
        Get
            [C_TIPOSOC] = "SOCIEDADES"
        End Get
    End Property

    Public ReadOnly Property [C_TIPOLEG]() As String
        Get
            [C_TIPOLEG] = "LEGITIMACIONES"
        End Get
    End Property

    Public ReadOnly Property [C_TIPODOC]() As String
        Get
            [C_TIPODOC] = "DOCUMENTO"
        End Get
    End Property

    Public ReadOnly Property [C_TIPOTODOS]() As String
        Get
            [C_TIPOTODOS] = "TODOS"
        End Get
    End Property

    ''' <summary>
    ''' This label includes the suffix (P) after a space, and callers get it exactly as written.
    ''' </summary>
    Public ReadOnly Property [C_TIPOPARRAFO]() As String
        Get
            [C_TIPOPARRAFO] = "PARRAFO (P)"
        End Get
    End Property

    Public ReadOnly Property [C_TIPOGENERONUMERO]() As String
        Get
            [C_TIPOGENERONUMERO] = "GENERO-NUMERO"
        End Get
    End Property

    Public ReadOnly Property [C_TIPOFECHA]() As String
        Get
            [C_TIPOFECHA] = "FECHAS"
        End Get
    End Property

    Public ReadOnly Property [C_TIPOMONEDA]() As String
        Get
            [C_TIPOMONEDA] = "MONEDA"
        End Get
    End Property

    Public ReadOnly Property [C_TIPOHER]() As String
        Get
            [C_TIPOHER] = "DECL HEREDEROS"
        End Get
    End Property

    ''' <summary>
    ''' FORMATO_FC is the one format entry that returns a description, Fecha Completa, instead of a
    ''' sample value.
    ''' </summary>
    Public ReadOnly Property [FORMATO_FC]() As String
        Get
            [FORMATO_FC] = "Fecha Completa"
        End Get
    End Property

    Public ReadOnly Property [FORMATO_FLETRAS]() As String
        Get
            [FORMATO_FLETRAS] = "Uno de enero de mil novecientos noventa y ocho"
        End Get
    End Property

    Public ReadOnly Property [FORMATO_FDOS]() As String
        Get
            ' FDOS and FCUATRO differ only in the year digits, 98 against 1998.
            [FORMATO_FDOS] = "01/01/98"
        End Get
    End Property

    Public ReadOnly Property [FORMATO_FCUATRO]() As String
        Get
            [FORMATO_FCUATRO] = "01/01/1998"
        End Get
    End Property

    Public ReadOnly Property [FORMATO_FDDMAAAA]() As String
        Get
            ' The sample texts share one date, the first of January 1998, written in different
            ' layouts; FDDMAAAA also names the weekday.
            [FORMATO_FDDMAAAA] = "Jueves 1 de Enero de 1998"
        End Get
    End Property

    Public ReadOnly Property [FORMATO_FDMESA]() As String
        Get
            [FORMATO_FDMESA] = "1 de Enero de 1998"
        End Get
    End Property

    Public ReadOnly Property [FORMATO_FCONGUION]() As String
        Get
            [FORMATO_FCONGUION] = "01-Ene-1998"
        End Get
    End Property

    Public ReadOnly Property [FORMATO_FMESANNO]() As String
        Get
            [FORMATO_FMESANNO] = "Enero, 1998"
        End Get
    End Property

    ''' <summary>
    ''' FANNO and FMES return single parts of the sample date: the year alone and the month name
    ''' alone.
    ''' </summary>
    Public ReadOnly Property [FORMATO_FANNO]() As String
        Get
            [FORMATO_FANNO] = "1998"
        End Get
    End Property

    Public ReadOnly Property [FORMATO_FMES]() As String
        Get
            [FORMATO_FMES] = "Enero"
        End Get
    End Property

    ''' <summary>
    ''' FHHMM and FHHMMSS show a sample time with an AM suffix, while FHM and FHMS below show the
    ''' same fields without it.
    ''' </summary>
    Public ReadOnly Property [FORMATO_FHHMM]() As String
        Get
            [FORMATO_FHHMM] = "00:00 AM"
        End Get
    End Property

    Public ReadOnly Property [FORMATO_FHHMMSS]() As String
        Get
            [FORMATO_FHHMMSS] = "00:00:00 AM"
        End Get
    End Property

    Public ReadOnly Property [FORMATO_FHM]() As String
        Get
            [FORMATO_FHM] = "00:00"
        End Get
    End Property

    Public ReadOnly Property [FORMATO_FHMS]() As String
        Get
            [FORMATO_FHMS] = "00:00:00"
        End Get
    End Property
End Class
