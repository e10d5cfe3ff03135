Option Strict On

Namespace My
    ''' <summary>
    ''' Backs My.Application for this WPF project: the running Application, whose Info gives the
    ''' program's folder.
    ''' </summary>
    <Global.Microsoft.VisualBasic.HideModuleName()> _
    Friend Module MyWpfExtension
        Friend ReadOnly Property Application() As Application
            Get
                Return CType(Global.System.Windows.Application.Current, Application)
            End Get
        End Property
    End Module
End Namespace
