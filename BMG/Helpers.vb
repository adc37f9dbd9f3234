Imports Microsoft.Bootstrapper.Manifests
Imports System.Globalization

''' <summary>
''' Shared state and helpers of one build, used by the panels and the checks.
''' </summary>
Public Class Helpers

    ''' <summary>
    ''' Set by the command-line build, so validation errors show no message box.
    ''' </summary>
    Public Shared IsCommandLineBuild As Boolean = False

    ''' <summary>
    ''' The properties that the checks built so far set; emptied at the start of each build.
    ''' </summary>
    Public Shared BuiltProperties As New List(Of valueProperty)

    Public Class valueProperty
        Public ReadOnly [Property] As Microsoft.Bootstrapper.Manifests.ValueProperty
        Public ReadOnly Culture As CultureInfo

        Public Sub New(ByVal prop As Microsoft.Bootstrapper.Manifests.ValueProperty, ByVal culture As CultureInfo)
            [Property] = prop
            Me.Culture = culture
        End Sub
    End Class

    ''' <summary>
    ''' The default culture of the project that holds the control. A panel that is not on screen
    ''' reaches its project through its tree node.
    ''' </summary>
    Public Shared Function GetCulture(ByVal ctl As Control) As CultureInfo
        Do Until ctl Is Nothing
            If TypeOf ctl Is MainForm Then
                Return DirectCast(ctl, MainForm).ProjectProperties.DefaultLanguage
            End If
            If ctl.Parent Is Nothing AndAlso TypeOf ctl Is UIInstallFile AndAlso DirectCast(ctl, UIInstallFile).m_myTreeNode IsNot Nothing Then
                ctl = DirectCast(ctl, UIInstallFile).m_myTreeNode.TreeView
            ElseIf ctl.Parent Is Nothing AndAlso TypeOf ctl Is UIPackage AndAlso DirectCast(ctl, UIPackage).m_myTreeNode IsNot Nothing Then
                ctl = DirectCast(ctl, UIPackage).m_myTreeNode.TreeView
            Else
                ctl = ctl.Parent
            End If
        Loop
        Return New ProjectProperties().DefaultLanguage
    End Function

    Public Shared Sub FillLanguageCombo(ByVal combo As ComboBox, ByVal selected As CultureInfo)
        combo.Items.Clear()
        For Each c As CultureInfo In CultureInfo.GetCultures(CultureTypes.NeutralCultures Or CultureTypes.SpecificCultures)
            If c.Name <> "" Then combo.Items.Add(c)
        Next
        combo.SelectedItem = selected
    End Sub

    ''' <summary>
    ''' Adds the text to the strings of the culture's package.xml and returns the string that names
    ''' it. The same text in the same culture is added once.
    ''' </summary>
    Public Shared Function AddLocStringToProduct(ByVal text As String, ByVal culture As CultureInfo, ByVal product As BootstrapperProduct) As LocString
        Dim strings As List(Of LocString) = product.GetPackage(culture).Strings
        For Each s As LocString In strings
            If s.Value = text Then Return s
        Next
        Dim added As New LocString("String" & (strings.Count + 1).ToString(), text)
        strings.Add(added)
        Return added
    End Function

    Public Shared Function GetMatchingProperty(ByVal name As String, ByVal culture As CultureInfo) As Microsoft.Bootstrapper.Manifests.ValueProperty
        For Each p As valueProperty In BuiltProperties
            If p.Property.Name = name AndAlso p.Culture.Equals(culture) Then Return p.Property
        Next
        Throw New Exception("The property '" & name & "' is not set by any system check.")
    End Function

End Class
