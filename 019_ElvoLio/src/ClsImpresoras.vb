' Groups ten printer slots, each a ClsImpresora built in the constructor from the shared parent
' and a fixed name string, plus a printer identifiers object. Callers reach a slot through its
' named property, find one by text through Impresora, or get them all through
' Impresoras_ComoArray. Both of those find the slots by reflecting over this class's own public
' ClsImpresora properties, so a new slot takes part only if it is exposed as a parameterless
' property of that type. Option Compare Text makes the identifier comparisons below ignore case.
Option Compare Text
Imports System.Runtime.InteropServices
Imports System.Reflection

#Region "Comentarios del desarrollador"
'*******************************************************************************************************************************************************
'EXPLICACIÓN
'*******************************************************************************************************************************************************
' Información de configuracion Emitida por la aplicacion Imoprime.Exe
' La aplicación Imoprime.Exe pretende leer todos los trabajos que se envian a imprimir desde la plataforma
' y en función de un código de barras. Cada aplicación de escritorio (WORD,...) debera de colocar una pagina que contendra el
' código de barras necesario para identificar el trabajo que se esta realizando. La aplicación imprime.exe se lanza
' CUANDO SE LANZAN IMPRESIONES de hojas modulares PARA AGILIZAR SU REALIZACION
' IMPRESIONES A LAS IMPRESORAS CON HOJAS PERFORADAS
' DENTRO DE CADA IMPRESORA INDICARA EN QUE CAJON SE TIENE QUE IMPRIMIR EN CADA MOMENTO
' Imprimir=0 Cajon Izquierda
' Imprimir=1 Cajon derecha
'*******************************************************************************************************************************************************
#End Region

''' <summary>
''' The three GUID constants fix the COM class, interface and events identity that ComClass
''' registers; existing COM clients depend on them staying unchanged.
''' </summary>
<ComClass(ClsImpresoras.ClassId, ClsImpresoras.InterfaceId, ClsImpresoras.EventsId)> _
Public Class ClsImpresoras

#Region "COMPONENTE COM"
    Public Const ClassId As String = "B438B39A-BB8C-464E-A936-34EEB6F5EE9A"
    Public Const InterfaceId As String = "7C314AE9-745C-4940-B53C-AFCFC4AA23FB"
    Public Const EventsId As String = "68581A8F-DB71-4521-AE1B-E1006C1DF998"
#End Region

#Region "ENCAPSULACION"
    ''' <summary>
    ''' Every ini read and write in this class goes through this link's InisNotarnet, so it must not
    ''' be Nothing when configuration properties are used.
    ''' </summary>
    Private _Parent As EnlaceNotarnet = Nothing

    Private _Defecto As ClsImpresora = Nothing
    Private _Matriz As ClsImpresora = Nothing
    Private _CopiaAutorizada As ClsImpresora = Nothing
    Private _CopiaAutorizadaElectronica As ClsImpresora = Nothing
    Private _CopiaSimple As ClsImpresora = Nothing
    Private _Peticion As ClsImpresora = Nothing
    Private _Remision As ClsImpresora = Nothing
    Private _Etiquetas As ClsImpresora = Nothing
    Private _Testimonio As ClsImpresora = Nothing
    Private _Polizas As ClsImpresora = Nothing
    Private _Identificadores As ClsIdentificadoresImpresora = Nothing
#End Region

#Region "CONSTRUCTORES"
    ''' <summary>
    ''' Creates all ten printers at once, so the named properties and both reflection loops never
    ''' meet a Nothing slot after construction.
    ''' </summary>
    Friend Sub New(ByVal parent As EnlaceNotarnet)
        _Parent = parent
        _Matriz = New ClsImpresora(_Parent, "Matriz")
        _Defecto = New ClsImpresora(_Parent, "Defecto")
        _CopiaAutorizada = New ClsImpresora(_Parent, "CopiaAutorizada")
        _CopiaAutorizadaElectronica = New ClsImpresora(_Parent, "CopiaAutorizadaElectronica")
        _CopiaSimple = New ClsImpresora(_Parent, "CopiaSimple")
        _Peticion = New ClsImpresora(_Parent, "Peticion")
        _Remision = New ClsImpresora(_Parent, "Remision")
        _Etiquetas = New ClsImpresora(_Parent, "Etiquetas")
        _Testimonio = New ClsImpresora(_Parent, "Testimonio")
        _Polizas = New ClsImpresora(_Parent, "Polizas")
        _Identificadores = New ClsIdentificadoresImpresora(_Parent)
    End Sub
#End Region

#Region "Encapsulación"
    ''' <summary>
    ''' Hidden from COM and internal to the assembly; it forwards to the parent on each call instead
    ''' of keeping its own reference.
    ''' </summary>
    <ComVisible(False)> _
    Friend ReadOnly Property InisNotarnet() As ClsInisNotarnet
        Get
            Return Me._Parent.InisNotarnet
        End Get
    End Property
