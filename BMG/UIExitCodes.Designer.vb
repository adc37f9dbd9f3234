<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UIExitCodes
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.FormatMessageCheckbox = New System.Windows.Forms.CheckBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Message = New System.Windows.Forms.TextBox()
        Me.ResultCombo = New System.Windows.Forms.ComboBox()
        Me.DefaultExitCodesCheckbox = New System.Windows.Forms.CheckBox()
        Me.DeleteButton = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GridView1 = New System.Windows.Forms.DataGridView()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PasteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(1, 67)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(122, 17)
        Me.Label5.TabIndex = 21
        Me.Label5.Text = "Custom Exit Codes:"
        '
        'FormatMessageCheckbox
        '
        Me.FormatMessageCheckbox.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.FormatMessageCheckbox.Checked = True
        Me.FormatMessageCheckbox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.HelpProvider1.SetHelpKeyword(Me.FormatMessageCheckbox, "defaultexitcode.html")
        Me.HelpProvider1.SetHelpNavigator(Me.FormatMessageCheckbox, System.Windows.Forms.HelpNavigator.Topic)
        Me.FormatMessageCheckbox.Location = New System.Drawing.Point(34, 280)
        Me.FormatMessageCheckbox.Name = "FormatMessageCheckbox"
        Me.HelpProvider1.SetShowHelp(Me.FormatMessageCheckbox, True)
        Me.FormatMessageCheckbox.Size = New System.Drawing.Size(205, 24)
        Me.FormatMessageCheckbox.TabIndex = 20
        Me.FormatMessageCheckbox.Text = "Format Message From System"
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label4.Location = New System.Drawing.Point(31, 307)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(58, 23)
        Me.Label4.TabIndex = 19
        Me.Label4.Text = "Message:"
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label3.Location = New System.Drawing.Point(34, 262)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(50, 23)
        Me.Label3.TabIndex = 18
        Me.Label3.Text = "Result:"
        '
        'Message
        '
        Me.Message.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.HelpProvider1.SetHelpKeyword(Me.Message, "defaultexitcode.html")
        Me.HelpProvider1.SetHelpNavigator(Me.Message, System.Windows.Forms.HelpNavigator.Topic)
        Me.Message.Location = New System.Drawing.Point(91, 306)
        Me.Message.Name = "Message"
        Me.HelpProvider1.SetShowHelp(Me.Message, True)
        Me.Message.Size = New System.Drawing.Size(185, 20)
        Me.Message.TabIndex = 17
        '
        'ResultCombo
        '
        Me.ResultCombo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ResultCombo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ResultCombo.FormattingEnabled = True
        Me.HelpProvider1.SetHelpKeyword(Me.ResultCombo, "defaultexitcode.html")
        Me.HelpProvider1.SetHelpNavigator(Me.ResultCombo, System.Windows.Forms.HelpNavigator.Topic)
        Me.ResultCombo.Location = New System.Drawing.Point(97, 259)
        Me.ResultCombo.Name = "ResultCombo"
        Me.HelpProvider1.SetShowHelp(Me.ResultCombo, True)
        Me.ResultCombo.Size = New System.Drawing.Size(121, 21)
        Me.ResultCombo.TabIndex = 16
        '
        'DefaultExitCodesCheckbox
        '
        Me.DefaultExitCodesCheckbox.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.DefaultExitCodesCheckbox.Checked = True
        Me.DefaultExitCodesCheckbox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.HelpProvider1.SetHelpKeyword(Me.DefaultExitCodesCheckbox, "defaultexitcode.html")
        Me.HelpProvider1.SetHelpNavigator(Me.DefaultExitCodesCheckbox, System.Windows.Forms.HelpNavigator.Topic)
        Me.DefaultExitCodesCheckbox.Location = New System.Drawing.Point(9, 238)
        Me.DefaultExitCodesCheckbox.Name = "DefaultExitCodesCheckbox"
        Me.HelpProvider1.SetShowHelp(Me.DefaultExitCodesCheckbox, True)
        Me.DefaultExitCodesCheckbox.Size = New System.Drawing.Size(209, 24)
        Me.DefaultExitCodesCheckbox.TabIndex = 15
        Me.DefaultExitCodesCheckbox.Text = "Use Default System Exit Codes"
        '
        'DeleteButton
        '
        Me.DeleteButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DeleteButton.Location = New System.Drawing.Point(241, 217)
        Me.DeleteButton.Name = "DeleteButton"
        Me.DeleteButton.Size = New System.Drawing.Size(75, 23)
        Me.DeleteButton.TabIndex = 14
        Me.DeleteButton.Text = "Delete"
        '
        'Label2
        '
        Me.Label2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.Location = New System.Drawing.Point(21, 24)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(280, 42)
        Me.Label2.TabIndex = 13
        Me.Label2.Text = "If the installation program returns exit codes, they can be used to determine if " & _
            "the install was succesful, or if a reboot is needed."
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(9, 3)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(100, 23)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = "Exit Codes"
        '
        'GridView1
        '
        Me.GridView1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GridView1.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableWithoutHeaderText
        Me.GridView1.ContextMenuStrip = Me.ContextMenuStrip1
        Me.GridView1.Location = New System.Drawing.Point(4, 85)
        Me.GridView1.Name = "GridView1"
        Me.GridView1.Size = New System.Drawing.Size(313, 129)
        Me.GridView1.TabIndex = 11
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CutToolStripMenuItem, Me.CopyToolStripMenuItem, Me.PasteToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(151, 70)
        '
        'CutToolStripMenuItem
        '
        Me.CutToolStripMenuItem.Name = "CutToolStripMenuItem"
        Me.CutToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
        Me.CutToolStripMenuItem.Size = New System.Drawing.Size(150, 22)
        Me.CutToolStripMenuItem.Text = "Cu&t"
        '
        'CopyToolStripMenuItem
        '
        Me.CopyToolStripMenuItem.Name = "CopyToolStripMenuItem"
        Me.CopyToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.CopyToolStripMenuItem.Size = New System.Drawing.Size(150, 22)
        Me.CopyToolStripMenuItem.Text = "&Copy"
        '
        'PasteToolStripMenuItem
        '
        Me.PasteToolStripMenuItem.Name = "PasteToolStripMenuItem"
        Me.PasteToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
        Me.PasteToolStripMenuItem.Size = New System.Drawing.Size(150, 22)
        Me.PasteToolStripMenuItem.Text = "&Paste"
        '
        'HelpProvider1
        '
        Me.HelpProvider1.HelpNamespace = "Bootstrapper Manifest Generator Help.chm"
        '
        'UIExitCodes
        '
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.FormatMessageCheckbox)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Message)
        Me.Controls.Add(Me.ResultCombo)
        Me.Controls.Add(Me.DefaultExitCodesCheckbox)
        Me.Controls.Add(Me.DeleteButton)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.GridView1)
        Me.HelpProvider1.SetHelpKeyword(Me, "exitcodes.html")
        Me.HelpProvider1.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.Topic)
        Me.Name = "UIExitCodes"
        Me.HelpProvider1.SetShowHelp(Me, True)
        Me.Size = New System.Drawing.Size(319, 333)
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents FormatMessageCheckbox As System.Windows.Forms.CheckBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Message As System.Windows.Forms.TextBox
    Friend WithEvents ResultCombo As System.Windows.Forms.ComboBox
    Friend WithEvents DefaultExitCodesCheckbox As System.Windows.Forms.CheckBox
    Friend WithEvents DeleteButton As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CopyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PasteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
