Imports System.Configuration

''' <summary>
''' Starts the vendor payment screen with the connection, user and branch of App.config.
''' </summary>
Public Module Program
    Public Sub Main()
        Application.EnableVisualStyles()
        ReadSettings()
        Application.Run(NewVoucherForm())
    End Sub

    Public Sub ReadSettings()
        DBFunctions.dsnCompType = ConfigurationManager.AppSettings("dsnCompType")
        DBFunctions.dsnCompStr = ConfigurationManager.AppSettings("dsnCompStr")
        DLLModule.sYearTag = ConfigurationManager.AppSettings("sYearTag")
        ' Sign-in is not part of this screen: the setting names the user, else the system does.
        DLLModule.sUserId = ConfigurationManager.AppSettings("sUserId")
        If Len(Trim(DLLModule.sUserId)) = 0 Then DLLModule.sUserId = Environment.UserName
    End Sub

    ''' <summary>
    ''' The screen for this branch's vendor payments, in browse mode with no voucher loaded.
    ''' </summary>
    Public Function NewVoucherForm() As POUpdtVPAY
        Dim objMenu As New POUpdtVPAY
        With objMenu
            .brancode.Text = If(ConfigurationManager.AppSettings("brancode"), "1")
            .vochtype.Text = "VPAY"
            .InitReco()
        End With
        Return objMenu
    End Function
End Module
