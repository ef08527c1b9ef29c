Imports System.Data.OracleClient

''' <summary>
''' Adds a function (a C008 row) to a system. frmEditFunc builds on it and overrides only the
''' duplicate check and the statement that saves.
''' </summary>
Public Class frmAddFunc
    ''' <summary>
    ''' Fills the system list from C016 in srtord order. IsValidEntry accepts a system only when its
    ''' text equals one of these items, so this list decides which systems can be saved.
    ''' </summary>
    Private Sub frmAddFunc_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim dr As OracleDataReader

        Me.AcceptButton = cmdSave
        Me.CancelButton = cmdClose
        Me.Text = GetMenuName(Me.Name)

        dr = GetOracleDataReader("SELECT swp_code FROM C016 ORDER BY srtord", cnnPCPACK)
        While dr.Read
            cboSWP_Code.Properties.Items.Add(dr("swp_code"))
        End While
        dr.Close()
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' All four error marks are cleared first, so a field corrected since the last try loses its
    ''' mark. The checks then run in the order flag, system, ID, name and stop at the first failure.
    ''' The result stays True only when every check passes.
    ''' </summary>
    Private Function IsValidEntry() As Boolean
        IsValidEntry = True

        ep.SetError(cboACTFLG, "")
        ep.SetError(cboSWP_Code, "")
        ep.SetError(txtMenuID, "")
        ep.SetError(txtMenuName, "")

        ' IndexOf needs the typed text to equal an item exactly, so hand-typed text that differs
        ' from every item in case or spacing fails.
        If cboACTFLG.Properties.Items.IndexOf(cboACTFLG.Text) < 0 Then
            ep.SetError(cboACTFLG, "A/D flag is not valid!")
            IsValidEntry = False
            Exit Function
        End If

        If cboSWP_Code.Properties.Items.IndexOf(cboSWP_Code.Text) < 0 Then
            ep.SetError(cboSWP_Code, "Please choose a system!")
            IsValidEntry = False
            Exit Function
        End If

        If txtMenuID.Text.Trim = "" Then
            ep.SetError(txtMenuID, "Function ID is not valid!")
            IsValidEntry = False
            Exit Function
        End If

        If txtMenuName.Text.Trim = "" Then
            ep.SetError(txtMenuName, "Function name is not valid!")
            IsValidEntry = False
            Exit Function
        End If
    End Function

    ''' <summary>Whether the system already has a function with the ID typed.</summary>
    Protected Overridable Function IsDuplicate() As Boolean
        ' The ID is trimmed here just as it is when saved, so ' F01 ' is checked and stored as
        ' 'F01'. The system text is used untrimmed in both places.
        Return IsExistedRecord("C008", "swp_code", "menu_id", cboSWP_Code.Text, txtMenuID.Text.Trim, cnnPCPACK)
    End Function

    ''' <summary>The statement that saves the fields, given as :actflg, :swp_code, :menu_id and :menu_name.</summary>
    Protected Overridable Function SaveCommand() As OracleCommand
        Return New OracleCommand("INSERT INTO C008 (actflg, swp_code, menu_id, menu_name) VALUES (:actflg, :swp_code, :menu_id, :menu_name)", cnnPCPACK)
    End Function

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        If Not IsValidEntry() Then
            Exit Sub
        End If

        If IsDuplicate() Then
            MsgBox("This function's ID has existed in this system. Please check information!", MsgBoxStyle.Critical, "PC-PACK-CES")
            Exit Sub
        End If

        ' The four field values are added by name after the command is built, so an override only
        ' has to use :actflg, :swp_code, :menu_id and :menu_name in its statement.
        Dim cmd As OracleCommand = SaveCommand()
        cmd.Parameters.AddWithValue("actflg", cboACTFLG.Text)
        cmd.Parameters.AddWithValue("swp_code", cboSWP_Code.Text)
        cmd.Parameters.AddWithValue("menu_id", txtMenuID.Text.Trim)
        cmd.Parameters.AddWithValue("menu_name", txtMenuName.Text.Trim)
        ' An exception from the database leaves the handler before the message and Close, so the
        ' form stays open with its entries.
        cmd.ExecuteNonQuery()
        MsgBox("Process has been executed successful!", MsgBoxStyle.Information, "PC-PACK-CES")
        Me.Close()
    End Sub
End Class
