''' <summary>
''' IBase.vb - This interface file is the base of all plugins
''' </summary>
Public Interface IBase
    ''' <summary>
    ''' Both members share the signature of ReceiveMessageFromHostDelegate.
    ''' </summary>
    Event SendMessageToHost(ByVal objSender As Object, ByVal e As PluginMessageEventArgs)
    Sub ReceiveMessageFromHost(ByVal objSender As Object, ByVal e As PluginMessageEventArgs)
    Function HasKeyboard() As Boolean

End Interface
