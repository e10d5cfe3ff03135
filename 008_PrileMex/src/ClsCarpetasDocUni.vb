' Maps folder paths for united documents onto entries of the DocUni settings store. Each property
' reads or writes one fixed section and key, so nothing is cached in this object. The Identidad
' path is also kept in step with an optional scanning component, created late-bound from its
' ProgID: reading reconciles the two locations, and writing updates both. Option Compare Text
' makes string comparisons in this file case-insensitive, including the reconciliation check.
Option Compare Text

Imports System.Runtime.InteropServices

<ComClass("15C4CD5C-A80E-42C8-B98A-47B84725D6AF", "11A38653-98C6-4432-900F-7CA07580830A", "9E199199-AF3C-4D8A-9962-80F597422F29")> _
Public Class ClsCarpetasDocUni
    Implements IPrileMex.ICarpetasDocUni

#Region "Declaraciones variables internas"

    ''' <summary>
    ''' Settings store supplied by the owner; every property goes through it, so a Nothing here
    ''' makes each property throw on access.
    ''' </summary>
    Private _inisNotarnet As ClsInisNotarnet = Nothing
#End Region


#Region "Inicializacion"

    Friend Sub New(ByVal inisNotarnet As ClsInisNotarnet)
        _inisNotarnet = inisNotarnet
    End Sub

#End Region

#Region "Propiedades privadas"
    <ComVisible(False)> _
    Friend ReadOnly Property InisNotarnet() As ClsInisNotarnet
        Get
            Return _inisNotarnet
        End Get
    End Property
#End Region

