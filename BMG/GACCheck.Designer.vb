<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class GACCheck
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
        Me.AssemblyNameTextbox = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.PublicKeyTokenTextbox = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.VersionTextbox = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.LanguageTextbox = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.ProcessorArchitectureTextbox = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(11, 6)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(200, 23)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "GAC Check"
        '
        'Label5
        '
        Me.Label5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label5.Location = New System.Drawing.Point(24, 25)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(252, 16)
        Me.Label5.TabIndex = 11
        Me.Label5.Text = "Looks for an assembly in the GAC."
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
        Me.Label2.Text = "Assembly Name:"
        '
        'AssemblyNameTextbox
        '
        Me.AssemblyNameTextbox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.AssemblyNameTextbox.Location = New System.Drawing.Point(21, 124)
        Me.AssemblyNameTextbox.Name = "AssemblyNameTextbox"
        Me.AssemblyNameTextbox.Size = New System.Drawing.Size(253, 20)
        Me.AssemblyNameTextbox.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(15, 150)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(200, 18)
        Me.Label3.TabIndex = 14
        Me.Label3.Text = "Public Key Token:"
        '
        'PublicKeyTokenTextbox
        '
        Me.PublicKeyTokenTextbox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PublicKeyTokenTextbox.Location = New System.Drawing.Point(21, 169)
        Me.PublicKeyTokenTextbox.Name = "PublicKeyTokenTextbox"
        Me.PublicKeyTokenTextbox.Size = New System.Drawing.Size(253, 20)
        Me.PublicKeyTokenTextbox.TabIndex = 2
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(15, 195)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(200, 18)
        Me.Label6.TabIndex = 15
        Me.Label6.Text = "Version:"
        '
        'VersionTextbox
        '
        Me.VersionTextbox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.VersionTextbox.Location = New System.Drawing.Point(21, 214)
        Me.VersionTextbox.Name = "VersionTextbox"
        Me.VersionTextbox.Size = New System.Drawing.Size(253, 20)
        Me.VersionTextbox.TabIndex = 3
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(15, 240)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(200, 18)
        Me.Label7.TabIndex = 16
        Me.Label7.Text = "Language:"
        '
        'LanguageTextbox
        '
        Me.LanguageTextbox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LanguageTextbox.Location = New System.Drawing.Point(21, 259)
        Me.LanguageTextbox.Name = "LanguageTextbox"
        Me.LanguageTextbox.Size = New System.Drawing.Size(253, 20)
        Me.LanguageTextbox.TabIndex = 4
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(15, 285)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(200, 18)
        Me.Label8.TabIndex = 17
        Me.Label8.Text = "Processor Architecture:"
        '
        'ProcessorArchitectureTextbox
        '
        Me.ProcessorArchitectureTextbox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ProcessorArchitectureTextbox.Location = New System.Drawing.Point(21, 304)
        Me.ProcessorArchitectureTextbox.Name = "ProcessorArchitectureTextbox"
        Me.ProcessorArchitectureTextbox.Size = New System.Drawing.Size(253, 20)
        Me.ProcessorArchitectureTextbox.TabIndex = 5
        '
        'GACCheck
        '
        Me.AutoScroll = True
        Me.Controls.Add(Me.ProcessorArchitectureTextbox)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.LanguageTextbox)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.VersionTextbox)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.PublicKeyTokenTextbox)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.AssemblyNameTextbox)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.PropertyTextbox)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Name = "GACCheck"
        Me.Size = New System.Drawing.Size(286, 335)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PropertyTextbox As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents AssemblyNameTextbox As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents PublicKeyTokenTextbox As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents VersionTextbox As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents LanguageTextbox As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents ProcessorArchitectureTextbox As System.Windows.Forms.TextBox

End Class
