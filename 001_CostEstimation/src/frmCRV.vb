''' <summary>
''' Shows a report in its viewer crv; the caller sets crv.ReportSource and opens it modally.
''' Esc closes it.
''' </summary>
Public Class frmCRV
    Private Sub frmCRV_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = GetMenuName(Me.Name)
    End Sub

    Private Sub frmCRV_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub
End Class
