<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEditUser
    Inherits CostEstimation.frmAddUser

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.SuspendLayout()
        '
        'txtUserName
        '
        Me.txtUserName.Enabled = False
        '
        'Label4
        '
        Me.Label4.Text = "New password"
        '
        'frmEditUser
        '
        Me.Name = "frmEditUser"
        Me.Text = "frmEditUser"
        Me.ResumeLayout(False)

    End Sub
End Class
