Imports System.Data.OracleClient

''' <summary>
''' Adds a user (a USERS row). The user name is kept in upper case, as frmLogin and frmUser's
''' search look it up. frmEditUser builds on it and overrides only what differs.
''' </summary>
Public Class frmAddUser
    Private Sub frmAddUser_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.AcceptButton = cmdSave
        Me.CancelButton = cmdClose
        Me.Text = GetMenuName(Me.Name)
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    ''' <summary>Whether an empty password is refused; frmEditUser keeps the old one instead.</summary>
    Protected Overridable ReadOnly Property IsPasswordRequired() As Boolean
        Get
            Return True
        End Get
    End Property

    Private Function IsValidEntry() As Boolean
        IsValidEntry = True

        ep.SetError(cboACTFLG, "")
        ep.SetError(txtUserName, "")
        ep.SetError(txtFullName, "")
        ep.SetError(txtPassword, "")

        If cboACTFLG.Properties.Items.IndexOf(cboACTFLG.Text) < 0 Then
            ep.SetError(cboACTFLG, "A/D flag is not valid!")
            IsValidEntry = False
            Exit Function
        End If

        If txtUserName.Text.Trim = "" Then
            ep.SetError(txtUserName, "User name is not valid!")
            IsValidEntry = False
            Exit Function
        End If

        If txtFullName.Text.Trim = "" Then
            ep.SetError(txtFullName, "Full name is not valid!")
            IsValidEntry = False
            Exit Function
        End If

        If txtPassword.Text = "" AndAlso IsPasswordRequired Then
            ep.SetError(txtPassword, "Password can't be empty!")
            IsValidEntry = False
            Exit Function
        End If
    End Function

    ''' <summary>Whether a user of the name typed exists.</summary>
    Protected Overridable Function IsDuplicate() As Boolean
        Return IsExistedRecord("users", "uname", txtUserName.Text.Trim.ToUpper, cnnPCPACK)
    End Function

    ''' <summary>The statement that saves the fields, given as :actflg, :uname, :fullname and :password.</summary>
    Protected Overridable Function SaveCommand() As OracleCommand
        Return New OracleCommand("INSERT INTO users (actflg, uname, fullname, password) VALUES (:actflg, :uname, :fullname, :password)", cnnPCPACK)
    End Function

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        If Not IsValidEntry() Then
            Exit Sub
        End If

        If IsDuplicate() Then
            MsgBox("This user name has existed in database. Please check information!", MsgBoxStyle.Critical, "PC-PACK-CES")
            Exit Sub
        End If

        Dim cmd As OracleCommand = SaveCommand()
        cmd.Parameters.AddWithValue("actflg", cboACTFLG.Text)
        cmd.Parameters.AddWithValue("uname", txtUserName.Text.Trim.ToUpper)
        cmd.Parameters.AddWithValue("fullname", txtFullName.Text.Trim)
        cmd.Parameters.AddWithValue("password", txtPassword.Text)
        cmd.ExecuteNonQuery()
        MsgBox("Process has been executed successful!", MsgBoxStyle.Information, "PC-PACK-CES")
        Me.Close()
    End Sub
End Class
