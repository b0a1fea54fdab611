Partial Module GlobalScope
#Region "Status Log Routines"
    '----------------------------------------------------------------------------------
    Public Delegate Sub LogDelegate(ByVal message As String)
    '----------------------------------------------------------------------------------
#End Region
    '----------------------------------------------------------------------------------
End Module