#Region "Miembros de la interfaz"



    Property Raiz() As String Implements IPrileMex.ICarpetasDocUni.Raiz
        Get
            ' Each getter passes an empty string as the fallback argument to ReadEntry, and each
            ' setter writes the value as given, with no trimming or validation.
            Return InisNotarnet.DocUni.ReadEntry("Raiz", "RutaRaizDocUnidos", "")
        End Get
        Set(ByVal Value As String)
            InisNotarnet.DocUni.WriteEntry("Raiz", "RutaRaizDocUnidos", Value)
        End Set
    End Property

    Property DocumentosUnidos() As String Implements IPrileMex.ICarpetasDocUni.DocumentosUnidos
        Get
            Return InisNotarnet.DocUni.ReadEntry("Otros", "RutaDocUnidos", "")
        End Get
        Set(ByVal Value As String)
            InisNotarnet.DocUni.WriteEntry("Otros", "RutaDocUnidos", Value)
        End Set
    End Property

    Property Testimonios() As String Implements IPrileMex.ICarpetasDocUni.Testimonios
        Get
            Return InisNotarnet.DocUni.ReadEntry("Otros", "RutaTestimonios", "")
        End Get
        Set(ByVal Value As String)
            InisNotarnet.DocUni.WriteEntry("Otros", "RutaTestimonios", Value)
        End Set
    End Property

    Property Polizas() As String Implements IPrileMex.ICarpetasDocUni.Polizas
        Get
            Return InisNotarnet.DocUni.ReadEntry("Otros", "RutaPolizas", "")
        End Get
        Set(ByVal Value As String)
            InisNotarnet.DocUni.WriteEntry("Otros", "RutaPolizas", Value)
        End Set
    End Property

    Property ProtDigital() As String Implements IPrileMex.ICarpetasDocUni.ProtDigital
        Get
            Return InisNotarnet.DocUni.ReadEntry("Otros", "RutaProtocolos", "")
        End Get
        Set(ByVal Value As String)
            InisNotarnet.DocUni.WriteEntry("Otros", "RutaProtocolos", Value)
        End Set
    End Property

    Property ProtocolosDesde() As String Implements IPrileMex.ICarpetasDocUni.ProtocolosDesde
        Get
            Return InisNotarnet.DocUni.ReadEntry("Otros", "RutaProtocolosDesdeCD", "")
        End Get
        Set(ByVal Value As String)
            InisNotarnet.DocUni.WriteEntry("Otros", "RutaProtocolosDesdeCD", Value)
        End Set
    End Property

    Property DocumentosAdjuntos() As String Implements IPrileMex.ICarpetasDocUni.DocumentosAdjuntos
        Get
            Return InisNotarnet.DocUni.ReadEntry("Documentosadjuntos", "RutaDocAdjuntos", "")
        End Get
        Set(ByVal Value As String)
            InisNotarnet.DocUni.WriteEntry("Documentosadjuntos", "RutaDocAdjuntos", Value)
        End Set
    End Property

    Property Identidad() As String Implements IPrileMex.ICarpetasDocUni.Identidad
        Get
            ' Trimmed so that a value holding only spaces counts as empty in the checks below.
            Dim valEnif As String = InisNotarnet.DocUni.ReadEntry("Otros", "RutaIdentidad", "").Trim()
            Dim valModuloEscan As String = String.Empty
            Dim oOpciones As Object = Nothing

            ' GetTypeFromProgID returns Nothing when the ProgID is not registered, so without the
            ' scanning component only the settings entry is used.
            Dim typNotarnetEscanDI_ClsOpciones As System.Type = Type.GetTypeFromProgID("NotarnetEscanDI.ClsOpciones")
            If (Not (typNotarnetEscanDI_ClsOpciones Is Nothing)) Then
                Try
                    oOpciones = Activator.CreateInstance(typNotarnetEscanDI_ClsOpciones)
                    ' This is a late-bound call on Object, so it needs Option Strict Off. Any
                    ' failure while creating the instance or reading its folder clears oOpciones
                    ' and leaves valModuloEscan empty, so no push to the scanner is attempted
                    ' later.
                    valModuloEscan = CStr(oOpciones.GetCarpetaImagenesNtn).Trim()
                Catch ex As Exception
                    oOpciones = Nothing
                End Try
            End If

            ' Reconciliation gives the settings value priority; when both values are empty, an
            ' empty string is returned and nothing is written.
            If (String.IsNullOrEmpty(valEnif) And String.IsNullOrEmpty(valModuloEscan)) Then
            ElseIf (String.IsNullOrEmpty(valEnif) And (Not String.IsNullOrEmpty(valModuloEscan))) Then
                ' If the settings are empty but the scanner reports "D:\Imagenes", that folder is
                ' returned and copied into RutaIdentidad, so later reads find it directly.
                valEnif = valModuloEscan

                InisNotarnet.DocUni.WriteEntry("Otros", "RutaIdentidad", valEnif)
            ElseIf ((Not String.IsNullOrEmpty(valEnif)) And (String.IsNullOrEmpty(valModuloEscan))) Then
                ' If the settings hold a folder the scanner lacks, it is pushed to the scanner and
                ' any error is ignored.
                If (Not (oOpciones Is Nothing)) Then
                    Try
                        oOpciones.SetCarpetaImagenesNtn(valEnif)
                    Catch ex As Exception
                    End Try
                End If
            ElseIf (valEnif <> valModuloEscan) Then
                ' Values that differ beyond letter case, e.g. "C:\Id" and "C:\Scan", return the
                ' settings value and push it to the scanner. "C:\Id" and "c:\id" compare equal
                ' under Option Compare Text, so nothing is written.
                valModuloEscan = valEnif

                If (Not (oOpciones Is Nothing)) Then
                    Try
                        oOpciones.SetCarpetaImagenesNtn(valEnif)
                    Catch ex As Exception
                    End Try
                End If
            End If

            Return valEnif
        End Get
        Set(ByVal Value As String)
            ' The settings entry is written first, so the new path is stored even when the
            ' scanning component is missing or rejects it; that failure is swallowed.
            InisNotarnet.DocUni.WriteEntry("Otros", "RutaIdentidad", Value)

            Dim typNotarnetEscanDI_ClsOpciones As System.Type = Type.GetTypeFromProgID("NotarnetEscanDI.ClsOpciones")
            If (Not (typNotarnetEscanDI_ClsOpciones Is Nothing)) Then
                Try
                    Dim oOpciones As Object = Activator.CreateInstance(typNotarnetEscanDI_ClsOpciones)
                    oOpciones.SetCarpetaImagenesNtn(Value)
                Catch ex As Exception
                End Try
            End If
        End Set
    End Property

    ''' <summary>
    ''' Returns True only when the scanning component is registered and can be instantiated; the
    ''' instance is not otherwise used.
    ''' </summary>
    Public ReadOnly Property Identidad_SoloLectura() As Boolean Implements IPrileMex.ICarpetasDocUni.Identidad_SoloLectura
        Get
            Dim typNotarnetEscanDI_ClsOpciones As System.Type = Type.GetTypeFromProgID("NotarnetEscanDI.ClsOpciones")
            If (typNotarnetEscanDI_ClsOpciones Is Nothing) Then
                Return False
            End If

            Try
                Dim oOpciones As Object = Activator.CreateInstance(typNotarnetEscanDI_ClsOpciones)

                Return True

            Catch ex As Exception
                Return False
            End Try
        End Get
    End Property


#End Region

End Class
