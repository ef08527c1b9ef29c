''' <summary>Jobs 7 and 8: functions (frmFunction, frmAddFunc, frmEditFunc) and users (frmUser, frmAddUser, frmEditUser).</summary>
Public Class FunctionsAndUsersTests
    ''' <summary>Makes the row whose column holds value the grid's current row.</summary>
    Private Shared Sub SelectRow(ByVal dgv As DataGridView, ByVal column As String, ByVal value As String)
        ' RowOf's result is used as the row index, and the grid's current cell is the row that
        ' Edit and Delete act on.
        dgv.CurrentCell = dgv(column, RowOf(dgv, column, value))
    End Sub

    ''' <summary>
    ''' Builds a handler for the add dialog that fills the flag, system, id and name in that order
    ''' and then presses Save; the message that follows the save needs its own handler.
    ''' </summary>
    Private Shared Function FillFunc(ByVal actflg As String, ByVal swp As String, ByVal id As String, ByVal name As String) As Action(Of Form)
        Return Dialog(Of frmAddFunc)(Sub(d)
                                         d.cboACTFLG.Text = actflg
                                         d.cboSWP_Code.Text = swp
                                         d.txtMenuID.Text = id
                                         d.txtMenuName.Text = name
                                         d.cmdSave.PerformClick()
                                     End Sub)
    End Function

    <Fact>
    Public Sub AFunctionIsAddedListedForItsSystemEditedAndDeleted()
        UI.Run(Sub()
                   Dim mdi As frmMDI = SignIn("ADMIN", "admin")
                   Dim f As frmFunction = Open(Of frmFunction)(mdi, mdi.mnuFunction)
                   ' The system list starts on CES.
                   Assert.Equal("CES", f.cboSWP_Code.Text)

                   ' frmTest is added under SYS while the list shows CES, so it appears only after
                   ' switching to SYS and pressing List.
                   Answering(Sub() f.cmdAdd.PerformClick(), FillFunc("A", "SYS", "frmTest", "Test function"), Press(DialogResult.OK))
                   Assert.Contains("successful", Messages(0))
                   f.cboSWP_Code.Text = "SYS"
                   f.cmdList.PerformClick()
                   ' SYS has one seeded function, so the add makes two.
                   Assert.Equal("2", f.lblRowCount.Text)
                   ' The new function is expected in the first row, which is where Edit below
                   ' opens.
                   Assert.Equal("frmTest", f.dgvFuncList("menu_id", 0).Value)

                   Answering(Sub() f.cmdEdit.PerformClick(),
                             Dialog(Of frmEditFunc)(Sub(d)
                                                        Assert.Equal("Edit function", d.Text)
                                                        Assert.Equal("SYS", d.cboSWP_Code.Text)
                                                        Assert.Equal("Test function", d.txtMenuName.Text)
                                                        d.cboACTFLG.Text = "D"
                                                        d.txtMenuName.Text = "Renamed"
                                                        d.cmdSave.PerformClick()
                                                    End Sub), Press(DialogResult.OK))
                   ' Changing the flag to D updates the row in place instead of removing it.
                   Dim row As DataRow = Db.Rows("SELECT actflg, menu_name FROM C008 WHERE swp_code = 'SYS' AND menu_id = 'frmTest'").Rows(0)
                   Assert.Equal({"D", "Renamed"}, {row(0), row(1)})
                   ' The grid shows the edit without pressing List again.
                   Assert.Equal("Renamed", f.dgvFuncList("menu_name", 0).Value)

                   Answering(Sub() f.cmdDelete.PerformClick(), Press(DialogResult.Yes), Press(DialogResult.OK))
                   ' Delete leaves only the seeded SYS function, both in the table and in the
                   ' count.
                   Assert.Equal(1L, CLng(Db.Scalar("SELECT COUNT(*) FROM C008 WHERE swp_code = 'SYS'")))
                   Assert.Equal("1", f.lblRowCount.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub ADuplicateFunctionIdIsRefusedAndEmptyFieldsAreMarked()
        UI.Run(Sub()
                   Dim mdi As frmMDI = SignIn("ADMIN", "admin")
                   Dim f As frmFunction = Open(Of frmFunction)(mdi, mdi.mnuFunction)
                   ' The count is kept as the Object that Scalar returns, so the later compare
                   ' uses the same type.
                   Dim count As Object = Db.Scalar("SELECT COUNT(*) FROM C008")

                   ' frmUser already exists under CES, so this add is refused with the test's
                   ' first message.
                   Answering(Sub() f.cmdAdd.PerformClick(), FillFunc("A", "CES", "frmUser", "Again"), Press(DialogResult.OK))
                   Assert.Contains("existed", Messages(0))
                   ' Save with no function id marks the id box; no Press follows, so no message
                   ' box is expected.
                   Answering(Sub() f.cmdAdd.PerformClick(),
                             Dialog(Of frmAddFunc)(Sub(d)
                                                       d.cboACTFLG.Text = "A"
                                                       d.cboSWP_Code.Text = "CES"
                                                       d.cmdSave.PerformClick()
                                                       Assert.NotEqual("", d.ep.GetError(d.txtMenuID))
                                                   End Sub))
                   ' Editing frmUser's row to frmFunction's ID is refused too.
                   SelectRow(f.dgvFuncList, "menu_id", "frmUser")
                   ' Changing frmUser's id to frmFunction, which already exists, must be refused
                   ' just as an add is.
                   Answering(Sub() f.cmdEdit.PerformClick(),
                             Dialog(Of frmEditFunc)(Sub(d)
                                                        d.txtMenuID.Text = "frmFunction"
                                                        d.cmdSave.PerformClick()
                                                    End Sub), Press(DialogResult.OK))
                   Assert.Contains("existed", Messages(1))
                   ' Neither refusal changed the table: the count is the same and frmUser keeps
                   ' its name.
                   Assert.Equal(count, Db.Scalar("SELECT COUNT(*) FROM C008"))
                   Assert.Equal("Users", Db.Scalar("SELECT menu_name FROM C008 WHERE menu_id = 'frmUser'"))
               End Sub)
    End Sub

    <Fact>
    Public Sub AUserAddedThereCanSignInAndAnExistingNameIsRefused()
        UI.Run(Sub()
                   Dim mdi As frmMDI = SignIn("ADMIN", "admin")
                   Dim f As frmUser = Open(Of frmUser)(mdi, mdi.mnuUser)
                   ' tester is new, while guest clashes with the existing GUEST, so a name that
                   ' differs only in case is still refused.
                   For Each name As String In {"tester", "guest"}
                       Answering(Sub() f.cmdAdd.PerformClick(),
                                 Dialog(Of frmAddUser)(Sub(d)
                                                           Assert.Equal("Add user", d.Text)
                                                           d.cboACTFLG.Text = "A"
                                                           d.txtUserName.Text = name
                                                           d.txtFullName.Text = "Test user"
                                                           d.txtPassword.Text = "Secret"
                                                           d.cmdSave.PerformClick()
                                                       End Sub), Press(DialogResult.OK))
                   Next
                   Assert.Contains("successful", Messages(0))
                   Assert.Contains("existed", Messages(1))
                   ' The refused add left GUEST's password as it was.
                   Assert.Equal("guest", Db.Scalar("SELECT password FROM users WHERE uname = 'GUEST'"))
                   ' Four users are listed: the three seeded ones plus tester.
                   Assert.Equal("4", f.lblRowCount.Text)
                   mdi.Close()

                   ' The new user signs in with the lower-case name and its password, and the
                   ' sign-in sets the shared login flag and full name.
                   SignIn("tester", "Secret")
                   Assert.True(m_IsLogin)
                   Assert.Equal("Test user", strUserFullName)
               End Sub)
    End Sub

    <Fact>
    Public Sub UsersAreFoundByPrefixEditedWithOrWithoutANewPasswordAndDeleted()
        UI.Run(Sub()
                   Dim mdi As frmMDI = SignIn("ADMIN", "admin")
                   Dim f As frmUser = Open(Of frmUser)(mdi, mdi.mnuUser)
                   ' A leading space and lower case still find GUEST, so the typed text is trimmed
                   ' and its case does not matter.
                   f.txtUserName.Text = " gu"
                   f.cmdFind.PerformClick()
                   Assert.Equal({"GUEST"}, f.dgvUserList.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("uname").Value)))
                   ' No name starts with x, so the grid empties and the count shows 0.
                   f.txtUserName.Text = "x"
                   f.cmdFind.PerformClick()
                   Assert.Equal(0, f.dgvUserList.Rows.Count)
                   Assert.Equal("0", f.lblRowCount.Text)

                   ' An empty box lists every user again, so GUEST can be selected.
                   f.txtUserName.Text = ""
                   f.cmdFind.PerformClick()
                   ' The first pass leaves the password empty and the second sets newpw; pw.Length
                   ' makes the full name differ on each pass, Guest 0 and then Guest 5.
                   For Each pw As String In {"", "newpw"}
                       SelectRow(f.dgvUserList, "uname", "GUEST")
                       Answering(Sub() f.cmdEdit.PerformClick(),
                                 Dialog(Of frmEditUser)(Sub(d)
                                                            Assert.Equal("Edit user", d.Text)
                                                            Assert.Equal("GUEST", d.txtUserName.Text)
                                                            Assert.False(d.txtUserName.Enabled)
                                                            d.txtFullName.Text = "Guest " & pw.Length
                                                            d.txtPassword.Text = pw
                                                            d.cmdSave.PerformClick()
                                                        End Sub), Press(DialogResult.OK))
                       Assert.Equal("Guest " & pw.Length, Db.Scalar("SELECT fullname FROM users WHERE uname = 'GUEST'"))
                       ' An empty password keeps the stored one, guest, while a non-empty one
                       ' replaces it.
                       Assert.Equal(If(pw = "", "guest", pw), Db.Scalar("SELECT password FROM users WHERE uname = 'GUEST'"))
                   Next

                   SelectRow(f.dgvUserList, "uname", "OLDUSER")
                   Answering(Sub() f.cmdDelete.PerformClick(), Press(DialogResult.Yes), Press(DialogResult.OK))
                   Assert.Equal(0L, CLng(Db.Scalar("SELECT COUNT(*) FROM users WHERE uname = 'OLDUSER'")))
                   ' Deleting OLDUSER leaves two of the three seeded users.
                   Assert.Equal("2", f.lblRowCount.Text)
                   mdi.Close()

                   ' The password set on the second pass is the one that now signs GUEST in.
                   SignIn("GUEST", "newpw")
                   Assert.True(m_IsLogin)
               End Sub)
    End Sub
End Class
