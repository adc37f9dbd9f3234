' Edits one file-existence install check: a property name, a file name, a search path or special
' folder, and a search depth. SaveToFile and LoadFromFile move these fields to and from a
' FileCheck XML element. Build validates the fields and turns them into a Manifests.FileCheck,
' which it adds to a Product or Package. The owning ListViewItem is shared state: its caption
' follows the file name, and the UIChecks ancestor of its ListView supplies the culture that Build
' records. Edit handlers set a dirty flag, and loading or saving clears it.
Imports Microsoft.Bootstrapper.Manifests
Imports System.IO
Imports System.Xml

Public Class FileCheck

    ''' <summary>
    ''' Name of the element that SaveToFile creates under the node it is given.
    ''' </summary>
    Public Const SaveFileElementName As String = "FileCheck"

    Const PropertyAttribute As String = "Property"
    Const FileNameAttribute As String = "FileName"
    Const SearchDepthAttribute As String = "Depth"
    ''' <summary>
    ''' In the older layout, SearchIn is "Path" or the value of SpecialFolderAttribute, and
    ''' SearchPath then holds either the path or the folder name.
    ''' </summary>
    Const SearchInAttribute As String = "SearchIn"
    Const SearchPathAttribute As String = "SearchPath"
    Const StartInSpecialFolderAttribute As String = "StartInSpecialFolder"
    Const SpecialFolderAttribute As String = "SpecialFolder"

    Public m_mylistViewItem As ListViewItem
    ''' <summary>
    ''' Set by the edit handlers and cleared at the end of LoadFromFile and SaveToFile.
    ''' </summary>
    Private m_Dirty As Boolean = False

    ''' <summary>
    ''' Pairs a message with the control to focus, so Build can report the first failure and move
    ''' the cursor to it.
    ''' </summary>
    Private Class ValidationResult
        Public controlInError As Control
        Public ErrorMessage As String

        Public Sub New(ByVal badControl As Control, ByVal message As String)
            controlInError = badControl
            ErrorMessage = message
        End Sub
    End Class

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' The item passed here is what SetListViewItemText, Build and LoadFromFile dereference.
    ''' </summary>
    Sub New(ByVal ownerListViewItem As ListViewItem)
        MyClass.New()
        m_mylistViewItem = ownerListViewItem
        FileNameTextbox.Select()
    End Sub

    'Exposes the PropertyTextbox.Text field for outside use.
    Public ReadOnly Property CheckProperty() As String
        Get
            Return PropertyTextbox.Text
        End Get
    End Property

    Public ReadOnly Property IsDirty() As Boolean
        Get
            Return m_Dirty
        End Get
    End Property

    'This function is used whenever bootstrapper needs to write a new 
    'fileCheck to the manifest.
    Public Sub Build(ByVal nodeToAddTo As Element, ByVal rootProduct As BootstrapperProduct)

        Dim Errors As List(Of ValidationResult)
        Errors = ValidateUserValues()

        ' Only the first error is reported. The exception is thrown in both GUI and command-line
        ' builds, so nothing is added to the manifest when validation fails.
        If Errors.Count > 0 Then
            If Helpers.IsCommandLineBuild Then
                'command-line, do not show message box.
            Else
                MessageBox.Show("There has been a validation error: " & vbCrLf & vbCrLf & Errors(0).ErrorMessage)
                Errors(0).controlInError.Focus()
            End If
            Throw New Exception("There has been a validation error: " & vbCrLf & vbCrLf & Errors(0).ErrorMessage)
        End If


        Dim myProperty As New ValueProperty(PropertyTextbox.Text)
        Dim myFileCheck As New Microsoft.Bootstrapper.Manifests.FileCheck(myProperty, FileNameTextbox.Text, PathTextbox.Text)

        ' PathTextbox.Text is passed to the constructor either way. The special folder is set only
        ' when the box is ticked.
        If SpecialFolderCheckbox.Checked Then
            myFileCheck.SpecialFolder = SpecialFolderCombo.Text
        End If

        myFileCheck.SearchDepth = Convert.ToInt32(SearchDepth.Value)


        ' Any node that is not a Product is cast to Package. A node of another type makes
        ' DirectCast throw.
        If TypeOf nodeToAddTo Is Product Then
            DirectCast(nodeToAddTo, Product).InstallChecks.Add(myFileCheck)
        Else
            DirectCast(nodeToAddTo, Package).InstallChecks.Add(myFileCheck)
        End If

        Dim ctl As Control = m_mylistViewItem.ListView

        ' Climbs the parent chain from the item's ListView until it reaches a UIChecks, whose
        ' culture tags the built property. If no UIChecks is found, ctl becomes Nothing and the
        ' loop ends.
        Do Until TypeOf ctl Is UIChecks Or ctl Is Nothing
            ctl = ctl.Parent
        Loop

        If Not ctl Is Nothing Then

            Helpers.BuiltProperties.Add(New Helpers.valueProperty(myProperty, Helpers.GetCulture(ctl)))

        Else
            Throw New Exception("FileCheck not hosted in a Package or InstallFile. Contect developer for assistance.")
        End If

    End Sub
    'This function is used whenever bootstrapper needs to load up a filecheck 
    'and populate the fields in the bootstrapper with the data from the file.
    Public Sub LoadFromFile(ByVal nodeToLoadFrom As XmlElement)

        FileNameTextbox.Text = nodeToLoadFrom.Attributes(FileNameAttribute).Value
        PropertyTextbox.Text = nodeToLoadFrom.Attributes(PropertyAttribute).Value

        ' A missing Depth attribute loads as 0. A value CInt cannot convert throws.
        If nodeToLoadFrom.Attributes(SearchDepthAttribute) IsNot Nothing Then
            SearchDepth.Value = CInt(nodeToLoadFrom.Attributes(SearchDepthAttribute).Value)
        Else
            SearchDepth.Value = 0
        End If

        'Because this change was retroactive to before it was in spec, we can see both.
        If nodeToLoadFrom.Attributes(SearchInAttribute) IsNot Nothing Then
            ' Older layout. A SearchIn value other than these two cases leaves the checkbox and
            ' the text fields unchanged.
            Select Case nodeToLoadFrom.Attributes(SearchInAttribute).Value
                Case "Path"
                    SpecialFolderCheckbox.Checked = False
                    PathTextbox.Text = nodeToLoadFrom.Attributes(SearchPathAttribute).Value
                Case SpecialFolderAttribute
                    SpecialFolderCheckbox.Checked = True
                    SpecialFolderCombo.Text = nodeToLoadFrom.Attributes(SearchPathAttribute).Value
            End Select
        Else

            ' This is the layout SaveToFile writes. It writes StartInSpecialFolder ("True") only
            ' when the box is ticked, so a missing attribute means unticked.
            SpecialFolderCheckbox.Checked = nodeToLoadFrom.Attributes(StartInSpecialFolderAttribute) IsNot Nothing AndAlso CBool(nodeToLoadFrom.Attributes(StartInSpecialFolderAttribute).Value)

            ' The SpecialFolder attribute is read only when the checkbox ended up ticked.
            If SpecialFolderCheckbox.Checked Then
                SpecialFolderCombo.Text = nodeToLoadFrom.Attributes(SpecialFolderAttribute).Value
            End If

            If nodeToLoadFrom.Attributes(SearchPathAttribute) IsNot Nothing Then
                PathTextbox.Text = nodeToLoadFrom.Attributes(SearchPathAttribute).Value
            End If
        End If

        ' If either focus step fails, for example because the item has no ListView, focus falls
        ' back to the file name box.
        Try
            'Put the cursor at beginning of the text. Otherwise it starts at end, tripping validation when time to save:
            SpecialFolderCombo.SelectionStart = 1
            SpecialFolderCombo.SelectionLength = 0
            SpecialFolderCombo.SelectedText = ""

            m_mylistViewItem.ListView.Select()
        Catch ex As Exception
            FileNameTextbox.Select()
        End Try

        ' Assigning the fields above raises the TextChanged handlers, which set the flag.
        ' Resetting it here marks a freshly loaded check as clean.
        m_Dirty = False

    End Sub
    'This function is used whenever Bootstrapper needs to save its settings to disk.
    Public Sub SaveToFile(ByVal nodeToAddTo As XmlElement)
        Dim domElement As XmlElement
        Dim attr As XmlAttribute
        ' Example: ticked, folder "ProgramFilesFolder", empty path, which yields Property,
        ' FileName, Depth, StartInSpecialFolder="True" and SpecialFolder, with no SearchPath.
        ' LoadFromFile's second branch reads this layout back.
        domElement = nodeToAddTo.OwnerDocument.CreateElement(SaveFileElementName)


        'Add property
        attr = nodeToAddTo.OwnerDocument.CreateAttribute(PropertyAttribute)
        attr.Value = PropertyTextbox.Text
        domElement.Attributes.Append(attr)

        'Add FileName
        attr = nodeToAddTo.OwnerDocument.CreateAttribute(FileNameAttribute)
        attr.Value = FileNameTextbox.Text
        domElement.Attributes.Append(attr)

        'Add SearchDepth
        attr = nodeToAddTo.OwnerDocument.CreateAttribute(SearchDepthAttribute)
        attr.Value = SearchDepth.Value.ToString
        domElement.Attributes.Append(attr)

        'Is special folder checked?
        If SpecialFolderCheckbox.Checked Then
            attr = nodeToAddTo.OwnerDocument.CreateAttribute(StartInSpecialFolderAttribute)
            attr.Value = Boolean.TrueString
            domElement.Attributes.Append(attr)

            attr = nodeToAddTo.OwnerDocument.CreateAttribute(SpecialFolderAttribute)
            attr.Value = SpecialFolderCombo.Text
            domElement.Attributes.Append(attr)
        End If

        'Add SearchPath
        If Not String.IsNullOrEmpty(PathTextbox.Text) Then
            attr = nodeToAddTo.OwnerDocument.CreateAttribute(SearchPathAttribute)
            attr.Value = PathTextbox.Text
            domElement.Attributes.Append(attr)
        End If

        'Attach new node as appropriate.
        nodeToAddTo.AppendChild(domElement)

        m_Dirty = False

    End Sub
    Private Sub BrowseFilenameButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BrowseFilenameButton.Click
        OpenFileDialog1.Filter = "All Files (*.*)|*.*"
        If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' Only the file name is kept. The directory the user browsed to is discarded.
            FileNameTextbox.Text = System.IO.Path.GetFileName(OpenFileDialog1.FileName)
            m_Dirty = True
        End If
    End Sub

    Private Sub FileNameTextbox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FileNameTextbox.TextChanged
        ' Keeps the list caption in step with the file name on every keystroke, including during
        ' LoadFromFile.
        SetListViewItemText()
        m_Dirty = True
    End Sub

    Private Sub PropertyTextbox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PropertyTextbox.TextChanged
        m_Dirty = True
    End Sub

    Private Sub PathTextbox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PathTextbox.TextChanged
        m_Dirty = True
    End Sub

    Private Sub SpecialFolderCombo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SpecialFolderCombo.SelectedIndexChanged
        m_Dirty = True
    End Sub

    Private Sub SearchDepthTextbox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        m_Dirty = True
    End Sub

    Private Sub SpecialFolderCheckbox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SpecialFolderCheckbox.CheckedChanged
        ' The combo is editable only while the box is ticked.
        SpecialFolderCombo.Enabled = SpecialFolderCheckbox.Checked
        m_Dirty = True
    End Sub

    Private Sub FileCheck_Layout(ByVal sender As Object, ByVal e As System.Windows.Forms.LayoutEventArgs) Handles Me.Layout
        ' Runs on every layout pass. It enables the combo, sets its text to "ProgramFilesFolder"
        ' and focuses the property box, regardless of the checkbox state or of any loaded value.
        SpecialFolderCombo.Enabled = True
        SpecialFolderCombo.SelectionStart = 0
        SpecialFolderCombo.SelectionLength = 0
        SpecialFolderCombo.SelectedText = ""

        SpecialFolderCombo.Text = "ProgramFilesFolder"
        PropertyTextbox.Focus()
        Application.DoEvents()
    End Sub

    Private Sub SetListViewItemText()
        ' Example: a file name of "setup.exe" gives the caption "FileCheck - setup.exe".
        m_mylistViewItem.Text = "FileCheck - " & FileNameTextbox.Text
    End Sub

    Private Function ValidateUserValues() As List(Of ValidationResult)
        ValidateUserValues = New List(Of ValidationResult)
        Dim r As ValidationResult
        ' The path rule is checked first, so when both rules fail, Errors(0) in Build is the path
        ' message. A ticked special folder satisfies this rule even with an empty combo.
        If String.IsNullOrEmpty(PathTextbox.Text) AndAlso Not SpecialFolderCheckbox.Checked Then
            r = New ValidationResult(PathTextbox, "Either the Search Path or Special Folder are Required and cannot be empty.")
            ValidateUserValues.Add(r)
        End If

        If String.IsNullOrEmpty(FileNameTextbox.Text) Then
            r = New ValidationResult(FileNameTextbox, "File Name is Required and cannot be empty.")
            ValidateUserValues.Add(r)
        End If
    End Function
End Class
