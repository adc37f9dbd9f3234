''' <summary>
''' Picks the form that opens a project file from the file's root element.
''' </summary>
Public Class ProjectSupport

    Public Shared Function GetCorrectProjectForm(ByVal project As XmlDocument) As IProject
        If project.DocumentElement IsNot Nothing AndAlso project.DocumentElement.Name = MainForm.SaveFileElementName Then
            Return New MainForm
        End If
        Throw New Exception("The file is not a BMG project.")
    End Function

End Class
