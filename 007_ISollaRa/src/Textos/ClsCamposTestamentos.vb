Imports System.Runtime.InteropServices

Namespace Textos
''' <summary>
''' Interfaz de Campos de constantes de la escritura
''' </summary>
<Guid("2D3CB95C-61CD-431F-932D-0BD8AD0E8025")>
Public Interface ClsCamposTestamentos
    Inherits ClsCamposTextos

    ''' <summary>
    ''' The named properties are shortcuts into the same field set. Put new ones at the end: if the
    ''' interface is exposed to COM, the declared order is the binary layout tied to the Guid.
    ''' </summary>
    ReadOnly Property Hora() As ClsCampoTextos 'hora_fallecimiento
    ReadOnly Property DNI() As ClsCampoTextos 'dni_testador
    ReadOnly Property Edad() As ClsCampoTextos 'edad_testador
    ReadOnly Property Sexo() As ClsCampoTextos 'Sexo
    ReadOnly Property Estado() As ClsCampoTextos 'estado_testador
    ReadOnly Property ProvNac() As ClsCampoTextos 'provincia_nacimiento_testador
    ReadOnly Property MuniNac() As ClsCampoTextos 'municipio_nacimiento_testador
    ReadOnly Property Madre() As ClsCampoTextos 'Madre_Testador
    ReadOnly Property Padre() As ClsCampoTextos 'Padre_Testador
    ReadOnly Property Conyuge() As ClsCampoTextos 'Conyuge_premuerto
    ReadOnly Property LugarAut() As ClsCampoTextos 'LUGAR DE AUTORIZACION
    ReadOnly Property ProvAut() As ClsCampoTextos 'Provincia de Autorización
    ReadOnly Property MuniAut() As ClsCampoTextos 'Municipio de Autorización
    ReadOnly Property Observaciones() As ClsCampoTextos
    ReadOnly Property FechaNac() As ClsCampoTextos 'Fecha Nacimiento
    ReadOnly Property FechaAut() As ClsCampoTextos 'Fecha Autorización
    ReadOnly Property LugarNac() As ClsCampoTextos 'Lugar de Nacimiento
    ReadOnly Property REC() As ClsCampoTextos 'Clave REC
    ReadOnly Property NumeroParte() As ClsCampoTextos 'Numero de Parte

End Interface
End Namespace
