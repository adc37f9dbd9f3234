Imports BMG

''' <summary>
''' The install-condition and exit-code grids' rules, as the install file panel hosts them.
''' </summary>
Public Class GridTests

    ''' <summary>
    ''' xUnit makes a new instance for each test, so every test gets its own install file panel in a
    ''' freshly built project and folder. Grid edits in one test never carry into another.
    ''' </summary>
    Private ReadOnly m_file As UIInstallFile = InstallFile(NewProject(NewFolder()))

    <Fact>
    Public Sub ConditionRowsParkTheirMessageAndValueAndMoveUpAndDown()
        Dim conditions As UIInstallConditions = m_file.UiInstallConditions1
        m_file.TabControl1.SelectedTab = m_file.TabPage2
        Dim grid As DataGridView = conditions.GridView1
        ' Row 0 is the FailIf condition that NewProject adds, on SetupFound with value "0" and
        ' message "Setup is missing".
        Dim failIf As DataGridViewRow = grid.Rows(0)

        ' Switching to ByPassIf parks the typed message behind a read-only placeholder. Switching
        ' back to FailIf restores "Setup is missing", so the user's text survives the round trip.
        failIf.Cells("Type").Value = "ByPassIf"
        Assert.Equal("N/A - Only Valid for FailIf", failIf.Cells("Message").Value)
        Assert.True(failIf.Cells("Message").ReadOnly)
        failIf.Cells("Type").Value = "FailIf"
        Assert.Equal("Setup is missing", failIf.Cells("Message").Value)
        ' ValueExists has nothing to compare against, so the value cell shows a placeholder.
        ' ValueEqualTo brings back the parked "0".
        failIf.Cells("Operator").Value = "ValueExists"
        Assert.Equal("N/A for ValueExists and ValueNotExists", failIf.Cells("Value").Value)
        failIf.Cells("Operator").Value = "ValueEqualTo"
        Assert.Equal("0", failIf.Cells("Value").Value)

        ' The second row, a ByPassIf with its own message "Too old", becomes row 1. It checks that
        ' parked messages travel with their own row.
        AddRow(grid, "Message", "Too old", "Type", "ByPassIf", "Property", "VersionNT", "Operator", "VersionLessThan", "Value", "6.0")
        grid.ClearSelection()
        grid.Rows(1).Selected = True
        ' Button1 moves the selected row up: row 1 becomes row 0 and the FailIf drops to row 1.
        ' Each row keeps its own cells and parked message, as the next asserts show.
        conditions.Button1.PerformClick()
        Assert.Equal({"ByPassIf", "VersionNT", "N/A - Only Valid for FailIf"}, {grid.Rows(0).Cells("Type").Value, grid.Rows(0).Cells("Property").Value, grid.Rows(0).Cells("Message").Value})
        Assert.Equal({"FailIf", "SetupFound", "Setup is missing"}, {grid.Rows(1).Cells("Type").Value, grid.Rows(1).Cells("Property").Value, grid.Rows(1).Cells("Message").Value})
        grid.Rows(0).Cells("Type").Value = "FailIf"
        Assert.Equal("Too old", grid.Rows(0).Cells("Message").Value)
        grid.Rows(0).Cells("Type").Value = "ByPassIf"
        ' The moved row stays selected after the move, so Button2 acts on it and moves it back
        ' down to row 1.
        Assert.True(grid.Rows(0).Selected)
        conditions.Button2.PerformClick()
        Assert.Equal("SetupFound", grid.Rows(0).Cells("Property").Value)
        Assert.Equal("VersionNT", grid.Rows(1).Cells("Property").Value)
        ' Even after two moves, the parked "Too old" comes back when the row turns FailIf.
        grid.Rows(1).Cells("Type").Value = "FailIf"
        Assert.Equal("Too old", grid.Rows(1).Cells("Message").Value)
    End Sub

    <Fact>
    Public Sub NonFailingExitCodeParksItsMessageThroughSaveAndLoad()
        ' Row 1 is exit code 5, Fail, "Access denied"; row 0 is 3010, SuccessReboot, as NewProject
        ' adds them.
        Dim failing As DataGridViewRow = m_file.UiExitCodes1.GridView1.Rows(1)
        ' A Success result parks "Access denied" behind the placeholder instead of discarding it.
        failing.Cells("Result").Value = "Success"
        Assert.Equal("N/A - Only Valid for Failing Exit Codes", failing.Cells("Message").Value)
        m_file.UiExitCodes1.Message.Text = "Unknown code"

        ' SaveToFile writes its own element under the given parent, and LoadFromFile takes it back
        ' by SaveFileElementName. The parked message must survive this trip: it shows the
        ' placeholder until the row turns Fail again.
        Dim saved As New XmlDocument
        saved.AppendChild(saved.CreateElement("root"))
        m_file.UiExitCodes1.SaveToFile(saved.DocumentElement)
        Dim reloaded As New UIExitCodes
        reloaded.LoadFromFile(saved.DocumentElement(UIExitCodes.SaveFileElementName))
        Dim row As DataGridViewRow = reloaded.GridView1.Rows(1)
        Assert.Equal("N/A - Only Valid for Failing Exit Codes", row.Cells("Message").Value)
        row.Cells("Result").Value = "Fail"
        Assert.Equal("Access denied", row.Cells("Message").Value)

        ' Loaded before it is first shown, the panel keeps the saved default exit code.
        reloaded = New UIExitCodes
        reloaded.LoadFromFile(saved.DocumentElement(UIExitCodes.SaveFileElementName))
        ' The panel is loaded before it is hosted and shown. Showing it must neither overwrite the
        ' loaded default message nor count as a user edit that sets IsDirty.
        Dim host As New Form
        host.Controls.Add(reloaded)
        host.Show()
        Assert.Equal("Unknown code", reloaded.Message.Text)
        Assert.False(reloaded.IsDirty)
    End Sub

    <Fact>
    Public Sub ConditionsFindTheirPackageWhenTheTreeIsScrolled()
        ' Adding forty sibling nodes, each made visible, scrolls the tree so its top node is no
        ' longer the package at Nodes(0).
        Dim tree As TreeView = m_file.m_myTreeNode.TreeView
        For i As Integer = 1 To 40
            m_file.m_myTreeNode.Parent.Nodes.Add("Install File").EnsureVisible()
        Next
        Assert.NotSame(tree.Nodes(0), tree.TopNode)
        ' Setting OwnerPackage to Nothing makes the panel look its package up again. The test
        ' expects the root node's package, not whichever node happens to be scrolled to the top.
        m_file.UiInstallConditions1.OwnerPackage = Nothing
        Assert.Same(tree.Nodes(0).Tag, m_file.UiInstallConditions1.OwnerPackage)
    End Sub

    <Fact>
    Public Sub ExitCodeRowsCopyAndPasteThroughTheContextMenuOnly()
        Dim codes As UIExitCodes = m_file.UiExitCodes1
        Dim grid As DataGridView = codes.GridView1
        ' Copying rows 0 and 1 and pasting through the context menu appends them. Four real rows
        ' then stand before the new-row placeholder, which Rows.Count also counts.
        m_file.TabControl1.SelectedTab = m_file.TabPage3
        grid.ClearSelection()
        grid.Rows(0).Selected = True
        grid.Rows(1).Selected = True
        codes.CopyToolStripMenuItem.PerformClick()
        ' Paste's enabled state is checked with the menu open, because that is when a user would
        ' see it.
        codes.ContextMenuStrip1.Show(grid, Point.Empty)
        Assert.True(codes.PasteToolStripMenuItem.Enabled)
        codes.PasteToolStripMenuItem.PerformClick()
        codes.ContextMenuStrip1.Close()

        Assert.Equal(4, grid.Rows.Count - 1)
        For i As Integer = 0 To 1
            For Each column As String In {"ExitCode", "Result", "Message"}
                ' Rows 2 and 3 must equal rows 0 and 1 in every column, in the same order.
                Assert.Equal(grid.Rows(i).Cells(column).Value, grid.Rows(i + 2).Cells(column).Value)
            Next
        Next

        ' A row copied from the conditions grid must leave Paste disabled in the exit codes menu.
        ' Rows from one grid cannot be pasted into the other.
        m_file.UiInstallConditions1.GridView1.Rows(0).Selected = True
        m_file.UiInstallConditions1.CopyToolStripMenuItem.PerformClick()
        codes.ContextMenuStrip1.Show(grid, Point.Empty)
        Assert.False(codes.PasteToolStripMenuItem.Enabled)
        codes.ContextMenuStrip1.Close()
    End Sub

    ''' <summary>
    ''' Whether the user can start typing in the cell, as a click or F2 would.
    ''' </summary>
    Private Shared Function BeginsEdit(ByVal cell As DataGridViewCell) As Boolean
        ' BeginEdit acts on the current cell and returns False for a read-only one, which is what
        ' callers test. EndEdit closes the editor so the next call starts clean.
        cell.DataGridView.CurrentCell = cell
        BeginsEdit = cell.DataGridView.BeginEdit(True)
        cell.DataGridView.EndEdit()
    End Function

    ''' <summary>
    ''' Picks a value in the new row's combo as the user does, which turns it into a row.
    ''' </summary>
    Private Shared Function PickInNewRow(ByVal grid As DataGridView, ByVal column As String, ByVal value As String) As DataGridViewRow
        ' The new-row index is read before editing. Committing a value turns that row into an
        ' ordinary row, and a fresh new row appears below it.
        Dim index As Integer = grid.NewRowIndex
        grid.CurrentCell = grid.Rows(index).Cells(column)
        grid.BeginEdit(True)
        ' Choosing through the editing ComboBox, rather than setting the cell value, goes through
        ' the grid's edit path as a user's pick does.
        CType(grid.EditingControl, ComboBox).SelectedItem = value
        Assert.True(grid.EndEdit())
        Return grid.Rows(index)
    End Function

    <Fact>
    Public Sub ConditionMessageTakesTypingOnlyInFailIfRowsIncludingANewOne()
        m_file.TabControl1.SelectedTab = m_file.TabPage2
        Dim grid As DataGridView = m_file.UiInstallConditions1.GridView1
        Dim row As DataGridViewRow = grid.Rows(0)
        ' The FailIf row's message takes typing. Once the row is ByPassIf it does not, and it does
        ' again after the row returns to FailIf.
        Assert.True(BeginsEdit(row.Cells("Message")))
        row.Cells("Type").Value = "ByPassIf"
        Assert.False(BeginsEdit(row.Cells("Message")))
        row.Cells("Type").Value = "FailIf"
        Assert.True(BeginsEdit(row.Cells("Message")))

        ' A user-added row follows the same rule: once its type is FailIf, its message accepts
        ' typed text.
        Dim added As DataGridViewRow = PickInNewRow(grid, "Type", "FailIf")
        Assert.Equal("FailIf", added.Cells("Type").Value)
        grid.CurrentCell = added.Cells("Message")
        Assert.True(grid.BeginEdit(True))
        grid.EditingControl.Text = "Lib gone"
        grid.EndEdit()
        Assert.Equal("Lib gone", added.Cells("Message").Value)
    End Sub

    <Fact>
    Public Sub ExitCodeMessageTakesTypingOnlyInFailingRowsIncludingANewOne()
        m_file.TabControl1.SelectedTab = m_file.TabPage3
        Dim grid As DataGridView = m_file.UiExitCodes1.GridView1
        Dim row As DataGridViewRow = grid.Rows(1)
        ' Row 1 is the failing code 5, whose message is editable. After it turns Success the
        ' message refuses editing.
        Assert.True(BeginsEdit(row.Cells("Message")))
        row.Cells("Result").Value = "Success"
        Assert.False(BeginsEdit(row.Cells("Message")))

        ' A new row picked as Fail must accept a message at once.
        Dim added As DataGridViewRow = PickInNewRow(grid, "Result", "Fail")
        Assert.True(BeginsEdit(added.Cells("Message")))
    End Sub

End Class
