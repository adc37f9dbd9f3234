''' <summary>
''' Holds a list of install checks of six kinds and shows the selected check's editor in the right
''' panel of a split container. Each ListViewItem carries its check object in Tag, and the check
''' also receives that item when it is created. Every other member finds the checks by walking
''' ChecksList.Items and testing the type of each Tag. Adding a check, from a toolbar button or
''' during loading, appends an item, selects it and so displays its editor. Loading, saving,
''' building the bootstrapper manifest and collecting properties all run over the list in display
''' order, and a form-level flag together with each check's own flag reports unsaved changes.
''' </summary>
Public Class UIChecks

    ''' <summary>
    ''' Name of the XML element that SaveToFile puts all checks in; the element passed to
    ''' LoadFromFile is expected to be the one holding those check elements.
    ''' </summary>
    Public Const SaveFileElementName As String = "UIChecks"

    ''' <summary>
    ''' Tracks changes to the list itself only: it is set when a check is added or removed and
    ''' cleared by LoadFromFile and SaveToFile. Edits inside a check are reported by that check's
    ''' own IsDirty.
    ''' </summary>
    Private m_Dirty As Boolean = False


    ''' <summary>
    ''' Collects each check's CheckProperty in list order, skipping items whose Tag is none of the
    ''' six check types. For example, with a File Check above a GAC Check the result holds two
    ''' strings, the file one first.
    ''' </summary>
    Public ReadOnly Property CheckProperties() As Specialized.StringCollection
        Get
            Dim objReturn As New Specialized.StringCollection

            For Each objItem As ListViewItem In ChecksList.Items
                If TypeOf objItem.Tag Is FileCheck Then
                    objReturn.Add(CType(objItem.Tag, FileCheck).CheckProperty)
                ElseIf TypeOf objItem.Tag Is RegistryCheck Then
                    objReturn.Add(CType(objItem.Tag, RegistryCheck).CheckProperty)
                ElseIf TypeOf objItem.Tag Is RegistryFileCheck Then
                    objReturn.Add(CType(objItem.Tag, RegistryFileCheck).CheckProperty)
                ElseIf TypeOf objItem.Tag Is ExternalCheck Then
                    objReturn.Add(CType(objItem.Tag, ExternalCheck).CheckProperty)
                ElseIf TypeOf objItem.Tag Is MsiProductCheck Then
                    objReturn.Add(CType(objItem.Tag, MsiProductCheck).CheckProperty)
                ElseIf TypeOf objItem.Tag Is GACCheck Then
                    objReturn.Add(CType(objItem.Tag, GACCheck).CheckProperty)
                End If
            Next

            Return objReturn
        End Get
    End Property


    Public ReadOnly Property IsDirty() As Boolean
        Get
            ' A change to the list outranks everything else, so no check needs to be asked.
            If m_Dirty Then Return True

            ' Otherwise the form is dirty as soon as any one check reports an unsaved edit, and
            ' the loop stops at the first such check.
            For Each objItem As ListViewItem In ChecksList.Items
                If TypeOf objItem.Tag Is FileCheck Then
                    If CType(objItem.Tag, FileCheck).IsDirty Then
                        Return True
                    End If
                ElseIf TypeOf objItem.Tag Is RegistryCheck Then
                    If CType(objItem.Tag, RegistryCheck).IsDirty Then
                        Return True
                    End If
                ElseIf TypeOf objItem.Tag Is RegistryFileCheck Then
                    If CType(objItem.Tag, RegistryFileCheck).IsDirty Then
                        Return True
                    End If
                ElseIf TypeOf objItem.Tag Is GACCheck Then
                    If CType(objItem.Tag, GACCheck).IsDirty Then
                        Return True
                    End If
                ElseIf TypeOf objItem.Tag Is MsiProductCheck Then
                    If CType(objItem.Tag, MsiProductCheck).IsDirty Then
                        Return True
                    End If
                ElseIf TypeOf objItem.Tag Is ExternalCheck Then
                    If CType(objItem.Tag, ExternalCheck).IsDirty Then
                        Return True
                    End If
                End If
            Next

            ' Reached only when m_Dirty was false and no check was dirty, so this yields False.
            Return m_Dirty
        End Get
    End Property


#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#End Region

#Region "Construction"

    ''' <summary>
    ''' Asks each check, in list order, to add its own content to the manifest element, passing the
    ''' root product along. The order of items in the list therefore decides the order in which
    ''' their output is added.
    ''' </summary>
    Public Sub Build(ByVal nodeToAddTo As Microsoft.Bootstrapper.Manifests.Element, ByVal rootProduct As Microsoft.Bootstrapper.Manifests.BootstrapperProduct)
        For Each objListItem As ListViewItem In ChecksList.Items
            If TypeOf objListItem.Tag Is FileCheck Then
                CType(objListItem.Tag, FileCheck).Build(nodeToAddTo, rootProduct)
            ElseIf TypeOf objListItem.Tag Is RegistryCheck Then
                CType(objListItem.Tag, RegistryCheck).Build(nodeToAddTo, rootProduct)
            ElseIf TypeOf objListItem.Tag Is RegistryFileCheck Then
                CType(objListItem.Tag, RegistryFileCheck).Build(nodeToAddTo, rootProduct)
            ElseIf TypeOf objListItem.Tag Is ExternalCheck Then
                CType(objListItem.Tag, ExternalCheck).Build(nodeToAddTo, rootProduct)
            ElseIf TypeOf objListItem.Tag Is MsiProductCheck Then
                CType(objListItem.Tag, MsiProductCheck).Build(nodeToAddTo, rootProduct)
            ElseIf TypeOf objListItem.Tag Is GACCheck Then
                CType(objListItem.Tag, GACCheck).Build(nodeToAddTo, rootProduct)
            End If
        Next
    End Sub

