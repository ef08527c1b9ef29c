Imports System.Data.OracleClient

''' <summary>
''' Edits the user that frmUser hands over in the v* fields: status and full name; the user name
''' can't be changed. A password typed replaces the old one; left empty, the old one stays.
''' </summary>
Public Class frmEditUser
    Public vStatus As String
    Public vUserName As String
    Public vFullName As String

    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
        MyBase.OnLoad(e)
        cboACTFLG.Text = vStatus
        txtUserName.Text = vUserName
        txtFullName.Text = vFullName
    End Sub

    Protected Overrides ReadOnly Property IsPasswordRequired() As Boolean
        Get
            Return False
        End Get
    End Property

    ''' <summary>The user exists: it is the one being edited.</summary>
    Protected Overrides Function IsDuplicate() As Boolean
        Return False
    End Function

    Protected Overrides Function SaveCommand() As OracleCommand
        Dim sql As String = "UPDATE users SET actflg = :actflg, fullname = :fullname"
        If txtPassword.Text <> "" Then sql &= ", password = :password"
        Return New OracleCommand(sql & " WHERE uname = :uname", cnnPCPACK)
    End Function
End Class
