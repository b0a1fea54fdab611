' Shared single-instance control that mirrors two link-stretch parameters the native library
' exchanges as text: RefreshMe reads both into numeric fields, and an edit to either sends both
' back together.
Option Strict Off
Option Explicit On


Friend Class RectifySettings
    Inherits MyUserControl
    Private Shared m_Me As New RectifySettings

    Public Shared Function GetRef() As RectifySettings
        Return m_Me
    End Function
    Private Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub


    Public Shared Sub RefreshMe()
        Dim sBadTrigger As New System.Text.StringBuilder(256)
        Dim sNewTriggerID As New System.Text.StringBuilder(256)
        ' The library fills both 256-capacity buffers; CInt throws if either text is not numeric.
        EVaRT_dll_Declarations.TemplateControl_GetLinkStretchParm(sBadTrigger, sNewTriggerID)
        m_Me.LinkStretchBadUpDown.Value = CInt(sBadTrigger.ToString)
        m_Me.LinkStretchNewIDUpDown.Value = CInt(sNewTriggerID.ToString)
    End Sub

    Private ReadOnly Property Initialized As Boolean
        Get
            Return g_bInit AndAlso (m_Me IsNot Nothing)
        End Get
    End Property

    Private Sub UpDown_ValueChanged(sender As Object, e As EventArgs) Handles LinkStretchBadUpDown.ValueChanged, LinkStretchNewIDUpDown.ValueChanged
        If (Initialized = False) Then Return
        Dim sBadTrigger = LinkStretchBadUpDown.Value
        Dim sNewTriggerID = LinkStretchNewIDUpDown.Value
        ' Option Strict Off lets the decimals pass without casts, and CStr turns a value of 12
        ' into "12".
        EVaRT_dll_Declarations.TemplateControl_SetLinkStretchParm(CStr(sBadTrigger), CStr(sNewTriggerID))
    End Sub
End Class