#End Region

#Region " Saving/Loading "

    Public Sub LoadFromFile(ByVal nodeToLoadFrom As Xml.XmlElement)
        ' Existing items are not cleared, so loaded checks are appended after any already in the
        ' list. Each known child name creates a matching check through its Add function, and that
        ' check then reads its own settings from the node.
        For Each objNode As Xml.XmlNode In nodeToLoadFrom.ChildNodes
            Select Case objNode.Name
                Case "RegistryFileCheck"
                    AddRegistryFileCheck().LoadFromFile(CType(objNode, Xml.XmlElement))
                Case "RegistryCheck"
                    AddRegistryCheck().LoadFromFile(CType(objNode, Xml.XmlElement))
                Case "ExternalCheck"
                    AddExternalCheck().LoadFromFile(CType(objNode, Xml.XmlElement))
                Case "FileCheck"
                    AddFilecheck().LoadFromFile(CType(objNode, Xml.XmlElement))
                Case "MsiProductCheck"
                    AddMsiProductCheck().LoadFromFile(CType(objNode, Xml.XmlElement))
                Case "GACCheck"
                    AddGACCheck().LoadFromFile(CType(objNode, Xml.XmlElement))
                ' Unrecognised names are ignored, including non-element nodes such as comments or
                ' whitespace, so the cast to XmlElement is never reached for them.
                Case Else
                    'unknown
            End Select
        Next

        ' Every Add call above sets m_Dirty, so it is reset here to make a freshly loaded list
        ' count as unchanged.
        m_Dirty = False
    End Sub


    Public Sub SaveToFile(ByVal nodeToAddTo As Xml.XmlElement)
        Dim objThisNode As Xml.XmlElement
        ' The element must come from the target's own document, because XmlNode.AppendChild
        ' rejects nodes created by another document.
        objThisNode = nodeToAddTo.OwnerDocument.CreateElement(SaveFileElementName)

        ' Each check writes its own child element under the new element, in list order, which is
        ' the order LoadFromFile recreates them in.
        For Each objListItem As ListViewItem In ChecksList.Items
            If TypeOf objListItem.Tag Is FileCheck Then
                CType(objListItem.Tag, FileCheck).SaveToFile(objThisNode)
            ElseIf TypeOf objListItem.Tag Is RegistryCheck Then
                CType(objListItem.Tag, RegistryCheck).SaveToFile(objThisNode)
            ElseIf TypeOf objListItem.Tag Is RegistryFileCheck Then
                CType(objListItem.Tag, RegistryFileCheck).SaveToFile(objThisNode)
            ElseIf TypeOf objListItem.Tag Is ExternalCheck Then
                CType(objListItem.Tag, ExternalCheck).SaveToFile(objThisNode)
            ElseIf TypeOf objListItem.Tag Is MsiProductCheck Then
                CType(objListItem.Tag, MsiProductCheck).SaveToFile(objThisNode)
            ElseIf TypeOf objListItem.Tag Is GACCheck Then
                CType(objListItem.Tag, GACCheck).SaveToFile(objThisNode)
            End If
        Next

        ' Attached only after all checks have been written into it.
        nodeToAddTo.AppendChild(objThisNode)

        m_Dirty = False
    End Sub

#End Region

#Region " List "

    Private Sub ChecksList_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChecksList.SelectedIndexChanged
        ' When nothing is selected, the editor currently shown stays in place.
        If ChecksList.SelectedItems.Count > 0 Then
            ' Only the first selected item is shown. Its Tag must be a Control, or this cast
            ' throws.
            ShowControl(CType(ChecksList.SelectedItems(0).Tag, Control))
        End If
    End Sub

    ''' <summary>
    ''' Each toolbar button only calls the matching Add function, which adds, selects and displays a
    ''' new, empty check.
    ''' </summary>
    Private Sub ExternalCheck_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ExternalCheckButton.Click
        AddExternalCheck()
    End Sub

    Private Sub FileCheck_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles FileCheckButton.Click
        AddFilecheck()
    End Sub

    Private Sub MsiProductCheck_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MsiProductCheckButton.Click
        AddMsiProductCheck()
    End Sub

    Private Sub RegistryCheck_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RegistryCheckButton.Click
        AddRegistryCheck()
    End Sub

    Private Sub RegistryFileCheck_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RegistryFileCheckButton.Click
        AddRegistryFileCheck()
    End Sub

    Private Sub GACToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GACToolStripButton.Click
        AddGACCheck()
    End Sub

    Private Sub RemoveMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RemoveMenuItem.Click
        If ChecksList.SelectedItems.Count > 0 Then
            For Each item As ListViewItem In ChecksList.SelectedItems
                item.Remove()
            Next
            ' The editor shown belonged to a removed check.
            SplitContainer1.Panel2.Controls.Clear()
            ' Removed checks are no longer in the list, so their own dirty flags cannot report the
            ' removal; this form-level flag does instead.
            m_Dirty = True
        End If

    End Sub

