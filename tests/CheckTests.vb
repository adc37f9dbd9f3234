Imports BMG
Imports System.Globalization
Imports Microsoft.Bootstrapper.Manifests

''' <summary>
''' The six kinds of system check, added through UIChecks' toolbar.
''' </summary>
Public Class CheckTests

    ''' <summary>
    ''' xUnit makes a new instance of the class for each test, so every test gets its own folder and
    ''' its own freshly filled UIChecks from the constructor.
    ''' </summary>
    Private ReadOnly m_folder As DirectoryInfo = NewFolder()
    Private ReadOnly m_checks As New UIChecks

    ''' <summary>
    ''' The six toolbar buttons are clicked in a fixed order, so list index 0 is the file check, 1
    ''' registry, 2 registry file, 3 MSI product, 4 external and 5 GAC. Check(index) and the index
    ''' numbers in the required-field test rely on this order.
    ''' </summary>
    Public Sub New()
        Helpers.IsCommandLineBuild = True
        Dim host As New Form
        host.Controls.Add(m_checks)
        host.Show()
        For Each button As ToolStripButton In {m_checks.FileCheckButton, m_checks.RegistryCheckButton, m_checks.RegistryFileCheckButton,
                                               m_checks.MsiProductCheckButton, m_checks.ExternalCheckButton, m_checks.GACToolStripButton}
            button.PerformClick()
        Next
        With CType(Check(0), BMG.FileCheck)
            .PropertyTextbox.Text = "FileProp"
            .FileNameTextbox.Text = "a.dll"
            ' With the special-folder box cleared, the build must write PathTextbox as SearchPath
            ' and leave out SpecialFolder, as the build test's XPath requires.
            .SpecialFolderCheckbox.Checked = False
            .PathTextbox.Text = "C:\Tools"
            .SearchDepth.Value = 2
        End With
        With CType(Check(1), BMG.RegistryCheck)
            .PropertyTextbox.Text = "RegProp"
            .KeyTextbox.Text = "HKLM\Software\A"
            .ValueTextbox.Text = "Version"
        End With
        With CType(Check(2), BMG.RegistryFileCheck)
            .PropertyTextbox.Text = "RegFileProp"
            .KeyTextbox.Text = "HKLM\Software\B"
            .ValueTextbox.Text = "Path"
            .FileNameTextbox.Text = "b.dll"
            .SearchDepth.Value = 1
        End With
        With CType(Check(3), BMG.MsiProductCheck)
            .PropertyTextbox.Text = "MsiProp"
            .ProductCodeTextbox.Text = "{12345678-1234-1234-1234-123456789012}"
            .FeatureTextbox.Text = "Main"
        End With
        ' The external check needs a real file to point at. Its text "checker" is compared later
        ' to prove the build copied this file into the output.
        IO.File.WriteAllText(Path.Combine(m_folder.FullName, "check.exe"), "checker")
        With CType(Check(4), BMG.ExternalCheck)
            .PropertyTextbox.Text = "ExtProp"
            .FilePathTextbox.Text = Path.Combine(m_folder.FullName, "check.exe")
            .ArgumentsTextbox.Text = "-x"
        End With
        With CType(Check(5), GACCheck)
            .PropertyTextbox.Text = "GacProp"
            .AssemblyNameTextbox.Text = "My.Assembly"
            .PublicKeyTokenTextbox.Text = "0123456789abcdef"
            .VersionTextbox.Text = "1.0.0.0"
            .LanguageTextbox.Text = "neutral"
            .ProcessorArchitectureTextbox.Text = "msil"
        End With
    End Sub

    ''' <summary>
    ''' Each list item carries its check object in Tag. The caller casts it to the concrete check
    ''' type for that index.
    ''' </summary>
    Private Function Check(ByVal index As Integer) As Object
        Return m_checks.ChecksList.Items(index).Tag
    End Function

    <Fact>
    Public Sub EveryKindSavesAndLoadsIntoANewList()
        Dim saved As New XmlDocument
        saved.AppendChild(saved.CreateElement("root"))
        m_checks.SaveToFile(saved.DocumentElement)
        Dim loaded As New UIChecks
        ' SaveToFile adds a child named SaveFileElementName under the element it is given, and
        ' LoadFromFile reads that child back.
        loaded.LoadFromFile(saved.DocumentElement(UIChecks.SaveFileElementName))

        Assert.Equal({"FileProp", "RegProp", "RegFileProp", "MsiProp", "ExtProp", "GacProp"}, loaded.CheckProperties.Cast(Of String)())
        ' List text is "Kind - key field". The external check shows only the file name
        ' "check.exe", not the full path typed into FilePathTextbox.
        Assert.Equal({"FileCheck - a.dll", "RegistryCheck - HKLM\Software\A", "RegistryFileCheck - HKLM\Software\B",
                      "MsiProductCheck - {12345678-1234-1234-1234-123456789012}", "ExternalCheck - check.exe", "GACCheck - My.Assembly"},
                     loaded.ChecksList.Items.Cast(Of ListViewItem).Select(Function(item) item.Text))
        ' A list just loaded from a file must not count as having unsaved changes.
        Assert.False(loaded.IsDirty)
        Dim again As New XmlDocument
        again.AppendChild(again.CreateElement("root"))
        loaded.SaveToFile(again.DocumentElement)
        Assert.Equal(saved.OuterXml, again.OuterXml)
    End Sub

    <Fact>
    Public Sub EveryKindBuildsIntoProductXmlAndSetsItsProperty()
        Dim product As New BootstrapperProduct
        ' BuiltProperties is shared across instances, so it is cleared first. Otherwise properties
        ' from an earlier build could satisfy the GetMatchingProperty checks below.
        Helpers.BuiltProperties.Clear()
        m_checks.Build(product.primaryProduct, product)
        Dim output As New DirectoryInfo(Path.Combine(m_folder.FullName, "out"))
        product.Save(output)

        ' LoadManifest hands back, through the ByRef argument, the namespace manager that binds
        ' the prefix b used in every XPath below.
        Dim names As XmlNamespaceManager = Nothing
        Dim manifest As XmlDocument = LoadManifest(Path.Combine(output.FullName, "product.xml"), names)
        ' Each XPath pins every attribute the build should write. The GAC check comes out as an
        ' AssemblyCheck element, and the external check names its file by PackageFile name only.
        For Each expected As String In {"FileCheck[@Property='FileProp'][@FileName='a.dll'][@SearchPath='C:\Tools'][@SearchDepth='2'][not(@SpecialFolder)]",
                                         "RegistryCheck[@Property='RegProp'][@Key='HKLM\Software\A'][@Value='Version']",
                                         "RegistryFileCheck[@Property='RegFileProp'][@Key='HKLM\Software\B'][@Value='Path'][@FileName='b.dll'][@SearchDepth='1']",
                                         "MsiProductCheck[@Property='MsiProp'][@Product='{12345678-1234-1234-1234-123456789012}'][@Feature='Main']",
                                         "ExternalCheck[@Property='ExtProp'][@PackageFile='check.exe'][@Arguments='-x']",
                                         "AssemblyCheck[@Property='GacProp'][@Name='My.Assembly'][@PublicKeyToken='0123456789abcdef'][@Version='1.0.0.0'][@Language='neutral'][@ProcessorArchitecture='msil']"}
            Assert.NotNull(manifest.SelectSingleNode("/b:Product/b:InstallChecks/b:" & expected, names))
        Next
        ' Building the external check must also add its file to PackageFiles. Save then copies
        ' that file beside product.xml.
        Assert.NotNull(manifest.SelectSingleNode("/b:Product/b:PackageFiles/b:PackageFile[@Name='check.exe']", names))
        Assert.Equal("checker", IO.File.ReadAllText(Path.Combine(output.FullName, "check.exe")))
        ' Each check's result property must be registered, so that looking it up by name for
        ' culture "en" finds it.
        For Each name As String In {"FileProp", "RegProp", "RegFileProp", "MsiProp", "ExtProp", "GacProp"}
            Assert.Equal(name, Helpers.GetMatchingProperty(name, CultureInfo.GetCultureInfo("en")).Name)
        Next
    End Sub

    <Fact>
    Public Sub EmptyRequiredFieldFailsNamingItAndAddsNoCheck()
        Dim required As New List(Of Tuple(Of Integer, TextBox, String)) From {
            Tuple.Create(1, CType(Check(1), BMG.RegistryCheck).KeyTextbox, "Registry Key"),
            Tuple.Create(2, CType(Check(2), BMG.RegistryFileCheck).KeyTextbox, "Registry Key"),
            Tuple.Create(3, CType(Check(3), BMG.MsiProductCheck).ProductCodeTextbox, "Product Code"),
            Tuple.Create(4, CType(Check(4), BMG.ExternalCheck).FilePathTextbox, "File to run"),
            Tuple.Create(5, CType(Check(5), GACCheck).AssemblyNameTextbox, "Assembly Name"),
            Tuple.Create(5, CType(Check(5), GACCheck).PublicKeyTokenTextbox, "Public Key Token"),
            Tuple.Create(5, CType(Check(5), GACCheck).PropertyTextbox, "Property for Result")}
        For Each field As Tuple(Of Integer, TextBox, String) In required
            Dim text As String = field.Item2.Text
            field.Item2.Text = ""
            Dim product As New BootstrapperProduct
            ' A fresh product per field keeps checks added by one failed build from counting in
            ' the next.
            Dim failure As Exception = Assert.ThrowsAny(Of Exception)(Sub() m_checks.Build(product.primaryProduct, product))
            Assert.Contains(field.Item3 & " is Required", failure.Message)
            ' Build adds checks in list order and stops at the failing one. For example, a blank
            ' registry key at index 1 leaves only the file check, a count of 1.
            Assert.Equal(field.Item1, product.primaryProduct.InstallChecks.Count)
            ' The text is restored so that each pass blanks exactly one field.
            field.Item2.Text = text
        Next
    End Sub

End Class
