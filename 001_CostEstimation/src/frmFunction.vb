''' <summary>
''' Lists the menu functions stored in table C008 for the system code chosen in the combo box, and
''' lets the user add, edit or delete them. At load the combo is filled from C016 in srtord order,
''' and then the first list is fetched. GetData rebuilds the grid and row count from a fresh query,
''' and it runs again after each add, edit or delete so the grid shows the change. The shared
''' dataset ds holds the last result and is disposed when the close button is used. Edit hands the
''' current row's four columns to the edit form before showing it modally.
''' </summary>
Public Class frmFunction
    Private ds As DataSet

    Private Sub frmFunction_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim dr As OracleClient.OracleDataReader
        Dim sql As String = ""

        Me.Text = modCOMMON.GetMenuName(Me.Name)

        sql = "SELECT swp_code FROM C016 ORDER BY srtord"
        dr = modCOMMON.GetOracleDataReader(sql, cnnPCPACK)
        While dr.Read
            cboSWP_Code.Items.Add(dr("swp_code"))
        End While
        ' Picking index 0 selects the first code by srtord, so the GetData call at load queries
        ' that system; this needs C016 to return at least one row.
        cboSWP_Code.SelectedIndex = 0
        dr.Close()
        dr = Nothing

        GetData()
    End Sub

    Private Sub GetData()
        ' Doubling quotes keeps the text inside one SQL literal; because LIKE is used, a % or _ in
        ' the combo text acts as a wildcard, so 'A%' lists every code starting with A.
        Dim sql As String = String.Format("SELECT actflg, swp_code, menu_id, menu_name FROM C008 WHERE swp_code LIKE '{0}' ORDER BY menu_name", cboSWP_Code.Text.Replace("'", "''"))
        ds = modPC_PACK.GetOracleDataset(sql, cnnPCPACK)

        ' Clearing the source first means an empty result leaves the grid blank instead of still
        ' showing the previous system's rows.
        dgvFuncList.DataSource = Nothing
        If ds.Tables(0).Rows.Count > 0 Then
            dgvFuncList.DataSource = ds.Tables(0)
            dgvFuncList.AutoResizeColumns()
            lblRowCount.Text = ds.Tables(0).Rows.Count
        Else
            lblRowCount.Text = "0"
        End If
    End Sub

    Private Function IsValidEntry() As Boolean
        Dim flag As Boolean = True
        ' Clears any earlier error icon so only this check decides what is shown.
        ep.SetError(cboSWP_Code, "")

        If cboSWP_Code.Text.Trim = "" Then
            ep.SetError(cboSWP_Code, "Please choose a system!")
            flag = False
        End If

        Return flag
    End Function

    Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        ds.Dispose()
        ds = Nothing
        Me.Close()
    End Sub

    Private Sub cmdList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdList.Click
        GetData()
    End Sub

    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        Dim frm As CostEstimation.frmAddFunc
        frm = New CostEstimation.frmAddFunc
        frm.ShowDialog()
        GetData()
    End Sub

    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        ' With no current row there is nothing to edit, so no dialog opens.
        If dgvFuncList.CurrentRow Is Nothing Then Exit Sub

        Dim frm As New CostEstimation.frmEditFunc
        frm.vActflg = dgvFuncList("actflg", dgvFuncList.CurrentRow.Index).Value
        frm.vSWP_Code = dgvFuncList("swp_code", dgvFuncList.CurrentRow.Index).Value
        frm.vMenu_ID = dgvFuncList("menu_id", dgvFuncList.CurrentRow.Index).Value
        frm.vMenu_Name = dgvFuncList("menu_name", dgvFuncList.CurrentRow.Index).Value
        frm.ShowDialog()

        ' Runs once the modal dialog closes, whether or not anything was saved.
        GetData()
    End Sub

    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        If dgvFuncList.SelectedCells.Count = 0 Then
            MsgBox("You have to choose function which you want to delete...", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error")
            Exit Sub
        End If

        If dgvFuncList.SelectedRows.Count > 1 Then
            MsgBox("You only can choose a function to delete...", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error")
            Exit Sub
        End If

        Dim sql As String = ""
        If MsgBox("Are you sure you want to delete " & dgvFuncList("menu_id", dgvFuncList.CurrentRow.Index).Value & " ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Delete") = MsgBoxResult.Yes Then
            ' Matching both menu_id and swp_code deletes only this system's entry with that id.
            sql = String.Format("DELETE FROM C008 WHERE menu_id = '{0}' AND swp_code = '{1}'", CStr(dgvFuncList("menu_id", dgvFuncList.CurrentRow.Index).Value).Replace("'", "''"), CStr(dgvFuncList("swp_code", dgvFuncList.CurrentRow.Index).Value).Replace("'", "''"))
            ExecuteSQL(sql, cnnPCPACK)

            MsgBox("This function has been deleted successful!", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Success")
            GetData()
        Else
            Exit Sub
        End If

    End Sub
End Class
