''' <summary>Add-Stock, Less-Stock, editing and deleting entries.</summary>
Public Class EntryTests
    Inherits ScreenTest

    <Test> Public Sub AddStock_SavesStockAddEntryShownInList()
        Open()
        ' The job must be queued before the click, because the dialog is modal and the click
        ' returns only after it closes.
        OnNextForm(Sub(f) Save(f, "103", "Main Store", "3", "2.5"))
        Screen.BAddStock.PerformClick()
        ' The demo entries are 1 to 3, so the new one gets max+1 = 4 and is listed first.
        Assert.AreEqual({4, 3, 2, 1}, Trannos())
        Dim row = Screen.FindGrid.Rows(0)
        ' The amount is 3 × 2.5 = 7.50; quantities are shown with three decimals.
        Assert.AreEqual({"4", "Tea 250g", "STOCK-ADD", "3.000", "7.50"}, {"docnumber", "itemdesc", "trantype", "qty", "amount"}.Select(Function(c) row.Cells(c).Value.ToString))
        Assert.AreEqual(Color.Black, row.DefaultCellStyle.ForeColor)
        ' Checks the constants written by the insert: drcrsign 1, stcktran 1, iscancel 0.
        Assert.AreEqual("1 1 0", Query("select concat_ws(' ', drcrsign, stcktran, iscancel) from ictran where brancode=1 and tranno=4"))
    End Sub

    <Test> Public Sub LessStock_SavesStockLessEntryShownRed()
        Open()
        Dim kind As Type = Nothing
        OnNextForm(Sub(f)
                       kind = f.GetType()
                       Save(f, "102", "Back Store", "1", "5")
                   End Sub)
        Screen.BLessStock.PerformClick()
        ' Less-Stock must open the subclass, which writes the negative direction.
        Assert.AreEqual(GetType(ICUpdtADJLess), kind)
        Assert.AreEqual({4, 3, 2, 1}, Trannos())
        Assert.AreEqual("STOCK-LESS", Screen.FindGrid.Rows(0).Cells("trantype").Value)
        Assert.AreEqual(Color.Red, Screen.FindGrid.Rows(0).DefaultCellStyle.ForeColor)
        ' The quantity stays positive (1); only drcrsign carries the minus.
        Assert.AreEqual("-1 1.000", Query("select concat_ws(' ', drcrsign, qty) from ictran where brancode=1 and tranno=4"))
    End Sub

    <Test> Public Sub DoubleClick_OpensRightDialogOnThatRow_SavesChange_SelectsRowAfterReload()
        Open()
        Dim kinds As New List(Of Type), shown As String = ""
        OnNextForm(Sub(f)
                       kinds.Add(f.GetType())
                       f.Close()
                   End Sub)
        ' Row 0 is tranno 3, an increase, so this opens ICUpdtADJAdd. Its job closes the dialog
        ' unchanged.
        DoubleClickRow(0)
        OnNextForm(Sub(f)
                       Dim d = CType(f, ICUpdtADJAdd)
                       kinds.Add(f.GetType())
                       shown = String.Join("|", d.tranno.Text, d.vochno.Text, d.vochdate.Value.ToString("yyyy-MM-dd"), d.itemcode.Text, d.itemdesc.Text, d.locacode.Text, d.qty.Text, d.rate.Text, d.adjtypecode.Text, d.batchid.Text)
                       d.qty.Text = "4"
                       d.BSave.PerformClick()
                   End Sub)
        ' Row 1 is tranno 2, a reduction, so the Less dialog opens on that row.
        DoubleClickRow(1)
        Assert.AreEqual({GetType(ICUpdtADJAdd), GetType(ICUpdtADJLess)}, kinds)
        ' Every field of the dialog must come from the stored entry.
        Assert.AreEqual("2|2|2025-11-05|101|Sugar 1kg|Main Store|2.000|246.90|Damaged|B101-1", shown)
        Assert.AreEqual(4D, Query("select qty from ictran where brancode=1 and tranno=2"))
        ' After the save the list reloads and selects the edited entry again.
        Assert.AreEqual(2, Screen.FindGrid.Rows(Screen.FindGrid.SelectedCells(0).RowIndex).Cells("tranno").Value)
    End Sub

    <Test> Public Sub Save_RefusesUnknownItem_NoLocation_QuantityNotAboveZero()
        Open()
        Dim warnings As New List(Of String), stillOpen As New List(Of Boolean)
        OnNextForm(Sub(f)
                       ' Each case breaks one rule: no location, unknown item 999, quantity 0.
                       For Each entry In {({"101", "", "1"}), ({"999", "Main Store", "1"}), ({"101", "Main Store", "0"})}
                           ' Queued before Save, because the warning box is modal. The dialog is
                           ' already open, so only the box counts as new.
                           OnNextForm(Sub(m)
                                          warnings.Add(m.Text)
                                          Answer(m, "OK")
                                      End Sub)
                           Save(f, entry(0), entry(1), entry(2), "1")
                           ' The dialog must still be visible after each refusal.
                           stillOpen.Add(f.Visible)
                       Next
                       f.Close()
                   End Sub)
        Screen.BAddStock.PerformClick()
        Assert.AreEqual({"WARNING", "WARNING", "WARNING"}, warnings)
        Assert.AreEqual({True, True, True}, stillOpen)
        ' The demo has four rows across both branches, so the count shows nothing was inserted.
        Assert.AreEqual(4L, Query("select count(*) from ictran"))
    End Sub

    ''' <summary>
    ''' Row 0 is tranno 3, an increase of 1. Cancelling it brings that item's balance back to zero,
    ''' so the delete is allowed.
    ''' </summary>
    <Test> Public Sub Delete_Yes_CancelsEntryInAllThreeTables_WhenBalanceStaysAtZero()
        Open()
        Screen.FindGrid.CurrentCell = Screen.FindGrid.Rows(0).Cells(0)
        Dim asked As New List(Of String)
        OnNextForm(Sub(q)
                       asked.Add(q.Text)
                       ' The message that follows the Yes is answered by this nested job.
                       OnNextForm(Sub(m) Answer(m, "OK"))
                       Answer(q, "Yes")
                   End Sub)
        Screen.BDel.PerformClick()
        Assert.AreEqual({"Question"}, asked)
        Assert.AreEqual({2, 1}, Trannos())
        ' The same entry must be cancelled in the entry table and in both batch tables.
        For Each table In {"ictran", "icbatchmast", "icbatchtran"}
            Assert.AreEqual(1, Query("select iscancel from " & table & " where brancode=1 and tranno=3"), table)
        Next
    End Sub

    <Test> Public Sub Delete_RefusedWhenBalanceGoesNegative_AnsweredNoLeavesEntry()
        Open()
        Dim asked As New List(Of String)
        ' Row 2 (tranno 1, the increase) is refused with a warning, because cancelling it would
        ' make the balance negative. Row 1 (tranno 2) gets the question, which is answered No.
        For Each row In {2, 1}
            Screen.FindGrid.CurrentCell = Screen.FindGrid.Rows(row).Cells(0)
            OnNextForm(Sub(m)
                           asked.Add(m.Text)
                           ' One job answers whichever box appears, since the two rows raise
                           ' different boxes.
                           Answer(m, If(m.Text = "Question", "No", "OK"))
                       End Sub)
            Screen.BDel.PerformClick()
        Next
        Assert.AreEqual({"WARNING", "Question"}, asked)
        Assert.AreEqual({3, 2, 1}, Trannos())
        Assert.AreEqual(0L, Query("select count(*) from ictran where iscancel=1"))
    End Sub

    <Test> Public Sub Delete_FailedStepIsReported_EarlierStepStaysCancelled()
        ' Setup has already loaded App.config, so these values hold for this test only. Zero skips
        ' the balance check.
        sStockCheck = 0
        sYearTag = "_old"
        Open()
        Screen.FindGrid.CurrentCell = Screen.FindGrid.Rows(0).Cells(0)
        OnNextForm(Sub(q)
                       OnNextForm(Sub(m) Answer(m, "OK"))
                       Answer(q, "Yes")
                   End Sub)
        Screen.BDel.PerformClick()
        ' With the year tag, the batch-master step names icbatchmast_old. Its failure is reported
        ' in txtMessage.
        StringAssert.Contains("icbatchmast_old", Screen.txtMessage.Text)
        ' The ictran cancel done before the failing step is not undone.
        Assert.AreEqual(1, Query("select iscancel from ictran where brancode=1 and tranno=3"))
    End Sub

    ''' <summary>Fills the entry dialog as a user would and presses Save.</summary>
    Private Sub Save(ByVal f As Form, ByVal mItem As String, ByVal mLocation As String, ByVal mQty As String, ByVal mRate As String)
        ' The cast also works for ICUpdtADJLess, since it inherits this class.
        Dim d = CType(f, ICUpdtADJAdd)
        d.itemcode.Text = mItem
        ' A blank location leaves the -1 set by Load, so no location is chosen.
        If mLocation <> "" Then d.locacode.SelectedIndex = d.locacode.FindStringExact(mLocation)
        d.qty.Text = mQty
        d.rate.Text = mRate
        ' Picks the first adjustment type in the list.
        d.adjtypecode.SelectedIndex = 0
        d.BSave.PerformClick()
    End Sub

    Private Sub DoubleClickRow(ByVal mRow As Integer)
        Screen.FindGrid.CurrentCell = Screen.FindGrid.Rows(mRow).Cells(0)
        ' OnCellDoubleClick is protected, so reflection raises the grid's CellDoubleClick as a
        ' user's double-click would.
        GetType(DataGridView).GetMethod("OnCellDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Screen.FindGrid, {New DataGridViewCellEventArgs(0, mRow)})
    End Sub
End Class
