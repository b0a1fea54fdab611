' Form control that keeps the ordered list of trial names for one numbered condition. Names come
' from an outside TrialSource when the add button is clicked, so SetTrialSource must be called
' before adding. Removal deletes the selected entry, and both changes raise ListChanged so callers
' can read the list back by index.
Option Compare Text

Friend Class ConditionTrialsPicker

    Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        lbTrials.Items.Clear()
    End Sub


    Public Interface TrialSource
        Function GetTrial() As String
    End Interface
    ''' <summary>
    ''' Stays -1 until the Condition property is set.
    ''' </summary>
    Private m_iCondition As Integer = -1
    Private m_TrialSource As TrialSource = Nothing
    Public Sub SetTrialSource(ByVal Source As TrialSource)
        m_TrialSource = Source
    End Sub
    Public Property Condition() As Integer
        Get
            Return m_iCondition
        End Get
        Set(ByVal value As Integer)
            m_iCondition = value
            grpTrials.Text = "Condition " & m_iCondition
        End Set
    End Property
    Public Function ContainsTrial(ByVal TrialName As String) As Boolean
        For Each aTrialName In lbTrials.Items
            ' Option Compare Text makes this match ignore case, so "TrialA" matches "triala".
            If TrialName = aTrialName.ToString() Then
                Return True
            End If
        Next
        Return False
    End Function

    Public Function GetNumberOfTrials() As Integer
        Return lbTrials.Items.Count
    End Function

    Public Function GetTrial(ByVal iTrial As Integer) As String
        ' An out-of-range index returns Nothing instead of throwing; with 3 trials, index 3 gives
        ' Nothing.
        If iTrial < 0 OrElse Not iTrial < GetNumberOfTrials() Then
            Return Nothing
        End If
        Return lbTrials.Items(iTrial).ToString()
    End Function

    Private Sub btnAddTrial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddTrial.Click
        If m_TrialSource Is Nothing Then
            MsgBox("Internal Error: TrialSource not connected", MsgBoxStyle.OkOnly, Nothing)
            Exit Sub
        End If
        Dim TName As String = m_TrialSource.GetTrial()
        If StrLen(TName) = 0 Then
            MsgBox("No trial selected", MsgBoxStyle.OkOnly, Nothing)
            Exit Sub
        End If
        ' No duplicate check here, so adding the same name twice stores it twice.
        lbTrials.Items.Add(TName)
        RaiseEvent ListChanged(Me)
    End Sub

    Private Sub btnRemoveTrial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemoveTrial.Click
        If lbTrials.SelectedItem Is Nothing Then
            MsgBox("No trial selected", MsgBoxStyle.OkOnly, Nothing)
            Exit Sub
        End If
        lbTrials.Items.Remove(lbTrials.SelectedItem)
        RaiseEvent ListChanged(Me)
    End Sub

    Public Event ListChanged(ByVal Sender As ConditionTrialsPicker)

End Class
