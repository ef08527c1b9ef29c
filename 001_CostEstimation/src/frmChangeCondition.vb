''' <summary>
''' Lets the user tick which settings to change, then on save opens the matching modal dialogs one
''' at a time: constants/threshold, then projects, then cost drivers.
''' </summary>
Public Class frmChangeCondition
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()

    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click

        ' Constant and threshold changes share one dialog, so ticking either or both opens it only
        ' once.
        If chkChangeConstant.Checked = True Or chkChangeThreshold.Checked = True Then
            Dim fConstVal As New frmConstValue()
            fConstVal.ShowDialog()
        End If
        If chkInputProject.Checked = True Then
            Dim fInputProject As New frmProjects()
            fInputProject.ShowDialog()
        End If
        If chkChangeCostDriver.Checked = True Then
            Dim frm As New frmCostDrivers()
            frm.ShowDialog()
        End If

    End Sub

    Private Sub frmChangeCondition_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = GetMenuName(Me.Name)
        ' Enter runs save and Esc closes the form.
        Me.AcceptButton = Me.cmdSave
        Me.CancelButton = Me.cmdClose
    End Sub
End Class
