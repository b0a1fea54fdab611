''' <summary>
''' A hotkey task that loads the plugin pane of the given type into the selected pane, filed under
''' the data-modes category.
''' </summary>
Class HotKeyPluginPaneTask
    Inherits HotKeyTask

    Private m_PaneType As String

    Public Sub New(ByVal pluginType As String)
        MyBase.New(Nothing, pluginType, HotKeyTask.CAT_DATA_MODES, -1, True)

        m_PaneType = pluginType
    End Sub

    Public Overloads Overrides Function Perform(ByVal progMode As Integer) As Boolean
        ' In an invalid program mode, nothing is loaded and False is returned.
        If Not Me.ModeIsValid(progMode) Then Return False

        GlobalScope.m_PluginManager.LoadPluginPaneIntoSelectedPane(m_PaneType)

        Return True
    End Function
End Class
