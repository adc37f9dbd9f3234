<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BuildResultsForm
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
        Me.BuildResultsControl1 = New BMG.BuildResultsControl
        Me.SuspendLayout()
        '
        'BuildResultsControl1
        '
        Me.BuildResultsControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BuildResultsControl1.Location = New System.Drawing.Point(0, 0)
        Me.BuildResultsControl1.Name = "BuildResultsControl1"
        Me.BuildResultsControl1.Size = New System.Drawing.Size(405, 218)
        Me.BuildResultsControl1.TabIndex = 0
        '
        'BuildResultsForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(5.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(405, 218)
        Me.Controls.Add(Me.BuildResultsControl1)
        Me.Name = "BuildResultsForm"
        Me.Text = "Build Results"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents BuildResultsControl1 As BMG.BuildResultsControl
End Class
