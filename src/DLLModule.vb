''' <summary>
''' Values the whole session shares, set at start from the settings file.
''' </summary>
Public Module DLLModule
    ''' <summary>
    ''' Suffix of the ledger tables' names for a financial year; "" reads the current set.
    ''' </summary>
    Public sYearTag As String = ""
    ''' <summary>
    ''' The user's name, written on what the user cancels.
    ''' </summary>
    Public sUserId As String = ""
End Module
