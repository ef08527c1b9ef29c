''' <summary>
''' Lists the rows of the Projects table in a grid and lets the user add, edit or delete projects.
''' Each action either opens a modal dialog or runs SQL, and then calls GetData, which re-queries
''' and rebinds the grid so it shows the database state after every change. Editing copies every
''' column of the current row into frmProjects_1's properties and sets m_IsEditMode before the
''' dialog opens. The grid's CellFormatting handler right-aligns numeric values and adds thousands
''' grouping to four named columns.
''' </summary>
Public Class frmProjects
    Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        ' Yes opens the Excel import dialog and No opens the manual entry form; in both branches
        ' the grid is reloaded once the dialog closes.
        Dim result As MsgBoxResult = MsgBox("Do you want to import data from Excel file?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Import...")
        If result = MsgBoxResult.Yes Then
            Dim frmIP As New frmImportProject
            frmIP.ShowDialog(Me)
            ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here
            ' explicitly.
            frmIP.Dispose()
            Call GetData()
        Else
            Dim frm As New frmProjects_1
            frm.ShowDialog(Me)
            frm.Dispose()
            Call GetData()
        End If
    End Sub

    Private Sub frmProjects_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Call GetData()
        ' Pressing Escape now triggers cmdClose.
        Me.CancelButton = Me.cmdClose
        Me.Text = GetMenuName(Me.Name)
    End Sub

    ''' <summary>
    ''' Holds the latest query result and is replaced on every GetData call.
    ''' </summary>
    Private ds As DataSet
    Private Sub GetData()
        Dim strSql As String = "SELECT * FROM Projects ORDER BY project_id ASC"
        ds = GetOracleDataset(strSql, cnnPCPACK)
        ' Unbinding first clears the old rows and columns, so an empty result leaves an empty grid
        ' instead of stale rows.
        dgvProjectList.DataSource = Nothing
        ' The grid is rebound only when rows exist; with zero rows it stays unbound and the label
        ' shows 0.
        If ds.Tables(0).Rows.Count > 0 Then
            dgvProjectList.DataSource = ds.Tables(0)
            dgvProjectList.AutoResizeColumns()
            lblRowCount.Text = ds.Tables(0).Rows.Count
        Else
            lblRowCount.Text = "0"
        End If
    End Sub

    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        Dim result As MsgBoxResult = MsgBox("Do you really want to delete this project?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "COST-ESTIMATION")
        If result = MsgBoxResult.Yes Then
            ' A row must be selected, but the id is read from the current row's PROJECT_ID column
            ' and converted with CLng, so only a number is placed into the statement.
            If Me.dgvProjectList.SelectedRows.Count > 0 Then
                Dim strSql As String
                strSql = String.Format("DELETE FROM projects WHERE project_id = {0}", CLng(Me.dgvProjectList("PROJECT_ID", Me.dgvProjectList.CurrentRow.Index).Value))
                Call ExecuteSQL(strSql, cnnPCPACK)
                MsgBox("This project has been deleted from database!", MsgBoxStyle.Information, "COST-ESTIMATION")
            Else
                MsgBox("You have to choose project which you want to delete!", MsgBoxStyle.Critical, "COST-ESTIMATION")
            End If
        End If
        ' Runs even when the user answers No, so the list is refreshed on every click.
        Call GetData()
    End Sub

    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        ' An empty grid has no current row, so nothing happens.
        If Me.dgvProjectList.CurrentRow Is Nothing Then Exit Sub
        Dim frm As New frmProjects_1
        ' Set before ShowDialog, so it is already True for the whole time the dialog is open.
        m_IsEditMode = True

        ' Every value is looked up by column name. The grid's columns come from SELECT *, so these
        ' names must match the Projects table's columns.
        frm.vProjectID = Me.dgvProjectList("PROJECT_ID", Me.dgvProjectList.CurrentRow.Index).Value
        frm.vProjectName = Me.dgvProjectList("PROJECT_NAME", Me.dgvProjectList.CurrentRow.Index).Value
        frm.vProjectDesc = Me.dgvProjectList("PROJECT_DESC", Me.dgvProjectList.CurrentRow.Index).Value
        frm.vPTYP = Me.dgvProjectList("PTYP", Me.dgvProjectList.CurrentRow.Index).Value

        frm.vDateFrom = Me.dgvProjectList("STARTDATE", Me.dgvProjectList.CurrentRow.Index).Value
        frm.vDateTo = Me.dgvProjectList("ENDDATE", Me.dgvProjectList.CurrentRow.Index).Value
        frm.vNoDEV = Me.dgvProjectList("NDEV", Me.dgvProjectList.CurrentRow.Index).Value
        frm.vAEXP = Me.dgvProjectList("AEXP", Me.dgvProjectList.CurrentRow.Index).Value
        frm.vPEXP = Me.dgvProjectList("PEXP", Me.dgvProjectList.CurrentRow.Index).Value
        frm.vLTEXP = Me.dgvProjectList("LTEXP", Me.dgvProjectList.CurrentRow.Index).Value
        frm.vACAP = Me.dgvProjectList("ACAP", Me.dgvProjectList.CurrentRow.Index).Value
        frm.vPCAP = Me.dgvProjectList("PCAP", Me.dgvProjectList.CurrentRow.Index).Value
        frm.vPCON = Me.dgvProjectList("PCON", Me.dgvProjectList.CurrentRow.Index).Value
        frm.vTOOL = Me.dgvProjectList("TOOL", Me.dgvProjectList.CurrentRow.Index).Value
        frm.vPARTNER = Me.dgvProjectList("PARTNER", Me.dgvProjectList.CurrentRow.Index).Value

        frm.vSCRS = Me.dgvProjectList("SCRS", Me.dgvProjectList.CurrentRow.Index).Value
        frm.vSCRM = Me.dgvProjectList("SCRM", Me.dgvProjectList.CurrentRow.Index).Value
        frm.vSCRC = Me.dgvProjectList("SCRC", Me.dgvProjectList.CurrentRow.Index).Value
        frm.vFUNCS = Me.dgvProjectList("FUNCS", Me.dgvProjectList.CurrentRow.Index).Value
        frm.vFUNCM = Me.dgvProjectList("FUNCM", Me.dgvProjectList.CurrentRow.Index).Value
        frm.vFUNCC = Me.dgvProjectList("FUNCC", Me.dgvProjectList.CurrentRow.Index).Value
        frm.vRPTS = Me.dgvProjectList("RPTS", Me.dgvProjectList.CurrentRow.Index).Value
        frm.vRPTM = Me.dgvProjectList("RPTM", Me.dgvProjectList.CurrentRow.Index).Value
        frm.vRPTC = Me.dgvProjectList("RPTC", Me.dgvProjectList.CurrentRow.Index).Value
        frm.vTBLS = Me.dgvProjectList("TBLS", Me.dgvProjectList.CurrentRow.Index).Value
        frm.vFLDS = Me.dgvProjectList("FLDS", Me.dgvProjectList.CurrentRow.Index).Value

        frm.vSOFTWARE = Me.dgvProjectList("SOFT_RELY", Me.dgvProjectList.CurrentRow.Index).Value
        frm.vDOCU = Me.dgvProjectList("DOCU", Me.dgvProjectList.CurrentRow.Index).Value

        frm.vWRK_HOUR = Me.dgvProjectList("WRK_HOUR", Me.dgvProjectList.CurrentRow.Index).Value
        frm.vAMOUNT = Me.dgvProjectList("AMOUNT", Me.dgvProjectList.CurrentRow.Index).Value
        ' After the dialog closes, GetData re-reads the table so any saved edit appears.
        frm.ShowDialog(Me)
        frm.Dispose()
        Call GetData()
    End Sub

    Private Sub dgvProjectList_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles dgvProjectList.CellFormatting
        ' IsNumeric also accepts numeric strings, so text such as "42" is right-aligned too.
        Dim flag As Boolean = IsNumeric(e.Value)
        If flag Then e.CellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        ' The column is told by its own name: while a new DataSource replaces the columns, the grid
        ' formats cells after some of these four are already gone.
        flag = dgvProjectList.Columns(e.ColumnIndex).Name = "WRK_HOUR" Or _
               dgvProjectList.Columns(e.ColumnIndex).Name = "AMOUNT" Or _
               dgvProjectList.Columns(e.ColumnIndex).Name = "EST_WRK_HOUR" Or _
               Me.dgvProjectList.Columns(e.ColumnIndex).Name = "EST_AMOUNT"
        ' Applies only to numeric cell values. For example, 1234567 is shown as 1,234,567, and 0
        ' is shown as an empty cell because this pattern prints no digit for zero.
        If flag Then e.CellStyle.Format = "#,###"
    End Sub
End Class
