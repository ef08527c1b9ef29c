''' <summary>Jobs 4 and 5: the cost drivers with their weights, and the constants of the method.</summary>
Public Class CostDriversTests
    ''' <summary>Edits a weight as a user does, so CellBeginEdit and CellEndEdit fire.</summary>
    Private Shared Sub EditWeight(ByVal f As frmCostDrivers, ByVal id As String, ByVal weight As String)
        ' Selecting the cell, calling BeginEdit, setting the editing control's text and calling
        ' EndEdit goes through the grid's own edit path, so the form's handlers see the change;
        ' assigning Value directly would not raise CellBeginEdit.
        Dim g As DataGridView = f.dgvCostDriver
        g.CurrentCell = g("DRIVER_WEIGHT", RowOf(f.dgvCostDriver, "DRIVER_ID", id))
        ' BeginEdit returns False when the cell cannot be edited, and then EditingControl would be
        ' Nothing, so the test stops here instead of typing into nothing.
        Assert.True(g.BeginEdit(True))
        g.EditingControl.Text = weight
        ' EndEdit raises CellEndEdit, which is where the tests below see the weight checked and
        ' the other weights and the total updated.
        Assert.True(g.EndEdit())
    End Sub

    ''' <summary>
    ''' Reads one driver's stored weight from the table, so asserts check what Save wrote rather
    ''' than what the grid shows; Scalar takes the first column of the first row, so an unknown id
    ''' fails on Rows(0).
    ''' </summary>
    Private Shared Function Weight(ByVal id As String) As Decimal
        Return CDec(Db.Scalar("SELECT driver_weight FROM cost_drivers WHERE driver_id = '" & id & "'"))
    End Function

    <Fact>
    Public Sub AddEditAndDeleteADriverThroughTheDialog()
        UI.Run(Sub()
                   Dim mdi As frmMDI = SignIn("ADMIN", "admin")
                   Dim f As frmCostDrivers = Open(Of frmCostDrivers)(mdi, mdi.mnuCostDrivers)
                   ' Ten drivers are listed on opening; the add below flags its row D, and the
                   ' count only reaches 11 once View all is ticked.
                   Assert.Equal(10, f.dgvCostDriver.RowCount)

                   ' An edit closed unsaved leaves the next Add in add mode.
                   Answering(Sub() f.cmdEdit.PerformClick(), Dialog(Of frmCostDrivers_1)(Sub(d) d.cmdClose.PerformClick()))
                   ' Typed where the culture writes a decimal comma.
                   InCulture("de-DE", Sub() Answering(Sub() f.cmdAdd.PerformClick(),
                             Dialog(Of frmCostDrivers_1)(Sub(d)
                                                             ' Flag D keeps this driver out of the default list,
                                                             ' as the row counts below show.
                                                             d.cboACTFLG.Text = "D"
                                                             d.txtDriverID.Text = "CPLX"
                                                             d.txtDriverName.Text = "Product complexity"
                                                             ' Under de-DE the comma is the decimal separator, so
                                                             ' 0,1 must be read as 0.1, which the Weight check
                                                             ' below confirms.
                                                             d.txtDriverWeight.Text = "0,1"
                                                             d.txtDriverRange.Text = "5"
                                                             d.cmdSave.PerformClick()
                                                         End Sub),
                             Press(DialogResult.OK)))
                   ' Both the name and the flag D must be stored; a match on the driver id alone
                   ' would not prove that the flag was kept.
                   Assert.Equal("Product complexity", Db.Scalar("SELECT driver_name FROM cost_drivers WHERE driver_id = 'CPLX' AND actflg = 'D'"))
                   Assert.Equal(0.1D, Weight("CPLX"))
                   Assert.Equal("10", f.lblRowCount.Text)
                   ' Ticking View all brings in the D-flagged row, taking the count from 10 to 11.
                   f.chkViewAll.Checked = True
                   Assert.Equal("11", f.lblRowCount.Text)

                   ' A driver id that exists is refused when adding.
                   Answering(Sub() f.cmdAdd.PerformClick(),
                             Dialog(Of frmCostDrivers_1)(Sub(d)
                                                             ' ACAP is already a driver, so this Save must fail
                                                             ' even though every field holds a valid value.
                                                             d.cboACTFLG.Text = "A"
                                                             d.txtDriverID.Text = "ACAP"
                                                             d.txtDriverName.Text = "Again"
                                                             d.txtDriverWeight.Text = "0"
                                                             d.txtDriverRange.Text = "5"
                                                             d.cmdSave.PerformClick()
                                                         End Sub),
                             Press(DialogResult.OK))
                   ' Index 1 is the second message of the test; the first was the confirmation
                   ' after adding CPLX.
                   Assert.Contains("existed", Messages(1))
                   ' ACAP keeps its seeded name, so the refused add wrote nothing over it.
                   Assert.Equal("Analyst capability", Db.Scalar("SELECT driver_name FROM cost_drivers WHERE driver_id = 'ACAP'"))

                   ' Edit works on the grid's current row, so CPLX's row is made current first.
                   f.dgvCostDriver.CurrentCell = f.dgvCostDriver("DRIVER_NAME", RowOf(f.dgvCostDriver, "DRIVER_ID", "CPLX"))
                   Answering(Sub() f.cmdEdit.PerformClick(),
                             Dialog(Of frmCostDrivers_1)(Sub(d)
                                                             Assert.Equal("CPLX", d.txtDriverID.Text)
                                                             ' The weight box is disabled in the edit dialog;
                                                             ' weights are changed in the grid, where the ratio
                                                             ' logic runs.
                                                             Assert.False(d.txtDriverWeight.Enabled)
                                                             d.txtDriverName.Text = "Complexity"
                                                             ' A range that is not a number keeps the dialog open
                                                             ' and marks the range box through the dialog's error
                                                             ' provider; the second Save, with 3, then succeeds.
                                                             d.txtDriverRange.Text = "x"
                                                             d.cmdSave.PerformClick()
                                                             Assert.Contains("number", d.ep.GetError(d.txtDriverRange))
                                                             d.txtDriverRange.Text = "3"
                                                             d.cmdSave.PerformClick()
                                                         End Sub),
                             Press(DialogResult.OK))
                   ' Its flag D is kept.
                   Assert.Equal(1, Db.Rows("SELECT 1 FROM cost_drivers WHERE driver_id = 'CPLX' AND driver_name = 'Complexity' AND driver_range = 3 AND actflg = 'D'").Rows.Count)
                   ' Saving the edit also resets the shared edit-mode flag.
                   Assert.False(m_IsEditMode)

                   f.dgvCostDriver.CurrentCell = f.dgvCostDriver("DRIVER_NAME", RowOf(f.dgvCostDriver, "DRIVER_ID", "CPLX"))
                   ' Delete is answered twice: Yes to the question, then OK to the message after
                   ' it.
                   Answering(Sub() f.cmdDelete.PerformClick(), Press(DialogResult.Yes), Press(DialogResult.OK))
                   Assert.Equal(0, Db.Rows("SELECT 1 FROM cost_drivers WHERE driver_id = 'CPLX'").Rows.Count)
                   ' View all is still ticked, so the count goes from 11 back to 10.
                   Assert.Equal("10", f.lblRowCount.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub LoweringAWeightWithTheRatioOnRaisesTheOthersInProportionAndSaveStoresThem()
        UI.Run(Sub()
                   Dim mdi As frmMDI = SignIn("ADMIN", "admin")
                   Dim f As frmCostDrivers = Open(Of frmCostDrivers)(mdi, mdi.mnuCostDrivers)
                   ' The ratio box starts ticked and Save starts disabled; an accepted weight edit
                   ' is what enables Save.
                   Assert.True(f.chkAutoCalculate.Checked)
                   Assert.False(f.cmdSave.Enabled)

                   ' 0.15 lowered to 0.05 spreads 0.10 over the others by their share of 0.85.
                   EditWeight(f, "ACAP", "0.05")
                   ' The freed 0.10 is spread in proportion: AEXP's 0.10 becomes 0.10 × 0.95 /
                   ' 0.85 ≈ 0.1118, shown as 0.112, and PCAP 0.15 and DOCU 0.05 give 0.1676 and
                   ' 0.0559, shown as 0.168 and 0.056.
                   Assert.Equal(0.112, CDbl(f.dgvCostDriver("DRIVER_WEIGHT", RowOf(f.dgvCostDriver, "DRIVER_ID", "AEXP")).Value), 6)
                   Assert.Equal(0.168, CDbl(f.dgvCostDriver("DRIVER_WEIGHT", RowOf(f.dgvCostDriver, "DRIVER_ID", "PCAP")).Value), 6)
                   Assert.Equal(0.056, CDbl(f.dgvCostDriver("DRIVER_WEIGHT", RowOf(f.dgvCostDriver, "DRIVER_ID", "DOCU")).Value), 6)
                   ' ACAP's 0.05 plus the others' 0.95 keeps the total at 100%.
                   Assert.Equal("100%", f.lblTotalWeight.Text)
                   Assert.True(f.cmdSave.Enabled)

                   Answering(Sub() f.cmdSave.PerformClick(), Press(DialogResult.OK))
                   Assert.Equal(0.05D, Weight("ACAP"))
                   ' The table holds two decimals: 0.112 is stored as 0.11, 0.168 as 0.17 and
                   ' 0.056 as 0.06.
                   Assert.Equal(0.11D, Weight("AEXP"))
                   Assert.Equal(0.17D, Weight("PCAP"))
                   Assert.Equal(0.06D, Weight("DOCU"))

                   ' A refused edit after the save goes back to the saved weights, and Save waits for a valid edit.
                   EditWeight(f, "TOOL", "-0.1")
                   ' TOOL's negative weight is refused and the grid goes back to the weights last
                   ' saved, so ACAP shows 0.05 rather than its opening 0.15.
                   Assert.Equal(0.05, CDbl(f.dgvCostDriver("DRIVER_WEIGHT", RowOf(f.dgvCostDriver, "DRIVER_ID", "ACAP")).Value), 6)
                   Assert.False(f.cmdSave.Enabled)
               End Sub)
    End Sub

    <Fact>
    Public Sub ANegativeWeightOrATotalAboveOneIsRefusedAndUndone()
        UI.Run(Sub()
                   Dim mdi As frmMDI = SignIn("ADMIN", "admin")
                   Dim f As frmCostDrivers = Open(Of frmCostDrivers)(mdi, mdi.mnuCostDrivers)
                   EditWeight(f, "ACAP", "-0.1")
                   ' A negative weight is reported on the grid's own error mark, and the cell
                   ' returns to its previous 0.15.
                   Assert.Contains("greater or equal to 0", f.ep.GetError(f.dgvCostDriver))
                   Assert.Equal(0.15, CDbl(f.dgvCostDriver("DRIVER_WEIGHT", RowOf(f.dgvCostDriver, "DRIVER_ID", "ACAP")).Value), 6)

                   ' Without the ratio the others stay, and the total may not pass 100%.
                   f.chkAutoCalculate.Checked = False
                   ' With the others fixed at 0.85, ACAP at 0.3 would make the total 1.15, so the
                   ' edit is refused on the total label and undone.
                   EditWeight(f, "ACAP", "0.3")
                   Assert.Contains("not valid", f.ep.GetError(f.lblTotalWeight))
                   Assert.Equal(0.15, CDbl(f.dgvCostDriver("DRIVER_WEIGHT", RowOf(f.dgvCostDriver, "DRIVER_ID", "ACAP")).Value), 6)
                   ' After a refused edit there is nothing to save, so Save stays disabled.
                   Assert.False(f.cmdSave.Enabled)

                   ' ACAP at 0.1 gives 0.85 + 0.10 = 0.95: the edit is accepted, the total mark is
                   ' cleared and AEXP keeps its 0.10.
                   EditWeight(f, "ACAP", "0.1")
                   Assert.Equal("", f.ep.GetError(f.lblTotalWeight))
                   Assert.Equal("95%", f.lblTotalWeight.Text)
                   Assert.Equal(0.1, CDbl(f.dgvCostDriver("DRIVER_WEIGHT", RowOf(f.dgvCostDriver, "DRIVER_ID", "AEXP")).Value), 6)
                   Answering(Sub() f.cmdSave.PerformClick(), Press(DialogResult.OK))
                   Assert.Equal(0.1D, Weight("ACAP"))
                   ' The stored weights now sum to 0.95, the starting point for the ratio case
                   ' below.
                   Assert.Equal(0.95D, CDec(Db.Scalar("SELECT SUM(driver_weight) FROM cost_drivers")))

                   ' With the ratio on, a change is shared by the others' real total, 0.85 of 95%.
                   f.chkAutoCalculate.Checked = True
                   EditWeight(f, "ACAP", "0.2")
                   ' Raising ACAP by 0.10 takes it from the others by their share of 0.85: PCAP's
                   ' 0.15 loses 0.10 × 0.15 / 0.85 ≈ 0.0176, giving 0.1324, shown as 0.132, while
                   ' the total stays at 95%.
                   Assert.Equal(0.132, CDbl(f.dgvCostDriver("DRIVER_WEIGHT", RowOf(f.dgvCostDriver, "DRIVER_ID", "PCAP")).Value), 6)
                   Assert.Equal("95%", f.lblTotalWeight.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub WithNoWeightOnTheOthersOrNoDriverLeftTheScreenStaysUsable()
        UI.Run(Sub()
                   Dim mdi As frmMDI = SignIn("ADMIN", "admin")
                   ' Every driver but ACAP gets weight 0 before the form opens, so there is no
                   ' weight to share a change over.
                   ExecuteSQL("UPDATE cost_drivers SET driver_weight = 0 WHERE driver_id <> 'ACAP'", cnnPCPACK)
                   Dim f As frmCostDrivers = Open(Of frmCostDrivers)(mdi, mdi.mnuCostDrivers)
                   ' With the others summing to 0 no proportion can be taken, yet the edit is
                   ' still accepted: the others stay at 0 and the total shows ACAP's 50%.
                   EditWeight(f, "ACAP", "0.5")
                   Assert.Equal(0, CDbl(f.dgvCostDriver("DRIVER_WEIGHT", RowOf(f.dgvCostDriver, "DRIVER_ID", "AEXP")).Value))
                   Assert.Equal("50%", f.lblTotalWeight.Text)

                   ' With every driver gone the list empties, and Edit has nothing to open.
                   ExecuteSQL("DELETE FROM cost_drivers", cnnPCPACK)
                   ' The table is emptied behind the open form, and ticking View all is what
                   ' reloads the grid.
                   f.chkViewAll.Checked = True
                   Assert.Equal(0, f.dgvCostDriver.RowCount)
                   ' No handler is passed: with no row to edit, Edit is expected to open nothing
                   ' at all.
                   Answering(Sub() f.cmdEdit.PerformClick())
               End Sub)
    End Sub

    <Fact>
    Public Sub ConstantsAreCheckedThenSavedByUpdateOrInsert()
        UI.Run(Sub()
                   Dim mdi As frmMDI = SignIn("ADMIN", "admin")
                   Dim f As frmConstValue = Open(Of frmConstValue)(mdi, mdi.mnuConstValue)
                   ' The seeded constants are k = 3 and the two thresholds 70 and 30.
                   Assert.Equal({"3", "70", "30"}, {f.txtNoProjectKNN.Text, f.txtThreshold1.Text, f.txtThreshold2.Text})

                   ' k may not pass the 6 projects; a threshold must lie strictly between 0 and 100.
                   f.txtNoProjectKNN.Text = "7"
                   ' Six projects are seeded, so k = 7 is refused and nothing is written.
                   f.cmdSave.PerformClick()
                   Assert.Contains("greater than number of projects", f.ep.GetError(f.txtNoProjectKNN))
                   f.txtNoProjectKNN.Text = "6"
                   f.txtThreshold1.Text = "100"
                   f.cmdSave.PerformClick()
                   Assert.Contains("invalid", f.ep.GetError(f.txtThreshold1))
                   ' Neither failed Save wrote anything, so k is still 3 in the table.
                   Assert.Equal(3D, CDec(Db.Scalar("SELECT const_value FROM common_const WHERE const_name = 'NO_PROJECT_KNN'")))

                   ' 99.5 passes because only the ends 0 and 100 are excluded; the check then
                   ' reaches the second threshold.
                   f.txtThreshold1.Text = "99.5"
                   f.txtThreshold2.Text = "100"
                   f.cmdSave.PerformClick()
                   Assert.Contains("invalid", f.ep.GetError(f.txtThreshold2))
                   ' A later failure on k clears the threshold's mark.
                   f.txtThreshold2.Text = "0.5"
                   ' A k of 0 is refused, as is a k above the project count.
                   f.txtNoProjectKNN.Text = "0"
                   f.cmdSave.PerformClick()
                   Assert.Contains("not valid", f.ep.GetError(f.txtNoProjectKNN))
                   Assert.Equal("", f.ep.GetError(f.txtThreshold2))
                   f.txtNoProjectKNN.Text = "6"
                   Answering(Sub() f.cmdSave.PerformClick(), Press(DialogResult.OK))
                   ' A successful Save hides the form once its message is answered, so each later
                   ' step opens the form again.
                   Assert.False(f.Visible)
                   Assert.Equal(6D, CDec(Db.Scalar("SELECT const_value FROM common_const WHERE const_name = 'NO_PROJECT_KNN'")))
                   ' THRESHOLD_SIMILARITY_FEATURE stores the first threshold box and
                   ' THRESHOLD_EUCLIDEAN_DISTANCE the second.
                   Assert.Equal(99.5D, CDec(Db.Scalar("SELECT const_value FROM common_const WHERE const_name = 'THRESHOLD_SIMILARITY_FEATURE'")))
                   Assert.Equal(0.5D, CDec(Db.Scalar("SELECT const_value FROM common_const WHERE const_name = 'THRESHOLD_EUCLIDEAN_DISTANCE'")))

                   ' Without the rows the form shows 0 and inserts them.
                   ExecuteSQL("DELETE FROM common_const", cnnPCPACK)
                   f = Open(Of frmConstValue)(mdi, mdi.mnuConstValue)
                   Assert.Equal("0", f.txtNoProjectKNN.Text)
                   f.txtNoProjectKNN.Text = "4"
                   f.txtThreshold1.Text = "60"
                   f.txtThreshold2.Text = "40"
                   Answering(Sub() f.cmdSave.PerformClick(), Press(DialogResult.OK))
                   ' Each inserted row records the signed-in ADMIN as crt_user; the rows are
                   ' ordered by name so that one array compare checks all three.
                   Dim t As DataTable = Db.Rows("SELECT const_name, const_value, crt_user FROM common_const ORDER BY const_name")
                   Assert.Equal({"NO_PROJECT_KNN 4 ADMIN", "THRESHOLD_EUCLIDEAN_DISTANCE 40 ADMIN", "THRESHOLD_SIMILARITY_FEATURE 60 ADMIN"},
                                t.Rows.Cast(Of DataRow).Select(Function(r) String.Join(" ", r(0), CDec(r(1)), r(2))).ToArray())

                   ' Typed where the culture writes a decimal comma.
                   f = Open(Of frmConstValue)(mdi, mdi.mnuConstValue)
                   f.txtThreshold1.Text = "12,5"
                   ' The text is set first and only the save runs under de-DE, so the comma in
                   ' 12,5 is read as a decimal separator and 12.5 is stored.
                   InCulture("de-DE", Sub() Answering(Sub() f.cmdSave.PerformClick(), Press(DialogResult.OK)))
                   Assert.Equal(12.5D, CDec(Db.Scalar("SELECT const_value FROM common_const WHERE const_name = 'THRESHOLD_SIMILARITY_FEATURE'")))
               End Sub)
    End Sub
End Class
