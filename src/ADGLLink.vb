Imports MySql.Data.MySqlClient

''' <summary>
''' The links a voucher makes between ledger lines, kept in gltranlink.
''' </summary>
Public Module ADGLLink
    Public Sub RemoveGLLink(ByVal brancode As String, ByVal vochtype As String, ByVal vochno As String)
        DBFunctions.exec_sql(DBFunctions.dsnCompType, DBFunctions.dsnCompStr, _
            "delete from gltranlink" & DLLModule.sYearTag & " where brancode=@brancode and vochtype=@vochtype and vochno=@vochno", _
            New MySqlParameter("@brancode", Val(brancode)), New MySqlParameter("@vochtype", vochtype), New MySqlParameter("@vochno", vochno))
    End Sub
End Module
