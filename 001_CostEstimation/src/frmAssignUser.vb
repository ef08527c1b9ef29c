' Lets a user pick a system code, shows that system's active functions beside all active users,
' ticks the users who hold a permitted right to the selected function, and writes the ticks back
' to C009. Loading fills the system combo; changing its selection runs GetData, which binds both
' grids and then calls CheckRight. Moving to another function clears every tick and reruns
' CheckRight. The assigned-only checkbox sets vDisplay and reloads, and saving turns each user row
' into an insert, a delete or a no-op for the current function.
Imports System.Data.OracleClient
Public Class frmAssignUser
    ''' <summary>
    ''' Holds the latest query result; after GetData it is the users table, so the filter's
    ''' deletions act on the table bound to dgvUser.
    ''' </summary>
    Private ds As DataSet
    ''' <summary>
    ''' Mirrors chkAssignedUser; when True, GetData keeps only ticked users.
    ''' </summary>
    Dim vDisplay As Boolean = False

#Region "Load Form"
    Private Sub frmAssignUser_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim strSQL As String = ""
        Me.Text = GetMenuName(Me.Name)
        Me.CancelButton = Me.cmdClose
        Me.AcceptButton = Me.cmdSave

        strSQL = "SELECT swp_code FROM C016 ORDER BY swp_code ASC"
        PopulateComboBox(cboSWP_Code, strSQL, cnnPCPACK)
        ' When this changes the index, the SelectedIndexChanged handler runs GetData, so the grids
        ' fill on load; an empty combo makes index 0 out of range.
        Me.cboSWP_Code.SelectedIndex = 0
    End Sub
#End Region

    Private Sub cboSWP_Code_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSWP_Code.SelectedIndexChanged
        GetData()
    End Sub

    ''' <summary>
    ''' Doubles single quotes so a value can sit inside a '...' literal, e.g. O'Neil becomes
    ''' O''Neil.
    ''' </summary>
    Private Function SqlText(ByVal value As Object) As String
        Return Convert.ToString(value).Replace("'", "''")
    End Function

    Private Sub GetData()
        Dim strSQL As String = ""
        Dim i As Integer = 0
        Dim iCounter As Integer = 0

        strSQL = String.Format("SELECT menu_id, menu_name FROM C008 WHERE actflg = 'A' AND swp_code ='{0}' ORDER BY menu_name", SqlText(Me.cboSWP_Code.Text))
        ds = GetOracleDataset(strSQL, cnnPCPACK)
        dgvFunction.DataSource = Nothing
        If ds.Tables(0).Rows.Count > 0 Then
            dgvFunction.DataSource = ds.Tables(0)
            dgvFunction.AutoResizeColumns()
            lblRowCount.Text = ds.Tables(0).Rows.Count
        Else
            lblRowCount.Text = "0"
        End If

        strSQL = "SELECT uname, fullname FROM users WHERE actflg = 'A' ORDER BY uname"
        ds = GetOracleDataset(strSQL, cnnPCPACK)
        dgvUser.DataSource = Nothing
        If ds.Tables(0).Rows.Count > 0 Then
            dgvUser.DataSource = ds.Tables(0)
            dgvUser.AutoResizeColumns()
            lbNumberOfUser.Text = ds.Tables(0).Rows.Count
        End If

        ' Runs only after both grids are bound, because it reads the current function row and
        ' matches against the user rows.
        CheckRight()

        ' Drops unticked users from the table (a bound grid can't hide its current row) and
        ' recounts only the ticked ones, e.g. 40 users with 3 ticked shows 3.
        If vDisplay = True Then
            ' Deleted rows leave the bound view and shift the rows after them, so walking from the
            ' end keeps the indexes still to visit valid.
            For i = Me.dgvUser.RowCount - 1 To 0 Step -1
                ' A tick cell never set holds Nothing, which VB compares as equal to 0, so it also
                ' counts as unticked.
                If dgvUser.Item("chk", i).Value = 0 Then
                    ds.Tables(0).Rows(i).Delete()
                Else
                    iCounter = iCounter + 1
                End If
            Next
            Me.lbNumberOfUser.Text = iCounter
        End If

    End Sub


#Region "PROGRAM COMMAND BUTTONS"
    Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        ds.Dispose()
        ds = Nothing
        Me.Close()
    End Sub
#End Region
    ''' <summary>
    ''' Ticks each user who has a permitted C009 row for the selected system and current function,
    ''' matching on uname; it never clears a tick.
    ''' </summary>
    Private Sub CheckRight()
        Dim strSQL As String = ""
        Dim Rs As OracleDataReader

        ' A system with no active functions leaves no function to read the rights of.
        If Me.dgvFunction.CurrentRow Is Nothing Then Exit Sub
        strSQL = String.Format("SELECT t.uname, menu_id FROM C009 t, users t1 WHERE t.uname = t1.uname AND swp_code = '{0}' and menu_id = '{1}' and permitted = 'Y'", SqlText(Me.cboSWP_Code.Text), SqlText(Me.dgvFunction.Item("menu_id", Me.dgvFunction.CurrentRow.Index).Value))
        Rs = GetOracleDataReader(strSQL, cnnPCPACK)
        ' Each reader row scans every user row, e.g. 3 rights against 40 users makes 120
        ' comparisons.
        While Rs.Read
            For i = 0 To Me.dgvUser.RowCount - 1
                If Rs.Item("uname") = Me.dgvUser.Item("uname", i).Value Then
                    Me.dgvUser.Item("chk", i).Value = True
                End If
            Next
        End While
        Rs.Close()
    End Sub
    ''' <summary>
    ''' CheckRight only ever sets ticks to 1, so every tick is cleared first or ticks from the
    ''' previous function would remain. It runs whenever the current function changes, by mouse
    ''' or keyboard.
    ''' </summary>
    Private Sub dgvFunction_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvFunction.CurrentCellChanged
        For i = 0 To Me.dgvUser.RowCount - 1
            Me.dgvUser.Item("chk", i).Value = 0
        Next
        CheckRight()
    End Sub

    Private Sub chkAssignedUser_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAssignedUser.CheckedChanged
        If chkAssignedUser.Checked = True Then
            vDisplay = True
        Else
            vDisplay = False
        End If
        ' Re-querying brings back users dropped by the filter once it is turned off.
        GetData()
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Dim strSQL As String = ""

        Try
            ' Rows dropped by the assigned-only filter are left as they are; unticked rows get a
            ' DELETE.
            For i = 0 To Me.dgvUser.RowCount - 1
                If Me.dgvUser.Item("chk", i).Value = True Then
                    ' When a permitted row already exists, a query on dual is run in place of an
                    ' insert so that the single ExecuteSQL call below still applies.
                    If IsExistedRecord("C009", "uname", "swp_code", "menu_id", "permitted", Me.dgvUser.Item("uname", i).Value, Me.cboSWP_Code.Text, Me.dgvFunction.Item("menu_id", Me.dgvFunction.CurrentRow.Index).Value, "Y", cnnPCPACK) Then
                        strSQL = "SELECT 1 FROM dual"
                    Else
                        ' Values go by column position in C009, so any change to the table's
                        ' columns breaks this insert.
                        strSQL = String.Format("INSERT INTO C009 VALUES('A','{0}','{1}','{2}','Y','{3}','{4}',SYSDATE,' ','0.0.0.0')", SqlText(Me.dgvUser.Item("uname", i).Value), SqlText(Me.cboSWP_Code.Text), SqlText(Me.dgvFunction.Item("menu_id", Me.dgvFunction.CurrentRow.Index).Value), SqlText(strUserName), SqlText(strWksName))
                    End If
                    ExecuteSQL(strSQL, cnnPCPACK)
                Else
                    ' Removes every row for this user, function and system, whatever its permitted
                    ' flag.
                    strSQL = String.Format("DELETE FROM C009 WHERE uname = '{0}' AND menu_id = '{1}' AND swp_code = '{2}'", SqlText(Me.dgvUser.Item("uname", i).Value), SqlText(Me.dgvFunction.Item("menu_id", Me.dgvFunction.CurrentRow.Index).Value), SqlText(Me.cboSWP_Code.Text))
                    ExecuteSQL(strSQL, cnnPCPACK)
                End If
            Next
            ' Statements already executed before an exception are not undone here.
            MsgBox("Process has been executed successful", MsgBoxStyle.Information, "Success")
        Catch ex As Exception
            MsgBox("Error...." & ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Sub
End Class
