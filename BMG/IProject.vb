Imports System.IO

''' <summary>
''' A project type that the command line and the build results window can open and build.
''' </summary>
Public Interface IProject

    Enum BuildErrorLevel
        BuildInformation
        BuildWarning
        BuildError
    End Enum

    Event BuildMessage(ByVal message As String, ByVal level As BuildErrorLevel)

    Sub OpenProject(ByVal projectFile As FileInfo)

    Sub Build(ByVal showUI As Boolean)

End Interface
