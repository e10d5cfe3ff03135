''' <summary>
''' Through experimentation this is the "numeric" value
''' that the call returns.
''' </summary>
<Flags>
Public Enum KeyModifier As Integer
    None = 0


    ''' <summary>
    ''' Each modifier is a single bit, so combinations add up: Control+Shift is 6.
    ''' </summary>
    [Alt] = 1
    Control = 2
    Shift = 4
    Winkey = 8
End Enum
