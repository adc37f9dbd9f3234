' Edits a grid of install conditions, where each row is a FailIf or ByPassIf check with a
' property, comparison, value, message and schedule. It moves those rows between three forms: the
' saved XML file (LoadFromFile and SaveToFile), the on-screen grid, and manifest InstallCondition
' objects added to a Command (Build). LoadGridView must build the columns and attach the
' cell-change handler before any rows exist; it runs from Load or from LoadFromFile and does
' nothing on the second call. HandleCellChangedEvent shows placeholder text in Message and Value
' cells that don't apply and parks the user's own text in each cell's Tag, which load, save and
' the move buttons carry along. The owner install file and package are found lazily through the
' parent control chain and the tree, and they feed the property and schedule drop-downs.
Imports Microsoft.Bootstrapper
Imports Microsoft.Bootstrapper.Manifests
Imports Microsoft.Bootstrapper.Manifests.BuiltInProperties
Imports System.Globalization
Imports System.Xml

Public Class UIInstallConditions
    'Represents the <InstallConditions> node in the DataFile
    Public Const SaveFileElementName As String = "UIInstallConditions"

    ''' <summary>
    ''' Element name for each row's entry inside the UIInstallConditions element of the save file.
    ''' </summary>
    Private Const SaveFileCondition As String = "UIInstallCondition"
    ''' <summary>
    ''' Each of these names is both an XML attribute name in the save file and the Name of the
    ''' matching grid column, and cells are looked up by it, so renaming one changes both the file
    ''' format and the column key.
    ''' </summary>
    Private Const TypeAttribute As String = "Type"
    Private Const PropertyAttribute As String = "Property"
    Private Const OperatorAttribute As String = "Operator"
    Private Const ValueAttribute As String = "Value"
    Private Const MessageAttribute As String = "Message"
    Private Const ScheduleAttribute As String = "Schedule"

    ''' <summary>
    ''' Placeholder in the Schedule drop-down meaning no schedule; SaveToFile never writes it and
    ''' Build ignores it, the same as an empty cell.
    ''' </summary>
    Private Const defaultScheduleString As String = "(Default)"
    ''' <summary>
    ''' Shown in the Message cell of any row whose Type isn't FailIf, while the real text waits in
    ''' the cell's Tag.
    ''' </summary>
    Private Const naMessage As String = "N/A - Only Valid for FailIf"
    ''' <summary>
    ''' Shown in the Value cell when the chosen comparison contains "Exist", while the typed value
    ''' waits in the cell's Tag.
    ''' </summary>
    Private Const naMessageForValueExists As String = "N/A for ValueExists and ValueNotExists"
    ''' <summary>
    ''' Build uses this text for a FailIf row whose Message cell is empty.
    ''' </summary>
    Private Const defaultFailIfMessage As String = "An unexpected error occurred. The product was unable to install."

    ''' <summary>
    ''' Both owners are cached after the first successful lookup; the setters let a caller supply
    ''' them directly.
    ''' </summary>
    Private m_OwnerInstallFile As UIInstallFile
    Private m_OwnerPackage As UIPackage
    ''' <summary>
    ''' Set by cell edits, added, deleted and pasted rows; cleared only by LoadFromFile and
    ''' SaveToFile.
    ''' </summary>
    Private m_Dirty As Boolean = False
    ''' <summary>
    ''' The same prefix is given to CopyFromGrid, PasteToGrid and EnablePasteContextMenu, so copy
    ''' and paste in this control agree on it.
    ''' </summary>
    Const ClipboardPrefix As String = "InstallConditions:"

    Public ReadOnly Property isDirty() As Boolean
        Get
            Return m_Dirty
        End Get
    End Property

    Friend Property OwnerInstallFile() As UIInstallFile
        Get
            ' No result is cached when no UIInstallFile is found, so the walk runs again on the
            ' next read.
            If m_OwnerInstallFile Is Nothing Then
                Dim ctrl As Control = Me
                'Move up the chain till we find the INstallFile Root Node
                Do While Not TypeOf ctrl Is UIInstallFile AndAlso ctrl.Parent IsNot Nothing
                    ctrl = ctrl.Parent
                Loop
                If TypeOf ctrl Is UIInstallFile Then
                    m_OwnerInstallFile = DirectCast(ctrl, UIInstallFile)
                Else
                    m_OwnerInstallFile = Nothing
                End If
            End If
            Return m_OwnerInstallFile
        End Get
        Set(ByVal value As UIInstallFile)
            m_OwnerInstallFile = value
        End Set
    End Property

    ''' <summary>
    ''' The package is the Tag of the tree's first root node. If there is no owner install file,
    ''' reading m_myTreeNode raises NullReferenceException, and PopulateScheduleCombo catches that.
    ''' </summary>
    Friend Property OwnerPackage() As UIPackage
        Get
            If m_OwnerPackage Is Nothing Then
                Dim tr As TreeNode = OwnerInstallFile.m_myTreeNode.TreeView.Nodes(0)
                ' A Nothing Tag leaves the cache empty, so the tree is read again next time.
                m_OwnerPackage = DirectCast(tr.Tag, UIPackage)
            End If
            Return m_OwnerPackage
        End Get
        Set(ByVal value As UIPackage)
            m_OwnerPackage = value
        End Set
    End Property

    'Goes through the grid to create the InstallConditions for the configuration file
    Public Sub Build(ByVal nodeToAddTo As Manifests.Element, ByVal cultureForStrings As CultureInfo, ByVal rootProduct As BootstrapperProduct)

        ' Rows are turned into conditions in grid order, which is the order they are added to the
        ' command.
        For Each row As DataGridViewRow In GridView1.Rows
            ' The uncommitted new row is the grid's last row, so leaving here ends the loop once
            ' the real rows are done.
            If row.IsNewRow Then Exit For

            Dim propertyName As String = CStr(row.Cells.Item(PropertyAttribute).Value)
            Dim comparison As InstallCondition.Comparisons = InstallCondition.ShortComparisonsStringToEnum(CStr(row.Cells.Item(OperatorAttribute).Value), False)

            Dim Prop As ValueProperty
            Dim SystemCheckProperty As SystemChecks

            ' A system check leaves Prop as Nothing, and that is what later picks the SystemChecks
            ' constructors of ByPassIf and FailIf.
            If Manifests.BuiltInProperties.IsSystemCheck(propertyName) Then
                Prop = Nothing
                SystemCheckProperty = Manifests.BuiltInProperties.SystemChecksStringToEnum(propertyName)
            Else
                ' The property is matched in the culture from GetCulture(Me), not in
                ' cultureForStrings, which only affects the message text.
                Prop = GetMatchingProperty(propertyName, GetCulture(Me))
            End If

            Dim newChild As InstallCondition
            ' Only the two exact Type strings offered by the Type column are accepted.
            Select Case CStr(row.Cells.Item(TypeAttribute).Value)
                Case "ByPassIf"
                    If Prop Is Nothing Then
                        newChild = New ByPassIf(SystemCheckProperty, comparison, CStr(row.Cells.Item(ValueAttribute).Value))
                    Else
                        newChild = New ByPassIf(Prop, comparison, CStr(row.Cells.Item(ValueAttribute).Value))
                    End If
                Case "FailIf"
                    Dim message As LocString
                    ' The Message cell is read only for FailIf rows, so the placeholder that
                    ' ByPassIf rows show never reaches the manifest.
                    If String.IsNullOrEmpty(CStr(row.Cells.Item(MessageAttribute).Value)) Then
                        ' The text goes through AddLocStringToProduct with the given culture and
                        ' product, and the LocString it returns becomes the condition's message.
                        message = AddLocStringToProduct(defaultFailIfMessage, cultureForStrings, rootProduct)
                    Else
                        message = AddLocStringToProduct(CStr(row.Cells.Item(MessageAttribute).Value), cultureForStrings, rootProduct)
                    End If
                    If Prop Is Nothing Then
                        newChild = New FailIf(SystemCheckProperty, comparison, CStr(row.Cells.Item(ValueAttribute).Value), message)
                    Else
                        newChild = New FailIf(Prop, comparison, CStr(row.Cells.Item(ValueAttribute).Value), message)
                    End If
                Case Else
                    Debug.Assert(False, "Invalid TypeAttribute Value")
                    ' Any other Type, including an empty cell, stops the whole build at this row.
                    Throw New Exception("An install condition's Type must be FailIf or ByPassIf: " & CStr(row.Cells.Item(TypeAttribute).Value))
            End Select

            Dim scheduleString As String
            scheduleString = CStr(row.Cells.Item(ScheduleAttribute).Value)
            ' An empty or "(Default)" schedule leaves the condition's Schedule unset.
            If Not String.IsNullOrEmpty(scheduleString) AndAlso scheduleString <> defaultScheduleString Then
                Dim selectedSchedule As Schedule = Nothing
                ' The row stores only the schedule's name, so it is matched by name against the
                ' primary product's schedules and the first match wins.
                For Each s As Schedule In rootProduct.primaryProduct.Schedules
                    If s.Name = scheduleString Then
                        selectedSchedule = s
                        Exit For
                    End If
                Next
                ' A saved schedule name that the product no longer defines fails the build.
                If selectedSchedule Is Nothing Then
                    Throw New Exception("Schedule Object was not found in the Manfest Root Product Schedules: " & scheduleString)
                Else
                    newChild.Schedule = selectedSchedule
                End If
            End If

            ' nodeToAddTo must really be a Command, or DirectCast throws InvalidCastException.
            DirectCast(nodeToAddTo, Command).InstallConditions.Add(newChild)
        Next

    End Sub

    Public Sub LoadFromFile(ByVal nodeToLoadFrom As XmlElement)

        ' Only direct child elements named UIInstallCondition are read.
        Dim nods As XmlNodeList = nodeToLoadFrom.SelectNodes(SaveFileCondition)
        ' Creates the columns and the change handler if Load hasn't done so yet; rows already in
        ' the grid are kept and the loaded rows are added after them.
        LoadGridView()

        For Each confNode As XmlNode In nods
            Dim index As Integer
            Dim row As DataGridViewRow
            ' Each cell assignment below raises CellValueChanged, so HandleCellChangedEvent runs
            ' for every one.
            index = GridView1.Rows.Add()
            row = GridView1.Rows.Item(index)

            If confNode.Attributes.GetNamedItem(TypeAttribute) IsNot Nothing Then
                ' Type is set before Message, so the handler has already placed the placeholder
                ' for non-FailIf rows and the check at the Message step can read the type.
                row.Cells(TypeAttribute).Value = confNode.Attributes.GetNamedItem(TypeAttribute).Value
            End If
            If confNode.Attributes.GetNamedItem(OperatorAttribute) IsNot Nothing Then
                row.Cells(OperatorAttribute).Value = confNode.Attributes.GetNamedItem(OperatorAttribute).Value
            End If
            If confNode.Attributes.GetNamedItem(PropertyAttribute) IsNot Nothing Then
                row.Cells(PropertyAttribute).Value = confNode.Attributes.GetNamedItem(PropertyAttribute).Value
            End If
            If confNode.Attributes.GetNamedItem(ValueAttribute) IsNot Nothing Then
                row.Cells(ValueAttribute).Value = confNode.Attributes.GetNamedItem(ValueAttribute).Value
            End If
            If confNode.Attributes.GetNamedItem(MessageAttribute) IsNot Nothing Then
                ' For a non-FailIf row the saved text goes into the Tag, so the placeholder stays
                ' visible and the text comes back if the row is switched to FailIf.
                If CStr(row.Cells(TypeAttribute).Value) = "FailIf" Then
                    row.Cells(MessageAttribute).Value = confNode.Attributes.GetNamedItem(MessageAttribute).Value
                Else
                    row.Cells(MessageAttribute).Tag = confNode.Attributes.GetNamedItem(MessageAttribute).Value
                End If
            End If
            If confNode.Attributes.GetNamedItem(ScheduleAttribute) IsNot Nothing Then
                row.Cells(ScheduleAttribute).Value = confNode.Attributes.GetNamedItem(ScheduleAttribute).Value
            End If
        Next

        ' Cleared last, because the assignments above went through the change handler and marked
        ' the control dirty.
        m_Dirty = False

    End Sub

    Public Sub SaveToFile(ByVal nodeToAddTo As XmlElement)
        ' The container is appended to nodeToAddTo even when it ends up with no rows.
        Dim ic As XmlElement = nodeToAddTo.OwnerDocument.CreateElement(SaveFileElementName)
        Dim id As XmlElement
        For Each row As DataGridViewRow In GridView1.Rows
            If row.IsNewRow Then Exit For

            id = ic.OwnerDocument.CreateElement(SaveFileCondition)

            Dim atType As XmlAttribute
            ' Each attribute is written only when its cell is neither DBNull nor empty, so a
            ' missing attribute on load leaves that cell blank.
            If row.Cells(TypeAttribute).Value IsNot DBNull.Value AndAlso Not String.IsNullOrEmpty(CStr(row.Cells(TypeAttribute).Value)) Then
                atType = nodeToAddTo.OwnerDocument.CreateAttribute(TypeAttribute)
                atType.Value = CStr(row.Cells(TypeAttribute).Value)
                id.Attributes.Append(atType)
            End If

            Dim atProperty As XmlAttribute
            If row.Cells(PropertyAttribute).Value IsNot DBNull.Value AndAlso Not String.IsNullOrEmpty(CStr(row.Cells(PropertyAttribute).Value)) Then
                atProperty = nodeToAddTo.OwnerDocument.CreateAttribute(PropertyAttribute)
                atProperty.Value = CStr(row.Cells(PropertyAttribute).Value)
                id.Attributes.Append(atProperty)
            End If

            Dim atOperator As XmlAttribute
            If row.Cells(OperatorAttribute).Value IsNot DBNull.Value AndAlso Not String.IsNullOrEmpty(CStr(row.Cells(OperatorAttribute).Value)) Then
                atOperator = nodeToAddTo.OwnerDocument.CreateAttribute(OperatorAttribute)
                atOperator.Value = CStr(row.Cells(OperatorAttribute).Value)
                id.Attributes.Append(atOperator)
            End If

            Dim atValue As XmlAttribute
            If row.Cells(ValueAttribute).Value IsNot DBNull.Value AndAlso Not String.IsNullOrEmpty(CStr(row.Cells(ValueAttribute).Value)) Then
                atValue = nodeToAddTo.OwnerDocument.CreateAttribute(ValueAttribute)
                atValue.Value = CStr(row.Cells(ValueAttribute).Value)
                id.Attributes.Append(atValue)
            End If

            Dim atMessage As XmlAttribute
            ' For non-FailIf rows the Value holds the placeholder, so the text written comes from
            ' the Tag, where the user's message was parked.
            If row.Cells(MessageAttribute).Value IsNot DBNull.Value AndAlso Not String.IsNullOrEmpty(CStr(row.Cells(MessageAttribute).Value)) Then
                Dim messageString As String
                If CStr(row.Cells(TypeAttribute).Value) = "FailIf" Then
                    messageString = CStr(row.Cells(MessageAttribute).Value)
                Else
                    messageString = CStr(row.Cells(MessageAttribute).Tag)
                End If
                atMessage = nodeToAddTo.OwnerDocument.CreateAttribute(MessageAttribute)
                atMessage.Value = messageString
                id.Attributes.Append(atMessage)
            End If

            Dim atDependency As XmlAttribute
            ' "(Default)" is not written, so on reload the cell stays empty, which Build treats
            ' the same way.
            If row.Cells(ScheduleAttribute).Value IsNot DBNull.Value _
                AndAlso Not String.IsNullOrEmpty(CStr(row.Cells(ScheduleAttribute).Value)) _
                AndAlso row.Cells(ScheduleAttribute).Value.ToString() <> defaultScheduleString Then
                atDependency = nodeToAddTo.OwnerDocument.CreateAttribute(ScheduleAttribute)
                atDependency.Value = row.Cells(ScheduleAttribute).Value.ToString()
                id.Attributes.Append(atDependency)
            End If

            ' A row with every cell empty produces no element.
            If id.Attributes.Count > 0 Then
                ic.AppendChild(id)
            End If
        Next
        nodeToAddTo.AppendChild(ic)
        m_Dirty = False
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        'Move Row Up
        If GridView1.SelectedRows.Count = 1 Then
            Dim currentRow As DataGridViewRow
            Dim currentIndex As Integer
            Dim destRowIndex As Integer
            Dim currentValue As String
            Dim currentTag As Object

            currentRow = GridView1.SelectedRows(0)
            currentIndex = currentRow.Index
            ' The top row can't move up.
            If currentIndex > 0 Then
                destRowIndex = currentIndex - 1
                ' Cell values, and the Tags that hold parked text, are swapped in place rather than
                ' moving the row objects, and each value assignment raises CellValueChanged. The last
                ' column goes first, so the Message and Value cells hold their row's text before the
                ' Type and Operator changes park it.
                For Each cell As DataGridViewCell In GridView1.Rows(currentIndex).Cells.Cast(Of DataGridViewCell).Reverse()
                    ' Values are carried as strings through CStr while Tags are swapped as
                    ' objects, so parked text moves with its row.
                    currentValue = CStr(GridView1.Rows(destRowIndex).Cells(cell.ColumnIndex).Value())
                    GridView1.Rows(destRowIndex).Cells(cell.ColumnIndex).Value = GridView1.Rows(currentIndex).Cells(cell.ColumnIndex).Value
                    GridView1.Rows(currentIndex).Cells(cell.ColumnIndex).Value = currentValue
                    currentTag = GridView1.Rows(destRowIndex).Cells(cell.ColumnIndex).Tag
                    GridView1.Rows(destRowIndex).Cells(cell.ColumnIndex).Tag = GridView1.Rows(currentIndex).Cells(cell.ColumnIndex).Tag
                    GridView1.Rows(currentIndex).Cells(cell.ColumnIndex).Tag = currentTag
                Next
                ' Moves the selection to the row's new position so repeated clicks keep moving the
                ' same row.
                GridView1.Rows(currentIndex).Selected = False
                GridView1.Rows(destRowIndex).Selected = True
            End If
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        'Move Row Down
        If GridView1.SelectedRows.Count = 1 Then
            Dim currentRow As DataGridViewRow
            Dim currentIndex As Integer
            Dim destRowIndex As Integer
            Dim currentValue As String
            Dim currentTag As Object

            currentRow = GridView1.SelectedRows(0)
            currentIndex = currentRow.Index
            ' Count - 2 is the last row before the trailing new row; with three data rows plus the
            ' new row (Count 4), rows 0 and 1 can move down and row 2 cannot, so the new row is
            ' never swapped into.
            If currentIndex < GridView1.Rows.Count - 2 Then
                destRowIndex = currentIndex + 1
                For Each cell As DataGridViewCell In GridView1.Rows(currentIndex).Cells.Cast(Of DataGridViewCell).Reverse()
                    currentValue = CStr(GridView1.Rows(destRowIndex).Cells(cell.ColumnIndex).Value())
                    GridView1.Rows(destRowIndex).Cells(cell.ColumnIndex).Value = GridView1.Rows(currentIndex).Cells(cell.ColumnIndex).Value
                    GridView1.Rows(currentIndex).Cells(cell.ColumnIndex).Value = currentValue
                    currentTag = GridView1.Rows(destRowIndex).Cells(cell.ColumnIndex).Tag
                    GridView1.Rows(destRowIndex).Cells(cell.ColumnIndex).Tag = GridView1.Rows(currentIndex).Cells(cell.ColumnIndex).Tag
                    GridView1.Rows(currentIndex).Cells(cell.ColumnIndex).Tag = currentTag
                Next
                GridView1.Rows(currentIndex).Selected = False
                GridView1.Rows(destRowIndex).Selected = True
            End If
        End If
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        'Delete Row
        HandleDelete()
    End Sub

    ''' <summary>
    ''' Attached in LoadGridView with AddHandler, not Handles, and raised for code-made changes as
    ''' well as user edits.
    ''' </summary>
    Private Sub HandleCellChangedEvent(ByVal s As Object, ByVal e As DataGridViewCellEventArgs)
        'This handles the CellValueChanged event raised from the DataGridView
        Dim DestType As DataGridViewComboBoxCell
        Dim DestMessage As DataGridViewTextBoxCell

        ' Columns are looked up by name, so this holds whatever display order the columns have.
        Dim IndexOfTypeColumn As Integer = Me.GridView1.Columns(TypeAttribute).Index
        Dim IndexOfMessageColumn As Integer = Me.GridView1.Columns(MessageAttribute).Index

        Dim IndexOfValueColumn As Integer = Me.GridView1.Columns(ValueAttribute).Index
        Dim IndexOfOperatorColumn As Integer = Me.GridView1.Columns(OperatorAttribute).Index

        ' Type and Operator are combo-box cells and Value and Message are text cells, which is
        ' what these casts require.
        DestType = CType(Me.GridView1.Rows(e.RowIndex).Cells(IndexOfTypeColumn), DataGridViewComboBoxCell)
        DestMessage = CType(Me.GridView1.Rows(e.RowIndex).Cells(IndexOfMessageColumn), DataGridViewTextBoxCell)
        Dim destValue As DataGridViewTextBoxCell = CType(Me.GridView1.Rows(e.RowIndex).Cells(IndexOfValueColumn), DataGridViewTextBoxCell)
        Dim destOperator As DataGridViewComboBoxCell = CType(Me.GridView1.Rows(e.RowIndex).Cells(IndexOfOperatorColumn), DataGridViewComboBoxCell)

        If e.ColumnIndex = IndexOfTypeColumn Then
            ' Mono's grid reads a cell of the new row as empty while the pick that makes it a row is
            ' committed; the edited value is the pick itself.
            If CStr(DestType.EditedFormattedValue) = "FailIf" Then
                ' Switching to FailIf unlocks the message and, if it shows the placeholder,
                ' restores the parked text from the Tag, or an empty string if nothing was parked.
                DestMessage.ReadOnly = False
                If CStr(DestMessage.Value) = naMessage Then
                    If DestMessage.Tag Is Nothing Then
                        DestMessage.Value = ""
                    Else
                        DestMessage.Value = DestMessage.Tag
                    End If
                End If
                DestMessage.Style.ForeColor = Color.Black
            Else
                ' Text is parked only when it isn't already the placeholder, so changing between
                ' two non-FailIf types doesn't overwrite the parked text with the placeholder.
                ' Example: FailIf "Need X" to ByPassIf parks "Need X"; back to FailIf shows "Need
                ' X" again.
                If CType(DestMessage.Value, String) <> naMessage Then
                    DestMessage.Tag = DestMessage.Value
                End If
                DestMessage.Value = naMessage
                DestMessage.ReadOnly = True
                DestMessage.Style.ForeColor = Color.Gray
            End If
        End If

        If e.ColumnIndex = IndexOfOperatorColumn Then
            'setup value column
            If CStr(destOperator.Value) <> "" AndAlso CStr(destOperator.Value).Contains("Exist") Then
                If CStr(destValue.Value) <> naMessageForValueExists Then
                    destValue.Tag = destValue.Value
                End If
                destValue.Value = naMessageForValueExists
                destValue.ReadOnly = True
                destValue.Style.ForeColor = Color.Gray
            Else
                destValue.ReadOnly = False
                ' Only the placeholder is replaced, so a value typed under a comparison that does
                ' take one is left as it is.
                If CStr(destValue.Value) = naMessageForValueExists Then
                    If destValue.Tag Is Nothing Then
                        destValue.Value = ""
                    Else
                        destValue.Value = destValue.Tag
                    End If
                End If
                destValue.Style.ForeColor = Color.Black
            End If
        End If

        ' Every change to any cell counts as an edit, including changes made in code.
        m_Dirty = True
    End Sub

    Private Sub InstallConditions_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' LoadFromFile may already have built the columns, in which case this does nothing.
        LoadGridView()
    End Sub

    ''' <summary>
    ''' Runs on both showing and hiding, so the drop-downs pick up properties and schedules edited
    ''' elsewhere in the owning file or package.
    ''' </summary>
    Private Sub UIInstallConditions_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        'Some properties may have change... Repopulate the list
        PopulatePropertyCombo()

        'Populate the schedule combobox with in memory data
        PopulateScheduleCombo()
    End Sub

    ''' <summary>
    ''' Having a handler stops the grid's default error dialog; only debug builds report the error,
    ''' through the assertion.
    ''' </summary>
    Private Sub GridView1_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles GridView1.DataError
        Debug.Assert(False, "Exception Occurred: " & e.Exception.ToString)
    End Sub

    Private Sub GridView1_UserAddedRow(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowEventArgs) _
        Handles GridView1.UserAddedRow
        ' New rows start on "(Default)" so the Schedule drop-down never begins empty for a row the
        ' user adds.
        e.Row.Cells(ScheduleAttribute).Value = defaultScheduleString
        m_Dirty = True
    End Sub

    ''' <summary>
    ''' Shared by the Delete button and Cut; it acts only when exactly one real row is selected.
    ''' </summary>
    Private Sub HandleDelete()
        'Delete Row
        If GridView1.SelectedRows.Count = 1 AndAlso Not GridView1.SelectedRows(0).IsNewRow Then
            GridView1.Rows.Remove(GridView1.SelectedRows(0))
            m_Dirty = True
        End If
    End Sub

    Private Sub LoadGridView()
        ' Guards against building the columns twice and, above all, against attaching
        ' HandleCellChangedEvent a second time, which would run it twice per change.
        If (GridView1.ColumnCount > 0) Then
            Exit Sub
        End If

        Dim TypeColumn As New DataGridViewComboBoxColumn
        Dim PropertyColumn As New DataGridViewComboBoxColumn
        Dim ComparisonColumn As New DataGridViewComboBoxColumn
        Dim ValueColumn As New DataGridViewTextBoxColumn
        Dim MessageColumn As New DataGridViewTextBoxColumn
        Dim ScheduleColumn As New DataGridViewComboBoxColumn

        TypeColumn.Items.Add("FailIf")
        TypeColumn.Items.Add("ByPassIf")

        TypeColumn.HeaderText = TypeAttribute
        TypeColumn.Name = TypeAttribute

        ' Attached before any row exists, so rows filled by LoadFromFile already get the
        ' placeholder handling.
        AddHandler GridView1.CellValueChanged, AddressOf HandleCellChangedEvent

        PropertyColumn.HeaderText = PropertyAttribute
        PropertyColumn.Name = PropertyAttribute

        ' These comparison strings are the ones Build turns back into enum values through
        ' ShortComparisonsStringToEnum.
        For Each s As String In Manifests.BuiltInProperties.ListShortComparisons(True)
            ComparisonColumn.Items.Add(s)
        Next
        ComparisonColumn.HeaderText = "Comparison"
        ' The header reads "Comparison" but cells are keyed by the name Operator, which is also
        ' the save-file attribute.
        ComparisonColumn.Name = OperatorAttribute

        ValueColumn.HeaderText = ValueAttribute
        ValueColumn.Name = ValueAttribute

        MessageColumn.HeaderText = MessageAttribute
        MessageColumn.Name = MessageAttribute
        ' Messages apply only to FailIf: HandleCellChangedEvent locks the cell of every other row. The
        ' column itself stays editable, as Mono's grid keeps each cell of a read-only column locked.

        ScheduleColumn.HeaderText = ScheduleAttribute
        ScheduleColumn.Name = ScheduleAttribute

        ' Adding order is display order; keep Type before Message and Operator before Value,
        ' because the move buttons' reversed swap depends on it.
        GridView1.Columns.Add(TypeColumn)
        GridView1.Columns.Add(PropertyColumn)
        GridView1.Columns.Add(ComparisonColumn)
        GridView1.Columns.Add(ValueColumn)
        GridView1.Columns.Add(MessageColumn)
        GridView1.Columns.Add(ScheduleColumn)

        ' The column items must exist before rows with those values are added, or the combo cells
        ' would hold values outside their lists.
        PopulatePropertyCombo()
        PopulateScheduleCombo()
    End Sub

    Private Sub PopulatePropertyCombo()
        Dim listStr As New Specialized.StringCollection

        ' VisibleChanged can fire before the columns exist; there is nothing to fill yet.
        If GridView1.Columns.Count = 0 Then
            Exit Sub
        End If

        'Populate the list view with list of properties
        Dim ownerFile As UIInstallFile
        ' If the owner lookup throws NullReferenceException or finds no owner, only the built-in
        ' system checks are offered.
        Try
            ownerFile = OwnerInstallFile
        Catch ex As NullReferenceException
            ownerFile = Nothing
        End Try

        If Not ownerFile Is Nothing Then
            ' Properties come from the install file's own checks first, then from the checks of
            ' the package that is its parent node in the tree.
            For Each s As String In OwnerInstallFile.UiChecks1.CheckProperties
                listStr.Add(s)
            Next

            Dim pack As UIPackage = DirectCast(OwnerInstallFile.m_myTreeNode.Parent.Tag, UIPackage)

            For Each s As String In pack.UiChecks1.CheckProperties
                listStr.Add(s)
            Next
        End If

        'Add System Checks
        For Each s As String In Manifests.BuiltInProperties.ListSystemChecks
            ' System checks are always offered, with or without an owner.
            listStr.Add(s)
        Next

        'Populate the combo box
        CType(GridView1.Columns(PropertyAttribute), DataGridViewComboBoxColumn).Items.Clear()

        For Each s As String In listStr
            CType(GridView1.Columns(PropertyAttribute), DataGridViewComboBoxColumn).Items.Add(s)
        Next

        ' Sorting merges the three sources alphabetically in the drop-down, whatever order they
        ' were added in.
        CType(GridView1.Columns(PropertyAttribute), DataGridViewComboBoxColumn).Sorted = True
    End Sub

    Private Sub PopulateScheduleCombo()
        If (GridView1.Columns.Count = 0) Then
            Exit Sub
        End If

        Dim scheduleList As Specialized.StringCollection
        Try
            ' OwnerPackage throws NullReferenceException when there is no owner install file, as
            ' its summary says.
            scheduleList = OwnerPackage.UiSchedules1.CustomSchedulesList
        Catch ex As NullReferenceException
            ' A command-line build goes on with no custom schedules; in the editor the failure is
            ' raised as an error.
            If IsCommandLineBuild Then
                scheduleList = New Specialized.StringCollection
            Else
                Throw New Exception("There's been a build failure trying to get the custom schedule list.")
            End If
        End Try

        'Populate the combo box
        CType(GridView1.Columns(ScheduleAttribute), DataGridViewComboBoxColumn).Items.Clear()
        ' "(Default)" is always the first entry, ahead of the custom schedules.
        CType(GridView1.Columns(ScheduleAttribute), DataGridViewComboBoxColumn).Items.Add(defaultScheduleString)
        If Not scheduleList Is Nothing AndAlso scheduleList.Count > 0 Then
            For Each s As String In scheduleList
                CType(GridView1.Columns(ScheduleAttribute), DataGridViewComboBoxColumn).Items.Add(s)
            Next
        End If
    End Sub

    Private Sub GridEditingContextMenu_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles GridEditingContextMenu.Opening
        ' Paste is offered only when ClipboardHelper reports data matching this control's prefix.
        PasteToolStripMenuItem.Enabled = ClipboardHelper.EnablePasteContextMenu(ClipboardPrefix)
    End Sub

    Private Sub CutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CutToolStripMenuItem.Click
        ' Cut copies first, then deletes, and the delete only happens when exactly one real row is
        ' selected.
        ClipboardHelper.CopyFromGrid(Me.GridView1, ClipboardPrefix)
        HandleDelete()
    End Sub

    Private Sub CopyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyToolStripMenuItem.Click
        ClipboardHelper.CopyFromGrid(Me.GridView1, ClipboardPrefix)
    End Sub

    Private Sub PasteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasteToolStripMenuItem.Click
        ClipboardHelper.PasteToGrid(Me.GridView1, ClipboardPrefix)
        ' Marked dirty whether or not the paste actually added rows.
        m_Dirty = True
    End Sub
End Class
