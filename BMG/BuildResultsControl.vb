' Shows the progress and outcome of a build. StartBuild resets the status bar, hides the output
' and failure links, clears the text box and writes a starting line. AddResults then appends each
' message and scrolls to it. EndBuild sets the final status and can reveal a failure-details link,
' whose Tag text appears in a message box when clicked. SetBuildLocation reveals a link that opens
' the output folder.
Partial Public Class BuildResultsControl

    Public Sub AddResults(ByVal newResults As String)
        Results.Text &= vbCrLf & newResults
        ' Selecting the last character puts the caret at the end so ScrollToCaret shows the newest
        ' line; the text is never empty here because vbCrLf was just appended.
        Results.Select(Results.Text.Length - 1, 1)
        Results.ScrollToCaret()
        ' Processes pending window messages so appended lines repaint while the caller keeps
        ' working.
        Application.DoEvents()
    End Sub

    Public Sub ClearResults()
        Results.Text = ""
    End Sub

    Public Sub EndBuild()
        ' Reports success with no failure details, so the details link stays hidden.
        EndBuild(True, Nothing)
    End Sub

    Public Sub EndBuild(ByVal success As Boolean, ByVal failureDetails As String)
        If success Then
            StatusBar1.Text = "Build Succeeded."
            StatusBar1.ForeColor = Drawing.Color.Black
        Else
            StatusBar1.Text = "Build Failed."
            StatusBar1.ForeColor = Drawing.Color.Red
        End If

        ' StartBuild hides this link again for the next build.
        If Not String.IsNullOrEmpty(failureDetails) Then
            BuildFailureDetailsLink.Tag = failureDetails
            BuildFailureDetailsLink.Visible = True
        End If
        Results.ScrollToCaret()
    End Sub

    Public Sub SetBuildLocation(ByVal path As System.IO.DirectoryInfo)
        BuildOutputLink.Text = path.FullName
        ' Makes the whole path clickable.
        BuildOutputLink.LinkArea = New Windows.Forms.LinkArea(0, path.FullName.Length)
        BuildOutputLink.Visible = True
        BuildOutputLabel.Visible = True
    End Sub

    Public Sub StartBuild()
        StatusBar1.Text = "Building..."
        BuildOutputLink.Visible = False
        BuildOutputLabel.Visible = False
        BuildFailureDetailsLink.Visible = False
        ClearResults()
        AddResults("Build Starting...")
    End Sub
    Private Sub BuildFailureDetailsLink_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles BuildFailureDetailsLink.LinkClicked
        MessageBox.Show(CType(BuildFailureDetailsLink.Tag, String))
    End Sub

    Private Sub BuildOutputLink_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles BuildOutputLink.LinkClicked
        ' Passing the folder path lets the shell open it.
        Diagnostics.Process.Start(BuildOutputLink.Text)
    End Sub
End Class
