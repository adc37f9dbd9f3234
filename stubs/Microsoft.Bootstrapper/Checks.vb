' A small working replacement for the Microsoft.Bootstrapper manifest library, which no package registry serves.

Namespace Manifests

    ''' <summary>
    ''' The property a check sets and install conditions test.
    ''' </summary>
    Public Class ValueProperty

        Public ReadOnly Property Name As String

        Public Sub New(ByVal name As String)
            Me.Name = name
        End Sub

    End Class

    Public MustInherit Class InstallCheck
        Inherits Element

        Public ReadOnly Property [Property] As ValueProperty

        Friend Sub New(ByVal prop As ValueProperty)
            [Property] = prop
        End Sub

        ' Starts the check's element with its Property attribute.
        Friend Function NewCheckElement(ByVal doc As XmlDocument, ByVal name As String) As XmlElement
            NewCheckElement = NewElement(doc, name)
            SetAttribute(NewCheckElement, "Property", [Property].Name)
        End Function

    End Class

    Public Class FileCheck
        Inherits InstallCheck

        Private m_fileName As String
        Private m_searchPath As String

        Public Property SpecialFolder As String
        Public Property SearchDepth As Integer

        Public Sub New(ByVal prop As ValueProperty, ByVal fileName As String, ByVal searchPath As String)
            MyBase.New(prop)
            m_fileName = fileName
            m_searchPath = searchPath
        End Sub

        Friend Overrides Function ToXml(ByVal doc As XmlDocument) As XmlElement
            Dim checkElement As XmlElement = NewCheckElement(doc, "FileCheck")
            SetAttribute(checkElement, "FileName", m_fileName)
            SetAttribute(checkElement, "SearchPath", m_searchPath)
            SetAttribute(checkElement, "SpecialFolder", SpecialFolder)
            SetAttribute(checkElement, "SearchDepth", SearchDepth.ToString(CultureInfo.InvariantCulture))
            Return checkElement
        End Function

    End Class

    Public Class RegistryCheck
        Inherits InstallCheck

        Private m_key As String
        Private m_value As String

        Public Sub New(ByVal prop As ValueProperty, ByVal key As String, ByVal value As String)
            MyBase.New(prop)
            m_key = key
            m_value = value
        End Sub

        Friend Overrides Function ToXml(ByVal doc As XmlDocument) As XmlElement
            Dim checkElement As XmlElement = NewCheckElement(doc, "RegistryCheck")
            SetAttribute(checkElement, "Key", m_key)
            SetAttribute(checkElement, "Value", m_value)
            Return checkElement
        End Function

    End Class

    Public Class RegistryFileCheck
        Inherits InstallCheck

        Private m_key As String
        Private m_value As String
        Private m_fileName As String

        Public Property SearchDepth As Integer

        Public Sub New(ByVal prop As ValueProperty, ByVal key As String, ByVal value As String, ByVal fileName As String)
            MyBase.New(prop)
            m_key = key
            m_value = value
            m_fileName = fileName
        End Sub

        Friend Overrides Function ToXml(ByVal doc As XmlDocument) As XmlElement
            Dim checkElement As XmlElement = NewCheckElement(doc, "RegistryFileCheck")
            SetAttribute(checkElement, "Key", m_key)
            SetAttribute(checkElement, "Value", m_value)
            SetAttribute(checkElement, "FileName", m_fileName)
            SetAttribute(checkElement, "SearchDepth", SearchDepth.ToString(CultureInfo.InvariantCulture))
            Return checkElement
        End Function

    End Class

    Public Class ExternalCheck
        Inherits InstallCheck

        Private m_file As PackageFile
        Private m_arguments As String

        Public Sub New(ByVal prop As ValueProperty, ByVal file As PackageFile, ByVal arguments As String)
            MyBase.New(prop)
            m_file = file
            m_arguments = arguments
        End Sub

        Friend Overrides Function ToXml(ByVal doc As XmlDocument) As XmlElement
            Dim checkElement As XmlElement = NewCheckElement(doc, "ExternalCheck")
            SetAttribute(checkElement, "PackageFile", m_file.Name)
            SetAttribute(checkElement, "Arguments", m_arguments)
            Return checkElement
        End Function

    End Class

    Public Class MsiProductCheck
        Inherits InstallCheck

        Private m_product As String
        Private m_feature As String

        Public Sub New(ByVal prop As ValueProperty, ByVal product As String, ByVal feature As String)
            MyBase.New(prop)
            m_product = product
            m_feature = feature
        End Sub

        Friend Overrides Function ToXml(ByVal doc As XmlDocument) As XmlElement
            Dim checkElement As XmlElement = NewCheckElement(doc, "MsiProductCheck")
            SetAttribute(checkElement, "Product", m_product)
            SetAttribute(checkElement, "Feature", m_feature)
            Return checkElement
        End Function

    End Class

    Public Class AssemblyCheck
        Inherits InstallCheck

        Private m_name As String
        Private m_publicKeyToken As String
        Private m_version As String
        Private m_language As String
        Private m_processorArchitecture As String

        Public Sub New(ByVal prop As ValueProperty, ByVal name As String, ByVal publicKeyToken As String, ByVal version As String, ByVal language As String, ByVal processorArchitecture As String)
            MyBase.New(prop)
            m_name = name
            m_publicKeyToken = publicKeyToken
            m_version = version
            m_language = language
            m_processorArchitecture = processorArchitecture
        End Sub

        Friend Overrides Function ToXml(ByVal doc As XmlDocument) As XmlElement
            Dim checkElement As XmlElement = NewCheckElement(doc, "AssemblyCheck")
            SetAttribute(checkElement, "Name", m_name)
            SetAttribute(checkElement, "PublicKeyToken", m_publicKeyToken)
            SetAttribute(checkElement, "Version", m_version)
            SetAttribute(checkElement, "Language", m_language)
            SetAttribute(checkElement, "ProcessorArchitecture", m_processorArchitecture)
            Return checkElement
        End Function

    End Class

End Namespace
