Imports System.Runtime.InteropServices
''' <summary>
''' Los parámetros de configuración para el formato de moneda
''' </summary>
<ComClass(ClsFormatoMoneda.ClassId, ClsFormatoMoneda.InterfaceId, ClsFormatoMoneda.EventsId)> _
Public Class ClsFormatoMoneda
    Inherits ClsFormato

    Public Const ClassId As String = "636D3276-2B50-4C0E-ACA7-9EB6FCD0F217"
    Public Const InterfaceId As String = "9E3ECAD0-4CD5-42FE-A0BF-82809D9DE7E8"
    Public Const EventsId As String = "8948A1EE-C652-4EAA-BC63-2DF5F2FB7558"

    Public Sub New(ByVal parent As EnlaceNotarnet)
        MyBase.New(parent, "Formato")
    End Sub
    ''' <summary>
    ''' Si el formato de moneda está configurado
    ''' </summary>
    ''' <value>Si el formato está configurado</value>
    ''' <returns>si el formato está configurado</returns>
    Public Overrides Property Configurado As String
        Get
            Return MyBase.Configurado
        End Get
        Set(ByVal value As String)
            MyBase.Configurado = value
        End Set
    End Property

    ''' <summary>
    ''' Si el formato de moneda personalizado, en su caso se escribe siempre en cursiva o no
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
    ''' Si el formato de moneda personalizado siempre está en mayúsculas (o no)
    ''' </summary>
    ''' <value>si el formato de moneda se escribe siempre en mayúsculas</value>
    ''' <returns>si el formato de moneda de escribe siempre en mayúsculas</returns>
    Public Overrides Property Mayusculas As String
        Get
            Return MyBase.Mayusculas
        End Get
        Set(value As String)
            MyBase.Mayusculas = value
        End Set
    End Property
    ''' <summary>
    ''' Si el formato de moneda personalizado, en su caso se escribe siempre en negrita o no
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
    ''' Si el formato de moneda personalizado, en su caso se escribe siempre subrayado o no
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

    Public Property NoRepetirEuro As String 
        Get
            Return Me.InisNotarnet.Notarnet.ReadEntry("Formato", "NoRepetirEuro", "")
        End Get
        Set(ByVal value As String)
            Me.InisNotarnet.Notarnet.WriteEntry("Formato", "NoRepetirEuro", value)
        End Set
    End Property
End Class
