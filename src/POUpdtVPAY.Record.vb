' Handles the form's vendor payment vouchers: starting, editing, cancelling and saving one
' voucher, kept as a glmast header and gltran lines in the year tables named with sYearTag.
' AddMode holds the state: 0 (vbEmpty) while browsing and 1 (vbNull) while adding or editing. Each
' command sets AddMode and then calls InitReco, which loads or clears the form, or ActiForm, which
' opens the controls for that state. ChkPostPeriod runs before a save or a cancel and reports
' through misErrors, which the caller tests afterwards. Save sends one batch, built with
' TranLineSql: a debit for each paid invoice, an optional advance debit and a credit to the cash
' or bank account.
Partial Public Class POUpdtVPAY
    Inherits System.Windows.Forms.Form

    Private Sub cmdNew_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdNew.Click
        TabControl1.SelectedTab = TabPage1
        ' Only acts from browse mode. Setting AddMode before InitReco makes InitReco skip the
        ' lookup and clear vochno, so Save gives the voucher the next number.
        If AddMode = vbEmpty Then
            AddMode = vbNull
            CurRec = vbEmpty
            InitReco()
        Else
        End If
    End Sub

    Private Sub cmdEdt_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdEdt.Click
        TabControl1.SelectedTab = TabPage1
        ' The voucher on screen is kept as it is and only unlocked. Because vochno stays filled,
        ' Save reuses the number and replaces the voucher's stored rows.
        If AddMode = vbEmpty Then AddMode = vbNull
        ActiForm()
    End Sub

    Private Sub cmdDel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdDel.Click
        TabControl1.SelectedTab = TabPage1
        Call ChkPostPeriod()
        ' misErrors was last reset by InitReco or by Save, so a count left over from a failed save
        ' also stops the cancel.
        If misErrors > 0 Then Exit Sub
        ' Cancelling is only offered in browse mode, on the voucher on screen.
        If AddMode = vbEmpty Then
            If misErrors > 0 Then Exit Sub
            Dim pContinue As Object
            pContinue = MsgBox("Are You Sure, Cancel this document ?", MsgBoxStyle.YesNo, "Question")
            If pContinue = MsgBoxResult.Yes Then
                misErrors = vbEmpty
                mErrMessage = ""
                ' Nothing is deleted here: both tables keep their rows and are only flagged
                ' iscancel=1. The header also records who cancelled it and when.
                MQuery = "Update gltran" & DLLModule.sYearTag & " set "
                MQuery = MQuery & "iscancel=1 "
                MQuery = MQuery & "Where vochtype='" & EscapeSqlText(vochtype.Text) & "' and vochno='" & EscapeSqlText(vochno.Text) & "' and brancode=" & Val(brancode.Text) & " "
                mErrMessage = DBFunctions.exec_sql(DBFunctions.dsnCompType, DBFunctions.dsnCompStr, MQuery)
                ' exec_sql returns error text, and empty means success; glmast is updated only
                ' after gltran succeeds, and the links are removed only after both succeed.
                If Not (Len(Trim(mErrMessage)) > 0) Then
                    MQuery = "Update glmast" & DLLModule.sYearTag & " set "
                    MQuery = MQuery & "iscancel=1,"
                    MQuery = MQuery & "cancuser='" & EscapeSqlText(DLLModule.sUserId) & "',"
                    MQuery = MQuery & "cancdate='" & Format(Now, "yyyy/MM/dd HH:mm") & "' "
                    MQuery = MQuery & "Where vochtype='" & EscapeSqlText(vochtype.Text) & "' and vochno='" & EscapeSqlText(vochno.Text) & "' and brancode=" & Val(brancode.Text) & " "
                    mErrMessage = DBFunctions.exec_sql(DBFunctions.dsnCompType, DBFunctions.dsnCompStr, MQuery)
                End If
                If Len(Trim(mErrMessage)) > 0 Then
                    misErrors = misErrors + 1
                    txtMessage.Text = mErrMessage
                    MsgBox("Deletion Failed ...... " & Trim(mErrMessage))
                    Exit Sub
                End If
                ' Runs only after both updates report no error text.
                ADGLLink.RemoveGLLink(brancode.Text, vochtype.Text, vochno.Text)
                MsgBox("Document Deletion/Cancelled Seccessfully!")
                ' Clearing vochno while AddMode is 0 makes InitReco find nothing and leave the
                ' form empty.
                vochno.Text = ""
                AddMode = vbEmpty
                CurRec = vbEmpty
                InitReco()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Stores the voucher on screen: glmast's header and gltran's lines, under the number it has or
    ''' else the next one of its branch and type; an edit replaces the voucher's old rows.
    ''' </summary>
    Private Sub cmdSav_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSav.Click
        TabControl1.SelectedTab = TabPage1
        ' In browse mode Save does nothing.
        If AddMode < 1 Then Exit Sub
        misErrors = vbEmpty
        Call ChkPostPeriod()
        If misErrors > 0 Then Exit Sub
        ' The vendor is debited and corrcode is credited, so both codes are needed before any SQL
        ' is built.
        If Len(Trim(vendcode.Text)) = 0 Then
            MsgBox("Vendor Id cannot be blank", MsgBoxStyle.OkOnly, "WARNING")
            misErrors = misErrors + 1
            Exit Sub
        End If
        If Len(Trim(corrcode.Text)) = 0 Then
            MsgBox("Collection A/c (Cash/Bank) cannot be blank", MsgBoxStyle.OkOnly, "WARNING")
            misErrors = misErrors + 1
            Exit Sub
        End If
        Dim mvochno As String = Trim(vochno.Text)
        If Len(mvochno) = 0 Then
            ' Zero-padded, so that text order (cmdPrev, cmdNext) is number order.
            mvochno = Format(Val(DBFunctions.getitem(DBFunctions.dsnCompType, DBFunctions.dsnCompStr, _
                "select max(vochno) from glmast" & DLLModule.sYearTag & " where brancode=@brancode and vochtype=@vochtype", _
                New MySqlParameter("@brancode", Val(brancode.Text)), New MySqlParameter("@vochtype", vochtype.Text))) + 1, "00000000")
        End If
        ' The header values are shared by every statement in the batch. TranLineSql adds each
        ' line's own values to this list.
        Dim pars As New List(Of MySqlParameter) From {
            New MySqlParameter("@brancode", Val(brancode.Text)), New MySqlParameter("@vochtype", vochtype.Text),
            New MySqlParameter("@vochno", mvochno), New MySqlParameter("@vochdate", vochdate.Value.Date),
            New MySqlParameter("@vendcode", Trim(vendcode.Text)), New MySqlParameter("@corrcode", Trim(corrcode.Text)),
            New MySqlParameter("@cheqno", cheqno.Text), New MySqlParameter("@cheqdate", cheqdate.Value.Date),
            New MySqlParameter("@cheqdrwn", cheqdrwn.Text), New MySqlParameter("@cheqamnt", Val(cheqamnt.Text)),
            New MySqlParameter("@whtaxpct", Val(whtaxpct.Text)), New MySqlParameter("@advamnt", Val(advamnt.Text))}
        Dim mkey As String = " where brancode=@brancode and vochtype=@vochtype and vochno=@vochno;"
        ' Both deletes come first. When editing, this removes the old header and lines under the
        ' same key before they are reinserted. For a new number they match nothing.
        MQuery = "delete from gltran" & DLLModule.sYearTag & mkey & "delete from glmast" & DLLModule.sYearTag & mkey
        MQuery = MQuery & "insert into glmast" & DLLModule.sYearTag & " (brancode,vochtype,vochno,vochdate,vendcode,corrcode,cheqno,cheqdate,cheqdrwn,cheqamnt,whtaxpct,advamnt,iscancel) "
        MQuery = MQuery & "values (@brancode,@vochtype,@vochno,@vochdate,@vendcode,@corrcode,@cheqno,@cheqdate,@cheqdrwn,@cheqamnt,@whtaxpct,@advamnt,0);"
        Dim ntranno As Integer = 0
        For i = 0 To DataGridView1.Rows.Count - 1
            With DataGridView1.Rows(i)
                ' A grid row becomes a line only if it is ticked and has a paid or withholding
                ' amount. The debit is paid + withholding + discount, so paid 900, tax 100 and
                ' discount 0 debit the vendor 1000 against that invoice.
                If Val(.Cells("Selected").Value) >= 1 And (Val(.Cells("paidamnt").Value) <> 0 Or Val(.Cells("whtaxamnt").Value) <> 0) Then
                    ntranno = ntranno + 1
                    MQuery = MQuery & TranLineSql(pars, ntranno, "INVOICEPAYMENT", vendcode.Text, .Cells("invno").Value, 1, _
                        Val(.Cells("paidamnt").Value) + Val(.Cells("whtaxamnt").Value) + Val(.Cells("discamnt").Value), DataGridView1.Rows(i))
                End If
            End With
        Next i
        If chkAdvance.Checked Then
            ntranno = ntranno + 1
            ' The advance is debited to the vendor under the voucher's own number as refno.
            MQuery = MQuery & TranLineSql(pars, ntranno, "ADVANCE", vendcode.Text, mvochno, 1, Val(advamnt.Text), Nothing)
        End If
        ' The payment credit is always the last line, numbered one past the invoice and advance
        ' lines, and carries the cheque amount.
        MQuery = MQuery & TranLineSql(pars, ntranno + 1, "PAYMENT", corrcode.Text, mvochno, -1, Val(cheqamnt.Text), Nothing)
        ' exec_sql returns error text, and empty text means success. On failure the form stays in
        ' edit mode with its entries kept.
        mErrMessage = DBFunctions.exec_sql(DBFunctions.dsnCompType, DBFunctions.dsnCompStr, MQuery, pars.ToArray())
        If Len(Trim(mErrMessage)) > 0 Then
            misErrors = misErrors + 1
            txtMessage.Text = mErrMessage
            MsgBox("Saving Failed ...... " & Trim(mErrMessage))
            Exit Sub
        End If
        ' Keeping the number lets InitReco reload the saved voucher in browse mode.
        vochno.Text = mvochno
        AddMode = vbEmpty
        CurRec = vbEmpty
        InitReco()
    End Sub

    ''' <summary>
    ''' The insert of one gltran line of the voucher being saved, its values added to pars under names
    ''' that end in its tranno. invoice is the grid row an invoice line takes its figures from, and
    ''' Nothing for the other lines, whose figures are 0.
    ''' </summary>
    Private Function TranLineSql(ByVal pars As List(Of MySqlParameter), ByVal tranno As Integer, ByVal trantype As String, ByVal acctcode As String, _
            ByVal refno As String, ByVal drcrsign As Integer, ByVal amount As Double, ByVal invoice As DataGridViewRow) As String
        Dim cols As New List(Of String) From {"tranno", "trantype", "acctcode", "refno", "invno", "drcrtype", "drcrsign", "amount", "dramount", "cramount"}
        ' invno is filled only for invoice lines. drcrsign 1 puts the amount in dramount as "DR";
        ' any other sign puts it in cramount as "CR". For example, -1 with 500 gives CR, dramount
        ' 0 and cramount 500.
        Dim values As New List(Of Object) From {tranno, trantype, Trim(acctcode), refno, If(invoice Is Nothing, Nothing, refno), _
            If(drcrsign = 1, "DR", "CR"), drcrsign, amount, If(drcrsign = 1, amount, 0), If(drcrsign = 1, 0, amount)}
        ' These invoice figures are read from the grid cells of the same name. Lines with no grid
        ' row store 0 for each of them.
        For Each col As String In New String() {"invamnt", "discamnt", "valueafterdisc", "whtaxpct", "whtaxamnt", "valueafterwhtax", "paidamnt", "invbal"}
            cols.Add(col)
            values.Add(If(invoice Is Nothing, 0, Val(invoice.Cells(col).Value)))
        Next
        For j = 0 To cols.Count - 1
            ' The tranno suffix keeps the names of different lines apart within the one batch,
            ' e.g. @amount2 and @amount3.
            pars.Add(New MySqlParameter("@" & cols(j) & tranno, values(j)))
        Next
        ' Join puts tranno & ",@" between the names, and the last name gets its suffix added
        ' after, so tranno 2 gives "@tranno2,@trantype2,…,@invbal2".
        Return "insert into gltran" & DLLModule.sYearTag & " (brancode,vochtype,vochno,vochdate,iscancel," & Join(cols.ToArray(), ",") & ") " & _
            "values (@brancode,@vochtype,@vochno,@vochdate,0,@" & Join(cols.ToArray(), tranno & ",@") & tranno & ");"
    End Function

    ''' <summary>
    ''' Warns, and counts an error in misErrors, when the voucher date falls in the posted period.
    ''' </summary>
    Private Sub ChkPostPeriod()
        Dim mvochdate As String
        ' yyyyMMdd text sorts in date order, so the text comparison below follows date order when
        ' postdate is held in the same form.
        mvochdate = Format(vochdate.Value, "yyyyMMdd")
        Dim mpostdate As String
        mpostdate = ""
        mpostdate = DBFunctions.getitem(DBFunctions.dsnCompType, DBFunctions.dsnCompStr, "select max(postdate) as postdate from adposting ")
        If IsDBNull(mpostdate) Then
        Else
            ' With no posting recorded, every date is allowed.
            If Len(Trim(mpostdate)) > 0 Then
                If mvochdate <= Trim(mpostdate) Then
                    MsgBox("Cannot enter transactions in Posted Period", MsgBoxStyle.OkOnly, "WARNING")
                    misErrors = misErrors + 1
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Puts the form in the state AddMode asks for. Add mode clears it for a new voucher, with the
    ''' dates set to today and vochno left for Save to number. Browse mode shows the voucher
    ''' brancode/vochtype/vochno, or leaves the form cleared when there is no such voucher.
    ''' </summary>
    Public Sub InitReco()
        misErrors = vbEmpty
        ' Cleared first, so that a failed lookup or a new voucher shows no values left from the
        ' previous voucher.
        For Each fld As TextBox In New TextBox() {vendcode, vendname, corrcode, corrdesc, cheqno, cheqdrwn, cheqamnt, whtaxpct, advamnt, _
                invamnt, discamnt, valueafterdisc, whtaxamnt, valueafterwhtax, paidamnt, invbal, diffcheqcoll, netdiff}
            fld.Text = ""
        Next
        chkWHTax.Checked = False
        chkAdvance.Checked = False
        isCancel.Visible = False
        vochdate.Value = Today
        cheqdate.Value = Today
        Dim mydt As DataTable = Nothing
        ' A stored voucher is looked up only in browse mode with a number given. In add mode the
        ' form always ends up cleared.
        If AddMode < 1 And Len(Trim(vochno.Text)) > 0 Then
            MQuery = "select a.*,v.acctdesc as vendname,c.acctdesc as corrdesc from glmast" & sYearTag & " a "
            ' Vendor and account names come from glaccts of the same branch. The left joins still
            ' return the voucher when a code has no account row.
            MQuery = MQuery & "left join glaccts" & sYearTag & " v on v.brancode=a.brancode and v.acctcode=a.vendcode "
            MQuery = MQuery & "left join glaccts" & sYearTag & " c on c.brancode=a.brancode and c.acctcode=a.corrcode "
            MQuery = MQuery & "where a.brancode=@brancode and a.vochtype=@vochtype and a.vochno=@vochno"
            mydt = getdata(dsnCompType, dsnCompStr, MQuery, New MySqlParameter("@brancode", Val(brancode.Text)), _
                New MySqlParameter("@vochtype", vochtype.Text), New MySqlParameter("@vochno", vochno.Text))
        End If
        If mydt Is Nothing OrElse mydt.Rows.Count < 1 Then
            vochno.Text = ""
            DataGridView1.Rows.Clear()
            SetupGridView()
        Else
            With mydt.Rows(0)
                vendcode.Text = .Item("vendcode").ToString()
                vendname.Text = .Item("vendname").ToString()
                corrcode.Text = .Item("corrcode").ToString()
                corrdesc.Text = .Item("corrdesc").ToString()
                ' A null date keeps the value of Today set above.
                If Not IsDBNull(.Item("vochdate")) Then vochdate.Value = .Item("vochdate")
                cheqno.Text = .Item("cheqno").ToString()
                If Not IsDBNull(.Item("cheqdate")) Then cheqdate.Value = .Item("cheqdate")
                cheqdrwn.Text = .Item("cheqdrwn").ToString()
                cheqamnt.Text = .Item("cheqamnt").ToString()
                whtaxpct.Text = .Item("whtaxpct").ToString()
                ' The tick boxes are derived from the stored amounts, so a saved percentage or
                ' advance of 0 shows the box unticked.
                chkWHTax.Checked = Val(whtaxpct.Text) > 0
                advamnt.Text = .Item("advamnt").ToString()
                chkAdvance.Checked = Val(advamnt.Text) > 0
                isCancel.Visible = Val(.Item("iscancel").ToString()) > 0
            End With
            PopDataGridView()
        End If
        RefrTotal()
        ActiForm()
    End Sub

    ''' <summary>
    ''' Add/edit mode (AddMode >= 1) opens the entry fields and the commands that finish an entry;
    ''' browse mode opens the commands that pick, print or cancel a voucher. The withholding tax
    ''' percentage and the advance open only while their box is ticked.
    ''' </summary>
    Private Sub ActiForm()
        ' AddMode is 0 or 1 here, so editing is true only for 1.
        Dim editing As Boolean = AddMode >= 1
        For Each fld As TextBox In New TextBox() {vendcode, corrcode, cheqno, cheqdrwn, cheqamnt, discamnt}
            fld.ReadOnly = Not editing
        Next
        ' Needs both edit mode and the ticked box. Ticking the box therefore only unlocks the
        ' field once ActiForm runs again.
        whtaxpct.ReadOnly = Not (editing And chkWHTax.Checked)
        whtaxpct.BackColor = IIf(whtaxpct.ReadOnly, Color.WhiteSmoke, Color.White)
        advamnt.ReadOnly = Not (editing And chkAdvance.Checked)
        advamnt.BackColor = IIf(advamnt.ReadOnly, Color.WhiteSmoke, Color.White)
        For Each ctl As Control In New Control() {vochdate, cheqdate, chkWHTax, chkAdvance, h_vendcode, h_corrcode, ShowOutsInvc, DistAmount}
            ctl.Enabled = editing
        Next
        DataGridView1.ReadOnly = Not editing
        cmdSav.Enabled = editing
        cmdRev.Enabled = editing
        ' The browse commands are the opposite of Save and Rev, so a pending entry must be saved
        ' or reverted before moving to another voucher.
        For Each cmd As ToolStripItem In New ToolStripItem() {cmdNew, cmdEdt, cmdDel, cmdFind, cmdPrnt, cmdPrev, cmdNext, cmdSwBranch}
            cmd.Enabled = Not editing
        Next
    End Sub

    Private Shared Function EscapeSqlText(ByVal value As String) As String
        ' Doubles backslashes and single quotes, for values put inside quotes in the cancel
        ' statements.
        Return Replace(Replace(value, "\", "\\"), "'", "''")
    End Function
End Class
