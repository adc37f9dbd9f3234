Partial Class UIChecks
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UIChecks))
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.ChecksList = New System.Windows.Forms.ListView()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.RemoveMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SmallImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.FileCheckButton = New System.Windows.Forms.ToolStripButton()
        Me.RegistryCheckButton = New System.Windows.Forms.ToolStripButton()
        Me.RegistryFileCheckButton = New System.Windows.Forms.ToolStripButton()
        Me.MsiProductCheckButton = New System.Windows.Forms.ToolStripButton()
        Me.ExternalCheckButton = New System.Windows.Forms.ToolStripButton()
        Me.GACToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider()
        Me.Panel2.SuspendLayout()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.SplitContainer1)
        Me.Panel2.Controls.Add(Me.ToolStrip1)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 60)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(513, 344)
        Me.Panel2.TabIndex = 13
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 27)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.ChecksList)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.AutoScroll = True
        Me.SplitContainer1.Size = New System.Drawing.Size(513, 317)
        Me.SplitContainer1.SplitterDistance = 171
        Me.SplitContainer1.TabIndex = 6
        Me.SplitContainer1.Text = "SplitContainer1"
        '
        'ChecksList
        '
        Me.ChecksList.ContextMenuStrip = Me.ContextMenuStrip1
        Me.ChecksList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ChecksList.LargeImageList = Me.SmallImageList
        Me.ChecksList.Location = New System.Drawing.Point(0, 0)
        Me.ChecksList.Name = "ChecksList"
        Me.ChecksList.Size = New System.Drawing.Size(171, 317)
        Me.ChecksList.SmallImageList = Me.SmallImageList
        Me.ChecksList.TabIndex = 0
        Me.ChecksList.View = System.Windows.Forms.View.List
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.BackColor = System.Drawing.SystemColors.Menu
        Me.ContextMenuStrip1.Enabled = True
        Me.ContextMenuStrip1.GripMargin = New System.Windows.Forms.Padding(2)
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RemoveMenuItem})
        Me.ContextMenuStrip1.Location = New System.Drawing.Point(19, 38)
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(103, 26)
        '
        'RemoveMenuItem
        '
        Me.RemoveMenuItem.Name = "RemoveMenuItem"
        Me.RemoveMenuItem.Text = "Remove"
        '
        'SmallImageList
        '
        Me.SmallImageList.ImageStream = CType(resources.GetObject("SmallImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.SmallImageList.Images.SetKeyName(0, "assembly.ico")
        Me.SmallImageList.Images.SetKeyName(1, "External.ICO")
        Me.SmallImageList.Images.SetKeyName(2, "file.ico")
        Me.SmallImageList.Images.SetKeyName(3, "Registry.ico")
        Me.SmallImageList.Images.SetKeyName(4, "RegistryFile.ico")
        Me.SmallImageList.Images.SetKeyName(5, "setup.ico")
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AllowMerge = False
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileCheckButton, Me.RegistryCheckButton, Me.RegistryFileCheckButton, Me.MsiProductCheckButton, Me.ExternalCheckButton, Me.GACToolStripButton})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(513, 25)
        Me.ToolStrip1.TabIndex = 7
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'FileCheckButton
        '
        Me.FileCheckButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.FileCheckButton.Image = My.Resources.Resources.file
        Me.FileCheckButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.FileCheckButton.Name = "FileCheckButton"
        Me.FileCheckButton.Text = "File Check"
        '
        'RegistryCheckButton
        '
        Me.RegistryCheckButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.RegistryCheckButton.Image = My.Resources.Resources.Registry
        Me.RegistryCheckButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.RegistryCheckButton.Name = "RegistryCheckButton"
        Me.RegistryCheckButton.Text = "Registry Check"
        '
        'RegistryFileCheckButton
        '
        Me.RegistryFileCheckButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.RegistryFileCheckButton.Image = My.Resources.Resources.RegistryFile
        Me.RegistryFileCheckButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.RegistryFileCheckButton.Name = "RegistryFileCheckButton"
        Me.RegistryFileCheckButton.Text = "Registry File Check"
        '
        'MsiProductCheckButton
        '
        Me.MsiProductCheckButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.MsiProductCheckButton.Image = My.Resources.Resources.setup
        Me.MsiProductCheckButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.MsiProductCheckButton.Name = "MsiProductCheckButton"
        Me.MsiProductCheckButton.Text = "MSI Product Check"
        '
        'ExternalCheckButton
        '
        Me.ExternalCheckButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ExternalCheckButton.Image = My.Resources.Resources.External
        Me.ExternalCheckButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ExternalCheckButton.Name = "ExternalCheckButton"
        Me.ExternalCheckButton.Text = "External Check"
        '
        'GACToolStripButton
        '
        Me.GACToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.GACToolStripButton.Image = My.Resources.Resources.assemblyicon
        Me.GACToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.GACToolStripButton.Name = "GACToolStripButton"
        Me.GACToolStripButton.Text = "Assembly GAC Check"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(513, 60)
        Me.Panel1.TabIndex = 12
        '
        'Label2
        '
        Me.Label2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.Location = New System.Drawing.Point(4, 21)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(506, 38)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Various checks that can be used to determine if a file should be run. The resul" & _
            "t of the check is put into a Property which is used by an Install Condition."
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(1, 1)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(136, 23)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "System Checks"
        '
        'HelpProvider1
        '
        Me.HelpProvider1.HelpNamespace = "Bootstrapper Manifest Generator Help.chm"
        '
        'UIChecks
        '
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.HelpProvider1.SetHelpKeyword(Me, "systemchecks.html")
        Me.HelpProvider1.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.Topic)
        Me.Name = "UIChecks"
        Me.HelpProvider1.SetShowHelp(Me, True)
        Me.Size = New System.Drawing.Size(513, 404)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ToolStrip1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents ChecksList As System.Windows.Forms.ListView
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents RemoveMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FileCheckButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents RegistryCheckButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents RegistryFileCheckButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents MsiProductCheckButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ExternalCheckButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents GACToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents SmallImageList As System.Windows.Forms.ImageList

End Class
