''' <summary>
''' Lists the rows of the Cost_Drivers table in a grid, lets the user edit only the weight column in
''' place, and writes every row's weight back with one UPDATE per row. Weights are fractions of 1
''' and are shown as percentages. GetData rebinds the grid from a new DataSet after each add, edit,
''' delete or filter change; add and edit open frmCostDrivers_1 as a modal dialog after setting the
''' shared m_IsEditMode flag. A cell edit first runs CellBeginEdit, which records the row, its old
''' weight and the other rows' total. CellEndEdit then validates through IsValidEntry, which may
''' spread the change over the other rows through RecalculateRatio. Save starts disabled, is enabled
''' by a valid cell edit and is disabled by an invalid one.
''' </summary>
Public Class frmCostDrivers

    ''' <summary>
    ''' Holds the current query result. GetData replaces it, Close disposes it, and validation and
    ''' Save call RejectChanges or AcceptChanges on its first table.
    ''' </summary>
    Private ds As DataSet
#Region "Form Properties"
    Private Sub frmCostDriver_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call GetData()
        cmdSave.Enabled = False
        Me.CancelButton = cmdClose
        Me.Text = GetMenuName(Me.Name)
    End Sub
#End Region

#Region "cmdClose Click"
    Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        ds.Dispose()
        ds = Nothing
        Me.Close()
    End Sub
#End Region

#Region "Get Data"
    ''' <summary>
    ''' With View All unchecked, only rows whose actflg is 'A' are loaded, sorted by driver_id. An
    ''' empty result leaves the grid unbound and both labels at zero. Each reload with rows turns
    ''' auto-calculate back on.
    ''' </summary>
    Private Sub GetData()
        Dim str_sql As String
        str_sql = "SELECT * FROM Cost_Drivers"
        If chkViewAll.Checked = False Then
            str_sql = str_sql & " WHERE actflg = 'A'"
        End If
        str_sql = str_sql & " ORDER BY driver_id ASC"

        ds = GetOracleDataset(str_sql, cnnPCPACK)
        dgvCostDriver.DataSource = Nothing
        If ds.Tables(0).Rows.Count > 0 Then
            dgvCostDriver.DataSource = ds.Tables(0)
            lblRowCount.Text = ds.Tables(0).Rows.Count
            chkAutoCalculate.Checked = True
            Call ControlColumn()
            ' Weights 0.25 and 0.5 sum to 0.75, shown as "75%".
            lblTotalWeight.Text = CalculateTotalWeight() * 100 & "%"
        Else
            lblRowCount.Text = "0"
            lblTotalWeight.Text = "0%"
        End If
    End Sub
#End Region

#Region "chkViewAll CheckedChanged"
    Private Sub chkViewAll_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkViewAll.CheckedChanged
        Call GetData()
    End Sub
#End Region

#Region "Task Events"
    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        Dim frm As New frmCostDrivers_1
        ' The flag is set before the dialog opens so that the dialog can tell add from edit. The
        ' grid is reloaded whatever the dialog returns.
        m_IsEditMode = False
        frm.ShowDialog(Me)
        Call GetData()
    End Sub

    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        If dgvCostDriver.CurrentRow Is Nothing Then Exit Sub
        Dim frm As New frmCostDrivers_1
        ' This reads the grid columns by their upper-case names.
        frm.vActflg = dgvCostDriver.Item("ACTFLG", dgvCostDriver.CurrentRow.Index).Value
        frm.vDriverID = dgvCostDriver.Item("DRIVER_ID", dgvCostDriver.CurrentRow.Index).Value
        frm.vDriverName = dgvCostDriver.Item("DRIVER_NAME", dgvCostDriver.CurrentRow.Index).Value
        frm.vDriverRange = dgvCostDriver.Item("DRIVER_RANGE", dgvCostDriver.CurrentRow.Index).Value
        ' An empty weight is passed as 0. An empty description leaves vDescription unset.
        If (Not dgvCostDriver.Item("DRIVER_WEIGHT", dgvCostDriver.CurrentRow.Index).Value.ToString = "") Then
            frm.vDriverWeight = dgvCostDriver.Item("DRIVER_WEIGHT", dgvCostDriver.CurrentRow.Index).Value
        Else
            frm.vDriverWeight = 0
        End If
        If (Not dgvCostDriver.Item("DESCRIPTION", dgvCostDriver.CurrentRow.Index).Value.ToString = "") Then
            frm.vDescription = dgvCostDriver.Item("DESCRIPTION", dgvCostDriver.CurrentRow.Index).Value
        End If
        m_IsEditMode = True
        frm.ShowDialog(Me)
        Call GetData()
    End Sub

    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        If MsgBox("Are you sure?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "PC-PACK-CES") = MsgBoxResult.Yes Then
            If dgvCostDriver.CurrentRow IsNot Nothing Then
                ' The key is read from the grid's second column by position, not by name, and
                ' single quotes are doubled inside the literal.
                Dim str_sql As String = String.Format("DELETE FROM cost_drivers WHERE driver_id = '{0}'", Convert.ToString(dgvCostDriver.Item(1, dgvCostDriver.CurrentRow.Index).Value).Replace("'", "''"))
                ExecuteSQL(str_sql, cnnPCPACK)
                MsgBox("Proccess has been executed succesfully!", MsgBoxStyle.Information, "PC-PACK-CES")
            Else
                MsgBox("You have to choose cost driver which you want to delete!", MsgBoxStyle.Critical, "PC-PACK-CES")
            End If
        End If
        ' Runs even when the user answers No.
        Call GetData()
    End Sub

#End Region

#Region "Control grid column"
    ''' <summary>
    ''' Called after each rebind in GetData so that only the weight column stays editable.
    ''' </summary>
    Private Sub ControlColumn()
        dgvCostDriver.Columns("ACTFLG").ReadOnly = True
        dgvCostDriver.Columns("DRIVER_ID").ReadOnly = True
        dgvCostDriver.Columns("DRIVER_NAME").ReadOnly = True
        dgvCostDriver.Columns("DESCRIPTION").ReadOnly = True
        dgvCostDriver.Columns("DRIVER_RANGE").ReadOnly = True
        dgvCostDriver.Columns("DRIVER_WEIGHT").ReadOnly = False
    End Sub
