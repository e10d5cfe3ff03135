Imports System.Runtime.InteropServices

Namespace Textos
''' <summary>
''' Almacena las constantes de la DLL
''' </summary>
<Guid("2084F412-436D-4921-8F8D-B8D771D69AB5")>
Public Interface ClsConstantesCampos

    ''' <summary>
    ''' Verifica que el nombre de tipo pasado coincide con uno de los implementados
    ''' </summary>
    Function VerificarConstanteTipo(ByVal strNombretipo As String, ByRef strMensajeError As String) As Boolean

#Region "Constantes lista de tipos"
    ''' <summary>
    ''' Each type code is read-only and its value comes from the implementing class. A new code
    ''' added here also has to be accepted by VerificarConstanteTipo, whose contract is to pass only
    ''' implemented type names.
    ''' </summary>
    ReadOnly Property C_TIPOGES() As String 'GES
    ReadOnly Property C_TIPOOBJ() As String 'OBJ
    ReadOnly Property C_TIPOOPE() As String 'OPE
    ReadOnly Property C_TIPOPRE() As String 'PRE
    ReadOnly Property C_TIPOREP() As String 'REP
    ReadOnly Property C_TIPOTES() As String 'TES

    ''' <summary>
    ''' Nuevo tipo de campo de constantes configuradas en la escritura. NOT
    ''' </summary>
    ReadOnly Property C_TIPONOT() As String 'NOT

#End Region
#Region "Constantes de texto a reemplazar en los campos"
    ' SOLO PUEDE TENER ENTERO, FECHA, higña IMPORTE, DECIMAL O UN DECIMAL
    'numero
    ' fecha
    ' enero formato fc FECHTRES
    ' cuatro digitos formato FCUATRO
    ' día de la semana formato FDS
    ' día del mes formato FDE
    ' día y mes de letras formato FDEST ' ###
    ReadOnly Property C_TIPOOTO() As String 'OTO
    ''' <summary>
    ''' These codes share one pool of strings with the type list above. If two properties returned
    ''' the same text, any caller that picks a field set by comparing the value could not tell them
    ''' apart.
    ''' </summary>
    ReadOnly Property C_TIPO198() As String '198
    ReadOnly Property C_TIPOCOM() As String 'COM
    ReadOnly Property C_TIPOSOC() As String 'SOC
    ReadOnly Property C_TIPOLEG() As String 'LEG
    ReadOnly Property C_TIPODOC() As String 'DOC
    ReadOnly Property C_TIPOTODOS() As String 'TOD

    ''' <summary>
    ''' Contiene TODAS las constantes que no son campos y las que sí, pero no tienen formato, solo varia entre mayusculas y minusculas
    ''' Contendrá, dia, mes, año, .... etc
    ''' Se podrán añadir constantes nuevas sin necesidad de modificar la dll (Solo modificar los TEXTOSPAQUETEs, introduciendo la nueva constante con el mismo formato que las anteriores)
    ''' </summary>
    ReadOnly Property C_TIPOPARRAFO() As String   ' PARRAFO

    ReadOnly Property C_TIPOGENERONUMERO() As String  'GENERO

    ''' <summary>
    ''' Propiedad C_TIPOFECHA: Formatos de fecha posibles
    ''' </summary>
    ReadOnly Property C_TIPOFECHA() As String

#End Region
#Region "Constantes de Formatos"
    ''' <summary>
    ''' Format names are plain strings, so the compiler cannot catch a misspelt one in a template.
    ''' Compare against these properties rather than against literals.
    ''' </summary>
    ReadOnly Property C_TIPOMONEDA() As String
    ReadOnly Property C_TIPOHER() As String   ' Formatos de Herencia
    ReadOnly Property FORMATO_FC() As String ' Solo calculo de cifras
    ReadOnly Property FORMATO_FLETRAS() As String ' Solo letras del 1 al 100
    ReadOnly Property FORMATO_FDOS() As String ' será dos digitos 01 .. 31  ->  1...31 ro
    ReadOnly Property FORMATO_FCUATRO() As String ' 2010
    ReadOnly Property FORMATO_FDDMAAAA() As String ' 01/01/2010
    ReadOnly Property FORMATO_FDMESA() As String ' 1 de Enero de 2010             en el caso de meses sera '' + LETRA DEL MES + '' (1 y 12) por cifras (5 de octubre de 2010)
    ReadOnly Property FORMATO_FCONGUION() As String ' 01-2010
    ReadOnly Property FORMATO_FMESANNO() As String ' Enero 2010                   en el caso de meses sera '' + letra del mes + '' por cifras (1 y 12)  (Octubre 2010)
    ReadOnly Property FORMATO_FANNO() As String    '    'dieciseis de noviembre de dos mil diez
    ReadOnly Property FORMATO_FMES() As String ' Enero                                                    en el caso de meses sera '' + letra del mes + '' por cifras (1 y 12)  (Octubre 2010)


    ' Formatos para fechaHORA
    ReadOnly Property FORMATO_FHHMM() As String ' Solo calculo de cifras
    ''' <summary>
    ''' The time formats sit apart from the date formats. Which of them pads hours, minutes and
    ''' seconds is decided by the implementation, not by this interface.
    ''' </summary>
    ReadOnly Property FORMATO_FHHMMSS() As String ' Solo calculo de cifras
    ReadOnly Property FORMATO_FHM() As String ' Solo calculo de cifras
    ReadOnly Property FORMATO_FHMS() As String ' Solo calculo de cifras

#End Region

End Interface

End Namespace
