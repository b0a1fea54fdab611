' Lists reference video devices in a grid and lets the user delete a device's alias or its
' calibration through the native library. RepopulateGrid rebuilds m_Configurations on each load or
' pop and after each deletion, merging aliases and calibrations into one row per device, and binds
' the grid to that list. Row indexes therefore map straight to list entries. Option Compare Text
' makes every string comparison here case-insensitive.
Option Compare Text

Class VideoCleanupPopup
    Inherits SmartForm

    Public Class ReferenceVideoDeviceConfiguration
        Public Property DeviceID As String
        Public Property DeviceAlias As String
        Public Property AliasIndex As Integer
        Public Property CalibrationIndex As Integer
        ''' <summary>
        ''' A CalibrationIndex of -1 marks a device with no matched calibration.
        ''' </summary>
        Public ReadOnly Property Calibrated As Boolean
            Get
                Return CalibrationIndex <> -1
            End Get
        End Property
    End Class

    Public Property m_Configurations As New List(Of ReferenceVideoDeviceConfiguration)

    Private Sub m_Grid_CellClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles m_Grid.CellClick
        ' Header clicks give a RowIndex of -1 and are ignored.
        If (e.RowIndex >= 0) Then
            Dim configuration As ReferenceVideoDeviceConfiguration = m_Configurations(e.RowIndex)
            If (m_Grid.Columns(e.ColumnIndex) Is Me.colDeleteAlias) Then
                ' Rows with the "<NONE>" alias come only from calibrations that have no alias, and
                ' they hold an AliasIndex of -1, so there is nothing to delete.
                If Not (configuration.DeviceAlias = "<NONE>") Then
                    EVaRT_dll_Declarations.ViewVideo_DeleteAlias(configuration.AliasIndex)
                    RepopulateGrid()
                End If
            ElseIf (m_Grid.Columns(e.ColumnIndex) Is Me.colDeleteCal) Then
                If (configuration.Calibrated) Then
                    EVaRT_dll_Declarations.ViewVideo_DeleteReferenceVideoCalibration(configuration.CalibrationIndex)
                    RepopulateGrid()
                End If
            End If
        End If
    End Sub

    Public Sub New()
        InitializeComponent()
    End Sub

    Protected Overrides Sub RefreshForLoadOrPop()
        MyBase.RefreshForLoadOrPop()
        RepopulateGrid()
    End Sub

    Private Sub RepopulateGrid()
        m_Grid.AutoGenerateColumns = False
        ' The grid is detached before the list is cleared and reattached at the end, so it rebinds
        ' to the refilled list.
        m_Grid.DataSource = Nothing

        m_Configurations.Clear()

        ' Add Aliases
        Dim nNumAlias As Integer = EVaRT_dll_Declarations.ViewVideo_GetAliasCount()
        For i As Integer = 0 To nNumAlias - 1
            Dim devId As New Text.StringBuilder(260)
            Dim devAlias As New Text.StringBuilder(260)
            EVaRT_dll_Declarations.ViewVideo_GetAliasInfo(i, devId, devAlias)

            Dim configuration As New ReferenceVideoDeviceConfiguration
            configuration.DeviceID = devId.ToString()
            configuration.DeviceAlias = devAlias.ToString()
            configuration.AliasIndex = i
            configuration.CalibrationIndex = -1
            m_Configurations.Add(configuration)
        Next

        Dim nNumCalibrations As Integer = EVaRT_dll_Declarations.ViewVideo_GetNumberOfReferenceVideoCalibrations()
        For i As Integer = 0 To nNumCalibrations - 1
            Dim devId As New Text.StringBuilder(260)
            EVaRT_dll_Declarations.ViewVideo_GetReferenceVideoCalibrationDeviceName(i, devId)

            ' A calibration attaches to the first alias row with the same DeviceID. For example,
            ' aliases for A and B plus calibrations for B and C give three rows: A uncalibrated, B
            ' with both, and C with "<NONE>".
            Dim bDeviceIDAlreadyListed As Boolean = False
            For x As Integer = 0 To m_Configurations.Count - 1
                If (m_Configurations(x).DeviceID = devId.ToString()) Then
                    m_Configurations(x).CalibrationIndex = i
                    bDeviceIDAlreadyListed = True
                    Exit For
                End If
            Next
            If Not (bDeviceIDAlreadyListed) Then
                Dim configuration As New ReferenceVideoDeviceConfiguration
                configuration.DeviceID = devId.ToString()
                configuration.DeviceAlias = "<NONE>"
                configuration.AliasIndex = -1
                configuration.CalibrationIndex = i
                m_Configurations.Add(configuration)
            End If
        Next

        m_Grid.DataSource = m_Configurations
    End Sub
End Class
