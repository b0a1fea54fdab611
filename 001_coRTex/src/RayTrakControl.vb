' Adapts a live-stream control with diagnostics, recording flags and residual thresholds. Each
' marker set gets a diagnostic whose buttons reset IDs and either open a prop fix dialog or start
' a refit. The residual thresholds are read from and written to the config file and returned by
' GetData. A refit runs in two stages: the marker set becomes the main one and NewSubject opens,
' then the refit skeleton dialog opens when NewSubject closes. While that dialog is visible,
' selection and model-edit notifications are forwarded to it. Option Compare Text makes the string
' comparisons in GetData case-insensitive.
Option Compare Text

Imports System.Text
Imports System.Windows.Forms
Imports System.ComponentModel
Imports coRTex.EVaRT_dll_Declarations
Imports System.Drawing

Friend Class RayTrakControl

    ''' <summary>
    ''' This is both the panel returned by CreateSettingsUI and the store for the four residual
    ''' thresholds that ReadSettings, WriteSettings and GetData use.
    ''' </summary>
    Private m_Settings As New LiveStreamControl_DiagnosticSettings ' Levels that will be passed to the diagnostics
    ''' <summary>
    ''' It is declared WithEvents so its Closing event can put the display back to a single pane
    ''' after a refit.
    ''' </summary>
    Private WithEvents m_RefitSkeletonDialog As New RayTrakRefitSkeletonDialog

    ''' <summary>
    ''' The calibration dialog is built after InitializeComponent because it takes
    ''' m_diagCalibration, which must already exist; one instance is then reused for every click of
    ''' the calibration button.
    ''' </summary>
    Public Sub New()
        InitializeComponent()

        ' Create calibration dialog components
        m_FixCalibrationDialog = New FixCalibration(Me.m_diagCalibration)

        ' Set calibration pass masks
        m_FixCalibrationDialog.MaskBeforeRefine = False

        m_FixCalibrationDialog.RefinePrompt = "Instruct the people in the volume to begin walking around their space." + vbCrLf + _
            "Press 'Next' to begin refining the calibration."
        m_FixCalibrationDialog.RefineInstruction = "Allow each person to walk all throughout their area of the volume. Press 'Next' when done."
    End Sub

    ''' <summary>
    ''' Segment is reported as the selection type only while the refit dialog is shown; at all other
    ''' times the type is none.
    ''' </summary>
    Protected Overrides Function DoGetTypeForSelection() As Integer
        If m_RefitSkeletonDialog.Visible Then Return EditorTypes.Segment
        Return EditorTypes.None
    End Function

    Protected Overrides Sub DoSelectionChanged()
        MyBase.DoSelectionChanged()
        If m_RefitSkeletonDialog.Visible Then m_RefitSkeletonDialog.SelectionChanged()
    End Sub

    Protected Overrides Sub DoModelEdited(ByVal EditType As Integer)
        MyBase.DoModelEdited(EditType)
        If m_RefitSkeletonDialog.Visible Then m_RefitSkeletonDialog.ModelEdited(EditType)
    End Sub

    ''' <summary>
    ''' The marker set name is read into a 256-character buffer. Props get Reset ID and Fix buttons.
    ''' Other marker sets get a light plus Reset ID and Refit buttons. Button 3 is hidden in both
    ''' cases. CallbackData carries the marker set index that the button handlers read back.
    ''' </summary>
    Protected Overrides Function CreateMarkerSetDiagnostic(ByVal iMarkerSet As Integer) As LiveStreamDiagnostic
        'Add a new diagnostic
        Dim sMarkerSetName As New StringBuilder(256)
        Orion_GetMarkerSetName(CAP_LIVE, iMarkerSet, sMarkerSetName)
        Dim NewDiagnostic As LiveStreamDiagnostic = New LiveStreamDiagnostic
        NewDiagnostic.DiagnosticName = sMarkerSetName.ToString()
        NewDiagnostic.ShowButton1 = False
        NewDiagnostic.ShowButton2 = True
        NewDiagnostic.CallbackData = iMarkerSet
        ' A nonzero result from MarkerSet_IsProp marks the set as a prop.
        Dim bIsProp As Boolean = Not (MarkerSet_IsProp(iMarkerSet) = 0)
        If bIsProp Then
            NewDiagnostic.ShowButton1 = True
            NewDiagnostic.Button1Text = "Reset ID"
            AddHandler NewDiagnostic.Button1Callback, AddressOf MarkerSetDiagnostic_ResetID
            NewDiagnostic.DiagnosticType = "Prop"
            NewDiagnostic.ShowButton2 = True
            NewDiagnostic.Button2Text = "Fix"
            AddHandler NewDiagnostic.Button2Callback, AddressOf PropDiagnostic_FixDiagnostic
            NewDiagnostic.ShowButton3 = False
        Else
            NewDiagnostic.DiagnosticType = "MarkerSet"
            NewDiagnostic.ShowLight = True
            NewDiagnostic.ShowButton1 = True
            NewDiagnostic.Button1Text = "Reset ID"
            AddHandler NewDiagnostic.Button1Callback, AddressOf MarkerSetDiagnostic_ResetID
            NewDiagnostic.ShowButton2 = True
            NewDiagnostic.Button2Text = "Refit"
            AddHandler NewDiagnostic.Button2Callback, AddressOf MarkerSetDiagnostic_Refit
            NewDiagnostic.ShowButton3 = False
        End If
        NewDiagnostic.CallbackData = iMarkerSet
        Return NewDiagnostic
    End Function

    Protected Overrides Function CreateEncoderDiagnostic(ByVal iEncoder As Integer) As LiveStreamDiagnostic
        ' No encoders in RayTrak
        Return Nothing
    End Function

    Protected Overrides Function CreateSettingsUI() As System.Windows.Forms.Control
        Return m_Settings
    End Function

    ''' <summary>
    ''' A new FixCameraNetwork is created on each click, unlike the calibration dialog, which is
    ''' shared.
    ''' </summary>
    Private Sub m_diagCameraNetwork_Button1Callback(ByVal Sender As LiveStreamDiagnostic, ByVal Args As LiveStreamDiagnostic.EventArgs) Handles m_diagCameraNetwork.Button1Callback
        OpenDialog(Sender, New FixCameraNetwork(Sender))
    End Sub

    Private Sub m_diagCalibration_Button1Callback(ByVal Sender As LiveStreamDiagnostic, ByVal Args As LiveStreamDiagnostic.EventArgs) Handles m_diagCalibration.Button1Callback
        OpenDialog(Sender, m_FixCalibrationDialog)
    End Sub

    Private Sub PropDiagnostic_FixDiagnostic(ByVal Sender As LiveStreamDiagnostic, ByVal Args As LiveStreamDiagnostic.EventArgs)
        OpenDialog(Sender, New FixProp(Sender, CType(Sender.CallbackData, Integer)))
    End Sub

    ''' <summary>
    ''' This is the first stage of a refit. The FormClosing handler added here is removed in
    ''' NewSubjectDone, so each refit click leads to exactly one opening of the refit dialog.
    ''' </summary>
    Private Sub MarkerSetDiagnostic_Refit(ByVal Sender As LiveStreamDiagnostic, ByVal Args As LiveStreamDiagnostic.EventArgs)
        ' Setup two pane display
        MainForm.GraphicsControl.ChangePaneConfiguration(GraphicsDisplay.PaneConfiguration.LeftRight, Nothing, 0)
        MainForm.GraphicsControl.BindPane(1, TYPE_3D, Nothing, "")
        MainForm.GraphicsControl.BindPane(3, -TYPE_3D, Nothing, "")

        ' Set new markerset as main markerset
        Orion_SetMainMarkerSet(CONTEXT_THIS, CInt(Args.CallbackData))

        ' Open the segment editor
        AddHandler NewSubject.FormClosing, AddressOf NewSubjectDone
        ' NewSubjectDone runs when this form closes and carries the refit on to the segment
        ' dialog.
        NewSubject.LoadOrPop()
    End Sub

    ''' <summary>
    ''' IDs are reset by name, so the index in CallbackData is first turned into the marker set
    ''' name, which is also shown in the status bar.
    ''' </summary>
    Private Sub MarkerSetDiagnostic_ResetID(ByVal Sender As LiveStreamDiagnostic, ByVal Args As LiveStreamDiagnostic.EventArgs)
        Dim sMarkerSetName As New StringBuilder(256)
        MarkerSet_GetName(CInt(Args.CallbackData), sMarkerSetName)
        MarkerSet_ResetIDs(sMarkerSetName.ToString)
        SetStatusBarText("Reset ID for " + sMarkerSetName.ToString, True)
    End Sub

    ''' <summary>
    ''' The handler is removed first so that later closings of NewSubject, opened some other way, do
    ''' not start the refit dialog.
    ''' </summary>
    Private Sub NewSubjectDone(ByVal Sender As Object, ByVal e As FormClosingEventArgs)
        RemoveHandler NewSubject.FormClosing, AddressOf NewSubjectDone

        ' Setup two pane display
        MainForm.GraphicsControl.ChangePaneConfiguration(GraphicsDisplay.PaneConfiguration.LeftRight, Nothing, 0)
        MainForm.GraphicsControl.BindPane(1, TYPE_3D, Nothing, "")
        MainForm.GraphicsControl.BindPane(3, -TYPE_3D, Nothing, "")

        ' Open the segment editor
        m_RefitSkeletonDialog.LoadOrPop()
    End Sub

    ''' <summary>
    ''' This restores the single-pane layout with pane 1 bound to 3D once the refit dialog closes.
    ''' </summary>
    Private Sub RefitSkeletonDialog_Closing(ByVal Sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles m_RefitSkeletonDialog.Closing
        ' Change display mode back
        MainForm.GraphicsControl.ChangePaneConfiguration(GraphicsDisplay.PaneConfiguration.SinglePane, Nothing, 0)
        MainForm.GraphicsControl.BindPane(1, TYPE_3D, Nothing, "")
    End Sub

    ''' <summary>
    ''' The recording flags return 1 for VCX, AVI, TRB and EVT and 0 for ANB, WAV, TRC, CGV, EMG and
    ''' ADD.
    ''' </summary>
    Protected Overrides Function RecordVCX() As Integer
        Return 1
    End Function

    Protected Overrides Function RecordANB() As Integer
        Return 0
    End Function

    Protected Overrides Function RecordAVI() As Integer
        Return 1
    End Function

    Protected Overrides Function RecordWAV() As Integer
        Return 0
    End Function

    Protected Overrides Function RecordTRC() As Integer
        Return 0
    End Function

    Protected Overrides Function RecordTRB() As Integer
        Return 1
    End Function

    Protected Overrides Function RecordEVT() As Integer
        Return 1
    End Function

    Protected Overrides Function RecordCGV() As Integer
        Return 0
    End Function

    Protected Overrides Function RecordEMG() As Integer
        Return 0
    End Function

    Protected Overrides Function RecordADD() As Integer
        Return 0
    End Function


    ''' <summary>
    ''' The result is 0 when DataName matches one of the four threshold names and -1 otherwise, with
    ''' DataValue left as Nothing. Each match jumps to lEnd, so later names are not tested. For
    ''' example, "systemmonitor2dresidualfail" still matches under text comparison and returns
    ''' Residual2DRed.
    ''' </summary>
    Protected Overrides Function GetData(ByVal DataName As String, ByRef DataValue As Object) As Integer
        DataValue = Nothing
        If DataName = "SystemMonitor3dResidualWarn" Then DataValue = m_Settings.Residual3DYellow : GoTo lEnd
        If DataName = "SystemMonitor3dResidualFail" Then DataValue = m_Settings.Residual3DRed : GoTo lEnd
        If DataName = "SystemMonitor2dResidualWarn" Then DataValue = m_Settings.Residual2DYellow : GoTo lEnd
        If DataName = "SystemMonitor2dResidualFail" Then DataValue = m_Settings.Residual2DRed : GoTo lEnd
lEnd:
        Return CInt(IIf(DataValue Is Nothing, -1, 0))
    End Function

    ''' <summary>
    ''' The base settings are read first. A missing key falls back to its default: 1.0 for the 2D
    ''' error threshold, 0.5 for the 2D warning, 1.75 for the 3D error and 1.0 for the 3D warning.
    ''' WriteSettings uses the same key names, so values saved there are read back here.
    ''' </summary>
    Protected Overrides Sub ReadSettings(ByVal Reader As ConfigFileReader)
        MyBase.ReadSettings(Reader)
        m_Settings.Residual2DRed = Reader.ReadValue("ResidualErrorThreshold2D", 1.0#)
        m_Settings.Residual2DYellow = Reader.ReadValue("ResidualWarningThreshold2D", 0.5#)
        m_Settings.Residual3DRed = Reader.ReadValue("ResidualErrorThreshold3D", 1.75#)
        m_Settings.Residual3DYellow = Reader.ReadValue("ResidualWarningThreshold3D", 1.0#)
    End Sub

    Protected Overrides Sub WriteSettings(ByVal Writer As ConfigFileWriter)
        MyBase.WriteSettings(Writer)
        Writer.WriteValue("ResidualErrorThreshold2D", m_Settings.Residual2DRed)
        Writer.WriteValue("ResidualWarningThreshold2D", m_Settings.Residual2DYellow)
        Writer.WriteValue("ResidualErrorThreshold3D", m_Settings.Residual3DRed)
        Writer.WriteValue("ResidualWarningThreshold3D", m_Settings.Residual3DYellow)
    End Sub


#Region "Diagnostics"
    ''' <summary>
    ''' This is created once in the constructor and handed to OpenDialog on every calibration button
    ''' click.
    ''' </summary>
    Private m_FixCalibrationDialog As FixCalibration = Nothing
#End Region
End Class
