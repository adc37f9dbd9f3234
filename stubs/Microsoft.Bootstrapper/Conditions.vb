' A small working replacement for the Microsoft.Bootstrapper manifest library, which no package registry serves.

Namespace Manifests

    ''' <summary>
    ''' Properties the bootstrapper sets itself; a condition may test them without a check.
    ''' </summary>
    Public Enum SystemChecks
        AdminUser
        InstallMode
        ProcessorArchitecture
        Version9X
        VersionNT
        VersionNT64
        VersionMsi
    End Enum

    Public MustInherit Class InstallCondition
        Inherits Element

        Public Enum Comparisons
            ValueEqualTo
            ValueNotEqualTo
            ValueGreaterThan
            ValueGreaterThanOrEqualTo
            ValueLessThan
            ValueLessThanOrEqualTo
            VersionEqualTo
            VersionNotEqualTo
            VersionGreaterThan
            VersionGreaterThanOrEqualTo
            VersionLessThan
            VersionLessThanOrEqualTo
            ValueExists
            ValueNotExists
        End Enum

        Private m_propertyName As String
        Private m_compare As Comparisons
        Private m_value As String

        Public Property Schedule As Schedule

        Friend Sub New(ByVal propertyName As String, ByVal compare As Comparisons, ByVal value As String)
            m_propertyName = propertyName
            m_compare = compare
            m_value = value
        End Sub

        Public Shared Function ShortComparisonsStringToEnum(ByVal comparison As String, ByVal ignoreCase As Boolean) As Comparisons
            Return CType([Enum].Parse(GetType(Comparisons), comparison, ignoreCase), Comparisons)
        End Function

        ' Writes a BypassIf or FailIf element; message is the name of the FailIf string, Nothing for BypassIf.
        Friend Function NewConditionElement(ByVal doc As XmlDocument, ByVal name As String, ByVal message As LocString) As XmlElement
            Dim conditionElement As XmlElement = NewElement(doc, name)
            SetAttribute(conditionElement, "Property", m_propertyName)
            SetAttribute(conditionElement, "Compare", m_compare.ToString())
            SetAttribute(conditionElement, "Value", m_value)
            If message IsNot Nothing Then
                SetAttribute(conditionElement, "String", message.Name)
            End If
            If Schedule IsNot Nothing Then
                SetAttribute(conditionElement, "Schedule", Schedule.Name)
            End If
            Return conditionElement
        End Function

    End Class

    Public Class ByPassIf
        Inherits InstallCondition

        Public Sub New(ByVal prop As ValueProperty, ByVal compare As Comparisons, ByVal value As String)
            MyBase.New(prop.Name, compare, value)
        End Sub

        Public Sub New(ByVal check As SystemChecks, ByVal compare As Comparisons, ByVal value As String)
            MyBase.New(check.ToString(), compare, value)
        End Sub

        Friend Overrides Function ToXml(ByVal doc As XmlDocument) As XmlElement
            Return NewConditionElement(doc, "BypassIf", Nothing)
        End Function

    End Class

    Public Class FailIf
        Inherits InstallCondition

        Private m_message As LocString

        Public Sub New(ByVal prop As ValueProperty, ByVal compare As Comparisons, ByVal value As String, ByVal message As LocString)
            MyBase.New(prop.Name, compare, value)
            m_message = message
        End Sub

        Public Sub New(ByVal check As SystemChecks, ByVal compare As Comparisons, ByVal value As String, ByVal message As LocString)
            MyBase.New(check.ToString(), compare, value)
            m_message = message
        End Sub

        Friend Overrides Function ToXml(ByVal doc As XmlDocument) As XmlElement
            Return NewConditionElement(doc, "FailIf", m_message)
        End Function

    End Class

    ''' <summary>
    ''' Names the editor offers for results, comparisons and system checks.
    ''' </summary>
    Public Class BuiltInProperties

        Private Sub New()
        End Sub

        Public Shared Function ListResults() As String()
            Return [Enum].GetNames(GetType(baseExitCode.Results))
        End Function

        Public Shared Function ListShortComparisons(ByVal includeExists As Boolean) As String()
            Dim names As New List(Of String)([Enum].GetNames(GetType(InstallCondition.Comparisons)))
            If Not includeExists Then
                names.Remove(InstallCondition.Comparisons.ValueExists.ToString())
                names.Remove(InstallCondition.Comparisons.ValueNotExists.ToString())
            End If
            Return names.ToArray()
        End Function

        Public Shared Function ListSystemChecks() As String()
            Return [Enum].GetNames(GetType(SystemChecks))
        End Function

        Public Shared Function IsSystemCheck(ByVal name As String) As Boolean
            For Each check As String In ListSystemChecks()
                If String.Equals(check, name, StringComparison.OrdinalIgnoreCase) Then
                    Return True
                End If
            Next
            Return False
        End Function

        Public Shared Function SystemChecksStringToEnum(ByVal name As String) As SystemChecks
            Return CType([Enum].Parse(GetType(SystemChecks), name, True), SystemChecks)
        End Function

    End Class

End Namespace
