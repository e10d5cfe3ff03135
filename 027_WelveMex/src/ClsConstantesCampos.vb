Imports System.Runtime.InteropServices

''' <summary>
''' Exposes fixed texts to COM clients as read-only properties, since the COM interface carries
''' members rather than constants. Each property always returns the same literal.
''' </summary>
<ComVisible(True)> <ComClass("3AA2B9AF-0A4C-4F83-9AF8-2EB2B85A3B19", "73A0483D-4F3B-4550-80AB-4D91D5181B66", _
    "99636AAE-0911-4A50-BF7E-3002CFA0C3CA")> _
Public Class ClsConstantesCampos
    Implements IWelveMex.Textos.ClsConstantesCampos

    ''' <summary>
    ''' Because the body is empty, a call returns Boolean's default value False whatever
    ''' strNombretipo holds, and strMensajeError keeps the value the caller passed in.
    ''' </summary>
    Public Function VerificarConstanteTipo(strNombretipo As String, ByRef strMensajeError As String) As Boolean Implements IWelveMex.Textos.ClsConstantesCampos.VerificarConstanteTipo
    End Function

    ' Constantes Campos Lorvivex
    Public ReadOnly Property C_TIPOGES() As String Implements IWelveMex.Textos.ClsConstantesCampos.C_TIPOGES
        Get
            ' The returned text is the whole value, including spaces, capitals and parentheses as
            ' in "PARRAFO (P)". Changing a string changes what every caller receives, while
            ' renaming a property does not.
            Return "ESCRITURAS"
        End Get
    End Property
    Public ReadOnly Property C_TIPOOBJ() As String Implements IWelveMex.Textos.ClsConstantesCampos.C_TIPOOBJ
        Get
            ' Each type text here is an uppercase Spanish word or phrase, so a caller that
            ' compares against these values case-sensitively must match the capitals exactly:
            ' "objetos" would not equal "OBJETOS".
            Return "OBJETOS"
        End Get
    End Property
    Public ReadOnly Property C_TIPOOPE() As String Implements IWelveMex.Textos.ClsConstantesCampos.C_TIPOOPE
        Get
            Return "OPERACIONES"
        End Get
    End Property
    Public ReadOnly Property C_TIPOPRE() As String Implements IWelveMex.Textos.ClsConstantesCampos.C_TIPOPRE
        Get
            Return "PRESTAMOS"
        End Get
    End Property
    Public ReadOnly Property C_TIPOREP() As String Implements IWelveMex.Textos.ClsConstantesCampos.C_TIPOREP
        Get
            Return "REPRESENTANTES"
        End Get
    End Property
    Public ReadOnly Property C_TIPOTES() As String Implements IWelveMex.Textos.ClsConstantesCampos.C_TIPOTES
        Get
            Return "TESTAMENTOS"
        End Get
    End Property
    Public ReadOnly Property C_TIPONOT() As String Implements IWelveMex.Textos.ClsConstantesCampos.C_TIPONOT
        Get
            ' Callers of C_TIPONOT receive "CAMPO INI", a two-word text with one inner space, so
            ' go by the returned value rather than by the property name when matching it.
            Return "CAMPO INI"
        End Get
    End Property
    Public ReadOnly Property C_TIPOOTO() As String Implements IWelveMex.Textos.ClsConstantesCampos.C_TIPOOTO
        Get
            Return "OTORGANTES"
        End Get
    End Property
    Public ReadOnly Property C_TIPO198() As String Implements IWelveMex.Textos.ClsConstantesCampos.C_TIPO198
        Get
            ' This is the only type text that contains digits, with a single letter before the
            ' number.
            Return "M198"
        End Get
    End Property
    Public ReadOnly Property C_TIPOCOM() As String Implements IWelveMex.Textos.ClsConstantesCampos.C_TIPOCOM
        Get
            Return "COMPRAVENTA"
        End Get
    End Property
    Public ReadOnly Property C_TIPOSOC() As String Implements IWelveMex.Textos.ClsConstantesCampos.C_TIPOSOC
        Get
            Return "SOCIEDADES"
        End Get
    End Property
    Public ReadOnly Property C_TIPOLEG() As String Implements IWelveMex.Textos.ClsConstantesCampos.C_TIPOLEG
        Get
            Return "LEGITIMACIONES"
        End Get
    End Property
    Public ReadOnly Property C_TIPODOC() As String Implements IWelveMex.Textos.ClsConstantesCampos.C_TIPODOC
        Get
            Return "DOCUMENTO"
        End Get
    End Property
  Public ReadOnly Property C_TIPOTODOS() As String Implements IWelveMex.Textos.ClsConstantesCampos.C_TIPOTODOS
    Get
      Return "TODOS"
    End Get
  End Property
  Public ReadOnly Property C_TIPOPARRAFO() As String Implements IWelveMex.Textos.ClsConstantesCampos.C_TIPOPARRAFO
        Get
            Return "PARRAFO (P)"
        End Get
    End Property
    Public ReadOnly Property C_TIPOGENERONUMERO() As String Implements IWelveMex.Textos.ClsConstantesCampos.C_TIPOGENERONUMERO
        Get
            ' The hyphen is part of the value, so "GENERO NUMERO" with a space instead would be a
            ' different text and would not match.
            Return "GENERO-NUMERO"
        End Get
    End Property
    Public ReadOnly Property C_TIPOFECHA() As String Implements IWelveMex.Textos.ClsConstantesCampos.C_TIPOFECHA
        Get
            Return "FECHAS"
        End Get
    End Property
    Public ReadOnly Property C_TIPOMONEDA() As String Implements IWelveMex.Textos.ClsConstantesCampos.C_TIPOMONEDA
        Get
            Return "MONEDA"
        End Get
    End Property
    Public ReadOnly Property C_TIPOHER() As String Implements IWelveMex.Textos.ClsConstantesCampos.C_TIPOHER
        Get
            ' Two words with one space between them, and "DECL" stays shortened in the value
            ' itself.
            Return "DECL HEREDEROS"
        End Get
    End Property

    ' Constantes Formatos de Fecha Lorvivex
    Public ReadOnly Property FORMATO_FC() As String Implements IWelveMex.Textos.ClsConstantesCampos.FORMATO_FC
        Get
            ' The format constants show each format by example, using 1 January 1998 (a Thursday).
            ' They are not .NET format patterns and are not meant to be passed to ToString.
            Return "Fecha Completa"
        End Get
    End Property
    ''' <summary>
    ''' Unlike FORMATO_FC, which returns a descriptive name rather than a sample date, this and the
    ''' later format texts are sample renderings of the same date.
    ''' </summary>
    Public ReadOnly Property FORMATO_FLETRAS() As String Implements IWelveMex.Textos.ClsConstantesCampos.FORMATO_FLETRAS
        Get
            ' The whole date is spelled out in Spanish words, with day "Uno", month "enero" and
            ' year "mil novecientos noventa y ocho" for 1998. Only the first letter is
            ' capitalised, whereas FORMATO_FDDMAAAA writes "Enero".
            Return "Uno de enero de mil novecientos noventa y ocho"
        End Get
    End Property
    Public ReadOnly Property FORMATO_FDOS() As String Implements IWelveMex.Textos.ClsConstantesCampos.FORMATO_FDOS
        Get
            ' Day and month first with a two-digit year, unlike the four-digit "01/01/1998" below.
            Return "01/01/98"
        End Get
    End Property
    Public ReadOnly Property FORMATO_FCUATRO() As String Implements IWelveMex.Textos.ClsConstantesCampos.FORMATO_FCUATRO
        Get
            ' The slash layout matches FORMATO_FDOS with the year in full, so the two texts differ
            ' only in ending with "98" or "1998".
            Return "01/01/1998"
        End Get
    End Property
    Public ReadOnly Property FORMATO_FDDMAAAA() As String Implements IWelveMex.Textos.ClsConstantesCampos.FORMATO_FDDMAAAA
        Get
            ' The day is written without a leading zero ("1", not "01"), and both the weekday and
            ' the month are capitalised.
            Return "Jueves 1 de Enero de 1998"
        End Get
    End Property
    Public ReadOnly Property FORMATO_FDMESA() As String Implements IWelveMex.Textos.ClsConstantesCampos.FORMATO_FDMESA
        Get
            ' This is the FORMATO_FDDMAAAA text with the leading weekday "Jueves " removed.
            Return "1 de Enero de 1998"
        End Get
    End Property
    Public ReadOnly Property FORMATO_FCONGUION() As String Implements IWelveMex.Textos.ClsConstantesCampos.FORMATO_FCONGUION
        Get
            ' The month is abbreviated to its first three letters in Spanish.
            Return "01-Ene-1998"
        End Get
    End Property
    Public ReadOnly Property FORMATO_FMESANNO() As String Implements IWelveMex.Textos.ClsConstantesCampos.FORMATO_FMESANNO
        Get
            ' The month name and the four-digit year are separated by a comma and a space, with no
            ' day.
            Return "Enero, 1998"
        End Get
    End Property
    Public ReadOnly Property FORMATO_FANNO() As String Implements IWelveMex.Textos.ClsConstantesCampos.FORMATO_FANNO
        Get
            ' Only the year is shown, in four digits.
            Return "1998"
        End Get
    End Property
    Public ReadOnly Property FORMATO_FMES() As String Implements IWelveMex.Textos.ClsConstantesCampos.FORMATO_FMES
        Get
            ' Only the capitalised month name is shown, with neither day nor year.
            Return "Enero"
        End Get
    End Property
    Public ReadOnly Property FORMATO_FHHMM() As String Implements IWelveMex.Textos.ClsConstantesCampos.FORMATO_FHHMM
        Get
            ' The first two time samples carry an AM marker, and the last two do not.
            Return "00:00 AM"
        End Get
    End Property
    Public ReadOnly Property FORMATO_FHHMMSS() As String Implements IWelveMex.Textos.ClsConstantesCampos.FORMATO_FHHMMSS
        Get
            ' This extends FORMATO_FHHMM with a ":00" seconds field placed before the AM marker.
            Return "00:00:00 AM"
        End Get
    End Property
    Public ReadOnly Property FORMATO_FHM() As String Implements IWelveMex.Textos.ClsConstantesCampos.FORMATO_FHM
        Get
            ' The hours and minutes match FORMATO_FHHMM, without its " AM" suffix.
            Return "00:00"
        End Get
    End Property
    Public ReadOnly Property FORMATO_FHMS() As String Implements IWelveMex.Textos.ClsConstantesCampos.FORMATO_FHMS
        Get
            ' This is FORMATO_FHHMMSS without the " AM" suffix, which makes it FORMATO_FHM
            ' followed by ":00".
            Return "00:00:00"
        End Get
    End Property
End Class
