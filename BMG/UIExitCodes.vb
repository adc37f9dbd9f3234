' Edits a command's exit-code table and an optional default exit code in a grid panel, and moves
' that data between three forms: the grid and default controls, a saved project XML element, and
' the bootstrapper manifest objects. LoadFromFile fills the grid from XML, SaveToFile writes it
' back, and Build turns it into ExitCode and DefaultExitCode entries with localized messages. For
' rows whose result is not a failure, the message cell shows a fixed placeholder and keeps the
' typed message in its Tag. Save, load and the cell-change handler must all agree on that split.
' Edit events set m_Dirty, and saving and loading clear it.
Imports Microsoft.Bootstrapper.Manifests
Imports System.Windows.Forms
Imports System.Xml
Imports System.Globalization

Public Class UIExitCodes

    Public Const SaveFileElementName As String = "UIExitCodes"
    Private Const SaveFileExitCode As String = "UIExitCode"
    Private Const CodeAttribute As String = "ExitCode"
    Private Const ResultAttribute As String = "Result"
    Private Const MessageAttribute As String = "Message"
    Private Const FormatAttribute As String = "FormatMessageFromSystem"
    Private Const SaveFileDefaultExitCode As String = "DefaultExitCode"
    Private Const naMessage As String = "N/A - Only Valid for Failing Exit Codes"
    Private Const defaultExitCodeMessage As String = "An unexpected exit code was returned from the installer. The installation failed."
    Private Const ClipboardPrefix As String = "ExitCodes:"

    ''' <summary>
    ''' Set by the grid and default-control edit handlers, and cleared only at the end of SaveToFile
    ''' and LoadFromFile.
    ''' </summary>
    Private m_Dirty As Boolean

    Public ReadOnly Property IsDirty() As Boolean
        Get
            Return m_Dirty
        End Get
    End Property

    ''' <summary>
    ''' Appends one ExitCode per committed grid row to nodeToAddTo, which is cast to Command, and
    ''' then a DefaultExitCode when that is enabled. Only failing rows carry a message. It is
    ''' registered as a localized string for cultureForStrings on rootProduct, and an empty message
    ''' cell is replaced by defaultExitCodeMessage. Non-failing rows get just code and result, so
    ''' neither the placeholder text nor a stashed Tag reaches the manifest.
    ''' </summary>
    Public Sub Build(ByVal nodeToAddTo As Element, ByVal cultureForStrings As CultureInfo, ByVal rootProduct As BootstrapperProduct)
        If GridView1.Rows.Count > 0 Then
            For Each row As DataGridViewRow In GridView1.Rows
                Dim resultEnum As Microsoft.Bootstrapper.Manifests.baseExitCode.Results
                Dim exitCodeToAdd As ExitCode
                Dim locMessage As LocString

                ' The uncommitted new-entry row is the last row, so leaving the loop here skips
                ' only that row.
                If row.IsNewRow Then
                    Exit For
                End If

                ' Converts the row's displayed result text to the manifest enum; IsFailureResult
                ' reads the same cell to decide whether a message is attached.
                resultEnum = Microsoft.Bootstrapper.Manifests.baseExitCode.DisplayResultsStringToEnum(CStr(row.Cells.Item(ResultAttribute).Value))

                If IsFailureResult(row.Cells(ResultAttribute)) Then

                    If Not String.IsNullOrEmpty(row.Cells(MessageAttribute).Value) Then
                        locMessage = Helpers.AddLocStringToProduct(row.Cells(MessageAttribute).Value.ToString(), cultureForStrings, rootProduct)
                    Else
                        locMessage = Helpers.AddLocStringToProduct(defaultExitCodeMessage, cultureForStrings, rootProduct)
                    End If

                    exitCodeToAdd = New ExitCode(CStr(row.Cells(CodeAttribute).Value), resultEnum, locMessage)

                Else
                    exitCodeToAdd = New ExitCode(CStr(row.Cells(CodeAttribute).Value), resultEnum)
                End If

                CType(nodeToAddTo, Command).ExitCodes.Add(exitCodeToAdd)

            Next
        End If

        ' The default entry reads the panel controls, not the grid. An empty Message box raises a
        ' build warning and falls back to defaultExitCodeMessage instead of stopping the build.
        If DefaultExitCodesCheckbox.Checked Then
            Dim defaultExitCodeEnum As Microsoft.Bootstrapper.Manifests.baseExitCode.Results
            Dim defaultExitCodeMessageString As String
            Dim defaultLocStringMessage As LocString
            Dim defaultCode As DefaultExitCode

            defaultExitCodeEnum = Microsoft.Bootstrapper.Manifests.baseExitCode.DisplayResultsStringToEnum(Me.ResultCombo.Text)

            If String.IsNullOrEmpty(Me.Message.Text) Then
                BootstrapperProduct.RaiseBuildMessage("A Default Exit Code Message was not specified. This is required, so the default value was used.", BootstrapperProduct.BuildErrorLevel.Warning)
                defaultExitCodeMessageString = defaultExitCodeMessage
            Else
                defaultExitCodeMessageString = Me.Message.Text
            End If

            defaultLocStringMessage = Helpers.AddLocStringToProduct(defaultExitCodeMessageString, cultureForStrings, rootProduct)

            defaultCode = New DefaultExitCode(Me.FormatMessageCheckbox.Checked, defaultExitCodeEnum, defaultLocStringMessage)

            CType(nodeToAddTo, Command).ExitCodes.Add(defaultCode)
        End If
    End Sub


    ''' <summary>
    ''' Writes a UIExitCodes element with one UIExitCode child per committed row and, when enabled,
    ''' a DefaultExitCode child. It then appends that element to nodeToAddTo and clears the dirty
    ''' flag. Each row attribute is written only when its cell is non-empty, and a row with no
    ''' attributes at all is left out.
    ''' </summary>
    Public Sub SaveToFile(ByVal nodeToAddTo As XmlElement)
        Dim root As XmlElement
        root = nodeToAddTo.OwnerDocument.CreateElement(SaveFileElementName)

        For Each row As DataGridViewRow In GridView1.Rows
            Dim element As XmlElement
            Dim codeAttr As XmlAttribute
            Dim resultAttr As XmlAttribute
            Dim messageAttr As XmlAttribute
            Dim messageName As String

            'If this is the last (new) row, skip it
            If row.IsNewRow Then
                Exit For
            End If

            element = root.OwnerDocument.CreateElement(SaveFileExitCode)

            If Not String.IsNullOrEmpty(row.Cells.Item(CodeAttribute).Value) Then
                codeAttr = nodeToAddTo.OwnerDocument.CreateAttribute(CodeAttribute)
                codeAttr.Value = row.Cells.Item(CodeAttribute).Value
                element.Attributes.Append(codeAttr)
            End If

            If Not String.IsNullOrEmpty(row.Cells.Item(ResultAttribute).Value) Then
                resultAttr = nodeToAddTo.OwnerDocument.CreateAttribute(ResultAttribute)
                resultAttr.Value = row.Cells.Item(ResultAttribute).Value
                element.Attributes.Append(resultAttr)
            End If

            ' For a failing row the visible text is saved. Any other row shows naMessage, so the
            ' message stashed in Tag is saved instead. Example: a non-failing row showing
            ' naMessage with Tag "Retry later" saves Message="Retry later", and LoadFromFile puts
            ' that back into the Tag.
            If Not String.IsNullOrEmpty(row.Cells.Item(MessageAttribute).Value) Then

                If IsFailureResult(row.Cells.Item(ResultAttribute)) Then
                    messageName = row.Cells.Item(MessageAttribute).Value
                Else
                    messageName = row.Cells.Item(MessageAttribute).Tag
                End If

                messageAttr = nodeToAddTo.OwnerDocument.CreateAttribute(MessageAttribute)
                messageAttr.Value = messageName
                element.Attributes.Append(messageAttr)
            End If

            If element.Attributes.Count > 0 Then
                root.AppendChild(element)
            End If

        Next

        If DefaultExitCodesCheckbox.Checked Then
            Dim defaultExitCodeEle As XmlElement
            Dim resultAttr As XmlAttribute
            Dim formatAttr As XmlAttribute
            Dim messageAttr As XmlAttribute
            defaultExitCodeEle = nodeToAddTo.OwnerDocument.CreateElement(SaveFileDefaultExitCode)

            resultAttr = nodeToAddTo.OwnerDocument.CreateAttribute(ResultAttribute)
            ' The default entry's attributes are written even when the Message box is empty; Build
            ' substitutes the standard message later.
            resultAttr.Value = Me.ResultCombo.Text
            defaultExitCodeEle.Attributes.Append(resultAttr)

            formatAttr = nodeToAddTo.OwnerDocument.CreateAttribute(FormatAttribute)
            formatAttr.Value = Me.FormatMessageCheckbox.Checked.ToString()
            defaultExitCodeEle.Attributes.Append(formatAttr)

            messageAttr = nodeToAddTo.OwnerDocument.CreateAttribute(MessageAttribute)
            messageAttr.Value = Me.Message.Text
            defaultExitCodeEle.Attributes.Append(messageAttr)

            root.AppendChild(defaultExitCodeEle)
        End If


        nodeToAddTo.AppendChild(root)
        m_Dirty = False
    End Sub

    ''' <summary>
    ''' Rebuilds the panel from an element written by SaveToFile. LoadGridView runs first so the
    ''' columns and the cell-change handler exist before any row is added.
    ''' </summary>
    Public Sub LoadFromFile(ByVal nodeToLoadFrom As Xml.XmlElement)
        Dim list As XmlNodeList

        list = nodeToLoadFrom.SelectNodes(SaveFileExitCode)

        LoadGridView()

        For Each ele As XmlNode In list
            Dim index As Integer
            Dim row As DataGridViewRow

            index = GridView1.Rows.Add()
            row = GridView1.Rows.Item(index)

            If Not ele.Attributes(CodeAttribute) Is Nothing Then
                row.Cells(CodeAttribute).Value = ele.Attributes(CodeAttribute).Value
            End If

            ' Result is set before Message on purpose. Setting it fires HandleCellChangedEvent,
            ' which for a non-failing result puts naMessage in the message cell and locks it.
            ' IsFailureResult below then decides whether the saved message becomes the visible
            ' value or the Tag.
            If Not ele.Attributes(ResultAttribute) Is Nothing Then
                row.Cells(ResultAttribute).Value = ele.Attributes(ResultAttribute).Value
            End If

            If Not ele.Attributes(MessageAttribute) Is Nothing Then
                If IsFailureResult(row.Cells(ResultAttribute)) Then
                    row.Cells(MessageAttribute).Value = ele.Attributes(MessageAttribute).Value
                Else
                    row.Cells(MessageAttribute).Tag = ele.Attributes(MessageAttribute).Value
                End If
            End If
        Next

        Dim defaultExitCodeEle As XmlElement
        defaultExitCodeEle = nodeToLoadFrom.SelectSingleNode(SaveFileDefaultExitCode)
        ' A missing DefaultExitCode element means the default was disabled when the panel was
        ' saved.
        If Not defaultExitCodeEle Is Nothing Then
            Me.DefaultExitCodesCheckbox.Checked = True
            Me.ResultCombo.Text = defaultExitCodeEle.Attributes(ResultAttribute).Value
            Me.FormatMessageCheckbox.Checked = CBool(defaultExitCodeEle.Attributes(FormatAttribute).Value)
            Me.Message.Text = defaultExitCodeEle.Attributes(MessageAttribute).Value
        Else
            Me.DefaultExitCodesCheckbox.Checked = False
        End If

        ' The cell-change handler set the flag while rows were filled, so it is cleared here to
        ' mark the loaded state as unchanged.
        m_Dirty = False

    End Sub

    Private Sub DefaultExitCodesCheckbox_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DefaultExitCodesCheckbox.CheckStateChanged
        UpdateControlEnabledStates()

    End Sub

    Private Sub DeleteButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteButton.Click
        HandleDelete()
    End Sub

    Private Sub FormatMessageCheckbox_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles FormatMessageCheckbox.CheckStateChanged
        UpdateControlEnabledStates()
    End Sub

    ''' <summary>
    ''' Added as the grid's CellValueChanged handler by LoadGridView. Only a change in the Result
    ''' column touches the message cell. A failing choice unlocks the cell and replaces the
    ''' placeholder with the message from Tag, or with an empty string. Any other choice stashes the
    ''' current message in Tag, shows naMessage in gray and locks the cell. Any cell change marks
    ''' the panel dirty.
    ''' </summary>
    Private Sub HandleCellChangedEvent(ByVal s As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
        Dim resultColumnNum As Integer = GridView1.Columns(ResultAttribute).Index
        Dim messageColumnNum As Integer = GridView1.Columns(MessageAttribute).Index
        Dim messageCell As DataGridViewTextBoxCell
        Dim resultCell As DataGridViewComboBoxCell

        If e.ColumnIndex = resultColumnNum Then
            resultCell = GridView1.Rows.Item(e.RowIndex).Cells(resultColumnNum)
            messageCell = GridView1.Rows.Item(e.RowIndex).Cells(messageColumnNum)

            ' Mono's grid reads a cell of the new row as empty while the pick that makes it a row is
            ' committed; the edited value is the pick itself.
            If resultCell.EditedFormattedValue.ToString.IndexOf("Fail") >= 0 Then
                messageCell.ReadOnly = False
                If CStr(messageCell.Value) = naMessage Then
                    If messageCell.Tag Is Nothing Then
                        messageCell.Value = ""
                    Else
                        messageCell.Value = messageCell.Tag
                    End If
                End If

                messageCell.Style.ForeColor = Color.Black

            Else
                ' The stash is skipped when the cell already holds naMessage. This keeps the real
                ' message in Tag when one non-failing result is switched to another.
                If Not CStr(messageCell.Value) = naMessage Then
                    messageCell.Tag = messageCell.Value
                End If
                messageCell.Value = naMessage
                messageCell.ReadOnly = True
                messageCell.Style.ForeColor = Color.Gray
            End If
        End If
        m_Dirty = True
    End Sub

    Private Sub UIExitCodes_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' LoadFromFile has made the columns already when a project loaded before the panel showed.
        Dim loaded As Boolean = GridView1.ColumnCount > 0
        LoadGridView()

        ' Load result codes
        For Each result As String In BuiltInProperties.ListResults()
            ' The default-result combo is filled from the same list as the grid's Result column.
            ResultCombo.Items.Add(result)
        Next

        ' A new panel starts with a failing default and the standard message, so Build has valid
        ' values even if the user changes nothing. A loaded panel keeps its own.
        If Not loaded Then
            ResultCombo.Text = baseExitCode.ResultsEnumToDisplayString(baseExitCode.Results.Fail)
            Message.Text = defaultExitCodeMessage
        End If

        ' Brings the default controls' enabled state in line with the checkbox, whether a load or
        ' the user set it.
        UpdateControlEnabledStates()

    End Sub

    Private Sub CutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CutToolStripMenuItem.Click
        ' Cut to clipboard and delete.
        ClipboardHelper.CopyFromGrid(GridView1, ClipboardPrefix)
        HandleDelete()

    End Sub

    Private Sub CopyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyToolStripMenuItem.Click
        ' Copy to clipboard 
        ClipboardHelper.CopyFromGrid(GridView1, ClipboardPrefix)
    End Sub

    Private Sub PasteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasteToolStripMenuItem.Click
        ' Paste from clipboard.
        ClipboardHelper.PasteToGrid(GridView1, ClipboardPrefix)
        ' Marked dirty whether or not the paste added any rows.
        m_Dirty = True
    End Sub

    Private Sub ContextMenuStrip1_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip1.Opening
        ' Cut, Copy and Paste share ClipboardPrefix, so Paste is offered according to
        ' ClipboardHelper's check against that prefix.
        PasteToolStripMenuItem.Enabled = ClipboardHelper.EnablePasteContextMenu(ClipboardPrefix)
    End Sub

    Private Sub GridView1_UserAddedRow(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowEventArgs) Handles GridView1.UserAddedRow
        m_Dirty = True
    End Sub

    Private Sub GridView1_UserDeletedRow(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowEventArgs) Handles GridView1.UserDeletedRow
        m_Dirty = True
    End Sub

    ''' <summary>
    ''' Both CheckedChanged and CheckStateChanged handle this checkbox: this one marks the panel
    ''' dirty, and the other updates the enabled states.
    ''' </summary>
    Private Sub DefaultExitCodesCheckbox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DefaultExitCodesCheckbox.CheckedChanged
        m_Dirty = True
    End Sub

    Private Sub ResultCombo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResultCombo.SelectedIndexChanged
        m_Dirty = True
    End Sub

    Private Sub FormatMessageCheckbox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FormatMessageCheckbox.CheckedChanged
        m_Dirty = True
    End Sub

    Private Sub Message_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Message.TextChanged
        m_Dirty = True
    End Sub

    ''' <summary>
    ''' Treats Fail and FailReboot as failing and any other enum value as not failing. Build,
    ''' SaveToFile and LoadFromFile use it to decide whether a row's message is the visible value or
    ''' the Tag.
    ''' </summary>
    Private Function IsFailureResult(ByVal resultCell As DataGridViewComboBoxCell) As Boolean
        Select Case baseExitCode.DisplayResultsStringToEnum(CStr(resultCell.Value))
            Case baseExitCode.Results.Fail, baseExitCode.Results.FailReboot
                Return True
            Case Else
                Return False
        End Select
    End Function

    Private Sub LoadGridView()
        ' The columns already exist when LoadFromFile ran before the panel's Load. Returning early
        ' keeps the columns and the CellValueChanged handler from being added a second time.
        If GridView1.ColumnCount > 0 Then Exit Sub

        Dim codeColumn As DataGridViewTextBoxColumn
        Dim messageColumn As DataGridViewTextBoxColumn
        Dim resultColumn As DataGridViewComboBoxColumn
        codeColumn = New DataGridViewTextBoxColumn
        resultColumn = New DataGridViewComboBoxColumn
        messageColumn = New DataGridViewTextBoxColumn

        codeColumn.HeaderText = "Exit Code"
        ' Column names equal the XML attribute names, so cells are looked up with the same
        ' constants used for saving and loading.
        codeColumn.Name = CodeAttribute

        For Each result As String In BuiltInProperties.ListResults()
            resultColumn.Items.Add(result)
        Next
        resultColumn.HeaderText = ResultAttribute
        resultColumn.Name = ResultAttribute

        messageColumn.HeaderText = MessageAttribute
        messageColumn.Width = 250
        messageColumn.Name = MessageAttribute
        ' HandleCellChangedEvent locks the cell of each non-failing row; a read-only column would keep
        ' every cell locked under Mono.


        AddHandler GridView1.CellValueChanged, AddressOf HandleCellChangedEvent

        GridView1.Columns.Add(codeColumn)
        GridView1.Columns.Add(resultColumn)
        GridView1.Columns.Add(messageColumn)

    End Sub

    ''' <summary>
    ''' The default result, format and message controls are usable only while the default exit code
    ''' is enabled. Disabling them does not clear their values.
    ''' </summary>
    Private Sub UpdateControlEnabledStates()
        Me.ResultCombo.Enabled = Me.DefaultExitCodesCheckbox.Checked
        Me.FormatMessageCheckbox.Enabled = Me.DefaultExitCodesCheckbox.Checked
        Me.Message.Enabled = Me.DefaultExitCodesCheckbox.Checked
    End Sub

    ''' <summary>
    ''' Acts only when exactly one row is selected, and not the new-entry row. With several rows
    ''' selected, Cut copies but removes nothing.
    ''' </summary>
    Private Sub HandleDelete()
        ' The grid does not allow removing the uncommitted new-entry row, which is why the
        ' IsNewRow check is needed.
        If GridView1.SelectedRows.Count = 1 AndAlso Not GridView1.SelectedRows(0).IsNewRow Then
            GridView1.Rows.Remove(GridView1.SelectedRows(0))
            m_Dirty = True
        End If
    End Sub

End Class
