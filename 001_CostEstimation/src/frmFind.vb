''' <summary>
''' Builds an SQL query over the projects table from the criteria ticked on the form, runs it, shows
''' the matching rows in a grid and can hand them to a Crystal report. Each tick box has a handler
''' that enables its range controls when ticked. When unticked, the handler disables and zeroes them
''' and resets strSQL to the base query. Load clears pLoad and then runs every handler once through
''' UncheckControl. A Find click refreshes the numeric values, validates with IsValidEntry, builds
''' the text with CreateQuery, fetches a DataSet into ds and then resets strSQL. The report button
''' reuses ds, and closing the form disposes it.
''' </summary>
Public Class frmFind
    ''' <summary>
    ''' Stays True from construction until Load starts. Every tick handler returns at once while it
    ''' is True, so no handler acts before Load has cleared it.
    ''' </summary>
    Dim pLoad As Boolean = True
    ''' <summary>
    ''' strOrgSQL holds the base SELECT with no conditions. CreateQuery compares strSQL with it to
    ''' choose between WHERE and AND for the next condition, so strSQL must equal strOrgSQL before
    ''' each build.
    ''' </summary>
    Dim strSQL, strOrgSQL As String
    ''' <summary>
    ''' Report shown by cmdReport_Click. A new instance is made on each click and disposed after the
    ''' viewer closes.
    ''' </summary>
    Dim rpt As CrystalDecisions.CrystalReports.Engine.ReportDocument
    ''' <summary>
    ''' Result of the last search. It is kept so the report button can feed the report the same
    ''' table the grid shows.
    ''' </summary>
    Dim ds As DataSet

    Private Sub frmFind_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' The grid has rows only after a search has bound ds.Tables(0), so ds is set whenever this
        ' branch runs. Closing before any search skips the Dispose call on a Nothing reference.
        If dgdPrjList.RowCount > 0 Then
            ds.Dispose()
            ds = Nothing
        End If
        ' Clears the shared blnReport flag, which Load reads to enable the report button.
        blnReport = False
    End Sub

    Private Sub frmFind_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Must come before UncheckControl, because the handlers it calls exit at once while pLoad
        ' is True.
        pLoad = False
        ' LoadData sets strOrgSQL, which the unticked branches of the handlers copy into strSQL.
        ' It has to run before UncheckControl, or strSQL would become Nothing.
        LoadData()
        UncheckControl()
        Me.Text = GetMenuName(Me.Name)
        ' The report button is only switched on here. When blnReport is False it keeps the Enabled
        ' state set in the designer.
        If blnReport Then cmdReport.Enabled = True
        ' Esc closes the form and Enter runs a search.
        Me.CancelButton = cmdClose
        Me.AcceptButton = cmdFind
    End Sub

    Private Sub LoadData()
        ' Index 0 is also what the project-type handler restores when its box is unticked.
        cbPrjType.SelectedIndex = 0
        ' Both ends start at today. IsValidEntry parses these texts with CDate even when the date
        ' box is unticked, because VB's And evaluates both sides.
        dtFrom.Text = Today
        dtTo.Text = Today
        ' The trailing space lets appended text follow directly.
        strSQL = "SELECT * FROM projects "
        strOrgSQL = strSQL
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub chkPrjType_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkPrjType.EditValueChanged
        If pLoad Then Exit Sub
        ' Unticking puts the combo back to its first entry, so a later tick starts from the
        ' default.
        If chkPrjType.Checked Then
            cbPrjType.Enabled = True
        Else
            cbPrjType.Enabled = False
            cbPrjType.SelectedIndex = 0
        End If
    End Sub

    Private Sub chkNoScr_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkNoScr.EditValueChanged
        If pLoad Then Exit Sub
        ' Ticking only enables the six boxes. Their values are kept until the box is unticked.
        If chkNoScr.Checked Then
            NoSimpleFrom.Enabled = True
            NoSimpleTo.Enabled = True
            NoMediumFrom.Enabled = True
            NoMediumTo.Enabled = True
            NoComplexFrom.Enabled = True
            NoComplexTo.Enabled = True
        Else
            NoSimpleFrom.Enabled = False
            NoSimpleTo.Enabled = False
            NoMediumFrom.Enabled = False
            NoMediumTo.Enabled = False
            NoComplexFrom.Enabled = False
            NoComplexTo.Enabled = False
            ' Zeroing means a later tick starts from empty ranges. CreateQuery treats a sub-range
            ' with a zero end as not written for these screen counts.
            NoSimpleFrom.Value = 0
            NoSimpleTo.Value = 0
            NoMediumFrom.Value = 0
            NoMediumTo.Value = 0
            NoComplexFrom.Value = 0
            NoComplexTo.Value = 0
            ' Drops any conditions left in strSQL so the next CreateQuery starts from the base
            ' text. Every untick branch in the handlers below does the same reset.
            strSQL = strOrgSQL
        End If
    End Sub

    Private Sub chkFunction_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkFunction.EditValueChanged
        If pLoad Then Exit Sub
        ' Same pattern as the screen group, for the six function boxes.
        If chkFunction.Checked Then
            NoSimpleFunctFrom.Enabled = True
            NoSimpleFunctTo.Enabled = True
            NoMediumFunctTo.Enabled = True
            NoMediumFunctFrom.Enabled = True
            NoComplexFunctFrom.Enabled = True
            NoComplexFunctTo.Enabled = True
        Else
            NoSimpleFunctFrom.Enabled = False
            NoSimpleFunctTo.Enabled = False
            NoMediumFunctTo.Enabled = False
            NoMediumFunctFrom.Enabled = False
            NoComplexFunctFrom.Enabled = False
            NoComplexFunctTo.Enabled = False
            NoSimpleFunctFrom.Value = 0
            NoSimpleFunctTo.Value = 0
            NoMediumFunctTo.Value = 0
            NoMediumFunctFrom.Value = 0
            NoComplexFunctFrom.Value = 0
            NoComplexFunctTo.Value = 0
            strSQL = strOrgSQL
        End If
    End Sub

    Private Sub chkReport_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkReport.EditValueChanged
        If pLoad Then Exit Sub
        ' Same pattern again, for the six report boxes.
        If chkReport.Checked Then
            NoSimpleRptFrom.Enabled = True
            NoSimpleRptTo.Enabled = True
            NoMediumRptFrom.Enabled = True
            NoMediumRptTo.Enabled = True
            NoComplexRptFrom.Enabled = True
            NoComplexRptTo.Enabled = True
        Else
            NoSimpleRptFrom.Enabled = False
            NoSimpleRptTo.Enabled = False
            NoMediumRptFrom.Enabled = False
            NoMediumRptTo.Enabled = False
            NoComplexRptFrom.Enabled = False
            NoComplexRptTo.Enabled = False
            NoSimpleRptFrom.Value = 0
            NoSimpleRptTo.Value = 0
            NoMediumRptFrom.Value = 0
            NoMediumRptTo.Value = 0
            NoComplexRptFrom.Value = 0
            NoComplexRptTo.Value = 0
            strSQL = strOrgSQL
        End If
    End Sub

    Private Sub chkFromTo_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkFromTo.EditValueChanged
        If pLoad Then Exit Sub
        ' Ticking enables both date pickers and keeps their current dates.
        If chkFromTo.Checked Then
            dtFrom.Enabled = True
            dtTo.Enabled = True
        Else
            dtFrom.Enabled = False
            dtTo.Enabled = False
            ' Unticking puts both dates back to today, so IsValidEntry's CDate comparison still
            ' sees two equal, parseable dates.
            dtFrom.Text = Today
            dtTo.Text = Today
            strSQL = strOrgSQL
        End If
    End Sub

    Private Sub chkTable_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkTable.EditValueChanged
        If pLoad Then Exit Sub
        If chkTable.Checked Then
            NoTblFrom.Enabled = True
            NoTblTo.Enabled = True
        Else
            NoTblFrom.Enabled = False
            NoTblTo.Enabled = False
            ' Unlike the screen, function and report groups, CreateQuery writes this range even at
            ' zero. Re-ticking without editing therefore searches for tbls BETWEEN 0 AND 0.
            NoTblFrom.Value = 0
            NoTblTo.Value = 0
            strSQL = strOrgSQL
        End If
    End Sub

    Private Sub chkField_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkField.EditValueChanged
        If pLoad Then Exit Sub
        If chkField.Checked Then
            NoFldFrom.Enabled = True
            NoFldTo.Enabled = True
        Else
            NoFldFrom.Enabled = False
            NoFldTo.Enabled = False
            ' As with tables, a zeroed field range is still written once the box is ticked again.
            NoFldFrom.Value = 0
            NoFldTo.Value = 0
            strSQL = strOrgSQL
        End If
    End Sub

    Private Sub chkHour_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkHour.EditValueChanged
        If pLoad Then Exit Sub
        If chkHour.Checked Then
            NoHourFrom.Enabled = True
            NoHourTo.Enabled = True
        Else
            NoHourFrom.Enabled = False
            NoHourTo.Enabled = False
            ' The hour range is also written at zero when ticked, against whichever hour column
            ' CreateQuery picks.
            NoHourFrom.Value = 0
            NoHourTo.Value = 0
            strSQL = strOrgSQL
        End If
    End Sub


    Private Sub chkAmount_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkAmount.EditValueChanged
        If pLoad Then Exit Sub
        If chkAmount.Checked Then
            NoAmountFrom.Enabled = True
            NoAmountTo.Enabled = True
        Else
            NoAmountFrom.Enabled = False
            NoAmountTo.Enabled = False
            ' The amount range behaves like the hour range, including the zero case.
            NoAmountFrom.Value = 0
            NoAmountTo.Value = 0
            strSQL = strOrgSQL
        End If
    End Sub

    Private Sub UncheckControl()
        ' Runs each of the ten tick handlers once. They ignore sender and e, so Nothing is passed.
        ' Boxes left ticked in the designer get their controls enabled, and unticked ones get
        ' theirs disabled and zeroed.
        chkNoScr_EditValueChanged(Nothing, Nothing)
        chkFunction_EditValueChanged(Nothing, Nothing)
        chkReport_EditValueChanged(Nothing, Nothing)
        chkFromTo_EditValueChanged(Nothing, Nothing)
        chkTable_EditValueChanged(Nothing, Nothing)
        chkField_EditValueChanged(Nothing, Nothing)
        chkHour_EditValueChanged(Nothing, Nothing)
        chkAmount_EditValueChanged(Nothing, Nothing)
        chkPrjType_EditValueChanged(Nothing, Nothing)
        chkDev_EditValueChanged(Nothing, Nothing)
    End Sub

    Private Function IsValidEntry() As Boolean
        ' Clears every error mark first, so a mark left by an earlier failed Find disappears once
        ' its range is put right.
        ep.SetError(cbPrjType, "")
        ep.SetError(NoSimpleFrom, "")
        ep.SetError(NoSimpleTo, "")
        ep.SetError(NoMediumFrom, "")
        ep.SetError(NoMediumTo, "")
        ep.SetError(NoComplexFrom, "")
        ep.SetError(NoComplexTo, "")
        ep.SetError(NoSimpleFunctFrom, "")
        ep.SetError(NoSimpleFunctTo, "")
        ep.SetError(NoMediumFunctTo, "")
        ep.SetError(NoMediumFunctFrom, "")
        ep.SetError(NoComplexFunctFrom, "")
        ep.SetError(NoComplexFunctTo, "")
        ep.SetError(dtFrom, "")
        ep.SetError(dtTo, "")
        ep.SetError(NoSimpleRptFrom, "")
        ep.SetError(NoSimpleRptTo, "")
        ep.SetError(NoMediumRptFrom, "")
        ep.SetError(NoMediumRptTo, "")
        ep.SetError(NoComplexRptFrom, "")
        ep.SetError(NoComplexRptTo, "")
        ep.SetError(NoTblFrom, "")
        ep.SetError(NoTblTo, "")
        ep.SetError(NoFldFrom, "")
        ep.SetError(NoFldTo, "")
        ep.SetError(NoHourFrom, "")
        ep.SetError(NoHourTo, "")
        ep.SetError(NoAmountFrom, "")
        ep.SetError(NoAmountTo, "")
        ep.SetError(NoDevFrom, "")
        ep.SetError(NoDevTo, "")

        Dim f As Boolean = True

        ' Most checks return at the first failure, leaving one marked control. The order here
        ' decides which problem the user sees first.
        If cbPrjType.Text.Trim = "" And chkPrjType.Checked Then
            f = False
            ep.SetError(cbPrjType, "You have to choose project type!")
            Return f
        End If

        If chkNoScr.Checked Then
            ' A From above its To fails, for example From 5 and To 3. Equal ends such as 2 and 2
            ' pass. The mark goes on the To box.
            If NoSimpleFrom.Value > NoSimpleTo.Value Then
                f = False
                ep.SetError(NoSimpleTo, "Number of simple screens are not valid!")
                Return f
            End If
            If NoMediumFrom.Value > NoMediumTo.Value Then
                f = False
                ep.SetError(NoMediumTo, "Number of medium screens are not valid!")
                Return f
            End If
            If NoComplexFrom.Value > NoComplexTo.Value Then
                f = False
                ep.SetError(NoComplexTo, "Number of complex screens are not valid!")
                Return f
            End If
        End If

        If chkReport.Checked Then
            If NoSimpleRptFrom.Value > NoSimpleRptTo.Value Then
                f = False
                ep.SetError(NoSimpleRptTo, "Number of simple reports are not valid!")
                Return f
            End If
            If NoMediumRptFrom.Value > NoMediumRptTo.Value Then
                f = False
                ep.SetError(NoMediumRptTo, "Number of medium reports are not valid!")
                Return f
            End If
            If NoComplexRptFrom.Value > NoComplexRptTo.Value Then
                f = False
                ep.SetError(NoComplexRptTo, "Number of complex reports are not valid!")
                Return f
            End If
        End If

        If chkFunction.Checked Then
            If NoSimpleFunctFrom.Value > NoSimpleFunctTo.Value Then
                f = False
                ep.SetError(NoSimpleFunctTo, "Number of simple functions are not valid!")
                Return f
            End If
            If NoMediumFunctFrom.Value > NoMediumFunctTo.Value Then
                f = False
                ep.SetError(NoMediumFunctTo, "Number of medium functions are not valid!")
                Return f
            End If
            If NoComplexFunctFrom.Value > NoComplexFunctTo.Value Then
                f = False
                ep.SetError(NoComplexFunctTo, "Number of complex functions are not valid!")
                Return f
            End If
        End If

        ' VB's And evaluates both sides, so both date texts are parsed with CDate even when the
        ' date box is unticked.
        If CDate(dtFrom.Text) > CDate(dtTo.Text) And chkFromTo.Checked Then
            f = False
            ep.SetError(dtTo, "Length of time is not valid!")
            Return f
        End If

        If NoTblFrom.Value > NoTblTo.Value And chkTable.Checked Then
            f = False
            ep.SetError(NoTblTo, "Number of tables are not valid!")
            Return f
        End If

        If NoFldFrom.Value > NoFldTo.Value And chkField.Checked Then
            f = False
            ep.SetError(NoFldTo, "Number of fields are not valid!")
            Return f
        End If

        ' This check sets f but does not return, so the hour and amount checks still run and may
        ' mark their own controls. The result is False either way.
        If NoDevFrom.Value > NoDevTo.Value And chkDev.Checked Then
            f = False
            ep.SetError(NoDevTo, "Number of deverlopers are not valid!")
        End If

        If NoHourFrom.Value > NoHourTo.Value And chkHour.Checked Then
            f = False
            ep.SetError(NoHourTo, "Duration is not valid!")
            Return f
        End If
        If NoAmountFrom.Value > NoAmountTo.Value And chkAmount.Checked Then
            f = False
            ep.SetError(NoAmountTo, "Cost is not valid!")
            Return f
        End If
        ' True only when no ticked group failed.
        Return f
    End Function

    Private Sub cmdFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFind.Click
        ' Mono's NumericUpDown misses a one-key edit made after it set its own text (the box shows
        ' the digit, Value keeps the old number); two text changes make it read the box again.
        For Each n As NumericUpDown In GroupBox1.Controls.OfType(Of NumericUpDown)()
            Dim t As String = n.Text
            n.Text = ""
            n.Text = t
        Next
        ' Runs after the refresh loop, so validation and query building read the values now shown
        ' in the boxes.
        If Not IsValidEntry() Then Exit Sub
        CreateQuery()
        ' Only Tables(0) of the returned set is used, both for the grid and later for the report.
        ds = GetOracleDataset(strSQL, cnnPCPACK)
        If ds.Tables(0).Rows.Count > 0 Then
            dgdPrjList.DataSource = ds.Tables(0)
            dgdPrjList.AutoResizeColumns()
        Else
            MsgBox("Can't find any project(s) with these conditions!", MsgBoxStyle.Exclamation, "Inform")
            ' With no match the grid is unbound, so RowCount below shows 0 and the report button
            ' exits at once.
            dgdPrjList.DataSource = Nothing
        End If
        ' Resetting here lets the next Find start with WHERE again. Without it, this search's
        ' conditions would stay and new ones would be joined to them with AND.
        strSQL = strOrgSQL
        ' Called after binding, so the label matches the grid as now shown.
        Call RowCount()
    End Sub

    ''' <summary>
    ''' Appends one condition per ticked group, in a fixed order, then ORDER BY last. A screen,
    ''' function or report group with no sub-range written adds nothing. The first
    ''' condition gets " WHERE " and each later one gets " AND ". Values come from NumericUpDown
    ''' controls with no decimal places, so Convert.ToInt32 gives whole numbers.
    ''' </summary>
    Private Sub CreateQuery()
        ' strSQL still equals the base text at this point after each reset, so this block in
        ' practice adds WHERE. Combo text "Create new system" gives ptyp = 0, and any other text
        ' gives 1.
        If chkPrjType.Checked Then
            If strSQL <> strOrgSQL Then
                strSQL += " AND ptyp =" & IIf(cbPrjType.Text = "Create new system", 0, 1)
            Else : strSQL += " WHERE ptyp =" & IIf(cbPrjType.Text = "Create new system", 0, 1)
            End If
        End If

        ' A sub-range counts only if both ends are above zero. A screen range such as 0–4 is
        ' treated as not written, and a ticked box holding only such ranges adds no condition.
        If chkNoScr.Checked And ((NoSimpleFrom.Value > 0 And NoSimpleTo.Value > 0) Or (NoMediumFrom.Value > 0 And NoMediumTo.Value > 0) Or (NoComplexFrom.Value > 0 And NoComplexTo.Value > 0)) Then
            ' One WHERE or AND opens the group. The sub-ranges inside are then joined to each
            ' other with their own AND.
            If strSQL <> strOrgSQL Then : strSQL += " AND "
            Else : strSQL += " WHERE "
            End If
            ' Simple is written with no joining word, since the opener above already supplied one.
            If Convert.ToInt32(NoSimpleFrom.Value) > 0 And Convert.ToInt32(NoSimpleTo.Value) > 0 Then
                strSQL += " scrs BETWEEN " & Convert.ToInt32(NoSimpleFrom.Value) & " AND " & Convert.ToInt32(NoSimpleTo.Value)
            End If
            ' Medium gets no leading AND only when no simple range was written. For example, simple
            ' 0–3 and medium 2–5 give " WHERE  scrm BETWEEN 2 AND 5".
            If Convert.ToInt32(NoMediumFrom.Value) > 0 And Convert.ToInt32(NoMediumTo.Value) > 0 And Not (NoSimpleFrom.Value > 0 And NoSimpleTo.Value > 0) Then
                strSQL += " scrm BETWEEN " & Convert.ToInt32(NoMediumFrom.Value) & " AND " & Convert.ToInt32(NoMediumTo.Value)
            Else
                If Convert.ToInt32(NoMediumFrom.Value) > 0 And Convert.ToInt32(NoMediumTo.Value) > 0 Then
                    strSQL += " AND scrm BETWEEN " & Convert.ToInt32(NoMediumFrom.Value) & " AND " & Convert.ToInt32(NoMediumTo.Value)
                End If
            End If

            ' Complex is written without AND only when neither a simple nor a medium range was
            ' written. Otherwise it is joined with AND. The function and report groups below follow the
            ' same pattern.
            If Convert.ToInt32(NoComplexFrom.Value) > 0 And Convert.ToInt32(NoComplexTo.Value) > 0 And Not (NoMediumFrom.Value > 0 And NoMediumTo.Value > 0) And Not (NoSimpleFrom.Value > 0 And NoSimpleTo.Value > 0) Then
                strSQL += " scrc BETWEEN " & Convert.ToInt32(NoComplexFrom.Value) & " AND " & Convert.ToInt32(NoComplexTo.Value)
            Else
                If Convert.ToInt32(NoComplexFrom.Value) > 0 And Convert.ToInt32(NoComplexTo.Value) > 0 Then
                    strSQL += " AND scrc BETWEEN " & Convert.ToInt32(NoComplexFrom.Value) & " AND " & Convert.ToInt32(NoComplexTo.Value)
                End If
            End If

        End If

        ' Function ranges map to funcs, funcm and funcc with the same joining rules as the screen
        ' columns.
        If chkFunction.Checked And ((NoSimpleFunctFrom.Value > 0 And NoSimpleFunctTo.Value > 0) Or (NoMediumFunctFrom.Value > 0 And NoMediumFunctTo.Value > 0) Or (NoComplexFunctFrom.Value > 0 And NoComplexFunctTo.Value > 0)) Then
            If strSQL <> strOrgSQL Then : strSQL += " AND "
            Else : strSQL += " WHERE "
            End If

            If Convert.ToInt32(NoSimpleFunctFrom.Value) > 0 And Convert.ToInt32(NoSimpleFunctTo.Value) > 0 Then
                strSQL += " funcs BETWEEN " & Convert.ToInt32(NoSimpleFunctFrom.Value) & " AND " & Convert.ToInt32(NoSimpleFunctTo.Value)
            End If
            If Convert.ToInt32(NoMediumFunctFrom.Value) > 0 And Convert.ToInt32(NoMediumFunctTo.Value) > 0 And Not (NoSimpleFunctFrom.Value > 0 And NoSimpleFunctTo.Value > 0) Then
                strSQL += " funcm BETWEEN " & Convert.ToInt32(NoMediumFunctFrom.Value) & " AND " & Convert.ToInt32(NoMediumFunctTo.Value)
            Else
                If Convert.ToInt32(NoMediumFunctFrom.Value) > 0 And Convert.ToInt32(NoMediumFunctTo.Value) > 0 Then
                    strSQL += " AND funcm BETWEEN " & Convert.ToInt32(NoMediumFunctFrom.Value) & " AND " & Convert.ToInt32(NoMediumFunctTo.Value)
                End If
            End If

            ' Example: function simple 0–0, medium 2–3 and complex 1–5 give " funcm BETWEEN 2 AND
            ' 3 AND funcc BETWEEN 1 AND 5" after the opener, because medium was written without
            ' AND and complex then needs one.
            If Convert.ToInt32(NoComplexFunctFrom.Value) > 0 And Convert.ToInt32(NoComplexFunctTo.Value) > 0 And Not (NoMediumFunctFrom.Value > 0 And NoMediumFunctTo.Value > 0) And Not (NoSimpleFunctFrom.Value > 0 And NoSimpleFunctTo.Value > 0) Then
                strSQL += " funcc BETWEEN " & Convert.ToInt32(NoComplexFunctFrom.Value) & " AND " & Convert.ToInt32(NoComplexFunctTo.Value)
            Else
                If Convert.ToInt32(NoComplexFunctFrom.Value) > 0 And Convert.ToInt32(NoComplexFunctTo.Value) > 0 Then
                    strSQL += " AND funcc BETWEEN " & Convert.ToInt32(NoComplexFunctFrom.Value) & " AND " & Convert.ToInt32(NoComplexFunctTo.Value)
                End If
            End If

        End If

        ' Report ranges map to rpts, rptm and rptc in the same way.
        If chkReport.Checked And ((NoSimpleRptFrom.Value > 0 And NoSimpleRptTo.Value > 0) Or (NoMediumRptFrom.Value > 0 And NoMediumRptTo.Value > 0) Or (NoComplexRptFrom.Value > 0 And NoComplexRptTo.Value > 0)) Then
            If strSQL <> strOrgSQL Then : strSQL += " AND "
            Else : strSQL += " WHERE "
            End If

            If Convert.ToInt32(NoSimpleRptFrom.Value) > 0 And Convert.ToInt32(NoSimpleRptTo.Value) > 0 Then
                strSQL += " rpts BETWEEN " & Convert.ToInt32(NoSimpleRptFrom.Value) & " AND " & Convert.ToInt32(NoSimpleRptTo.Value)
            End If
            If Convert.ToInt32(NoMediumRptFrom.Value) > 0 And Convert.ToInt32(NoMediumRptTo.Value) > 0 And Not (NoSimpleRptFrom.Value > 0 And NoSimpleRptTo.Value > 0) Then
                strSQL += " rptm BETWEEN " & Convert.ToInt32(NoMediumRptFrom.Value) & " AND " & Convert.ToInt32(NoMediumRptTo.Value)
            Else
                If Convert.ToInt32(NoMediumRptFrom.Value) > 0 And Convert.ToInt32(NoMediumRptTo.Value) > 0 Then
                    strSQL += " AND rptm BETWEEN " & Convert.ToInt32(NoMediumRptFrom.Value) & " AND " & Convert.ToInt32(NoMediumRptTo.Value)
                End If
            End If

            If Convert.ToInt32(NoComplexRptFrom.Value) > 0 And Convert.ToInt32(NoComplexRptTo.Value) > 0 And Not (NoMediumRptFrom.Value > 0 And NoMediumRptTo.Value > 0) And Not (NoSimpleRptFrom.Value > 0 And NoSimpleRptTo.Value > 0) Then
                strSQL += " rptc BETWEEN " & Convert.ToInt32(NoComplexRptFrom.Value) & " AND " & Convert.ToInt32(NoComplexRptTo.Value)
            Else
                If Convert.ToInt32(NoComplexRptFrom.Value) > 0 And Convert.ToInt32(NoComplexRptTo.Value) > 0 Then
                    strSQL += " AND rptc BETWEEN " & Convert.ToInt32(NoComplexRptFrom.Value) & " AND " & Convert.ToInt32(NoComplexRptTo.Value)
                End If
            End If
        End If

        If chkFromTo.Checked Then
            If strSQL <> strOrgSQL Then : strSQL += " AND "
            Else : strSQL += " WHERE "
            End If
            ' ConvertDate turns both dates into yyyyMMdd text, and to_char formats the columns the
            ' same way, so text order equals date order. A project matches only if it starts on or
            ' after From and ends on or before To.
            strSQL += " to_char(startdate,'yyyyMMdd') >='" & ConvertDate(dtFrom.Text) & "' AND to_char(enddate,'yyyyMMdd') <='" & ConvertDate(dtTo.Text) & "'"
        End If
        If chkTable.Checked Then
            If strSQL <> strOrgSQL Then
                strSQL += " AND "
            Else
                strSQL += " WHERE "
            End If
            ' Written whenever ticked, zero ends included, so 0–0 keeps only rows with tbls = 0.
            strSQL += " tbls BETWEEN " & Convert.ToInt32(NoTblFrom.Value) & " AND " & Convert.ToInt32(NoTblTo.Value)
        End If
        If chkField.Checked Then
            If strSQL <> strOrgSQL Then
                strSQL += " AND "
            Else
                strSQL += " WHERE "
            End If
            strSQL += " flds BETWEEN " & Convert.ToInt32(NoFldFrom.Value) & " AND " & Convert.ToInt32(NoFldTo.Value)
        End If
        If chkHour.Checked Then
            If strSQL <> strOrgSQL Then
                strSQL += " AND "
            Else
                strSQL += " WHERE "
            End If
            ' The same From–To range goes to the estimated column when chkFindEstimatedProj is
            ' ticked and to the actual column otherwise. The amount block below switches the same
            ' way.
            If chkFindEstimatedProj.Checked Then
                strSQL += " est_wrk_hour BETWEEN " & Convert.ToInt32(NoHourFrom.Value) & " AND " & Convert.ToInt32(NoHourTo.Value)
            Else
                strSQL += " wrk_hour BETWEEN " & Convert.ToInt32(NoHourFrom.Value) & " AND " & Convert.ToInt32(NoHourTo.Value)
            End If
        End If
        If chkAmount.Checked Then
            If strSQL <> strOrgSQL Then
                strSQL += " AND "
            Else
                strSQL += " WHERE "
            End If
            If chkFindEstimatedProj.Checked Then
                strSQL += " est_amount BETWEEN " & Convert.ToInt32(NoAmountFrom.Value) & " AND " & Convert.ToInt32(NoAmountTo.Value)
            Else
                strSQL += " amount BETWEEN " & Convert.ToInt32(NoAmountFrom.Value) & " AND " & Convert.ToInt32(NoAmountTo.Value)
            End If
        End If
        If chkDev.Checked Then
            If strSQL <> strOrgSQL Then
                strSQL += " AND "
            Else
                strSQL += " WHERE "
            End If
            ' Like tables and fields, the developer range is written even when both ends are zero.
            strSQL += " ndev BETWEEN " & Convert.ToInt32(NoDevFrom.Value) & " AND " & Convert.ToInt32(NoDevTo.Value)
        End If
        ' With the estimated box ticked, rows also need both estimate columns above zero, whether
        ' or not the hour or amount ranges were ticked.
        If chkFindEstimatedProj.Checked Then
            If strSQL <> strOrgSQL Then
                strSQL += " AND est_amount > 0 AND est_wrk_hour > 0"
            Else
                strSQL += " WHERE est_amount > 0 AND est_wrk_hour > 0"
            End If
        End If
        ' Added last so it follows every condition. The query is complete only after this line.
        strSQL += " ORDER BY project_id ASC"
    End Sub

    Private Sub RowCount()
        ' Shows the grid's row count, or 0 when the grid is empty or unbound.
        If dgdPrjList.RowCount > 0 Then
            lbNoPrj.Text = dgdPrjList.RowCount.ToString
        Else
            lbNoPrj.Text = 0
        End If
    End Sub

    Private Function ConvertDate(ByVal str As String) As String
        ' Reorders fixed positions: characters 6–9, then 3–4, then 0–1. Text laid out as day,
        ' month, year with one-character separators becomes yyyyMMdd. Text shorter than ten
        ' characters makes Substring throw.
        Return str.Substring(6, 4) & str.Substring(3, 2) & str.Substring(0, 2)
    End Function

    Private Sub chkDev_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkDev.EditValueChanged
        If pLoad Then Exit Sub
        If chkDev.Checked Then
            NoDevFrom.Enabled = True
            NoDevTo.Enabled = True
        Else
            ' A zeroed range still reaches the query if the box is ticked again, as ndev BETWEEN 0
            ' AND 0.
            NoDevFrom.Enabled = False
            NoDevTo.Enabled = False
            NoDevFrom.Value = 0
            NoDevTo.Value = 0
            strSQL = strOrgSQL
        End If
    End Sub

    Private Sub cmdReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdReport.Click
        ' With no rows there is nothing to print, and ds may not have been filled.
        If dgdPrjList.RowCount = 0 Then Exit Sub
        Dim f As New frmCRV
        Try
            Me.Cursor = Cursors.WaitCursor
            ' When the estimated box is ticked, this instance is replaced by the typed report.
            ' Otherwise the report file is loaded into it.
            rpt = New CrystalDecisions.CrystalReports.Engine.ReportDocument()

            ' The estimated box is read at click time, so changing it after a search picks the
            ' other layout for the same data.
            If chkFindEstimatedProj.Checked Then
                rpt = New rptEstimatedProject()
            Else
                ' The file is taken from the RPT folder under the application's start-up path.
                rpt.FileName = IO.Path.Combine(Application.StartupPath, "RPT", "rptProject.rpt")
            End If
            ' Feeds the report the same table the grid shows, from the last Find.
            rpt.SetDataSource(ds.Tables(0))
            f.crv.ReportSource = rpt
            ' ShowDialog blocks until the viewer closes, so the report is disposed only once it is
            ' no longer shown.
            f.ShowDialog()
            rpt.Dispose()
        Catch ex As Exception
            ' Any failure while loading or showing the report appears as a message instead of
            ' propagating.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error...")
        End Try
        ' These lines run after the Try whether or not it failed, so the viewer is freed and the
        ' cursor restored in both cases.
        f.Dispose()
        Me.Cursor = Cursors.Default
    End Sub
End Class
