''' <summary>
''' The jobs of the screen's toolbar and header fields, on the try-out data.
''' </summary>
Public Class StartTests
    Inherits ScreenTest

    <Fact>
    Public Sub OpensInBrowseModeWithNoVoucher()
        ' The branch comes from the setting, or else "1", and the type is always VPAY, as
        ' NewVoucherForm sets them.
        Assert.Equal("1", frm.brancode.Text)
        Assert.Equal("VPAY", frm.vochtype.Text)
        Assert.Equal("", frm.vochno.Text)
        Assert.False(frm.cmdSav.Enabled)
        Assert.True(frm.cmdNew.Enabled)
        ' In browse mode the codes cannot be typed and their lookup buttons are disabled.
        Assert.True(frm.vendcode.ReadOnly)
        Assert.False(frm.h_vendcode.Enabled)
    End Sub

    <Fact>
    Public Sub NewClearsTheFormForEntry()
        ' A voucher is loaded first, so that New has something to clear.
        FindVoucher("00000001")
        frm.cmdNew.PerformClick()
        Assert.Equal("", frm.vochno.Text)
        Assert.Equal("", frm.vendcode.Text)
        Assert.Equal(0, frm.DataGridView1.Rows.Count)
        Assert.Equal(Today, frm.vochdate.Value.Date)
        Assert.False(frm.vendcode.ReadOnly)
        Assert.True(frm.cmdSav.Enabled)
        ' Find and Switch Branch stay off until the entry is saved or undone.
        Assert.False(frm.cmdFind.Enabled)
        Assert.False(frm.cmdSwBranch.Enabled)
        ' The percentage opens only while its box is ticked.
        Assert.True(frm.whtaxpct.ReadOnly)
        frm.chkWHTax.Checked = True
        Assert.False(frm.whtaxpct.ReadOnly)
    End Sub

    <Fact>
    Public Sub LookupsFillTheCodesFromButtonAndF2()
        ' PerformClick does nothing on a disabled button, so no lookup opens and HelpRows stays
        ' empty.
        frm.h_vendcode.PerformClick()
        Assert.Empty(HelpRows)
        frm.cmdNew.PerformClick()
        frm.vendcode.Text = "V"
        HelpChoice = "V002"
        frm.h_vendcode.PerformClick()
        Assert.Equal("V002", frm.vendcode.Text)
        ' The code typed so far narrows the list; accounts of both branches show once.
        Assert.Equal({"V001", "V002"}, HelpRows)
        HelpChoice = "C001"
        ' F2 in the account field opens its lookup, and the empty field leaves every account
        ' listed.
        Raise(frm.corrcode, "OnKeyDown", New KeyEventArgs(Keys.F2))
        Assert.Equal("C001", frm.corrcode.Text)
        Assert.Equal({"B001", "C001", "V001", "V002"}, HelpRows)
        ' Closed without a choice.
        HelpChoice = Nothing
        ' With no choice, the timer closes the lookup, and the code that was there is kept.
        Raise(frm.vendcode, "OnKeyDown", New KeyEventArgs(Keys.F2))
        Assert.Equal("V002", frm.vendcode.Text)
    End Sub

    <Fact>
    Public Sub LeavingACodeShowsItsNameOrRefusesIt()
        frm.cmdNew.PerformClick()
        frm.vendcode.Text = "V001"
        ' Leaving a code field looks up its name.
        Raise(frm.vendcode, "OnLostFocus", EventArgs.Empty)
        Assert.Equal("Alpha Supplies", frm.vendname.Text)
        frm.corrcode.Text = "B001"
        Raise(frm.corrcode, "OnLostFocus", EventArgs.Empty)
        Assert.Equal("City Bank Current A/c", frm.corrdesc.Text)
        ' An unknown code empties the name and shows the invalid-code message.
        frm.vendcode.Text = "X99"
        Raise(frm.vendcode, "OnLostFocus", EventArgs.Empty)
        Assert.Equal("", frm.vendname.Text)
        ' Cleared, so that its own check lets the focus go to corrcode.
        frm.vendcode.Text = ""
        frm.corrcode.Text = "X99"
        Raise(frm.corrcode, "OnLostFocus", EventArgs.Empty)
        Assert.Equal("", frm.corrdesc.Text)
        Assert.Equal({"Invalid Code, Please re-enter correct one!", "Invalid Code, Please re-enter correct one!"}, Shown)
    End Sub

    <Fact>
    Public Sub FindLoadsTheVoucherWithItsLinesAndTotals()
        FindVoucher("00000001")
        ' Find lists only this branch's VPAY vouchers, which is one in the try-out data.
        Assert.Equal({"00000001"}, HelpRows)
        Assert.Equal("V001", frm.vendcode.Text)
        Assert.Equal("Alpha Supplies", frm.vendname.Text)
        Assert.Equal("City Bank Current A/c", frm.corrdesc.Text)
        Assert.Equal("CHQ-5001", frm.cheqno.Text)
        Assert.Equal(#2/15/2026#, frm.vochdate.Value.Date)
        Assert.Equal(1, frm.DataGridView1.Rows.Count)
        Assert.Equal("INV-102", frm.DataGridView1.Rows(0).Cells("invno").Value)
        Assert.Equal(1000, Val(frm.paidamnt.Text))
        ' The header balance is 1500: the amount still owed on INV-102 once this payment is
        ' counted.
        Assert.Equal(1500, Val(frm.invbal.Text))
        ' The cancelled mark shows only for a cancelled voucher.
        Assert.False(frm.isCancel.Visible)
    End Sub

    <Fact>
    Public Sub PreviousAndNextStepThroughTheBranchsVouchers()
        ' Of the three rows, only 00000003 shares the branch and type on screen; the others are
        ' there to show that Next skips them.
        Assert.Equal("", Sql("insert into glmast (brancode,vochtype,vochno,vochdate,vendcode) values " &
            "(1,'VPAY','00000003','2026-03-01','V002'),(2,'VPAY','00000002','2026-03-01','V002'),(1,'PINV','00000002','2026-03-01','V002')"))
        FindVoucher("00000001")
        frm.cmdNext.PerformClick()
        Assert.Equal("00000003", frm.vochno.Text)
        Assert.Equal("V002", frm.vendcode.Text)
        ' Next at the last voucher stays where it is.
        frm.cmdNext.PerformClick()
        Assert.Equal("00000003", frm.vochno.Text)
        frm.cmdPrev.PerformClick()
        Assert.Equal("00000001", frm.vochno.Text)
    End Sub

    <Fact>
    Public Sub SwitchBranchClearsTheFormForTheOtherBranch()
        FindVoucher("00000001")
        ' The list opens narrowed to the branch on screen; the user clears the filter.
        HelpFilter = ""
        HelpChoice = "2"
        frm.cmdSwBranch.PerformClick()
        Assert.Equal({"1", "2"}, HelpRows)
        Assert.Equal("2", frm.brancode.Text)
        Assert.Equal("", frm.vochno.Text)
        Assert.Equal("", frm.vendcode.Text)
    End Sub

    <Fact>
    Public Sub UndoDropsTheEditAndReloads()
        FindVoucher("00000001")
        frm.cmdEdt.PerformClick()
        Assert.False(frm.cheqno.ReadOnly)
        frm.cheqno.Text = "CHANGED"
        ' Undo reloads the stored voucher and goes back to browse mode, which drops the changed
        ' cheque number.
        frm.cmdRev.PerformClick()
        Assert.Equal("CHQ-5001", frm.cheqno.Text)
        Assert.True(frm.cheqno.ReadOnly)
        Assert.True(frm.cmdNew.Enabled)
    End Sub

    <Fact>
    Public Sub DeleteCancelsTheVoucherAndDropsItsLinks()
        ' A link row for the voucher makes it visible whether a delete removes the links.
        Assert.Equal("", Sql("insert into gltranlink values (1,'VPAY','00000001','INV-102','V001',10,null,null,0)"))
        FindVoucher("00000001")
        ' A cancel that fails (a user name too long for cancuser) keeps the links.
        Dim user As String = DLLModule.sUserId
        ' A 31-character user name makes the cancel fail.
        DLLModule.sUserId = New String("u"c, 31)
        frm.cmdDel.PerformClick()
        ' The real user is put back before the checks, so the later comparison uses it.
        DLLModule.sUserId = user
        Assert.StartsWith("Deletion Failed", Shown.Last())
        Assert.Equal("1", Item("select count(*) from gltranlink where vochtype='VPAY'"))
        Shown.Clear()
        ' The voucher is loaded again before the second try.
        FindVoucher("00000001")
        frm.cmdDel.PerformClick()
        ' The timer answers the confirmation with Yes, and then the success message appears.
        Assert.Equal({"Are You Sure, Cancel this document ?", "Document Deletion/Cancelled Seccessfully!"}, Shown)
        Assert.Equal("", frm.vochno.Text)
        Assert.Equal("1", Item("select iscancel from glmast where vochtype='VPAY' and vochno='00000001'"))
        Assert.Equal(DLLModule.sUserId, Item("select cancuser from glmast where vochtype='VPAY' and vochno='00000001'"))
        ' Both of the voucher's ledger lines are marked cancelled, so their flags add up to 2.
        Assert.Equal("2", Item("select sum(iscancel) from gltran where vochtype='VPAY' and vochno='00000001'"))
        Assert.Equal("0", Item("select count(*) from gltranlink where vochtype='VPAY'"))
        FindVoucher("00000001")
        Assert.True(frm.isCancel.Visible)
    End Sub

    <Fact>
    Public Sub DeleteRefusesAVoucherInThePostedPeriod()
        ' With the posted date after the voucher's date, the voucher falls inside the posted
        ' period.
        Assert.Equal("", Sql("update adposting set postdate='20260228'"))
        FindVoucher("00000001")
        frm.cmdDel.PerformClick()
        Assert.Equal({"Cannot enter transactions in Posted Period"}, Shown)
        Assert.Equal("0", Item("select iscancel from glmast where vochtype='VPAY' and vochno='00000001'"))
    End Sub

    <Fact>
    Public Sub PrintShowsTheVoucherReport()
        ' With no voucher loaded there is nothing to print.
        frm.cmdPrnt.PerformClick()
        Assert.Equal({"Data not exist for selected criteria"}, Shown)
        FindVoucher("00000001")
        frm.cmdPrnt.PerformClick()
        Assert.Equal("report 00000001", Shown.Last())
        ' ConvertToHtml builds the report text, which holds the header fields and a table cell for
        ' each invoice.
        Dim html As String = frm.ConvertToHtml()
        For Each text As String In {"VPAY 00000001", "V001 Alpha Supplies", "B001 City Bank Current A/c", "CHQ-5001", "<td>INV-102</td>", "1500"}
            Assert.Contains(text, html)
        Next
    End Sub

    Private Sub FindVoucher(ByVal vochno As String)
        ' The timer picks this number in the lookup that Find opens.
        HelpChoice = vochno
        frm.cmdFind.PerformClick()
    End Sub
End Class
