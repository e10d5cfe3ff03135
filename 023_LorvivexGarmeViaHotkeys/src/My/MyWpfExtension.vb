' Supplies the My.Application, My.Computer, My.User, My.Log and My.Windows shortcuts for this WPF
' program, plus My.Application.Info. Each shared object comes from a ThreadSafeObjectProvider, so
' every thread sees its own Computer, User, Log and MyWindows instance instead of a single global
' one. MyWindows keeps one lazily created instance per window type. Reading a property builds the
' window on first use and returns that same window afterwards, and setting the property to Nothing
' forgets it so the next read builds a new one. A per-thread table stops a window's constructor
' from reaching its own property while that window is still being built.
Option Strict On

Namespace My
    <Global.Microsoft.VisualBasic.HideModuleName()> _
    Friend Module MyWpfExtension

        ''' <summary>
        ''' Each provider hands out one instance per thread, created on first request.
        ''' </summary>
        Private s_Computer As New ThreadSafeObjectProvider(Of Global.Microsoft.VisualBasic.Devices.Computer)
        Private s_User As New ThreadSafeObjectProvider(Of Global.Microsoft.VisualBasic.ApplicationServices.User)
        Private s_Windows As New ThreadSafeObjectProvider(Of MyWindows)
        Private s_Log As New ThreadSafeObjectProvider(Of Global.Microsoft.VisualBasic.Logging.Log)

        ' Returns the extension object for the current application.
        Friend ReadOnly Property Application() As Application
            Get
                ' Casts the running WPF application to this project's Application class. The
                ' property yields Nothing before an application object exists, and the cast throws
                ' if Current is some other Application type.
                Return CType(Global.System.Windows.Application.Current, Application)
            End Get
        End Property

        ' Returns the Computer object.
        Friend ReadOnly Property Computer() As Global.Microsoft.VisualBasic.Devices.Computer
            Get
                Return s_Computer.GetInstance()
            End Get
        End Property

        ' Returns the User object.
        Friend ReadOnly Property User() As Global.Microsoft.VisualBasic.ApplicationServices.User
            Get
                Return s_User.GetInstance()
            End Get
        End Property

        ' Returns the Log object.
        Friend ReadOnly Property Log() As Global.Microsoft.VisualBasic.Logging.Log
            Get
                Return s_Log.GetInstance()
            End Get
        End Property

        ' Returns the Windows object.  The Windows object
        ' contains an instance for each window in the
        ' application that is based on the Window class.
        Friend ReadOnly Property Windows() As MyWindows
            <Global.System.Diagnostics.DebuggerHidden()> _
            Get
                Return s_Windows.GetInstance()
            End Get
        End Property

        ''' <summary>
        ''' Because s_Windows is per thread, a window opened through My.Windows on one thread is not
        ''' visible through My.Windows on another thread.
        ''' </summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Never)> _
        Friend NotInheritable Class MyWindows
            <Global.System.ComponentModel.EditorBrowsable(Global.System.ComponentModel.EditorBrowsableState.Never)> _
            Public m_AcercaDe As AcercaDe
            <Global.System.ComponentModel.EditorBrowsable(Global.System.ComponentModel.EditorBrowsableState.Never)> _
            Public m_ConfigurarHotKeys As ConfigurarHotKeys
            <Global.System.ComponentModel.EditorBrowsable(Global.System.ComponentModel.EditorBrowsableState.Never)> _
            Public m_MainWindow As MainWindow
            <Global.System.ComponentModel.EditorBrowsable(Global.System.ComponentModel.EditorBrowsableState.Never)> _
            Public m_PanelDeControl As PanelDeControl
            <Global.System.ComponentModel.EditorBrowsable(Global.System.ComponentModel.EditorBrowsableState.Never)> _
            Public m_SearchWindow As SearchWindow

            <Global.System.Diagnostics.DebuggerHidden()> _
            Private Shared Function Create__Instance__(Of T As {New, Global.System.Windows.Window})(ByVal instance As T) As T
                If instance Is Nothing Then
                    If s_WindowBeingCreated IsNot Nothing Then
                        If s_WindowBeingCreated.ContainsKey(GetType(T)) Then
                            Throw New InvalidOperationException("The window cannot be accessed via My.Windows from the Window constructor.")
                        End If
                    Else
                        ' The table is created lazily because a ThreadStatic field starts as
                        ' Nothing on every thread.
                        s_WindowBeingCreated = New Hashtable()
                    End If
                    s_WindowBeingCreated.Add(GetType(T), Nothing)
                    Try
                        Return New T()
                    Finally
                        ' This runs even when the constructor throws, so a failed build can be
                        ' retried later. In that case the field stays Nothing, because the
                        ' getter's assignment never happens.
                        s_WindowBeingCreated.Remove(GetType(T))
                    End Try
                Else
                    Return instance
                End If
            End Function

            <Global.System.Diagnostics.DebuggerHidden()> _
            Private Sub Dispose__Instance__(Of T As Global.System.Windows.Window)(ByRef instance As T)
                instance = Nothing
            End Sub

            <Global.System.Diagnostics.DebuggerHidden()> _
            <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Never)> _
            Public Sub New()
                MyBase.New()
            End Sub

            <Global.System.ComponentModel.EditorBrowsable(Global.System.ComponentModel.EditorBrowsableState.Never)> _
            Public Overrides Function Equals(ByVal o As Object) As Boolean
                Return MyBase.Equals(o)
            End Function


            <Global.System.ComponentModel.EditorBrowsable(Global.System.ComponentModel.EditorBrowsableState.Never)> _
            Public Overrides Function GetHashCode() As Integer
                Return MyBase.GetHashCode
            End Function


            <Global.System.ComponentModel.EditorBrowsable(Global.System.ComponentModel.EditorBrowsableState.Never)> _
            Friend Overloads Function [GetType]() As Global.System.Type
                Return GetType(MyWindows)
            End Function


            <Global.System.ComponentModel.EditorBrowsable(Global.System.ComponentModel.EditorBrowsableState.Never)> _
            Public Overrides Function ToString() As String
                Return MyBase.ToString
            End Function

            ''' <summary>
            ''' For example, reading My.Windows.AcercaDe twice on one thread returns the same
            ''' window, while assigning Nothing and then reading again constructs a fresh AcercaDe.
            ''' The other four window properties follow the same pattern.
            ''' </summary>
            Public Property AcercaDe() As AcercaDe
                Get
                    Me.m_AcercaDe = Create__Instance__(Of AcercaDe)(Me.m_AcercaDe)
                    Return Me.m_AcercaDe
                End Get
                Set(ByVal value As AcercaDe)
                    ' Assigning the instance already held does nothing, assigning Nothing discards
                    ' it, and any other window is rejected, so callers cannot substitute their own
                    ' instance.
                    If value Is Me.m_AcercaDe Then Return
                    If value Is Nothing Then
                        Me.Dispose__Instance__(Of AcercaDe)(Me.m_AcercaDe)
                        Return
                    End If
                    Throw New ArgumentException("Property can only be set to Nothing")
                End Set
            End Property

            Public Property ConfigurarHotKeys() As ConfigurarHotKeys
                Get
                    Me.m_ConfigurarHotKeys = Create__Instance__(Of ConfigurarHotKeys)(Me.m_ConfigurarHotKeys)
                    Return Me.m_ConfigurarHotKeys
                End Get
                Set(ByVal value As ConfigurarHotKeys)
                    If value Is Me.m_ConfigurarHotKeys Then Return
                    If value Is Nothing Then
                        Me.Dispose__Instance__(Of ConfigurarHotKeys)(Me.m_ConfigurarHotKeys)
                        Return
                    End If
                    Throw New ArgumentException("Property can only be set to Nothing")
                End Set
            End Property

            Public Property MainWindow() As MainWindow
                Get
                    Me.m_MainWindow = Create__Instance__(Of MainWindow)(Me.m_MainWindow)
                    Return Me.m_MainWindow
                End Get
                Set(ByVal value As MainWindow)
                    If value Is Me.m_MainWindow Then Return
                    If value Is Nothing Then
                        Me.Dispose__Instance__(Of MainWindow)(Me.m_MainWindow)
                        Return
                    End If
                    Throw New ArgumentException("Property can only be set to Nothing")
                End Set
            End Property

            Public Property PanelDeControl() As PanelDeControl
                Get
                    Me.m_PanelDeControl = Create__Instance__(Of PanelDeControl)(Me.m_PanelDeControl)
                    Return Me.m_PanelDeControl
                End Get
                Set(ByVal value As PanelDeControl)
                    If value Is Me.m_PanelDeControl Then Return
                    If value Is Nothing Then
                        Me.Dispose__Instance__(Of PanelDeControl)(Me.m_PanelDeControl)
                        Return
                    End If
                    Throw New ArgumentException("Property can only be set to Nothing")
                End Set
            End Property

            Public Property SearchWindow() As SearchWindow
                Get
                    Me.m_SearchWindow = Create__Instance__(Of SearchWindow)(Me.m_SearchWindow)
                    Return Me.m_SearchWindow
                End Get
                Set(ByVal value As SearchWindow)
                    If value Is Me.m_SearchWindow Then Return
                    If value Is Nothing Then
                        Me.Dispose__Instance__(Of SearchWindow)(Me.m_SearchWindow)
                        Return
                    End If
                    Throw New ArgumentException("Property can only be set to Nothing")
                End Set
            End Property

            ''' <summary>
            ''' Keyed by window type, this table holds the types whose constructors are currently
            ''' running on this thread.
            ''' </summary>
            <Global.System.ThreadStatic()> _
            Private Shared s_WindowBeingCreated As Hashtable
        End Class
    End Module
End Namespace

''' <summary>
''' My.Application.Info: the assembly facts of this program (its folder, version, title).
''' </summary>
Partial Class Application
    ''' <summary>
    ''' Builds a new AssemblyInfo over the executing assembly on every read instead of caching one.
    ''' </summary>
    Friend ReadOnly Property Info() As Global.Microsoft.VisualBasic.ApplicationServices.AssemblyInfo
        Get
            Return New Global.Microsoft.VisualBasic.ApplicationServices.AssemblyInfo(Global.System.Reflection.Assembly.GetExecutingAssembly())
        End Get
    End Property
End Class
