Imports Microsoft.Bootstrapper.Manifests
Imports System.IO

''' <summary>
''' The project window. The tree's top node holds the UIPackage and its children the
''' UIInstallFiles; the selected node's panel fills the right-hand side.
''' </summary>
Public Class MainForm
    Implements IProject

    ''' <summary>
    ''' The root element of a project file; ProjectSupport opens files whose root has this name.
    ''' </summary>
    Public Const SaveFileElementName As String = "BMGProject"

    ''' <summary>
    ''' Raised for each build step and for every message the manifest library sends during
    ''' BuildProject.
    ''' </summary>
    Public Event BuildMessage(ByVal message As String, ByVal level As IProject.BuildErrorLevel) Implements IProject.BuildMessage

    ''' <summary>
    ''' Nothing until the project is opened or saved once; while it is Nothing, Save goes to SaveAs.
    ''' </summary>
    Private m_ProjectFile As FileInfo
    ''' <summary>
    ''' Replaced by NewProject; Helpers.GetCulture reads DefaultLanguage from it through the
    ''' ProjectProperties property.
    ''' </summary>
    Private m_ProjectProperties As New ProjectProperties
    ''' <summary>
    ''' Set when install files are added or removed or the properties change; edits inside the
    ''' panels are tracked by the panels' own IsDirty.
    ''' </summary>
    Private m_Dirty As Boolean = False

    Public Sub New()
        InitializeComponent()
        ' Creates the package node before anything reads PackageNode or IsDirty.
        NewProject()
        FillRecentFiles()
    End Sub

    Public ReadOnly Property ProjectProperties() As ProjectProperties
        Get
            Return m_ProjectProperties
        End Get
    End Property

    Private ReadOnly Property PackageNode() As TreeNode
        Get
            ' Index 0 always holds the package node, because NewProject adds it first and install
            ' files are added only as its children.
            Return ProjectTree.Nodes(0)
        End Get
    End Property

    Private ReadOnly Property IsDirty() As Boolean
        Get
            ' Stops at the first dirty part, checking the form flag, then the package, then each
            ' install file in tree order.
            If m_Dirty OrElse CType(PackageNode.Tag, UIPackage).IsDirty Then Return True
            For Each node As TreeNode In PackageNode.Nodes
                If CType(node.Tag, UIInstallFile).IsDirty Then Return True
            Next
            Return False
        End Get
    End Property

