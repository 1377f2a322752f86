''' <summary>
''' Lists the stock adjustment transactions of one branch and voucher type, with filters, and lets
''' the user add, edit and cancel entries and print the list as an HTML report. Load sets the access
''' flags and the branch, fills the location list and then calls Find_Now. Each filter change,
''' branch switch, refresh and closed entry dialog runs Find_Now again, which rebuilds the grid and
''' the totals from the database. The shared value sSelectedTranno carries the transaction number of
''' an edited or deleted entry into Find_Now. Find_Now reselects that row and then resets the value
''' to 0. The report is built from the grid as shown and from the two total boxes that Find_Now
''' fills.
''' </summary>
Public Class ICUpdtADJ
    ''' <summary>
    ''' These VariantType fields are used as numeric flags and counters rather than as type codes.
    ''' VariantType.Empty has the value 0, so assigning Empty clears them, and misErrors + 1 gives
    ''' 1.
    ''' </summary>
    Dim ActiInit As VariantType
    Dim CurRec As VariantType
    Dim AddMode As VariantType
    Dim misErrors As VariantType
    Dim mQuery As String
    Dim MaxCode As VariantType
    Dim CurrCode As VariantType
    ''' <summary>
    ''' Find_Now sets this from sSelectedTranno to find the row to reselect. EditMe and BDel_Click
    ''' declare their own local mtranno, which hides this field inside those methods.
    ''' </summary>
    Dim mtranno As Integer
    ''' <summary>
    ''' Holds the result of the last Find_Now query. The grid binds to its DefaultView, and the Qty
    ''' and Amount totals are computed from it.
    ''' </summary>
    Dim dtFindHelpData As DataTable
    Dim mFindQuery As String
    Dim mFindCond As String
    Dim mErrMessage As String
    ''' <summary>
    ''' Set in Load from the first four characters of sAccess. The order is add, edit, delete and
    ''' print.
    ''' </summary>
    Dim AlowAdd As Boolean, AlowEdt As Boolean, AlowDel As Boolean, AlowPrnt As Boolean
    Dim mCurrDate As Date

    Dim dtTable As New DataTable("RptTable")

#Region "Form Level Key Preview"
    ''' <summary>
    ''' Turns Enter into Tab on the listed control types, so Enter moves focus to the next control,
    ''' and returns True so the Enter itself is consumed. The key is read from msg.WParam, which
    ''' holds the virtual key code without modifier bits, so Shift+Enter matches as well.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        Dim mRet As Boolean
        Select Case CType(msg.WParam.ToInt32(), System.Windows.Forms.Keys)
            Case Keys.Enter
                ' The match uses the exact runtime class name in upper case. A control derived
                ' from TextBox or another listed type has a different name and falls to Case Else.
                Select Case ActiveControl.GetType.Name.Trim.ToUpper
                    Case "NumericUpDown".ToUpper
                        System.Windows.Forms.SendKeys.Send("{tab}")
                        mRet = True
                    Case "TextBox".ToUpper
                        System.Windows.Forms.SendKeys.Send("{tab}")
                        mRet = True
                    Case "RadioButton".ToUpper
                        System.Windows.Forms.SendKeys.Send("{tab}")
                        mRet = True
                    Case "DateTimePicker".ToUpper
                        System.Windows.Forms.SendKeys.Send("{tab}")
                        mRet = True
                    Case "ComboBox".ToUpper
                        System.Windows.Forms.SendKeys.Send("{tab}")
                        mRet = True
                    Case "Checkbox".ToUpper
                        System.Windows.Forms.SendKeys.Send("{tab}")
                        mRet = True
                    Case "TabControl".ToUpper
                        System.Windows.Forms.SendKeys.Send("{tab}")
                        mRet = True
                    ' This case has no statements, so mRet stays False. Enter on a SplitContainer
                    ' is neither turned into Tab nor passed to the base class.
                    Case "Splitcontainer".ToUpper

                    Case Else
                        mRet = MyBase.ProcessCmdKey(msg, keyData)
                End Select
            Case Else
                mRet = MyBase.ProcessCmdKey(msg, keyData)
        End Select
        Return mRet
    End Function
#End Region

    ''' <summary>
    ''' The order matters: title and rights first, then the branch, then the location list that
    ''' Find_Now filters on, and last the first search.
    ''' </summary>
    Private Sub ICUpdtADJ_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim mVersion As String = "", tVersion As Object, mdllname As String
        ' The version is read from a DLL named after this form's assembly in sComponentPath. If
        ' that file is missing, the title shows "Ver. " with nothing after it.
        mdllname = Me.GetType().Assembly.GetName().Name & ".dll"
        '++
        ' Check and display version info
        '--
        If System.IO.File.Exists(sComponentPath & "\" & mdllname) Then
            tVersion = FileVersionInfo.GetVersionInfo(sComponentPath & "\" & mdllname)
            mVersion = tVersion.FileVersion.ToString
        End If
        Me.Text = sMenudesc & " @ " & sCompName & " (" & sUserId & ") " & "Ver. " & mVersion
        ' Mid is 1-based and returns "" past the end of the string. A short or empty sAccess
        ' therefore grants none of the missing rights.
        AlowAdd = Mid(sAccess, 1, 1) = "1"
        AlowEdt = Mid(sAccess, 2, 1) = "1"
        AlowDel = Mid(sAccess, 3, 1) = "1"
        AlowPrnt = Mid(sAccess, 4, 1) = "1"

        ActiInit = VariantType.Empty
        CurRec = VariantType.Empty
        AddMode = VariantType.Empty
        Me.Tag = sFormpara
        'BUTTON VISIBILITY
        cmdSwBranch.Visible = True
        cmdSwBranch.Text = sBranCode & " - " & sBranDesc
        brancode.Text = sBranCode
        vochtype.Text = sFormpara
        ' Format returns a string, which is converted back to a Date for the field.
        mCurrDate = Format(Date.Now, sDtFormatMMM)
        Me.KeyPreview = True
        '++
        ' Set the selected tab. 
        '--
        TabControl1.SelectedTab = TabPage1
        BAddStock.Enabled = AlowAdd
        ' The less-stock button follows the edit right, not the add right.
        ' FindGrid_CellDoubleClick checks this button, so editing from the grid also depends on
        ' the edit right.
        BLessStock.Enabled = AlowEdt
        BDel.Enabled = AlowDel
        ' When sICadj_update_allow is 0 or below, all three buttons are hidden. Their handlers and
        ' the double-click check Visible, so adding, editing and deleting are all blocked.
        If sICadj_update_allow <= 0 Then
            BAddStock.Visible = False
            BLessStock.Visible = False
            BDel.Visible = False
        End If
        '++ 
        ' Call from other forms.
        '--
        If Len(Trim(sLinkDoc)) <> 0 Then
            TabControl1.SelectedTab = TabPage1
            brancode.Text = sBranCode
            Dim tmpbrancode As Integer = Val(brancode.Text)
            ' Find Branch Master from branch code.
            sBranCode = Val(brancode.Text)
            Dim tmpbrandesc As String = ""
            Dim dt As DataTable = GETAdBranches(brancode.Text)
            If dt.Rows.Count > 0 Then
                If IsDBNull(dt.Rows(0).Item("brandesc")) Then
                Else
                    tmpbrandesc = Trim(dt.Rows(0).Item("brandesc"))
                End If
            End If
            cmdSwBranch.Text = tmpbrancode & " - " & tmpbrandesc
        Else
            Dim tmpbrancode As Integer = Val(brancode.Text)
            sBranCode = Val(brancode.Text)
            Dim tmpbrandesc As String = ""
            Dim dt As DataTable = GETAdBranches(brancode.Text)
            If dt.Rows.Count > 0 Then
                If IsDBNull(dt.Rows(0).Item("brandesc")) Then
                Else
                    tmpbrandesc = Trim(dt.Rows(0).Item("brandesc"))
                End If
            End If
            cmdSwBranch.Text = tmpbrancode & " - " & tmpbrandesc
        End If
        ' bindloca runs first so the location box holds the current branch's locations. Setting
        ' its data source and its Text can raise locadesc.TextChanged, which also runs Find_Now.
        bindloca()
        Find_Now()
    End Sub
    ''' <summary>
    ''' Loads the non-cancelled locations of the current branch, sorted by description. The
    ''' description is displayed and locacode is the value. The text is then cleared, so no location
    ''' filter applies until the user picks one.
    ''' </summary>
    Private Sub bindloca()
        Dim dt As DataTable
        dt = getdata(dsnCompType, dsnCompStr, "select * from icloca where (iscancel is null or iscancel<=0) and brancode=" & Val(brancode.Text) & " order by locadesc")
        locadesc.DisplayMember = "locadesc"
        locadesc.ValueMember = "locacode"
        locadesc.DataSource = dt.DefaultView
        locadesc.Text = ""
    End Sub
    ''' <summary>
    ''' Styles the grid, builds and runs the search query, binds the result, sets the column widths,
    ''' fills the totals, colours the rows and then reselects a row. The branch and the voucher type
    ''' are always in the filter. Item code, item description and location are added only when their
    ''' boxes are not blank.
    ''' </summary>
    Private Sub Find_Now()
        Dim vRow As Integer
        With FindGrid.ColumnHeadersDefaultCellStyle
            .BackColor = Color.Navy
            .ForeColor = Color.White
            .Font = New Font(FindGrid.Font, FontStyle.Bold)
            .Alignment = DataGridViewContentAlignment.MiddleCenter
        End With
        With FindGrid
            .ReadOnly = True
            .AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.DisplayedCellsExceptHeaders
            .ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.Single
            .CellBorderStyle = DataGridViewCellBorderStyle.Single
            .GridColor = Color.Black
            .RowHeadersVisible = False
            .SelectionMode = DataGridViewSelectionMode.CellSelect
            .MultiSelect = True
        End With
        mFindQuery = "select a.VochType as DocType,a.VochDate as DocDate,a.VochNo as DocNumber,"
        mFindQuery = mFindQuery & "a.TranNo, a.LocaCode, b.LocaDesc, a.ItemCode, c.ItemDesc,c.PkngUnit as Unit,"
        mFindQuery = mFindQuery & "a.Qty,a.Rate,a.AMOUNT,d.AdjTypeDesc as Adjustment,a.TranType,a.BatchId "
        mFindQuery = mFindQuery & "from (((ictran a "
        mFindQuery = mFindQuery & "left join icloca b on b.brancode=a.brancode and b.locacode=a.locacode) "
        mFindQuery = mFindQuery & "left join icitems c on c.itemcode=a.itemcode) "
        mFindQuery = mFindQuery & "left join icadjtypes d on d.adjtypecode=a.adjtypecode) "
        mFindQuery = mFindQuery & "where (a.iscancel is null or a.iscancel<=0) "
        mFindQuery = mFindQuery & "and a.brancode=" & Val(brancode.Text) & " and a.vochtype='" & vochtype.Text & "' "
        If Len(Trim(finditemcode.Text)) > 0 Then
            ' Item code and description match anywhere in the field. Single quotes are doubled so
            ' that text such as O'Neil stays inside the SQL literal as O''Neil.
            mFindQuery = mFindQuery & "and a.itemcode like '%" & Replace(Trim(finditemcode.Text), "'", "''") & "%' "
        End If
        If Len(Trim(FindItem.Text)) > 0 Then
            mFindQuery = mFindQuery & "and c.itemdesc like '%" & Replace(Trim(FindItem.Text), "'", "''") & "%' "
        End If
        If Len(Trim(locadesc.Text)) > 0 Then
            ' The location filter uses the combo's selected locacode, not the typed text. It
            ' applies whenever the combo's text is not blank.
            mFindQuery = mFindQuery & "and a.locacode=" & Val(locadesc.SelectedValue) & " "
        End If
        ' Ordinal positions refer to the select list: document date and number descending, then
        ' transaction number and location code ascending. The newest documents come first.
        mFindQuery = mFindQuery & "order by 2 desc,3 desc,4,5 "

        dtFindHelpData = getdata(dsnCompType, dsnCompStr, mFindQuery)
        FindGrid.DataSource = dtFindHelpData.DefaultView
        FindGrid.ReadOnly = True
        With FindGrid
            ' These names must match the aliases in mFindQuery. Renaming an alias without changing
            ' it here makes the column lookup fail.
            .Columns("doctype").Width = 50
            .Columns("docdate").Width = 75
            .Columns("docnumber").Width = 80
            .Columns("tranno").Width = 40
            .Columns("locacode").Width = 40
            .Columns("locadesc").Width = 100
            .Columns("itemcode").Width = 75
            .Columns("itemdesc").Width = 200
            .Columns("unit").Width = 40
            .Columns("qty").Width = 60
            .Columns("rate").Width = 75
            .Columns("amount").Width = 75
            .Columns("adjustment").Width = 100
            .Columns("trantype").Width = 100
            .Columns("batchid").Width = 200
            .Columns("qty").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns("rate").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns("amount").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        End With
        ' Errors from Compute are skipped. An empty list sums to DBNull, shown as empty boxes.
        On Error Resume Next
        tQTY.Text = dtFindHelpData.Compute("sum(Qty)", "").ToString
        tamount.Text = dtFindHelpData.Compute("sum(AMOUNT)", "").ToString
        On Error GoTo 0
        ' STOCK-LESS rows are drawn in red and other rows in black. A row with a null TranType
        ' keeps the grid's default colour.
        For i = 0 To FindGrid.Rows.Count - 1
            If IsDBNull(FindGrid.Rows(i).Cells("trantype").Value) Then
                Continue For
            Else
                If Trim(FindGrid.Rows(i).Cells("trantype").Value) = "STOCK-LESS" Then
                    FindGrid.Rows(i).DefaultCellStyle.ForeColor = Color.Red
                Else
                    FindGrid.Rows(i).DefaultCellStyle.ForeColor = Color.Black
                End If
            End If
        Next i
        ' Add Edit facility on 2023-06-29
        If sSelectedTranno <> 0 Then
            ' After an edit or delete, the row whose TranNo matches is scrolled to the top and its
            ' first cell selected. The match compares strings, so a stored 12 matches "12". Only
            ' the first match is used. A cancelled entry is no longer in the list, so nothing is
            ' selected.
            mtranno = sSelectedTranno
            FindGrid.ClearSelection()
            'find the row
            For vRow = 0 To FindGrid.Rows.Count - 1
                If CStr(FindGrid.Rows(vRow).Cells("TranNo").Value) = CStr(mtranno) Then
                    FindGrid.FirstDisplayedScrollingRowIndex = vRow
                    FindGrid.Item(0, vRow).Selected = True
                    Exit For
                End If
            Next
        End If
        ' Resetting here makes later refreshes, for example from typing in a filter, leave the
        ' selection alone.
        sSelectedTranno = 0

    End Sub
    Private Sub TabPage2_Enter(ByVal sender As Object, ByVal e As System.EventArgs)
        Find_Now()
    End Sub
    Private Sub FindNow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Find_Now()
    End Sub
    Private Sub FindItem_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Find_Now()
    End Sub
    Private Sub ICUpdtADJ_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
    End Sub

