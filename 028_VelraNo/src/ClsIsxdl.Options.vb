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
    ''' The names isxdl.dll takes for each EnumIdxdlOption, as SetOption maps them.
    ''' </summary>
    Public NotInheritable Class IsxdlOptions
        Public Const Title As String = "title"
        Public Const Simple As String = "simple"
        Public Const Label As String = "label"
        Public Const Description As String = "description"
        Public Const Language As String = "language"
        Public Const Smallwizardimage As String = "smallwizardimage"
    End Class

End Class
