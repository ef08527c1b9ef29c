Imports System.Data.OracleClient

''' <summary>
''' Edits the C008 row that frmFunction hands over in the v* fields; the row is found by its
''' original system and ID, so both may be changed.
''' </summary>
Public Class frmEditFunc
    Public vActflg As String
    Public vSWP_Code As String
    Public vMenu_ID As String
    Public vMenu_Name As String

    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
        ' The base fills the system list first.
        MyBase.OnLoad(e)
        cboACTFLG.Text = vActflg
        cboSWP_Code.Text = vSWP_Code
        txtMenuID.Text = vMenu_ID
        txtMenuName.Text = vMenu_Name
    End Sub

    ''' <summary>The row's own system and ID are no duplicate.</summary>
    Protected Overrides Function IsDuplicate() As Boolean
        If cboSWP_Code.Text = vSWP_Code AndAlso txtMenuID.Text.Trim = vMenu_ID Then Return False
        Return MyBase.IsDuplicate()
    End Function

    Protected Overrides Function SaveCommand() As OracleCommand
        Dim cmd As New OracleCommand("UPDATE C008 SET actflg = :actflg, swp_code = :swp_code, menu_id = :menu_id, menu_name = :menu_name WHERE swp_code = :old_swp_code AND menu_id = :old_menu_id", cnnPCPACK)
        cmd.Parameters.AddWithValue("old_swp_code", vSWP_Code)
        cmd.Parameters.AddWithValue("old_menu_id", vMenu_ID)
        Return cmd
    End Function
End Class
