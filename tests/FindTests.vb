Imports CrystalDecisions.CrystalReports.Engine

''' <summary>Job 3: find projects (frmFind) and their report (frmCRV, rptEstimatedProject).</summary>
Public Class FindTests
    Private Shared Function Ids(ByVal grid As DataGridView) As String
        ' Joins every row's PROJECT_ID in grid order, for example "1,6", so one assert checks both
        ' which projects were found and their order.
        Return String.Join(",", grid.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells("PROJECT_ID").Value.ToString))
    End Function

    Private Shared Sub Find(ByVal f As frmFind)
        ' No handler is passed, so each Find is expected to run without opening a dialog or a
        ' message.
        Answering(Sub() f.cmdFind.PerformClick())
    End Sub

    <Fact>
    Public Sub FindByProjectTypeAndScreensListsTheMatchingProjectsAndTheirCount()
        UI.Run(Sub()
                   Dim mdi As frmMDI = SignIn("ADMIN", "admin")
                   Dim f As frmFind = Open(Of frmFind)(mdi, mdi.mnuFind)
                   Assert.Equal("Find projects", f.Text)
                   ' Report stays disabled when the form is opened from the Find entry.
                   Assert.False(f.cmdReport.Enabled)
                   ' New systems (1, 2, 4, 6) with 10..15 simple (1, 2, 6) and 7..8 medium screens (1, 6).
                   f.chkPrjType.Checked = True
                   f.chkNoScr.Checked = True
                   ' Projects 1 and 6 are the only new systems in both ranges: 2 falls outside the
                   ' medium range and 4 outside the simple one.
                   f.NoSimpleFrom.Value = 10
                   f.NoSimpleTo.Value = 15
                   f.NoMediumFrom.Value = 7
                   ' Typed as one key into the box, as a user does.
                   f.NoMediumTo.Controls.OfType(Of TextBox).Single().Text = "8"
                   Find(f)
                   Assert.Equal("1,6", Ids(f.dgdPrjList))
                   ' The count label follows the number of grid rows.
                   Assert.Equal("2", f.lbNoPrj.Text)

                   ' A customized system (3, 5) with 5..9 simple screens: 3 only.
                   f.cbPrjType.SelectedIndex = 1
                   f.NoSimpleFrom.Value = 5
                   f.NoSimpleTo.Value = 9
                   ' Setting medium From to 0 drops the medium range, so only the 5..9 simple
                   ' screens apply.
                   f.NoMediumFrom.Value = 0
                   Find(f)
                   Assert.Equal("3", Ids(f.dgdPrjList))
                   Assert.Equal("1", f.lbNoPrj.Text)

                   ' A sub-range from 0 is left out, and a group with no sub-range adds nothing:
                   ' 6..7 medium screens (2, 6).
                   f.chkPrjType.Checked = False
                   f.NoSimpleFrom.Value = 0
                   f.NoMediumFrom.Value = 6
                   f.NoMediumTo.Value = 7
                   ' Function is ticked with no sub-range set, so it adds no condition and the
                   ' medium range alone decides the result.
                   f.chkFunction.Checked = True
                   Find(f)
                   Assert.Equal("2,6", Ids(f.dgdPrjList))
               End Sub)
    End Sub

    <Fact>
    Public Sub FindByDatesAndEstimatesAndRefuseAFromAboveItsTo()
        UI.Run(Sub()
                   Dim mdi As frmMDI = SignIn("ADMIN", "admin")
                   Dim f As frmFind = Open(Of frmFind)(mdi, mdi.mnuFind)
                   ' Started on or after 01/01/2009 and ended by 31/12/2010: 3, 4, 5.
                   f.chkFromTo.Checked = True
                   f.dtFrom.Text = "01/01/2009"
                   f.dtTo.Text = "31/12/2010"
                   ' The date box keeps the typed day/month/year text, so the range runs from 1
                   ' January 2009 to 31 December 2010.
                   Assert.Equal("01/01/2009", f.dtFrom.Text)
                   Find(f)
                   Assert.Equal("3,4,5", Ids(f.dgdPrjList))

                   ' Both estimates above 0: 1, 3, 5, 6; with the dates, 3 and 5.
                   f.chkFindEstimatedProj.Checked = True
                   Find(f)
                   Assert.Equal("3,5", Ids(f.dgdPrjList))
                   f.chkFromTo.Checked = False
                   Find(f)
                   Assert.Equal("1,3,5,6", Ids(f.dgdPrjList))

                   ' A From above its To marks the To box and runs no query: the grid keeps its rows.
                   f.chkFromTo.Checked = True
                   f.dtFrom.Text = "31/12/2010"
                   f.dtTo.Text = "01/01/2009"
                   ' From now lies after To: the error is set on the To box and the grid keeps
                   ' 1,3,5,6 from the last Find.
                   Find(f)
                   Assert.Equal("Length of time is not valid!", f.ep.GetError(f.dtTo))
                   f.chkFromTo.Checked = False
                   f.chkNoScr.Checked = True
                   ' Complex From 5 above To 4 is refused in the same way.
                   f.NoComplexFrom.Value = 5
                   f.NoComplexTo.Value = 4
                   Find(f)
                   ' Dates are no longer used, so the next Find clears their mark and marks only
                   ' the failing box.
                   Assert.Equal("", f.ep.GetError(f.dtTo))
                   Assert.Equal("Number of complex screens are not valid!", f.ep.GetError(f.NoComplexTo))
                   Assert.Equal("1,3,5,6", Ids(f.dgdPrjList))
                   ' The refused Finds left both the rows and the count unchanged.
                   Assert.Equal("4", f.lbNoPrj.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub TheReportEntryEnablesReportWhichShowsTheFoundRowsInTheViewer()
        UI.Run(Sub()
                   Dim mdi As frmMDI = SignIn("GUEST", "guest")
                   ' GUEST may not open the report: one message is answered, no child form opens
                   ' and the report flag stays False.
                   Answering(Sub() mdi.mnuReport.PerformClick(), Press(DialogResult.OK))
                   Assert.Empty(mdi.MdiChildren)
                   Assert.False(blnReport)
                   mdi.Close()

                   mdi = SignIn("ADMIN", "admin")
                   ' When opened through the Report entry, Find enables its Report button.
                   Dim f As frmFind = Open(Of frmFind)(mdi, mdi.mnuReport)
                   Assert.True(f.cmdReport.Enabled)
                   f.chkPrjType.Checked = True
                   f.cbPrjType.SelectedIndex = 1
                   Find(f)
                   Dim shown As ReportDocument = Nothing
                   Answering(Sub() f.cmdReport.PerformClick(),
                             Dialog(Of frmCRV)(Sub(c)
                                                   Assert.Equal("Estimated projects report", c.Text)
                                                   ' The viewer lists the same rows as the found
                                                   ' customized projects, 3 and 5.
                                                   Assert.Equal("3,5", Ids(c.crv.Grid))
                                                   shown = c.crv.ReportSource
                                                   c.Close()
                                               End Sub))
                   ' Without the estimate tick the viewer gets a different report, not
                   ' rptEstimatedProject.
                   Assert.IsNotType(Of rptEstimatedProject)(shown)

                   ' With the estimated tick the report is part 002's rptEstimatedProject.
                   f.chkPrjType.Checked = False
                   f.chkFindEstimatedProj.Checked = True
                   Find(f)
                   Answering(Sub() f.cmdReport.PerformClick(),
                             Dialog(Of frmCRV)(Sub(c)
                                                   Assert.Equal("1,3,5,6", Ids(c.crv.Grid))
                                                   shown = c.crv.ReportSource
                                                   c.Close()
                                               End Sub))
                   Assert.IsType(Of rptEstimatedProject)(shown)

                   ' A plain Find opened beside it keeps Report disabled.
                   Assert.False(Open(Of frmFind)(mdi, mdi.mnuFind).cmdReport.Enabled)
                   Assert.True(f.cmdReport.Enabled)
               End Sub)
    End Sub
End Class
