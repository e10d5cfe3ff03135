Imports System.Runtime.InteropServices

''' <summary>
''' Clase base para los parámetros de formatos de texto
''' </summary>
''' <remarks>implementa la propiedades de las clases formato fecha y formato moneda</remarks>
<ComVisible(false)> _
public Class ClsFormato
    Protected _parent As EnlaceNotarnet = Nothing
    Protected _Seccion As String = ""
    Friend Sub New(ByVal parent As EnlaceNotarnet, strNombreSeccion As String)
        _Parent = parent
        _Seccion = strNombreSeccion
    End Sub
    ''' <summary>
    ''' El archivo Ini de notarnet
    ''' </summary>
    ''' <returns>El archivo Ini de Notarnet</returns>
    <ComVisible(False)> _
    Friend ReadOnly Property InisNotarnet() As ClsInisNotarnet
        Get
            Return Me._Parent.InisNotarnet
        End Get
    End Property

    ''' <summary>
    ''' Si el formato está configurado (el destinatario de este formato particular)
    ''' </summary>
    ''' <value>Si el formato está configurado (el destinatario de este formato particular)</value>
    ''' <returns>Si el formato está configurado (el destinatario de este formato particular)</returns>
    Public Overridable Property Configurado As String
        Get
            Return Me.InisNotarnet.Notarnet.ReadEntry(Me._Seccion, "Configurado", "")
        End Get
        Set(ByVal value As String)
            Me.InisNotarnet.Notarnet.WriteEntry(Me._Seccion, "Configurado", value)
        End Set
    End Property
    ''' <summary>
    ''' Si se escribe la fecha en formato personalizado siempre en mayúsculas o no
    ''' </summary>
    ''' <value>Si se escribe en formato personalizado siempre en mayúsculas</value>
    ''' <returns>Si se escribe la fecha en formato personalizado siempre en mayúsculas</returns>
    Public Overridable Property Mayusculas As String
        Get
            Return Me.InisNotarnet.Notarnet.ReadEntry(Me._Seccion, "Mayusculas", "")
        End Get
        Set(ByVal value As String)
            Me.InisNotarnet.Notarnet.WriteEntry(Me._Seccion, "Mayusculas", value)
        End Set
    End Property
    ''' <summary>
    ''' Si el formato personalizado, en su caso se escribe siempre en negrita o no
    ''' </summary>
    ''' <value>Si se escribe en formato personalizado siempre en negrita</value>
    ''' <returns>Si el formato personalizado, en su caso se escribe siempre en negrita o no</returns>
    Public Overridable Property Negrita As String
        Get
            Return Me.InisNotarnet.Notarnet.ReadEntry(Me._Seccion, "Negrita", "")
        End Get
        Set(ByVal value As String)
            Me.InisNotarnet.Notarnet.WriteEntry(Me._Seccion, "Negrita", value)
        End Set
    End Property
    ''' <summary>
    ''' Si el formato personalizado, en su caso se escribe siempre subrayado o no
    ''' </summary>
    ''' <value>Si se escribe en formato personalizado siempre subrayado</value>
    ''' <returns>Si el formato personalizado, en su caso se escribe siempre subrayado o no</returns>
    Public Overridable Property Subrayado As String
        Get
            Return Me.InisNotarnet.Notarnet.ReadEntry(Me._Seccion, "Subrayado", "")
        End Get
        Set(ByVal value As String)
            Me.InisNotarnet.Notarnet.WriteEntry(Me._Seccion, "Subrayado", value)
        End Set
    End Property

    ''' <summary>
    ''' Si el formato personalizado, en su caso se escribe siempre en cursiva o no
    ''' </summary>
    ''' <value>Si se escribe en formato personalizado siempre en cursiva</value>
    ''' <returns>Si el formato personalizado, en su caso se escribe siempre en cursiva o no</returns>
    Public Overridable Property Cursiva As String
        Get
            Return Me.InisNotarnet.Notarnet.ReadEntry(Me._Seccion, "Cursiva", "")
        End Get
        Set(ByVal value As String)
            Me.InisNotarnet.Notarnet.WriteEntry(Me._Seccion, "Cursiva", value)
        End Set
    End Property
End Class
