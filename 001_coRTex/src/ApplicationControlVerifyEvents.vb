' Base for panels that verify events over a set of trials. A split container shows the panel's own
' UI in Panel1 and the shared processing control in Panel2. StartProcessingTrials switches to
' Panel2 and hands the processing control GetTrialGroup as its source of trial groups. The
' DoneWithTrials event switches back through HideVerify.
Partial Friend Class ApplicationControlVerifyEvents
    Inherits ApplicationControl

    Public Sub New()
        InitializeComponent()
        m_Split.Panel2Collapsed = True
        m_ProcessingControl.SetSplit(m_Split)
        AddHandler m_ProcessingControl.PreTrialExport, AddressOf PreTrialExport
        AddHandler m_ProcessingControl.DoneWithTrials, AddressOf HideVerify
    End Sub

    ''' <summary>
    ''' The default sets all three ByRef outputs to Nothing, so nothing is requested for the trial
    ''' unless a subclass fills them in.
    ''' </summary>
    Protected Overridable Sub PreTrialExport(ByVal TrialName As String, ByRef ExportScript As String, ByRef ExportMetaDataFile As String, ByRef ExportExcelFile As String)
        ExportScript = Nothing
        ExportMetaDataFile = Nothing
        ExportExcelFile = Nothing
    End Sub

    Protected Sub StartProcessingTrials(ByVal EventsCalFileName As String)
        m_Split.Panel1Collapsed = True
        m_Split.Panel2Collapsed = False
        m_ProcessingControl.InitializeStudy(AddressOf GetTrialGroup, EventsCalFileName)
    End Sub

    Protected Function GetCurrentTrialIndex() As Integer
        Return m_ProcessingControl.GetCurrentTrialIndex()
    End Function

    Protected Function GetCurrentTrialNotes() As String
        Return m_ProcessingControl.GetCurrentTrialNotes()
    End Function

    Protected Sub HideVerify()
        m_Split.Panel1Collapsed = False
        m_Split.Panel2Collapsed = True
    End Sub

    Protected Overridable Function GetTrialGroup(ByVal iGroup As Integer, ByRef GroupName As String) As List(Of String)
        MsgBox("Must Override ApplicationControlVerifyEvents::GetTrialGroup", MsgBoxStyle.OkOnly, Nothing)
        Return Nothing
    End Function


End Class
