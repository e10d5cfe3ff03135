' Declares small enums, each with a Guid attribute from the imported namespace so its COM identity
' stays fixed.
Imports System.Runtime.InteropServices

<Guid("4A74A385-9D39-4D4B-8C24-3849B3369B3A")>
Public Enum ParseFileNameEnum
    Basename = 0
    FileName = 1
    FullName = 2
    Drive = 3
    DriveAndPath = 4
    Extension = 5
End Enum

<Guid("01562420-88FE-4A9D-B528-FDCE631B1044")>
Public Enum WinStyle
    Hide = 0
    NormalFocus = 1
    MinimizedFocus = 2
    MaximizedFocus = 3
    NormalNoFocus = 4
    ''' <summary>
    ''' No member has value 5: after NormalNoFocus at 4, MinimizedNoFocus is 6.
    ''' </summary>
    MinimizedNoFocus = 6
End Enum

<Guid("8C3E52FF-9D9C-4F79-A335-78B4C3C354E5")>
Public Enum KEY_WOW64
    [Default] = 0
    ''' <summary>
    ''' Default adds no bit, while x64 and x86 are separate single bits, so either can be OR-ed into
    ''' a wider mask.
    ''' </summary>
    x64 = &H100
    x86 = &H200
End Enum

''' <remarks>Valor compatible para SHGetSet y SHSetValue Api</remarks>
<Guid("0C2F8329-8B3B-4731-9CD6-8BB3B5D340B5")>
Public Enum HKEY
    ''' <summary>
    ''' Hex literals with the top bit set are negative Integers here, so CLASSES_ROOT is -2147483648
    ''' and each later key adds 1. The 32-bit pattern is unchanged.
    ''' </summary>
    CLASSES_ROOT = &H80000000
    CURRENT_USER = &H80000001
    LOCAL_MACHINE = &H80000002
    USERS = &H80000003
    PERFORMANCE_DATA = &H80000004
    CURRENT_CONFIG = &H80000005
    DYN_DATA = &H80000006
End Enum

<Guid("89E4EE1C-1031-4883-A8E5-388B6E126E99")>
Public Enum BooleanTriState
    NotDefined = -2
    ''' <summary>
    ''' True and False convert to -1 and 0, so together with NotDefined at -2 the three values are
    ''' distinct.
    ''' </summary>
    [True] = True
    [False] = False
End Enum

<Guid("D4BAFDEE-A655-427E-81EC-37FDE5313596")>
Public Enum GuidFormatEnum

    Clean

    Guiones

    LLavesGuiones

    ParentesisGuiones

End Enum
