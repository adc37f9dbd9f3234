' A small working replacement for the Microsoft.Bootstrapper manifest library, which no package registry serves.

Namespace Manifests

    ''' <summary>
    ''' Base of every part of a manifest; each part writes itself as one element of the bootstrapper schema.
    ''' </summary>
    Public MustInherit Class Element

        Friend Const SchemaNamespace As String = "http://schemas.microsoft.com/developer/2004/01/bootstrapper"

        Friend MustOverride Function ToXml(ByVal doc As XmlDocument) As XmlElement

        Friend Shared Function NewElement(ByVal doc As XmlDocument, ByVal name As String) As XmlElement
            Return doc.CreateElement(name, SchemaNamespace)
        End Function

        ' Attributes with no value are left out.
        Friend Shared Sub SetAttribute(ByVal node As XmlElement, ByVal name As String, ByVal value As String)
            If Not String.IsNullOrEmpty(value) Then
                node.SetAttribute(name, value)
            End If
        End Sub

        ' Writes a container such as <InstallChecks> holding the items, only when there are any.
        Friend Shared Sub AppendList(ByVal parent As XmlElement, ByVal name As String, ByVal items As IEnumerable(Of Element))
            Dim container As XmlElement = NewElement(parent.OwnerDocument, name)
            For Each item As Element In items
                container.AppendChild(item.ToXml(parent.OwnerDocument))
            Next
            If container.HasChildNodes Then
                parent.AppendChild(container)
            End If
        End Sub

    End Class

    Public Class BootstrapperProduct

        Public Enum BuildErrorLevel
            Information
            Warning
            [Error]
        End Enum

        Public Shared Event BuildMessage(ByVal message As String, ByVal level As BuildErrorLevel)

        Private m_primaryProduct As New Product
        Private m_packages As New List(Of Package)

        Public Shared Sub RaiseBuildMessage(ByVal message As String, ByVal level As BuildErrorLevel)
            RaiseEvent BuildMessage(message, level)
        End Sub

        Public ReadOnly Property primaryProduct() As Product
            Get
                Return m_primaryProduct
            End Get
        End Property

        Public Function GetPackage(ByVal culture As CultureInfo) As Package
            For Each existing As Package In m_packages
                If existing.Culture.Equals(culture) Then
                    Return existing
                End If
            Next
            GetPackage = New Package(culture)
            m_packages.Add(GetPackage)
        End Function

        ''' <summary>
        ''' Writes product.xml and one culture\package.xml per package, then copies the package files beside them.
        ''' </summary>
        Public Sub Save(ByVal directory As DirectoryInfo)
            directory.Create()
            WriteDocument(m_primaryProduct, Path.Combine(directory.FullName, "product.xml"))

            For Each pkg As Package In m_packages
                Dim cultureFolder As String = Path.Combine(directory.FullName, pkg.Culture.Name)
                System.IO.Directory.CreateDirectory(cultureFolder)
                WriteDocument(pkg, Path.Combine(cultureFolder, "package.xml"))
            Next

            For Each packageFile As PackageFile In m_primaryProduct.PackageFiles
                System.IO.File.Copy(packageFile.SourcePath, Path.Combine(directory.FullName, packageFile.Name), True)
            Next
        End Sub

        Private Shared Sub WriteDocument(ByVal root As Element, ByVal fileName As String)
            Dim doc As New XmlDocument
            doc.AppendChild(doc.CreateXmlDeclaration("1.0", "utf-8", Nothing))
            doc.AppendChild(root.ToXml(doc))
            Using writer As XmlWriter = XmlWriter.Create(fileName, New XmlWriterSettings With {.Indent = True, .Encoding = New System.Text.UTF8Encoding(False)})
                doc.Save(writer)
            End Using
        End Sub

    End Class

    Public Class Product
        Inherits Element

        Public Property ProductCode As String
        Public ReadOnly Property InstallChecks As New List(Of InstallCheck)
        Public ReadOnly Property Commands As New List(Of Command)
        Public ReadOnly Property PackageFiles As New List(Of PackageFile)
        Public ReadOnly Property Schedules As New List(Of Schedule)

        Friend Sub New()
        End Sub

        Friend Overrides Function ToXml(ByVal doc As XmlDocument) As XmlElement
            Dim productElement As XmlElement = NewElement(doc, "Product")
            SetAttribute(productElement, "ProductCode", ProductCode)
            AppendList(productElement, "PackageFiles", PackageFiles)
            AppendList(productElement, "InstallChecks", InstallChecks)
            AppendList(productElement, "Commands", Commands)
            AppendList(productElement, "Schedules", Schedules)
            Return productElement
        End Function

    End Class

    Public Class Package
        Inherits Element

        Public ReadOnly Property Culture As CultureInfo
        Public Property Name As LocString
        Public ReadOnly Property InstallChecks As New List(Of InstallCheck)
        Public ReadOnly Property Strings As New List(Of LocString)

        Friend Sub New(ByVal culture As CultureInfo)
            Me.Culture = culture
        End Sub

        Friend Overrides Function ToXml(ByVal doc As XmlDocument) As XmlElement
            Dim packageElement As XmlElement = NewElement(doc, "Package")
            SetAttribute(packageElement, "Name", Name.Name)
            SetAttribute(packageElement, "Culture", "Culture")
            AppendList(packageElement, "InstallChecks", InstallChecks)

            ' The Culture string comes first; later strings with a name already written are skipped.
            Dim stringsElement As XmlElement = NewElement(doc, "Strings")
            Dim written As New List(Of String)
            AppendString(stringsElement, "Culture", Culture.Name)
            written.Add("Culture")
            For Each s As LocString In Strings
                If Not written.Contains(s.Name) Then
                    AppendString(stringsElement, s.Name, s.Value)
                    written.Add(s.Name)
                End If
            Next
            packageElement.AppendChild(stringsElement)
            Return packageElement
        End Function

        Private Shared Sub AppendString(ByVal stringsElement As XmlElement, ByVal name As String, ByVal text As String)
            Dim stringElement As XmlElement = NewElement(stringsElement.OwnerDocument, "String")
            SetAttribute(stringElement, "Name", name)
            stringElement.InnerText = text
            stringsElement.AppendChild(stringElement)
        End Sub

    End Class

    Public Class LocString

        Public ReadOnly Property Name As String
        Public ReadOnly Property Value As String

        Public Sub New(ByVal name As String, ByVal value As String)
            Me.Name = name
            Me.Value = value
        End Sub

    End Class

    Public Class PackageFile
        Inherits Element

        Public ReadOnly Property Name As String
        Public ReadOnly Property SourcePath As String

        Public Sub New(ByVal sourcePath As String)
            Me.SourcePath = sourcePath
            Name = Path.GetFileName(sourcePath)
        End Sub

        Friend Overrides Function ToXml(ByVal doc As XmlDocument) As XmlElement
            Dim fileElement As XmlElement = NewElement(doc, "PackageFile")
            SetAttribute(fileElement, "Name", Name)
            Return fileElement
        End Function

    End Class

    Public Class Command
        Inherits Element

        Private m_file As PackageFile
        Private m_arguments As String

        Public ReadOnly Property InstallConditions As New List(Of InstallCondition)
        Public ReadOnly Property ExitCodes As New List(Of baseExitCode)

        Public Sub New(ByVal file As PackageFile, ByVal arguments As String)
            m_file = file
            m_arguments = arguments
        End Sub

        Friend Overrides Function ToXml(ByVal doc As XmlDocument) As XmlElement
            Dim commandElement As XmlElement = NewElement(doc, "Command")
            SetAttribute(commandElement, "PackageFile", m_file.Name)
            SetAttribute(commandElement, "Arguments", m_arguments)
            AppendList(commandElement, "InstallConditions", InstallConditions)
            AppendList(commandElement, "ExitCodes", ExitCodes)
            Return commandElement
        End Function

    End Class

    Public Class Schedule
        Inherits Element

        Public Enum Times
            BuildList
            BeforePackage
            AfterPackage
        End Enum

        Public ReadOnly Property Name As String
        Public ReadOnly Property Time As Times

        Public Sub New(ByVal name As String, ByVal time As Times)
            Me.Name = name
            Me.Time = time
        End Sub

        Friend Overrides Function ToXml(ByVal doc As XmlDocument) As XmlElement
            Dim scheduleElement As XmlElement = NewElement(doc, "Schedule")
            SetAttribute(scheduleElement, "Name", Name)
            scheduleElement.AppendChild(NewElement(doc, Time.ToString()))
            Return scheduleElement
        End Function

    End Class

End Namespace
