' Exposes file operations to COM clients by wrapping one VelraNo.ClsArchivos instance that the
' constructor creates. A call can arrive through one of four interface bindings or through the
' public methods. Either way it ends in the matching call on that inner object, which does the
' actual work. The wrapper keeps no state besides the inner object and adds almost no logic. The
' exceptions are that the 3.0.x copy bindings replace the caller's confirmation flag and the
' selection method fixes its own third argument.
Imports System.IO.File
Imports System.Runtime.InteropServices

''' <summary>
''' One instance answers the IBelneTro interface and the three IVelraNo versions. Each versioned
''' method forwards to the public method of the same name, which forwards to _obj, so a behaviour
''' change made in those public methods reaches every client version.
''' </summary>
<ComClass(ClsArchivos.ClassId, ClsArchivos.InterfaceId, ClsArchivos.EventsId)> _
Public Class ClsArchivos
  Implements IBelneTro.ClsArchivos
  Implements IVelraNo_3_0_0.IArchivos
  Implements IVelraNo_3_0_1.IArchivos
  Implements IVelraNo_3_0_2.IArchivos

  ''' <summary>
  ''' ComClass registers these three GUIDs as the identities of the class, its default interface and
  ''' its event interface. Changing any of them stops COM clients that are already registered from
  ''' finding this class.
  ''' </summary>
  Public Const ClassId As String = "6985219C-C4ED-49A9-927D-48ED4A5A6297"
  Public Const InterfaceId As String = "3A0334D8-6607-4D4A-9282-739E416945DD"
  Public Const EventsId As String = "80D3B83A-241F-4B28-B92A-2992FE8CD2C0"

  ''' <summary>
  ''' Assigned only in New and never replaced, so every member on every interface shares the same
  ''' inner object and any state it keeps between calls.
  ''' </summary>
  Private _obj As VelraNo.ClsArchivos

  Public Function CopiarArchivo_2_0_1(ByVal strPathOrigen As String, _
                           ByVal strPathDestino As String, _
                           Optional bConfirmarOperacion As Boolean = True) As Boolean _
  Implements IBelneTro.ClsArchivos.CopiarArchivo
    ' The 2.0.1 binding passes the caller's confirmation flag through unchanged, unlike the 3.0.x
    ' copy bindings below.
    Return CopiarArchivo(strPathOrigen, strPathDestino, bConfirmarOperacion)
  End Function

  Public Function Existe_2_0_1(ByVal strPath As String) As Boolean _
  Implements IBelneTro.ClsArchivos.Existe
    Return Existe(strPath)
  End Function

  ''' <summary>
  ''' When the caller omits strCarpeta, it arrives as Nothing and is passed on unchanged through
  ''' each layer. How a missing folder is handled is therefore decided by the inner object alone.
  ''' </summary>
  Public Function GenerarRutaTemp_2_0_1(Optional ByVal strCarpeta As String = Nothing) As String _
  Implements IBelneTro.ClsArchivos.GenerarRutaTemp
    Return GenerarRutaTemp(strCarpeta)
  End Function

  Public Function MoverArchivo_2_0_1(ByVal strPathOrigen As String, _
                           ByVal strPathDestino As String, _
                           Optional bConfirmarOperacion As Boolean = True) As Boolean _
  Implements IBelneTro.ClsArchivos.MoverArchivo
    Return MoverArchivo(strPathOrigen, strPathDestino, bConfirmarOperacion)
  End Function

  Public Function IniciarAplicacionDocumento_2_0_1(ByVal strRutaDoc As String, _
                                            Optional ByRef strMensajeError As String = Nothing) As Boolean _
  Implements IBelneTro.ClsArchivos.IniciarAplicacionDocumento
    Return IniciarAplicacionDocumento(strRutaDoc, strMensajeError)
  End Function

  Public Function CopiarArchivo_3_0_0(ByVal strPathOrigen As String, _
                           ByVal strPathDestino As String, _
                           Optional bConfirmarOperacion As Boolean = True) As Boolean _
  Implements IVelraNo_3_0_0.IArchivos.CopiarArchivo
    ' The caller's bConfirmarOperacion is ignored here, so a 3.0.0 client that passes False still
    ' has True sent to CopiarArchivo. The 3.0.1 and 3.0.2 copy bindings do the same, while every
    ' move binding forwards the caller's own value.
    Return CopiarArchivo(strPathOrigen, strPathDestino, True)
  End Function

  Public Function Existe_3_0_0(ByVal strPath As String) As Boolean _
  Implements IVelraNo_3_0_0.IArchivos.Existe
    Return Existe(strPath)
  End Function

  Public Function GenerarRutaTemp_3_0_0(Optional ByVal strCarpeta As String = Nothing) As String _
  Implements IVelraNo_3_0_0.IArchivos.GenerarRutaTemp
    Return GenerarRutaTemp(strCarpeta)
  End Function

  Public Function IniciarAplicacionDocumento_3_0_0(ByVal strRutaDoc As String, _
                                            Optional ByRef strMensajeError As String = Nothing) As Boolean _
  Implements IVelraNo_3_0_0.IArchivos.IniciarAplicacionDocumento
    Return IniciarAplicacionDocumento(strRutaDoc, strMensajeError)
  End Function

  Public Function MoverArchivo_3_0_0(ByVal strPathOrigen As String, _
                           ByVal strPathDestino As String, _
                           Optional bConfirmarOperacion As Boolean = True) As Boolean _
  Implements IVelraNo_3_0_0.IArchivos.MoverArchivo
    Return MoverArchivo(strPathOrigen, strPathDestino, bConfirmarOperacion)
  End Function

  Public Function CopiarArchivo_3_0_1(ByVal strPathOrigen As String, _
                           ByVal strPathDestino As String, _
                           Optional bConfirmarOperacion As Boolean = True) As Boolean _
  Implements IVelraNo_3_0_1.IArchivos.CopiarArchivo
    Return CopiarArchivo(strPathOrigen, strPathDestino, True)
  End Function

  Public Function Existe_3_0_1(ByVal strPath As String) As Boolean _
  Implements IVelraNo_3_0_1.IArchivos.Existe
    Return Existe(strPath)
  End Function

  Public Function GenerarRutaTemp_3_0_1(Optional ByVal strCarpeta As String = Nothing) As String _
  Implements IVelraNo_3_0_1.IArchivos.GenerarRutaTemp
    Return GenerarRutaTemp(strCarpeta)
  End Function

  Public Function IniciarAplicacionDocumento_3_0_1(ByVal strRutaDoc As String, _
                                            Optional ByRef strMensajeError As String = Nothing) As Boolean _
  Implements IVelraNo_3_0_1.IArchivos.IniciarAplicacionDocumento
    Return IniciarAplicacionDocumento(strRutaDoc, strMensajeError)
  End Function

  Public Function MoverArchivo_3_0_1(ByVal strPathOrigen As String, _
                           ByVal strPathDestino As String, _
                           Optional bConfirmarOperacion As Boolean = True) As Boolean _
  Implements IVelraNo_3_0_1.IArchivos.MoverArchivo
    Return MoverArchivo(strPathOrigen, strPathDestino, bConfirmarOperacion)
  End Function

  Public Function CopiarArchivo_3_0_2(ByVal strPathOrigen As String, _
                            ByVal strPathDestino As String, _
                            Optional bConfirmarOperacion As Boolean = True) As Boolean _
  Implements IVelraNo_3_0_2.IArchivos.CopiarArchivo
    Return CopiarArchivo(strPathOrigen, strPathDestino, True)
  End Function

  Public Function Existe_3_0_2(ByVal strPath As String) As Boolean _
  Implements IVelraNo_3_0_2.IArchivos.Existe
    Return Existe(strPath)
  End Function

  Public Function GenerarRutaTemp_3_0_2(Optional ByVal strCarpeta As String = Nothing) As String _
  Implements IVelraNo_3_0_2.IArchivos.GenerarRutaTemp
    Return GenerarRutaTemp(strCarpeta)
  End Function

  Public Function IniciarAplicacionDocumento_3_0_2(ByVal strRutaDoc As String, _
                                            Optional ByRef strMensajeError As String = Nothing) As Boolean _
  Implements IVelraNo_3_0_2.IArchivos.IniciarAplicacionDocumento
    Return IniciarAplicacionDocumento(strRutaDoc, strMensajeError)
  End Function

  Public Function MoverArchivo_3_0_2(ByVal strPathOrigen As String, _
                           ByVal strPathDestino As String, _
                           Optional bConfirmarOperacion As Boolean = True) As Boolean _
  Implements IVelraNo_3_0_2.IArchivos.MoverArchivo
    Return MoverArchivo(strPathOrigen, strPathDestino, bConfirmarOperacion)
  End Function

  ''' <summary>
  ''' COM activation needs this parameterless constructor. It is the only place _obj is assigned, so
  ''' each forwarding method relies on it having run.
  ''' </summary>
  Public Sub New()
    _obj = New VelraNo.ClsArchivos
  End Sub

  Public Function Existe(ByVal strPath As String) As Boolean
    Return _obj.Existe(strPath)
  End Function

  Public Function GenerarRutaTemp(Optional ByVal strCarpeta As String = Nothing) As String
    Return _obj.GenerarRutaTemp(strCarpeta)
  End Function

  Public Function MoverArchivo(ByVal strPathOrigen As String, ByVal strPathDestino As String, Optional bConfirmarOperacion As Boolean = True) As Boolean
    Return _obj.MoverArchivo(strPathOrigen, strPathDestino, bConfirmarOperacion)
  End Function

  Public Function CopiarArchivo(ByVal strPathOrigen As String, ByVal strPathDestino As String, Optional bConfirmarOperacion As Boolean = True) As Boolean
    Return _obj.CopiarArchivo(strPathOrigen, strPathDestino, bConfirmarOperacion)
  End Function

  ''' <summary>
  ''' strMensajeError is ByRef in every versioned method and here, so the caller's own variable is
  ''' the argument each layer receives on its way to the inner call.
  ''' </summary>
  Public Function IniciarAplicacionDocumento(ByVal strRutaDoc As String, _
                                                 Optional ByRef strMensajeError As String = Nothing) As Boolean

    Return _obj.IniciarAplicacionDocumento(strRutaDoc, strMensajeError)

  End Function

  ''' <summary>
  ''' Unlike the other members, this one is bound directly to the IBelneTro and IVelraNo_3_0_0
  ''' interfaces, with no versioned wrapper in between and no binding for 3.0.1 or 3.0.2.
  ''' </summary>
  Public Function SeleccionarArchivo( _
                    ByVal strDirectorioInicial As String, _
                    ByVal fileTypeFilter As String _
                          ) As String _
  Implements IBelneTro.ClsArchivos.SeleccionarArchivo, IVelraNo_3_0_0.IArchivos.SeleccionarArchivo
    ' Only the first two of the inner method's three arguments come from the caller. The third is
    ' fixed by this wrapper, so no COM client can choose it.
    Return _obj.SeleccionarArchivo(strDirectorioInicial, fileTypeFilter, "")
  End Function

End Class
