Imports Microsoft.Bootstrapper.Manifests
Imports System.Globalization
Imports System.Xml

''' <summary>
''' The root panel of a project: the product code and display name, with the package's own checks
''' and custom schedules. Its tree node is the top node, and install files read it from there.
''' </summary>
Public Class UIPackage

    Public Const SaveFileElementName As String = "UIPackage"
    Private Const ProductCodeAttribute As String = "ProductCode"
    Private Const ProductNameAttribute As String = "ProductName"

    Public m_myTreeNode As TreeNode
    Private m_Dirty As Boolean = False

    Public ReadOnly Property IsDirty() As Boolean
        Get
            Return m_Dirty Or UiChecks1.IsDirty Or UiSchedules1.IsDirty
        End Get
    End Property

    ''' <summary>
    ''' Schedules are built before the checks and install files, so install conditions can find
    ''' them by name. An empty display name falls back to the product code.
    ''' </summary>
    Public Sub Build(ByVal rootProduct As BootstrapperProduct, ByVal culture As CultureInfo)
        Dim productName As String

        If String.IsNullOrEmpty(ProductCodeTextbox.Text) Then
            Throw New Exception("Product Code is Required and cannot be empty.")
        End If

        rootProduct.primaryProduct.ProductCode = ProductCodeTextbox.Text
        UiSchedules1.Build(rootProduct)
        UiChecks1.Build(rootProduct.primaryProduct, rootProduct)

        If String.IsNullOrEmpty(ProductNameTextbox.Text) Then
            productName = ProductCodeTextbox.Text
        Else
            productName = ProductNameTextbox.Text
        End If
        rootProduct.GetPackage(culture).Name = Helpers.AddLocStringToProduct(productName, culture, rootProduct)
    End Sub

    Public Sub SaveToFile(ByVal nodeToAddTo As XmlElement)
        Dim root As XmlElement = nodeToAddTo.OwnerDocument.CreateElement(SaveFileElementName)

        root.SetAttribute(ProductCodeAttribute, ProductCodeTextbox.Text)
        root.SetAttribute(ProductNameAttribute, ProductNameTextbox.Text)
        UiChecks1.SaveToFile(root)
        UiSchedules1.SaveToFile(root)

        nodeToAddTo.AppendChild(root)
        m_Dirty = False
    End Sub

    Public Sub LoadFromFile(ByVal nodeToLoadFrom As XmlElement)
        ProductCodeTextbox.Text = nodeToLoadFrom.GetAttribute(ProductCodeAttribute)
        ProductNameTextbox.Text = nodeToLoadFrom.GetAttribute(ProductNameAttribute)

        If nodeToLoadFrom(UIChecks.SaveFileElementName) IsNot Nothing Then
            UiChecks1.LoadFromFile(nodeToLoadFrom(UIChecks.SaveFileElementName))
        End If
        If nodeToLoadFrom(UISchedules.SaveFileElementName) IsNot Nothing Then
            UiSchedules1.LoadFromFile(nodeToLoadFrom(UISchedules.SaveFileElementName))
        End If

        ' Setting the text boxes above marked the panel dirty.
        m_Dirty = False
    End Sub

    Private Sub ProductCodeTextbox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProductCodeTextbox.TextChanged
        m_Dirty = True
    End Sub

    Private Sub ProductNameTextbox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProductNameTextbox.TextChanged
        m_Dirty = True
    End Sub

End Class
