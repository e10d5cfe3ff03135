Imports IBelneTro
Imports System.Runtime.InteropServices

''' <summary>
''' Each property exposes one settings file as ClsIni. Only Lorvivex returns ILorvivexIni, which
''' adds Boolean helpers and the Otros section.
''' </summary>
<Guid("CCD0E20E-7D7E-4d0d-9403-C2F1E8A0E20D")> _
Public Interface IInisLorvivex
    ''' <summary>
    ''' DirectorioRaizConf is the only writable member; every other property is read-only, so
    ''' callers can change this root directory string but cannot replace any settings object.
    ''' </summary>
    Property DirectorioRaizConf() As String
    ''' <summary>
    ''' Hidden from COM with ComVisible(False) because a generic List(Of ClsIni) cannot be exposed
    ''' through COM interop, so only .NET callers can get the settings objects together as one list.
    ''' </summary>
    <ComVisible(False)> ReadOnly Property Lista() As System.Collections.Generic.List(Of ClsIni)
    ReadOnly Property OPER() As ClsIni
    ReadOnly Property Otorgant() As ClsIni
    ReadOnly Property Prestamo() As ClsIni
    ReadOnly Property Represen() As ClsIni
    ReadOnly Property Sociedad() As ClsIni
    ReadOnly Property Testam() As ClsIni
    ReadOnly Property CompVent() As ClsIni
    ReadOnly Property DecHer() As ClsIni
    ReadOnly Property DocUni() As ClsIni
    ReadOnly Property Escrit() As ClsIni
    ReadOnly Property Legitimaciones() As ClsIni
    ReadOnly Property ListaCausasComunicacion() As ClsIni
    ReadOnly Property Listamar() As ClsIni
    ReadOnly Property M198() As ClsIni
    ReadOnly Property Notarhis() As ClsIni
    ReadOnly Property Notaria() As ClsIni
    ReadOnly Property Lorvivex() As ILorvivexIni
    ReadOnly Property Notaruta() As ClsIni
    ReadOnly Property Objetos() As ClsIni
    ReadOnly Property NiuServidor() As ClsIni
    ReadOnly Property ConfGeneral() As ClsIni
    ReadOnly Property ConfLocal() As ClsIni
    ReadOnly Property Fax() As ClsIni
    ReadOnly Property Contadores() As ClsIni
    ReadOnly Property Serie() As ClsIni
    ReadOnly Property NtnGarmeVia() As ClsIni
End Interface
