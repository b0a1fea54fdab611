''' <summary>
''' A class that can be used by the programmer as a base class for creating a plugin.
''' </summary>
Public Class cPanel
    Inherits System.Windows.Forms.UserControl
    Implements MACTypes.IPanel

    Public Event SendMessageToHost(ByVal objSender As Object, ByVal e As PluginMessageEventArgs) Implements IBase.SendMessageToHost

    Public Sub ReceiveMessageFromHost(ByVal objSender As Object, ByVal e As PluginMessageEventArgs) Implements IBase.ReceiveMessageFromHost

    End Sub

    Public Function HasKeyboard() As Boolean Implements MACTypes.IPanel.HasKeyboard
        Return True
    End Function

    Public Overridable Function MyName() As String Implements MACTypes.IPanel.MyName
        Return Me.GetType().Name
    End Function

    Public Overridable Sub RefreshUnits(ByVal units As String) Implements MACTypes.IPanel.RefreshUnits

    End Sub

    Public Sub RaiseTestEvent()
        ' Only strMessage is filled, so handlers see Nothing in every parameter. With no handler
        ' attached, RaiseEvent does nothing.
        RaiseEvent SendMessageToHost(Me, New PluginMessageEventArgs("Raising Event From Plugin!"))
    End Sub

End Class
