Imports System.Data.OracleClient
''' <summary>
''' Adds a project, or, when m_IsEditMode is set, shows the project the v… fields hold and saves
''' it under vProjectID.
''' </summary>
Public Class frmProjects_1
    ''' <summary>
    ''' The caller sets these fields before showing the form in edit mode. They hold the grid's
    ''' cell values as they are, DBNull included.
    ''' </summary>
    Public vProjectID, vProjectName, vProjectDesc, vPTYP, vDateFrom, vDateTo, vNoDEV As Object
    ''' <summary>
    ''' AssignValue pairs vNoDEV and these fields with NumberBoxes by position, so vSOFTWARE fills
    ''' txtSOFT_RELY. A new number field must sit at the same position here, in NumberColumns and in
    ''' NumberBoxes.
    ''' </summary>
    Public vAEXP, vPEXP, vLTEXP, vACAP, vPCAP, vPCON, vTOOL, vPARTNER As Object
    Public vSCRS, vSCRM, vSCRC, vFUNCS, vFUNCM, vFUNCC, vRPTS, vRPTM, vRPTC, vTBLS, vFLDS As Object
    Public vSOFTWARE, vDOCU, vWRK_HOUR, vAMOUNT As Object

    ''' <summary>The PROJECTS columns kept in the number boxes, in the order of NumberBoxes.</summary>
    Private ReadOnly NumberColumns As String() = {"ndev", "aexp", "pexp", "ltexp", "acap", "pcap", "pcon", "tool", "partner", _
        "scrs", "scrm", "scrc", "funcs", "funcm", "funcc", "rpts", "rptm", "rptc", "tbls", "flds", "soft_rely", "docu", "wrk_hour", "amount"}

    ''' <summary>
    ''' A new array is built on each call. Its order must match NumberColumns index for index, since
    ''' saving pairs box i with column i. For example, index 20 is txtSOFT_RELY with "soft_rely",
    ''' and both lists hold 24 entries.
    ''' </summary>
    Private Function NumberBoxes() As DevExpress.XtraEditors.TextEdit()
        Return New DevExpress.XtraEditors.TextEdit() {txtNDEV, txtAEXP, txtPEXP, txtLTEXP, txtACAP, txtPCAP, txtPCON, txtTOOL, txtPARTNER, _
            txtSCRS, txtSCRM, txtSCRC, txtFUNCS, txtFUNCM, txtFUNCC, txtRPTS, txtRPTM, txtRPTC, txtTBLS, txtFLDS, txtSOFT_RELY, txtDOCU, txtWRK_HOUR, txtAMOUNT}
    End Function

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Function IsValidEntry() As Boolean
        ' Checking stops at the first failure, so only one field is flagged at a time.
        IsValidEntry = True

        ' Every mark, including each number box's, is cleared so that only the field failing this
        ' time is flagged.
        ep.SetError(txtProjectName, "")
        ep.SetError(cboPTYP, "")
        ep.SetError(dtFrom, "")
        For Each txt As DevExpress.XtraEditors.TextEdit In NumberBoxes()
            ep.SetError(txt, "")
        Next

        If txtProjectName.Text.Trim = "" Then
            ep.SetError(txtProjectName, "Project's name is not valid!")
            Return False
        End If

        ' The selected index itself is saved as ptyp, so the order of cboPTYP's items defines the
        ' stored codes: the first item is saved as 0.
        If cboPTYP.SelectedIndex < 0 Then
            ep.SetError(cboPTYP, "Project type is not valid!")
            Return False
        End If

        ' The dates are compared only when both are set, and equal dates pass.
        If dtFrom.EditValue IsNot Nothing AndAlso dtTo.EditValue IsNot Nothing AndAlso CDate(dtFrom.EditValue) > CDate(dtTo.EditValue) Then
            ep.SetError(dtFrom, "Start date can't be after end date!")
            Return False
        End If

        ' An empty number box is saved as NULL.
        For Each txt As DevExpress.XtraEditors.TextEdit In NumberBoxes()
            ' The trimmed text is tested, so "12.5" passes and "12a" is flagged. cmdSave_Click
            ' relies on this check before it calls CDbl.
            If txt.Text.Trim <> "" AndAlso Not IsNumeric(txt.Text.Trim) Then
                ep.SetError(txt, "This has to be a number!")
                Return False
            End If
        Next
    End Function

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        If Not IsValidEntry() Then
            Exit Sub
        End If

        ' The SQL text is set only once the mode is known. The parameters added below serve both
        ' the UPDATE and the INSERT, because each parameter has the same name as its column.
        Dim cmd As New OracleCommand("", cnnPCPACK)
        ' cols lists the columns in the order they appear in the SQL text: the five fixed fields
        ' first, then the 24 number columns.
        Dim cols As New List(Of String)(New String() {"project_name", "project_desc", "ptyp", "startdate", "enddate"})
        cols.AddRange(NumberColumns)
        cmd.Parameters.AddWithValue("project_name", txtProjectName.Text.Trim)
        cmd.Parameters.AddWithValue("project_desc", txtProjectDesc.Text.Trim)
        cmd.Parameters.AddWithValue("ptyp", cboPTYP.SelectedIndex)
        cmd.Parameters.AddWithValue("startdate", If(dtFrom.EditValue, DBNull.Value))
        cmd.Parameters.AddWithValue("enddate", If(dtTo.EditValue, DBNull.Value))
        Dim boxes As DevExpress.XtraEditors.TextEdit() = NumberBoxes()
        For i As Integer = 0 To boxes.Length - 1
            ' "" becomes DBNull and "3" becomes 3.0. CObj gives both branches of If the type
            ' Object, so DBNull and a Double can share one expression.
            cmd.Parameters.AddWithValue(NumberColumns(i), If(boxes(i).Text.Trim = "", DBNull.Value, CObj(CDbl(boxes(i).Text.Trim))))
        Next

        If m_IsEditMode = True Then
            ' The UPDATE reads "UPDATE projects SET project_name = :project_name, …, amount =
            ' :amount WHERE project_id = :project_id", and the row is found by the vProjectID
            ' handed over.
            cmd.CommandText = "UPDATE projects SET " & String.Join(", ", cols.Select(Function(c) c & " = :" & c)) & " WHERE project_id = :project_id"
            cmd.Parameters.AddWithValue("project_id", vProjectID)
        Else
            ' EST_WRK_HOUR and EST_AMOUNT keep their defaults.
            cmd.CommandText = "INSERT INTO projects (project_id, " & String.Join(", ", cols) & ") VALUES (:project_id, :" & String.Join(", :", cols) & ")"
            cmd.Parameters.AddWithValue("project_id", GetNoOfProject() + 1)
        End If

        '---Update data in database---
        cmd.ExecuteNonQuery()
        MsgBox("Process has been executed successful!", MsgBoxStyle.Information, "PC-PACK-CES")
        ' After a save the form stays open, cleared and out of edit mode, so the next save inserts
        ' a new project instead of updating the same one.
        Call ResetControl()
        m_IsEditMode = False
    End Sub

    ''' <summary>
    ''' The form is set back to the first project type, today for both dates and empty number boxes,
    ''' which are saved as NULL.
    ''' </summary>
    Private Sub ResetControl()
        txtProjectName.Text = ""
        txtProjectDesc.Text = ""
        cboPTYP.SelectedIndex = 0
        dtFrom.EditValue = Date.Today
        dtTo.EditValue = Date.Today
        For Each txt As DevExpress.XtraEditors.TextEdit In NumberBoxes()
            txt.Text = ""
        Next
    End Sub

    ''' <summary>
    ''' vPTYP is turned back into an index, the reverse of how ptyp is saved. The number boxes are
    ''' filled by position from the v… fields.
    ''' </summary>
    Private Sub AssignValue()
        txtProjectName.EditValue = vProjectName
        txtProjectDesc.EditValue = vProjectDesc
        cboPTYP.SelectedIndex = CInt(vPTYP)
        dtFrom.EditValue = vDateFrom
        dtTo.EditValue = vDateTo
        Dim values As Object() = {vNoDEV, vAEXP, vPEXP, vLTEXP, vACAP, vPCAP, vPCON, vTOOL, vPARTNER, _
            vSCRS, vSCRM, vSCRC, vFUNCS, vFUNCM, vFUNCC, vRPTS, vRPTM, vRPTC, vTBLS, vFLDS, vSOFTWARE, vDOCU, vWRK_HOUR, vAMOUNT}
        Dim boxes As DevExpress.XtraEditors.TextEdit() = NumberBoxes()
        For i As Integer = 0 To boxes.Length - 1
            boxes(i).EditValue = values(i)
        Next
    End Sub

    Private Sub frmProjects_1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.AcceptButton = cmdSave
        Me.CancelButton = cmdClose

        Me.Text = GetMenuName(Me.Name)
        ' The flag is read only here, so the caller must set it and the v… fields before the form
        ' loads.
        If m_IsEditMode Then
            AssignValue()
        Else
            ResetControl()
        End If
    End Sub

    Private Sub frmProjects_1_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' frmProjects sets the flag for Edit and never clears it, so an editor closed unsaved
        ' would leave the next Add in edit mode.
        m_IsEditMode = False
    End Sub
End Class
