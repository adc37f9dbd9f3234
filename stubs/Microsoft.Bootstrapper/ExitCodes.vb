' A small working replacement for the Microsoft.Bootstrapper manifest library, which no package registry serves.

Namespace Manifests

    Public MustInherit Class baseExitCode
        Inherits Element

        Public Enum Results
            Success
            SuccessReboot
            Fail
            FailReboot
        End Enum

        ' The display names are the enum names; an unknown or empty name throws.
        Public Shared Function DisplayResultsStringToEnum(ByVal display As String) As Results
            Return CType([Enum].Parse(GetType(Results), display), Results)
        End Function

        Public Shared Function ResultsEnumToDisplayString(ByVal result As Results) As String
            Return result.ToString()
        End Function

    End Class

    Public Class ExitCode
        Inherits baseExitCode

        Private m_value As String
        Private m_result As Results
        Private m_message As LocString

        Public Sub New(ByVal value As String, ByVal result As Results, Optional ByVal message As LocString = Nothing)
            m_value = value
            m_result = result
            m_message = message
        End Sub

        Friend Overrides Function ToXml(ByVal doc As XmlDocument) As XmlElement
            Dim codeElement As XmlElement = NewElement(doc, "ExitCode")
            SetAttribute(codeElement, "Value", m_value)
            SetAttribute(codeElement, "Result", m_result.ToString())
            If m_message IsNot Nothing Then
                SetAttribute(codeElement, "String", m_message.Name)
            End If
            Return codeElement
        End Function

    End Class

    Public Class DefaultExitCode
        Inherits baseExitCode

        Private m_formatMessageFromSystem As Boolean
        Private m_result As Results
        Private m_message As LocString

        Public Sub New(ByVal formatMessageFromSystem As Boolean, ByVal result As Results, ByVal message As LocString)
            m_formatMessageFromSystem = formatMessageFromSystem
            m_result = result
            m_message = message
        End Sub

        Friend Overrides Function ToXml(ByVal doc As XmlDocument) As XmlElement
            Dim codeElement As XmlElement = NewElement(doc, "DefaultExitCode")
            SetAttribute(codeElement, "Result", m_result.ToString())
            SetAttribute(codeElement, "FormatMessageFromSystem", m_formatMessageFromSystem.ToString().ToLowerInvariant())
            If m_message IsNot Nothing Then
                SetAttribute(codeElement, "String", m_message.Name)
            End If
            Return codeElement
        End Function

    End Class

End Namespace
