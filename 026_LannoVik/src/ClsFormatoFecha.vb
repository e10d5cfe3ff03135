Imports System.Runtime.InteropServices

''' <summary>
''' Los parámetros de configuración para el formato de fecha
''' </summary>
<ComClass(ClsFormatoFecha.ClassId, ClsFormatoFecha.InterfaceId, ClsFormatoFecha.EventsId)> _
Public Class ClsFormatoFecha
    Inherits ClsFormato

    Public Const ClassId As String = "F6E279AF-6B13-4FEF-B7E1-FB4DAEDAC35E"
    Public Const InterfaceId As String = "9F0FE24F-E1A6-4273-ACF7-6E82AE16422C"
    Public Const EventsId As String = "5CC2FDDD-77EF-45AC-BF35-4A2501472C3D"

    Public Sub New(ByVal parent As EnlaceNotarnet)
        MyBase.New(parent,"FormatoFecha")
    End Sub
    ''' <summary>
    ''' Si el formato está configurado (el destinatario de este formato particular)
    ''' </summary>
    ''' <value>Si el formato está configurado (el destinatario de este formato particular)</value>
    ''' <returns>Si el formato está configurado (el destinatario de este formato particular)</returns>
    Public Overrides Property Configurado As String
        Get
            Return MyBase.Configurado
        End Get
        Set(ByVal value As String)
            MyBase.Configurado = value
        End Set
    End Property
    ''' <summary>
    ''' Si el formato de fecha personalizado, en su caso se escribe siempre en cursiva o no
    ''' </summary>
    ''' <value>Si se escribe en formato personalizado siempre en cursiva</value>
    ''' <returns>Si el formato personalizado, en su caso se escribe siempre en cursiva o no</returns>
    Public Overrides Property Cursiva As String
        Get
            Return MyBase.Cursiva
        End Get
        Set(value As String)
            MyBase.Cursiva = value
        End Set
    End Property
    ''' <summary>
    ''' Si el formato de fecha personalizado siempre está en mayúsculas (o no)
    ''' </summary>
    ''' <value>si el formato de fecha se escribe siempre en mayúsculas</value>
    ''' <returns>si el formato de fecha de escribe siempre en mayúsculas</returns>
    Public Overrides Property Mayusculas As String
        Get
            Return MyBase.Mayusculas
        End Get
        Set(value As String)
            MyBase.Mayusculas = value
        End Set
    End Property
    ''' <summary>
    ''' Si el formato de fecha personalizado, en su caso se escribe siempre en negrita o no
    ''' </summary>
    ''' <value>Si se escribe en formato personalizado siempre en negrita</value>
    ''' <returns>Si el formato personalizado, en su caso se escribe siempre en negrita o no</returns>
    Public Overrides Property Negrita As String
        Get
            Return MyBase.Negrita
        End Get
        Set(value As String)
            MyBase.Negrita = value
        End Set
    End Property
    ''' <summary>
    ''' Si el formato de fecha personalizado, en su caso se escribe siempre subrayado o no
    ''' </summary>
    ''' <value>Si se escribe en formato personalizado siempre subrayado</value>
    ''' <returns>Si el formato personalizado, en su caso se escribe siempre subrayado o no</returns>
    Public Overrides Property Subrayado As String
        Get
            Return MyBase.Subrayado
        End Get
        Set(value As String)
            MyBase.Subrayado = value
        End Set
    End Property

    Public Property QuitarAño As String 
        Get
            Return Me.InisNotarnet.Notarnet.ReadEntry(Me._Seccion, "QuitarAño", "")
        End Get
        Set(ByVal value As String)
            Me.InisNotarnet.Notarnet.WriteEntry(Me._Seccion, "QuitarAño", value)
        End Set
    End Property
End Class
