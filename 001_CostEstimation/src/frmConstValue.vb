' The form lets a user view and edit three tuning values stored as rows of the common_const table.
' These are the k for a K-Nearest Neighbor method, a threshold for similarity of feature and a
' threshold for Euclidean distance. Load reads each row by its const_name into a text box. Save
' runs IsValidEntry first, then for each name updates the row if it exists or else inserts it, and
' closes the form. All queries go through the shared cnnPCPACK connection.
Imports CostEstimation.modPC_PACK
Imports System.Data.OracleClient

Public Class frmConstValue
    Private Sub frmConstValue_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Enter now triggers Save and Esc triggers Close, because a form's AcceptButton and
        ' CancelButton are bound to those keys.
        Me.AcceptButton = cmdSave
        Me.CancelButton = cmdClose
        Me.Text = GetMenuName(Me.Name)
        Dim rd As OracleDataReader
        Dim sSQL As String

        sSQL = "SELECT const_value FROM common_const WHERE const_name ='NO_PROJECT_KNN'"
        rd = GetOracleDataReader(sSQL, cnnPCPACK)
        ' Only the first matching row is read. A missing row shows "0", which IsValidEntry rejects
        ' for every field, so the user must type real values before saving.
        If rd.HasRows = True Then
            rd.Read()
            txtNoProjectKNN.Text = rd.Item("const_value").ToString
        Else
            txtNoProjectKNN.Text = "0"
        End If
        rd.Close()

        sSQL = "SELECT const_value FROM common_const WHERE const_name ='THRESHOLD_SIMILARITY_FEATURE'"
        rd = GetOracleDataReader(sSQL, cnnPCPACK)
        If rd.HasRows = True Then
            rd.Read()
            txtThreshold1.Text = rd.Item("const_value").ToString
        Else
            txtThreshold1.Text = "0"
        End If
        rd.Close()

        sSQL = "SELECT const_value FROM common_const WHERE const_name ='THRESHOLD_EUCLIDEAN_DISTANCE'"
        rd = GetOracleDataReader(sSQL, cnnPCPACK)
        If rd.HasRows = True Then
            rd.Read()
            txtThreshold2.Text = rd.Item("const_value").ToString
        Else
            txtThreshold2.Text = "0"
        End If
        rd.Close()
        rd = Nothing
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Dim sSQL As String = ""

        ' Nothing is written unless all three fields pass validation, so a bad entry never leaves
        ' the table half updated by this routine.
        If Not IsValidEntry() Then Exit Sub

        If IsExistedRecord("common_const", "const_name", "NO_PROJECT_KNN", cnnPCPACK) Then
            ' CInt rounds decimal input before storing, so "3.6" is saved as 4.
            sSQL = String.Format("UPDATE common_const SET const_value = {0} WHERE const_name ='NO_PROJECT_KNN'", _
                                 CInt(txtNoProjectKNN.Text.Trim))
            ExecuteSQL(sSQL, cnnPCPACK)
        Else
            ' The INSERT depends on common_const's column order: name, value, user name,
            ' workstation name, then the server time from SYSDATE. Single quotes in the names are
            ' doubled so they stay inside their SQL string literals.
            sSQL = String.Format("INSERT INTO common_const VALUES('NO_PROJECT_KNN',{0},'{1}','{2}',SYSDATE)", _
                                 CInt(txtNoProjectKNN.Text.Trim), _
                                 Replace(strUserName, "'", "''"), Replace(strWksName, "'", "''"))
            ExecuteSQL(sSQL, cnnPCPACK)
        End If

        If IsExistedRecord("common_const", "const_name", "THRESHOLD_SIMILARITY_FEATURE", cnnPCPACK) Then
            ' The invariant culture always writes a dot as the decimal separator. Under a comma
            ' locale, input "12,5" becomes 12.5 in the SQL, not "12,5", which would split the
            ' value.
            sSQL = String.Format("UPDATE common_const SET const_value = {0} WHERE const_name ='THRESHOLD_SIMILARITY_FEATURE'", _
                                 CDbl(txtThreshold1.Text.Trim).ToString(System.Globalization.CultureInfo.InvariantCulture))
            ExecuteSQL(sSQL, cnnPCPACK)
        Else
            sSQL = String.Format("INSERT INTO common_const VALUES('THRESHOLD_SIMILARITY_FEATURE',{0},'{1}','{2}',SYSDATE)", _
                                 CDbl(txtThreshold1.Text.Trim).ToString(System.Globalization.CultureInfo.InvariantCulture), _
                                 Replace(strUserName, "'", "''"), Replace(strWksName, "'", "''"))
            ExecuteSQL(sSQL, cnnPCPACK)
        End If

        If IsExistedRecord("common_const", "const_name", "THRESHOLD_EUCLIDEAN_DISTANCE", cnnPCPACK) Then
            sSQL = String.Format("UPDATE common_const SET const_value = {0} WHERE const_name ='THRESHOLD_EUCLIDEAN_DISTANCE'", _
                                 CDbl(txtThreshold2.Text.Trim).ToString(System.Globalization.CultureInfo.InvariantCulture))
            ExecuteSQL(sSQL, cnnPCPACK)
        Else
            sSQL = String.Format("INSERT INTO common_const VALUES('THRESHOLD_EUCLIDEAN_DISTANCE',{0},'{1}','{2}',SYSDATE)", _
                                 CDbl(txtThreshold2.Text.Trim).ToString(System.Globalization.CultureInfo.InvariantCulture), _
                                 Replace(strUserName, "'", "''"), Replace(strWksName, "'", "''"))
            ExecuteSQL(sSQL, cnnPCPACK)
        End If


        MsgBox("The process of declaring constants has been executed successfully!", MsgBoxStyle.Information, "Inform")
        Me.Close()

    End Sub

    ''' <summary>
    ''' Errors from an earlier call are cleared first. Checks run in order and stop at the first
    ''' failure, so at most one field shows an error icon: blanks, then k above zero, then k within
    ''' the project count, then each threshold.
    ''' </summary>
    Private Function IsValidEntry() As Boolean
        Dim sSQL As String = ""
        Dim rd As OracleDataReader

        IsValidEntry = True
        ep.SetError(txtNoProjectKNN, "")
        ep.SetError(txtThreshold1, "")
        ep.SetError(txtThreshold2, "")

        If txtNoProjectKNN.Text.Trim = "" Then
            ep.SetError(txtNoProjectKNN, "You have to input k value for K-Nearest Neighbor method!")
            IsValidEntry = False
            Exit Function
        ElseIf txtThreshold1.Text.Trim = "" Then
            ep.SetError(txtThreshold1, "You have to input threshold for similarity of feature method!")
            IsValidEntry = False
            Exit Function
        ElseIf txtThreshold2.Text.Trim = "" Then
            ep.SetError(txtThreshold2, "You have to input threshold for Euclidean distance method!")
            IsValidEntry = False
            Exit Function
        End If

        If CInt(txtNoProjectKNN.Text.Trim) <= 0 Then
            ep.SetError(txtNoProjectKNN, "k value is not valid!")
            IsValidEntry = False
            Exit Function
        End If

        sSQL = "SELECT COUNT(*) FROM PROJECTS"
        rd = GetOracleDataReader(sSQL, cnnPCPACK)
        rd.Read()
        ' k may equal the row count of PROJECTS but not exceed it. With 10 projects, k = 10 passes
        ' and k = 11 fails.
        If CInt(txtNoProjectKNN.Text.Trim) > rd.Item(0) Then
            ep.SetError(txtNoProjectKNN, "k value is greater than number of projects in database!")
            IsValidEntry = False
            rd.Close()
            Exit Function
        End If
        rd.Close()
        rd = Nothing

        ' Each threshold must lie strictly between 0 and 100, so 0 and 100 are rejected while 0.5
        ' and 99.9 pass.
        If CDbl(txtThreshold1.Text.Trim) <= 0 Or CDbl(txtThreshold1.Text.Trim) >= 100 Then
            ep.SetError(txtThreshold1, "Threshold for similarity of feature method is invalid!")
            IsValidEntry = False
            Exit Function
        End If

        If CDbl(txtThreshold2.Text.Trim) <= 0 Or CDbl(txtThreshold2.Text.Trim) >= 100 Then
            ep.SetError(txtThreshold2, "Threshold for Euclidean method is invalid!")
            IsValidEntry = False
            Exit Function
        End If
    End Function

    ''' <summary>
    ''' Closing here discards any edits, because nothing is saved outside cmdSave_Click.
    ''' </summary>
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
End Class
