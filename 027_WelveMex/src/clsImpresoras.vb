' Holds the printing profiles of one ClsEnlaceNotarnet: ten ClsImpresora objects, each created
' with the shared parent and its own section name, plus a ClsIdentificadoresImpresora. Callers
' reach a profile through its fixed property, by identifier through Impresora, or all at once
' through Impresoras_ComoArray. The last two find the profiles by reflecting over this class's own
' properties, not over the fields. SolucionarPredeterminada reads and writes one setting through
' the parent's InisNotarnet. Option Compare Text makes every = and <> between strings here,
' including the identifier match, ignore case.
Option Compare Text

<Microsoft.VisualBasic.ComClass()> _
Public Class ClsImpresoras
    Implements IWelveMex.ClsImpresoras

    ''' <summary>
    ''' Every profile and the identifiers object get this same parent. Settings access in this class
    ''' goes through it, so it must not be Nothing when InisNotarnet or SolucionarPredeterminada is
    ''' used.
    ''' </summary>
    Private _Parent As ClsEnlaceNotarnet = Nothing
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

    ''' <summary>
    ''' The section names of the ten fixed profiles are set here. To add a profile, add a field,
    ''' build it here and expose it through a non-indexed property of type IWelveMex.ClsImpresora.
    ''' Both lookups below then find it automatically.
    ''' </summary>
    Friend Sub New(ByVal parent As ClsEnlaceNotarnet)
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

    ''' <summary>
    ''' Reads the parent's settings object on each call, so it follows whatever the parent holds at
    ''' that moment.
    ''' </summary>
    <System.Runtime.InteropServices.ComVisible(False)> _
    Friend ReadOnly Property InisNotarnet() As ClsInisNotarnet
        Get
            Return _Parent.InisNotarnet
        End Get
    End Property

    Public ReadOnly Property Defecto() As IWelveMex.ClsImpresora _
           Implements IWelveMex.ClsImpresoras.Defecto
        Get
            Return _Defecto
        End Get
    End Property
    Public ReadOnly Property Matriz() As IWelveMex.ClsImpresora _
           Implements IWelveMex.ClsImpresoras.Matriz
        Get
            Return _Matriz
        End Get
    End Property
    Public ReadOnly Property CopiaAutorizada() As IWelveMex.ClsImpresora _
           Implements IWelveMex.ClsImpresoras.CopiaAutorizada
        Get
            Return _CopiaAutorizada
        End Get
    End Property
    Public ReadOnly Property CopiaAutorizadaElectronica() As IWelveMex.ClsImpresora _
           Implements IWelveMex.ClsImpresoras.CopiaAutorizadaElectronica
        Get
            Return _CopiaAutorizadaElectronica
        End Get
    End Property
    Public ReadOnly Property CopiaSimple() As IWelveMex.ClsImpresora _
           Implements IWelveMex.ClsImpresoras.CopiaSimple
        Get
            Return _CopiaSimple
        End Get
    End Property
    Public ReadOnly Property Peticion() As IWelveMex.ClsImpresora _
           Implements IWelveMex.ClsImpresoras.Peticion
        Get
            Return _Peticion
        End Get
    End Property
    Public ReadOnly Property Remision() As IWelveMex.ClsImpresora _
           Implements IWelveMex.ClsImpresoras.Remision
        Get
            Return _Remision
        End Get
    End Property
    Public ReadOnly Property Etiquetas() As IWelveMex.ClsImpresora _
           Implements IWelveMex.ClsImpresoras.Etiquetas
        Get
            Return _Etiquetas
        End Get
    End Property
    Public ReadOnly Property Testimonio() As IWelveMex.ClsImpresora _
           Implements IWelveMex.ClsImpresoras.Testimonio
        Get
            Return _Testimonio
        End Get
    End Property
    Public ReadOnly Property Polizas() As IWelveMex.ClsImpresora _
           Implements IWelveMex.ClsImpresoras.Polizas
        Get
            Return _Polizas
        End Get
    End Property
    Public ReadOnly Property Impresora(ByVal strIdentificacion As String) As IWelveMex.ClsImpresora _
           Implements IWelveMex.ClsImpresoras.Impresora
        Get
            ' Picks every public non-indexed property typed exactly as IWelveMex.ClsImpresora.
            ' Impresora itself is excluded because it has an index parameter. GetProperties does
            ' not promise any order.
            Dim prp() As Reflection.PropertyInfo = Me.GetType().GetProperties( _
                    Reflection.BindingFlags.Public Or _
                    Reflection.BindingFlags.IgnoreCase Or _
                    Reflection.BindingFlags.Instance Or _
                    Reflection.BindingFlags.GetProperty)
            For Each prpProperty As Reflection.PropertyInfo In prp
                ' The match is on the exact declared type, so a profile exposed as ClsImpresora or
                ' Object would not be found here.
                If prpProperty.PropertyType Is GetType(IWelveMex.ClsImpresora) AndAlso _
                   prpProperty.GetIndexParameters.Length <= 0 Then

                    Dim objImpresora As IWelveMex.ClsImpresora = _
                        CType(prpProperty.GetValue(Me, Nothing), ClsImpresora)

                    ' The first matching property in reflection order wins. Because of Option
                    ' Compare Text, "ABC" and "abc" count as equal here.
                    If objImpresora.Identificador = strIdentificacion Then
                        Return objImpresora
                    End If
                End If
            Next
            ' Reached when no profile's identifier matches the text.
            Return Nothing
        End Get
    End Property
    Public ReadOnly Property Impresoras_ComoArray() As IWelveMex.ClsImpresora() _
           Implements IWelveMex.ClsImpresoras.Impresoras_ComoArray
        Get
            ' Starts with no slots (upper bound -1) and grows one slot at a time.
            Dim aImpresoras(-1) As ClsImpresora

            Dim prp() As Reflection.PropertyInfo = Me.GetType().GetProperties( _
                    Reflection.BindingFlags.Public Or _
                    Reflection.BindingFlags.IgnoreCase Or _
                    Reflection.BindingFlags.Instance Or _
                    Reflection.BindingFlags.GetProperty)
            For Each prpProperty As Reflection.PropertyInfo In prp
                If prpProperty.PropertyType Is GetType(IWelveMex.ClsImpresora) AndAlso _
                   prpProperty.GetIndexParameters.Length <= 0 Then

                    'Hay que crear una impresora
                    If aImpresoras.Length = 0 Then
                        ' The first profile found always gets a new slot.
                        Array.Resize(aImpresoras, aImpresoras.Length + 1)
                    ElseIf aImpresoras(aImpresoras.Length - 1) IsNot Nothing AndAlso _
                           aImpresoras(aImpresoras.Length - 1).Identificador <> "" Then
                        ' A new slot is added only when the last slot holds a profile with a
                        ' non-empty Identificador. Otherwise the last slot is reused.
                        Array.Resize(aImpresoras, aImpresoras.Length + 1)
                    End If
                    ' The profile is written into the last slot. Example: profiles with
                    ' identifiers "X", "" and "Y" give [X], then [X, ""]. The empty one is then
                    ' overwritten, so the result is [X, Y]. A profile with an empty identifier can
                    ' therefore remain only in the final slot.
                    aImpresoras(aImpresoras.Length - 1) = CType(prpProperty.GetValue(Me, Nothing), ClsImpresora)
                End If
            Next

            ' Order follows GetProperties, which is not fixed. The ClsImpresora array is handed
            ' back as the interface array type.
            Return aImpresoras
        End Get
    End Property
    ''' <summary>
    ''' A single value for all profiles, kept in its own section "ImpresionLorvivex" rather than in
    ''' any profile's section.
    ''' </summary>
    Public Property SolucionarPredeterminada() As String _
           Implements IWelveMex.ClsImpresoras.SolucionarPredeterminada
        Get
            ' The value is shared by all profiles. A missing entry reads as "".
            Return InisNotarnet.Notarnet.ReadEntry("ImpresionLorvivex", "SolucionarPredeterminada", "")
        End Get
        Set(ByVal value As String)
            ' Changes the one entry that every profile shares.
            InisNotarnet.Notarnet.WriteEntry("ImpresionLorvivex", "SolucionarPredeterminada", value)
        End Set
    End Property
End Class
