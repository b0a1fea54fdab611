''' <summary>
''' Wraps a message delegate and puts the indent string in front of each message once per indent
''' level; StatusBarLogger is a shared instance that sends messages to the status bar.
''' </summary>
Class Logger
#Region "Members"
    Public Delegate Sub Log(ByVal message As String)

    Private m_Log As Log

    Private m_IndentLevel As Integer
    Private m_Indent As String

    Public Shared StatusBarLogger As New Logger(AddressOf StatusBar)
#End Region

#Region "Methods"
    Public Sub New(ByVal _Log As Log)
        Me.New(_Log, "")
    End Sub

    Public Sub New(ByVal _Log As Log, ByVal _Indent As String)
        m_Log = _Log
        m_Indent = _Indent
    End Sub

    Public Sub SetIndent(ByVal indentLevel As Integer)
        m_IndentLevel = indentLevel
    End Sub

    Public Sub ChangeIndent(ByVal ChangeBy As Integer)
        m_IndentLevel += ChangeBy
    End Sub
    Public Sub SetIndentString(ByVal Indent As String)
        m_Indent = Indent
    End Sub

    Public Sub LogMessage(ByVal message As String)
        Dim theIndent As String = ""
        ' Example: level 2 with indent "  " gives four leading spaces; level zero or below adds
        ' nothing.
        For i As Integer = 1 To m_IndentLevel
            theIndent &= m_Indent
        Next
        m_Log.Invoke(theIndent & message)
    End Sub

    Private Shared Sub StatusBar(ByVal mes As String)
        SetStatusBarText(mes, True)
    End Sub
#End Region

End Class
