Imports MySql.Data.MySqlClient

Public Module HelpModule
    ''' <summary>
    ''' A modal lookup for helpname; returns the chosen row's column named field, or "" when it is
    ''' closed without a choice. value is the code typed so far (the voucher type for "vochno"), and
    ''' a non-empty cond is added to the query's condition.
    ''' </summary>
    Public Function HelpShow(ByVal helpname As String, ByVal formname As String, ByVal value As String, ByVal field As String, ByVal cond As String) As String
        Using objHelp As New HelpForm(helpname, value, cond)
            If objHelp.ShowDialog() <> DialogResult.OK Then Return ""
            Return objHelp.Chosen.Item(field).ToString()
        End Using
    End Function
End Module

''' <summary>
''' The lookup window: a filter box on the code column and a grid of the rows; a double-click or
''' Enter chooses the row.
''' </summary>
Public Class HelpForm
    Inherits Form

    Friend filter As New TextBox With {.Dock = DockStyle.Top}
    Friend WithEvents DataGridView1 As New DataGridView With {.Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False, _
        .SelectionMode = DataGridViewSelectionMode.FullRowSelect, .MultiSelect = False, .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill}
    Friend Chosen As DataRowView
    Private ReadOnly helpname, vochtype, cond As String

    Public Sub New(ByVal helpname As String, ByVal value As String, ByVal cond As String)
        Me.helpname = helpname
        Me.cond = cond
        Text = "Help: " & helpname
        Size = New Size(640, 420)
        StartPosition = FormStartPosition.CenterScreen
        Controls.Add(DataGridView1)
        Controls.Add(filter)
        If helpname = "vochno" Then
            vochtype = value
            value = ""
        End If
        filter.Text = value
        RefreshList()
        AddHandler filter.TextChanged, AddressOf filter_TextChanged
    End Sub

    Private Sub RefreshList()
        Dim MQuery As String
        Dim pars As New List(Of MySqlParameter)
        pars.Add(New MySqlParameter("@code", filter.Text & "%"))
        Select Case helpname
            Case "vendcode", "bankcode"
                MQuery = "select distinct acctcode,acctdesc from glaccts" & DLLModule.sYearTag & " where acctcode like @code "
            Case "brancode"
                MQuery = "select brancode,branname from adbranch where brancode like @code "
            Case Else
                MQuery = "select vochno,vochdate,vendcode from glmast" & DLLModule.sYearTag & " where vochno like @code and vochtype=@vochtype "
                pars.Add(New MySqlParameter("@vochtype", vochtype))
        End Select
        If Len(Trim(cond)) > 0 Then MQuery = MQuery & "and (" & cond & ") "
        DataGridView1.DataSource = DBFunctions.getdata(DBFunctions.dsnCompType, DBFunctions.dsnCompStr, MQuery & "order by 1", pars.ToArray()).DefaultView
    End Sub

    Private Sub filter_TextChanged(ByVal sender As Object, ByVal e As EventArgs)
        RefreshList()
    End Sub

    Private Sub Choose(ByVal rowIndex As Integer)
        If rowIndex < 0 Then Exit Sub
        Chosen = DirectCast(DataGridView1.Rows(rowIndex).DataBoundItem, DataRowView)
        DialogResult = DialogResult.OK
    End Sub

    Private Sub DataGridView1_CellDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        Choose(e.RowIndex)
    End Sub

    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As Keys) As Boolean
        If keyData = Keys.Enter And DataGridView1.CurrentRow IsNot Nothing Then
            Choose(DataGridView1.CurrentRow.Index)
            Return True
        End If
        Return MyBase.ProcessCmdKey(msg, keyData)
    End Function
End Class
