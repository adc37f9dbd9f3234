
' Relays every BuildMessage raised by the given project into the results control.
Partial Public Class BuildResultsForm


    Private m_sourceForm As IProject

    Public Sub New(ByVal sourceForm As IProject)
        Me.New()
        m_sourceForm = sourceForm
        ' The message's error level is ignored.
        AddHandler m_sourceForm.BuildMessage, AddressOf Me.HandleBuildMessage
    End Sub

    Public Sub HandleBuildMessage(ByVal message As String, ByVal ErrorLevel As IProject.BuildErrorLevel)
        BuildResultsControl1.AddResults(message)
    End Sub
End Class
