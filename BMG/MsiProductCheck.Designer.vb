<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MsiProductCheck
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
        Me.ProductCodeTextbox = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.FeatureTextbox = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(11, 6)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(200, 23)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "MSI Product Check"
        '
        'Label5
        '
        Me.Label5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label5.Location = New System.Drawing.Point(24, 25)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(252, 16)
        Me.Label5.TabIndex = 11
        Me.Label5.Text = "Reads the install state of an MSI product."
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
        Me.Label2.Text = "Product Code:"
        '
        'ProductCodeTextbox
        '
        Me.ProductCodeTextbox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ProductCodeTextbox.Location = New System.Drawing.Point(21, 124)
        Me.ProductCodeTextbox.Name = "ProductCodeTextbox"
        Me.ProductCodeTextbox.Size = New System.Drawing.Size(253, 20)
        Me.ProductCodeTextbox.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(15, 150)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(200, 18)
        Me.Label3.TabIndex = 14
        Me.Label3.Text = "Feature:"
        '
        'FeatureTextbox
        '
        Me.FeatureTextbox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FeatureTextbox.Location = New System.Drawing.Point(21, 169)
        Me.FeatureTextbox.Name = "FeatureTextbox"
        Me.FeatureTextbox.Size = New System.Drawing.Size(253, 20)
        Me.FeatureTextbox.TabIndex = 2
        '
        'MsiProductCheck
        '
        Me.AutoScroll = True
        Me.Controls.Add(Me.FeatureTextbox)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.ProductCodeTextbox)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.PropertyTextbox)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Name = "MsiProductCheck"
        Me.Size = New System.Drawing.Size(286, 310)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PropertyTextbox As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ProductCodeTextbox As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents FeatureTextbox As System.Windows.Forms.TextBox

End Class
