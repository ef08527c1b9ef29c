Imports System.Data.OracleClient

''' <summary>
''' Signs a user in against the active rows of USERS. On success it sets strUserName,
''' strUserFullName and m_IsLogin, records USERS.LOGIN and closes with OK; Cancel closes without.
''' </summary>
Public Class frmLogin
    Private Sub frmLogin_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = GetMenuName(Me.Name)
        Me.AcceptButton = cmdOK
        Me.CancelButton = cmdCancel
    End Sub

    ''' <summary>
    ''' The user name is trimmed and upper-cased to match how users are stored; the password is
    ''' compared as typed. Only actflg 'A' rows match, so an inactive user gets the same refusal as
    ''' a wrong password.
    ''' </summary>
    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Dim cmd As New OracleCommand("SELECT uname, fullname FROM users WHERE uname = :uname AND password = :password AND actflg = 'A'", cnnPCPACK)
        cmd.Parameters.AddWithValue("uname", txtUserName.Text.Trim.ToUpper)
        cmd.Parameters.AddWithValue("password", txtPassword.Text)
        Dim rd As OracleDataReader = cmd.ExecuteReader
        If Not rd.HasRows Then
            rd.Close()
            MsgBox("User name or password is not valid!", MsgBoxStyle.Critical, strMsgBox_Title)
            ' Only the password is cleared; the user name stays for another try.
            txtPassword.Text = ""
            Exit Sub
        End If
        rd.Read()
        ' strUserName takes the stored UNAME, which frmMDI later uses for permission checks and
        ' for the LOGOUT update.
        strUserName = rd("UNAME")
        strUserFullName = rd("FULLNAME").ToString
        rd.Close()
        ' m_IsLogin tells frmMDI's FormClosed to write the LOGOUT time.
        m_IsLogin = True

        cmd = New OracleCommand("UPDATE users SET login = SYSDATE WHERE uname = :uname", cnnPCPACK)
        cmd.Parameters.AddWithValue("uname", strUserName)
        cmd.ExecuteNonQuery()
        ' Setting DialogResult closes this modal dialog, and frmMDI carries on only on OK.
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub
End Class