#End Region

    ''' <summary>
    ''' Creates the check bound to its list item, stores it in the Tag, then adds and selects the
    ''' item. Clearing the selection first leaves the new item as the only selected one, so
    ''' SelectedIndexChanged shows its editor. The check is returned so that LoadFromFile can fill
    ''' it.
    ''' </summary>
    Private Function AddExternalCheck() As ExternalCheck
        Dim objItem As New ListViewItem

        objItem.Text = "External Check"
        objItem.ImageKey = "external.ico"

        objItem.Tag = New ExternalCheck(objItem)

        ChecksList.Items.Add(objItem)
        ChecksList.Focus()
        ChecksList.SelectedItems.Clear()
        objItem.Selected = True

        m_Dirty = True

        Return CType(objItem.Tag, ExternalCheck)
    End Function

    ''' <summary>
    ''' Same steps as AddExternalCheck, except that the check is built before the item's text and
    ''' icon are set.
    ''' </summary>
    Private Function AddFilecheck() As FileCheck
        Dim objItem As New ListViewItem
        Dim objCheck As New FileCheck(objItem)

        objItem.Text = "File Check"
        objItem.ImageKey = "file.ico"
        objItem.Tag = objCheck

        ChecksList.Items.Add(objItem)
        ChecksList.Focus()
        ChecksList.SelectedItems.Clear()
        objItem.Selected = True

        m_Dirty = True

        Return CType(objItem.Tag, FileCheck)
    End Function

    ''' <summary>
    ''' Apart from the check type, only the item's label and icon differ between the Add functions.
    ''' </summary>
    Private Function AddMsiProductCheck() As MsiProductCheck
        Dim objItem As New ListViewItem

        objItem.Text = "MSI Component Check"
        objItem.ImageKey = "setup.ico"
        objItem.Tag = New MsiProductCheck(objItem)

        ChecksList.Items.Add(objItem)
        ChecksList.Focus()
        ChecksList.SelectedItems.Clear()
        objItem.Selected = True

        m_Dirty = True

        Return CType(objItem.Tag, MsiProductCheck)
    End Function

    Private Function AddRegistryCheck() As RegistryCheck
        Dim objItem As New ListViewItem

        objItem.Text = "Registry Check"
        objItem.ImageKey = "registry.ico"
        objItem.Tag = New RegistryCheck(objItem)

        ChecksList.Items.Add(objItem)
        ChecksList.Focus()
        ChecksList.SelectedItems.Clear()
        objItem.Selected = True

        m_Dirty = True

        Return CType(objItem.Tag, RegistryCheck)
    End Function

    Private Function AddRegistryFileCheck() As RegistryFileCheck
        Dim objItem As New ListViewItem

        objItem.Text = "Registry/File Check"
        objItem.ImageKey = "registryfile.ico"
        objItem.Tag = New RegistryFileCheck(objItem)

        ChecksList.Items.Add(objItem)
        ChecksList.Focus()
        ChecksList.SelectedItems.Clear()
        objItem.Selected = True

        m_Dirty = True

        Return CType(objItem.Tag, RegistryFileCheck)
    End Function

    Private Function AddGACCheck() As GACCheck
        Dim objItem As New ListViewItem

        objItem.Text = "GAC Check"
        objItem.Tag = New GACCheck(objItem)
        objItem.ImageKey = "assembly.ico"

        ChecksList.Items.Add(objItem)
        ChecksList.Focus()
        ChecksList.SelectedItems.Clear()
        objItem.Selected = True

        m_Dirty = True

        Return CType(objItem.Tag, GACCheck)
    End Function

    Private Sub ShowControl(ByVal ctrl As Control)
        ' A Tag of Nothing leaves the panel untouched.
        If ctrl Is Nothing Then Return

        ' Controls.Clear only detaches the previous editor without disposing it, so that check
        ' keeps its values and can be shown again when it is reselected.
        SplitContainer1.Panel2.Controls.Clear()

        SplitContainer1.Panel2.Controls.Add(ctrl)

        'set the control to fill the right side
        ctrl.Dock = DockStyle.Fill
    End Sub

End Class
