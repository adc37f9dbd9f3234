<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UIPackage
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
        Me.ProductCodeTextbox = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ProductNameTextbox = New System.Windows.Forms.TextBox()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.UiChecks1 = New BMG.UIChecks()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.UiSchedules1 = New BMG.UISchedules()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(4, 3)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(136, 23)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Package"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 33)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(90, 17)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Product Code:"
        '
        'ProductCodeTextbox
        '
        Me.ProductCodeTextbox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ProductCodeTextbox.Location = New System.Drawing.Point(104, 30)
        Me.ProductCodeTextbox.Name = "ProductCodeTextbox"
        Me.ProductCodeTextbox.Size = New System.Drawing.Size(409, 20)
        Me.ProductCodeTextbox.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 59)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(90, 17)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Product Name:"
        '
        'ProductNameTextbox
        '
        Me.ProductNameTextbox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ProductNameTextbox.Location = New System.Drawing.Point(104, 56)
        Me.ProductNameTextbox.Name = "ProductNameTextbox"
        Me.ProductNameTextbox.Size = New System.Drawing.Size(409, 20)
        Me.ProductNameTextbox.TabIndex = 4
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(0, 84)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(521, 430)
        Me.TabControl1.TabIndex = 5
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
        Me.TabPage2.Controls.Add(Me.UiSchedules1)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(513, 404)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Schedules"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'UiSchedules1
        '
        Me.UiSchedules1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UiSchedules1.Location = New System.Drawing.Point(0, 0)
        Me.UiSchedules1.Name = "UiSchedules1"
        Me.UiSchedules1.Size = New System.Drawing.Size(513, 404)
        Me.UiSchedules1.TabIndex = 0
        '
        'UIPackage
        '
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.ProductNameTextbox)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.ProductCodeTextbox)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Name = "UIPackage"
        Me.Size = New System.Drawing.Size(521, 514)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ProductCodeTextbox As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ProductNameTextbox As System.Windows.Forms.TextBox
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents UiChecks1 As BMG.UIChecks
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents UiSchedules1 As BMG.UISchedules
End Class
