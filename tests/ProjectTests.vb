Imports BMG

''' <summary>
''' Projects made, saved, opened and built through MainForm and its panels.
''' </summary>
Public Class ProjectTests

    ''' <summary>
    ''' Each test saves and builds in its own temporary folder, so no test sees another's files.
    ''' </summary>
    Private ReadOnly m_folder As DirectoryInfo = NewFolder()
    ''' <summary>
    ''' Build messages collect here as text prefixed by their level, so the asserts can search them
    ''' after the build.
    ''' </summary>
    Private ReadOnly m_messages As New List(Of String)

    Private Sub Collect(ByVal message As String, ByVal level As IProject.BuildErrorLevel)
        ' Prefixing the level's name lets the asserts pick out BuildError messages with
        ' StartsWith.
        m_messages.Add(level.ToString() & ": " & message)
    End Sub

    <Fact>
    Public Sub SavedProjectOpensWithEveryFieldAndSavesTheSame()
        Dim first As String = Path.Combine(m_folder.FullName, "first.xml")
        Dim second As String = Path.Combine(m_folder.FullName, "second.xml")
        ' The project is saved, reopened in a fresh MainForm and saved again, so the test covers
        ' both reading and writing.
        NewProject(m_folder).SaveProject(New FileInfo(first))

        Dim opened As New MainForm
        opened.OpenProject(New FileInfo(first))
        ' The reopened panels must hold the file check's property and the package's schedule.
        Assert.Equal("SetupFound", InstallFile(opened).UiChecks1.CheckProperties(0))
        Assert.Equal("Early", Package(opened).UiSchedules1.CustomSchedulesList(0))
        opened.SaveProject(New FileInfo(second))

        ' The first file must carry every value that NewProject entered, as XML attributes.
        Dim text As String = IO.File.ReadAllText(first)
        For Each expected As String In {"ProductCode=""Test.Product""", "ProductName=""Test Product""", "Key=""HKLM\Software\Test""",
                                         "Name=""Early"" When=""BeforePackage""", "Arguments=""/quiet""", "FileName=""setup.dll""",
                                         "Message=""Setup is missing"" Schedule=""Early""", "ExitCode=""5"" Result=""Fail"" Message=""Access denied""",
                                         "BuildLocation=""SpecifiedDir"""}
            Assert.Contains(expected, text)
        Next
        ' Saving the reopened project must give identical text, so nothing is lost, added or
        ' reordered on the round trip.
        Assert.Equal(text, IO.File.ReadAllText(second))
    End Sub

    <Fact>
    Public Sub BuildWritesWhatWasEnteredIntoTheManifests()
        Dim projectFile As New FileInfo(Path.Combine(m_folder.FullName, "project.xml"))
        NewProject(m_folder).SaveProject(projectFile)
        Dim project As New MainForm
        ' The handler is attached before opening and building, so every build message is
        ' collected.
        AddHandler project.BuildMessage, AddressOf Collect
        project.OpenProject(projectFile)
        project.Build(False)

        ' No BuildError may appear. Output goes to folder\out\<product code>, and setup.exe there
        ' must hold the "installer" text written by NewProject.
        Assert.DoesNotContain(m_messages, Function(m) m.StartsWith("BuildError"))
        Dim output As String = Path.Combine(m_folder.FullName, "out", "Test.Product")
        Assert.Equal("installer", IO.File.ReadAllText(Path.Combine(output, "setup.exe")))
        Dim names As XmlNamespaceManager = Nothing
        Dim product As XmlDocument = LoadManifest(Path.Combine(output, "product.xml"), names)
        ' Localized text lives in the en package manifest. The text lambda looks a string up by
        ' its Name attribute there.
        Dim strings As XmlDocument = LoadManifest(Path.Combine(output, "en", "package.xml"), names)
        Dim text = Function(name As String) strings.SelectSingleNode("/b:Package/b:Strings/b:String[@Name='" & name & "']", names).InnerText

        Assert.NotNull(product.SelectSingleNode("/b:Product[@ProductCode='Test.Product']/b:PackageFiles/b:PackageFile[@Name='setup.exe']", names))
        Assert.NotNull(product.SelectSingleNode("//b:InstallChecks/b:RegistryCheck[@Property='RegistryValue'][@Key='HKLM\Software\Test']", names))
        Assert.NotNull(product.SelectSingleNode("//b:InstallChecks/b:FileCheck[@Property='SetupFound'][@FileName='setup.dll']", names))
        Assert.NotNull(product.SelectSingleNode("//b:Schedules/b:Schedule[@Name='Early']/b:BeforePackage", names))
        Dim command As XmlNode = product.SelectSingleNode("//b:Commands/b:Command[@PackageFile='setup.exe'][@Arguments='/quiet']", names)
        ' The FailIf condition names its message indirectly through a String attribute, which
        ' resolves in the strings manifest.
        Dim failIf As XmlElement = CType(command.SelectSingleNode("b:InstallConditions/b:FailIf[@Property='SetupFound'][@Compare='ValueEqualTo'][@Value='0'][@Schedule='Early']", names), XmlElement)
        Assert.Equal("Setup is missing", text(failIf.GetAttribute("String")))
        ' The non-failing 3010 code must carry no String attribute, while the failing 5 code
        ' resolves to "Access denied".
        Assert.NotNull(command.SelectSingleNode("b:ExitCodes/b:ExitCode[@Value='3010'][@Result='SuccessReboot'][not(@String)]", names))
        Dim failing As XmlElement = CType(command.SelectSingleNode("b:ExitCodes/b:ExitCode[@Value='5'][@Result='Fail']", names), XmlElement)
        Assert.Equal("Access denied", text(failing.GetAttribute("String")))
        ' The package element's Name attribute is likewise a string name and resolves to the
        ' product name.
        Assert.Equal("Test Product", text(strings.DocumentElement.GetAttribute("Name")))
    End Sub

    <Fact>
    Public Sub ValidationErrorFailsTheBuildAndWritesNoManifest()
        Dim project As MainForm = NewProject(m_folder)
        AddHandler project.BuildMessage, AddressOf Collect
        ' Clearing the file check's file name makes validation fail, because the name is required.
        CType(InstallFile(project).UiChecks1.ChecksList.Items(0).Tag, FileCheck).FileNameTextbox.Text = ""
        project.Build(False)

        Assert.Contains(m_messages, Function(m) m.StartsWith("BuildError") AndAlso m.Contains("File Name is Required"))
        ' No out folder may exist, so a failed validation writes nothing.
        Assert.False(Directory.Exists(Path.Combine(m_folder.FullName, "out")))
    End Sub

    <Fact>
    Public Sub ConditionOnAMissingScheduleOrPropertyFailsTheBuildNamingIt()
        Dim project As MainForm = NewProject(m_folder)
        AddHandler project.BuildMessage, AddressOf Collect
        Dim condition As DataGridViewRow = InstallFile(project).UiInstallConditions1.GridView1.Rows(0)

        ' Three builds each break one thing and restore it before the next: an unknown schedule, a
        ' property that no check sets, and an empty condition type.
        condition.Cells("Schedule").Value = "Late"
        project.Build(False)
        condition.Cells("Schedule").Value = "Early"
        condition.Cells("Property").Value = "NobodySetsThis"
        project.Build(False)
        condition.Cells("Property").Value = "SetupFound"
        condition.Cells("Type").Value = Nothing
        project.Build(False)

        ' Each failure must be reported naming the schedule, the property or the Type column. None
        ' of the three builds may create the out folder.
        Assert.Contains(m_messages, Function(m) m.StartsWith("BuildError") AndAlso m.Contains("Late"))
        Assert.Contains(m_messages, Function(m) m.StartsWith("BuildError") AndAlso m.Contains("NobodySetsThis"))
        Assert.Contains(m_messages, Function(m) m.StartsWith("BuildError") AndAlso m.Contains("Type"))
        Assert.False(Directory.Exists(Path.Combine(m_folder.FullName, "out")))
    End Sub

End Class
