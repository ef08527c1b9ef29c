Imports System.Reflection

''' <summary>Job 9: the rights, saved by frmAssignFunc and frmAssignUser, that the menu obeys.</summary>
Public Class RightsTests
    ''' <summary>
    ''' Returns the values of the given column for the rows whose chk cell is True, in grid order,
    ''' for comparison with the expected holders or functions.
    ''' </summary>
    Private Shared Function Ticked(ByVal g As DataGridView, ByVal column As String) As String()
        Return g.Rows.Cast(Of DataGridViewRow).Where(Function(r) r.Cells("chk").Value = True).Select(Function(r) CStr(r.Cells(column).Value)).ToArray()
    End Function

    ''' <summary>The first column of each row the query returns.</summary>
    Private Shared Function FirstColumn(ByVal sql As String) As String()
        ' Each value goes through CStr and the rows keep the query's own order.
        Return Db.Rows(sql).Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))).ToArray()
    End Function

    Private Shared Function GuestRights() As String()
        ' Only rows with permitted = 'Y' in system CES count, so an empty array means GUEST holds
        ' no CES function.
        Return FirstColumn("SELECT menu_id FROM C009 WHERE uname = 'GUEST' AND swp_code = 'CES' AND permitted = 'Y'")
    End Function

    ''' <summary>Clicks a row of the grid as a user does: it becomes current.</summary>
    Private Shared Sub ClickRow(ByVal g As DataGridView, ByVal i As Integer)
        ' Column 1 of row i becomes the current cell, which moves the current row as a click
        ' would, so the form's reaction to a new current row runs.
        g.CurrentCell = g(1, i)
    End Sub

    ''' <summary>Moves the grid's current row as the arrow key does.</summary>
    Private Shared Sub PressKey(ByVal g As DataGridView, ByVal key As Keys)
        ' Calls a non-public method of DataGridView, found by name through reflection, so the grid
        ' moves its current row by its own key handling.
        GetType(DataGridView).GetMethod("ProcessDataGridViewKey", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(g, {New KeyEventArgs(key)})
    End Sub

    <Fact>
    Public Sub AFunctionGrantedToAUserOpensForHimAndRemovedIsRefused()
        UI.Run(Sub()
                   Dim mdi As frmMDI = SignIn("ADMIN", "admin")
                   Dim f As frmAssignFunc = Open(Of frmAssignFunc)(mdi, mdi.mnuAssignFunc)
                   ' The form opens on system CES for ADMIN, whose 19 rows are all ticked.
                   Assert.Equal("CES", f.cboSWP_Code.Text)
                   Assert.Equal(19, Ticked(f.dgvFunction, "menu_id").Length)
                   ' Choosing GUEST reloads the ticks: none for GUEST, while all 19 functions stay
                   ' listed.
                   f.cboUserName.SelectedItem = "GUEST"
                   Assert.Empty(Ticked(f.dgvFunction, "menu_id"))
                   Assert.Equal(19, f.dgvFunction.RowCount)

                   ' Ticks frmCostDrivers for GUEST, found by menu_id rather than by position.
                   f.dgvFunction("chk", RowOf(f.dgvFunction, "menu_id", "frmCostDrivers")).Value = True
                   Answering(Sub() f.cmdSave.PerformClick(), Press(DialogResult.OK))
                   Assert.Equal({"frmCostDrivers"}, GuestRights())
                   ' ADMIN's 19 rights are unchanged by a save made for GUEST.
                   Assert.Equal(19, CInt(Db.Scalar("SELECT COUNT(*) FROM C009 WHERE uname = 'ADMIN'")))
                   mdi.Close()

                   mdi = SignIn("GUEST", "guest")
                   ' A fresh sign-in as GUEST now opens the screen; Open would return Nothing had
                   ' the menu refused.
                   Assert.NotNull(Open(Of frmCostDrivers)(mdi, mdi.mnuCostDrivers))
                   mdi.Close()

                   ' Only the ticked rows are shown, and counted; unticked and saved, the right goes.
                   mdi = SignIn("ADMIN", "admin")
                   f = Open(Of frmAssignFunc)(mdi, mdi.mnuAssignFunc)
                   f.cboUserName.SelectedItem = "GUEST"
                   ' chkFunction narrows the list to GUEST's one ticked function, so row 0 is
                   ' frmCostDrivers.
                   f.chkFunction.Checked = True
                   Assert.Equal(1, f.dgvFunction.RowCount)
                   Assert.Equal("1", f.lblRowCount.Text)
                   f.dgvFunction("chk", 0).Value = False
                   Answering(Sub() f.cmdSave.PerformClick(), Press(DialogResult.OK))
                   Assert.Empty(GuestRights())
                   mdi.Close()

                   mdi = SignIn("GUEST", "guest")
                   Answering(Sub() mdi.mnuCostDrivers.PerformClick(), Press(DialogResult.OK))
                   ' Last is used because the save reports answered earlier in this run are in
                   ' Messages too.
                   Assert.Contains("Access is not valid", Messages.Last())
                   Assert.Empty(mdi.MdiChildren)
               End Sub)
    End Sub

    <Fact>
    Public Sub UsersTickedForAFunctionAreGrantedItAndUntickedLoseIt()
        UI.Run(Sub()
                   Dim mdi As frmMDI = SignIn("ADMIN", "admin")
                   Dim f As frmAssignUser = Open(Of frmAssignUser)(mdi, mdi.mnuAssignUser)
                   ' The form opens with frmAddFunc as the current function, held only by ADMIN.
                   Assert.Equal("frmAddFunc", f.dgvFunction("menu_id", f.dgvFunction.CurrentRow.Index).Value)
                   Assert.Equal({"ADMIN"}, Ticked(f.dgvUser, "uname"))

                   ' Making frmConstValue current loads its holders before GUEST is ticked, so the
                   ' tick belongs to that function.
                   ClickRow(f.dgvFunction, RowOf(f.dgvFunction, "menu_id", "frmConstValue"))
                   f.dgvUser("chk", RowOf(f.dgvUser, "uname", "GUEST")).Value = True
                   Answering(Sub() f.cmdSave.PerformClick(), Press(DialogResult.OK))
                   Assert.Equal({"frmConstValue"}, GuestRights())
                   ' ADMIN's 19 rows are unchanged by the save.
                   Assert.Equal(19, CInt(Db.Scalar("SELECT COUNT(*) FROM C009 WHERE uname = 'ADMIN'")))

                   ' Another function shows its own holders; back again, GUEST is ticked from the database.
                   ClickRow(f.dgvFunction, RowOf(f.dgvFunction, "menu_id", "frmFind"))
                   Assert.Equal({"ADMIN"}, Ticked(f.dgvUser, "uname"))
                   ClickRow(f.dgvFunction, RowOf(f.dgvFunction, "menu_id", "frmConstValue"))
                   Assert.Equal({"ADMIN", "GUEST"}, Ticked(f.dgvUser, "uname"))
                   ' Moved by the keyboard, the ticks follow the current function too.
                   PressKey(f.dgvFunction, Keys.Down)
                   ' The row below frmConstValue is a function GUEST does not hold, so only ADMIN
                   ' is ticked.
                   Assert.Equal({"ADMIN"}, Ticked(f.dgvUser, "uname"))
                   PressKey(f.dgvFunction, Keys.Up)
                   Assert.Equal({"ADMIN", "GUEST"}, Ticked(f.dgvUser, "uname"))

                   f.dgvUser("chk", RowOf(f.dgvUser, "uname", "GUEST")).Value = False
                   Answering(Sub() f.cmdSave.PerformClick(), Press(DialogResult.OK))
                   ' Unticked and saved, GUEST's only CES right is gone.
                   Assert.Empty(GuestRights())
                   Assert.Equal(19, CInt(Db.Scalar("SELECT COUNT(*) FROM C009 WHERE uname = 'ADMIN'")))

                   ' chkAssignedUser keeps only the users holding the current function, now ADMIN
                   ' alone, and lbNumberOfUser counts them.
                   f.chkAssignedUser.Checked = True
                   Assert.Equal(1, f.dgvUser.RowCount)
                   Assert.Equal("ADMIN", f.dgvUser("uname", 0).Value)
                   Assert.Equal("1", f.lbNumberOfUser.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub AUserGrantedAFunctionOfAnotherSystemKeepsHisGrantOfTheSameMenuIdHere()
        UI.Run(Sub()
                   ' Lists the systems in which ADMIN holds frmUser, sorted so the array
                   ' comparisons do not hang on row order.
                   Dim adminUsers As String = "SELECT swp_code FROM C009 WHERE uname = 'ADMIN' AND menu_id = 'frmUser' ORDER BY swp_code"
                   Dim mdi As frmMDI = SignIn("ADMIN", "admin")
                   ' The new system is inserted before the form opens, so its system list includes
                   ' it.
                   ExecuteSQL("INSERT INTO C016 (swp_code, srtord, swp_name) VALUES ('NEW', 3, 'New system')", cnnPCPACK)
                   Dim f As frmAssignUser = Open(Of frmAssignUser)(mdi, mdi.mnuAssignUser)
                   ' A system with no function yet shows an empty list.
                   f.cboSWP_Code.SelectedItem = "NEW"
                   ' NEW has no functions, so the list is empty.
                   Assert.Equal(0, f.dgvFunction.RowCount)
                   f.cboSWP_Code.SelectedItem = "SYS"
                   ' Under SYS the current function is frmUser, and no user holds it there yet,
                   ' though ADMIN holds it in CES, as the next check shows.
                   Assert.Equal("frmUser", f.dgvFunction("menu_id", f.dgvFunction.CurrentRow.Index).Value)
                   Assert.Empty(Ticked(f.dgvUser, "uname"))

                   f.dgvUser("chk", RowOf(f.dgvUser, "uname", "ADMIN")).Value = True
                   Answering(Sub() f.cmdSave.PerformClick(), Press(DialogResult.OK))
                   ' The grant adds a SYS row beside the existing CES row for the same menu_id.
                   Assert.Equal({"CES", "SYS"}, FirstColumn(adminUsers))

                   f.dgvUser("chk", RowOf(f.dgvUser, "uname", "ADMIN")).Value = False
                   Answering(Sub() f.cmdSave.PerformClick(), Press(DialogResult.OK))
                   ' Removing the SYS grant leaves the CES row, and the screen still opens for
                   ' ADMIN.
                   Assert.Equal({"CES"}, FirstColumn(adminUsers))
                   Assert.NotNull(Open(Of frmUser)(mdi, mdi.mnuUser))
               End Sub)
    End Sub
End Class