#Region " Project "

    Private Sub NewProject()
        ProjectTree.Nodes.Clear()
        m_ProjectFile = Nothing
        m_ProjectProperties = New ProjectProperties

        Dim package As New UIPackage
        Dim node As TreeNode = ProjectTree.Nodes.Add("Package")
        node.Tag = package
        ' The back reference lets Helpers.GetCulture reach the tree, and so this form, from a
        ' panel that is not on screen.
        package.m_myTreeNode = node
        ' Selecting the node raises AfterSelect, which puts the package panel on the right.
        ProjectTree.SelectedNode = node
        m_Dirty = False
    End Sub

    Private Function AddInstallFile() As UIInstallFile
        Dim installFile As New UIInstallFile
        Dim node As TreeNode = PackageNode.Nodes.Add("Install File")
        node.Tag = installFile
        installFile.m_myTreeNode = node
        PackageNode.Expand()
        ProjectTree.SelectedNode = node
        ' Adding an install file counts as a change; OpenProject resets the flag after its own
        ' adds.
        m_Dirty = True
        Return installFile
    End Function

    Public Sub OpenProject(ByVal projectFile As FileInfo) Implements IProject.OpenProject
        Dim document As New XmlDocument
        ' The file is parsed before NewProject, so a file that fails to load throws here and
        ' leaves the current project as it is.
        document.Load(projectFile.FullName)

        NewProject()
        ' The default Item(name) of an XmlElement returns its first child element with that name,
        ' or Nothing if there is none.
        m_ProjectProperties.LoadFromFile(document.DocumentElement(ProjectProperties.SaveFileElementName))
        CType(PackageNode.Tag, UIPackage).LoadFromFile(document.DocumentElement(UIPackage.SaveFileElementName))
        ' A bare name in SelectNodes matches the direct children in document order, so install
        ' files come back in the order they were saved.
        For Each element As XmlElement In document.DocumentElement.SelectNodes(UIInstallFile.SaveFileElementName)
            AddInstallFile().LoadFromFile(element)
        Next
        ProjectTree.SelectedNode = PackageNode
        m_ProjectFile = projectFile
        ' Reset last, because each AddInstallFile above set the flag.
        m_Dirty = False

        AddToMRU(projectFile)
        FillRecentFiles()
    End Sub

    Friend Sub SaveProject(ByVal projectFile As FileInfo)
        Dim document As New XmlDocument
        ' The children are written in the order properties, package, install files, which is the
        ' order OpenProject reads.
        Dim root As XmlElement = document.CreateElement(SaveFileElementName)
        document.AppendChild(root)

        m_ProjectProperties.SaveToFile(root)
        CType(PackageNode.Tag, UIPackage).SaveToFile(root)
        For Each node As TreeNode In PackageNode.Nodes
            CType(node.Tag, UIInstallFile).SaveToFile(root)
        Next
        document.Save(projectFile.FullName)
        m_ProjectFile = projectFile
        m_Dirty = False

        AddToMRU(projectFile)
        FillRecentFiles()
    End Sub

    ''' <summary>
    ''' Returns False when the user cancels, so the caller keeps the project open.
    ''' </summary>
    Private Function OfferSave() As Boolean
        If Not IsDirty Then Return True
        ' Yes returns the result of Save, which is False if the Save As dialog is cancelled; No
        ' discards the changes; Cancel or closing the box returns False.
        Select Case MessageBox.Show("The project has changed. Save it?", Text, MessageBoxButtons.YesNoCancel)
            Case Windows.Forms.DialogResult.Yes
                Return Save()
            Case Windows.Forms.DialogResult.No
                Return True
            Case Else
                Return False
        End Select
    End Function

    Private Function Save() As Boolean
        ' A project that was never saved asks for a file name first.
        If m_ProjectFile Is Nothing Then Return SaveAs()
        SaveProject(m_ProjectFile)
        Return True
    End Function

    Private Function SaveAs() As Boolean
        If SaveFileDialog1.ShowDialog() <> Windows.Forms.DialogResult.OK Then Return False
        SaveProject(New FileInfo(SaveFileDialog1.FileName))
        Return True
    End Function

    Private Sub FillRecentFiles()
        Dim mru As Specialized.StringCollection = GetCurrentMRU()
        RecentFilesMenuItem.DropDownItems.Clear()
        ' The newest file is last in the list and first in the menu.
        For i As Integer = mru.Count - 1 To 0 Step -1
            RecentFilesMenuItem.DropDownItems.Add(mru(i), Nothing, AddressOf RecentFile_Click)
        Next
        ' An empty list disables the menu rather than showing an empty drop-down.
        RecentFilesMenuItem.Enabled = mru.Count > 0
    End Sub

#End Region

#Region " Build "

    ''' <summary>
    ''' With showUI the build runs while the results window shows, and returns when it is closed.
    ''' </summary>
    Public Sub Build(ByVal showUI As Boolean) Implements IProject.Build
        If showUI Then
            Dim results As New BuildResultsForm(Me)
            ' The build starts on Shown, so the window is on screen before it runs; ShowDialog
            ' blocks until the user closes it.
            AddHandler results.Shown, Sub() BuildProject(results.BuildResultsControl1)
            results.ShowDialog()
            ' Detaches the closed window's handler, so later builds send it no messages.
            RemoveHandler BuildMessage, AddressOf results.HandleBuildMessage
        Else
            ' Without UI, no exception reaches the caller; failures arrive only as BuildError
            ' messages on BuildMessage.
            BuildProject(Nothing)
        End If
    End Sub

    Private Sub BuildProject(ByVal results As BuildResultsControl)
        If results IsNot Nothing Then results.StartBuild()
        ' The handler is removed in Finally, so repeated builds never stack a second forwarder.
        AddHandler BootstrapperProduct.BuildMessage, AddressOf ForwardBuildMessage
        Try
            Dim culture As Globalization.CultureInfo = m_ProjectProperties.DefaultLanguage
            Dim product As New BootstrapperProduct
            ' Emptied so that properties from a previous build cannot satisfy this build's
            ' lookups.
            Helpers.BuiltProperties.Clear()

            ' The package's checks are built first, so the install files' conditions find them.
            RaiseEvent BuildMessage("Building the package...", IProject.BuildErrorLevel.BuildInformation)
            CType(PackageNode.Tag, UIPackage).Build(product, culture)
            For Each node As TreeNode In PackageNode.Nodes
                RaiseEvent BuildMessage("Building install file " & node.Text & "...", IProject.BuildErrorLevel.BuildInformation)
                CType(node.Tag, UIInstallFile).Build(product, culture)
            Next

            Dim location As DirectoryInfo
            If m_ProjectProperties.BuildLocation = ProjectProperties.BuildLocations.PackagesDir Then
                location = Microsoft.Bootstrapper.Paths.Packages
            Else
                location = m_ProjectProperties.SpecifiedBuildDirectory
            End If
            ' Each product gets its own folder named by its product code; a build directory Out
            ' with product code MyApp saves to Out\MyApp.
            location = New DirectoryInfo(Path.Combine(location.FullName, product.primaryProduct.ProductCode))
            product.Save(location)

            RaiseEvent BuildMessage("Build succeeded: " & location.FullName, IProject.BuildErrorLevel.BuildInformation)
            If results IsNot Nothing Then
                results.SetBuildLocation(location)
                results.EndBuild(True, Nothing)
            End If
        Catch ex As Exception
            ' Validation errors from any check, or a failed save, end up here; the event gets the
            ' short message and the results window the full exception text.
            RaiseEvent BuildMessage(ex.Message, IProject.BuildErrorLevel.BuildError)
            If results IsNot Nothing Then results.EndBuild(False, ex.ToString())
        Finally
            RemoveHandler BootstrapperProduct.BuildMessage, AddressOf ForwardBuildMessage
        End Try
    End Sub

    Private Sub ForwardBuildMessage(ByVal message As String, ByVal level As BootstrapperProduct.BuildErrorLevel)
        ' Maps the library's levels onto IProject's; any level other than Warning or Error becomes
        ' information.
        Select Case level
            Case BootstrapperProduct.BuildErrorLevel.Warning
                RaiseEvent BuildMessage(message, IProject.BuildErrorLevel.BuildWarning)
            Case BootstrapperProduct.BuildErrorLevel.Error
                RaiseEvent BuildMessage(message, IProject.BuildErrorLevel.BuildError)
            Case Else
                RaiseEvent BuildMessage(message, IProject.BuildErrorLevel.BuildInformation)
        End Select
    End Sub

