''' <summary>
''' Save, from a new voucher and from an edit, and the entries it refuses.
''' </summary>
Public Class SaveTests
    Inherits ScreenTest

    <Fact>
    Public Sub SaveNumbersANewVoucherAndSettlesItsInvoices()
        ' V002 owes on two invoices, and the cheque of 1500 is spread over both.
        NewPayment("V002", "1500")
        frm.DistAmount.PerformClick()
        frm.chkAdvance.Checked = True
        frm.advamnt.Text = "100"
        ' The save takes the next free number, 00000002, since 00000001 is already in the try-out
        ' data.
        frm.cmdSav.PerformClick()
        ' A save that succeeds opens no message box at all.
        Assert.Empty(Shown)
        Assert.Equal("00000002", frm.vochno.Text)
        Assert.True(frm.cmdNew.Enabled)
        Assert.Equal("Beta Traders", frm.vendname.Text)
        ' The voucher is reloaded from what was stored, so the vendor's name, both lines and the
        ' totals come back.
        Assert.Equal(2, frm.DataGridView1.Rows.Count)
        Assert.Equal(1500, Val(frm.paidamnt.Text))
        Assert.Equal(-100, Val(frm.netdiff.Text))
        ' The ledger lines follow the tranno order: one per invoice payment and one for the
        ' advance under the voucher's own number, each with sign 1, then the cheque's payment with
        ' sign -1.
        Assert.Equal("INVOICEPAYMENT INV-201 1200.00 1,INVOICEPAYMENT INV-202 300.00 1,ADVANCE 00000002 100.00 1,PAYMENT 00000002 1500.00 -1",
            Item("select group_concat(concat_ws(' ',trantype,refno,amount,drcrsign) order by tranno) from gltran where vochtype='VPAY' and vochno='00000002'"))
        ' The first invoice is settled, the second has what is left.
        NewPayment("V002", "")
        ' INV-201 got its whole 1200, so it no longer appears as open.
        Assert.Equal(1, frm.DataGridView1.Rows.Count)
        Assert.Equal("INV-202", frm.DataGridView1.Rows(0).Cells("invno").Value)
        Assert.Equal(300, Cell(0, "invamnt"))
    End Sub

    <Fact>
    Public Sub EditReplacesTheVoucherUnderItsNumber()
        HelpChoice = "00000001"
        frm.cmdFind.PerformClick()
        frm.cmdEdt.PerformClick()
        frm.ShowOutsInvc.PerformClick()
        ' Settled by hand: the first invoice's box ticked (a tick stores True), then its row clicked.
        frm.DataGridView1.Rows(0).Cells("Selected").Value = True
        ' Clicking the row of a ticked box fills that row's paidamnt with everything still owed on
        ' it, 900 here.
        Raise(frm.DataGridView1, "OnCellClick", New DataGridViewCellEventArgs(0, 0))
        Assert.Equal(900, Cell(0, "paidamnt"))
        frm.cheqamnt.Text = "900"
        frm.cmdSav.PerformClick()
        Assert.Equal("00000001", frm.vochno.Text)
        Assert.Equal("INV-101", frm.DataGridView1.Rows(0).Cells("invno").Value)
        ' The edit keeps a single header row, and the old INV-102 line gives way to the INV-101
        ' line and the 900 payment.
        Assert.Equal("1", Item("select count(*) from glmast where vochtype='VPAY'"))
        Assert.Equal("900.00", Item("select cheqamnt from glmast where vochtype='VPAY'"))
        Assert.Equal("INV-101 900.00,00000001 900.00",
            Item("select group_concat(concat_ws(' ',refno,amount) order by tranno) from gltran where vochtype='VPAY'"))
    End Sub

    <Fact>
    Public Sub SaveRefusesAnIncompleteOrPostedVoucher()
        frm.cmdNew.PerformClick()
        ' Each save stops at the first check it fails: no vendor, then no bank or cash account,
        ' then a date inside the posted period. These make the three messages, in order.
        frm.cmdSav.PerformClick()
        frm.vendcode.Text = "V001"
        frm.cmdSav.PerformClick()
        frm.corrcode.Text = "B001"
        frm.vochdate.Value = #12/31/2025#
        frm.cmdSav.PerformClick()
        Assert.Equal({"Vendor Id cannot be blank", "Collection A/c (Cash/Bank) cannot be blank", "Cannot enter transactions in Posted Period"}, Shown)
        ' A database error leaves the entry on screen, still in edit mode.
        frm.vochdate.Value = Today
        ' This vendor code is long enough for the database to refuse the insert.
        frm.vendcode.Text = "V00000000000000000001"
        frm.cmdSav.PerformClick()
        Assert.StartsWith("Saving Failed", Shown.Last())
        Assert.Contains("vendcode", frm.txtMessage.Text)
        Assert.True(frm.cmdSav.Enabled)
        ' No number is given out on failure, and the try-out voucher is still the only one of its
        ' type.
        Assert.Equal("", frm.vochno.Text)
        Assert.Equal("1", Item("select count(*) from glmast where vochtype='VPAY'"))
    End Sub
End Class
