Imports BMG

''' <summary>
''' BMG.exe /build run under mono as a user runs it, on project files written here.
''' </summary>
Public Class CommandLineTests

    ''' <summary>
    ''' Each test instance gets its own folder, which is also the working folder of every BMG run.
    ''' </summary>
    Private ReadOnly m_folder As DirectoryInfo = NewFolder()

    ''' <summary>
    ''' Runs BMG.exe from the test output folder under mono. Relative project and log names resolve
    ''' against m_folder. Standard output comes back through the ByRef argument, and the exit code
    ''' is returned.
    ''' </summary>
    Private Function RunBmg(ByVal arguments As String, ByRef output As String) As Integer
        ' The exe path is quoted so that a base folder with spaces stays a single argument.
        Dim start As New ProcessStartInfo("mono", """" & Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "BMG.exe") & """ " & arguments)
        start.WorkingDirectory = m_folder.FullName
        start.UseShellExecute = False
        start.RedirectStandardOutput = True
        Using bmg As Process = Process.Start(start)
            ' All output is read before waiting for exit. If the order were reversed, a child that
            ' fills the pipe buffer could block forever while the test waits.
            output = bmg.StandardOutput.ReadToEnd()
            bmg.WaitForExit()
            Return bmg.ExitCode
        End Using
    End Function

    ''' <summary>
    ''' Writes setup.exe and a project that builds into m_folder\out. The project has one install
    ''' file with one file check and a Fail default exit code. An empty checkedFile makes the build
    ''' fail, and an empty defaultMessage makes it warn.
    ''' </summary>
    Private Sub WriteProject(ByVal name As String, ByVal checkedFile As String, ByVal defaultMessage As String)
        Dim setup As String = Path.Combine(m_folder.FullName, "setup.exe")
        IO.File.WriteAllText(setup, "installer")
        IO.File.WriteAllText(Path.Combine(m_folder.FullName, name),
            "<BMGProject><ProjectProperties BuildLocation=""SpecifiedDir"" SpecifiedBuildDirectory=""" & Path.Combine(m_folder.FullName, "out") & """ DefaultLanguage=""en"" />" &
            "<UIPackage ProductCode=""Cmd.Product"" ProductName=""Command Line""><UIChecks /><UISchedules /></UIPackage>" &
            "<UIInstallFile Path=""" & setup & """ Arguments=""/q""><UIChecks><FileCheck Property=""Found"" FileName=""" & checkedFile & """ Depth=""0"" StartInSpecialFolder=""True"" SpecialFolder=""SystemFolder"" /></UIChecks>" &
            "<UIInstallConditions /><UIExitCodes><DefaultExitCode Result=""Fail"" FormatMessageFromSystem=""True"" Message=""" & defaultMessage & """ /></UIExitCodes></UIInstallFile></BMGProject>")
    End Sub

    <Fact>
    Public Sub GoodProjectBuildsQuietlyWithExitCodeZero()
        Dim output As String = Nothing
        WriteProject("good.xml", "a.dll", "Install failed")
        Assert.Equal(0, RunBmg("/build good.xml /ui quiet", output))
        Assert.Equal("", output)
        Assert.True(IO.File.Exists(Path.Combine(m_folder.FullName, "out", "Cmd.Product", "product.xml")))
        Assert.True(IO.File.Exists(Path.Combine(m_folder.FullName, "out", "Cmd.Product", "en", "package.xml")))
        Assert.True(IO.File.Exists(Path.Combine(m_folder.FullName, "out", "Cmd.Product", "setup.exe")))
    End Sub

    <Fact>
    Public Sub WarningGivesOneAndIsLoggedOnce()
        Dim output As String = Nothing
        WriteProject("warning.xml", "a.dll", "")
        Assert.Equal(1, RunBmg("/build warning.xml /ui cmdline /log build.log", output))
        Dim warning As String = "A Default Exit Code Message was not specified."
        Dim log As String = IO.File.ReadAllText(Path.Combine(m_folder.FullName, "build.log"))
        ' Splitting on the warning gives one more piece than there are occurrences. One occurrence
        ' gives 2 pieces, so 2 - 1 = 1.
        Assert.Equal(1, log.Split({warning}, StringSplitOptions.None).Length - 1)
        Assert.Equal(1, output.Split({warning}, StringSplitOptions.None).Length - 1)

        ' The logger hears the project it is given, once.
        Dim project As New MainForm
        Dim logger As New StartupModule.Logger(project, StartupModule.UILevel.Quiet)
        project.OpenProject(New FileInfo(Path.Combine(m_folder.FullName, "warning.xml")))
        project.Build(False)
        Assert.Equal(1, logger.Warnings)
    End Sub

    <Fact>
    Public Sub ErrorGivesTwo()
        Dim output As String = Nothing
        WriteProject("error.xml", "", "Install failed")
        Assert.Equal(2, RunBmg("/build error.xml /ui cmdline", output))
        Assert.Contains("File Name is Required and cannot be empty.", output)
        Assert.False(Directory.Exists(Path.Combine(m_folder.FullName, "out")))
    End Sub

    <Fact>
    Public Sub BadCommandLineMissingFileAndOtherDocumentGiveThree()
        Dim output As String = Nothing
        WriteProject("good.xml", "a.dll", "Install failed")
        IO.File.WriteAllText(Path.Combine(m_folder.FullName, "other.xml"), "<Product />")

        Assert.Equal(3, RunBmg("/build good.xml /colour blue", output))
        Assert.Contains("The command line arguments are invalid.", output)
        Assert.Equal(3, RunBmg("/build missing.xml /ui cmdline", output))
        Assert.Contains("The build file could not be found", output)
        Assert.Equal(3, RunBmg("/build other.xml /ui cmdline", output))
        Assert.Contains("The file is not a BMG project.", output)
    End Sub

End Class
