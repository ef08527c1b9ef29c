' Lets an operator choose a user and a code from C016, then lists that code's active C008 menus in
' a grid with the user's permitted ones ticked from C009. Any change to either combo box or to the
' filter checkbox reloads the grid through GetData, which refills the shared dataset field ds.
' Saving replaces the user's C009 rows for that code with one row per ticked grid row, then closes
' the form.
Imports System.Data.OracleClient

Public Class frmAssignFunc
    Dim ds As DataSet
    ''' <summary>
    ''' When True, GetData removes unticked rows so only ticked functions remain; chkFunction sets
    ''' it.
    ''' </summary>
    Dim vDisplay As Boolean = False
    Private Sub frmAssignFunc_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim strSQL As String = ""
        Text = modCOMMON.GetMenuName(Name)
        CancelButton = cmdClose
        AcceptButton = cmdSave
        strSQL = "SELECT uname FROM users WHERE actflg ='A'"
        modPC_PACK.PopulateComboBox(cboUserName, strSQL, modCOMMON.cnnPCPACK)
        strSQL = "SELECT swp_code FROM C016 ORDER BY swp_code ASC"
        modPC_PACK.PopulateComboBox(cboSWP_Code, strSQL, modCOMMON.cnnPCPACK)
        ' Each assignment raises SelectedIndexChanged and so runs GetData, which means the grid is
        ' already filled when the form first shows.
        cboUserName.SelectedIndex = 0
        cboSWP_Code.SelectedIndex = 0
    End Sub
    ''' <summary>
    ''' One handler serves both combo boxes, so changing either the user or the code reloads the
    ''' menus and their ticks.
    ''' </summary>
    Private Sub cboSWP_Code_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSWP_Code.SelectedIndexChanged, cboUserName.SelectedIndexChanged
        GetData()
    End Sub
    Private Function SqlText(ByVal value As String) As String
        ' Doubling each single quote keeps the value a single SQL string literal; for example,
        ' ab'c becomes ab''c.
        Return Replace(value, "'", "''")
    End Function
    Private Sub GetData()
        Dim strSQL As String = ""
        Dim rowCount As Integer = 0
        strSQL = String.Format("SELECT menu_id, menu_name FROM C008 WHERE actflg = 'A' AND swp_code ='{0}' ORDER BY menu_name", SqlText(cboSWP_Code.Text))
        ds = modPC_PACK.GetOracleDataset(strSQL, modCOMMON.cnnPCPACK)
        ' Unbinding first clears the previous load; when no menu rows come back, the grid stays
        ' empty and the tick loop below finds nothing to match.
        dgvFunction.DataSource = Nothing
        If ds.Tables(0).Rows.Count > 0 Then
            dgvFunction.DataSource = ds.Tables(0)
            dgvFunction.AutoResizeColumns()
            lblRowCount.Text = ds.Tables(0).Rows.Count
        Else
            lblRowCount.Text = "0"
        End If
        strSQL = String.Format("SELECT menu_id, permitted FROM C009 WHERE uname ='{0}' AND swp_code = '{1}'", SqlText(cboUserName.Text), SqlText(cboSWP_Code.Text))
        Dim rdo As OracleDataReader = modCOMMON.GetOracleDataReader(strSQL, modCOMMON.cnnPCPACK)
        While rdo.Read
            ' Every grid row is scanned for each C009 row, and only rows whose permitted value is
            ' Y tick a cell; any other value leaves the cell unchanged.
            For i As Integer = 0 To dgvFunction.RowCount - 1
                If rdo("menu_id") = dgvFunction("menu_id", i).Value And rdo("permitted") = "Y" Then
                    dgvFunction("chk", i).Value = True
                End If
            Next
        End While
        rdo.Close()
        If vDisplay = True Then
            ' Walking from the last row down means each deletion only shifts rows that have
            ' already been visited.
            For i As Integer = dgvFunction.RowCount - 1 To 0 Step -1
                ' Unticked rows go from the table: a bound grid can't hide its current row. Cells
                ' never ticked hold Nothing, which Visual Basic compares as 0, so those rows go too.
                If dgvFunction("chk", i).Value = 0 Then
                    ds.Tables(0).Rows(i).Delete()
                Else
                    rowCount = rowCount + 1
                End If
            Next
            ' Now counts only the ticked rows that were kept.
            lblRowCount.Text = rowCount
        End If

    End Sub


    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        ds.Dispose()
        ds = Nothing
        Me.Close()
    End Sub


    Private Sub chkFunction_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkFunction.CheckedChanged
        If chkFunction.Checked = True Then
            vDisplay = True
        Else
            vDisplay = False
        End If
        GetData()
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Dim strSQL As String = ""
        Try
            ' Clearing all of the user's rows for this code before inserting means an unticked
            ' menu loses its permission. An exception skips to the message box and leaves the form
            ' open.
            strSQL = String.Format("DELETE FROM C009 WHERE uname = '{0}' AND swp_code = '{1}'", SqlText(cboUserName.Text), SqlText(cboSWP_Code.Text))

            modPC_PACK.ExecuteSQL(strSQL, modCOMMON.cnnPCPACK)
            For i As Integer = 0 To dgvFunction.RowCount - 1
                ' A cell that was never ticked holds Nothing, which compares as False, so its row
                ' inserts nothing.
                If dgvFunction("chk", i).Value = True Then
                    strSQL = String.Format("INSERT INTO C009 VALUES('A','{0}','{1}','{2}','Y','{3}','{4}',SYSDATE,' ','0.0.0.0')", SqlText(cboUserName.Text), SqlText(cboSWP_Code.Text), dgvFunction("menu_id", i).Value, SqlText(strUserName), SqlText(strWksName))
                    modPC_PACK.ExecuteSQL(strSQL, modCOMMON.cnnPCPACK)
                End If
            Next
            MsgBox("Process has been executed successful", MsgBoxStyle.Information, "Success")
            Me.Close()

        Catch ex As Exception
            MsgBox("Error...." & ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Sub
End Class
