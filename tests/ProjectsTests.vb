Imports System.IO

''' <summary>Job 2: the Projects screen, its editor frmProjects_1 and the import frmImportProject.</summary>
Public Class ProjectsTests
    ''' <summary>
    ''' Signs in as ADMIN and opens the Projects screen from its menu entry; Open returns the newest
    ''' frmProjects child, or Nothing if the click opened none.
    ''' </summary>
    Private Function OpenProjects() As frmProjects
        Dim mdi As frmMDI = SignIn("ADMIN", "admin")
        Return Open(Of frmProjects)(mdi, mdi.mnuProjects)
    End Function

    ''' <summary>
    ''' Lists each grid row as its id and name joined by one space, in grid order, so project 7
    ''' named Payroll reads "7 Payroll"; the tests compare these strings instead of separate cells.
    ''' </summary>
    Private Function Names(ByVal f As frmProjects) As List(Of String)
        Return f.dgvProjectList.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("PROJECT_ID").Value & " " & r.Cells("PROJECT_NAME").Value)).ToList()
    End Function

    ''' <summary>
    ''' Builds the answer for the import dialog: it points the file box at the named workbook in the
    ''' tests folder under Db.Root and clicks Import, leaving the message box that the import raises
    ''' to the answer queued after this one.
    ''' </summary>
    Private Function Import(ByVal file As String) As Action(Of Form)
        Return Dialog(Of frmImportProject)(Sub(d)
                                                d.txtFileName.Text = Path.Combine(Db.Root, "tests", file)
                                                d.cmdImport.PerformClick()
                                            End Sub)
    End Function

    <Fact>
    Public Sub AddSavesANewProjectWithTheNextIdAndTheListShowsIt()
        UI.Run(Sub()
                   Dim f As frmProjects = OpenProjects()
                   ' The seed holds six projects, so the new one is expected as id 7.
                   Assert.Equal(6, f.dgvProjectList.Rows.Count)
                   ' Add first asks a question; answering No leads to the editor frmProjects_1
                   ' (Yes leads to the import, as the import tests show), and the final OK closes
                   ' the box that reports the save.
                   Answering(Sub() f.cmdAdd.PerformClick(), Press(DialogResult.No),
                             Dialog(Of frmProjects_1)(Sub(d)
                                                          d.txtProjectName.Text = "Payroll"
                                                          d.cboPTYP.SelectedIndex = 1
                                                          d.dtFrom.EditValue = #3/1/2010#
                                                          d.dtTo.EditValue = #6/30/2010#
                                                          d.txtNDEV.Text = "4"
                                                          d.txtAMOUNT.Text = "12500.5"
                                                          d.cmdSave.PerformClick()
                                                      End Sub),
                             Press(DialogResult.OK))
                   ' Messages(0) is the question answered No, so the save report is Messages(1).
                   Assert.Contains("successful", Messages(1))
                   Assert.Equal("7 Payroll", Names(f).Last())
                   Assert.Equal("7", f.lblRowCount.Text)
                   Dim row As DataRow = Db.Rows("SELECT * FROM projects WHERE project_id = 7").Rows(0)
                   ' PTYP 1 comes from SelectedIndex 1 of cboPTYP, and the text "12500.5" is
                   ' stored as the decimal 12500.5.
                   Assert.Equal({1D, 4D, 12500.5D}, {CDec(row("PTYP")), CDec(row("NDEV")), CDec(row("AMOUNT"))})
                   Assert.Equal(#6/30/2010#, row("ENDDATE"))
                   ' SCRS was never filled in and is stored as NULL, while EST_WRK_HOUR, also left
                   ' alone, comes back as 0.
                   Assert.IsType(Of DBNull)(row("SCRS"))
                   Assert.Equal(0D, CDec(row("EST_WRK_HOUR")))

                   ' With every project deleted, the first one added gets id 1.
                   ExecuteSQL("DELETE FROM projects", cnnPCPACK)
                   ' The SQL delete bypasses the screen, so the grid still shows seven rows until
                   ' this save; Names then holding only "1 First" means the list must be reloaded
                   ' from the database after an add.
                   Answering(Sub() f.cmdAdd.PerformClick(), Press(DialogResult.No),
                             Dialog(Of frmProjects_1)(Sub(d)
                                                          d.txtProjectName.Text = "First"
                                                          d.cmdSave.PerformClick()
                                                      End Sub),
                             Press(DialogResult.OK))
                   Assert.Equal({"1 First"}, Names(f))
               End Sub)
    End Sub

    <Fact>
    Public Sub EditShowsTheProjectNullsIncludedAndSavesItsChanges()
        UI.Run(Sub()
                   Dim mdi As frmMDI = SignIn("ADMIN", "admin")
                   ' The nulls are written before the screen opens, so the grid loads project 2
                   ' with an empty start date and NDEV.
                   ExecuteSQL("UPDATE projects SET startdate = NULL, ndev = NULL WHERE project_id = 2", cnnPCPACK)
                   Dim f As frmProjects = Open(Of frmProjects)(mdi, mdi.mnuProjects)
                   ' Row index 1 is the second grid row, which the assertions below treat as
                   ' project 2.
                   f.dgvProjectList.CurrentCell = f.dgvProjectList("PROJECT_NAME", 1)
                   Answering(Sub() f.cmdEdit.PerformClick(),
                             Dialog(Of frmProjects_1)(Sub(d)
                                                          Assert.Equal("University course registration", d.txtProjectName.Text)
                                                          ' A NULL NDEV shows as an empty box, not as 0.
                                                          Assert.Equal("", d.txtNDEV.Text)
                                                          d.txtProjectName.Text = "Course registration"
                                                          d.txtNDEV.Text = "6"
                                                          d.cmdSave.PerformClick()
                                                      End Sub),
                             Press(DialogResult.OK))
                   ' After a save the module-level flag m_IsEditMode is back to False.
                   Assert.False(m_IsEditMode)
                   Assert.Contains("2 Course registration", Names(f))
                   ' Still six rows: the edit changed project 2 in place instead of adding one.
                   Assert.Equal(6, f.dgvProjectList.Rows.Count)
                   Dim row As DataRow = Db.Rows("SELECT * FROM projects WHERE project_id = 2").Rows(0)
                   Assert.Equal(6D, CDec(row("NDEV")))
                   ' Fields the dialog did not change keep their stored values, the NULL start
                   ' date included, and the end date stays as seeded.
                   Assert.IsType(Of DBNull)(row("STARTDATE"))
                   Assert.Equal(#5/31/2009#, row("ENDDATE"))
               End Sub)
    End Sub

    <Fact>
    Public Sub DeleteRemovesTheChosenProject()
        UI.Run(Sub()
                   Dim f As frmProjects = OpenProjects()
                   ' Row index 2, the third row, holds project 3, whose id must vanish from both
                   ' the grid and the table.
                   f.dgvProjectList.CurrentCell = f.dgvProjectList("PROJECT_NAME", 2)
                   ' Yes confirms the delete and OK closes the report that follows it.
                   Answering(Sub() f.cmdDelete.PerformClick(), Press(DialogResult.Yes), Press(DialogResult.OK))
                   Assert.Equal(5, f.dgvProjectList.Rows.Count)
                   Assert.DoesNotContain(3, f.dgvProjectList.Rows.Cast(Of DataGridViewRow).Select(Function(r) CInt(r.Cells("PROJECT_ID").Value)))
                   Assert.Equal(0, CInt(Db.Scalar("SELECT COUNT(*) FROM projects WHERE project_id = 3")))

                   ' Deleting the last project leaves the list empty.
                   ExecuteSQL("DELETE FROM projects WHERE project_id <> 1", cnnPCPACK)
                   ' The grid still lists the five rows from before the SQL delete; the expected
                   ' count of 0 rather than 4 means the screen must read the list again from the
                   ' database after the delete.
                   f.dgvProjectList.CurrentCell = f.dgvProjectList("PROJECT_NAME", 0)
                   Answering(Sub() f.cmdDelete.PerformClick(), Press(DialogResult.Yes), Press(DialogResult.OK))
                   Assert.Equal(0, f.dgvProjectList.Rows.Count)
               End Sub)
    End Sub

    <Fact>
    Public Sub TheEditorRefusesAnEmptyNameStartAfterEndAndTextForANumberAndSavesNothing()
        UI.Run(Sub()
                   Dim f As frmProjects = OpenProjects()
                   ' No row is chosen, so Edit works on whichever row is current when the screen
                   ' opens.
                   Answering(Sub() f.cmdEdit.PerformClick(),
                             Dialog(Of frmProjects_1)(Sub(d)
                                                          ' A single space counts as an empty name: this Save
                                                          ' leaves an error on the name box from the error
                                                          ' provider ep.
                                                          d.txtProjectName.Text = " "
                                                          d.cmdSave.PerformClick()
                                                          Assert.NotEqual("", d.ep.GetError(d.txtProjectName))
                                                          d.txtProjectName.Text = "Renamed"
                                                          d.dtFrom.EditValue = #7/1/2010#
                                                          d.dtTo.EditValue = #6/30/2010#
                                                          ' With the name fixed its error is cleared, and only
                                                          ' the start date, later than the end date, carries
                                                          ' one.
                                                          d.cmdSave.PerformClick()
                                                          Assert.Equal("", d.ep.GetError(d.txtProjectName))
                                                          Assert.NotEqual("", d.ep.GetError(d.dtFrom))
                                                          ' Equal dates leave the text "many" in the numeric
                                                          ' SCRS box as the only case under test for the third
                                                          ' Save.
                                                          d.dtTo.EditValue = #7/1/2010#
                                                          d.txtSCRS.Text = "many"
                                                          d.cmdSave.PerformClick()
                                                          Assert.NotEqual("", d.ep.GetError(d.txtSCRS))
                                                      End Sub))
                   ' The editor is still open after its last click; with no answer left, Answering
                   ' closes it, and no Press ran, so Messages stays empty.
                   Assert.Empty(Messages)
                   ' Closed unsaved, the editor leaves no edit mode behind for the next Add.
                   Assert.False(m_IsEditMode)
                   ' The name "Renamed" was set before two of the Save clicks, yet no row carries
                   ' it.
                   Assert.Equal(0, CInt(Db.Scalar("SELECT COUNT(*) FROM projects WHERE project_name = 'Renamed'")))
               End Sub)
    End Sub

    <Fact>
    Public Sub ImportAddsEachRowOfTheWorkbookAsANewProject()
        UI.Run(Sub()
                   Dim f As frmProjects = OpenProjects()
                   ' Yes to Add's question leads to frmImportProject instead of the editor;
                   ' Messages(0) is that question and Messages(1) the import report.
                   Answering(Sub() f.cmdAdd.PerformClick(), Press(DialogResult.Yes), Import("projects.xlsx"), Press(DialogResult.OK))
                   Assert.Contains("2 project(s)", Messages(1))
                   ' The two workbook rows become ids 7 and 8 after the six seeded projects, in
                   ' workbook order.
                   Assert.Equal({"7 Library loans", "8 Hotel bookings"}, Names(f).Skip(6))
                   Dim rows As DataRowCollection = Db.Rows("SELECT ptyp, ndev, wrk_hour FROM projects WHERE project_id > 6 ORDER BY project_id").Rows
                   Assert.Equal({0D, 3D, 1500D}, {CDec(rows(0)(0)), CDec(rows(0)(1)), CDec(rows(0)(2))})
                   Assert.Equal(1D, CDec(rows(1)(0)))
                   ' The second imported project has PTYP 1 and NULL in NDEV.
                   Assert.IsType(Of DBNull)(rows(1)(1))
               End Sub)
    End Sub

    <Fact>
    Public Sub AWorkbookWithoutDataWithAStrangeColumnTextForANumberOrUnreadableImportsNothing()
        UI.Run(Sub()
                   Dim f As frmProjects = OpenProjects()
                   ' The dialog's answer stays busy through all four files, so each message box an
                   ' import raises is the newest modal window and takes the next Press(OK) while
                   ' the dialog waits.
                   Answering(Sub() f.cmdAdd.PerformClick(), Press(DialogResult.Yes),
                             Dialog(Of frmImportProject)(Sub(d)
                                                             ' Four cases in order: no data rows, an unexpected
                                                             ' column, text in a number column, and missing.xlsx;
                                                             ' their reports become Messages(1) to Messages(4).
                                                             For Each file As String In {"projects-nodata.xlsx", "projects-badheader.xlsx", "projects-badnumber.xlsx", "missing.xlsx"}
                                                                 d.txtFileName.Text = Path.Combine(Db.Root, "tests", file)
                                                                 d.cmdImport.PerformClick()
                                                             Next
                                                         End Sub),
                             Press(DialogResult.OK), Press(DialogResult.OK), Press(DialogResult.OK), Press(DialogResult.OK))
                   Assert.Contains("no project", Messages(1))
                   ' The report names the offending column in brackets.
                   Assert.Contains("[COLOUR]", Messages(2))
                   ' A good row before the one with "three" in NDEV is rolled back with it.
                   Assert.Contains("No project has been imported", Messages(3))
                   Assert.Contains("can't be read", Messages(4))
                   ' Still six projects: none of the four files added a row.
                   Assert.Equal(6, CInt(Db.Scalar("SELECT COUNT(*) FROM projects")))
               End Sub)
    End Sub
End Class
