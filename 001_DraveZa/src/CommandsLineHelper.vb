Imports System.IO
''' <summary>
''' Sorts the program's arguments (002 and 023 start it with a document's path) into folders and
''' files; arguments that are neither, such as switches, are left out.
''' </summary>
Public Class CommandsLineHelper

    Public Property DirectoryCommandLines As New List(Of String)
    Public Property FilesCommandLines As New List(Of String)
    Public Property InfoFilesCommandLines As New List(Of FileInfo)

    ''' <summary>
    ''' Reads the arguments given, or else the command line after the program's own path.
    ''' </summary>
    Public Sub ProcessCommandLine(Optional ByVal sArgs As String() = Nothing)
        For Each argumento In If(sArgs, Environment.GetCommandLineArgs().Skip(1).ToArray)
            If Directory.Exists(argumento) Then
                DirectoryCommandLines.Add(argumento)
            ElseIf File.Exists(argumento) Then
                FilesCommandLines.Add(argumento)
                InfoFilesCommandLines.Add(New FileInfo(argumento))
            End If
        Next
    End Sub

End Class
