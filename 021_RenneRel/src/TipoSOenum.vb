Imports System.Runtime.InteropServices

''' <summary>
''' Every value is explicit. A newer system must take a new number rather than be inserted, or
''' stored values would change meaning.
''' </summary>
<Guid("B2EE88B8-71EE-4159-997A-AC47C72909D2")>
Public Enum TipoSOenum
    ''' <remarks>Sólo es válido para compatibilidad obtener la version de windows (cuando no puede detectar ni siquiera el tipo de plataforma, se trata de una plataforma obsoleta)</remarks>
    Unknown = 0

    ''' <remarks>Sólo es válido para compatibilidad obtener la version de windows (no puede detectar la plataforma, se trata de una plataforma obsoleta)</remarks>
    Win95 = 1

    ''' <remarks>Sólo es válido para compatibilidad obtener la version de windows (no puede detectar la plataforma, se trata de una plataforma obsoleta)</remarks>
    Win98 = 2

    ''' <remarks>Sólo es válido para compatibilidad obtener la version de windows (no puede detectar la plataforma, se trata de una plataforma obsoleta)</remarks>
    WinMe = 3

    ''' <remarks>Sólo es válido para compatibilidad obtener la version de windows (no puede detectar la plataforma, se trata de una plataforma obsoleta)</remarks>
    WinNT351 = 4

    ''' <summary>
    ''' From here on, members have no compatibility-only remark.
    ''' </summary>
    WinNT4 = 5
    Win2000 = 6
    WinXP = 7
    ''' <remarks>Es la misma plataforma que Windows Server 2003, pero con soporte de 64 bits</remarks>
    WinXP64bits = 8
    Win2003Server = 9
    ''' <remarks>Aunque cambia la versión de windows a 5.2 (WinXP64bits y Win2003Server ahora también) no se actualiza leyéndolo del registro, por lo que habrá que comprobarlo por gestor de versiones</remarks>
    WinHomeServer = 10
    ''' <summary>
    ''' Shares NT 5.2 with Win2003Server, so the version number alone cannot tell them apart.
    ''' </summary>
    Win2003ServerR2 = 11

    ''' <remarks>Windows 6 con GUI TRANSPARENT</remarks>
    WinVista = 12

    ''' <remarks>Windows 6 con GUI TRANSPARENT</remarks>
    Win2008Server = 13

    ''' <remarks>Windows 6.1 con GUI TRANSPARENT</remarks>
    Win7 = 14

    ''' <remarks>Windows 6.1 con GUI TRANSPARENT</remarks>
    Win2008ServerR2 = 15

    ''' <remarks>Windows NT 6.2 con GUI METRO</remarks>
    Win8 = 16

    ''' <remarks>Windows NT 6.2 con GUI METRO</remarks>
    Win2012Server = 17

    ''' <remarks>Windows NT 6.3 con GUI METRO</remarks>
    Win81 = 18

    ''' <summary>
    ''' Pairs with Win81 on NT 6.3, in the same way each earlier server entry pairs with its
    ''' desktop release.
    ''' </summary>
    Win2012ServerR2 = 19

    ''' <remarks>Windows NT 10.0 con GUI METRO. Sólo será esto a partir de Windows 2016</remarks>
    Win10 = 20

    ''' <remarks>==> Misma versión NT10</remarks>
    Win2016Server = 21

End Enum
