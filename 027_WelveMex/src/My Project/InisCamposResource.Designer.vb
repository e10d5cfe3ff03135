''' <summary>
''' The default field files, one text a file (InisCamposResource.resx), that ClsCampos writes where a
''' field file is missing or damaged: a [ListaCampos] of the fields that 027's field classes name.
''' </summary>
Namespace My.Resources
    Friend Module InisCamposResource
        Private _ResourceManager As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If _ResourceManager Is Nothing Then
                    _ResourceManager = New Global.System.Resources.ResourceManager("WelveMex.InisCamposResource", GetType(InisCamposResource).Assembly)
                End If
                Return _ResourceManager
            End Get
        End Property

        Friend ReadOnly Property compvent() As String
            Get
                Return ResourceManager.GetString("compvent")
            End Get
        End Property

        Friend ReadOnly Property decher() As String
            Get
                Return ResourceManager.GetString("decher")
            End Get
        End Property

        Friend ReadOnly Property escrit() As String
            Get
                Return ResourceManager.GetString("escrit")
            End Get
        End Property

        Friend ReadOnly Property legitimaciones() As String
            Get
                Return ResourceManager.GetString("legitimaciones")
            End Get
        End Property

        Friend ReadOnly Property m198() As String
            Get
                Return ResourceManager.GetString("m198")
            End Get
        End Property

        Friend ReadOnly Property notaria() As String
            Get
                Return ResourceManager.GetString("notaria")
            End Get
        End Property

        Friend ReadOnly Property objetos() As String
            Get
                Return ResourceManager.GetString("objetos")
            End Get
        End Property

        Friend ReadOnly Property oper() As String
            Get
                Return ResourceManager.GetString("oper")
            End Get
        End Property

        Friend ReadOnly Property otorgant() As String
            Get
                Return ResourceManager.GetString("otorgant")
            End Get
        End Property

        Friend ReadOnly Property prestamo() As String
            Get
                Return ResourceManager.GetString("prestamo")
            End Get
        End Property

        Friend ReadOnly Property represen() As String
            Get
                Return ResourceManager.GetString("represen")
            End Get
        End Property

        Friend ReadOnly Property sociedad() As String
            Get
                Return ResourceManager.GetString("sociedad")
            End Get
        End Property

        Friend ReadOnly Property testam() As String
            Get
                Return ResourceManager.GetString("testam")
            End Get
        End Property
    End Module
End Namespace
