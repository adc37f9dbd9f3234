Imports System.Globalization
Imports System.IO

''' <summary>
''' Where a project builds to and the culture of its strings; saved in the project file.
''' </summary>
Public Class ProjectProperties

    ''' <summary>
    ''' SaveToFile creates an element with this name. LoadFromFile reads its attributes straight
    ''' from the element it is given, so callers must pass this element itself, not its parent.
    ''' </summary>
    Public Const SaveFileElementName As String = "ProjectProperties"

    Public Enum BuildLocations
        PackagesDir
        SpecifiedDir
    End Enum

    Public BuildLocation As BuildLocations = BuildLocations.PackagesDir
    ''' <summary>
    ''' The default is the working directory at the moment the object is constructed, not when the
    ''' project is built.
    ''' </summary>
    Public SpecifiedBuildDirectory As New DirectoryInfo(Environment.CurrentDirectory)
    Public DefaultLanguage As CultureInfo = CultureInfo.GetCultureInfo("en")

    Public Sub SaveToFile(ByVal nodeToAddTo As XmlElement)
        Dim element As XmlElement = nodeToAddTo.OwnerDocument.CreateElement(SaveFileElementName)
        ' The enum is written by name, such as "SpecifiedDir", so the Enum.Parse in LoadFromFile
        ' can read it back.
        element.SetAttribute("BuildLocation", BuildLocation.ToString())
        element.SetAttribute("SpecifiedBuildDirectory", SpecifiedBuildDirectory.FullName)
        element.SetAttribute("DefaultLanguage", DefaultLanguage.Name)
        nodeToAddTo.AppendChild(element)
    End Sub

    Public Sub LoadFromFile(ByVal nodeToLoadFrom As XmlElement)
        ' A missing attribute reads as an empty string, which Enum.Parse rejects with an
        ' exception. The parse is also case-sensitive.
        BuildLocation = CType([Enum].Parse(GetType(BuildLocations), nodeToLoadFrom.GetAttribute("BuildLocation")), BuildLocations)
        SpecifiedBuildDirectory = New DirectoryInfo(nodeToLoadFrom.GetAttribute("SpecifiedBuildDirectory"))
        ' A culture name the system does not know throws here.
        DefaultLanguage = CultureInfo.GetCultureInfo(nodeToLoadFrom.GetAttribute("DefaultLanguage"))
    End Sub

End Class
