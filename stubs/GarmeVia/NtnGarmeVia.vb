' Stand-in for the GarmeVia document manager's COM server under its other ProgIds, NtnGarmeVia.ClsOpcGarmeVia
' and NtnGarmeVia.ClsEscanGarmeVia (001, 002 create it so): the same classes under those full names.
Namespace Global.NtnGarmeVia

    Public Class ClsOpcGarmeVia
        Inherits ObmezaGarmeVia.ClsOpcGarmeVia
    End Class

    Public Class ClsEscanGarmeVia
        Inherits ObmezaGarmeVia.ClsEscanGarmeVia
    End Class

End Namespace
