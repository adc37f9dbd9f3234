Imports Microsoft.Bootstrapper.Manifests
Imports System.Xml

''' <summary>
''' Edits the product's custom schedules. Each grid row is a schedule name and the time it runs;
''' install conditions refer to these schedules by name.
''' </summary>
Public Class UISchedules

    Public Const SaveFileElementName As String = "UISchedules"
    Private Const SaveFileSchedule As String = "UISchedule"
    Private Const NameAttribute As String = "Name"
    Private Const WhenAttribute As String = "When"

    Private m_Dirty As Boolean = False

    Public ReadOnly Property IsDirty() As Boolean
        Get
            Return m_Dirty
        End Get
    End Property

    ''' <summary>
    ''' The names of the rows that have one. Install conditions may ask for this before the panel
    ''' is shown, so the columns are made first.
    ''' </summary>
    Public ReadOnly Property CustomSchedulesList() As Specialized.StringCollection
        Get
            Dim list As New Specialized.StringCollection
            LoadGridView()
            For Each row As DataGridViewRow In GridView1.Rows
                If row.IsNewRow Then Exit For
                If Not String.IsNullOrEmpty(CStr(row.Cells(NameAttribute).Value)) Then
                    list.Add(CStr(row.Cells(NameAttribute).Value))
                End If
            Next
            Return list
        End Get
    End Property

    ''' <summary>
    ''' Adds a Schedule to the primary product for each named row. An empty When means BuildList.
    ''' </summary>
    Public Sub Build(ByVal rootProduct As BootstrapperProduct)
        For Each row As DataGridViewRow In GridView1.Rows
            If row.IsNewRow Then Exit For

            Dim name As String = CStr(row.Cells(NameAttribute).Value)
            Dim whenText As String = CStr(row.Cells(WhenAttribute).Value)
            If Not String.IsNullOrEmpty(name) Then
                If String.IsNullOrEmpty(whenText) Then
                    whenText = Schedule.Times.BuildList.ToString()
                End If
                rootProduct.primaryProduct.Schedules.Add(New Schedule(name, [Enum].Parse(GetType(Schedule.Times), whenText)))
            End If
        Next
    End Sub

    Public Sub SaveToFile(ByVal nodeToAddTo As XmlElement)
        Dim root As XmlElement = nodeToAddTo.OwnerDocument.CreateElement(SaveFileElementName)

        For Each row As DataGridViewRow In GridView1.Rows
            If row.IsNewRow Then Exit For

            Dim element As XmlElement = root.OwnerDocument.CreateElement(SaveFileSchedule)
            element.SetAttribute(NameAttribute, CStr(row.Cells(NameAttribute).Value))
            element.SetAttribute(WhenAttribute, CStr(row.Cells(WhenAttribute).Value))
            root.AppendChild(element)
        Next

        nodeToAddTo.AppendChild(root)
        m_Dirty = False
    End Sub

    Public Sub LoadFromFile(ByVal nodeToLoadFrom As XmlElement)
        ' The columns must exist before rows are added, and the load may run before Load.
        LoadGridView()

        For Each ele As XmlElement In nodeToLoadFrom.SelectNodes(SaveFileSchedule)
            Dim row As DataGridViewRow = GridView1.Rows(GridView1.Rows.Add())
            row.Cells(NameAttribute).Value = ele.GetAttribute(NameAttribute)
            ' An empty When is left unset, since the combo only accepts its listed items.
            If Not String.IsNullOrEmpty(ele.GetAttribute(WhenAttribute)) Then
                row.Cells(WhenAttribute).Value = ele.GetAttribute(WhenAttribute)
            End If
        Next

        ' Setting the cells above marked the panel dirty.
        m_Dirty = False
    End Sub

    Private Sub UISchedules_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadGridView()
    End Sub

    Private Sub GridView1_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GridView1.CellValueChanged
        m_Dirty = True
    End Sub

    Private Sub GridView1_UserDeletedRow(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowEventArgs) Handles GridView1.UserDeletedRow
        m_Dirty = True
    End Sub

    Private Sub DeleteButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteButton.Click
        If GridView1.SelectedRows.Count = 1 AndAlso Not GridView1.SelectedRows(0).IsNewRow Then
            GridView1.Rows.Remove(GridView1.SelectedRows(0))
            m_Dirty = True
        End If
    End Sub

    Private Sub LoadGridView()
        ' Load, LoadFromFile and CustomSchedulesList all call this, so the columns are added once.
        If GridView1.ColumnCount > 0 Then Exit Sub

        Dim nameColumn As New DataGridViewTextBoxColumn
        Dim whenColumn As New DataGridViewComboBoxColumn

        nameColumn.HeaderText = NameAttribute
        nameColumn.Name = NameAttribute
        nameColumn.Width = 200

        whenColumn.Items.Add("BuildList")
        whenColumn.Items.Add("BeforePackage")
        whenColumn.Items.Add("AfterPackage")
        whenColumn.HeaderText = WhenAttribute
        whenColumn.Name = WhenAttribute

        GridView1.Columns.Add(nameColumn)
        GridView1.Columns.Add(whenColumn)
    End Sub

End Class