#End Region


#Region "Check valid of entry form"

    ''' <summary>
    ''' Each weight must be non-empty and in [0, 1). The first failure sets the error, rolls the
    ''' table back to its last accepted state and returns False. With auto-calculate checked, a
    ''' valid entry also changes other rows' weights before the total is checked.
    ''' </summary>
    Private Function IsValidEntry() As Boolean
        Dim bResult As Boolean = True
        ep.SetError(dgvCostDriver, "")
        ep.SetError(lblTotalWeight, "")

        For r As Integer = 0 To dgvCostDriver.RowCount - 1
            If dgvCostDriver.Item("DRIVER_WEIGHT", r).Value.ToString.Trim = "" Then
                ep.SetError(dgvCostDriver, "Value of cost driver is empty!")
                ds.Tables(0).RejectChanges()
                bResult = False
                GoTo ExitFunction
            ElseIf CDbl(dgvCostDriver.Item("DRIVER_WEIGHT", r).Value) < 0 Then
                ep.SetError(dgvCostDriver, "Value of cost driver have to be greater or equal to 0!")
                ds.Tables(0).RejectChanges()
                bResult = False
                GoTo ExitFunction
            ElseIf CDbl(dgvCostDriver.Item("DRIVER_WEIGHT", r).Value) >= 1 Then
                ep.SetError(dgvCostDriver, "Value of cost driver have to less than 100%!")
                ds.Tables(0).RejectChanges()
                bResult = False
                GoTo ExitFunction
            End If
        Next

        If chkAutoCalculate.Checked = True Then
            Call RecalculateRatio()
        End If

        
        ' The rounded total may be at most 1. For example, 0.6 + 0.5 = 1.1 fails, while exactly
        ' 1.0 passes.
        If CalculateTotalWeight() > 1 Then
            ep.SetError(lblTotalWeight, "The total of cost drivers is not valid. Please check data again!")
            ds.Tables(0).RejectChanges()
            bResult = False
            GoTo ExitFunction
        End If


ExitFunction:
        Return bResult
    End Function

#End Region

#Region "Save cost driver"
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        If IsValidEntry() = False Then
            Exit Sub
        End If
        Dim str_sql As String = ""

        For iRecord As Integer = 0 To dgvCostDriver.RowCount - 1
            ' The weight is written with the invariant culture so the SQL literal always uses a
            ' dot as decimal separator, whatever the user's locale.
            str_sql = String.Format("UPDATE Cost_drivers SET driver_weight = {0} WHERE driver_id = '{1}'", CDbl(dgvCostDriver.Item("DRIVER_WEIGHT", iRecord).Value).ToString(System.Globalization.CultureInfo.InvariantCulture), Convert.ToString(dgvCostDriver.Item("DRIVER_ID", iRecord).Value).Replace("'", "''"))
            ExecuteSQL(str_sql, cnnPCPACK)
        Next
        ' A later refused edit goes back to what was saved here.
        ds.Tables(0).AcceptChanges()
        MsgBox("Proccess has been executed succesfully!", MsgBoxStyle.Information, "Inform")
    End Sub
#End Region

#Region "Get user changed value on grid"

    Private vPreviousRow As Integer = 0
    Private vPreviousValue As Double = 0
    Private vPreviousTotalWeight As Double = 0
    ''' <summary>
    ''' Runs before the new value exists. With weights 0.2, 0.4 and 0.4, editing row 0 stores 0.2 as
    ''' the old value and 0.8 as the other rows' total.
    ''' </summary>
    Private Sub dgvCostDriver_CellBeginEdit(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles dgvCostDriver.CellBeginEdit
        'Save old value cells
        vPreviousRow = e.RowIndex
        vPreviousValue = dgvCostDriver.Item("DRIVER_WEIGHT", e.RowIndex).Value
        vPreviousTotalWeight = Math.Round(CalculateTotalWeight() - vPreviousValue, 2)
    End Sub

    Private Sub dgvCostDriver_CellEndEdit(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvCostDriver.CellEndEdit
        ' The failed check has already rolled the grid values back, so Save stays off until a
        ' valid edit.
        If IsValidEntry() = False Then
            cmdSave.Enabled = False
            Exit Sub
        End If
        lblTotalWeight.Text = CalculateTotalWeight() * 100 & "%"
        cmdSave.Enabled = True
    End Sub
#End Region

#Region "Re-calculate driver weihgt ratio"
    Private Sub RecalculateRatio()
        Dim vDriverWeight As Double = 0
        Dim vChangeRatio As Double = 0
        Dim iRecord As Integer = 0
        Dim vDriverWeightNew As Double = 0
        ' The change is old minus new, so it is positive when the edited weight fell and the other
        ' rows grow. In the example, row 0 going from 0.2 to 0.4 gives -0.2.
        vChangeRatio = Math.Round((vPreviousValue - dgvCostDriver.Item("DRIVER_WEIGHT", vPreviousRow).Value), 2)

        For iRecord = 0 To dgvCostDriver.RowCount - 1
            ' With no weight on the other rows there is nothing to share the change by.
            If (Not iRecord = vPreviousRow) And vChangeRatio <> 0 And vPreviousTotalWeight <> 0 Then
                vDriverWeight = dgvCostDriver.Item("DRIVER_WEIGHT", iRecord).Value
                vDriverWeight = vDriverWeight + (Math.Round(vDriverWeight / vPreviousTotalWeight, 2)) * vChangeRatio
                dgvCostDriver.Item("DRIVER_WEIGHT", iRecord).Value = vDriverWeight
            End If

        Next
        ' The change is spread once: Save's check runs this again and must not add it twice.
        vPreviousValue = dgvCostDriver.Item("DRIVER_WEIGHT", vPreviousRow).Value
        lblTotalWeight.Text = CalculateTotalWeight() * 100 & "%"
    End Sub
#End Region

#Region "Calculate total of driver value"
    ''' <summary>
    ''' Sums every row's weight and rounds to two places, so the comparison with 1 and the
    ''' percentage label see two-decimal values.
    ''' </summary>
    Private Function CalculateTotalWeight() As Double
        Dim vTotalWeight As Double = 0
        For iRecord As Integer = 0 To dgvCostDriver.RowCount - 1
            vTotalWeight += CDbl(dgvCostDriver.Item("DRIVER_WEIGHT", iRecord).Value)
        Next
        Return Math.Round(vTotalWeight, 2)
    End Function
#End Region

End Class
