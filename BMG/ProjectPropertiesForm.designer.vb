<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ProjectPropertiesForm
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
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
        Me.OKButton = New System.Windows.Forms.Button
        Me.CancelBtn = New System.Windows.Forms.Button
        Me.CultureCombo = New System.Windows.Forms.ComboBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.PackagesDirectory = New System.Windows.Forms.Label
        Me.BrowseButton = New System.Windows.Forms.Button
        Me.SpecifiedDirectory = New System.Windows.Forms.TextBox
        Me.SpecifiedRadio = New System.Windows.Forms.RadioButton
        Me.PackagesRadio = New System.Windows.Forms.RadioButton
        Me.Label2 = New System.Windows.Forms.Label
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'OKButton
        '
        Me.OKButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.OKButton.Location = New System.Drawing.Point(153, 249)
        Me.OKButton.Margin = New System.Windows.Forms.Padding(3, 3, 1, 3)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.Size = New System.Drawing.Size(75, 23)
        Me.OKButton.TabIndex = 10
        Me.OKButton.Text = "OK"
        '
        'CancelBtn
        '
        Me.CancelBtn.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CancelBtn.Location = New System.Drawing.Point(231, 249)
        Me.CancelBtn.Margin = New System.Windows.Forms.Padding(1, 3, 3, 3)
        Me.CancelBtn.Name = "CancelBtn"
        Me.CancelBtn.Size = New System.Drawing.Size(75, 23)
        Me.CancelBtn.TabIndex = 13
        Me.CancelBtn.Text = "Cancel"
        '
        'CultureCombo
        '
        Me.CultureCombo.FormattingEnabled = True
        Me.CultureCombo.Location = New System.Drawing.Point(86, 13)
        Me.CultureCombo.Name = "CultureCombo"
        Me.CultureCombo.Size = New System.Drawing.Size(140, 21)
        Me.CultureCombo.TabIndex = 12
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.PackagesDirectory)
        Me.GroupBox1.Controls.Add(Me.BrowseButton)
        Me.GroupBox1.Controls.Add(Me.SpecifiedDirectory)
        Me.GroupBox1.Controls.Add(Me.SpecifiedRadio)
        Me.GroupBox1.Controls.Add(Me.PackagesRadio)
        Me.GroupBox1.Location = New System.Drawing.Point(10, 55)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(296, 184)
        Me.GroupBox1.TabIndex = 9
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Build Location Settings"
        '
        'PackagesDirectory
        '
        Me.PackagesDirectory.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PackagesDirectory.Location = New System.Drawing.Point(44, 48)
        Me.PackagesDirectory.Name = "PackagesDirectory"
        Me.PackagesDirectory.Size = New System.Drawing.Size(246, 40)
        Me.PackagesDirectory.TabIndex = 4
        Me.PackagesDirectory.Text = "..."
        '
        'BrowseButton
        '
        Me.BrowseButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BrowseButton.Location = New System.Drawing.Point(264, 118)
        Me.BrowseButton.Name = "BrowseButton"
        Me.BrowseButton.Size = New System.Drawing.Size(26, 23)
        Me.BrowseButton.TabIndex = 3
        Me.BrowseButton.Text = "..."
        '
        'SpecifiedDirectory
        '
        Me.SpecifiedDirectory.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SpecifiedDirectory.Location = New System.Drawing.Point(44, 118)
        Me.SpecifiedDirectory.Name = "SpecifiedDirectory"
        Me.SpecifiedDirectory.Size = New System.Drawing.Size(213, 20)
        Me.SpecifiedDirectory.TabIndex = 2
        '
        'SpecifiedRadio
        '
        Me.SpecifiedRadio.Location = New System.Drawing.Point(25, 88)
        Me.SpecifiedRadio.Name = "SpecifiedRadio"
        Me.SpecifiedRadio.Size = New System.Drawing.Size(118, 24)
        Me.SpecifiedRadio.TabIndex = 1
        Me.SpecifiedRadio.Text = "Specified Directory"
        '
        'PackagesRadio
        '
        Me.PackagesRadio.Location = New System.Drawing.Point(26, 24)
        Me.PackagesRadio.Name = "PackagesRadio"
        Me.PackagesRadio.Size = New System.Drawing.Size(243, 24)
        Me.PackagesRadio.TabIndex = 0
        Me.PackagesRadio.Text = "Visual Studio Packages Directory"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(10, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(100, 52)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "Default Culture:"
        '
        'ProjectPropertiesForm
        '
        Me.ClientSize = New System.Drawing.Size(317, 287)
        Me.Controls.Add(Me.OKButton)
        Me.Controls.Add(Me.CancelBtn)
        Me.Controls.Add(Me.CultureCombo)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label2)
        Me.Name = "ProjectPropertiesForm"
        Me.Text = "Project Properties"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents OKButton As System.Windows.Forms.Button
    Friend WithEvents CancelBtn As System.Windows.Forms.Button
    Friend WithEvents CultureCombo As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents PackagesDirectory As System.Windows.Forms.Label
    Friend WithEvents BrowseButton As System.Windows.Forms.Button
    Friend WithEvents SpecifiedDirectory As System.Windows.Forms.TextBox
    Friend WithEvents SpecifiedRadio As System.Windows.Forms.RadioButton
    Friend WithEvents PackagesRadio As System.Windows.Forms.RadioButton
    Friend WithEvents Label2 As System.Windows.Forms.Label

End Class
