<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UIInstallFile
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.FilePathTextbox = New System.Windows.Forms.TextBox()
        Me.BrowseButton = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ArgumentsTextbox = New System.Windows.Forms.TextBox()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.UiChecks1 = New BMG.UIChecks()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.UiInstallConditions1 = New BMG.UIInstallConditions()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.UiExitCodes1 = New BMG.UIExitCodes()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(4, 3)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(136, 23)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Install File"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 33)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(70, 17)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "File:"
        '
        'FilePathTextbox
        '
        Me.FilePathTextbox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FilePathTextbox.Location = New System.Drawing.Point(84, 30)
        Me.FilePathTextbox.Name = "FilePathTextbox"
        Me.FilePathTextbox.Size = New System.Drawing.Size(348, 20)
        Me.FilePathTextbox.TabIndex = 2
        '
        'BrowseButton
        '
        Me.BrowseButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BrowseButton.Location = New System.Drawing.Point(438, 28)
        Me.BrowseButton.Name = "BrowseButton"
        Me.BrowseButton.Size = New System.Drawing.Size(75, 23)
        Me.BrowseButton.TabIndex = 3
        Me.BrowseButton.Text = "Browse..."
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 59)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(70, 17)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Arguments:"
        '
        'ArgumentsTextbox
        '
        Me.ArgumentsTextbox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ArgumentsTextbox.Location = New System.Drawing.Point(84, 56)
        Me.ArgumentsTextbox.Name = "ArgumentsTextbox"
        Me.ArgumentsTextbox.Size = New System.Drawing.Size(429, 20)
        Me.ArgumentsTextbox.TabIndex = 5
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Location = New System.Drawing.Point(0, 84)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(521, 430)
        Me.TabControl1.TabIndex = 6
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.UiChecks1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(513, 404)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "System Checks"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'UiChecks1
        '
        Me.UiChecks1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UiChecks1.Location = New System.Drawing.Point(0, 0)
        Me.UiChecks1.Name = "UiChecks1"
        Me.UiChecks1.Size = New System.Drawing.Size(513, 404)
        Me.UiChecks1.TabIndex = 0
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.UiInstallConditions1)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(513, 404)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Install Conditions"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'UiInstallConditions1
        '
        Me.UiInstallConditions1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UiInstallConditions1.Location = New System.Drawing.Point(0, 0)
        Me.UiInstallConditions1.Name = "UiInstallConditions1"
        Me.UiInstallConditions1.Size = New System.Drawing.Size(513, 404)
        Me.UiInstallConditions1.TabIndex = 0
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.UiExitCodes1)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(513, 404)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Exit Codes"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'UiExitCodes1
        '
        Me.UiExitCodes1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UiExitCodes1.Location = New System.Drawing.Point(0, 0)
        Me.UiExitCodes1.Name = "UiExitCodes1"
        Me.UiExitCodes1.Size = New System.Drawing.Size(513, 404)
        Me.UiExitCodes1.TabIndex = 0
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.Filter = "Installers (*.exe;*.msi)|*.exe;*.msi|All Files (*.*)|*.*"
        '
        'UIInstallFile
        '
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.ArgumentsTextbox)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.BrowseButton)
        Me.Controls.Add(Me.FilePathTextbox)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Name = "UIInstallFile"
        Me.Size = New System.Drawing.Size(521, 514)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents FilePathTextbox As System.Windows.Forms.TextBox
    Friend WithEvents BrowseButton As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ArgumentsTextbox As System.Windows.Forms.TextBox
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents UiChecks1 As BMG.UIChecks
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents UiInstallConditions1 As BMG.UIInstallConditions
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents UiExitCodes1 As BMG.UIExitCodes
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
End Class
