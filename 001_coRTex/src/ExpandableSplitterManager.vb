' Keeps, for each registered splitter, its expanded state and the size of its expandable control,
' and puts them back when asked or when the splitter becomes visible. User changes are recorded
' through three hooked events. WriteSplitters and ReadSplitters save and load the entries as named
' groups. The shared m_Manage flag is cleared while this class changes splitters itself, so those
' changes are not recorded back.
Option Compare Text
Imports DevComponents.DotNetBar

Class ExpandableSplitterManager
#Region "Members"
    ''' <summary>
    ''' One registration: a name for saving and restoring, the splitter, its program mode (-1
    ''' matches every mode), and the last recorded state and size.
    ''' </summary>
    Private Class SplitterInfo
        Public Name As String
        Public Splitter As ExpandableSplitter
        Public ProgramMode As Int32
        Public Expanded As Boolean
        Public Distance As Int32
    End Class
    ''' <summary>
    ''' A splitter may appear more than once, for example once per program mode; each handler
    ''' updates the first entry for it whose mode is -1 or equals g_ProgramMode.
    ''' </summary>
    Private Shared m_Splitters As New List(Of SplitterInfo)
    Private Shared m_Manage As Boolean = True

#End Region

#Region "Methods"
    Public Shared Sub AddSplitter(ByVal InfoName As String, ByVal Splitter As ExpandableSplitter, ByVal ProgramMode As Int32)
        Dim info As New SplitterInfo
        info.Name = InfoName
        info.Splitter = Splitter
        info.ProgramMode = ProgramMode
        info.Expanded = Splitter.Expanded
        ' The starting size is MinSize, not the control's current size, until a move is recorded
        ' or ReadSplitters runs.
        info.Distance = Splitter.MinSize
        m_Splitters.Add(info)
        AddHandler Splitter.ExpandedChanged, AddressOf ManageExpanded
        AddHandler Splitter.SplitterMoved, AddressOf ManageDistance
        AddHandler Splitter.VisibleChanged, AddressOf HandleVisible
    End Sub
    Private Shared Sub ManageExpanded(ByVal sender As Object, ByVal e As DevComponents.DotNetBar.ExpandedChangeEventArgs)
        If Not m_Manage Then
            Return
        End If
        For Each Info As SplitterInfo In m_Splitters
            If Info.Splitter Is sender Then
                ' Entries for other modes are skipped, so the search moves on to a matching entry
                ' for the same splitter.
                If Info.ProgramMode = -1 OrElse Info.ProgramMode = g_ProgramMode Then
                    Info.Expanded = Info.Splitter.Expanded
                    Exit For
                End If
            End If
        Next
    End Sub
    Private Shared Sub ManageDistance(ByVal sender As Object, ByVal e As System.Windows.Forms.SplitterEventArgs)
        If Not m_Manage Then
            Return
        End If
        Dim Splitter As ExpandableSplitter = CType(sender, ExpandableSplitter)
        For Each Info As SplitterInfo In m_Splitters
            If Info.Splitter Is sender Then
                If Info.ProgramMode = -1 OrElse Info.ProgramMode = g_ProgramMode Then
                    ' Example: docked Left with a 250-pixel-wide control stores 250; docked Top
                    ' with a 120-pixel-high control stores 120.
                    Info.Distance = GetSplitterDistance(Info.Splitter)
                    Exit For
                End If
            End If
        Next
    End Sub
    Private Shared Sub HandleVisible(ByVal sender As Object, ByVal e As System.EventArgs)
        For Each Info As SplitterInfo In m_Splitters
            If Info.Splitter Is sender Then
                If Info.ProgramMode = -1 OrElse Info.ProgramMode = g_ProgramMode Then
                    ' Only becoming visible restores, and RestoreFromInfo skips hidden splitters,
                    ' so a restore made while hidden takes effect here.
                    If Info.Splitter.Visible Then
                        m_Manage = False
                        RestoreFromInfo(Info.Name)
                        m_Manage = True
                    End If
                    Exit For
                End If
            End If
        Next
    End Sub
    Public Shared Sub ReadSplitters(ByVal reader As ConfigFileReader)
        m_Manage = False
        reader.EnterGroup("SplitterStates")
        For Each Info As SplitterInfo In m_Splitters
            reader.EnterGroup("SplitterState", "Name", Info.Name)
            ' Missing values default to expanded and to the current size; nothing is applied to
            ' the splitters until RestoreFromInfo or HandleVisible runs.
            Info.Expanded = reader.ReadValue("Expanded", True)
            Info.Distance = reader.ReadValue("Distance", GetSplitterDistance(Info.Splitter))
            reader.ExitGroup()
        Next
        reader.ExitGroup()
        m_Manage = True
    End Sub
    Public Shared Sub WriteSplitters(ByVal writer As ConfigFileWriter)
        writer.BeginGroup("SplitterStates")
        For Each Info As SplitterInfo In m_Splitters
            writer.BeginGroup("SplitterState", "Name", Info.Name)
            writer.WriteValue("Expanded", Info.Expanded)
            writer.WriteValue("Distance", Info.Distance)
            writer.EndGroup()
        Next
        writer.EndGroup()
    End Sub

    Public Shared Sub RestoreFromInfo(ByVal InfoName As String)
        m_Manage = False
        For Each Info As SplitterInfo In m_Splitters
            ' Names match without regard to case, and only the first entry with that name is used,
            ' visible or not.
            If (Info.Name = InfoName) Then
                'Restore the splitter
                If Info.Splitter.Visible Then
                    Info.Splitter.Expanded = Info.Expanded
                    If (Info.Splitter.Dock = DockStyle.Top OrElse Info.Splitter.Dock = DockStyle.Bottom) Then
                        Info.Splitter.ExpandableControl.Height = Info.Distance
                    Else
                        Info.Splitter.ExpandableControl.Width = Info.Distance
                    End If
                End If
                Exit For
            End If
        Next
        m_Manage = True
    End Sub
    Private Shared Function GetSplitterDistance(ByVal Splitter As ExpandableSplitter) As Integer
        If (Splitter.Dock = DockStyle.Top OrElse Splitter.Dock = DockStyle.Bottom) Then
            Return Splitter.ExpandableControl.Height
        Else
            Return Splitter.ExpandableControl.Width
        End If
    End Function
#End Region

End Class
