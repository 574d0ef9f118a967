Partial Public Class POUpdtVPAY
    Inherits System.Windows.Forms.Form

    Private Sub cmdNew_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdNew.Click
        TabControl1.SelectedTab = TabPage1
        ' A new voucher starts only from browse mode, so a second click during an add keeps the
        ' entered data.
        If AddMode = vbEmpty Then
            AddMode = vbNull
            CurRec = vbEmpty
            InitReco()
        Else
        End If
    End Sub

    Private Sub cmdEdt_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdEdt.Click
        TabControl1.SelectedTab = TabPage1
        If AddMode = vbEmpty Then AddMode = vbNull
        ActiForm()
    End Sub

    Private Sub cmdDel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdDel.Click
        TabControl1.SelectedTab = TabPage1
        Dim D1 As String
        ' The yyyyMMdd form makes the text comparison below follow date order, provided postdate
        ' is stored the same way.
        D1 = Format(vochdate.Value, "yyyyMMdd")
        Dim J1 As String
        J1 = ""
        J1 = DBFunctions.getitem(DBFunctions.dsnCompType, DBFunctions.dsnCompStr, "select max(postdate) as postdate from adposting ")
        If IsDBNull(J1) Then
        Else
            ' An empty result means nothing is posted yet, so no date is blocked.
            If Len(Trim(J1)) > 0 Then
                If D1 <= Trim(J1) Then
                    Dim xxx As VariantType
                    xxx = MsgBox("Cannot enter transactions in Posted Period", MsgBoxStyle.OkOnly, "WARNING")
                    misErrors = misErrors + 1
                End If
            End If
        End If
        If misErrors > 0 Then Exit Sub
        ' Cancelling is allowed only from browse mode, not during an add or edit.
        If AddMode = vbEmpty Then
            If misErrors > 0 Then Exit Sub
            Dim pContinue As Object
            pContinue = MsgBox("Are You Sure, Cancel this document ?", MsgBoxStyle.YesNo, "Question")
            If pContinue = MsgBoxResult.Yes Then
                misErrors = vbEmpty
                mErrMessage = ""
                MQuery = "Update gltran" & DLLModule.sYearTag & " set "
                MQuery = MQuery & "iscancel=1 "
                ' Val turns a non-numeric branch code into 0.
                MQuery = MQuery & "Where vochtype='" & EscapeSqlText(vochtype.Text) & "' and vochno='" & EscapeSqlText(vochno.Text) & "' and brancode=" & Val(brancode.Text) & " "
                mErrMessage = DBFunctions.exec_sql(DBFunctions.dsnCompType, DBFunctions.dsnCompStr, MQuery)
                ' exec_sql returns error text, and empty means success; glmast is updated only
                ' after gltran succeeds.
                If Not (Len(Trim(mErrMessage)) > 0) Then
                    MQuery = "Update glmast" & DLLModule.sYearTag & " set "
                    MQuery = MQuery & "iscancel=1,"
                    MQuery = MQuery & "cancuser='" & EscapeSqlText(DLLModule.sUserId) & "',"
                    MQuery = MQuery & "cancdate='" & Format(Now, "yyyy/MM/dd HH:mm") & "' "
                    MQuery = MQuery & "Where vochtype='" & EscapeSqlText(vochtype.Text) & "' and vochno='" & EscapeSqlText(vochno.Text) & "' and brancode=" & Val(brancode.Text) & " "
                    mErrMessage = DBFunctions.exec_sql(DBFunctions.dsnCompType, DBFunctions.dsnCompStr, MQuery)
                End If
                ADGLLink.RemoveGLLink(brancode.Text, vochtype.Text, vochno.Text)
                If Len(Trim(mErrMessage)) > 0 Then
                    misErrors = misErrors + 1
                    txtMessage.Text = mErrMessage
                    MsgBox("Deletion Failed ...... " & Trim(mErrMessage))
                    Exit Sub
                End If
                MsgBox("Document Deletion/Cancelled Seccessfully!")
                vochno.Text = ""
                AddMode = vbEmpty
                CurRec = vbEmpty
                InitReco()
            End If
        End If
    End Sub

    ''' <summary>
    ''' MySQL reads a backslash as an escape in string literals, so both backslashes and quotes are
    ''' doubled. For example, a\b'c becomes a\\b''c.
    ''' </summary>
    Private Shared Function EscapeSqlText(ByVal value As String) As String
        Return Replace(Replace(value, "\", "\\"), "'", "''")
    End Function
End Class
