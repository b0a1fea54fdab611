''' <summary>
''' Lists the project's cameras that have a Kite and lets the user pick one, returning its camera
''' index. RefreshForLoadOrPop rebuilds the grid each time the form is shown and stores each camera
''' index in its row's Tag. SelectedKite reads that index back from the first selected row. The
''' buttons record OK or Cancel in m_DialogRet before closing.
''' </summary>
Class KiteSelectionDialog
    Inherits SmartForm

    Public Sub New()
        InitializeComponent()
    End Sub

    Protected Overrides Sub RefreshForLoadOrPop()
        Dim iNumOfCameras As Integer
        Dim i As Integer

        MyBase.RefreshForLoadOrPop()

        m_KiteGrid.Rows.Clear()

        iNumOfCameras = EVaRT_dll_Declarations.Project_GetNumberOfCameras()

        For i = 0 To iNumOfCameras - 1
            ' Cameras whose Kite status is -1 get no row, so row labels and camera indices can
            ' differ; if camera 0 is skipped, camera 1 appears as "Kite 1".
            If EVaRT_dll_Declarations.Kite_GetStatus(i) = -1 Then
                Continue For
            End If

            Dim sDevice As New System.Text.StringBuilder(260)
            EVaRT_dll_Declarations.Kite_GetRefVideoDevice(i, sDevice)

            Dim Index As Integer = m_KiteGrid.Rows.Add()
            m_KiteGrid.Rows(Index).Cells(0).Value = "Kite " + CStr(Index + 1)

            If (sDevice.Length = 0) Then
                m_KiteGrid.Rows(Index).Cells(1).Value = "<no calibrated studio camera>"
            Else
                m_KiteGrid.Rows(Index).Cells(1).Value = sDevice.ToString()
            End If

            ' The real camera index, which SelectedKite returns.
            m_KiteGrid.Rows(Index).Tag = i
        Next i
    End Sub

    Public Property Directions() As String
        Get
            Return m_Directions.Text
        End Get
        Set(ByVal value As String)
            m_Directions.Text = value
        End Set
    End Property

    Public ReadOnly Property SelectedKite() As Integer
        Get
            ' Returns -1 when no row is selected.
            If (m_KiteGrid.SelectedRows.Count = 0) Then
                Return -1
            Else
                Return CInt(m_KiteGrid.SelectedRows(0).Tag)
            End If
        End Get
    End Property

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click
        m_DialogRet = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        m_DialogRet = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
End Class
