Namespace My.Resources

    ''' <summary>
    ''' The default field files in InisCamposResource.resx, one text a file, that Textos.ClsCampos
    ''' writes where a field file has to be made again.
    ''' </summary>
    <Global.Microsoft.VisualBasic.HideModuleName()> _
    Friend Module InisCamposResource

        Private ReadOnly _resourceManager As New Global.System.Resources.ResourceManager("PelleVan.InisCamposResource", GetType(InisCamposResource).Assembly)

        Private Function Texto(ByVal strNombre As String) As String
            Return _resourceManager.GetString(strNombre)
        End Function

        Friend ReadOnly Property compvent As String
            Get
                Return Texto("compvent")
            End Get
        End Property
        Friend ReadOnly Property decher As String
            Get
                Return Texto("decher")
            End Get
        End Property
        Friend ReadOnly Property escrit As String
            Get
                Return Texto("escrit")
            End Get
        End Property
        Friend ReadOnly Property legitimaciones As String
            Get
                Return Texto("legitimaciones")
            End Get
        End Property
        Friend ReadOnly Property m198 As String
            Get
                Return Texto("m198")
            End Get
        End Property
        Friend ReadOnly Property notaria As String
            Get
                Return Texto("notaria")
            End Get
        End Property
        Friend ReadOnly Property objetos As String
            Get
                Return Texto("objetos")
            End Get
        End Property
        Friend ReadOnly Property oper As String
            Get
                Return Texto("oper")
            End Get
        End Property
        Friend ReadOnly Property otorgant As String
            Get
                Return Texto("otorgant")
            End Get
        End Property
        Friend ReadOnly Property prestamo As String
            Get
                Return Texto("prestamo")
            End Get
        End Property
        Friend ReadOnly Property represen As String
            Get
                Return Texto("represen")
            End Get
        End Property
        Friend ReadOnly Property sociedad As String
            Get
                Return Texto("sociedad")
            End Get
        End Property
        Friend ReadOnly Property testam As String
            Get
                Return Texto("testam")
            End Get
        End Property

    End Module

End Namespace
