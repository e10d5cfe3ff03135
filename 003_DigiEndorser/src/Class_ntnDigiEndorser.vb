' Holds the details of one chosen X509 certificate: serial number, thumbprint, issuer, subject
' name, expiry and validity dates, and the certificate object itself. It also holds the machine
' MAC address and two Boolean filter flags. Every property is a plain get/set over a private
' backing field, with no validation or derived values, so callers fill it and read it back in any
' order. Two crypt32.dll entry points are declared alongside it for native certificate work.
Imports System.Security
Imports System.Net.Security
Imports System.Security.Cryptography.X509Certificates


Public Class Class_ntnDigiEndorser

    ''' <summary>
    ''' Win32 call that returns a CSP or CNG handle to a certificate context's private key.
    ''' pfCallerFreeProv reports whether the caller must release that handle afterwards.
    ''' </summary>
    Private Declare Auto Function CryptAcquireCertificatePrivateKey Lib "crypt32.dll" (ByVal pCert As IntPtr, ByVal dwFlags As UInteger, ByVal pvReserved As IntPtr, ByRef phCryptProv As IntPtr, ByRef dwKeySpec As UInteger, ByRef pfCallerFreeProv As Boolean) As Boolean

    ''' <summary>
    ''' crypt32 OID lookup. It returns a pointer to a library-owned CRYPT_OID_INFO, or IntPtr.Zero
    ''' when nothing matches; the caller must not free that pointer.
    ''' </summary>
    Private Declare Function CryptFindOIDInfo Lib "crypt32" Alias "CryptFindOIDInfo" (ByVal dwKeyType As Integer, ByVal VoidPara2 As Byte, ByVal dwGroupId As Integer) As IntPtr
    ''' <summary>
    ''' Número de serie del certificado seleccionado
    ''' </summary>
    Public Property NumSerieCertificado As String
        Get
            Return mvarNumSerieCertificado
        End Get
        Set(ByVal value As String)
            mvarNumSerieCertificado = value
        End Set
    End Property
    ''' <summary>
    ''' Like every String field here, it is Nothing until a caller sets it, because nothing
    ''' initialises it.
    ''' </summary>
    Private mvarNumSerieCertificado As String
    ''' <summary>
    ''' Huella del certificado seleccionado
    ''' </summary>
    Public Property HuellaCertificado As String
        Get
            Return mvarHuella
        End Get
        Set(ByVal value As String)
            mvarHuella = value
        End Set
    End Property
    Private mvarHuella As String
    ''' <summary>
    ''' Emisor del certificado seleccionado
    ''' </summary>
    Public Property EmisorCertificado As String
        Get
            Return mvarEmisorCertificado
        End Get
        Set(ByVal value As String)
            mvarEmisorCertificado = value
        End Set
    End Property
    Private mvarEmisorCertificado As String
    ''' <summary>
    ''' Nombre del certificado del suscriptor del certificado
    ''' </summary>
    Public Property NombreCertificado As String
        Get
            Return mvarNombreCertificado
        End Get
        Set(ByVal value As String)
            mvarNombreCertificado = value
        End Set
    End Property
    Private mvarNombreCertificado As String
    ''' <summary>
    ''' Fecha de caducidad del certificado
    ''' </summary>
    Public Property FechaCaducidad As Date
        Get
            Return mvarFechaCaducidad
        End Get
        Set(ByVal value As Date)
            mvarFechaCaducidad = value
        End Set
    End Property
    ''' <summary>
    ''' An unset Date field holds Date.MinValue, so an unassigned expiry reads as 1 January 0001
    ''' rather than Nothing.
    ''' </summary>
    Private mvarFechaCaducidad As Date

    Public Property Certificado As X509Certificate2
        Get
            Return mvarCertificado
        End Get
        Set(ByVal value As X509Certificate2)
            mvarCertificado = value
        End Set
    End Property
    ''' <summary>
    ''' The setter stores the reference it is given, so later changes to that X509Certificate2
    ''' object are visible through this property.
    ''' </summary>
    Private mvarCertificado As X509Certificate2
    ''' <summary>
    ''' Dirección MAC del ordenador
    ''' </summary>
    Public Property DireccionMAC As String
        Get
            Return mvarDireccionMAC
        End Get
        Set(ByVal value As String)
            mvarDireccionMAC = value
        End Set
    End Property
    Private mvarDireccionMAC As String
    ''' <summary>
    ''' Filtra por los certificados que tienen clave privada
    ''' </summary>
    Public Property FiltrarClavePrivada As Boolean
        Get
            Return mvarFiltrarClavePrivada
        End Get
        Set(ByVal value As Boolean)
            mvarFiltrarClavePrivada = value
        End Set
    End Property
    ''' <summary>
    ''' Only stored here; nothing in this class applies the filter, so code that lists certificates
    ''' must read this flag itself.
    ''' </summary>
    Private mvarFiltrarClavePrivada As Boolean
    ''' <summary>
    ''' Filtra por los certificados que sean firma de documentos
    ''' </summary>
    Public Property FiltrarAutenticacion As Boolean
        Get
            Return mvarFiltrarAutenticacion
        End Get
        Set(ByVal value As Boolean)
            mvarFiltrarAutenticacion = value
        End Set
    End Property
    ''' <summary>
    ''' Independent of FiltrarClavePrivada; both default to False, meaning no filtering is
    ''' requested.
    ''' </summary>
    Private mvarFiltrarAutenticacion As Boolean
    ''' <summary>
    ''' Fecha de validez del certificado
    ''' </summary>
    Public Property FechaValidez As Date
        Get
            Return mvarFechaValidez
        End Get
        Set(ByVal value As Date)
            mvarFechaValidez = value
        End Set
    End Property
    ''' <summary>
    ''' Kept separately from mvarFechaCaducidad; the class never checks one date against the other.
    ''' </summary>
    Private mvarFechaValidez As Date

End Class
