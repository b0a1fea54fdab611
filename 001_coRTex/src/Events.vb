''' <summary>
''' Acts as one application-wide hub for change notifications. Each event declared here has a Raise
''' method that fires it, plus a Subscribe/Unsubscribe pair that wraps AddHandler and RemoveHandler,
''' so other modules never reach the events directly. Handlers run synchronously on the raising
''' thread, in the order they were added, and an exception from one stops the rest. Three raise
''' methods first store their argument in a global, and the main-marker-set notice is also forwarded
''' to plugins. The events are shared, so a subscriber stays referenced until it unsubscribes.
''' </summary>
Module Events

    Public Event OnCaptureChanged()
    Public Event OnMainMarkerSetChanged()
    Public Event OnFrameNumberChanged()
    Public Event OnStatusBarUpdate(ByVal msg As String)
    Public Event OnSkyScriptSaved(sFilename As String)
    Public Event OnCollectionSourceChanged(iSource As Integer)
    Public Event OnRunStateChanged(iState As Integer)
    Public Event OnProgramModeChanged(iMode As Integer)
    Public Event OnStoppedLive()
    Public Event OnDoRedrawGraphics(iType As Integer, iReason As Integer)
    Public Event OnSelectedCamerasChanged()


    ''' <summary>
    ''' Raising with no subscribers does nothing, because RaiseEvent skips an empty handler list.
    ''' </summary>
    Public Sub RaiseOnCaptureChanged()
        RaiseEvent OnCaptureChanged()
    End Sub
    ''' <summary>
    ''' Adding the same delegate twice makes it run twice per raise. Unsubscribe removes one
    ''' registration, and removing a delegate that was never added is ignored. Every other
    ''' Subscribe/Unsubscribe pair here behaves the same way.
    ''' </summary>
    Public Sub CaptureChangedSubscribe(proc As OnCaptureChangedEventHandler)
        AddHandler OnCaptureChanged, proc
    End Sub
    Public Sub CaptureChangedUnsubscribe(proc As OnCaptureChangedEventHandler)
        RemoveHandler OnCaptureChanged, proc
    End Sub

    Public Sub RaiseOnMainMarkerSetChanged()
        RaiseEvent OnMainMarkerSetChanged()
        ' Plugins are told only after every local handler has returned, so if a handler throws,
        ' the plugin message is not sent.
        Call GlobalScope.m_PluginManager.SendMessageToPlugins("MainMarkerSetChanged", "", Nothing)
    End Sub
    Public Sub MainMarkerSetChangedSubscribe(proc As OnMainMarkerSetChangedEventHandler)
        AddHandler OnMainMarkerSetChanged, proc
    End Sub
    Public Sub MainMarkerSetChangedUnsubscribe(proc As OnMainMarkerSetChangedEventHandler)
        RemoveHandler OnMainMarkerSetChanged, proc
    End Sub

    Public Sub RaiseOnFrameNumberChanged()
        RaiseEvent OnFrameNumberChanged()
    End Sub
    Public Sub FrameNumberChangedSubscribe(proc As OnFrameNumberChangedEventHandler)
        AddHandler OnFrameNumberChanged, proc
    End Sub
    Public Sub FrameNumberChangedUnsubscribe(proc As OnFrameNumberChangedEventHandler)
        RemoveHandler OnFrameNumberChanged, proc
    End Sub

    Public Sub RaiseOnStatusBarUpdate(msg As String)
        RaiseEvent OnStatusBarUpdate(msg)
    End Sub
    Public Sub StatusBarUpdateSubscribe(proc As OnStatusBarUpdateEventHandler)
        AddHandler OnStatusBarUpdate, proc
    End Sub
    Public Sub StatusBarUpdateUnsubscribe(proc As OnStatusBarUpdateEventHandler)
        RemoveHandler OnStatusBarUpdate, proc
    End Sub

    Public Sub RaiseOnSkyScriptSaved(sFilename As String)
        RaiseEvent OnSkyScriptSaved(sFilename)
    End Sub
    Public Sub SkyScriptSavedSubscribe(proc As OnSkyScriptSavedEventHandler)
        AddHandler OnSkyScriptSaved, proc
    End Sub
    Public Sub SkyScriptSavedUnsubscribe(proc As OnSkyScriptSavedEventHandler)
        RemoveHandler OnSkyScriptSaved, proc
    End Sub

    Public Sub RaiseOnCollectionSourceChanged(iSource As Integer)
        ' The global is written before raising, so a handler that reads g_iCollectionSource
        ' instead of iSource sees the new value. It is updated even when nobody is subscribed.
        g_iCollectionSource = iSource
        RaiseEvent OnCollectionSourceChanged(iSource)
    End Sub
    Public Sub CollectionSourceChangedSubscribe(proc As OnCollectionSourceChangedEventHandler)
        AddHandler OnCollectionSourceChanged, proc
    End Sub
    Public Sub CollectionSourceChangedUnsubscribe(proc As OnCollectionSourceChangedEventHandler)
        RemoveHandler OnCollectionSourceChanged, proc
    End Sub

    Public Sub RaiseOnRunStateChanged(iState As Integer)
        ' Same order as for the collection source: g_iRunningState already holds the new state
        ' when any handler runs.
        g_iRunningState = iState
        RaiseEvent OnRunStateChanged(iState)
    End Sub
    Public Sub RunStateChangedSubscribe(proc As OnRunStateChangedEventHandler)
        AddHandler OnRunStateChanged, proc
    End Sub
    Public Sub RunStateChangedUnsubscribe(proc As OnRunStateChangedEventHandler)
        RemoveHandler OnRunStateChanged, proc
    End Sub

    Public Sub RaiseOnProgramModeChanged(iMode As Integer)
        ' g_ProgramMode is set first for the same reason, so mode handlers can query the global.
        g_ProgramMode = iMode
        RaiseEvent OnProgramModeChanged(iMode)
    End Sub
    Public Sub ProgramModeChangedSubscribe(proc As OnProgramModeChangedEventHandler)
        AddHandler OnProgramModeChanged, proc
    End Sub
    Public Sub ProgramModeChangedUnsubscribe(proc As OnProgramModeChangedEventHandler)
        RemoveHandler OnProgramModeChanged, proc
    End Sub

    Public Sub RaiseOnStoppedLive()
        RaiseEvent OnStoppedLive()
    End Sub
    Public Sub StoppedLiveSubscribe(proc As OnStoppedLiveEventHandler)
        AddHandler OnStoppedLive, proc
    End Sub
    Public Sub StoppedLiveUnsubscribe(proc As OnStoppedLiveEventHandler)
        RemoveHandler OnStoppedLive, proc
    End Sub

    ''' <summary>
    ''' Both arguments default to 0, so RaiseOnDoRedrawGraphics() with no arguments fires
    ''' OnDoRedrawGraphics(0, 0). Both values pass through unchanged.
    ''' </summary>
    Public Sub RaiseOnDoRedrawGraphics(Optional iType As Integer = 0, Optional iReason As Integer = 0)
        RaiseEvent OnDoRedrawGraphics(iType, iReason)
    End Sub
    Public Sub DoRedrawGraphicsSubscribe(proc As OnDoRedrawGraphicsEventHandler)
        AddHandler OnDoRedrawGraphics, proc
    End Sub
    Public Sub DoRedrawGraphicsUnsubscribe(proc As OnDoRedrawGraphicsEventHandler)
        RemoveHandler OnDoRedrawGraphics, proc
    End Sub

    Public Sub RaiseOnSelectedCamerasChanged()
        RaiseEvent OnSelectedCamerasChanged()
    End Sub
    Public Sub SelectedCamerasChangedSubscribe(proc As OnSelectedCamerasChangedEventHandler)
        AddHandler OnSelectedCamerasChanged, proc
    End Sub
    Public Sub SelectedCamerasChangedUnsubscribe(proc As OnSelectedCamerasChangedEventHandler)
        RemoveHandler OnSelectedCamerasChanged, proc
    End Sub

End Module
