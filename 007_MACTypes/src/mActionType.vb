''' <summary>
''' The call back routine used in cortex to recieve messeges from the 
''' plugin and host module
''' </summary>
''' <param name="objSender">The object sending the messege</param>
''' <param name="e">EventArguments that are passed from the plugin</param>
Public Delegate Sub ReceiveMessageFromHostDelegate(ByVal objSender As Object, ByVal e As PluginMessageEventArgs)
