<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UserExceptionForm
    Inherits System.Windows.Forms.Form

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
        Me.components = New System.ComponentModel.Container
        Me.IgnoreButton = New System.Windows.Forms.Button
        Me.QuitButton = New System.Windows.Forms.Button
        Me.DetailsTextbox = New System.Windows.Forms.TextBox
        Me.DetailsButton = New System.Windows.Forms.Button
        Me.SaveButton = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ClipboardButton = New System.Windows.Forms.Button
        Me.MessagePanel = New System.Windows.Forms.Panel
        Me.MessageTextBox = New System.Windows.Forms.TextBox
        Me.DetailsPanel = New System.Windows.Forms.Panel
        Me.EMailButton = New System.Windows.Forms.Button
        Me.MessagePanel.SuspendLayout()
        Me.DetailsPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'IgnoreButton
        '
        Me.IgnoreButton.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.IgnoreButton.Location = New System.Drawing.Point(106, 120)
        Me.IgnoreButton.Name = "IgnoreButton"
        Me.IgnoreButton.Size = New System.Drawing.Size(75, 23)
        Me.IgnoreButton.TabIndex = 1
        Me.IgnoreButton.Text = "&Ignore"
        '
        'QuitButton
        '
        Me.QuitButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.QuitButton.Location = New System.Drawing.Point(205, 120)
        Me.QuitButton.Name = "QuitButton"
        Me.QuitButton.Size = New System.Drawing.Size(75, 23)
        Me.QuitButton.TabIndex = 2
        Me.QuitButton.Text = "&Quit"
        '
        'DetailsTextbox
        '
        Me.DetailsTextbox.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DetailsTextbox.Location = New System.Drawing.Point(4, 4)
        Me.DetailsTextbox.Multiline = True
        Me.DetailsTextbox.Name = "DetailsTextbox"
        Me.DetailsTextbox.Size = New System.Drawing.Size(293, 77)
        Me.DetailsTextbox.TabIndex = 3
        '
        'DetailsButton
        '
        Me.DetailsButton.Location = New System.Drawing.Point(13, 120)
        Me.DetailsButton.Name = "DetailsButton"
        Me.DetailsButton.Size = New System.Drawing.Size(75, 23)
        Me.DetailsButton.TabIndex = 4
        Me.DetailsButton.Text = "&Details >>"
        '
        'SaveButton
        '
        Me.SaveButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.SaveButton.Location = New System.Drawing.Point(4, 88)
        Me.SaveButton.Name = "SaveButton"
        Me.SaveButton.Size = New System.Drawing.Size(101, 23)
        Me.SaveButton.TabIndex = 5
        Me.SaveButton.Text = "&Save to File..."
        '
        'ClipboardButton
        '
        Me.ClipboardButton.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.ClipboardButton.Location = New System.Drawing.Point(112, 88)
        Me.ClipboardButton.Name = "ClipboardButton"
        Me.ClipboardButton.Size = New System.Drawing.Size(103, 23)
        Me.ClipboardButton.TabIndex = 6
        Me.ClipboardButton.Text = "&Copy to Clipboard"
        '
        'MessagePanel
        '
        Me.MessagePanel.Controls.Add(Me.MessageTextBox)
        Me.MessagePanel.Location = New System.Drawing.Point(13, 13)
        Me.MessagePanel.Name = "MessagePanel"
        Me.MessagePanel.Size = New System.Drawing.Size(300, 100)
        Me.MessagePanel.TabIndex = 7
        '
        'MessageTextBox
        '
        Me.MessageTextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MessageTextBox.Location = New System.Drawing.Point(0, 0)
        Me.MessageTextBox.Multiline = True
        Me.MessageTextBox.Name = "MessageTextBox"
        Me.MessageTextBox.Size = New System.Drawing.Size(300, 100)
        Me.MessageTextBox.TabIndex = 0
        '
        'DetailsPanel
        '
        Me.DetailsPanel.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DetailsPanel.Controls.Add(Me.EMailButton)
        Me.DetailsPanel.Controls.Add(Me.SaveButton)
        Me.DetailsPanel.Controls.Add(Me.DetailsTextbox)
        Me.DetailsPanel.Controls.Add(Me.ClipboardButton)
        Me.DetailsPanel.Location = New System.Drawing.Point(13, 150)
        Me.DetailsPanel.Name = "DetailsPanel"
        Me.DetailsPanel.Size = New System.Drawing.Size(300, 118)
        Me.DetailsPanel.TabIndex = 8
        '
        'EMailButton
        '
        Me.EMailButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.EMailButton.Location = New System.Drawing.Point(222, 88)
        Me.EMailButton.Name = "EMailButton"
        Me.EMailButton.Size = New System.Drawing.Size(75, 23)
        Me.EMailButton.TabIndex = 7
        Me.EMailButton.Text = "&E-Mail"
        '
        'UserExceptionForm
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(325, 273)
        Me.Controls.Add(Me.DetailsPanel)
        Me.Controls.Add(Me.MessagePanel)
        Me.Controls.Add(Me.DetailsButton)
        Me.Controls.Add(Me.QuitButton)
        Me.Controls.Add(Me.IgnoreButton)
        Me.Name = "UserExceptionForm"
        Me.Text = "Exception"
        Me.MessagePanel.ResumeLayout(False)
        Me.MessagePanel.PerformLayout()
        Me.DetailsPanel.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents IgnoreButton As System.Windows.Forms.Button
    Friend WithEvents QuitButton As System.Windows.Forms.Button
    Friend WithEvents DetailsTextbox As System.Windows.Forms.TextBox
    Friend WithEvents DetailsButton As System.Windows.Forms.Button
    Friend WithEvents SaveButton As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ClipboardButton As System.Windows.Forms.Button
    Friend WithEvents MessagePanel As System.Windows.Forms.Panel
    Friend WithEvents DetailsPanel As System.Windows.Forms.Panel
    Friend WithEvents EMailButton As System.Windows.Forms.Button
    Friend WithEvents MessageTextBox As System.Windows.Forms.TextBox
End Class
