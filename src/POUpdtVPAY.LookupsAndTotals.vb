' Provides voucher navigation, account lookups and the payment allocation grid for this form,
' working on form-level state such as AddMode, CurRec, MQuery and the year suffix sYearTag that
' picks which glmast and glaccts tables are read. The navigation handlers put a voucher number in
' vochno, clear AddMode and call InitReco to load it. The lookup and total handlers act only while
' AddMode is 1 or more, so they stay idle while a saved voucher is being viewed. RefrTotal
' rebuilds the header totals from the selected grid rows, DistAmount spreads the cheque amount
' over the rows in grid order, and SetupGridView defines the column names that both of those index
' cells by.
Imports BrwLib
Imports GrpLib
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports RptDocumentClass
Imports DBCoonModule
Imports DataCombo
Imports System.Drawing.Printing
Imports System.Math
Partial Public Class POUpdtVPAY
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reverting clears CurRec and AddMode to VariantType.Empty, which is numerically 0, so the
    ''' AddMode &lt; 1 guards below switch off editing before InitReco reloads the record.
    ''' </summary>
    Private Sub cmdrev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRev.Click
        CurRec = VariantType.Empty
        AddMode = VariantType.Empty
        Call InitReco()
    End Sub
    Private Sub cmdFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFind.Click
        TabControl1.SelectedTab = TabPage1
        Dim hstring As String = ""
        ' HelpShow returns the picked voucher number, or an empty string when nothing was chosen,
        ' and in that case the current record stays on screen.
        hstring = HelpShow("vochno", Me.Name, vochtype.Text, "vochno", "")
        If Len(Trim(hstring)) <> 0 Then
            vochno.Text = hstring
            AddMode = VariantType.Empty
            Call InitReco()
        End If
    End Sub

    Private Sub cmdPrev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrev.Click
        TabControl1.SelectedTab = TabPage1
        Dim hstring As String = ""
        Dim mydt As DataTable
        ' The previous voucher is the largest vochno below the current one for the same voucher
        ' type and branch. The comparison is on text, so "100" sorts before "99". Single quotes
        ' are doubled so that typed text cannot end the SQL literal, and Val turns a non-numeric
        ' branch code into 0.
        MQuery = "select max(vochno) as vochno From glmast" & sYearTag & " Where vochtype='" & Replace(vochtype.Text, "'", "''") & "' and vochno<'" & Replace(vochno.Text, "'", "''") & "' and brancode=" & Val(brancode.Text) & " "
        mydt = getdata(dsnCompType, dsnCompStr, MQuery)
        ' An aggregate query like this one returns a row even when nothing matches, with a null
        ' vochno, so reaching the first voucher is handled by the IsDBNull test on the next line
        ' rather than by this row count check.
        If Not mydt.Rows.Count > 0 Then Exit Sub
        hstring = IIf(IsDBNull(mydt.Rows(0).Item("vochno")), "", mydt.Rows(0).Item("vochno"))
        If Len(Trim(hstring)) <> 0 Then
            vochno.Text = hstring
            AddMode = VariantType.Empty
            Call InitReco()

        End If
    End Sub

    Private Sub cmdNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNext.Click
        TabControl1.SelectedTab = TabPage1
        Dim hstring As String = ""
        Dim mydt As DataTable

        ' Mirror of the previous-voucher query: the smallest vochno above the current one within
        ' the same type and branch, compared as text.
        MQuery = "select min(vochno) as vochno From glmast" & sYearTag & " Where vochtype='" & Replace(vochtype.Text, "'", "''") & "' and vochno>'" & Replace(vochno.Text, "'", "''") & "' and brancode=" & Val(brancode.Text) & " "
        mydt = getdata(dsnCompType, dsnCompStr, MQuery)
        If Not mydt.Rows.Count > 0 Then Exit Sub
        hstring = IIf(IsDBNull(mydt.Rows(0).Item("vochno")), "", mydt.Rows(0).Item("vochno"))
        If Len(Trim(hstring)) <> 0 Then
            vochno.Text = hstring
            AddMode = VariantType.Empty
            Call InitReco()
        End If
    End Sub


    Private Sub h_corrcode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles h_corrcode.Click
        If AddMode < 1 Then Exit Sub
        ' An empty result means the lookup was closed without a choice, so the code stays.
        Dim hstring As String = HelpShow("bankcode", Me.Name, corrcode.Text, "acctcode", "")
        If Len(Trim(hstring)) > 0 Then corrcode.Text = hstring
        corrcode.Focus()
    End Sub


    ''' <summary>
    ''' F2 opens the same bank account lookup as the button beside the field, and it is likewise
    ''' ignored unless the form is in add or edit mode.
    ''' </summary>
    Private Sub corrcode_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles corrcode.KeyDown
        If AddMode < 1 Then Exit Sub
        If e.KeyCode = Keys.F2 Then
            Dim hstring As String = HelpShow("bankcode", Me.Name, corrcode.Text, "acctcode", "")
            If Len(Trim(hstring)) > 0 Then corrcode.Text = hstring
            corrcode.Focus()
        End If
    End Sub

    Private Sub corrcode_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles corrcode.LostFocus
        Dim mydt As DataTable
        If AddMode < 1 Then Exit Sub
        ' The description is cleared first so that a code that fails the check never keeps the
        ' name of the account entered before it. An empty code is accepted without a message.
        corrdesc.Text = ""
        If Len(Trim(corrcode.Text)) = 0 Then Exit Sub
        MQuery = "Select * from glaccts" & sYearTag & " where brancode=" & Val(brancode.Text) & " and acctcode='" & Replace(corrcode.Text, "'", "''") & "' "
        mydt = getdata(dsnCompType, dsnCompStr, MQuery)
        ' No matching account in this year's table for this branch shows the error message and
        ' puts the focus back in the field. A match whose acctdesc is null is accepted with a
        ' blank description.
        If mydt.Rows.Count < 1 Then GoTo errExit
        If IsDBNull(mydt.Rows(0).Item("acctdesc")) Then Exit Sub
        corrdesc.Text = mydt.Rows(0).Item("acctdesc")
        Exit Sub
