Imports BMG
Imports System.Globalization

''' <summary>
''' The recent files list and the project properties dialog.
''' </summary>
Public Class StartupTests

    <Fact>
    Public Sub RecentFilesSkipARepeatInOtherCaseAndKeepTheNewestFive()
        ' The returned collection is the live recent-files list. Clearing it resets the state
        ' AddToMRU works on, and the final assert reads it directly.
        Dim recent As Specialized.StringCollection = StartupModule.GetCurrentMRU()
        recent.Clear()
        For i As Integer = 1 To 5
            StartupModule.AddToMRU(New FileInfo("/tmp/project" & i & ".xml"))
        Next
        ' Adding project3 again in upper case counts as a repeat and is ignored, so the order
        ' stays. Then project6 pushes out the oldest entry, project1, leaving five with the newest
        ' last.
        StartupModule.AddToMRU(New FileInfo("/TMP/PROJECT3.XML"))
        StartupModule.AddToMRU(New FileInfo("/tmp/project6.xml"))

        Assert.Equal({"/tmp/project2.xml", "/tmp/project3.xml", "/tmp/project4.xml", "/tmp/project5.xml", "/tmp/project6.xml"}, recent.Cast(Of String)())
    End Sub

    <Fact>
    Public Sub PropertiesOkStoresTheChoicesAndCancelLeavesThemAlone()
        ' OK writes the dialog's choices into the ProjectProperties passed in: build location,
        ' folder and default culture.
        Dim chosen As New ProjectProperties
        Dim dialog As New ProjectPropertiesForm(chosen, Nothing)
        dialog.Show()
        dialog.SpecifiedRadio.Checked = True
        dialog.SpecifiedDirectory.Text = "/tmp/bmg-out"
        dialog.CultureCombo.SelectedItem = CultureInfo.GetCultureInfo("fr")
        dialog.OKButton.PerformClick()
        Assert.Equal(ProjectProperties.BuildLocations.SpecifiedDir, chosen.BuildLocation)
        Assert.Equal("/tmp/bmg-out", chosen.SpecifiedBuildDirectory.FullName)
        Assert.Equal("fr", chosen.DefaultLanguage.Name)

        dialog = New ProjectPropertiesForm(chosen, Nothing)
        dialog.Show()
        ' An empty folder text still closes with OK, but the previously stored folder stays in
        ' place.
        dialog.SpecifiedDirectory.Text = ""
        dialog.OKButton.PerformClick()
        Assert.Equal(DialogResult.OK, dialog.DialogResult)
        Assert.Equal("/tmp/bmg-out", chosen.SpecifiedBuildDirectory.FullName)

        Dim untouched As New ProjectProperties
        ' The folder object is kept so the test can check that Cancel leaves the very same
        ' instance, not just an equal path.
        Dim directory As DirectoryInfo = untouched.SpecifiedBuildDirectory
        dialog = New ProjectPropertiesForm(untouched, Nothing)
        dialog.Show()
        dialog.SpecifiedRadio.Checked = True
        dialog.SpecifiedDirectory.Text = "/tmp/elsewhere"
        dialog.CultureCombo.SelectedItem = CultureInfo.GetCultureInfo("de")
        dialog.CancelBtn.PerformClick()
        ' After Cancel, the defaults must remain: PackagesDir and English.
        Assert.Equal(ProjectProperties.BuildLocations.PackagesDir, untouched.BuildLocation)
        Assert.Same(directory, untouched.SpecifiedBuildDirectory)
        Assert.Equal("en", untouched.DefaultLanguage.Name)
    End Sub

End Class
