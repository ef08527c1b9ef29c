''' <summary>
''' Lists user accounts from the users table in a grid, showing every password as a fixed mask, and
''' lets the operator filter by name prefix, add, edit and delete users. GetData builds the query,
''' loads it through GetOracleDataset on cnnPCPACK and binds the first table to dgvUserList. The
''' Find button sets vFind so that only the next load is filtered. Add and Edit open modal forms and
''' reload once they close, while Delete removes the current row's uname after confirmation and
''' reloads. The dataset field ds persists between loads and is disposed when Close is clicked.
''' </summary>
Public Class frmUser
    Dim ds As DataSet
    Dim vFind As Boolean = False
    Private Sub frmUser_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        GetData()
        Me.Text = GetMenuName(Me.Name)
    End Sub
    Private Sub GetData()
        Dim sSQL As String
        If vFind = True Then
            ' The prefix is trimmed, uppercased and has single quotes doubled before it is placed
            ' in the LIKE pattern. For example, typing " ab'c " gives the pattern 'AB''C%', which
            ' matches unames starting with AB'C.
            sSQL = String.Format("SELECT actflg,uname, fullname,'***********' password,login, logout FROM users WHERE uname LIKE '{0}%' ORDER BY uname", txtUserName.Text.Trim.ToUpper.Replace("'", "''"))
        Else
            sSQL = "SELECT actflg,uname, fullname,'***********' password,login, logout FROM users ORDER BY uname"
        End If
        ds = GetOracleDataset(sSQL, cnnPCPACK)
        ' The grid is unbound first and rebound only when rows exist, so an empty result leaves it
        ' blank with a count of 0.
        dgvUserList.DataSource = Nothing
        If ds.Tables(0).Rows.Count > 0 Then
            dgvUserList.DataSource = ds.Tables(0)
            dgvUserList.AutoResizeColumns()
            lblRowCount.Text = ds.Tables(0).Rows.Count
        Else
            lblRowCount.Text = "0"
        End If
        ' The flag is cleared after each load, so refreshes after Add, Edit and Delete show the
        ' full unfiltered list.
        vFind = False
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        ds.Dispose()
        ds = Nothing
        Me.Close()
    End Sub

    Private Sub cmdFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFind.Click
        vFind = True
        GetData()
    End Sub

    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        Dim f As New frmAddUser
        f.ShowDialog()
        GetData()
    End Sub

    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        Dim sSQL As String
        If dgvUserList.SelectedCells.Count = 0 Then
            MsgBox("You have to choose user which you want to delete...", MsgBoxStyle.Critical, "Error")
            Exit Sub
        End If
        ' Only a selection of several whole rows is rejected here. A selection of cells passes,
        ' and the delete then acts on CurrentRow.
        If dgvUserList.SelectedRows.Count > 1 Then
            MsgBox("You only can choose a user to delete...", MsgBoxStyle.Critical, "Error")
            Exit Sub
        End If
        sSQL = ""
        If MsgBox("Are you sure you want to delete user " & dgvUserList("uname", dgvUserList.CurrentRow.Index).Value & " ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Delete") = MsgBoxResult.Yes Then
            sSQL = String.Format("DELETE FROM users WHERE uname = '{0}'", CStr(dgvUserList("uname", dgvUserList.CurrentRow.Index).Value).Replace("'", "''"))
            ExecuteSQL(sSQL, cnnPCPACK)
            MsgBox("This user has been deleted successful!", MsgBoxStyle.Information, "Success")
            GetData()
        Else
            Exit Sub
        End If

    End Sub

    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        If dgvUserList.CurrentRow Is Nothing Then
            Exit Sub
        End If
        Dim f As New frmEditUser
        ' The current row's status, user name and full name are copied into the edit form before
        ' it is shown modally. The list is reloaded after the form closes.
        f.vStatus = dgvUserList("actflg", dgvUserList.CurrentRow.Index).Value
        f.vUserName = dgvUserList("uname", dgvUserList.CurrentRow.Index).Value
        f.vFullName = dgvUserList("fullname", dgvUserList.CurrentRow.Index).Value
        f.ShowDialog()
        GetData()


    End Sub
End Class
