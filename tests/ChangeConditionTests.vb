''' <summary>Job 6: frmChangeCondition opens the editors that are ticked.</summary>
Public Class ChangeConditionTests
    <Fact>
    Public Sub SaveOpensTheTickedEditorsInTurn()
        UI.Run(Sub()
                   Dim mdi As frmMDI = SignIn("ADMIN", "admin")
                   Dim f As frmChangeCondition = Open(Of frmChangeCondition)(mdi, mdi.mnuChangeCondition)
                   ' Two boxes are ticked, so Save should open two editors in turn; the close
                   ' handler below is passed twice, once for each.
                   f.chkChangeThreshold.Checked = True
                   f.chkInputProject.Checked = True
                   Dim opened As New List(Of Form)
                   ' Each editor is recorded before it is closed, so the list holds the editors in
                   ' the order Save opened them.
                   Dim close As Action(Of Form) = Sub(d)
                                                      opened.Add(d)
                                                      d.Close()
                                                  End Sub
                   Answering(Sub() f.cmdSave.PerformClick(), close, close)
                   ' The order is checked too: the constants editor must come before the projects
                   ' editor.
                   Assert.Equal({GetType(frmConstValue), GetType(frmProjects)}, opened.Select(Function(d) d.GetType()))
               End Sub)
    End Sub
End Class