#End Region

#Region " Window "

    Private Sub ProjectTree_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles ProjectTree.AfterSelect
        ' The panel lives in the node's Tag and is reused, so its fields keep their values between
        ' selections.
        Dim panel As Control = CType(e.Node.Tag, Control)
        ' Clear only detaches the previous panel; it is not disposed and can be shown again.
        SplitContainer1.Panel2.Controls.Clear()
        panel.Dock = DockStyle.Fill
        SplitContainer1.Panel2.Controls.Add(panel)
    End Sub

    Private Sub NewMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewMenuItem.Click
        If OfferSave() Then NewProject()
    End Sub

    Private Sub OpenMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenMenuItem.Click
        If OfferSave() AndAlso OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            OpenProject(New FileInfo(OpenFileDialog1.FileName))
        End If
    End Sub

    Private Sub RecentFile_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The menu item's text is the full path that FillRecentFiles added.
        If OfferSave() Then OpenProject(New FileInfo(CType(sender, ToolStripItem).Text))
    End Sub

    Private Sub SaveMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveMenuItem.Click
        ' The result is ignored; a cancelled Save As dialog just leaves the project unsaved.
        Save()
    End Sub

    Private Sub SaveAsMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveAsMenuItem.Click
        SaveAs()
    End Sub

    Private Sub ExitMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitMenuItem.Click
        Close()
    End Sub

    Private Sub MainForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Closing is cancelled only when the user cancels the save prompt or the save dialog.
        e.Cancel = Not OfferSave()
    End Sub

    Private Sub AddInstallFileMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddInstallFileMenuItem.Click
        AddInstallFile()
    End Sub

    Private Sub RemoveInstallFileMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RemoveInstallFileMenuItem.Click
        ' Only install file nodes are removed; with the package node selected nothing happens.
        If ProjectTree.SelectedNode IsNot Nothing AndAlso TypeOf ProjectTree.SelectedNode.Tag Is UIInstallFile Then
            ProjectTree.SelectedNode.Remove()
            ProjectTree.SelectedNode = PackageNode
            m_Dirty = True
        End If
    End Sub

    Private Sub PropertiesMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PropertiesMenuItem.Click
        ' Only OK marks the project dirty; any other result leaves the flag as it was.
        If New ProjectPropertiesForm(m_ProjectProperties, m_ProjectFile).ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            m_Dirty = True
        End If
    End Sub

    Private Sub BuildMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BuildMenuItem.Click
        ' Builds from the menu always show the results window.
        Build(True)
    End Sub

#End Region

End Class