#Region "Print Report"
    Private Sub cmdPrnt_Click(sender As Object, e As EventArgs)
        RefrPrnt(2)
    End Sub
    Private Sub cmdPrvw_Click(sender As Object, e As EventArgs) Handles cmdPrvw.Click
        RefrPrnt(1)
    End Sub
    ''' <summary>
    ''' Values 1 and 2 both show the report on screen in a modal ShowHTMLRpt browser. Any other
    ''' value does nothing. The window is disposed once the dialog closes.
    ''' </summary>
    Private Sub RefrPrnt(destout As Integer)
        ' The report reads FindGrid, which sits on the first tab, so that tab is selected before
        ' the HTML is built.
        TabControl1.SelectedTab = TabPage1
        If destout = 1 Or destout = 2 Then 'destout =1 then to screen
            Cursor = Cursors.AppStarting
            Dim myForm As ShowHTMLRpt
            Dim myString As String = ConvertToHtmlFile()
            Cursor = Cursors.Default
            myForm = New ShowHTMLRpt
            With myForm
                .WebBrowser1.DocumentText = myString
                .ShowDialog()
                .Dispose()
            End With
        End If
    End Sub
#End Region
    Private Sub cmdext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExt.Click
        Me.Close()
    End Sub
    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        Find_Now()
    End Sub
    Private Sub FindGrid_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles FindGrid.CellContentClick
    End Sub
    ''' <summary>
    ''' The handler checks Enabled and Visible again before opening the dialog. It clears
    ''' sSelectedTranno so the refresh after the dialog does not jump to an old row. The dialog gets
    ''' transaction 0 and the literal "**NEW**" as its voucher number.
    ''' </summary>
    Private Sub BAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BAddStock.Click
        If (BAddStock.Enabled = True And BAddStock.Visible = True) Then
            sSelectedTranno = 0
            Dim frm As New ICUpdtADJAdd()
            With frm
                .brancode.Text = Me.brancode.Text
                .vochtype.Text = Me.vochtype.Text
                .vochdate.Value = Now
                .tranno.Text = 0
                .vochno.Text = "**NEW**"
                .itemcode.Text = ""
                .ShowDialog()
            End With

            ' ShowDialog blocks until the entry form closes, so this refresh shows whatever that
            ' form saved.
            Find_Now()
        End If
    End Sub
    Private Sub FindGrid_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles FindGrid.CellDoubleClick
        ' Double-click editing is allowed only while the less-stock button is enabled and visible,
        ' that is, with the edit right and sICadj_update_allow above 0.
        If (BLessStock.Enabled = True And BLessStock.Visible = True) Then
            EditMe()
        End If
    End Sub
    Private Sub FindGrid_DoubleClick1(ByVal sender As Object, ByVal e As System.EventArgs) Handles FindGrid.DoubleClick
    End Sub
    ''' <summary>
    ''' Builds a full HTML page: a print stamp, the company name and title, a header row, one row
    ''' per grid row and a totals row. A column is printed when its upper-cased name is found inside
    ''' issue_clm. Transaction numbers are right-aligned as they are, Qty, Rate and Amount are
    ''' right-aligned with two decimals, dates are cut to 10 characters, and other columns are
    ''' left-aligned as they are. Null or blank cells become a non-breaking space.
    ''' </summary>
    Private Function ConvertToHtmlFile() As String
        Dim issue_clm, mDtClm, mNumclm, fldsizen As String
        Dim i, j As Integer
        Dim sb As New System.Text.StringBuilder
        sb.Append("<html xmlns='http://www.w3.org/1999/xhtml'>")
        sb.Append("<head>")
        sb.Append("<title>")
        sb.Append("</title>")
        sb.Append("<style>")
        sb.Append("p.ex1 {")
        sb.Append("padding-bottom: 25px;")
        sb.Append("}")
        sb.Append("</style>")
        sb.Append("</head>")
        sb.Append("<body>")
        sb.Append("<span style='font-size: x-small;'>Printed On: " & Format(Now, "dd-MMM-yyyy HH:mm") & " - " & sUserId & "</span>")
        sb.Append("<br />")
        sb.Append("<center><h5>" & scompnameprint & "</center></h5>")
        sb.Append("<center><h5>Stock Adjustments</center></h5>")
        issue_clm = "ROWID,DOCTYPE,DOCDATE,DOCNUMBER,TRANNO,LOCACODE,LOCADESC,ITEMCODE,ITEMDESC,PKNGUNIT,QTY,BOX,PCS,RATE,AMOUNT,ADJUSTMENT,TRANTYPE"
        mDtClm = "DOCDATE,PRODDATE,EXPDATE"
        mNumclm = "ROWID,TRANNO"
        fldsizen = "QTY,BOX,PCS,RATE,AMOUNT"
        sb.Append("<p class='ex1'>")
        sb.Append("<table width='100%' align='center' border='1px' cellpadding='5' cellspacing='0' ")
        sb.Append("style='border: solid 1px blue; font-size: x-small;'>")
        sb.Append("<tr align='center' valign='top'>")
        For i = 0 To FindGrid.Columns.Count - 1
            ' Contains tests for a substring of the whole list, not for a list entry. So the
            ' grid's "Unit" column is printed because "PKNGUNIT" contains "UNIT", and "BatchId" is
            ' skipped. Of the 15 grid columns, 14 are printed.
            If issue_clm.Contains(FindGrid.Columns(i).Name.ToUpper) Then
                sb.Append("<td align='center' valign='top' style='border: solid 1px blue;'>")
                sb.Append(FindGrid.Columns(i).HeaderText)
                sb.Append("</td>")
            End If
        Next i
        sb.Append("</tr>")
        For j = 0 To FindGrid.Rows.Count - 1
            sb.Append("<tr align='left' valign='top'>")
            For i = 0 To FindGrid.Columns.Count - 1
                If issue_clm.Contains(FindGrid.Columns(i).Name.ToUpper) Then
                    ' The type tests run in this order: transaction number, then amounts, then
                    ' dates, then plain text. A column that matches an earlier list never reaches
                    ' a later one.
                    If mNumclm.Contains(FindGrid.Columns(i).Name.ToUpper) Then
                        sb.Append("<td align='right' valign='top' style='border: solid 1px blue;'>")
                        If IsDBNull(FindGrid.Rows(j).Cells(i).Value) Then
                            sb.Append("&nbsp")
                        Else
                            If Len(Trim(FindGrid.Rows(j).Cells(i).Value)) <= 0 Then
                                sb.Append("&nbsp")
                            Else
                                sb.Append(FindGrid.Rows(j).Cells(i).Value)
                            End If
                        End If
                        sb.Append("</td>")
                    Else
                        If fldsizen.Contains(FindGrid.Columns(i).Name.ToUpper) Then
                            sb.Append("<td align='right' valign='top' style='border: solid 1px blue;'>")
                            If IsDBNull(FindGrid.Rows(j).Cells(i).Value) Then
                                sb.Append("&nbsp")
                            Else
                                If Len(Trim(FindGrid.Rows(j).Cells(i).Value)) <= 0 Then
                                    sb.Append("&nbsp")
                                Else
                                    ' For example, 5 prints as 5.00 and 1234.5 prints as 1,234.50.
                                    sb.Append(Format(Val(FindGrid.Rows(j).Cells(i).Value), "#,##0.00"))
                                End If
                            End If
                            sb.Append("</td>")
                        Else
                            ' Only DocDate matches this list among the grid's columns. Its value
                            ' is converted to a string and cut to its first 10 characters, which
                            ' drops the time when the date part is 10 characters long.
                            If mDtClm.Contains(FindGrid.Columns(i).Name.ToUpper) Then
                                sb.Append("<td align='left' valign='top' style='border: solid 1px blue;'>")
                                If IsDBNull(FindGrid.Rows(j).Cells(i).Value) Then
                                    sb.Append("&nbsp")
                                Else
                                    If Len(Trim(FindGrid.Rows(j).Cells(i).Value)) <= 0 Then
                                        sb.Append("&nbsp")
                                    Else
                                        sb.Append(Microsoft.VisualBasic.Left(FindGrid.Rows(j).Cells(i).Value, 10))
                                    End If
                                End If
                                sb.Append("</td>")
                            Else
                                sb.Append("<td align='left' valign='top' style='border: solid 1px blue;'>")
                                If IsDBNull(FindGrid.Rows(j).Cells(i).Value) Then
                                    sb.Append("&nbsp")
                                Else
                                    If Len(Trim(FindGrid.Rows(j).Cells(i).Value)) <= 0 Then
                                        sb.Append("&nbsp")
                                    Else
                                        sb.Append(FindGrid.Rows(j).Cells(i).Value)
                                    End If
                                End If
                                sb.Append("</td>")
                            End If
                        End If
                    End If
                End If
            Next i
            sb.Append("</tr>")
        Next j
        'for grand total
        sb.Append("<tr align='center' valign='top'>")
        sb.Append("<td align='center' valign='top' style='border: solid 1px blue;'>")
        sb.Append("</td>")
        sb.Append("<td align='center' valign='top' style='border: solid 1px blue;'>")
        sb.Append("</td>")
        sb.Append("<td align='center' valign='top' style='border: solid 1px blue;'>")
        sb.Append("</td>")
        sb.Append("<td align='center' valign='top' style='border: solid 1px blue;'>")
        sb.Append("</td>")
        sb.Append("<td align='center' valign='top' style='border: solid 1px blue;'>")
        sb.Append("</td>")
        sb.Append("<td align='center' valign='top' style='border: solid 1px blue;'>")
        sb.Append("</td>")
        sb.Append("<td align='center' valign='top' style='border: solid 1px blue;'>")
        sb.Append("</td>")
        sb.Append("<td align='center' valign='top' style='border: solid 1px blue;'>")
        sb.Append("</td>")
        sb.Append("<td align='left' valign='top' style='border: solid 1px blue;'>")
        sb.Append("Total : ")
        sb.Append("</td>")
        sb.Append("<td align='left' valign='top' style='border: solid 1px blue;'>")
        ' The totals come from the text boxes filled by Find_Now and are written through Val
        ' without the "#,##0.00" format used in the rows. An empty box prints 0.
        sb.Append(Val(tQTY.Text))
        sb.Append("</td>")
        sb.Append("<td align='left' valign='top' style='border: solid 1px blue;'>")
        sb.Append("</td>")
        sb.Append("<td align='right' valign='top' style='border: solid 1px blue;'>")
        sb.Append(Val(tamount.Text))
        sb.Append("</td>")
        sb.Append("</tr>")
        sb.Append("</table>")
        sb.Append("<br />")
        sb.Append("<span style='font-size: x-small;'>Printed On: " & Format(Now, "dd-MMM-yyyy HH:mm") & " - " & sUserId & "</span>")
        sb.Append("</p>")
        sb.Append("</body>")
        sb.Append("</html>")
        Return sb.ToString()
    End Function

    ''' <summary>
    ''' Each keystroke in the description filter runs the full database query again.
    ''' </summary>
    Private Sub FindStr_TextChanged(sender As Object, e As EventArgs) Handles FindItem.TextChanged
        Find_Now()
    End Sub

    ''' <summary>
    ''' Works like BAdd_Click but opens the less-stock entry form.
    ''' </summary>
    Private Sub BLessStock_Click(sender As Object, e As EventArgs) Handles BLessStock.Click
        If (BLessStock.Visible = True And BLessStock.Enabled = True) Then
            sSelectedTranno = 0
            Dim frm As New ICUpdtADJLess()
            With frm
                .brancode.Text = Me.brancode.Text
                .vochtype.Text = Me.vochtype.Text
                .vochdate.Value = Now
                .tranno.Text = 0
                .vochno.Text = "**NEW**"
                .itemcode.Text = ""
                .ShowDialog()
            End With

            Find_Now()
        End If
    End Sub

    ''' <summary>
    ''' Reopens the selected grid entry in the matching entry form. Null cells leave their defaults,
    ''' which for the date is Date's default value. Nothing opens unless the row's transaction
    ''' number is above 0. STOCK-LESS rows open ICUpdtADJLess and any other non-null TranType opens
    ''' ICUpdtADJAdd. A null TranType opens no form but still refreshes the list.
    ''' </summary>
    Private Sub EditMe()
        Dim mtranno As Double
        Dim mitemcode As String
        Dim mdocdate As Date
        Dim mdocnumber As String
        If FindGrid.Rows.Count > 0 Then
            If FindGrid.CurrentRow.Index >= 0 Then
                mtranno = 0.0
                mitemcode = ""
                mdocnumber = ""
                If IsDBNull(FindGrid.CurrentRow.Cells("tranno").Value) Then
                Else
                    mtranno = Val(FindGrid.CurrentRow.Cells("tranno").Value)
                End If
                If IsDBNull(FindGrid.CurrentRow.Cells("itemcode").Value) Then
                Else
                    mitemcode = Trim(FindGrid.CurrentRow.Cells("itemcode").Value)
                End If
                If IsDBNull(FindGrid.CurrentRow.Cells("docdate").Value) Then
                Else
                    mdocdate = FindGrid.CurrentRow.Cells("docdate").Value
                End If
                If IsDBNull(FindGrid.CurrentRow.Cells("docnumber").Value) Then
                Else
                    mdocnumber = Trim(FindGrid.CurrentRow.Cells("docnumber").Value)
                End If
                If mtranno > 0 Then
                    ' Set before the dialog so the refresh afterwards scrolls back to this entry.
                    sSelectedTranno = mtranno
                    If IsDBNull(FindGrid.CurrentRow.Cells("trantype").Value) Then
                    Else
                        If Trim(FindGrid.CurrentRow.Cells("trantype").Value) = "STOCK-LESS" Then
                            Dim frm As New ICUpdtADJLess()
                            With frm
                                .brancode.Text = Me.brancode.Text
                                .vochtype.Text = Me.vochtype.Text
                                .vochdate.Value = mdocdate
                                .tranno.Text = mtranno
                                .vochno.Text = mdocnumber
                                .itemcode.Text = mitemcode
                                .ShowDialog()
                            End With
                        Else
                            Dim frm As New ICUpdtADJAdd()
                            With frm
                                .brancode.Text = Me.brancode.Text
                                .vochtype.Text = Me.vochtype.Text
                                .vochdate.Value = mdocdate
                                .tranno.Text = mtranno
                                .vochno.Text = mdocnumber
                                .itemcode.Text = mitemcode
                                .ShowDialog()
                            End With
                        End If
                    End If
                    Find_Now()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Cancels the selected entry by setting iscancel=1; the rows are not removed. When sStockCheck
    ''' is 1 or more, it first refuses a deletion that would leave the item's stock balance
    ''' negative. After the user confirms, it cancels rows in ictran, ICBatchMast and ICBatchTran in
    ''' that order. A step runs only if the one before it returned no message.
    ''' </summary>
    Private Sub BDel_Click(sender As Object, e As EventArgs) Handles BDel.Click
        If BDel.Enabled = True And BDel.Visible = True Then
            If FindGrid.Rows.Count > 0 Then
                If FindGrid.CurrentRow.Index >= 0 Then
                    Dim mtranno, mitemcode, mlocacode As Double
                    Dim mdocnumber As String
                    mtranno = 0.0
                    mitemcode = 0.0
                    mlocacode = 0.0
                    mdocnumber = ""
                    If IsDBNull(FindGrid.CurrentRow.Cells("tranno").Value) Then
                    Else
                        mtranno = Val(FindGrid.CurrentRow.Cells("tranno").Value)
                    End If
                    If IsDBNull(FindGrid.CurrentRow.Cells("itemcode").Value) Then
                    Else
                        ' The item code is read through Val as a number and placed unquoted in the
                        ' balance query, so a non-numeric code becomes 0.
                        mitemcode = Val(FindGrid.CurrentRow.Cells("itemcode").Value)
                    End If
                    If IsDBNull(FindGrid.CurrentRow.Cells("docnumber").Value) Then
                    Else
                        mdocnumber = Replace(Trim(FindGrid.CurrentRow.Cells("docnumber").Value), "'", "''")
                    End If
                    If IsDBNull(FindGrid.CurrentRow.Cells("locacode").Value) Then
                    Else
                        mlocacode = Val(FindGrid.CurrentRow.Cells("locacode").Value)
                    End If
                    If mtranno > 0 Then
                        sSelectedTranno = mtranno
                        ' Without the stock check, deletion goes straight to the confirmation
                        ' prompt.
                        If sStockCheck >= 1 And mtranno > 0 Then
                            'Compute Item Balance
                            misErrors = VariantType.Empty
                            Dim mStock As Double = 0.0
                            ' The sum treats each row's quantity as positive and takes its
                            ' direction from drcrsign. It counts only stock transactions for this
                            ' item and location code, in every branch. The entry being deleted is
                            ' left out. So the result is the balance as it would stand after
                            ' cancelling. Example: other rows +10 and -12 give -2, so deletion is
                            ' refused.
                            mQuery = "select sum(abs(isnull(a.qty,0))*isnull(a.drcrsign,0)) as Stock "
                            mQuery = mQuery & "from (ictran" & sYearTag & " a left join icloca b on b.locacode=a.locacode) "
                            mQuery = mQuery & "where (a.iscancel is null or a.iscancel<=0) and isnull(a.stcktran,0)>=1 and a.itemcode=" & mitemcode & " "
                            mQuery = mQuery & "and a.locacode=" & mlocacode & " "
                            mQuery = mQuery & "and not(a.brancode=" & Val(brancode.Text) & " and a.vochtype='" & Trim(vochtype.Text) & "' and "
                            mQuery = mQuery & "a.vochno='" & mdocnumber & "' and a.tranno=" & mtranno & ") "
                            Dim dtgetstock As DataTable = getdata(dsnCompType, dsnCompStr, mQuery)
                            If dtgetstock.Rows.Count <= 0 Then
                            Else
                                If IsDBNull(dtgetstock.Rows(0).Item("stock")) Then
                                Else
                                    mStock = Val(dtgetstock.Rows(0).Item("stock"))
                                End If
                            End If
                            ' Only a negative balance is refused. No row or a null sum leaves
                            ' mStock at 0.
                            If mStock < 0 Then
                                MsgBox("Balance would be in Negative, Deletion not allowed!", MsgBoxStyle.OkOnly, "WARNING")
                                misErrors = misErrors + 1
                            End If
                            If misErrors > 0 Then
                                Exit Sub
                            End If
                        End If
                        ' The confirmation comes only after the balance check has passed, so a
                        ' refused deletion never prompts.
                        If MsgBox("Are You Sure, Delete this Entry?", MsgBoxStyle.YesNo, "Question") = MsgBoxResult.Yes Then
                            misErrors = VariantType.Empty
                            mErrMessage = ""
                            mQuery = "Update ictran set iscancel=1 Where brancode=" & Val(brancode.Text) & " and vochtype='" & vochtype.Text & "' and "
                            mQuery = mQuery & "vochno='" & mdocnumber & "' and tranno=" & mtranno & " "

                            ' exec_sql's return value is treated as an error text. Blank means the
                            ' update succeeded, and any other text stops the chain.
                            mErrMessage = exec_sql(dsnCompType, dsnCompStr, mQuery)
                            If Len(Trim(mErrMessage)) <= 0 Then
                                mQuery = "Update ICBatchMast" & sYearTag & " set "
                                mQuery = mQuery & "iscancel=1 Where brancode=" & Val(brancode.Text) & " and vochtype='" & vochtype.Text & "' and "
                                mQuery = mQuery & "vochno='" & mdocnumber & "' and tranno=" & mtranno & " "

                                mErrMessage = exec_sql(dsnCompType, dsnCompStr, mQuery)
                            End If
                            If Len(Trim(mErrMessage)) <= 0 Then
                                mQuery = "Update ICBatchTran" & sYearTag & " set "
                                mQuery = mQuery & "iscancel=1 Where brancode=" & Val(brancode.Text) & " and vochtype='" & vochtype.Text & "' and "
                                mQuery = mQuery & "vochno='" & mdocnumber & "' and tranno=" & mtranno & " "

                                mErrMessage = exec_sql(dsnCompType, dsnCompStr, mQuery)
                            End If

                            ' On failure, the error text goes to txtMessage and the message box
                            ' shows the last query with the error. The list is not refreshed.
                            ' Earlier updates in the chain that succeeded are not undone here.
                            If Len(Trim(mErrMessage)) > 0 Then
                                misErrors = misErrors + 1
                                txtMessage.Text = mErrMessage
                                MsgBox("Cancellation Failed ...... " & Trim(mQuery & " - " & mErrMessage))
                                Exit Sub
                            Else

                                MsgBox("Entry Deleted Seccessfully!")
                                ' The cancelled entry drops out of the list because Find_Now skips
                                ' rows with iscancel above 0.
                                Find_Now()
                            End If
                        End If
                    End If
                End If
            End If
        End If
    End Sub

    Private Sub locadesc_SelectedIndexChanged(sender As Object, e As EventArgs) Handles locadesc.SelectedIndexChanged
    End Sub

    ''' <summary>
    ''' Typing in or choosing a location reruns the search. This also fires when bindloca sets the
    ''' list.
    ''' </summary>
    Private Sub locadesc_TextChanged(sender As Object, e As EventArgs) Handles locadesc.TextChanged
        Find_Now()
    End Sub

    Private Sub finditemcode_TextChanged(sender As Object, e As EventArgs) Handles finditemcode.TextChanged
        Find_Now()
    End Sub

    ''' <summary>
    ''' Lets the user pick another branch through HelpModule.HelpShow. A blank result leaves
    ''' everything unchanged. In this class AddMode is only ever set to Empty (0), so the AddMode
    ''' check passes. After a switch the shared sBranCode is updated too.
    ''' </summary>
    Private Sub cmdSwBranch_Click(sender As Object, e As EventArgs) Handles cmdSwBranch.Click
        Dim brachcode As String
        Dim tmpbrancode As Integer
        Dim tmpbrandesc As String
        If AddMode <= 0 Then
            brachcode = HelpModule.HelpShow("brancode", Me.Name, brancode.Text, "brancode", Val(brancode.Text), "")
            If Len(Trim(brachcode)) > 0 Then
                brancode.Text = brachcode
                tmpbrancode = Val(brancode.Text)
                sBranCode = Val(brancode.Text)
                tmpbrandesc = ""
                Dim dt As DataTable = GETAdBranches(brancode.Text)
                If dt.Rows.Count > 0 Then
                    If IsDBNull(dt.Rows(0).Item("brandesc")) Then
                    Else
                        tmpbrandesc = Trim(dt.Rows(0).Item("brandesc"))
                    End If
                End If
                cmdSwBranch.Text = tmpbrancode & " - " & tmpbrandesc
                ' The location list is reloaded before searching so the location filter offers
                ' only the new branch's locations.
                bindloca()
                Find_Now()
            End If
        End If
    End Sub
End Class
