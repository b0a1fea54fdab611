' Lists known video devices in a grid and reports the one the user picks. RefreshMe rebuilds
' m_Devices from recorder devices and, unless SimpleRecorderSelection is set, merges in reference
' video calibrations and the AVI files of the current capture manifest, matching entries by
' DeviceID and replacing them with new records. The list is bound to deviceGrid, so a grid row
' index is used directly as a list index. Clicking the select column, or calling SelectFirst,
' raises SelectionMade with that entry. The popup form re-raises the selector's event, refreshes
' it each time it is shown and closes when deactivated.
Option Compare Text

Imports System.Text

Friend Class VideoDeviceSelector

    ''' <summary>
    ''' Immutable record of one device. m_DeviceID holds a device name, or the AVI file path when
    ''' m_IsAvi is set, and that flag decides how Name and DeviceID are resolved.
    ''' </summary>
    Public Class KnownReferenceVideoDevices
        Private m_DeviceID As String
        Private m_Connected As Boolean
        Private m_Calibrated As Boolean
        Private m_IsAvi As Boolean

        Public Sub New(ByVal _DeviceID As String, ByVal _IsAvi As Boolean, ByVal _Connected As Boolean, ByVal _Calibrated As Boolean)

            m_DeviceID = _DeviceID
            m_Connected = _Connected
            m_Calibrated = _Calibrated
            m_IsAvi = _IsAvi

        End Sub

        ''' <summary>
        ''' The setter passes DeviceID, which for an AVI entry comes from the AVI lookup.
        ''' </summary>
        Property Name() As String
            Get
                ' The alias is not stored here, so every read calls the native lookup again, from
                ' the AVI file or from the device name, into 260-character buffers.
                If m_IsAvi Then
                    Dim sName As New StringBuilder(260)
                    Dim sAlias As New StringBuilder(260)
                    ViewVideo_GetDeviceInfoFromAviFileName(m_DeviceID, sName, sAlias)
                    Return sAlias.ToString
                Else
                    Dim sAlias As New StringBuilder(260)
                    ViewVideo_GetAlias(m_DeviceID, sAlias)
                    Return sAlias.ToString
                End If
            End Get

            Set(ByVal value As String)
                ' The record keeps no copy of the new alias, so the getter shows the change only
                ' through the native lookup.
                ViewVideo_SetAlias(DeviceID, value)
            End Set
        End Property

        ReadOnly Property DeviceID() As String
            Get
                ' For an AVI entry this returns the device name resolved from the file, so
                ' RefreshMe and SelectFirst compare device names for both kinds of entry.
                If m_IsAvi Then
                    Dim sName As New StringBuilder(260)
                    Dim sAlias As New StringBuilder(260)
                    ViewVideo_GetDeviceInfoFromAviFileName(m_DeviceID, sName, sAlias)
                    Return sName.ToString
                Else
                    Return m_DeviceID
                End If
            End Get
        End Property

        ReadOnly Property Connected() As Boolean
            Get
                Return m_Connected
            End Get
        End Property

        ReadOnly Property Calibrated() As Boolean
            Get
                Return m_Calibrated
            End Get
        End Property

        ReadOnly Property AviFileName() As String
            Get
                If m_IsAvi Then
                    ' Only the file name part is returned; non-AVI entries get a fixed placeholder
                    ' text.
                    Return IO.Path.GetFileName(m_DeviceID)
                Else
                    Return "<no avi>"
                End If
            End Get
        End Property

    End Class

    ''' <summary>
    ''' Stays Nothing until the first RefreshMe, then is replaced by a new list on each refresh and
    ''' bound as the grid's DataSource.
    ''' </summary>
    Dim m_Devices As List(Of KnownReferenceVideoDevices) = Nothing

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' Setting True hides the extra columns and the select column and makes the name column
    ''' read-only. It also changes what RefreshMe collects, so it should be set before refreshing.
    ''' </summary>
    Property SimpleRecorderSelection() As Boolean
        Get
            Return Not colSelect.Visible
        End Get
        Set(ByVal Value As Boolean)
            colName.ReadOnly = Value
            colConnected.Visible = Not Value
            colAVI.Visible = Not Value
            colCalibrated.Visible = Not Value
            colSelect.Visible = Not Value
        End Set
    End Property

    Public Function GetSelectedDevice() As KnownReferenceVideoDevices

        ' Returns Nothing before the first refresh or with no row selected; only the first
        ' selected row is used.
        If deviceGrid.SelectedRows.Count = 0 OrElse m_Devices Is Nothing Then Return Nothing

        'Find the index of the row selected and find the device at that index
        Return m_Devices(deviceGrid.SelectedRows(0).Index)
    End Function

    Public Event SelectionMade(ByVal selectedDevice As KnownReferenceVideoDevices)

    Public Sub RefreshMe()

        m_Devices = New List(Of KnownReferenceVideoDevices)

        ' First look at devices in AVI directory

        Dim sName As New StringBuilder(260)

        ' Recorder devices are walked by index. An entry is added only for a non-zero handle whose
        ' name lookup returns 1.
        Dim NumberDevicesInAviDirectory As Integer = ViewVideo_GetDeviceCount(DataTypes.DVDeviceType.VIDEO_RECORDER)

        For iDeviceID As Integer = 0 To NumberDevicesInAviDirectory - 1

            Dim hDevice As IntPtr = ViewVideo_GetDeviceHandleFromIndex(iDeviceID, DataTypes.DVDeviceType.VIDEO_RECORDER)
            If Not hDevice = IntPtr.Zero Then
                Dim En As Boolean = (ViewVideo_GetEnabled(hDevice) <> 0)
                ' Simple mode includes disabled recorders too. Recorders are added as connected
                ' but not calibrated.
                If SimpleRecorderSelection OrElse En Then
                    If ViewVideo_GetDeviceName(hDevice, sName) = 1 Then
                        Dim oDevice As KnownReferenceVideoDevices
                        oDevice = New KnownReferenceVideoDevices(sName.ToString, False, True, False)
                        m_Devices.Add(oDevice)
                    End If
                End If
            End If

        Next

        If Not SimpleRecorderSelection Then

            ' Each calibration either marks a listed device as calibrated, keeping its Connected
            ' flag, or adds a new calibrated, unconnected entry. With Option Compare Text the
            ' match ignores case, so a calibration for "cama" updates a connected recorder "CamA"
            ' to Connected True, Calibrated True.
            Dim NumberOfReferenceVideoCalibrations As Integer = ViewVideo_GetNumberOfReferenceVideoCalibrations
            For ReferenceVideoCalibrationIndex As Integer = 0 To NumberOfReferenceVideoCalibrations - 1
                ViewVideo_GetReferenceVideoCalibrationDeviceName(ReferenceVideoCalibrationIndex, sName)

                Dim Found As Boolean = False
                For i As Integer = 0 To m_Devices.Count - 1
                    ' Exit For means only the first matching entry is updated.
                    If m_Devices(i).DeviceID = sName.ToString Then
                        m_Devices(i) = New KnownReferenceVideoDevices(m_Devices(i).DeviceID, False, m_Devices(i).Connected, True)
                        Found = True
                        Exit For
                    End If
                Next

                If Not Found Then
                    Dim oDevice As KnownReferenceVideoDevices
                    oDevice = New KnownReferenceVideoDevices(sName.ToString, False, False, True)
                    m_Devices.Add(oDevice)
                End If
            Next

            ' Now add any devices that have an AVI in the current manifest
            Dim CaptureManifestCurrent As New CaptureManifest
            ' The manifest must be read before NumAviFileNames and AviFileName give its contents.
            CaptureManifestCurrent.ReadFromDLLProgModeCurrent()
            For AviFileIndex As Integer = 0 To (CaptureManifestCurrent.NumAviFileNames - 1)
                Dim AviFileName As String = CaptureManifestCurrent.AviFileName(AviFileIndex)
                Dim DeviceName As New StringBuilder(260)
                Dim DeviceAlias As New StringBuilder(260)
                ViewVideo_GetDeviceInfoFromAviFileName(AviFileName, DeviceName, DeviceAlias)

                Dim Found As Boolean = False
                For i As Integer = 0 To m_Devices.Count - 1
                    If m_Devices(i).DeviceID = DeviceName.ToString Then
                        ' The matched entry becomes AVI-backed: m_DeviceID turns into the file
                        ' path while Connected and Calibrated are kept. For example, a calibrated
                        ' "CamB" matched by an AVI that resolves to "CamB" becomes IsAvi,
                        ' Connected False, Calibrated True.
                        m_Devices(i) = New KnownReferenceVideoDevices(AviFileName, True, m_Devices(i).Connected, m_Devices(i).Calibrated)
                        Found = True
                        Exit For
                    End If
                Next

                If Not Found Then
                    Dim oDevice As KnownReferenceVideoDevices
                    ' An AVI whose device is not yet listed is added as neither connected nor
                    ' calibrated.
                    oDevice = New KnownReferenceVideoDevices(AviFileName, True, False, False)
                    m_Devices.Add(oDevice)
                End If
            Next

        End If

        'Force a refresh for setting the datasource
        deviceGrid.AutoGenerateColumns = False
        ' With AutoGenerateColumns off, only the designer-defined columns are shown for the bound
        ' list.
        deviceGrid.DataSource = m_Devices
        deviceGrid.Refresh()

    End Sub

    Private Sub deviceGrid_CellClick(ByVal sender As Object, _
                                     ByVal e As DataGridViewCellEventArgs) Handles deviceGrid.CellClick
        ' Only clicks in the select column choose a device. Header clicks arrive with RowIndex -1,
        ' which SelectDevice ignores.
        If e.ColumnIndex = deviceGrid.Columns("colSelect").Index Then

            'User clicks the select button to choose a device
            SelectDevice(e.RowIndex)

        End If
    End Sub

    Private Sub SelectDevice(ByVal iDeviceInList As Integer)
        If Not iDeviceInList = -1 Then
            ' The entry is read from the bound DataSource, which is the list built by the latest
            ' RefreshMe.
            Dim oDevice As KnownReferenceVideoDevices = DirectCast(deviceGrid.DataSource, List(Of KnownReferenceVideoDevices))(iDeviceInList)
            RaiseEvent SelectionMade(oDevice)
        End If

    End Sub

    ''' <summary>
    ''' Always refreshes, but auto-selects only when ViewVideo_GetBackdropDevice returns 0 and the
    ''' grid has rows. With bEnabledOnly it raises SelectionMade for the first entry whose device
    ''' handle is found and enabled, and for none if no entry qualifies; otherwise it selects row 0.
    ''' </summary>
    Public Sub SelectFirst(bEnabledOnly As Boolean)

        RefreshMe()

        'Auto open dialog if backdrop does not exist
        Dim sBackDropName As New StringBuilder(260)
        If ViewVideo_GetBackdropDevice(sBackDropName) = 0 Then
            If deviceGrid.RowCount > 0 Then

                If bEnabledOnly Then
                    Dim l As List(Of KnownReferenceVideoDevices) = DirectCast(deviceGrid.DataSource, List(Of KnownReferenceVideoDevices))
                    If l IsNot Nothing Then
                        For i As Integer = 0 To l.Count - 1
                            Dim oVD As KnownReferenceVideoDevices = l(i)
                            ' The lookup uses DeviceID, so an AVI entry is checked under its
                            ' resolved device name.
                            Dim h As IntPtr = ViewVideo_GetDeviceHandleFromName(oVD.DeviceID)
                            If Not h = IntPtr.Zero Then
                                Dim En As Boolean = (ViewVideo_GetEnabled(h) <> 0)
                                If En Then
                                    SelectDevice(i)
                                    Exit For
                                End If
                            End If
                        Next
                    End If
                Else
                    SelectDevice(0)
                End If

            End If

        End If

    End Sub

    Private Sub deviceGrid_CellToolTipTextNeeded( _
                                     ByVal sender As Object, _
                                     ByVal e As DataGridViewCellToolTipTextNeededEventArgs) _
                                     Handles deviceGrid.CellToolTipTextNeeded

        ' Cleared first, so other columns and header cells show no tooltip.
        e.ToolTipText = ""

        Dim iRowIndex As Integer = e.RowIndex
        Dim iCol As Integer = e.ColumnIndex

        ' Only cells in the first column of data rows get a tooltip, showing the alias and the
        ' device ID.
        If Not iRowIndex = -1 AndAlso iCol = 0 Then

            Dim lVideoDevices As List(Of KnownReferenceVideoDevices) = TryCast(deviceGrid.DataSource, List(Of KnownReferenceVideoDevices))
            If Not lVideoDevices Is Nothing Then
                e.ToolTipText = lVideoDevices(iRowIndex).Name & ": " & lVideoDevices(iRowIndex).DeviceID
            End If

        End If

    End Sub

End Class

Friend Class VideoDeviceSelectorPopup

    Public Event SelectionMade(ByVal selectedDevice As VideoDeviceSelector.KnownReferenceVideoDevices)

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        AddHandler m_DeviceSelector.SelectionMade, AddressOf SelectionMadeHandler

    End Sub

    Public Sub SelectFirst(bEnabledOnly As Boolean)
        m_DeviceSelector.SelectFirst(bEnabledOnly)
    End Sub

    Private Sub SelectionMadeHandler(ByVal selectedDevice As VideoDeviceSelector.KnownReferenceVideoDevices)
        RaiseEvent SelectionMade(selectedDevice)
    End Sub

    Private Sub VideoDeviceSelectorPopup_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        ' The popup closes whenever it loses activation, unless m_ActiveForm refers to this form.
        If Not m_ActiveForm Is Me Then Me.Close()
    End Sub

    Private Sub VideoDeviceSelectorPopup_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Me.Visible Then
            ' The device list is rebuilt each time the popup becomes visible, not when it is
            ' hidden.
            m_DeviceSelector.RefreshMe()
        End If
    End Sub

End Class
