' Runs the program either as a Windows Forms application or as a console build, depending on how
' it was launched and what arguments it was given. In the console path, ExecuteCommandLineBuild
' reads the /build, /ui and /log switches and loads the project XML. It then asks ProjectSupport
' for a matching project form, attaches a Logger to that form's BuildMessage event, builds, and
' optionally saves the log. The exit code comes from the logger's error and warning counts. The
' module also keeps a recently used project list in My.Settings.MRU.
Imports System.Xml
Imports System.Text

''' <summary>
''' Summary description for StartupModule.
''' </summary>
Friend Module StartupModule

  ''' <summary>
  ''' The main entry point for the application.
  ''' </summary>
  <STAThread()> _
  Public Sub Main()
    Dim arguments() As String = Environment.GetCommandLineArgs
    ' Starts as True so that if reading IsNetworkDeployed throws, the program falls back to the
    ' normal windowed start.
    Dim networkDeployed As Boolean = True
    Try
      networkDeployed = My.Application.IsNetworkDeployed
    Catch
    End Try
    ' GetCommandLineArgs puts the executable path at index 0, so an upper bound of 0 means no user
    ' arguments; "BMG.exe /build p.xml" has bound 2 and goes to the console build.
    If networkDeployed OrElse arguments.GetUpperBound(0) <= 0 Then
      ' The application framework shows the splash, then MainForm, hands unhandled exceptions to
      ' MyApplication_UnhandledException and saves My.Settings on exit.
      My.Application.Run(arguments)
    Else
      ExecuteCommandLineBuild()
    End If
  End Sub

  ''' <summary>
  ''' Shared by ExecuteCommandLineBuild and the Logger it creates; set once per console build.
  ''' </summary>
  Private WithEvents m_ProjectForm As IProject
  Public Sub ShowSplash()
    Application.EnableVisualStyles()

    SplashScreen.Show()
    SplashScreen.BringToFront()
    SplashScreen.TopMost = True
    System.Windows.Forms.Application.DoEvents()
    ' The thread then blocks for 2.5 seconds, which is longer than the 2000 ms minimum, before the
    ' splash is hidden.
    My.Application.MinimumSplashScreenDisplayTime = 2000
    Dim sleepTime As New TimeSpan(0, 0, 0, 2, 500)
    System.Threading.Thread.Sleep(sleepTime)
    SplashScreen.Hide()
  End Sub

  ''' <summary>
  ''' Needs m_logger, which only ExecuteCommandLineBuild creates; calling this before then has no
  ''' logger to forward to.
  ''' </summary>
  Public Sub HandleBuildMessage(ByVal message As String, ByVal level As IProject.BuildErrorLevel)
    m_logger.HandleBuildMessage(message, level)
  End Sub

#Region " Command Line Execution "

  Dim m_logger As Logger

  Private Sub ExecuteCommandLineBuild()
    ' Set first so that code in Helpers can tell a console build is running.
    Helpers.IsCommandLineBuild = True

    Dim arguments() As String = Environment.GetCommandLineArgs
    ' Index 1 exists here because Main only calls this when there is at least one user argument.
    If arguments(1).ToLower = "/?" Then
      OutputUsage()
    Else
      ' Every failure below, including the exceptions thrown after printing usage, ends in the
      ' Catch, which prints the message and sets exit code 3.
      Try
        If Not CheckArguments(arguments) Then
          OutputUsage()
          Throw New System.Exception("The command line arguments are invalid.")
        End If

        Dim buildfile As System.IO.FileInfo = GetBuildFile(arguments)
        If buildfile Is Nothing Then
          OutputUsage()
          Throw New System.Exception("The build file was not specified. Please check the command line parameters. Make sure the /build switch is included.")
        End If
        If Not buildfile.Exists Then
          OutputUsage()
          Throw New System.Exception("The build file could not be found, or wasn't specified correctly on the command line.")
        End If

        ' Throws for an unknown /ui value, which also gives exit code 3.
        Dim ui As UILevel = GetUILevel(arguments)

        Dim log As System.IO.FileInfo = GetLog(arguments)

        Dim project As New XmlDocument
        project.Load(buildfile.FullName)

        m_ProjectForm = ProjectSupport.GetCorrectProjectForm(project)

        ' Created before OpenProject so that messages raised while opening are already logged and
        ' counted.
        m_logger = New Logger(m_ProjectForm, ui)

        m_ProjectForm.OpenProject(buildfile)
        If Not buildfile.Exists Then
          m_logger.HandleBuildMessage("Project file: " & buildfile.FullName & " was not found.", IProject.BuildErrorLevel.BuildError)
        End If
        ' Full passes True to Build and then waits 5 seconds; CmdLine and Quiet pass False.
        If ui = UILevel.Full Then
          m_ProjectForm.Build(True)
          System.Threading.Thread.Sleep(5000)
        Else
          m_ProjectForm.Build(False)
        End If

        If Not log Is Nothing Then
          m_logger.SaveLog(log)
        End If

        ' Errors outrank warnings: 1 error and 3 warnings gives 2. With no counted messages,
        ' ExitCode keeps its default of 0.
        If m_logger.Errors > 0 Then
          Environment.ExitCode = 2
        ElseIf m_logger.Warnings > 0 Then
          Environment.ExitCode = 1
        End If

      Catch x As Exception
        'Parsing exceptions'
        Console.WriteLine(x.Message())
        Environment.ExitCode = 3
      End Try
    End If
  End Sub

  Private Sub OutputUsage()
    Dim message As New StringBuilder
    message.AppendLine("Usage: " & Reflection.Assembly.GetExecutingAssembly.GetName.Name & ".exe /Build {Path To Project File} [/UI [Full | CmdLine | Quiet]] [/Log {LogFileName}]")
    message.AppendLine("    UI: Full  [DEFAULT] - Shows the Build Dialog. Process doesn't exit until it is dismissed.")
    message.AppendLine("    UI: CmdLine - Outputs Build messages to the Command Line")
    message.AppendLine("    UI: Quiet - No Output other than the exit codes")
    message.AppendLine("")
    message.AppendLine("Exit Codes:")
    message.AppendLine("    0:  Succeeded")
    message.AppendLine("    1:  Build Warnings")
    message.AppendLine("    2:  Build Errors")
    message.AppendLine("    3:  Invalid Command Line")
    Console.WriteLine(message.ToString)
  End Sub

  Friend Enum UILevel
    Full
    CommandLine
    Quiet
  End Enum

  ''' <summary>
  ''' Odd positions must be one of the three switch names, in any case, and even positions must not
  ''' start with "/". For example, "/build a.xml /ui quiet" passes, while "/build /ui" fails at
  ''' position 2.
  ''' </summary>
  Private Function CheckArguments(ByVal arguments() As String) As Boolean 'Check all arguments are either '/' or values after that'
    Dim problem As Boolean = False
    Dim argumentnames As New Specialized.StringCollection
    argumentnames.Add("/build")
    argumentnames.Add("/log")
    argumentnames.Add("/ui")

    ' Starts at 1 to skip the executable path.
    For i As Integer = 1 To arguments.GetUpperBound(0)
      If i Mod 2 = 0 Then 'Should be a value, even though value could also start with '/'... will deal with that.'
        If arguments(i).StartsWith("/") Then
          problem = True 'Can't start with a '/'... unless the special case where a filename has a / in it.
        End If
      Else
        If Not argumentnames.Contains(arguments(i).ToLower) Then
          problem = True 'Not a correct argument
        End If
      End If
    Next
    Return Not problem
  End Function

  Private Function GetBuildFile(ByVal arguments() As String) As System.IO.FileInfo
    'Get Project File (After '/Build')'
    Dim index As Integer = 0
    ' A match sets index to at least 1, so 0 can safely mean the switch was not found.
    For i As Integer = 0 To arguments.GetUpperBound(0)
      If arguments(i).ToLower = "/build" Then
        index = i + 1
        Exit For
      End If
    Next
    If index = 0 Then 'Could not find or nothing after command'
      Return Nothing
    End If
    Return New System.IO.FileInfo(arguments(index))
  End Function

  ''' <summary>
  ''' Without /ui the level is Full; "none" is accepted as another name for quiet; any other value
  ''' prints usage and throws.
  ''' </summary>
  Private Function GetUILevel(ByVal arguments() As String) As UILevel
    Dim index As Integer = 0
    For i As Integer = 0 To arguments.GetUpperBound(0)
      If arguments(i).ToLower = "/ui" Then
        index = i + 1
        Exit For
      End If
    Next
    If index = 0 Then
      Return UILevel.Full
    End If
    Dim level As String = arguments(index).ToLower
    If level = "full" Then
      Return UILevel.Full
    ElseIf level = "cmdline" Then
      Return UILevel.CommandLine
    ElseIf level = "quiet" OrElse level = "none" Then
      Return UILevel.Quiet
    Else
      OutputUsage()
      Throw New Exception("Unexpected UILevel argument: " & arguments(index))
    End If
  End Function

  ''' <summary>
  ''' Returns Nothing when /log is absent, and then no log is saved.
  ''' </summary>
  Private Function GetLog(ByVal arguments() As String) As System.IO.FileInfo
    Dim index As Integer = 0
    For i As Integer = 0 To arguments.GetUpperBound(0)
      If arguments(i).ToLower = "/log" Then
        index = i + 1
        Exit For
      End If
    Next
    If index = 0 Then
      Return Nothing
    Else
      Return New System.IO.FileInfo(arguments(index))
    End If
  End Function

  ''' <summary>
  ''' Collects every build message in a StringBuilder, counts errors and warnings, and echoes
  ''' messages to the console only at the CommandLine level.
  ''' </summary>
  Public Class Logger

    WithEvents m_buildForm As IProject
    Private log As New Text.StringBuilder
    Private m_warnings As Integer = 0
    Private m_errors As Integer = 0
    Private m_uilevel As UILevel

    Public ReadOnly Property Warnings() As Integer
      Get
        Return m_warnings
      End Get
    End Property

    Public ReadOnly Property Errors() As Integer
      Get
        Return m_errors
      End Get
    End Property

    Public Sub New(ByVal buildForm As IProject, ByVal ui As UILevel)
      ' Assigning the WithEvents field attaches HandleBuildMessage through its Handles clause.
      m_buildForm = buildForm
      m_uilevel = ui
      log.AppendLine("")
      log.AppendLine("Log for Build Beginning " & Now.ToString)
    End Sub

    ''' <summary>
    ''' Messages at any other level are written to the log but not counted.
    ''' </summary>
    Public Sub HandleBuildMessage(ByVal message As String, ByVal level As IProject.BuildErrorLevel) Handles m_buildForm.BuildMessage
      log.AppendLine(message)
      Select Case level
        Case IProject.BuildErrorLevel.BuildError
          m_errors += 1
        Case IProject.BuildErrorLevel.BuildWarning
          m_warnings += 1
      End Select
      If m_uilevel = StartupModule.UILevel.CommandLine Then
        Console.WriteLine(message)
      End If
    End Sub

    Public Sub SaveLog(ByVal logfile As System.IO.FileInfo)
      log.AppendLine("")
      Try
        ' Opens the file with append set to True, so repeated builds add to the same file,
        ' separated by the blank line added above.
        My.Computer.FileSystem.WriteAllText(logfile.FullName, log.ToString, True)
      Catch ex As Exception
        ' The exception reaches the Catch in ExecuteCommandLineBuild, which gives exit code 3.
        Throw ex
      End Try
    End Sub

  End Class

