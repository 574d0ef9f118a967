''' <summary>
''' The outstanding invoices of a vendor and how a cheque is spread over them.
''' </summary>
Public Class DistributeTests
    Inherits ScreenTest

    ''' <summary>
    ''' V001 has three open invoices, and an empty cheque amount lists them without spreading
    ''' anything over them.
    ''' </summary>
    <Fact>
    Public Sub OutstandingInvoicesShowWhatIsOwed()
        NewPayment("V001", "")
        ' INV-101 less its debit note, INV-102 less the stored payment.
        Assert.Equal({"INV-101", "INV-102", "INV-103"}, frm.DataGridView1.Rows.Cast(Of DataGridViewRow)().Select(Function(r) r.Cells("invno").Value))
        ' The invoice amounts are what is still owed, and their total of 3200 is the figure that
        ' the header's invamnt shows in the next test.
        Assert.Equal({900.0, 1500.0, 800.0}, frm.DataGridView1.Rows.Cast(Of DataGridViewRow)().Select(Function(r) Val(r.Cells("invamnt").Value)))
        ' The voucher on screen leaves its own payment out.
        HelpChoice = "00000001"
        ' Undo leaves the new entry first, because Find stays disabled while an entry is open.
        frm.cmdRev.PerformClick()
        frm.cmdFind.PerformClick()
        frm.cmdEdt.PerformClick()
        frm.ShowOutsInvc.PerformClick()
        ' INV-102 reads 2500 here instead of 1500, because the 1000 that voucher 00000001 already
        ' paid is added back while that voucher is being edited.
        Assert.Equal(2500, Cell(1, "invamnt"))
    End Sub

    <Fact>
    Public Sub AutoDistributeFillsTheRowsInOrder()
        NewPayment("V001", "2000")
        ' A cheque of 2000 is spread in row order: 900 clears INV-101, the 1100 left goes to
        ' INV-102, and nothing is left for INV-103.
        frm.DistAmount.PerformClick()
        Assert.Equal({900.0, 1100.0, 0.0}, frm.DataGridView1.Rows.Cast(Of DataGridViewRow)().Select(Function(r) Val(r.Cells("paidamnt").Value)))
        ' The balance of INV-102 is 1500 - 1100 = 400.
        Assert.Equal(400, Cell(1, "invbal"))
        Assert.Equal(3200, Val(frm.invamnt.Text))
        Assert.Equal(2000, Val(frm.paidamnt.Text))
        ' The header balance is 3200 - 2000 = 1200, and netdiff is 0 because the whole cheque was
        ' placed.
        Assert.Equal(1200, Val(frm.invbal.Text))
        Assert.Equal(0, Val(frm.netdiff.Text))
    End Sub

    <Fact>
    Public Sub WithholdingTaxIsTakenPerRow()
        NewPayment("V001", "2000")
        frm.chkWHTax.Checked = True
        frm.whtaxpct.Text = "10"
        ' At 10%, each row's tax is taken from its own amount owed, whatever is paid: 900, 1500
        ' and 800 give 90, 150 and 80, or 320 in all.
        frm.DistAmount.PerformClick()
        Assert.Equal({90.0, 150.0, 80.0}, frm.DataGridView1.Rows.Cast(Of DataGridViewRow)().Select(Function(r) Val(r.Cells("whtaxamnt").Value)))
        ' INV-101 can take only 900 - 90 = 810, since the tax is held back from what is paid.
        Assert.Equal(810, Cell(0, "paidamnt"))
        Assert.Equal(320, Val(frm.whtaxamnt.Text))
        ' The value after tax is 3200 - 320.
        Assert.Equal(2880, Val(frm.valueafterwhtax.Text))
        frm.chkWHTax.Checked = False
        ' Unticking resets the percentage, locks it again and brings the value back to the full
        ' 3200.
        Assert.Equal("0", frm.whtaxpct.Text)
        Assert.True(frm.whtaxpct.ReadOnly)
        Assert.Equal(3200, Val(frm.valueafterwhtax.Text))
    End Sub

    <Fact>
    Public Sub AdvanceChangesTheNetDifference()
        NewPayment("V001", "2000")
        frm.DistAmount.PerformClick()
        frm.chkAdvance.Checked = True
        frm.advamnt.Text = "150"
        ' With the cheque already fully placed, an advance of 150 takes netdiff to -150; unticking
        ' puts both back to 0.
        Assert.Equal(-150, Val(frm.netdiff.Text))
        frm.chkAdvance.Checked = False
        Assert.Equal("0", frm.advamnt.Text)
        Assert.Equal(0, Val(frm.netdiff.Text))
    End Sub

    <Fact>
    Public Sub AmountCellsTakeOnlyANumber()
        NewPayment("V001", "")
        frm.DataGridView1.CurrentCell = frm.DataGridView1.Rows(0).Cells("paidamnt")
        frm.DataGridView1.BeginEdit(True)
        Dim box As TextBox = frm.DataGridView1.EditingControl
        box.Text = ""
        Dim typeKey As Action(Of Char) = Sub(key)
                                             Dim args As New KeyPressEventArgs(key)
                                             ' Calling OnKeyPress runs the grid's key filter, and
                                             ' any key it leaves unhandled is inserted at the
                                             ' caret, as typing would insert it.
                                             Raise(box, "OnKeyPress", args)
                                             If Not args.Handled Then box.SelectedText = key
                                         End Sub
        ' Only 1, 2, the first dot, 3 and 4 are kept, which gives 12.34; the minus that is not in
        ' front, the letter and the second dot are refused.
        For Each key As Char In "1-a2.3.4"
            typeKey(key)
        Next
        ' A minus goes only in front.
        box.SelectionStart = 0
        ' With the caret at the start, the same minus is accepted.
        typeKey("-"c)
        Assert.Equal("-12.34", box.Text)
    End Sub
End Class
