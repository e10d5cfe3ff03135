Partial Public Class ClsIsxdl

    ''' <summary>
    ''' The options SetOption passes to isxdl.dll. Values are fixed: COM callers send the numbers.
    ''' </summary>
    Public Enum EnumIdxdlOption As Integer
        Title = 0
        Simple = 1
        Label = 2
        Description = 3
        Language = 4
        Smallwizardimage = 5
    End Enum

    ''' <summary>
    ''' The scope that COM wrappers import for the download options (021's Isxdl); the options
    ''' themselves are EnumIdxdlOption, and SetOption maps each to the name the DLL expects.
    ''' </summary>
    Public NotInheritable Class IsxdlOptions
    End Class

End Class
