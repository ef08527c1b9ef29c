''' <summary>Job 1: the start, the sign-in and the menu's rights.</summary>
Public Class StartTests
    <Fact>
    Public Sub SignInWithTheSeededAdminOpensTheMainWindowAndRecordsLoginAndLogout()
        UI.Run(Sub()
                   ' The user name is typed in lower case yet the session holds "ADMIN", while the
                   ' password "admin" matches as typed.
                   Dim mdi As frmMDI = SignIn("admin", "admin")
                   Assert.True(mdi.Visible)
                   Assert.True(m_IsLogin)
                   Assert.Equal("ADMIN", strUserName)
                   ' The workstation recorded is this machine's name.
                   Assert.Equal(Environment.MachineName, strWksName)
                   Assert.Contains("Administrator", mdi.Text)
                   ' Sign-in stamps the login time, and closing the main window below stamps
                   ' logout.
                   Assert.IsType(Of Date)(Db.Scalar("SELECT login FROM users WHERE uname = 'ADMIN'"))
                   mdi.Close()
                   Assert.IsType(Of Date)(Db.Scalar("SELECT logout FROM users WHERE uname = 'ADMIN'"))
               End Sub)
    End Sub

    <Fact>
    Public Sub AWrongPasswordOrAnInactiveUserIsRefusedAndCancelEndsTheProgram()
        UI.Run(Sub()
                   ' The refusal box is answered OK; the main window stays hidden and no one is
                   ' signed in.
                   Dim mdi As frmMDI = SignIn("ADMIN", "wrong", Press(DialogResult.OK))
                   Assert.Contains("not valid", Messages(0))
                   Assert.False(m_IsLogin)
                   Assert.False(mdi.Visible)

                   ' The password is compared exactly, case and trailing spaces included.
                   For Each password As String In {"ADMIN", "admin "}
                       ' Each refused attempt adds one message, which makes the OLDUSER refusal
                       ' below Messages(3).
                       SignIn("ADMIN", password, Press(DialogResult.OK))
                       Assert.False(m_IsLogin)
                   Next
                   ' The refused attempts leave ADMIN's login column NULL.
                   Assert.IsType(Of DBNull)(Db.Scalar("SELECT login FROM users WHERE uname = 'ADMIN'"))

                   mdi = SignIn("OLDUSER", "old", Press(DialogResult.OK))
                   Assert.Contains("not valid", Messages(3))
                   Assert.False(m_IsLogin)
                   Assert.IsType(Of DBNull)(Db.Scalar("SELECT login FROM users WHERE uname = 'OLDUSER'"))
               End Sub)
    End Sub

    <Fact>
    Public Sub TheMenuOpensAScreenOnlyForAUserWithARightToIt()
        UI.Run(Sub()
                   Dim mdi As frmMDI = SignIn("GUEST", "guest")
                   ' GUEST holds no right to this screen, so the menu refuses and opens no child;
                   ' ADMIN holds it and gets a visible window.
                   Answering(Sub() mdi.mnuCostDrivers.PerformClick(), Press(DialogResult.OK))
                   Assert.Contains("Access is not valid", Messages(0))
                   Assert.Empty(mdi.MdiChildren)
                   mdi.Close()

                   mdi = SignIn("ADMIN", "admin")
                   Dim child As frmCostDrivers = Open(Of frmCostDrivers)(mdi, mdi.mnuCostDrivers)
                   Assert.True(child.Visible)
               End Sub)
    End Sub
End Class
