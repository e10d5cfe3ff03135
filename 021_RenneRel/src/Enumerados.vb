' Declares enums used elsewhere in the program. Every enum except AssocStr has a Guid attribute
' from the imported System.Runtime.InteropServices, which gives it a fixed identity when exposed
' through COM.
Imports System.Runtime.InteropServices

#Region "Controles"
<Guid("6A2104F2-9BCE-47D0-A607-552239CEACFA")>
Public Enum EnumIdxdlOption
    Title
    Simple
    Label
    Description
    Language
    Smallwizardimage
End Enum

<Guid("D8504857-E19D-472F-ADAC-B4D5FACB94A5")>
Public Enum ControlImagingEnum
    Admin = 1
    Edit = 2
    Scan = 3
    Annotation = 4
    Thumbnail = 5
    OCR = 6
End Enum
#End Region

#Region "Enumerados System"

<Guid("2ADA16F6-C029-4471-B08C-989CD18BFD6B")>
Public Enum SpecialFolderEnum

    ''' <summary>
    ''' The numbers equal those of System.Environment.SpecialFolder, so a cast between the two keeps
    ''' the folder. The skipped numbers 1, 3 and 4 have no member.
    ''' </summary>
    Desktop = &H0
    Programs = &H2
    Personal = &H5
    ''' <summary>
    ''' This shares value 5 with Personal, so converting 5 back to a name yields only one of the
    ''' two.
    ''' </summary>
    MyDocuments = &H5
    Favorites = &H6
    Startup = &H7
    Recent = &H8
    SendTo = &H9
    StartMenu = &HB
    MyMusic = &HD
    MyVideos = &HE
    DesktopDirectory = &H10
    MyComputer = &H11
    NetworkShortcuts = &H13
    Fonts = &H14
    Templates = &H15
    CommonStartMenu = &H16
    CommonPrograms = &H17
    CommonStartup = &H18
    CommonDesktopDirectory = &H19
    ApplicationData = &H1A
    PrinterShortcuts = &H1B
    LocalApplicationData = &H1C
    InternetCache = &H20
    Cookies = &H21
    History = &H22
    CommonApplicationData = &H23
    Windows = &H24
    System = &H25
    ProgramFiles = &H26
    MyPictures = &H27
    UserProfile = &H28
    SystemX86 = &H29
    ProgramFilesX86 = &H2A
    CommonProgramFiles = &H2B
    CommonProgramFilesX86 = &H2C
    CommonTemplates = &H2D
    CommonDocuments = &H2E
    CommonAdminTools = &H2F
    AdminTools = &H30
    CommonMusic = &H35
    CommonPictures = &H36
    CommonVideos = &H37
    Resources = &H38
    LocalizedResources = &H39
    CommonOemLinks = &H3A
    CDBurning = &H3B

End Enum

''' <summary>
''' The base type is UInteger. The queries take 1 to 19 and Max follows the last one, so a loop from
''' Command to Max - 1 visits each query.
''' </summary>
Public Enum AssocStr As UInteger
    Command = 1
    Executable = 2
    FriendlyDocName = 3
    FriendlyAppName = 4
    NoOpen = 5
    ShellNewValue = 6
    DDECommand = 7
    DDEIfExec = 8
    DDEApplication = 9
    DDETopic = 10
    InfoTip = 11
    QuickTip = 12
    TileInfo = 13
    ContentType = 14
    DefaultIcon = 15
    ShellExtension = 16
    DropTarget = 17
    DelegateExecute = 18
    SupportedUriProtocols = 19
    Max = 20
End Enum

#End Region
