Imports System.Windows.Automation

''' <summary>
''' Reads the text of the control that has the focus, in whatever program, through UI Automation and
''' the spy that SpyFactory gives for that program.
''' </summary>
Public Class ContentSpy

    Private _spyFactory As SpyFactory

    Public Sub New(spyFactory As SpyFactory)
        _spyFactory = spyFactory
    End Sub

    ''' <summary>
    ''' An empty string when nothing has the focus or no spy may read its program.
    ''' </summary>
    Public Function tryGetText() As String
        Dim element As AutomationElement = AutomationElement.FocusedElement
        If element Is Nothing Then Return String.Empty
        Dim spy As IBoxSpy = _spyFactory.GetSpy(Process.GetProcessById(element.Current.ProcessId))
        If spy Is Nothing Then Return String.Empty
        Return If(spy.TryGetText(element), String.Empty)
    End Function

End Class
