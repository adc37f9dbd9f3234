Imports CustomExceptionHandler

''' <summary>
''' The dialog BMG shows for an unexpected error.
''' </summary>
Public Class ExceptionFormTests

    <Fact>
    Public Sub DetailsListEveryLevelOutermostFirst()
        Dim form As New UserExceptionForm("Something failed", New InvalidOperationException("outer", New IOException("inner")))
        Dim details As String = form.DetailsTextbox.Text
        ' Each level is a header line and then, after a CRLF, the exception's type and message.
        ' The outermost exception is level 1 and opens the text, so a two-deep chain must stop at
        ' level 2.
        Assert.StartsWith("Exception Level 1:" & vbCrLf & "System.InvalidOperationException: outer", details)
        Assert.Contains(vbCrLf & "Exception Level 2:" & vbCrLf & "System.IO.IOException: inner", details)
        Assert.DoesNotContain("Exception Level 3", details)
        Assert.Equal("Something failed", form.MessageTextBox.Text)
    End Sub

    <Fact>
    Public Sub IgnoreAndQuitAnswerIgnoreAndCancel()
        Dim form As New UserExceptionForm("m", New Exception("e"))
        ' Showing the form first matters because PerformClick raises Click only on a button that
        ' can be selected, which requires it to be visible and enabled.
        form.Show()
        form.IgnoreButton.PerformClick()
        Assert.Equal(DialogResult.Ignore, form.DialogResult)
        form = New UserExceptionForm("m", New Exception("e"))
        form.Show()
        form.QuitButton.PerformClick()
        Assert.Equal(DialogResult.Cancel, form.DialogResult)
    End Sub

    <Fact>
    Public Sub EMailShowsOnlyWithAnAddress()
        Dim form As New UserExceptionForm("m", New Exception("e"))
        form.Show()
        Assert.False(form.EMailButton.Visible)
        ' The optional third argument supplies a contact address. Only then is the e-mail button
        ' visible once the form is shown; with two arguments it stays hidden.
        form = New UserExceptionForm("m", New Exception("e"), "support@example.com")
        form.Show()
        Assert.True(form.EMailButton.Visible)
    End Sub

End Class
