Imports System.IO
Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Each test starts on freshly loaded try-out data, with the screen opened as the program opens it.
''' A timer answers the modal windows the screen opens: a message box is noted in Shown and
''' answered Yes, a lookup chooses the row whose first column is HelpChoice (or is closed without
''' a choice) after its filter is set to HelpFilter where that is not Nothing, and a report is
''' noted with its document no. and closed.
''' </summary>
Public MustInherit Class ScreenTest
    Implements IDisposable

    Protected ReadOnly frm As POUpdtVPAY
    Protected ReadOnly Shown As New List(Of String)
    Protected HelpChoice As String
    Protected HelpFilter As String
    Protected HelpRows As New List(Of String)
    Private WithEvents closer As New Timer With {.Interval = 50}

    Shared Sub New()
        Program.ReadSettings()
    End Sub

    Protected Sub New()
        For Each script As String In {"schema.sql", "tryout.sql"}
            Assert.Equal("", Sql(File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, script))))
        Next
        frm = Program.NewVoucherForm()
        frm.Show()
        closer.Start()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Closing the screen can still raise a code's check, whose message the timer answers too.
        frm.Dispose()
        closer.Stop()
    End Sub

    Protected Shared Function Sql(ByVal statement As String) As String
        Return DBFunctions.exec_sql(DBFunctions.dsnCompType, DBFunctions.dsnCompStr, statement)
    End Function

    Protected Shared Function Item(ByVal query As String) As String
        Return DBFunctions.getitem(DBFunctions.dsnCompType, DBFunctions.dsnCompStr, query)
    End Function

    ''' <summary>
    ''' Calls a control's protected On... method, as a key, focus or mouse event would.
    ''' </summary>
    Protected Shared Sub Raise(ByVal target As Control, ByVal method As String, ByVal args As EventArgs)
        target.GetType().GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, {args.GetType()}, Nothing).Invoke(target, {args})
    End Sub

    ''' <summary>
    ''' A new voucher of vendor on the bank account B001, the vendor's open invoices listed.
    ''' </summary>
    Protected Sub NewPayment(ByVal vendor As String, ByVal amount As String)
        frm.cmdNew.PerformClick()
        frm.vendcode.Text = vendor
        frm.corrcode.Text = "B001"
        frm.cheqamnt.Text = amount
        frm.ShowOutsInvc.PerformClick()
    End Sub

    Protected Function Cell(ByVal row As Integer, ByVal column As String) As Double
        Return Val(frm.DataGridView1.Rows(row).Cells(column).Value)
    End Function

    Private Sub closer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles closer.Tick
        Dim dialog As Form = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f IsNot frm AndAlso f.Visible)
        If dialog Is Nothing Then Exit Sub
        closer.Stop()
        If TypeOf dialog Is HelpForm Then
            If HelpFilter IsNot Nothing Then DirectCast(dialog, HelpForm).filter.Text = HelpFilter
            Dim grid As DataGridView = DirectCast(dialog, HelpForm).DataGridView1
            HelpRows = grid.Rows.Cast(Of DataGridViewRow)().Select(Function(r) r.Cells(0).Value.ToString()).ToList()
            Dim index As Integer = HelpRows.IndexOf(HelpChoice)
            If index < 0 Then
                dialog.Close()
            Else
                Raise(grid, "OnCellDoubleClick", New DataGridViewCellEventArgs(0, index))
            End If
        ElseIf TypeOf dialog Is ShowHTMLRpt Then
            Shown.Add("report " & DirectCast(dialog, ShowHTMLRpt).docno.Text)
            dialog.Close()
        Else
            Shown.Add(dialog.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(dialog))
            dialog.DialogResult = DialogResult.Yes
        End If
        closer.Start()
    End Sub
End Class
