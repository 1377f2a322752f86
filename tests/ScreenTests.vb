Imports System.Reflection

''' <summary>The screen's list, filters, branch switch, report, close and Enter key.</summary>
Public Class ScreenTests
    Inherits ScreenTest

    <Test> Public Sub Open_ShowsBranchLocationsAndEntriesNewestFirst()
        Open()
        ' The title joins the menu entry, the company, the user and the version.
        Assert.AreEqual("Stock Adjustments @ Demo Company (ADMIN) Ver. 1.0.0.0", Screen.Text)
        Assert.AreEqual("1 - Main Branch", Screen.cmdSwBranch.Text)
        ' Only branch 1's locations are listed, sorted by description.
        Assert.AreEqual({"Back Store", "Main Store"}, Locations())
        Assert.AreEqual({3, 2, 1}, Trannos())
        ' The totals add every listed row as positive, reductions included: quantities 5 + 2 + 1 =
        ' 8, amounts 1234.50 + 493.80 + 5.00 = 1733.30.
        Assert.AreEqual({"8.000", "1733.30"}, {Screen.tQTY.Text, Screen.tamount.Text})
        ' Only tranno 2, the STOCK-LESS entry, is drawn in red.
        Assert.AreEqual({Color.Black, Color.Red, Color.Black}, Screen.FindGrid.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.DefaultCellStyle.ForeColor))
        Assert.AreEqual({True, True, True}, {Screen.BAddStock.Enabled, Screen.BLessStock.Enabled, Screen.BDel.Enabled})
    End Sub

    <Test> Public Sub Buttons_FollowAccessFlags_AndAreHiddenWhenUpdateIsNotAllowed()
        ' The first flag is "0", so Add-Stock is disabled while Less-Stock and Delete stay
        ' enabled.
        sAccess = "0110"
        Open()
        Assert.AreEqual({False, True, True}, {Screen.BAddStock.Enabled, Screen.BLessStock.Enabled, Screen.BDel.Enabled})
        Screen.Close()
        sAccess = "1111"
        ' A value of zero or less hides the three buttons, even with full access.
        sICadj_update_allow = 0
        Open()
        Assert.AreEqual({False, False, False}, {Screen.BAddStock.Visible, Screen.BLessStock.Visible, Screen.BDel.Visible})
    End Sub

    <Test> Public Sub ItemFilters_NarrowListAndTotals_NoMatchEmptiesThem()
        Open()
        ' Filters apply as the text changes, without Refresh.
        Screen.finditemcode.Text = "102"
        Assert.AreEqual({3}, Trannos())
        ' Item 102 has only tranno 3: quantity 1, amount 5.00.
        Assert.AreEqual({"1.000", "5.00"}, {Screen.tQTY.Text, Screen.tamount.Text})
        Screen.finditemcode.Text = ""
        ' Matches part of a description, so "Sugar" finds both Sugar entries.
        Screen.FindItem.Text = "Sugar"
        Assert.AreEqual({2, 1}, Trannos())
        Screen.FindItem.Text = ""
        Screen.finditemcode.Text = "999"
        Assert.AreEqual(0, Screen.FindGrid.Rows.Count)
        ' An empty list leaves the totals blank rather than showing zero.
        Assert.AreEqual({"", ""}, {Screen.tQTY.Text, Screen.tamount.Text})
    End Sub

    <Test> Public Sub LocationFilter_ShowsThatLocation_RefreshReadsNewEntries()
        Open()
        Screen.locadesc.SelectedIndex = Screen.locadesc.FindStringExact("Main Store")
        Assert.AreEqual({2, 1}, Trannos())
        ' Written straight to the database, so the list shows it only after Refresh.
        Assert.AreEqual("", exec_sql(dsnCompType, dsnCompStr, "insert into ictran (brancode,vochtype,vochno,vochdate,tranno,locacode,itemcode,qty,trantype,iscancel) values (1,'ADJ','9','2025-11-20',9,1,101,1,'STOCK-ADD',0)"))
        Screen.btnRefresh.PerformClick()
        Assert.AreEqual({9, 2, 1}, Trannos())
    End Sub

    <Test> Public Sub SwitchBranch_PickShowsThatBranch_ClosingTheListChangesNothing()
        Open()
        ' Closing the branch list returns "", which keeps the current branch.
        OnNextForm(Sub(f) f.Close())
        Screen.cmdSwBranch.PerformClick()
        Assert.AreEqual("1 - Main Branch", Screen.cmdSwBranch.Text)
        Assert.AreEqual({3, 2, 1}, Trannos())
        OnNextForm(Sub(f)
                       Dim grid = f.Controls.OfType(Of DataGridView).Single()
                       ' The list is ordered by branch code, so row 1 is branch 2. Enter is
                       ' handled by the list's ProcessCmdKey.
                       grid.CurrentCell = grid.Rows(1).Cells(0)
                       SendKeys.Send("{ENTER}")
                   End Sub)
        Screen.cmdSwBranch.PerformClick()
        Assert.AreEqual("2 - City Branch", Screen.cmdSwBranch.Text)
        Assert.AreEqual({"City Store"}, Locations())
        ' Branch 2's own numbering starts at 1 and includes only its own entries.
        Assert.AreEqual({1}, Trannos())
        Assert.AreEqual("City Store", Screen.FindGrid.Rows(0).Cells("locadesc").Value)
        Dim preselected As Integer = -1
        OnNextForm(Sub(f)
                       ' The list opens with the current branch, 2, already selected at row 1.
                       preselected = f.Controls.OfType(Of DataGridView).Single().CurrentRow.Index
                       f.Close()
                   End Sub)
        Screen.cmdSwBranch.PerformClick()
        Assert.AreEqual(1, preselected)
        Assert.AreEqual("2 - City Branch", Screen.cmdSwBranch.Text)
    End Sub

    <Test> Public Sub Preview_ShowsReportOfListedRowsWithTotals()
        Open()
        ' The report includes only rows that pass the filter.
        Screen.finditemcode.Text = "101"
        Dim shown As Form = Nothing
        OnNextForm(Sub(f)
                       shown = f
                       f.Close()
                   End Sub)
        Screen.cmdPrvw.PerformClick()
        Assert.IsInstanceOf(Of ShowHTMLRpt)(shown)
        ' ConvertToHtmlFile is private, so it is called through reflection and returns the HTML
        ' text.
        Dim html As String = GetType(ICUPDTADJ.ICUpdtADJ).GetMethod("ConvertToHtmlFile", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Screen, Nothing)
        StringAssert.Contains("DEMO COMPANY LTD", html)
        StringAssert.Contains("Sugar 1kg", html)
        StringAssert.DoesNotContain("Rice 5kg", html)
        ' Row values use two decimals and a thousands separator.
        StringAssert.Contains(">5.00</td>", html)
        StringAssert.Contains(">1,234.50</td>", html)
        ' Totals are printed without fixed decimals: 5 + 2 = 7 and 1234.50 + 493.80 = 1728.3.
        StringAssert.Contains(">7</td>", html)
        StringAssert.Contains(">1728.3</td>", html)
    End Sub

    <Test> Public Sub Close_ClosesScreen()
        Open()
        Screen.cmdExt.PerformClick()
        ' Closing a screen shown without ShowDialog disposes it.
        Assert.IsTrue(Screen.IsDisposed)
    End Sub

    <Test> Public Sub Enter_MovesToNextControl()
        ' Shown with ShowDialog, so OnNextForm treats the screen itself as the next form and the
        ' test runs inside its modal loop.
        Screen = New ICUPDTADJ.ICUpdtADJ
        Dim moved As String = ""
        OnNextForm(Sub(f)
                       Screen.finditemcode.Focus()
                       SendKeys.Send("{ENTER}")
                       ' Waits a tick so the sent Enter is processed before focus is read.
                       After(Sub()
                                 moved = Screen.ActiveControl.Name
                                 Screen.Close()
                             End Sub)
                   End Sub)
        Screen.ShowDialog()
        Assert.AreEqual("FindGrid", moved)
    End Sub

    Private Function Locations() As String()
        ' GetItemText returns the displayed description of each bound row.
        Return Screen.locadesc.Items.Cast(Of Object).Select(Function(i) Screen.locadesc.GetItemText(i)).ToArray()
    End Function
End Class
