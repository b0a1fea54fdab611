''' <summary>
''' PluginMessageEventArgs - The event argement handler used by the plugins.
''' This sub-class of EventArgs can contain 4 messages in this version.
''' strMessage - The command sent to the plugin
''' strParam1 - A paramitor can be passed to the plugin
''' strParam2 - A parmitor can be passed to the plugin
''' strXML - An xml paramitor can be passed to the plugin
''' Multiple parmitors can be passed to the plugin by packing them all into
''' a strParam1 using some delimeter or an XML string.
''' </summary>
Public Class PluginMessageEventArgs
    Inherits EventArgs

    Public strMessage As String    ' Commands send from the host to the plugin 
    Public strParam1 As String     ' A paramitor which can be used by the plugin.
    Public strParam2 As String     ' A parmitor which can be used by the plugin.
    Public strXML As String        ' To make the plugin more flexible an xml paramitor can be passed to the plugin.

    ''' <summary>
    ''' Basic constructor - use for simple commands
    ''' </summary>
    ''' <param name="Message">Simple string of command to be sent to the plugin</param>
    Public Sub New(ByVal Message As String)
        ' Only the command is set, so strParam1, strParam2 and strXML stay Nothing; readers must
        ' check for Nothing before using them.
        strMessage = Message
    End Sub

    ''' <summary>
    ''' Comprehensive constructor for more commands
    ''' </summary>
    ''' <param name="Message">Simple string of command to be sent to the plugin</param>
    ''' <param name="Param1">A paramitor to be sent to the plugin.</param>
    ''' <remarks>To send multiple commands pack them into a string/XML and then send it as a paramitor</remarks>
    Public Sub New(ByVal Message As String, ByVal Param1 As String)
        strMessage = Message
        ' No constructor sets strParam2 or strXML, so callers assign those public fields directly
        ' after construction.
        strParam1 = Param1
    End Sub

End Class
