''' <summary>
''' A text box column whose cells take only digits, a decimal point when AllowDecimal and a leading
''' minus when AllowMinus.
''' </summary>
Public Class DataGridViewNumericTextBoxColumn
    Inherits DataGridViewTextBoxColumn

    Public Property AllowDecimal As Boolean
    Public Property AllowMinus As Boolean
    Private WithEvents grid As DataGridView

    Protected Overrides Sub OnDataGridViewChanged()
        MyBase.OnDataGridViewChanged()
        grid = DataGridView
    End Sub

    ''' <summary>
    ''' The grid's columns share one editing box, so each column checks the keys only while one of
    ''' its own cells is edited.
    ''' </summary>
    Private Sub grid_EditingControlShowing(ByVal sender As Object, ByVal e As DataGridViewEditingControlShowingEventArgs) Handles grid.EditingControlShowing
        RemoveHandler e.Control.KeyPress, AddressOf EditingControl_KeyPress
        If grid.CurrentCell.OwningColumn Is Me Then AddHandler e.Control.KeyPress, AddressOf EditingControl_KeyPress
    End Sub

    Private Sub EditingControl_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        Dim box As TextBox = sender
        ' The text as it stands once the key replaces the selection.
        Dim rest As String = box.Text.Remove(box.SelectionStart, box.SelectionLength)
        If Char.IsControl(e.KeyChar) Or (e.KeyChar >= "0" And e.KeyChar <= "9") Then
        ElseIf e.KeyChar = "." And AllowDecimal And InStr(rest, ".") = 0 Then
        ElseIf e.KeyChar = "-" And AllowMinus And box.SelectionStart = 0 And InStr(rest, "-") = 0 Then
        Else
            e.Handled = True
        End If
    End Sub
End Class
