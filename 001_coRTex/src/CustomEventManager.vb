''' <summary>
''' Announces the points before and after a project, a tracks file or a slide is loaded: each
''' HandleEvent call raises EventRaised with the point reached, for whatever subscribes to it.
''' </summary>
Friend Class CustomEventManager
    Public Enum CustomEvent
        BEFORE_LOAD_PROJECT
        AFTER_LOAD_PROJECT
        BEFORE_LOAD_TRACKS
        AFTER_LOAD_TRACKS
        BEFORE_LOAD_SLIDE
        AFTER_LOAD_SLIDE
    End Enum

    Public Shared Event EventRaised(ByVal customEvent As CustomEvent)

    Public Shared Sub HandleEvent(ByVal customEvent As CustomEvent)
        RaiseEvent EventRaised(customEvent)
    End Sub
End Class
