<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEditFunc
    Inherits CostEstimation.frmAddFunc

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.SuspendLayout()
        '
        'frmEditFunc
        '
        Me.Name = "frmEditFunc"
        Me.Text = "frmEditFunc"
        Me.ResumeLayout(False)

    End Sub
End Class
