<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FileCheck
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
        Me.FileNameTextbox = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.BrowseFilenameButton = New System.Windows.Forms.Button()
        Me.PathTextbox = New System.Windows.Forms.TextBox()
        Me.PropertyTextbox = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.SpecialFolderCombo = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.SpecialFolderCheckbox = New System.Windows.Forms.CheckBox()
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider()
        Me.SearchDepth = New System.Windows.Forms.NumericUpDown()
        Me.GroupBox1.SuspendLayout()
        CType(Me.SearchDepth, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'FileNameTextbox
        '
        Me.FileNameTextbox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FileNameTextbox.Location = New System.Drawing.Point(21, 123)
        Me.FileNameTextbox.Name = "FileNameTextbox"
        Me.FileNameTextbox.Size = New System.Drawing.Size(171, 20)
        Me.FileNameTextbox.TabIndex = 26
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(15, 104)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(129, 18)
        Me.Label2.TabIndex = 30
        Me.Label2.Text = "File name to search for:"
        '
        'BrowseFilenameButton
        '
        Me.BrowseFilenameButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BrowseFilenameButton.Location = New System.Drawing.Point(199, 123)
        Me.BrowseFilenameButton.Name = "BrowseFilenameButton"
        Me.BrowseFilenameButton.Size = New System.Drawing.Size(75, 21)
        Me.BrowseFilenameButton.TabIndex = 27
        Me.BrowseFilenameButton.Text = "Browse..."
        '
        'PathTextbox
        '
        Me.PathTextbox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PathTextbox.Location = New System.Drawing.Point(32, 80)
        Me.PathTextbox.Name = "PathTextbox"
        Me.PathTextbox.Size = New System.Drawing.Size(229, 20)
        Me.PathTextbox.TabIndex = 2
        '
        'PropertyTextbox
        '
        Me.PropertyTextbox.Location = New System.Drawing.Point(21, 78)
        Me.PropertyTextbox.Name = "PropertyTextbox"
        Me.PropertyTextbox.Size = New System.Drawing.Size(137, 20)
        Me.PropertyTextbox.TabIndex = 25
        '
        'Label5
        '
        Me.Label5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label5.Location = New System.Drawing.Point(24, 25)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(252, 16)
        Me.Label5.TabIndex = 33
        Me.Label5.Text = "Searches the FileSystem for a file."
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(15, 60)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(119, 19)
        Me.Label1.TabIndex = 24
        Me.Label1.Text = "Property for Result:"
        '
        'SpecialFolderCombo
        '
        Me.SpecialFolderCombo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SpecialFolderCombo.FormattingEnabled = True
        Me.SpecialFolderCombo.Items.AddRange(New Object() {"AppDataFolder", "CommonAppDataFolder", "CommonFilesFolder", "LocalAppDataFolder", "ProgramFilesFolder", "StartupFolder", "SystemFolder", "WindowsFolder", "WindowsVolume"})
        Me.SpecialFolderCombo.Location = New System.Drawing.Point(32, 42)
        Me.SpecialFolderCombo.Name = "SpecialFolderCombo"
        Me.SpecialFolderCombo.Size = New System.Drawing.Size(139, 21)
        Me.SpecialFolderCombo.TabIndex = 3
        Me.SpecialFolderCombo.Text = "ProgramFilesFolder"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(17, 261)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(100, 15)
        Me.Label3.TabIndex = 31
        Me.Label3.Text = "Search Depth:"
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(11, 6)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(100, 23)
        Me.Label4.TabIndex = 32
        Me.Label4.Text = "File Check"
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.SpecialFolderCheckbox)
        Me.GroupBox1.Controls.Add(Me.PathTextbox)
        Me.GroupBox1.Controls.Add(Me.SpecialFolderCombo)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Location = New System.Drawing.Point(9, 147)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(267, 111)
        Me.GroupBox1.TabIndex = 28
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Search In"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(9, 67)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(32, 13)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "Path:"
        '
        'SpecialFolderCheckbox
        '
        Me.SpecialFolderCheckbox.AutoSize = True
        Me.SpecialFolderCheckbox.Checked = True
        Me.SpecialFolderCheckbox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.SpecialFolderCheckbox.Location = New System.Drawing.Point(12, 19)
        Me.SpecialFolderCheckbox.Name = "SpecialFolderCheckbox"
        Me.SpecialFolderCheckbox.Size = New System.Drawing.Size(169, 17)
        Me.SpecialFolderCheckbox.TabIndex = 4
        Me.SpecialFolderCheckbox.Text = "Start Search in Special Folder:"
        Me.SpecialFolderCheckbox.UseVisualStyleBackColor = True
        '
        'HelpProvider1
        '
        Me.HelpProvider1.HelpNamespace = "Bootstrapper Manifest Generator Help.chm"
        '
        'SearchDepth
        '
        Me.SearchDepth.Location = New System.Drawing.Point(21, 279)
        Me.SearchDepth.Name = "SearchDepth"
        Me.SearchDepth.Size = New System.Drawing.Size(48, 20)
        Me.SearchDepth.TabIndex = 34
        '
        'FileCheck
        '
        Me.AutoScroll = True
        Me.Controls.Add(Me.SearchDepth)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.BrowseFilenameButton)
        Me.Controls.Add(Me.PropertyTextbox)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.FileNameTextbox)
        Me.HelpProvider1.SetHelpKeyword(Me, "filecheck.html")
        Me.HelpProvider1.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.Topic)
        Me.Name = "FileCheck"
        Me.HelpProvider1.SetShowHelp(Me, True)
        Me.Size = New System.Drawing.Size(286, 310)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.SearchDepth, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents FileNameTextbox As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents BrowseFilenameButton As System.Windows.Forms.Button
    Friend WithEvents PathTextbox As System.Windows.Forms.TextBox
    Friend WithEvents PropertyTextbox As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents SpecialFolderCombo As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents SpecialFolderCheckbox As System.Windows.Forms.CheckBox
    Friend WithEvents SearchDepth As System.Windows.Forms.NumericUpDown

End Class
