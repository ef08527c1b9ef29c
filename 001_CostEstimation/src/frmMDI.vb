Imports System.Data.OracleClient

''' <summary>
''' The main window. It opens cnnPCPACK, signs the user in through frmLogin and opens each screen
''' of its menu as an MDI child, only where MenuIsPermitted allows it for this program's system.
''' </summary>
Public Class frmMDI
    ''' <summary>
    ''' This program's row in C016.
    ''' </summary>
    Private Const SWP_CODE As String = "CES"

    Private Sub frmMDI_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            cnnPCPACK = New OracleConnection(g_strPCPACK_ConStr)
            cnnPCPACK.Open()
        Catch ex As Exception
            MsgBox(ex.ToString(), MsgBoxStyle.Critical, strMsgBox_ErrorMsg)
            Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
            Exit Sub
        End Try
        strWksName = Environment.MachineName

        Dim f As New frmLogin
        If f.ShowDialog(Me) <> DialogResult.OK Then
            ' Closed once shown: a form closed inside its own Load can't finish showing.
            Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
            Exit Sub
        End If
        Me.Text = strMsgBox_Title & " - " & strUserFullName
    End Sub

    Private Sub frmMDI_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        If m_IsLogin Then
            Dim cmd As New OracleCommand("UPDATE users SET logout = SYSDATE WHERE uname = :uname", cnnPCPACK)
            cmd.Parameters.AddWithValue("uname", strUserName)
            cmd.ExecuteNonQuery()
            m_IsLogin = False
        End If
        If cnnPCPACK IsNot Nothing Then cnnPCPACK.Close()
    End Sub

    ''' <summary>
    ''' Shows the form as a child of this window when the user may open it; otherwise
    ''' MenuIsPermitted has told the user, and the form is dropped.
    ''' </summary>
    Private Function OpenForm(ByVal frm As Form) As Boolean
        If Not MenuIsPermitted(strUserName, SWP_CODE, frm.Name) Then
            frm.Dispose()
            Return False
        End If
        frm.MdiParent = Me
        frm.Show()
        Return True
    End Function

    Private Sub mnuExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExit.Click
        Me.Close()
    End Sub

    Private Sub mnuCostDrivers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCostDrivers.Click
        OpenForm(New frmCostDrivers)
    End Sub

    Private Sub mnuConstValue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuConstValue.Click
        OpenForm(New frmConstValue)
    End Sub

    Private Sub mnuAssignFunc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAssignFunc.Click
        OpenForm(New frmAssignFunc)
    End Sub

    Private Sub mnuAssignUser_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAssignUser.Click
        OpenForm(New frmAssignUser)
    End Sub

    Private Sub mnuProjects_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuProjects.Click
        OpenForm(New frmProjects)
    End Sub

    Private Sub mnuChangeCondition_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuChangeCondition.Click
        OpenForm(New frmChangeCondition)
    End Sub

    Private Sub mnuFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFind.Click
        OpenForm(New frmFind)
    End Sub

    Private Sub mnuReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuReport.Click
        ' frmFind reads blnReport in its Load: only the frmFind opened here enables Report.
        blnReport = True
        OpenForm(New frmFind)
        blnReport = False
    End Sub

    Private Sub mnuFunction_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFunction.Click
        OpenForm(New frmFunction)
    End Sub

    Private Sub mnuUser_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUser.Click
        OpenForm(New frmUser)
    End Sub
End Class
