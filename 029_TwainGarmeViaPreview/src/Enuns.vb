' Enumerations shared by the public interfaces: EResultado is the type of IResultado.Codigo, and
' the others describe image colour, compression, scale and output format. Every enum except
' EnumEscala has a fixed GUID for COM. Members take implicit values from zero in declaration
' order, so inserting one renumbers every later member for existing callers.
Imports System.Runtime.InteropServices

<Guid("8F2E96A8-9B0F-484A-9F1C-F2E9F28C1FBF")>
Public Enum EResultado
    Correcto
    General
    RC_FAILURE
    RC_NOT_DS_FJTWAIN
    RC_CANCEL
    ErrorImagen
    ErrorRutas
    ErrorProcesar
    ErrorOCR
    LicenseProblem
    ImagenVolteada
    ErrorCodigoBarras
    ErrorCMC7LecturaParcial
    OMR
End Enum

<Guid("73879B06-D0B8-4CC0-9658-BA6E78C76BA1")>
Public Enum EnumColorImagen
    Color
    EscalaGrises
    BlancoyNegro
    ConfiguracionEscaner
End Enum

<Guid("332DE828-D7E7-4B3B-A921-011E38344F3B")>
Public Enum EnumCompresion
    Ninguna
    Alta
    Media
    Baja
End Enum

Public Enum EnumEscala
    BlancoYNegro
    EscalaDeGrises
    Color
End Enum

<Guid("ADA0DA7F-3E3D-425A-BF2E-DB8FA5B0DBA5")>
Public Enum EnumFormatosImagen
    TIFF
    JPEG
    BMP
    GIF
    J2K
    JP2
    JBIG2
    PDF
    PDFA
    PNG
    WMF
End Enum
