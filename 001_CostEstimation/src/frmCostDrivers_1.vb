' Adds or edits one row of the cost_drivers table. The public v* fields hold the loaded record and
' the shared m_IsEditMode flag picks the mode. On load in edit mode the fields are copied into the
' controls and the weight box is locked. Save validates, rejects a duplicate ID, runs an UPDATE
' keyed on the loaded ID or an INSERT, then clears the form and the edit flag.
Imports System.Data.OracleClient
Imports Microsoft.Office.Interop
Public Class frmCostDrivers_1
    ''' <summary>
    ''' vDriverID is the key in the UPDATE's WHERE clause, so the ID itself can be changed; it is
    ''' also used to tell whether an edit changed the ID.
    ''' </summary>
    Public vActflg As String
    Public vDriverID As String
    Public vDriverName As String
    Public vDescription As String
    Public vDriverWeight As Double
    Public vDriverRange As Integer

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Clears every mark first so only the current failure shows, then checks in order and stops at
    ''' the first failure. The description is not checked.
    ''' </summary>
    Private Function IsValidEntry() As Boolean
        IsValidEntry = True

        ep.SetError(cboACTFLG, "")
        ep.SetError(txtDriverID, "")
        ep.SetError(txtDriverName, "")
        ep.SetError(txtDescription, "")
        ep.SetError(txtDriverWeight, "")
        ep.SetError(txtDriverRange, "")

        If cboACTFLG.Text.Trim = "" Then
            ep.SetError(cboACTFLG, "A/D flag is not valid!")
            IsValidEntry = False
            Exit Function
        End If

        If txtDriverID.Text.Trim = "" Then
            ep.SetError(txtDriverID, "Cost driver ID is not valid!")
            IsValidEntry = False
            Exit Function
        End If

        If txtDriverName.Text.Trim = "" Then
            ep.SetError(txtDriverName, "Cost driver's name is not valid!")
            IsValidEntry = False
            Exit Function
        End If

        If txtDriverWeight.Text.Trim = "" Then
            ep.SetError(txtDriverWeight, "Cost driver's value can't be empty!")
            IsValidEntry = False
            Exit Function
        ElseIf Not IsNumeric(txtDriverWeight.Text.Trim) OrElse CDbl(txtDriverWeight.Text.Trim) < 0 Then
            ep.SetError(txtDriverWeight, "Cost driver's value is not valid!")
            IsValidEntry = False
            Exit Function
        End If

        ' An empty range fails here as not numeric; "0" fails the next test, "3" passes.
        If Not IsNumeric(txtDriverRange.Text.Trim) Then
            ep.SetError(txtDriverRange, "Cost driver has to be a number!")
            IsValidEntry = False
            Exit Function
        ElseIf CInt(txtDriverRange.Text.Trim) <= 0 Then
            ep.SetError(txtDriverRange, "Cost driver's range is not valid!")
            IsValidEntry = False
            Exit Function
        End If
    End Function

    ''' <summary>
    ''' Doubles single quotes so text such as it's becomes it''s inside the SQL literal.
    ''' </summary>
    Private Function SqlText(ByVal value As String) As String
        If value Is Nothing Then Return value
        Return value.Replace("'", "''")
    End Function

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Dim strSQL As String

        '---Check information---
        If Not IsValidEntry() Then
            Exit Sub
        End If

        ' The duplicate check applies when adding, and when an edit changes the ID. An edit then
        ' gets back the loaded v* fields; when adding, what was typed stays to be corrected.
        If IsExistedRecord("cost_drivers", "driver_id", txtDriverID.Text.Trim, cnnPCPACK) And (Not m_IsEditMode Or txtDriverID.Text.Trim <> vDriverID) Then
            MsgBox("This cost driver's ID has existed in database. Please check information!", MsgBoxStyle.Critical, "PC-PACK-CES")
            If m_IsEditMode Then AssignValue()
            Exit Sub
        End If

        If m_IsEditMode = True Then
            ' The weight is written with invariant culture so the SQL always gets a point decimal,
            ' e.g. 2.5 becomes "2.5" even where the user typed 2,5.
            strSQL = String.Format("UPDATE cost_drivers SET actflg = '{0}', driver_id = '{1}', driver_name = '{2}', description = '{3}', driver_weight = {4}, driver_range = {5} WHERE driver_id = '{6}'", SqlText(cboACTFLG.Text), SqlText(txtDriverID.Text.Trim), SqlText(txtDriverName.Text.Trim), SqlText(txtDescription.Text.Trim), CDbl(txtDriverWeight.Text.Trim).ToString(System.Globalization.CultureInfo.InvariantCulture), CInt(txtDriverRange.Text.Trim), SqlText(vDriverID))
        Else
            ' No column list, so the values must follow the table's column order: flag, ID, name,
            ' description, weight, range.
            strSQL = String.Format("INSERT INTO cost_drivers VALUES ('{0}','{1}','{2}','{3}',{4},{5})", SqlText(cboACTFLG.Text), SqlText(txtDriverID.Text.Trim), SqlText(txtDriverName.Text.Trim), SqlText(txtDescription.Text.Trim), CDbl(txtDriverWeight.Text.Trim).ToString(System.Globalization.CultureInfo.InvariantCulture), CInt(txtDriverRange.Text.Trim))
        End If

        '---Update data in database---
        ExecuteSQL(strSQL, cnnPCPACK)
        MsgBox("Process has been executed successful!", MsgBoxStyle.Information, "PC-PACK-CES")
        Call ResetControl()
        ' Clearing the flag makes the next save from this form insert a new row.
        m_IsEditMode = False
    End Sub

    Private Sub ResetControl()
        cboACTFLG.Text = ""
        txtDriverID.Text = ""
        txtDriverName.Text = ""
        txtDescription.Text = ""
        ' Range resets to "0", which validation rejects until the user enters a positive value.
        txtDriverWeight.Text = "0"
        txtDriverRange.Text = "0"
    End Sub

    Private Sub AssignValue()
        cboACTFLG.Text = vActflg
        txtDriverID.Text = vDriverID
        txtDriverName.Text = vDriverName
        txtDescription.Text = vDescription
        txtDriverWeight.Text = vDriverWeight.ToString
        txtDriverRange.Text = CStr(vDriverRange)
    End Sub

    Private Sub frmCostDrivers_1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Enter saves and Escape closes.
        Me.AcceptButton = cmdSave
        Me.CancelButton = cmdClose

        Me.Text = GetMenuName(Me.Name)
        If m_IsEditMode Then
            AssignValue()
            ' Selects the list item that matches the loaded flag, not just its text.
            cboACTFLG.SelectedIndex = cboACTFLG.Properties.Items.IndexOf(vActflg)
            ' The weight cannot be edited, so an update writes back the loaded value.
            txtDriverWeight.Enabled = False
        End If
    End Sub
End Class