errExit:
        MsgBox("Invalid Code, Please re-enter correct one!")
        corrcode.Focus()
    End Sub

    Private Sub h_vendcode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles h_vendcode.Click
        If AddMode < 1 Then Exit Sub
        Dim hstring As String = HelpShow("vendcode", Me.Name, vendcode.Text, "acctcode", "")
        If Len(Trim(hstring)) > 0 Then vendcode.Text = hstring
        vendcode.Focus()
    End Sub


    Private Sub vendcode_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles vendcode.KeyDown
        If AddMode < 1 Then Exit Sub

        If e.KeyCode = Keys.F2 Then
            Dim hstring As String = HelpShow("vendcode", Me.Name, vendcode.Text, "acctcode", "")
            If Len(Trim(hstring)) > 0 Then vendcode.Text = hstring
            vendcode.Focus()
        End If
    End Sub

    Private Sub vendcode_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles vendcode.LostFocus

        Dim mydt As DataTable
        If AddMode < 1 Then Exit Sub


        ' Same validation as the bank code. The vendor name is blanked first and filled only on a
        ' match, and a null acctdesc becomes an empty name instead of raising an error.
        vendname.Text = ""
        If Len(Trim(vendcode.Text)) = 0 Then Exit Sub
        MQuery = "Select * from glaccts" & sYearTag & " where brancode=" & Val(brancode.Text) & " and acctcode='" & Replace(vendcode.Text, "'", "''") & "' "
        mydt = getdata(dsnCompType, dsnCompStr, MQuery)
        If mydt.Rows.Count < 1 Then
            If Len(Trim(vendcode.Text)) <> 0 And AddMode >= 1 Then
                MsgBox("Invalid Code, Please re-enter correct one!")
                vendcode.Focus()
            End If

        Else
            vendname.Text = IIf(IsDBNull(mydt.Rows(0).Item("acctdesc")), "", mydt.Rows(0).Item("acctdesc"))
        End If
    End Sub

    Private Sub cmdext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExt.Click
        Me.Close()
    End Sub
    Private Sub ExitToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem2.Click
        Me.Close()
    End Sub
    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Switching branch is refused while a record is being added or edited (AddMode &gt; 0),
    ''' because the loaded voucher belongs to the current branch. A chosen branch reloads the form
    ''' through InitReco.
    ''' </summary>
    Private Sub cmdSwBranch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSwBranch.Click
        If AddMode > 0 Then Exit Sub
        Dim Hstring As String = ""

        Hstring = HelpShow("brancode", Me.Name, brancode.Text, "brancode", "")
        If Len(Trim(Hstring)) > 0 Then
            brancode.Text = Hstring
            Call InitReco()
        End If
    End Sub

    Private Sub vendcode_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles vendcode.TextChanged

    End Sub
    ''' <summary>
    ''' The totals are recomputed on every keystroke in the cheque amount while editing, so
    ''' diffcheqcoll and netdiff follow the typed value.
    ''' </summary>
    Private Sub cheqamnt_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cheqamnt.TextChanged

        If AddMode < 1 Then Exit Sub
        Call RefrTotal()
    End Sub
    Private Sub RefrTotal()
        ' Under Resume Next, a statement that raises an error is skipped and the loop goes on, so
        ' a cell holding bad text leaves that one value out of the totals without stopping the
        ' recalculation.
        On Error Resume Next
        invamnt.Text = 0
        paidamnt.Text = 0
        whtaxamnt.Text = 0
        ' Only rows whose Selected value is 1 or more count toward the totals. Null cells are
        ' skipped, and thousands separators are removed before adding, so "1,250.00" is passed to
        ' Calc_Add as "1250.00".
        For i = 0 To DataGridView1.Rows.Count - 1
            If IsDBNull(DataGridView1.Rows(i).Cells("Selected").Value) Then Continue For
            If Val(DataGridView1.Rows(i).Cells("Selected").Value) >= 1 Then
                If IsDBNull(DataGridView1.Rows(i).Cells("invamnt").Value) Then
                Else
                    invamnt.Text = Calc_Add(invamnt.Text, Replace(DataGridView1.Rows(i).Cells("invamnt").Value, ",", ""))
                End If
                If IsDBNull(DataGridView1.Rows(i).Cells("whtaxamnt").Value) Then
                Else
                    whtaxamnt.Text = Calc_Add(whtaxamnt.Text, Replace(DataGridView1.Rows(i).Cells("whtaxamnt").Value, ",", ""))
                End If
                If IsDBNull(DataGridView1.Rows(i).Cells("paidamnt").Value) Then
                Else
                    paidamnt.Text = Calc_Add(paidamnt.Text, Replace(DataGridView1.Rows(i).Cells("paidamnt").Value, ",", ""))
                End If

            End If
        Next i
        ' Example: selected invoices 1000 with 50 withholding tax gives 950 after tax when
        ' chkWHTax is ticked. With 900 paid, invbal is 50. A cheque of 1000 gives diffcheqcoll
        ' 100, and a ticked advance of 30 leaves netdiff at 70.
        If chkWHTax.Checked Then
            valueafterwhtax.Text = Val(invamnt.Text) - Val(whtaxamnt.Text)
        Else
            valueafterwhtax.Text = Val(invamnt.Text)
        End If

        invbal.Text = Val(valueafterwhtax.Text) - Val(paidamnt.Text)
        diffcheqcoll.Text = Val(cheqamnt.Text) - Val(paidamnt.Text)

        netdiff.Text = Val(diffcheqcoll.Text)
        If chkAdvance.Checked = True Then
            netdiff.Text = Val(netdiff.Text) - Val(advamnt.Text)
        End If

        ' Turns normal error handling back on so that Resume Next does not reach past this method.
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Allocates the cheque amount to the grid rows from top to bottom. Each row's withholding tax
    ''' and after-tax value are worked out first, then as much of the remaining cheque as the row
    ''' can take is paid into it.
    ''' </summary>
    Private Sub DistAmount_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DistAmount.Click
        If AddMode < 1 Then Exit Sub
        Call RefrTotal()

        Dim nRemaining As Double = 0
        ' The cheque amount is read before any row is reset, and it is the only input to the
        ' allocation. Payments typed into the grid earlier are thrown away by the reset below.
        nRemaining = Val(cheqamnt.Text)
        For i = 0 To DataGridView1.Rows.Count - 1
            DataGridView1.Rows(i).Cells("selected").Value = 0
            DataGridView1.Rows(i).Cells("whtaxamnt").Value = 0
            DataGridView1.Rows(i).Cells("paidamnt").Value = 0
        Next i

        ' After the reset no row is selected, so this call brings the header totals to zero before
        ' the rows are filled again.
        Call RefrTotal()
        Dim nValueAfterWHTax As Double
        For i = 0 To DataGridView1.Rows.Count - 1
            DataGridView1.Rows(i).Cells("whtaxamnt").Value = 0
            ' Withholding tax is invamnt times the header percentage divided by 100, rounded to 2
            ' decimals, and it applies only when chkWHTax is ticked and the percentage is above 0.
            ' Example: invoice 1200 at 5% gives 60.00, leaving 1140 after tax.
            If chkWHTax.Checked = True And Val(whtaxpct.Text) > 0 Then
                DataGridView1.Rows(i).Cells("whtaxamnt").Value = _
                Math.Round(Val(DataGridView1.Rows(i).Cells("invamnt").Value) * _
                Calc_Divide(Val(whtaxpct.Text), 100), 2)
            End If
            DataGridView1.Rows(i).Cells("valueafterwhtax").Value =
                Val(DataGridView1.Rows(i).Cells("invamnt").Value) _
            - Val(DataGridView1.Rows(i).Cells("whtaxamnt").Value)
            DataGridView1.Rows(i).Cells("paidamnt").Value = 0
            nValueAfterWHTax = 0
            If IsDBNull(DataGridView1.Rows(i).Cells("valueafterwhtax").Value) Then
                DataGridView1.Rows(i).Cells("valueafterwhtax").Value = 0
            Else
                nValueAfterWHTax = Val(DataGridView1.Rows(i).Cells("valueafterwhtax").Value)
            End If

            ' A row whose after-tax value covers what is left takes all of the remainder, which
            ' then drops to 0, so every later row lands here too and is marked selected with 0
            ' paid. Example: a cheque of 1500 against rows of 1140 and 800 pays 1140 and then 360,
            ' leaving 440 on the second row.
            If nValueAfterWHTax >= nRemaining Then
                DataGridView1.Rows(i).Cells("selected").Value = 1
                DataGridView1.Rows(i).Cells("paidamnt").Value = nRemaining
                nRemaining = 0
            Else
                ' A row worth less than what is left is paid in full and its value is taken off
                ' the remainder. Every row is marked selected, whichever branch it takes.
                DataGridView1.Rows(i).Cells("selected").Value = 1
                DataGridView1.Rows(i).Cells("paidamnt").Value = Val(DataGridView1.Rows(i).Cells("valueafterwhtax").Value)
                nRemaining = nRemaining - Val(DataGridView1.Rows(i).Cells("valueafterwhtax").Value)
            End If
            DataGridView1.Rows(i).Cells("invbal").Value = Val(DataGridView1.Rows(i).Cells("valueafterwhtax").Value) - Val(DataGridView1.Rows(i).Cells("paidamnt").Value)
        Next i
        ' Rebuilds the header totals from the new per-row payments and withholding amounts.
        Call RefrTotal()

    End Sub

    ''' <summary>
    ''' Changing the advance amount only affects netdiff, which RefrTotal recalculates while
    ''' editing.
    ''' </summary>
    Private Sub advamnt_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles advamnt.TextChanged

        If AddMode < 1 Then Exit Sub
        Call RefrTotal()
    End Sub

    Private Sub chkAdvance_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAdvance.CheckedChanged
        If AddMode < 1 Then Exit Sub
        advamnt.BackColor = IIf(advamnt.ReadOnly = True, Color.WhiteSmoke, Color.White)
        ' Ticking makes the advance editable. Unticking locks it and sets it to 0, which also
        ' fires advamnt_TextChanged, so netdiff stops subtracting the advance.
        If chkAdvance.Checked Then
            advamnt.ReadOnly = False
            advamnt.BackColor = Color.White
        Else
            advamnt.ReadOnly = True
            advamnt.BackColor = Color.WhiteSmoke
            advamnt.Text = 0
        End If
        Call RefrTotal()
    End Sub

    ''' <summary>
    ''' Builds the grid columns in code. Each Name is the key that RefrTotal and DistAmount use to
    ''' read cells. The grid looks columns up by name without regard to case, so "selected" and
    ''' "Selected" are the same column. DataPropertyName binds each column to the source field with
    ''' the same name.
    ''' </summary>
    Private Sub SetupGridView()
        Dim selected As New DataGridViewCheckBoxColumn()
        Dim tranno, invno As DataGridViewTextBoxColumn
        Dim whtaxpct, whtaxamnt, invamnt, valueafterwhtax, discamnt, ValueafterDisc, paidamnt, invbal As DataGridViewNumericTextBoxColumn
        With selected
            .HeaderText = "Selected"
            .Name = "Selected"
            .DataPropertyName = "Selected"
            .Width = 80
            .ReadOnly = False
            ' The check box column holds a Double rather than a Boolean, so the totals can test it
            ' with Val(...) >= 1 and DistAmount can set it to 0 or 1.
            .ValueType = GetType(System.Double)
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.BackColor = Color.White
        End With
        tranno = New DataGridViewTextBoxColumn
        With tranno
            .HeaderText = "#."
            .Name = "tranno"
            .DataPropertyName = "tranno"
            .Width = 35
            .ValueType = GetType(System.Double)
            .ReadOnly = True
            .Frozen = False
            .Resizable = DataGridViewTriState.[True]
            .SortMode = DataGridViewColumnSortMode.NotSortable
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            ' Read-only columns get a WhiteSmoke background and editable ones get White, so the
            ' user can see which amounts can be typed over.
            .DefaultCellStyle.BackColor = Color.WhiteSmoke
        End With
        invno = New DataGridViewTextBoxColumn
        With invno
            .HeaderText = "InvoiceNo."
            .Name = "invno"
            .DataPropertyName = "invno"
            .Width = 90
            .ReadOnly = True
            .Frozen = False
            .Resizable = DataGridViewTriState.[True]
            .ValueType = GetType(System.String)
            .MaxInputLength = 50
            .DefaultCellStyle.BackColor = Color.WhiteSmoke
        End With
        invamnt = New DataGridViewNumericTextBoxColumn
        With invamnt
            ' The header says balance, but this is the invamnt field that withholding tax,
            ' allocation and totals are all worked from.
            .HeaderText = "Invoice Balance"
            .Name = "invamnt"
            .DataPropertyName = "invamnt"
            .AllowDecimal = True
            .AllowMinus = True
            .Width = 80
            .ReadOnly = True
            .Frozen = False
            .Resizable = DataGridViewTriState.[True]
            .ValueType = GetType(System.Double)
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .MaxInputLength = 15
            .DefaultCellStyle.BackColor = Color.WhiteSmoke
        End With
        discamnt = New DataGridViewNumericTextBoxColumn
        With discamnt
            .HeaderText = "Discount"
            .Name = "discamnt"
            .DataPropertyName = "discamnt"
            .AllowDecimal = True
            .AllowMinus = True
            .Width = 80
            .ReadOnly = False
            .Frozen = False
            .Resizable = DataGridViewTriState.[True]
            .ValueType = GetType(System.Double)
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .MaxInputLength = 15
            .DefaultCellStyle.BackColor = Color.White
        End With
        ValueafterDisc = New DataGridViewNumericTextBoxColumn
        With ValueafterDisc
            .HeaderText = "Value AfterDisc"
            .Name = "ValueafterDisc"
            .DataPropertyName = "ValueafterDisc"
            .AllowDecimal = True
            .AllowMinus = True
            .Width = 80
            .ReadOnly = True
            .Frozen = False
            .Resizable = DataGridViewTriState.[True]
            .ValueType = GetType(System.Double)
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .MaxInputLength = 15
            .DefaultCellStyle.BackColor = Color.WhiteSmoke
        End With

        whtaxpct = New DataGridViewNumericTextBoxColumn
        With whtaxpct
            .HeaderText = "WH_Tax%"
            .Name = "whtaxpct"
            .DataPropertyName = "whtaxpct"
            .AllowDecimal = True
            .AllowMinus = True
            .Width = 55
            .ReadOnly = False
            .Frozen = False
            .Resizable = DataGridViewTriState.[True]
            .ValueType = GetType(System.Double)
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .MaxInputLength = 15
            .DefaultCellStyle.BackColor = Color.White
        End With
        ' Withholding amounts can be edited here, but DistAmount overwrites every row's value from
        ' the header percentage when it runs.
        whtaxamnt = New DataGridViewNumericTextBoxColumn
        With whtaxamnt
            .HeaderText = "WH_Tax_Amount"
            .Name = "whtaxamnt"
            .DataPropertyName = "whtaxamnt"
            .AllowDecimal = True
            .AllowMinus = True
            .Width = 70
            .ReadOnly = False
            .Frozen = False
            .Resizable = DataGridViewTriState.[True]
            .ValueType = GetType(System.Double)
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .MaxInputLength = 15
            .DefaultCellStyle.BackColor = Color.White
        End With
        valueafterwhtax = New DataGridViewNumericTextBoxColumn
        With valueafterwhtax
            .HeaderText = "Bal-After-Tax"
            .Name = "valueafterwhtax"
            .DataPropertyName = "valueafterwhtax"
            .AllowDecimal = True
            .AllowMinus = True
            .Width = 80
            .ReadOnly = True
            .Frozen = False
            .Resizable = DataGridViewTriState.[True]
            .ValueType = GetType(System.Double)
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .MaxInputLength = 15
            .DefaultCellStyle.BackColor = Color.WhiteSmoke
        End With
        ' Payments can be entered by hand. RefrTotal sums them only for selected rows.
        paidamnt = New DataGridViewNumericTextBoxColumn
        With paidamnt
            .HeaderText = "Payments"
            .Name = "paidamnt"
            .DataPropertyName = "paidamnt"
            .AllowDecimal = True
            .AllowMinus = True
            .Width = 80
            .ReadOnly = False
            .Frozen = False
            .Resizable = DataGridViewTriState.[True]
            .ValueType = GetType(System.Double)
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .MaxInputLength = 15
            .DefaultCellStyle.BackColor = Color.White
        End With
        invbal = New DataGridViewNumericTextBoxColumn
        With invbal
            .HeaderText = "Net Balance"
            .Name = "invbal"
            .DataPropertyName = "invbal"
            .AllowDecimal = True
            .AllowMinus = True
            .Width = 80
            .ReadOnly = True
            .Frozen = False
            .Resizable = DataGridViewTriState.[True]
            .ValueType = GetType(System.Double)
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .MaxInputLength = 15
            .DefaultCellStyle.BackColor = Color.WhiteSmoke
        End With

        With DataGridView1
            ' Users cannot add or delete rows, so the rows come only from the bound data and their
            ' order decides which invoices DistAmount pays first.
            .AllowUserToAddRows = False
            .AllowUserToDeleteRows = False
            .AllowUserToResizeColumns = True
            ' Clearing the columns before adding them lets the grid be set up again without
            ' duplicate columns. The order of the Add calls below is the order the columns are
            ' shown in.
            .Columns.Clear()
            .Columns.Add(selected)
            .Columns.Add(tranno)
            .Columns.Add(invno)
            .Columns.Add(invamnt)
            .Columns.Add(discamnt)
            .Columns.Add(ValueafterDisc)
            .Columns.Add(whtaxpct)
            .Columns.Add(whtaxamnt)
            .Columns.Add(valueafterwhtax)
            .Columns.Add(paidamnt)
            .Columns.Add(invbal)
            .Refresh()
        End With
    End Sub


End Class
