' Shows the user a message and the full details of an exception, including its inner exceptions,
' and lets them ignore, quit, save, copy or email the report. The constructors set UserMessage,
' ExceptionToShow and EMailAddress through their property setters, which write straight into the
' form's controls. The Ignore and Quit buttons close the form with DialogResult.Ignore or Cancel
' for the caller to act on. Save, clipboard and email all use the message text followed by the
' details text.
Imports System.Windows.Forms

Public Class UserExceptionForm

    Dim m_email As String
    Dim m_exception As Exception
    Dim m_usermessage As String
    ''' <summary>
    ''' Stores the details panel height when it is collapsed, and reuses it when the panel is
    ''' expanded again; starts at 0.
    ''' </summary>
    Dim m_LastDetailsPanelHeight As Integer = 0

    ''' <summary>
    ''' The exceptionform is mostly created via its reference to the exception to show. It displays the user with a simple but clear dialog box.
    ''' </summary>
    ''' <param name="UserMessage">The message to the User</param>
    ''' <param name="ExceptionToShow">The exception</param>
    Public Sub New(ByVal UserMessage As String, ByVal ExceptionToShow As Exception)
        Me.New(UserMessage, ExceptionToShow, Nothing)
    End Sub

    Public Sub New(ByVal UserMessage As String, ByVal ExceptionToShow As Exception, ByVal EMailAddress As String)
        InitializeComponent()
        Me.UserMessage = UserMessage
        Me.ExceptionToShow = ExceptionToShow
        Me.EMailAddress = EMailAddress
    End Sub

    ''' <summary>
    ''' The mail that could be used to send the user.
    ''' </summary>
    Public Property EMailAddress() As String
        Get
            Return m_email
        End Get
        Set(ByVal value As String)
            m_email = value
            chkEmail()
        End Set
    End Property

    Private Sub chkEmail()
        ' Only Nothing hides the button; an empty string still shows it.
        EMailButton.Visible = Not m_email Is Nothing
    End Sub

    ''' <summary>
    ''' The exception to show.
    ''' </summary>
    ''' <value>Returns the Exception</value>
    Public Property ExceptionToShow() As Exception
        Get
            Return m_exception
        End Get
        Set(ByVal value As Exception)
            m_exception = value
            DetailsTextbox.Text = ""
            Dim ex As Exception = m_exception
            Dim level As Integer = 1
            ' Walks down the InnerException chain, so an exception with one inner exception yields
            ' an "Exception Level 1" section and an "Exception Level 2" section; Nothing leaves
            ' the details empty.
            While Not ex Is Nothing
                ' Adds a line break between sections but not before the first.
                If Not String.IsNullOrEmpty(DetailsTextbox.Text) Then DetailsTextbox.Text &= vbCrLf
                DetailsTextbox.Text &= "Exception Level " & level.ToString() & ":" & vbCrLf & ex.ToString()
                level += 1
                ex = ex.InnerException
            End While
        End Set
    End Property

    ''' <summary>
    ''' The Message shown to the user in the panel
    ''' </summary>
    Public Property UserMessage() As String
        Get
            Return m_usermessage
        End Get
        Set(ByVal value As String)
            m_usermessage = value
            MessageTextBox.Text = value
        End Set
    End Property

    Private Sub DetailsButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DetailsButton.Click
        If DetailsPanel.Visible = True Then
            DetailsPanel.Visible = False
            m_LastDetailsPanelHeight = DetailsPanel.Height
            ' Collapsing leaves 25 pixels below the panel's top; expanding restores the stored
            ' height plus 20.
            Me.Height = DetailsPanel.Top + 25
        Else
            Me.Height = DetailsPanel.Top + m_LastDetailsPanelHeight + 20
            DetailsPanel.Height = m_LastDetailsPanelHeight
            DetailsPanel.Visible = True
        End If
    End Sub

    Private Sub IgnoreButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IgnoreButton.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Ignore
        Me.Close()
    End Sub

    Private Sub QuitButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles QuitButton.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub SaveButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveButton.Click
        Dim myFileDialog As New SaveFileDialog
        myFileDialog.Filter = "Text File (*.txt)|*.txt|All Files (*.*)|*.*"
        myFileDialog.FileName = "ExceptionLog.Txt"
        ' Any result other than Cancel writes the file; passing True appends to an existing file
        ' instead of replacing it.
        If Not myFileDialog.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
            My.Computer.FileSystem.WriteAllText(myFileDialog.FileName, MessageTextBox.Text & vbCrLf & DetailsTextbox.Text, True)
        End If
    End Sub

    Private Sub ClipboardButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClipboardButton.Click
        My.Computer.Clipboard.SetText(MessageTextBox.Text & vbCrLf & DetailsTextbox.Text)
    End Sub

    Private Sub EMailButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EMailButton.Click
        ' The report goes to the clipboard because the mailto link carries only the address.
        My.Computer.Clipboard.SetText(MessageTextBox.Text & vbCrLf & DetailsTextbox.Text)
        Dim s As String
        ' The prefix check ignores case, so "MAILTO:" is kept as is, and a bare address gets
        ' "mailto:" added before it is handed to the default handler.
        If EMailAddress.ToLower.StartsWith("mailto:") Then
            s = EMailAddress
        Else
            s = "mailto:" & EMailAddress
        End If
        Process.Start(s)
    End Sub
End Class
