''' <summary>
''' flags para cargar IdxCls a partir de dataGuid
'''{D8D302A9-707D-4613-B684-26AF59AE4763}
''' </summary>
<System.Runtime.InteropServices.Guid("D8D302A9-707D-4613-B684-26AF59AE4763")>
Public Enum EnumIdxdlOption
    ''' <summary>
    ''' Values run 0 to 5 in declaration order. Reordering changes them for COM callers.
    ''' </summary>
    Title
    Simple
    Label
    Description
    Language
    Smallwizardimage
End Enum
