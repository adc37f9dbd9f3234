Imports Microsoft.Bootstrapper.Manifests
Imports System.Globalization
Imports System.IO
Imports System.Xml

''' <summary>
''' One install file of the package: the file, its arguments, and its checks, install conditions
''' and exit codes. Its tree node is a child of the package's node and shows the file name.
''' </summary>
Public Class UIInstallFile

    Public Const SaveFileElementName As String = "UIInstallFile"
    Private Const PathAttribute As String = "Path"
    Private Const ArgumentsAttribute As String = "Arguments"

    Public m_myTreeNode As TreeNode
    Private m_Dirty As Boolean = False

    Public ReadOnly Property IsDirty() As Boolean
        Get
            Return m_Dirty Or UiChecks1.IsDirty Or UiInstallConditions1.isDirty Or UiExitCodes1.IsDirty
        End Get
    End Property

    ''' <summary>
    ''' Adds the file, and a Command that runs it, to the primary product. The checks are built
    ''' first so the install conditions can find their properties.
    ''' </summary>
    Public Sub Build(ByVal rootProduct As BootstrapperProduct, ByVal culture As CultureInfo)
        If String.IsNullOrEmpty(FilePathTextbox.Text) Then
            Throw New Exception("Install File path is Required and cannot be empty.")
        End If
        If Not File.Exists(FilePathTextbox.Text) Then
            Throw New Exception("The install file " & FilePathTextbox.Text & " was not found.")
        End If

        UiChecks1.Build(rootProduct.primaryProduct, rootProduct)

        Dim installFile As New PackageFile(FilePathTextbox.Text)
        rootProduct.primaryProduct.PackageFiles.Add(installFile)

        Dim cmd As New Command(installFile, ArgumentsTextbox.Text)
        UiInstallConditions1.Build(cmd, culture, rootProduct)
        UiExitCodes1.Build(cmd, culture, rootProduct)
        rootProduct.primaryProduct.Commands.Add(cmd)
    End Sub

    Public Sub SaveToFile(ByVal nodeToAddTo As XmlElement)
        Dim root As XmlElement = nodeToAddTo.OwnerDocument.CreateElement(SaveFileElementName)

        root.SetAttribute(PathAttribute, FilePathTextbox.Text)
        root.SetAttribute(ArgumentsAttribute, ArgumentsTextbox.Text)
        UiChecks1.SaveToFile(root)
        UiInstallConditions1.SaveToFile(root)
        UiExitCodes1.SaveToFile(root)

        nodeToAddTo.AppendChild(root)
        m_Dirty = False
    End Sub

    ''' <summary>
    ''' The install conditions read the checks when they load, so the checks are loaded first.
    ''' </summary>
    Public Sub LoadFromFile(ByVal nodeToLoadFrom As XmlElement)
        FilePathTextbox.Text = nodeToLoadFrom.GetAttribute(PathAttribute)
        ArgumentsTextbox.Text = nodeToLoadFrom.GetAttribute(ArgumentsAttribute)

        If nodeToLoadFrom(UIChecks.SaveFileElementName) IsNot Nothing Then
            UiChecks1.LoadFromFile(nodeToLoadFrom(UIChecks.SaveFileElementName))
        End If
        If nodeToLoadFrom(UIInstallConditions.SaveFileElementName) IsNot Nothing Then
            UiInstallConditions1.LoadFromFile(nodeToLoadFrom(UIInstallConditions.SaveFileElementName))
        End If
        If nodeToLoadFrom(UIExitCodes.SaveFileElementName) IsNot Nothing Then
            UiExitCodes1.LoadFromFile(nodeToLoadFrom(UIExitCodes.SaveFileElementName))
        End If

        ' Setting the text boxes above marked the panel dirty.
        m_Dirty = False
    End Sub

    ''' <summary>
    ''' Shows each tab once, so the panels on tabs not yet opened run their Load and start with
    ''' their defaults, such as the default exit code's result and message.
    ''' </summary>
    Private Sub UIInstallFile_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        For Each page As TabPage In TabControl1.TabPages
            TabControl1.SelectedTab = page
        Next
        TabControl1.SelectedIndex = 0
    End Sub

    Private Sub BrowseButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BrowseButton.Click
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            FilePathTextbox.Text = OpenFileDialog1.FileName
        End If
    End Sub

    Private Sub FilePathTextbox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FilePathTextbox.TextChanged
        If m_myTreeNode IsNot Nothing Then
            m_myTreeNode.Text = Path.GetFileName(FilePathTextbox.Text)
        End If
        m_Dirty = True
    End Sub

    Private Sub ArgumentsTextbox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ArgumentsTextbox.TextChanged
        m_Dirty = True
    End Sub

End Class
