''' <summary>
''' Event definition for one gait event type that records which type it is and reports a matching
''' label through TypedDef.TypeString. The constructor sets the order of properties shown for it.
''' When IsBioFeedTrakLicensed returns False, the live entry is listed as ReadOnly_EnabledForLive
''' instead of EnabledForLive, and the other six entries stay the same. TypeString maps LHS, LTO,
''' LHSFP, RHS, RTO and RHSFP to "Gait &lt;name&gt;" and returns plain "Gait" for any other value.
''' </summary>
Class GaitEventDef
    Inherits EventDef
    Implements TypedDef

    Private m_GaitType As DataTypes.GaitEventType

    '*****************************************************************
    Public Sub New(ByVal iIndex As Integer, ByVal GaitType As DataTypes.GaitEventType)
        MyBase.New(iIndex)
        ' Override property order for Events
        If IsBioFeedTrakLicensed() Then
            SetPropertyOrder(New String() {"EditableName", "Description", "MarkerSet", "EditableColor", "Script", "EnabledForLive", "EnabledForPost"})
        Else
            SetPropertyOrder(New String() {"EditableName", "Description", "MarkerSet", "EditableColor", "Script", "ReadOnly_EnabledForLive", "EnabledForPost"})
        End If

        m_GaitType = GaitType

    End Sub

    '*****************************************************************
    Public ReadOnly Property TypeString() As String Implements TypedDef.TypeString
        Get
            Select Case m_GaitType
                Case DataTypes.GaitEventType.LHS
                    Return "Gait <LHS>"
                Case DataTypes.GaitEventType.LTO
                    Return "Gait <LTO>"
                Case DataTypes.GaitEventType.LHSFP
                    Return "Gait <LHSFP>"
                Case DataTypes.GaitEventType.RHS
                    Return "Gait <RHS>"
                Case DataTypes.GaitEventType.RTO
                    Return "Gait <RTO>"
                Case DataTypes.GaitEventType.RHSFP
                    Return "Gait <RHSFP>"
            End Select

            Return "Gait"
        End Get
    End Property

End Class
