' Loads a vendor payment voucher's invoice lines into DataGridView1 and keeps each row's
' withholding tax, paid amount and balance in step as the user selects or edits rows. It also
' renders the voucher on screen as an HTML page for a report window. PopDataGridView reloads the
' voucher's saved lines, and ShowOutsInvc_Click replaces them with the vendor's open invoices from
' the ledger; both clear the grid and call SetupGridView first. Rows are added as positional
' string arrays but read back by column name, so the array order must match the columns
' SetupGridView creates. The editing handlers do nothing unless AddMode is 1 or more, and most end
' with RefrTotal.
Imports System.Data
Imports System.Data.DataSet
Imports System.Drawing.Printing
Imports System.Data.OleDb
Imports MySql.Data.MySqlClient
Partial Public Class POUpdtVPAY
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reloads the non-cancelled INVOICEPAYMENT lines of the current branch, voucher type, voucher
    ''' number and vendor. Every loaded row comes in as selected.
    ''' </summary>
    Private Sub PopDataGridView()

        ' The grid is emptied before SetupGridView runs, so a reload never appends to earlier
        ' rows.
        DataGridView1.Rows.Clear()
        SetupGridView()

        MQuery = "Select 1 as Selected,b.tranno,b.acctcode,b.invno,b.invamnt,"
        MQuery = MQuery & "b.discamnt,b.valueafterdisc,b.whtaxpct,b.whtaxamnt,b.valueafterwhtax,"
        MQuery = MQuery & "b.paidamnt,b.invbal "

        MQuery = MQuery & "From gltran b "

        ' A line counts as live when iscancel is null or not positive; the other queries in this
        ' part use the same test.
        MQuery = MQuery & "where (b.iscancel is null or b.iscancel<=0) "
        ' Quotes in the text boxes are doubled so the value stays inside its SQL literal. The
        ' branch goes through Val, so blank or non-numeric text becomes 0.
        MQuery = MQuery & "and b.brancode=" & Val(Me.brancode.Text) & _
            " and b.vochtype='" & Replace(Me.vochtype.Text, "'", "''") & "' and b.vochno='" & Replace(Me.vochno.Text, "'", "''") & "' "
        MQuery = MQuery & "and b.acctcode='" & Replace(Trim(Me.vendcode.Text), "'", "''") & "' "
        MQuery = MQuery & "and b.trantype='" & "INVOICEPAYMENT" & "' "
        MQuery = MQuery & "order by b.tranno "

        Dim mydt As DataTable = DBFunctions.getdata(DBFunctions.dsnCompType, DBFunctions.dsnCompStr, MQuery)
        ' mtranno counts only the rows actually added. Rows with a null acctcode are skipped and
        ' not counted.
        mtranno = 0

        For cnti As Integer = 0 To mydt.Rows.Count - 1
            If IsDBNull(mydt.Rows(cnti).Item("acctcode")) = False Then
                mtranno = mtranno + 1

                ' Order is Selected, tranno, invno, invamnt, discamnt, valueafterdisc, whtaxpct,
                ' whtaxamnt, valueafterwhtax, paidamnt, invbal. A null number becomes 0 and a null
                ' invno a single space. acctcode is queried but not placed in the row.
                Dim row As String() = New String() {1, _
                                                IIf(IsDBNull(mydt.Rows(cnti).Item("tranno")) = True, 0, mydt.Rows(cnti).Item("tranno")), _
                                                IIf(IsDBNull(mydt.Rows(cnti).Item("invno")) = True, " ", mydt.Rows(cnti).Item("invno")), _
                                                IIf(IsDBNull(mydt.Rows(cnti).Item("invamnt")) = True, 0, mydt.Rows(cnti).Item("invamnt")), _
                                                IIf(IsDBNull(mydt.Rows(cnti).Item("discamnt")) = True, 0, mydt.Rows(cnti).Item("discamnt")), _
                                                IIf(IsDBNull(mydt.Rows(cnti).Item("valueafterdisc")) = True, 0, mydt.Rows(cnti).Item("valueafterdisc")), _
                                                IIf(IsDBNull(mydt.Rows(cnti).Item("whtaxpct")) = True, 0, mydt.Rows(cnti).Item("whtaxpct")), _
                                                IIf(IsDBNull(mydt.Rows(cnti).Item("whtaxamnt")) = True, 0, mydt.Rows(cnti).Item("whtaxamnt")), _
                                                IIf(IsDBNull(mydt.Rows(cnti).Item("valueafterwhtax")) = True, 0, mydt.Rows(cnti).Item("valueafterwhtax")), _
                                                IIf(IsDBNull(mydt.Rows(cnti).Item("paidamnt")) = True, 0, mydt.Rows(cnti).Item("paidamnt")), _
                                                IIf(IsDBNull(mydt.Rows(cnti).Item("invbal")) = True, 0, mydt.Rows(cnti).Item("invbal"))}
                DataGridView1.Rows.Add(row)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Recomputes the clicked row from its invoice amount. Example with chkWHTax ticked at 2%:
    ''' invamnt 10000 gives whtaxamnt 200, valueafterwhtax 9800, paidamnt 9800 and invbal 0. An
    ''' unselected row is reset so that invbal equals invamnt.
    ''' </summary>
    Private Sub DataGridView1_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        If AddMode < 1 Then Exit Sub
        ' Pending window messages are processed before the row's Selected value is read.
        Call System.Windows.Forms.Application.DoEvents()

        With DataGridView1
            If .Rows.Count >= 1 And e.RowIndex >= 0 Then
                ' A null Selected leaves the row untouched, but totals are still refreshed below.
                If IsDBNull(Me.DataGridView1.Rows(e.RowIndex).Cells("Selected").Value) = True Then
                ElseIf Val(Me.DataGridView1.Rows(e.RowIndex).Cells("Selected").Value) >= 1 Then
                    ' Withholding is computed on the invoice amount captured here, not on the
                    ' value after discount.
                    Dim xinvamnt As Double = Val(Me.DataGridView1.Rows(e.RowIndex).Cells("invamnt").Value)
                    ' Every derived cell is reset first, so values from an earlier percentage or
                    ' selection never survive.
                    Me.DataGridView1.Rows(e.RowIndex).Cells("discamnt").Value = 0
                    Me.DataGridView1.Rows(e.RowIndex).Cells("valueafterdisc").Value = Val(Me.DataGridView1.Rows(e.RowIndex).Cells("invamnt").Value)
                    Me.DataGridView1.Rows(e.RowIndex).Cells("whtaxpct").Value = 0
                    Me.DataGridView1.Rows(e.RowIndex).Cells("whtaxamnt").Value = 0
                    Me.DataGridView1.Rows(e.RowIndex).Cells("valueafterwhtax").Value = Val(Me.DataGridView1.Rows(e.RowIndex).Cells("invamnt").Value)
                    Me.DataGridView1.Rows(e.RowIndex).Cells("paidamnt").Value = 0

                    ' The discount is fixed at zero, so valueafterdisc always equals invamnt on
                    ' this path.
                    Dim xdiscamnt As Double = 0
                    Dim xwhtaxpct As Double = 0
                    Dim xwhtaxamnt As Double = 0

                    Me.DataGridView1.Rows(e.RowIndex).Cells("discamnt").Value = xdiscamnt
                    Me.DataGridView1.Rows(e.RowIndex).Cells("valueafterdisc").Value = Val(Me.DataGridView1.Rows(e.RowIndex).Cells("invamnt").Value) - Val(Me.DataGridView1.Rows(e.RowIndex).Cells("discamnt").Value)

                    ' With the box unticked, whtaxpct keeps the 0 written above, and the row gets
                    ' no tax.
                    If chkWHTax.Checked = True Then
                        xwhtaxpct = Val(Me.whtaxpct.Text)
                        Me.DataGridView1.Rows(e.RowIndex).Cells("whtaxpct").Value = xwhtaxpct
                    End If

                    If Val(Me.DataGridView1.Rows(e.RowIndex).Cells("whtaxpct").Value) <= 0 Then
                        Me.DataGridView1.Rows(e.RowIndex).Cells("whtaxamnt").Value = 0
                    Else
                        xwhtaxpct = Val(Me.DataGridView1.Rows(e.RowIndex).Cells("whtaxpct").Value)
                        ' The percentage becomes a fraction through CommModule.Calc_Divide, and
                        ' Math.Round to 0 places rounds a half to the even neighbour. For example,
                        ' 2% of 1025 is 20.5, which becomes 20.
                        xwhtaxamnt = Math.Round(xinvamnt * CommModule.Calc_Divide(xwhtaxpct, 100), 0)
                        Me.DataGridView1.Rows(e.RowIndex).Cells("whtaxamnt").Value = xwhtaxamnt
                    End If
                    Me.DataGridView1.Rows(e.RowIndex).Cells("valueafterwhtax").Value = Val(Me.DataGridView1.Rows(e.RowIndex).Cells("valueafterdisc").Value) - Val(Me.DataGridView1.Rows(e.RowIndex).Cells("whtaxamnt").Value)

                    ' A selected row is paid in full after tax, so its invbal always comes out as
                    ' zero.
                    Me.DataGridView1.Rows(e.RowIndex).Cells("paidamnt").Value = Val(Me.DataGridView1.Rows(e.RowIndex).Cells("valueafterwhtax").Value)
                    Me.DataGridView1.Rows(e.RowIndex).Cells("invbal").Value = Val(Me.DataGridView1.Rows(e.RowIndex).Cells("valueafterwhtax").Value) - Val(Me.DataGridView1.Rows(e.RowIndex).Cells("paidamnt").Value)

                Else
                    ' A deselected row loses any tax and payment, and its balance returns to the
                    ' full invoice amount.
                    Me.DataGridView1.Rows(e.RowIndex).Cells("discamnt").Value = 0
                    Me.DataGridView1.Rows(e.RowIndex).Cells("valueafterdisc").Value = Val(Me.DataGridView1.Rows(e.RowIndex).Cells("invamnt").Value)
                    Me.DataGridView1.Rows(e.RowIndex).Cells("whtaxpct").Value = 0
                    Me.DataGridView1.Rows(e.RowIndex).Cells("whtaxamnt").Value = 0
                    Me.DataGridView1.Rows(e.RowIndex).Cells("valueafterwhtax").Value = Val(Me.DataGridView1.Rows(e.RowIndex).Cells("invamnt").Value)
                    Me.DataGridView1.Rows(e.RowIndex).Cells("paidamnt").Value = 0
                    Me.DataGridView1.Rows(e.RowIndex).Cells("invbal").Value = Val(Me.DataGridView1.Rows(e.RowIndex).Cells("invamnt").Value) - Val(Me.DataGridView1.Rows(e.RowIndex).Cells("paidamnt").Value)
                End If
            End If
        End With
        Call System.Windows.Forms.Application.DoEvents()
        ' The row has changed, so the form totals are recomputed.
        Call RefrTotal()
    End Sub

    Private Sub DataGridView1_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellValueChanged
        ' Mono's check box shows a tick only for a True or CheckState value, and a tick stores True,
        ' which Val reads as -1. A CheckState shows the tick and Val reads it as the 1 or 0 that the
        ' row sums expect.
        If e.RowIndex < 0 OrElse DataGridView1.Columns(e.ColumnIndex).Name <> "Selected" Then Exit Sub
        ' Only the Selected column of a real row reaches this point; header and other cells left
        ' above.
        Dim cell As DataGridViewCell = DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex)
        ' Writing cell.Value below raises this event again. This check ends that second call once
        ' the value is a CheckState.
        If TypeOf cell.Value Is CheckState Then Exit Sub
        ' Handles the "1" or "0" strings from the row arrays and a stored True. For example, "1"
        ' becomes Checked and "0" becomes Unchecked.
        cell.Value = IIf(Val(cell.Value) >= 1 Or Equals(cell.Value, True), CheckState.Checked, CheckState.Unchecked)
    End Sub

    ''' <summary>
    ''' Any cell formatting or parsing error is marked cancelled. Because the event is handled, the
    ''' grid shows no error dialog of its own.
    ''' </summary>
    Private Sub DataGridView1_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DataGridView1.DataError
        e.Cancel = True
    End Sub

    ''' <summary>
    ''' Repeats the CellClick calculation after a cell edit ends, and only while the grid is
    ''' editable. A change to the row arithmetic must be made in both handlers.
    ''' </summary>
    Private Sub DataGridView1_CellEndEdit(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellEndEdit
        If AddMode < 1 Then Exit Sub
        Call System.Windows.Forms.Application.DoEvents()

        With DataGridView1
            ' And does not short-circuit, but none of these three tests can throw, so all of them
            ' being evaluated is harmless.
            If Me.DataGridView1.ReadOnly = False And Me.DataGridView1.RowCount > 0 And e.RowIndex >= 0 Then
                If IsDBNull(Me.DataGridView1.Rows(e.RowIndex).Cells("Selected").Value) = True Then
                ElseIf Val(Me.DataGridView1.Rows(e.RowIndex).Cells("Selected").Value) >= 1 Then
                    Dim xinvamnt As Double = Val(Me.DataGridView1.Rows(e.RowIndex).Cells("invamnt").Value)
                    Me.DataGridView1.Rows(e.RowIndex).Cells("discamnt").Value = 0
                    Me.DataGridView1.Rows(e.RowIndex).Cells("valueafterdisc").Value = Val(Me.DataGridView1.Rows(e.RowIndex).Cells("invamnt").Value)
                    Me.DataGridView1.Rows(e.RowIndex).Cells("whtaxpct").Value = 0
                    Me.DataGridView1.Rows(e.RowIndex).Cells("whtaxamnt").Value = 0
                    Me.DataGridView1.Rows(e.RowIndex).Cells("valueafterwhtax").Value = Val(Me.DataGridView1.Rows(e.RowIndex).Cells("invamnt").Value)
                    Me.DataGridView1.Rows(e.RowIndex).Cells("paidamnt").Value = 0

                    Dim xdiscamnt As Double = 0
                    Dim xwhtaxpct As Double = 0
                    Dim xwhtaxamnt As Double = 0

                    Me.DataGridView1.Rows(e.RowIndex).Cells("discamnt").Value = xdiscamnt
                    Me.DataGridView1.Rows(e.RowIndex).Cells("valueafterdisc").Value = Val(Me.DataGridView1.Rows(e.RowIndex).Cells("invamnt").Value) - Val(Me.DataGridView1.Rows(e.RowIndex).Cells("discamnt").Value)

                    ' The form's percentage is copied into the row only when withholding is
                    ' ticked. Otherwise the reset value of 0 stands.
                    If chkWHTax.Checked = True Then
                        xwhtaxpct = Val(Me.whtaxpct.Text)
                        Me.DataGridView1.Rows(e.RowIndex).Cells("whtaxpct").Value = xwhtaxpct
                    End If

                    If Val(Me.DataGridView1.Rows(e.RowIndex).Cells("whtaxpct").Value) <= 0 Then
                        Me.DataGridView1.Rows(e.RowIndex).Cells("whtaxamnt").Value = 0
                    Else
                        xwhtaxpct = Val(Me.DataGridView1.Rows(e.RowIndex).Cells("whtaxpct").Value)
                        ' Same rounding as in CellClick: whole units, computed from the invoice
                        ' amount.
                        xwhtaxamnt = Math.Round(xinvamnt * CommModule.Calc_Divide(xwhtaxpct, 100), 0)
                        Me.DataGridView1.Rows(e.RowIndex).Cells("whtaxamnt").Value = xwhtaxamnt
                    End If
                    Me.DataGridView1.Rows(e.RowIndex).Cells("valueafterwhtax").Value = Val(Me.DataGridView1.Rows(e.RowIndex).Cells("valueafterdisc").Value) - Val(Me.DataGridView1.Rows(e.RowIndex).Cells("whtaxamnt").Value)

                    ' Paying the full after-tax value leaves invbal at zero for every selected
                    ' row.
                    Me.DataGridView1.Rows(e.RowIndex).Cells("paidamnt").Value = Val(Me.DataGridView1.Rows(e.RowIndex).Cells("valueafterwhtax").Value)
                    Me.DataGridView1.Rows(e.RowIndex).Cells("invbal").Value = Val(Me.DataGridView1.Rows(e.RowIndex).Cells("valueafterwhtax").Value) - Val(Me.DataGridView1.Rows(e.RowIndex).Cells("paidamnt").Value)

                Else
                    ' An unselected row goes back to unpaid, with invbal equal to invamnt.
                    Me.DataGridView1.Rows(e.RowIndex).Cells("discamnt").Value = 0
                    Me.DataGridView1.Rows(e.RowIndex).Cells("valueafterdisc").Value = Val(Me.DataGridView1.Rows(e.RowIndex).Cells("invamnt").Value)
                    Me.DataGridView1.Rows(e.RowIndex).Cells("whtaxpct").Value = 0
                    Me.DataGridView1.Rows(e.RowIndex).Cells("whtaxamnt").Value = 0
                    Me.DataGridView1.Rows(e.RowIndex).Cells("valueafterwhtax").Value = Val(Me.DataGridView1.Rows(e.RowIndex).Cells("invamnt").Value)
                    Me.DataGridView1.Rows(e.RowIndex).Cells("paidamnt").Value = 0
                    Me.DataGridView1.Rows(e.RowIndex).Cells("invbal").Value = Val(Me.DataGridView1.Rows(e.RowIndex).Cells("invamnt").Value) - Val(Me.DataGridView1.Rows(e.RowIndex).Cells("paidamnt").Value)
                End If
            End If
        End With
        Call System.Windows.Forms.Application.DoEvents()
        Call RefrTotal()
    End Sub

    Private Sub DataGridView1_UserDeletedRow(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowEventArgs) Handles DataGridView1.UserDeletedRow
        ' Removing a row changes the sums, so the totals are rebuilt from the rows that remain.
        Call RefrTotal()
    End Sub

    Private Sub cmdPrnt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrnt.Click
        ' The print button passes 2 as the output kind.
        Call RefrPrnt(2)
    End Sub

    Private Sub cmdPrvw_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Preview passes 1 as the output kind.
        Call RefrPrnt(1)
    End Sub

    ''' <summary>
    ''' Checks that the saved voucher has live ledger lines apart from its cash or bank line, then
    ''' shows the HTML page in a modal window. The query only decides whether the window opens; the
    ''' page itself is built from the form by ConvertToHtml.
    ''' </summary>
    Private Sub RefrPrnt(ByVal destout As Integer)
        ' The first tab is brought forward before the report is built.
        Me.TabControl1.SelectedTab = TabPage1
        Me.Cursor = Cursors.AppStarting

        Dim MQuery As String = "select b.vochtype,b.vochno,b.vochdate,"
        MQuery = MQuery & "b.tranno,b.acctcode,c.acctdesc,b.refno,b.refdate,b.remarks,b.amount,b.drcrtype,b.drcrsign,b.dramount,b.cramount,"
        MQuery = MQuery & "a.corrcode,d.acctdesc as corrdesc,a.cheqno,a.cheqdate,a.cheqdrwn "

        MQuery = MQuery & "from (((gltran b "
        ' The left joins bring in the voucher header and the names of both the line account and
        ' the cash or bank account.
        MQuery = MQuery & "left join glmast a on a.brancode=b.brancode and a.vochtype=b.vochtype and a.vochno=b.vochno ) "
        MQuery = MQuery & "left join glaccts c on c.brancode=b.brancode and c.acctcode=b.acctcode ) "
        MQuery = MQuery & "left join glaccts d on d.brancode=a.brancode and d.acctcode=a.corrcode ) "

        MQuery = MQuery & "where (b.iscancel is null or b.iscancel<=0) and b.vochtype='" & Replace(Me.vochtype.Text, "'", "''") & "' "

        MQuery = MQuery & "and b.brancode=" & Val(Me.brancode.Text) & " and b.vochno='" & Replace(Me.vochno.Text, "'", "''") & "' "
        ' Drops the cash or bank side of the voucher. If no glmast row matches, a.corrcode is
        ' null, the comparison is not true, and that line is dropped as well.
        MQuery = MQuery & "and b.acctcode<>a.corrcode "
        MQuery = MQuery & "order by b.tranno "

        Dim mydt As DataTable = DBFunctions.getdata(DBFunctions.dsnCompType, DBFunctions.dsnCompStr, MQuery)
        ' With no matching lines, a message is shown, no report window opens, and the cursor is
        ' restored first.
        If mydt.Rows.Count <= 0 Then
            Me.Cursor = Cursors.Default
            MsgBox("Data not exist for selected criteria")
            Exit Sub
        Else
            Me.Cursor = Cursors.Default

            Dim ContentFile As String
            ContentFile = ""
            ' The page reflects the screen as it stands, including unsaved edits to the grid.
            ContentFile = Me.ConvertToHtml()
            Me.Cursor = Cursors.Default

            ' The report window receives the branch, the document type and number, and the
            ' finished HTML. It is shown modally, so this method waits until the window closes.
            Dim objMenu As New ShowHTMLRpt
            With objMenu
                .brancode.Text = Me.brancode.Text
                .doctype.Text = Me.vochtype.Text
                .docno.Text = Me.vochno.Text
                .WebBrowser1.DocumentText = ContentFile
                .ShowDialog()
            End With
        End If

    End Sub

    ''' <summary>
    ''' The voucher on screen as one HTML page: its header, a row for each selected line and the
    ''' totals.
    ''' </summary>
    Friend Function ConvertToHtml() As String
        ' Appending an empty string turns Nothing into an empty string before encoding. Every
        ' value is encoded, so a name containing < or & cannot break the markup.
        Dim enc As Func(Of Object, String) = Function(v) System.Net.WebUtility.HtmlEncode(v & "")
        Dim html As New System.Text.StringBuilder
        html.Append("<html><head><title>Vendor Payment</title></head><body><h2>Vendor Payment</h2><table>")
        ' Each label and value pair becomes one header row. Both dates use the dd/MMM/yyyy format.
        For Each fld As String() In New String()() {
                New String() {"Branch", brancode.Text}, New String() {"Voucher", vochtype.Text & " " & vochno.Text},
                New String() {"Date", Format(vochdate.Value, "dd/MMM/yyyy")}, New String() {"Vendor", vendcode.Text & " " & vendname.Text},
                New String() {"Cash/Bank A/c", corrcode.Text & " " & corrdesc.Text}, New String() {"Cheque #", cheqno.Text},
                New String() {"Cheque Date", Format(cheqdate.Value, "dd/MMM/yyyy")}, New String() {"Bank Drawn On", cheqdrwn.Text},
                New String() {"Cheque Amount", cheqamnt.Text}}
            html.Append("<tr><th align=left>" & enc(fld(0)) & "</th><td>" & enc(fld(1)) & "</td></tr>")
        Next
        html.Append("</table><br><table border=1 cellspacing=0><tr><th>Invoice No.</th><th>Invoice Amount</th><th>WH Tax</th><th>Amount Paid</th><th>Balance</th></tr>")
        For i = 0 To DataGridView1.Rows.Count - 1
            With DataGridView1.Rows(i)
                ' Only rows whose Selected value reads as 1 or more are listed. Unselected
                ' invoices are left off the page.
                If Val(.Cells("Selected").Value) >= 1 Then
                    html.Append("<tr><td>" & enc(.Cells("invno").Value) & "</td>")
                    ' Cell values are written exactly as stored in the grid, with no number
                    ' formatting.
                    For Each col As String In New String() {"invamnt", "whtaxamnt", "paidamnt", "invbal"}
                        html.Append("<td align=right>" & enc(.Cells(col).Value) & "</td>")
                    Next
                    html.Append("</tr>")
                End If
            End With
        Next i
        html.Append("<tr><th>Total</th>")
        ' Totals are taken from the form's total boxes rather than summed here, so they show
        ' whatever was last written to those boxes.
        For Each fld As TextBox In New TextBox() {invamnt, whtaxamnt, paidamnt, invbal}
            html.Append("<th align=right>" & enc(fld.Text) & "</th>")
        Next
        ' The advance and net difference come from their text boxes, and encoded text closes the
        ' page.
        html.Append("</tr></table><p>Advance: " & enc(advamnt.Text) & "<br>Net Difference: " & enc(netdiff.Text) & "</p></body></html>")
        Return html.ToString()
    End Function

    ''' <summary>
    ''' Fills the grid with the vendor's open invoices. For each refno, the vendor's ledger postings
    ''' are netted; groups with a negative net are kept, and the amount is shown as positive.
    ''' </summary>
    Private Sub ShowOutsInvc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowOutsInvc.Click
        If AddMode < 1 Then Exit Sub
        DataGridView1.Rows.Clear()
        SetupGridView()

        ' Example: an invoice credited at 5000 contributes -5000, and an earlier payment debited
        ' at 2000 contributes +2000. The net of -3000 is kept and shown as 3000; a fully paid
        ' invoice nets to 0 and is dropped.
        MQuery = "select dt.Invno,sum(coalesce(dt.Invamnt,0)) as Invamnt "
        MQuery = MQuery & "from ("
        ' Credits to the vendor in the link table are negated, so they count as amounts owed.
        MQuery = MQuery & "select a.refno as Invno,a.cramount*-1 as invamnt "
        MQuery = MQuery & "from gltranlink a where coalesce(a.iscancel,0)<=0 and a.cracctcode='" & Replace(Trim(Me.vendcode.Text), "'", "''") & "' "
        ' The voucher being edited is left out, so its own lines do not reduce the balances it is
        ' meant to settle.
        MQuery = MQuery & "and not(a.vochtype='" & Replace(Trim(Me.vochtype.Text), "'", "''") & "' and a.vochno='" & Replace(Trim(Me.vochno.Text), "'", "''") & "') "

        MQuery = MQuery & "union all "
        MQuery = MQuery & "select a.refno as Invno,a.dramount as invamnt "
        MQuery = MQuery & "from gltranlink a where coalesce(a.iscancel,0)<=0 and a.dracctcode='" & Replace(Trim(Me.vendcode.Text), "'", "''") & "' "
        MQuery = MQuery & "and not(a.vochtype='" & Replace(Trim(Me.vochtype.Text), "'", "''") & "' and a.vochno='" & Replace(Trim(Me.vochno.Text), "'", "''") & "') "

        MQuery = MQuery & "union all "
        ' drcrsign gives each gltran amount its debit or credit direction before summing.
        MQuery = MQuery & "select a.refno as Invno,(coalesce(a.amount,0)*a.drcrsign) as invamnt "
        MQuery = MQuery & "from gltran a where coalesce(a.iscancel,0)<=0 and a.acctcode='" & Replace(Trim(Me.vendcode.Text), "'", "''") & "' "
        MQuery = MQuery & "and not(a.vochtype='" & Replace(Trim(Me.vochtype.Text), "'", "''") & "' and a.vochno='" & Replace(Trim(Me.vochno.Text), "'", "''") & "') "
        MQuery = MQuery & ") dt "
        ' Only refnos with a net amount still owed survive, ordered by invoice number.
        MQuery = MQuery & "group by dt.invno having sum(coalesce(dt.invamnt,0))<0 order by 1 "
        Dim mydt As DataTable = DBFunctions.getdata(DBFunctions.dsnCompType, DBFunctions.dsnCompStr, MQuery)
        mtranno = 0
        For cnti As Integer = 0 To mydt.Rows.Count - 1
            If IsDBNull(mydt.Rows(cnti).Item("Invno")) = False Then
                Dim xinvamnt As Double = IIf(IsDBNull(mydt.Rows(cnti).Item("invamnt")) = True, 0, mydt.Rows(cnti).Item("invamnt"))
                ' The negative net is flipped, so the grid holds the owed amount as a positive
                ' number.
                xinvamnt = xinvamnt * (-1)
                mtranno = mtranno + 1

                ' New rows start unselected with nothing paid, no discount, and valueafterdisc and
                ' invbal equal to the amount owed. tranno here is only the position in this list.
                Dim row As String() = New String() {0, cnti + 1, _
                                                    IIf(IsDBNull(mydt.Rows(cnti).Item("invno")) = True, " ", mydt.Rows(cnti).Item("invno")), _
                                                    xinvamnt, 0, xinvamnt, 0, 0, xinvamnt, 0, xinvamnt}
                ' Each row is added in the same column order as in PopDataGridView.
                DataGridView1.Rows.Add(row)
            End If
        Next

        ' Totals are refreshed after the reload; since every row starts unselected, nothing counts
        ' as paid yet.
        Call RefrTotal()
    End Sub

    Private Sub Panel4_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel4.Paint

    End Sub

    ''' <summary>
    ''' Makes the withholding percentage editable only while its box is ticked.
    ''' </summary>
    Private Sub chkWHTax_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkWHTax.CheckedChanged
        If AddMode < 1 Then Exit Sub
        Me.whtaxpct.BackColor = IIf(Me.whtaxpct.ReadOnly = True, Color.WhiteSmoke, Color.White)
        If Me.chkWHTax.Checked = True Then
            Me.whtaxpct.ReadOnly = False
            Me.whtaxpct.BackColor = Color.White

        Else
            ' Unticking locks the field and writes 0 to it, which also raises whtaxpct_TextChanged
            ' when the text changes.
            Me.whtaxpct.ReadOnly = True
            Me.whtaxpct.BackColor = Color.WhiteSmoke
            Me.whtaxpct.Text = 0
        End If

        ' Totals are refreshed after either branch.
        Call RefrTotal()
    End Sub

    ''' <summary>
    ''' Every change to the percentage text refreshes the totals while the form is in add mode.
    ''' </summary>
    Private Sub whtaxpct_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles whtaxpct.TextChanged
        If AddMode < 1 Then Exit Sub
        Call RefrTotal()
    End Sub

    Private Sub DataGridView1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick

    End Sub
End Class
