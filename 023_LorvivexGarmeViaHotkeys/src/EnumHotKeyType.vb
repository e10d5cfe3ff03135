''' <summary>
''' Tells the dashboard where the hotkey's text comes from or what to do with it. Numbers are
''' explicit, so keep existing values unchanged when adding members.
''' </summary>
Public Enum EnumHotKeyType
    ''' <summary>
    ''' When this is passed to the dashboard, we get data from the control.
    ''' This would be called by either "Enter" type of situations.
    ''' </summary>
    GetFromControl = 0

    ''' <summary>
    ''' This is set from either clipboard OR GetFromControl.
    ''' </summary>
    ''' <remarks>This protects the control from overwriting the clipboard.</remarks>
    GetFromClipboard = 1

    ''' <summary>
    ''' We saved some state and are trying to look at something now.
    ''' </summary>
    ''' <remarks>This has special code in that we are 
    ''' trying to losen up searching based on the fact that we are overwriting a 
    ''' field.</remarks>
    Search = 2


    ScanPreview = 3

End Enum
