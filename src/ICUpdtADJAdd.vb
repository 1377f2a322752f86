''' <summary>
''' Stock adjustment entry: opened with tranno 0 and vochno "**NEW**" it adds an ictran row,
''' opened with a row's tranno it shows and updates that row. Quantity is kept positive; the
''' direction is in trantype and drcrsign (ICUpdtADJLess takes stock out).
''' </summary>
Public Class ICUpdtADJAdd
    Protected mTranType As String = "STOCK-ADD"
    Protected mDrCrSign As Integer = 1

    Private Sub ICUpdtADJAdd_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        locacode.DisplayMember = "locadesc"
        locacode.ValueMember = "locacode"
        ' Lists only the locations of the branch in brancode that are not cancelled. This query
        ' and the ones below read brancode, vochtype and tranno, so those boxes must be filled
        ' before Load.
        locacode.DataSource = getdata(dsnCompType, dsnCompStr, "select locacode, locadesc from icloca where (iscancel is null or iscancel<=0) and brancode=@p0 order by locadesc", CInt(Val(brancode.Text)))
        ' Binding selects the first item, so the choice is cleared again; a location the user
        ' never picks is then caught by Save's check.
        locacode.SelectedIndex = -1
        adjtypecode.DisplayMember = "adjtypedesc"
        adjtypecode.ValueMember = "adjtypecode"
        adjtypecode.DataSource = getdata(dsnCompType, dsnCompStr, "select adjtypecode, adjtypedesc from icadjtypes order by adjtypedesc")
        adjtypecode.SelectedIndex = -1
        ' A tranno of zero or less is a new entry, so there is nothing to load. If no row matches,
        ' the fields stay blank.
        If Val(tranno.Text) > 0 Then
            Dim dt As DataTable = getdata(dsnCompType, dsnCompStr, "select * from ictran where brancode=@p0 and vochtype=@p1 and tranno=@p2", CInt(Val(brancode.Text)), vochtype.Text, CInt(Val(tranno.Text)))
            If dt.Rows.Count > 0 Then
                With dt.Rows(0)
                    locacode.SelectedValue = .Item("locacode")
                    qty.Text = .Item("qty").ToString
                    rate.Text = .Item("rate").ToString
                    adjtypecode.SelectedValue = .Item("adjtypecode")
                    batchid.Text = .Item("batchid").ToString
                End With
            End If
        End If
    End Sub

    ''' <summary>
    ''' Compares the code as text, so input that is not a number finds no row instead of failing the
    ''' query. Both the description display and Save rely on this lookup.
    ''' </summary>
    Private Function ItemRow() As DataTable
        Return getdata(dsnCompType, dsnCompStr, "select itemdesc, pkngunit from icitems where cast(itemcode as varchar(20))=@p0", Trim(itemcode.Text))
    End Function

    ''' <summary>
    ''' Runs a query on every keystroke. The fields are cleared first, so an unknown code shows
    ''' blanks rather than the last item found.
    ''' </summary>
    Private Sub itemcode_TextChanged(sender As Object, e As EventArgs) Handles itemcode.TextChanged
        Dim dt As DataTable = ItemRow()
        itemdesc.Text = ""
        pkngunit.Text = ""
        If dt.Rows.Count > 0 Then
            itemdesc.Text = dt.Rows(0).Item("itemdesc").ToString
            pkngunit.Text = dt.Rows(0).Item("pkngunit").ToString
        End If
    End Sub

    Private Sub qty_TextChanged(sender As Object, e As EventArgs) Handles qty.TextChanged, rate.TextChanged
        ' Val reads only the leading number, so a blank box counts as 0. For example, qty 3 and
        ' rate 2.5 show 7.50.
        amount.Text = Format(Val(qty.Text) * Val(rate.Text), "0.00")
    End Sub

    Private Sub BSave_Click(sender As Object, e As EventArgs) Handles BSave.Click
        ' Checks run in this order: item, then location, then quantity. The first one that fails
        ' warns and leaves the dialog open with nothing written.
        If ItemRow().Rows.Count <= 0 Then
            MsgBox("Item Code not found!", MsgBoxStyle.OkOnly, "WARNING")
            Exit Sub
        End If
        If locacode.SelectedIndex < 0 Then
            MsgBox("Choose the Store Location!", MsgBoxStyle.OkOnly, "WARNING")
            Exit Sub
        End If
        ' Also refuses negative numbers. The sign of a stock change comes from mDrCrSign, never
        ' from the quantity.
        If Val(qty.Text) <= 0 Then
            MsgBox("Quantity must be above 0!", MsgBoxStyle.OkOnly, "WARNING")
            Exit Sub
        End If
        Dim mTranno As Integer = Val(tranno.Text)
        Dim mErrMessage As String
        ' Positions 0 to 13 match @p0 to @p13. The update uses only 0 to 10. Indexes 8 to 11 are
        ' read or replaced below.
        Dim mValues() As Object = {vochdate.Value.Date, locacode.SelectedValue, CInt(Trim(itemcode.Text)), CDec(Val(qty.Text)),
            CDec(Val(rate.Text)), CDec(Val(qty.Text)) * CDec(Val(rate.Text)), adjtypecode.SelectedValue, Trim(batchid.Text),
            CInt(Val(brancode.Text)), vochtype.Text, mTranno, vochno.Text, mTranType, mDrCrSign}
        If mTranno <= 0 Then
            ' The next number counts per branch and voucher type. With rows 1 to 3 it gives 4;
            ' with no rows, coalesce gives 0, so the first entry is 1.
            mTranno = getdata(dsnCompType, dsnCompStr, "select coalesce(max(tranno),0)+1 as tranno from ictran where brancode=@p0 and vochtype=@p1", mValues(8), mValues(9)).Rows(0).Item("tranno")
            mValues(10) = mTranno
            ' The voucher number becomes the transaction number as text, replacing the "**NEW**"
            ' that the dialog opened with.
            mValues(11) = CStr(mTranno)
            ' Every new row is written with stcktran 1 and iscancel 0.
            mErrMessage = exec_sql(dsnCompType, dsnCompStr, "insert into ictran (vochdate,locacode,itemcode,qty,rate,amount,adjtypecode,batchid,brancode,vochtype,tranno,vochno,trantype,drcrsign,stcktran,iscancel) values (@p0,@p1,@p2,@p3,@p4,@p5,@p6,@p7,@p8,@p9,@p10,@p11,@p12,@p13,1,0)", mValues)
        Else
            ' Keeps the row's vochno, trantype and drcrsign as they were.
            mErrMessage = exec_sql(dsnCompType, dsnCompStr, "update ictran set vochdate=@p0,locacode=@p1,itemcode=@p2,qty=@p3,rate=@p4,amount=@p5,adjtypecode=@p6,batchid=@p7 where brancode=@p8 and vochtype=@p9 and tranno=@p10", mValues)
        End If
        ' exec_sql returns "" on success. On failure its message is shown and the dialog stays
        ' open, so the user can try again.
        If Len(mErrMessage) > 0 Then
            MsgBox("Save Failed ...... " & mErrMessage)
            Exit Sub
        End If
        Me.Close()
    End Sub

    Private Sub BClose_Click(sender As Object, e As EventArgs) Handles BClose.Click
        Me.Close()
    End Sub
End Class
