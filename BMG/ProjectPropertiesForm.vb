' Edits a project's build location, build directory and default language in a dialog. The
' constructor fills the radio buttons, directory box and culture combo from the given
' ProjectProperties and keeps it; OK writes the controls back into it, while Cancel drops it. Load
' shows the bootstrapper packages path, and both radio handlers keep the directory box editable
' only while the specified-directory option is checked.
Imports System.IO

Public Class ProjectPropertiesForm
    Private m_ProjectProperties As ProjectProperties

    Public Sub New(ByVal currentProperties As ProjectProperties, ByVal pathToProjectFile As FileInfo)
        ' Runs the designer constructor first so the controls exist before they are filled;
        ' setting a radio's Checked here raises its CheckedChanged handler, so the box's enabled
        ' state already matches.
        Me.New()

        If currentProperties.BuildLocation = ProjectProperties.BuildLocations.PackagesDir Then
            PackagesRadio.Checked = True
        Else
            SpecifiedRadio.Checked = True
        End If
        ' SpecifiedBuildDirectory must not be Nothing here, since FullName is read
        ' unconditionally.
        SpecifiedDirectory.Text = currentProperties.SpecifiedBuildDirectory.FullName

        m_ProjectProperties = currentProperties

        Helpers.FillLanguageCombo(CultureCombo, currentProperties.DefaultLanguage)
    End Sub

    Private Sub BrowseButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        BrowseButton.Click

        Dim fb As New FolderBrowserDialog
        ' With an empty box the browser starts at the displayed packages path, which may be the
        ' not-found message set on load.
        If String.IsNullOrEmpty(SpecifiedDirectory.Text) Then
            fb.SelectedPath = PackagesDirectory.Text
        Else
            fb.SelectedPath = SpecifiedDirectory.Text
        End If
        If fb.ShowDialog = DialogResult.OK Then
            SpecifiedDirectory.Text = fb.SelectedPath
        End If
        fb.Dispose()
    End Sub

    Private Sub CancelButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelBtn.Click
        If Not m_ProjectProperties Is Nothing Then
            m_ProjectProperties = Nothing
        End If
        ' Setting DialogResult closes a form shown with ShowDialog.
        DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click

        If PackagesRadio.Checked Then
            m_ProjectProperties.BuildLocation = ProjectProperties.BuildLocations.PackagesDir
        Else
            m_ProjectProperties.BuildLocation = ProjectProperties.BuildLocations.SpecifiedDir
        End If
        ' The typed directory is stored even when the packages folder is chosen, so it is kept for
        ' later. An empty box keeps the directory stored before.
        If Not String.IsNullOrEmpty(SpecifiedDirectory.Text) Then
            m_ProjectProperties.SpecifiedBuildDirectory = New DirectoryInfo(SpecifiedDirectory.Text)
        End If
        DialogResult = Windows.Forms.DialogResult.OK
        ' With no culture selected, SelectedItem is Nothing and DefaultLanguage becomes Nothing.
        m_ProjectProperties.DefaultLanguage = CType(CultureCombo.SelectedItem, Globalization.CultureInfo)
    End Sub

    Private Sub PackagesRadio_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        PackagesRadio.CheckedChanged

        SetEnableds()

    End Sub

    Private Sub ProjectPropertiesForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try
            PackagesDirectory.Text = Microsoft.Bootstrapper.Paths.Packages.FullName
        Catch ex As Exception
            PackagesDirectory.Text = "Packages Directory NOT FOUND"
        End Try


    End Sub

    Private Sub SpecifiedRadio_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        SpecifiedRadio.CheckedChanged

        SetEnableds()

    End Sub

    Private Sub SetEnableds()

        SpecifiedDirectory.Enabled = SpecifiedRadio.Checked

    End Sub

End Class
