''' <summary>
''' Shared instances, one per data kind, used throughout the program for graphing.
''' </summary>
Friend Module GraphInterfaces
    'The following are used to generically graphing data for any type

    Public g_XYZGraphInterface As New GraphInterface_XYZ
    Public g_AnalysisGraphInterface As New GraphInterface_Analysis
    Public g_KinGraphInterface As New GraphInterface_Kin
    Public g_UserGraphInterface As New GraphInterface_User
    Public g_AnalogGraphInterface As New GraphInterface_Analog
    Public g_ADDGraphInterface As New GraphInterface_ADD

End Module