#End Region

#Region " Most Recent Files "
  ''' <summary>
  ''' The most entries the recent list holds after an add.
  ''' </summary>
  Private m_MaxRecentlyUsedFiles As Integer = 5

  ''' <summary>
  ''' A path already in the list, compared case-insensitively, is left where it is. A new path goes
  ''' to the end. When the count passes the limit, the oldest entry at index 0 is dropped, so adding
  ''' a sixth path removes the first one.
  ''' </summary>
  Public Sub AddToMRU(ByVal projectFile As System.IO.FileInfo)
    For Each f As String In My.Settings.MRU
      If f.ToLower = projectFile.FullName.ToLower Then Exit Sub
    Next
    If Not projectFile.FullName Is Nothing AndAlso Not String.IsNullOrEmpty(projectFile.FullName) Then
      My.Settings.MRU.Add(projectFile.FullName)
    End If
    If My.Settings.MRU.Count > m_MaxRecentlyUsedFiles Then
      My.Settings.MRU.RemoveAt(0)
    End If
  End Sub

  ''' <summary>
  ''' Creates and stores an empty collection the first time if the setting is Nothing. Callers get
  ''' the settings collection itself, so their changes are what My.Settings saves.
  ''' </summary>
  Public Function GetCurrentMRU() As System.Collections.Specialized.StringCollection
    If My.Settings.MRU Is Nothing Then
      My.Settings.MRU = New System.Collections.Specialized.StringCollection
    End If
    Return My.Settings.MRU
  End Function

#End Region

End Module
