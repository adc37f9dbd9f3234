<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RegistryFileCheck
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
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PropertyTextbox = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.KeyTextbox = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ValueTextbox = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.FileNameTextbox = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.SearchDepth = New System.Windows.Forms.NumericUpDown()
        CType(Me.SearchDepth, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(11, 6)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(200, 23)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "Registry/File Check"
        '
        'Label5
        '
        Me.Label5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label5.Location = New System.Drawing.Point(24, 25)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(252, 16)
        Me.Label5.TabIndex = 11
        Me.Label5.Text = "Looks for a file whose path is in the registry."
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(15, 60)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(200, 18)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = "Property for Result:"
        '
        'PropertyTextbox
        '
        Me.PropertyTextbox.Location = New System.Drawing.Point(21, 79)
        Me.PropertyTextbox.Name = "PropertyTextbox"
        Me.PropertyTextbox.Size = New System.Drawing.Size(137, 20)
        Me.PropertyTextbox.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(15, 105)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(200, 18)
        Me.Label2.TabIndex = 13
        Me.Label2.Text = "Registry Key:"
        '
        'KeyTextbox
        '
        Me.KeyTextbox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.KeyTextbox.Location = New System.Drawing.Point(21, 124)
        Me.KeyTextbox.Name = "KeyTextbox"
        Me.KeyTextbox.Size = New System.Drawing.Size(253, 20)
        Me.KeyTextbox.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(15, 150)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(200, 18)
        Me.Label3.TabIndex = 14
        Me.Label3.Text = "Value Name:"
        '
        'ValueTextbox
        '
        Me.ValueTextbox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ValueTextbox.Location = New System.Drawing.Point(21, 169)
        Me.ValueTextbox.Name = "ValueTextbox"
        Me.ValueTextbox.Size = New System.Drawing.Size(253, 20)
        Me.ValueTextbox.TabIndex = 2
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(15, 195)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(200, 18)
        Me.Label6.TabIndex = 15
        Me.Label6.Text = "File Name:"
        '
        'FileNameTextbox
        '
        Me.FileNameTextbox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FileNameTextbox.Location = New System.Drawing.Point(21, 214)
        Me.FileNameTextbox.Name = "FileNameTextbox"
        Me.FileNameTextbox.Size = New System.Drawing.Size(253, 20)
        Me.FileNameTextbox.TabIndex = 3
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(15, 240)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(200, 18)
        Me.Label7.TabIndex = 16
        Me.Label7.Text = "Search Depth:"
        '
        'SearchDepth
        '
        Me.SearchDepth.Location = New System.Drawing.Point(21, 259)
        Me.SearchDepth.Name = "SearchDepth"
        Me.SearchDepth.Size = New System.Drawing.Size(48, 20)
        Me.SearchDepth.TabIndex = 4
        '
        'RegistryFileCheck
        '
        Me.AutoScroll = True
        Me.Controls.Add(Me.SearchDepth)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.FileNameTextbox)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.ValueTextbox)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.KeyTextbox)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.PropertyTextbox)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Name = "RegistryFileCheck"
        Me.Size = New System.Drawing.Size(286, 310)
        CType(Me.SearchDepth, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PropertyTextbox As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents KeyTextbox As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ValueTextbox As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents FileNameTextbox As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents SearchDepth As System.Windows.Forms.NumericUpDown

End Class
