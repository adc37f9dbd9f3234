Imports BMG

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Folders, manifests and a project made through BMG's own window, for the tests.
''' </summary>
Friend Module TestFiles

    Public Function NewFolder() As DirectoryInfo
        ' Each folder sits under a shared directory in the temp path and is named by a new GUID,
        ' so tests never share files.
        Dim folder As New DirectoryInfo(Path.Combine(Path.GetTempPath(), "bmg-tests", Guid.NewGuid().ToString("N")))
        folder.Create()
        Return folder
    End Function

    ''' <summary>
    ''' Reads a manifest with the prefix "b" bound to the bootstrapper schema's namespace.
    ''' </summary>
    Public Function LoadManifest(ByVal fileName As String, ByRef names As XmlNamespaceManager) As XmlDocument
        Dim document As New XmlDocument
        document.Load(fileName)
        names = New XmlNamespaceManager(document.NameTable)
        ' Binding the prefix lets the tests' XPath queries reach the manifest's namespaced
        ' elements. The manager is returned ByRef because it is built on this document's name
        ' table.
        names.AddNamespace("b", "http://schemas.microsoft.com/developer/2004/01/bootstrapper")
        Return document
    End Function

    Public Function Package(ByVal form As MainForm) As UIPackage
        ' The package is the project tree's root node, and its panel is held in that node's Tag.
        Return CType(form.ProjectTree.Nodes(0).Tag, UIPackage)
    End Function

    Public Function InstallFile(ByVal form As MainForm) As UIInstallFile
        ' The install file is the package node's first child; its panel is in the child's Tag.
        Return CType(form.ProjectTree.Nodes(0).Nodes(0).Tag, UIInstallFile)
    End Function

    Public Function AddRow(ByVal grid As DataGridView, ByVal ParamArray cells() As String) As DataGridViewRow
        ' Rows.Add returns the new row's index. The cells arrive as name, value pairs, so the
        ' count must be even.
        Dim row As DataGridViewRow = grid.Rows(grid.Rows.Add())
        For i As Integer = 0 To cells.Length - 1 Step 2
            row.Cells(cells(i)).Value = cells(i + 1)
        Next
        Return row
    End Function

    ''' <summary>
    ''' A shown project window holding a package with a registry check and a schedule, and one
    ''' install file with a file check, a FailIf condition on that check and two exit codes; it
    ''' builds into folder\out.
    ''' </summary>
    Public Function NewProject(ByVal folder As DirectoryInfo) As MainForm
        Helpers.IsCommandLineBuild = True
        Dim form As New MainForm
        ' The form is shown before the panels' buttons are clicked, because PerformClick acts only
        ' on visible, enabled buttons.
        form.Show()
        form.ProjectProperties.BuildLocation = ProjectProperties.BuildLocations.SpecifiedDir
        ' Builds go to folder\out. The build test reads from there, and the failing-build tests
        ' expect it to be absent.
        form.ProjectProperties.SpecifiedBuildDirectory = New DirectoryInfo(Path.Combine(folder.FullName, "out"))

        Dim pack As UIPackage = Package(form)
        pack.ProductCodeTextbox.Text = "Test.Product"
        pack.ProductNameTextbox.Text = "Test Product"
        pack.UiChecks1.RegistryCheckButton.PerformClick()
        Dim registry As RegistryCheck = CType(pack.UiChecks1.ChecksList.Items(0).Tag, RegistryCheck)
        registry.PropertyTextbox.Text = "RegistryValue"
        registry.KeyTextbox.Text = "HKLM\Software\Test"
        pack.TabControl1.SelectedTab = pack.TabPage2
        AddRow(pack.UiSchedules1.GridView1, "Name", "Early", "When", "BeforePackage")

        form.AddInstallFileMenuItem.PerformClick()
        Dim file As UIInstallFile = InstallFile(form)
        ' setup.exe is written with the text "installer" so the build test can check the copied
        ' file's content.
        IO.File.WriteAllText(Path.Combine(folder.FullName, "setup.exe"), "installer")
        file.FilePathTextbox.Text = Path.Combine(folder.FullName, "setup.exe")
        file.ArgumentsTextbox.Text = "/quiet"
        file.UiChecks1.FileCheckButton.PerformClick()
        Dim check As FileCheck = CType(file.UiChecks1.ChecksList.Items(0).Tag, FileCheck)
        check.PropertyTextbox.Text = "SetupFound"
        check.FileNameTextbox.Text = "setup.dll"

        ' The condition uses the SetupFound property and the Early schedule created above, which
        ' the build's checks must resolve.
        AddRow(file.UiInstallConditions1.GridView1, "Type", "FailIf", "Property", "SetupFound", "Operator", "ValueEqualTo",
               "Value", "0", "Message", "Setup is missing", "Schedule", "Early")
        ' Row 0 is a non-failing code without a message and row 1 a failing one with a message.
        ' The grid tests rely on this order.
        AddRow(file.UiExitCodes1.GridView1, "ExitCode", "3010", "Result", "SuccessReboot")
        AddRow(file.UiExitCodes1.GridView1, "ExitCode", "5", "Result", "Fail", "Message", "Access denied")
        Return form
    End Function

End Module
