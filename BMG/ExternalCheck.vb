Imports Microsoft.Bootstrapper.Manifests
Imports System.Xml

Public Class ExternalCheck

    Public Const SaveFileElementName As String = "ExternalCheck"

    Const PropertyAttribute As String = "Property"
    Const FilePathAttribute As String = "FilePath"
    Const ArgumentsAttribute As String = "Arguments"

    Public m_mylistViewItem As ListViewItem
    Private m_Dirty As Boolean = False

    ''' <summary>
    ''' Pairs each message with its control so Build can focus the field at fault.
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
    ''' Build and SetListViewItemText need the owner item, which only this constructor sets.
    ''' </summary>
    Sub New(ByVal ownerListViewItem As ListViewItem)
        MyClass.New()
        m_mylistViewItem = ownerListViewItem
        FilePathTextbox.Select()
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

    'Writes an ExternalCheck to the manifest.
    Public Sub Build(ByVal nodeToAddTo As Element, ByVal rootProduct As BootstrapperProduct)

        Dim Errors As List(Of ValidationResult)
        Errors = ValidateUserValues()

        If Errors.Count > 0 Then
            If Not Helpers.IsCommandLineBuild Then
                MessageBox.Show("There has been a validation error: " & vbCrLf & vbCrLf & Errors(0).ErrorMessage)
                Errors(0).controlInError.Focus()
            End If
            Throw New Exception("There has been a validation error: " & vbCrLf & vbCrLf & Errors(0).ErrorMessage)
        End If

        Dim myProperty As New ValueProperty(PropertyTextbox.Text)
        Dim myFile As New PackageFile(FilePathTextbox.Text)
        Dim myCheck As New Microsoft.Bootstrapper.Manifests.ExternalCheck(myProperty, myFile, ArgumentsTextbox.Text)

        ' The program must ship with the package, so it is listed with the product's package files,
        ' which the build copies.
        rootProduct.primaryProduct.PackageFiles.Add(myFile)

        If TypeOf nodeToAddTo Is Product Then
            DirectCast(nodeToAddTo, Product).InstallChecks.Add(myCheck)
        Else
            DirectCast(nodeToAddTo, Package).InstallChecks.Add(myCheck)
        End If

        ' Walks up from the owning ListView to the hosting UIChecks, whose culture the property gets.
        Dim ctl As Control = m_mylistViewItem.ListView
        Do Until TypeOf ctl Is UIChecks Or ctl Is Nothing
            ctl = ctl.Parent
        Loop

        If ctl Is Nothing Then
            Throw New Exception("ExternalCheck not hosted in a Package or InstallFile. Contact developer for assistance.")
        End If
        Helpers.BuiltProperties.Add(New Helpers.valueProperty(myProperty, Helpers.GetCulture(ctl)))

    End Sub

    'Fills the fields from the element SaveToFile wrote; a missing attribute loads as empty.
    Public Sub LoadFromFile(ByVal nodeToLoadFrom As XmlElement)
        PropertyTextbox.Text = nodeToLoadFrom.GetAttribute(PropertyAttribute)
        FilePathTextbox.Text = nodeToLoadFrom.GetAttribute(FilePathAttribute)
        ArgumentsTextbox.Text = nodeToLoadFrom.GetAttribute(ArgumentsAttribute)

        ' Setting the fields above marks the control dirty, so this reset must stay last.
        m_Dirty = False
    End Sub

    'Appends this check's element, one attribute per field, to nodeToAddTo.
    Public Sub SaveToFile(ByVal nodeToAddTo As XmlElement)
        Dim domElement As XmlElement
        domElement = nodeToAddTo.OwnerDocument.CreateElement(SaveFileElementName)

        domElement.SetAttribute(PropertyAttribute, PropertyTextbox.Text)
        domElement.SetAttribute(FilePathAttribute, FilePathTextbox.Text)
        domElement.SetAttribute(ArgumentsAttribute, ArgumentsTextbox.Text)

        nodeToAddTo.AppendChild(domElement)

        m_Dirty = False
    End Sub

    Private Sub BrowseButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BrowseButton.Click
        OpenFileDialog1.Filter = "Programs (*.exe)|*.exe|All Files (*.*)|*.*"
        If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' The full path is kept: the build copies the file from there.
            FilePathTextbox.Text = OpenFileDialog1.FileName
            m_Dirty = True
        End If
    End Sub

    Private Sub FilePathTextbox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FilePathTextbox.TextChanged
        SetListViewItemText()
        m_Dirty = True
    End Sub

    Private Sub Field_Changed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PropertyTextbox.TextChanged, ArgumentsTextbox.TextChanged
        m_Dirty = True
    End Sub

    Private Sub SetListViewItemText()
        m_mylistViewItem.Text = "ExternalCheck - " & System.IO.Path.GetFileName(FilePathTextbox.Text)
    End Sub

    Private Function ValidateUserValues() As List(Of ValidationResult)
        ValidateUserValues = New List(Of ValidationResult)

        ' Install conditions refer to the check by its property, so it is required here.
        If String.IsNullOrEmpty(PropertyTextbox.Text) Then
            ValidateUserValues.Add(New ValidationResult(PropertyTextbox, "Property for Result is Required and cannot be empty."))
        End If

        If String.IsNullOrEmpty(FilePathTextbox.Text) Then
            ValidateUserValues.Add(New ValidationResult(FilePathTextbox, "File to run is Required and cannot be empty."))
        End If
    End Function
End Class
