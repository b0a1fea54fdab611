''' <summary>
''' Base for wizard pages. The defaults let a page be left, never offer Finish and have no following
''' page.
''' </summary>
Friend Class WizardPage_Base
    Inherits coRTex.MyUserControl


    Sub New()
        MyBase.New()

        InitializeComponent()

    End Sub

    Public m_bNext As Boolean
    Public m_bFinish As Boolean

    ''' <summary>
    ''' Nothing means this page names no following page.
    ''' </summary>
    Public Overridable Function NextPage() As WizardPage_Base
        Return Nothing
    End Function

    Public Overridable Function DoNext() As Boolean
        'Called when Next is pressed and CanFinish is false. Return False if you can't leave this page
        'If you like, you can do stuff here that doesn't require any blocking (e.g. saving config files).
        Return True
    End Function

    Public Overridable Sub DoPrev() 'Called when Prev is pressed and this page is showing. 
    End Sub

    Public Overridable Sub DoOpen(Optional ByVal iDirection As Integer = 1) 'Called when the page is opened, typically when Next or Prev buttons are pressed
    End Sub

    Public Overridable Sub DoClose() 'Called when the page goes away, typically upon Next or Prev buttons. 
    End Sub

    Public Overridable Sub DoCameBack() 'Called when your previous page called back to you (previous might be calling back)
        ' Do whatever other presentation refresh tasks you think up, here.
    End Sub

    Public Overridable Function CanFinish() As Boolean
        'Return true if you want "Finish" instead of "Next" (this returns FALSE by default, but 
        'if it returns true but DoNext returns false, then the button isn't shown at all.
        Return False
    End Function

    Public Overridable Sub RefreshMe(Optional ByVal Reason As Integer = 0) 'A chance for your page to update itself. Called when things happen. Check g_ProgramMode for context.
    End Sub

    Public Overridable Function Title() As String
        Return "<Wizard Page>"
    End Function

    ''' <summary>
    ''' Pushes the state to CalWiz and keeps a copy in m_bNext; the ByRef value is not changed.
    ''' </summary>
    Public Sub SetNext(ByRef bValue As Boolean)
        CalWiz.SetNext(bValue)
        m_bNext = bValue
    End Sub

    ''' <summary>
    ''' Same as SetNext, for the Finish button and m_bFinish.
    ''' </summary>
    Public Sub SetFinish(ByRef bValue As Boolean)
        CalWiz.SetFinish(bValue)
        m_bFinish = bValue
    End Sub

End Class
