''' <summary>
''' No member has an explicit value, so Unknown is 0, the default of an unset field, and each next
''' member adds one: Win2000 is 6, Win2016Server 21. Inserting or reordering members changes every
''' later number.
''' </summary>
Public Enum TipoSOenum
    ''' <summary>
    ''' Desconocido.
    ''' </summary>
    Unknown
    ''' <summary>
    ''' Win95
    ''' </summary>
    Win95
    ''' <summary>
    ''' Win98, Win98 SE
    ''' </summary>
    Win98
    ''' <summary>
    ''' WinMe
    ''' </summary>
    WinMe
    ''' <summary>
    ''' Windows NT 3.51
    ''' </summary>
    WinNT351
    ''' <summary>
    ''' Windows NT 4
    ''' </summary>
    WinNT4
    ''' <summary>
    ''' Win2000, Windows 2000 Advanced Server, Win2000 Profesional
    ''' </summary>
    Win2000
    ''' <summary>
    ''' WinXP, WinXP64
    ''' </summary>
    WinXP
    ''' <summary>
    ''' Counted like the rest, this is 8 and puts Win2003Server at 9.
    ''' </summary>
    WinXP64bits
    ''' <summary>
    ''' Microsoft Windows Server 2003
    ''' </summary>
    Win2003Server
    ''' <summary>
    ''' Windows Home Server
    ''' </summary>
    WinHomeServer
    ''' <summary>
    ''' Microsoft Windows Server 2003 R2
    ''' </summary>
    Win2003ServerR2
    ''' <summary>
    ''' Windows Vista
    ''' </summary>
    WinVista
    ''' <summary>
    ''' Windows 2008 Server
    ''' </summary>
    Win2008Server
    ''' <summary>
    ''' Windows 7
    ''' </summary>
    Win7
    ''' <summary>
    ''' Windows 2008 Server R2
    ''' </summary>
    Win2008ServerR2
    ''' <summary>
    ''' Windows 8
    ''' </summary>
    Win8
    ''' <summary>
    ''' Windows 2012 Server
    ''' </summary>
    Win2012Server
    ''' <summary>
    ''' Windows 8.1
    ''' </summary>
    Win81
    ''' <summary>
    ''' Windows 2012 Server R2
    ''' </summary>
    Win2012ServerR2
    ''' <summary>
    ''' Windows 10
    ''' </summary>
    Win10
    ''' <summary>
    ''' Windows 2016 Server.
    ''' </summary>
    Win2016Server
End Enum
