<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BuildResultsControl
    Inherits System.Windows.Forms.UserControl

    'UserControl1 overrides dispose to clean up the component list.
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
        Me.BuildFailureDetailsLink = New System.Windows.Forms.LinkLabel()
        Me.StatusBar1 = New System.Windows.Forms.StatusBar()
        Me.BuildOutputLabel = New System.Windows.Forms.Label()
        Me.BuildOutputLink = New System.Windows.Forms.LinkLabel()
        Me.Results = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'BuildFailureDetailsLink
        '
        Me.BuildFailureDetailsLink.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BuildFailureDetailsLink.Links.Add(New System.Windows.Forms.LinkLabel.Link(0, 15))
        Me.BuildFailureDetailsLink.Location = New System.Drawing.Point(293, 3)
        Me.BuildFailureDetailsLink.Name = "BuildFailureDetailsLink"
        Me.BuildFailureDetailsLink.TabIndex = 9
        Me.BuildFailureDetailsLink.TabStop = True
        Me.BuildFailureDetailsLink.Text = "Failure Details"
        '
        'StatusBar1
        '
        Me.StatusBar1.Location = New System.Drawing.Point(0, 179)
        Me.StatusBar1.Name = "StatusBar1"
        Me.StatusBar1.Size = New System.Drawing.Size(402, 22)
        Me.StatusBar1.TabIndex = 8
        '
        'BuildOutputLabel
        '
        Me.BuildOutputLabel.Location = New System.Drawing.Point(5, 2)
        Me.BuildOutputLabel.Name = "BuildOutputLabel"
        Me.BuildOutputLabel.Size = New System.Drawing.Size(73, 23)
        Me.BuildOutputLabel.TabIndex = 7
        Me.BuildOutputLabel.Text = "Build Output:"
        '
        'BuildOutputLink
        '
        Me.BuildOutputLink.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BuildOutputLink.AutoEllipsis = True
        Me.BuildOutputLink.Links.Add(New System.Windows.Forms.LinkLabel.Link(0, 10))
        Me.BuildOutputLink.Location = New System.Drawing.Point(80, 2)
        Me.BuildOutputLink.Name = "BuildOutputLink"
        Me.BuildOutputLink.Size = New System.Drawing.Size(319, 23)
        Me.BuildOutputLink.TabIndex = 6
        Me.BuildOutputLink.TabStop = True
        Me.BuildOutputLink.Text = "LinkLabel1"
        '
        'Results
        '
        Me.Results.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Results.Location = New System.Drawing.Point(5, 29)
        Me.Results.Multiline = True
        Me.Results.Name = "Results"
        Me.Results.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.Results.Size = New System.Drawing.Size(394, 138)
        Me.Results.TabIndex = 5
        '
        'BuildResultsControl
        '
        Me.Controls.Add(Me.BuildFailureDetailsLink)
        Me.Controls.Add(Me.StatusBar1)
        Me.Controls.Add(Me.BuildOutputLabel)
        Me.Controls.Add(Me.BuildOutputLink)
        Me.Controls.Add(Me.Results)
        Me.Name = "BuildResultsControl"
        Me.Size = New System.Drawing.Size(402, 201)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents BuildFailureDetailsLink As System.Windows.Forms.LinkLabel
    Friend WithEvents StatusBar1 As System.Windows.Forms.StatusBar
    Friend WithEvents BuildOutputLabel As System.Windows.Forms.Label
    Friend WithEvents BuildOutputLink As System.Windows.Forms.LinkLabel
    Friend WithEvents Results As System.Windows.Forms.TextBox

End Class