#End Region

#Region "Impresoras"
    Public ReadOnly Property Defecto() As ClsImpresora
        Get
            Return _Defecto
        End Get
    End Property
    Public ReadOnly Property Matriz() As ClsImpresora
        Get
            Return _Matriz
        End Get
    End Property
    Public ReadOnly Property CopiaAutorizada() As ClsImpresora
        Get
            Return _CopiaAutorizada
        End Get
    End Property
    Public ReadOnly Property CopiaAutorizadaElectronica() As ClsImpresora
        Get
            Return _CopiaAutorizadaElectronica
        End Get
    End Property

    Public ReadOnly Property CopiaSimple() As ClsImpresora
        Get
            Return _CopiaSimple
        End Get
    End Property
    Public ReadOnly Property Peticion() As ClsImpresora
        Get
            Return _Peticion
        End Get
    End Property
    Public ReadOnly Property Remision() As ClsImpresora
        Get
            Return _Remision
        End Get
    End Property
    Public ReadOnly Property Etiquetas() As ClsImpresora
        Get
            Return _Etiquetas
        End Get
    End Property
    Public ReadOnly Property Testimonio() As ClsImpresora
        Get
            Return _Testimonio
        End Get
    End Property

    Public ReadOnly Property Polizas() As ClsImpresora
        Get
            Return _Polizas
        End Get
    End Property

    ''' <summary>
    ''' Linear search: it keeps the public instance properties typed ClsImpresora with no index
    ''' parameters and returns the first whose Identificador equals the argument, ignoring case; it
    ''' returns Nothing when none matches. Reflection gives no fixed property order, so if two slots
    ''' share an identifier, which one is returned is not defined.
    ''' </summary>
    Public ReadOnly Property Impresora(ByVal strIdentificacion As String) As ClsImpresora
        Get
            Dim objFlags As BindingFlags = BindingFlags.Public Or BindingFlags.[Instance] Or BindingFlags.IgnoreCase Or BindingFlags.GetProperty

            For Each objPropertyInfo As PropertyInfo In Me.GetType().GetProperties(objFlags)
                ' The index-parameter test leaves out this Impresora property itself, which also
                ' returns ClsImpresora; GetValue on it with no index arguments would throw.
                If objPropertyInfo.PropertyType Is GetType(ClsImpresora) AndAlso objPropertyInfo.GetIndexParameters().Length <= 0 Then
                    Dim objImpresora As ClsImpresora = objPropertyInfo.GetValue(Me, Nothing)
                    If (objImpresora.Identificador = strIdentificacion) Then
                        Return objImpresora
                    End If
                End If
            Next
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property Impresoras_ComoArray() As ClsImpresora()
        Get
            Dim objImpresoras As ClsImpresora() = New ClsImpresora(-1) {}

            Dim objFlags As BindingFlags = BindingFlags.Public Or BindingFlags.[Instance] Or BindingFlags.IgnoreCase Or BindingFlags.GetProperty

            For Each objPropertyInfo As PropertyInfo In Me.GetType().GetProperties(objFlags)
                If objPropertyInfo.PropertyType Is GetType(ClsImpresora) AndAlso objPropertyInfo.GetIndexParameters().Length <= 0 Then
                    If (objImpresoras.Length = 0) Then
                        Array.Resize(objImpresoras, objImpresoras.Length + 1)
                    Else
                        ' A new element is added only when the last filled one has a non-empty
                        ' Identificador; otherwise the next printer overwrites it. With slots
                        ' X("a"), Y(""), Z("b") in that order: X gives [X], Y gives [X, Y], and Z
                        ' finds Y's identifier empty and replaces it, giving [X, Z].
                        If (objImpresoras(objImpresoras.Length - 1) IsNot Nothing AndAlso objImpresoras(objImpresoras.Length - 1).Identificador <> "") Then
                            Array.Resize(objImpresoras, objImpresoras.Length + 1)
                        End If
                    End If
                    objImpresoras(objImpresoras.Length - 1) = objPropertyInfo.GetValue(Me, Nothing)
                End If
            Next
            Return objImpresoras

        End Get
    End Property
#End Region

#Region "CONFIGURACION SOLUCIONAR"
    ''' <remarks>Si esta vacio no se pide solución de trabajos parados</remarks>
    Public Overloads Property SolucionarPredeterminada() As [String]
        Set(ByVal value As [String])
            ' Writes straight to the Notarnet ini under section ImpresionNotarnet; the getter
            ' reads the same key back with an empty default, and nothing is cached here.
            InisNotarnet.Notarnet.WriteEntry("ImpresionNotarnet", "SolucionarPredeterminada", value)

        End Set
        Get
            Return InisNotarnet.Notarnet.ReadEntry("ImpresionNotarnet", "SolucionarPredeterminada", "")

        End Get
    End Property

#End Region

End Class
