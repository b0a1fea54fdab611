' Extends a file-open dialog for capture files so it previews the chosen capture and offers to
' load its setup. When the selected name changes, RefreshMe reads the capture's manifest and looks
' for a calibration file. It takes the setup name first, or else a .cal file next to the VC file.
' It blanks the per-marker-set result file names before showing the outline and appends the
' calibration name to the checkbox label. The load-setup choice is Shared, so it carries over
' between dialogs and is kept in the config group LoadCaptureDialog.
Imports System
Imports System.Collections.Generic
Imports System.Text
Imports System.Windows.Forms
Imports System.ComponentModel
Imports FileDialogExtenders

Imports CortexTypes

Partial Class LoadCaptureEx
    Inherits FileDialogControlBase

    Private m_bPost As Boolean, m_SelectedFile As String = Nothing
    ''' <summary>
    ''' Every new dialog starts its checkbox from this value. Read and Write and each checkbox
    ''' change update it.
    ''' </summary>
    Private Shared m_bLoadCal As Boolean = False    ' should persist among all uses

    Public Sub New(ByVal bPost As Boolean, ByVal bCanLoadCal As Boolean)
        InitializeComponent()

        If bPost Then
            Me.FileDlgCaption = My.Resources.strLoadCapture
        Else
            Me.FileDlgCaption = My.Resources.strLoadCaptureLive
        End If

        m_cbLoadCal.Text = My.Resources.strLoadSetup
        m_cbLoadCal.Visible = bCanLoadCal
        m_cbLoadCal.Checked = m_bLoadCal

        ' The VC-in-post checkbox appears only for post loads and only when
        ' IsCameraTrackerLicensed returns True.
        m_cbLoadVCPost.Visible = bPost AndAlso IsCameraTrackerLicensed()

        m_bPost = bPost
    End Sub

    Private Sub LoadCaptureEx_FileNameChanged(ByVal sender As System.Windows.Forms.IWin32Window, ByVal filePath As String) Handles Me.FileNameChanged
        m_SelectedFile = filePath
        RefreshMe()
    End Sub

    Private Sub RefreshMe()

        Dim capFile As String = m_SelectedFile
        Dim calFileName As String = Nothing

        ' Only a real .cap name is previewed. The *.cap pattern the dialog starts with, an empty
        ' name or another extension clears the outline instead.
        If StrLen(capFile) > 0 AndAlso capFile.EndsWith(".cap") AndAlso Not capFile.EndsWith("*.cap") Then
            Dim oManifest As New CaptureManifest
            oManifest.ReadFromFile(capFile)

            calFileName = oManifest.SetupFileName
            If StrLen(calFileName) <= 0 Then
                ' calibration file not found as setup, check the VC file
                calFileName = oManifest.VCFileName
                If StrLen(calFileName) > 0 Then
                    ' figure out the calibration filename from the vc filename
                    calFileName = calFileName.Remove(calFileName.Length - 4, 4)
                    calFileName += ".cal"

                    If Not IO.File.Exists(calFileName) Then
                        ' calibration not found as VC file neigbhbor
                        calFileName = Nothing
                    End If
                End If
            End If

            ' clear all obsolete file info
            oManifest.UnnamedTrbFileName = Nothing
            oManifest.UnnamedTrcFileName = Nothing
            ' The manifest here is a local copy used only for display, so blanking these names
            ' hides those files from the outline without this method saving anything.
            Dim iMarkerSet As Integer
            For iMarkerSet = 0 To oManifest.NumMarkerSets - 1
                oManifest.MarkerSetFiles(iMarkerSet).TrbFileName = Nothing
                oManifest.MarkerSetFiles(iMarkerSet).TrcFileName = Nothing
                oManifest.MarkerSetFiles(iMarkerSet).HtrFileName = Nothing
                oManifest.MarkerSetFiles(iMarkerSet).GtrFileName = Nothing
                oManifest.MarkerSetFiles(iMarkerSet).RetargetHtrFileName = Nothing
                oManifest.MarkerSetFiles(iMarkerSet).RetargetGtrFileName = Nothing
                oManifest.MarkerSetFiles(iMarkerSet).EvtFileName = Nothing
            Next

            m_Outline.SetToManifest(oManifest)
            m_Outline.ExpandAll()
        Else
            m_Outline.ClearAllFiles()
        End If

        ' Resetting the label on each refresh keeps earlier calibration names from piling up. The
        ' text Filename_GetName puts into the 260-character buffer is then quoted after the label.
        m_cbLoadCal.Text = My.Resources.strLoadSetup
        If Not IsNothing(calFileName) Then
            Dim buf As New System.Text.StringBuilder(260)
            EVaRT_dll_Declarations.Filename_GetName(calFileName, buf)
            m_cbLoadCal.Text += " '" + buf.ToString + "'"
        End If

    End Sub

    Public ReadOnly Property LoadCal() As Boolean
        Get
            Return m_cbLoadCal.Checked
        End Get
    End Property
    Public ReadOnly Property LoadVCInPost() As Boolean
        Get
            Return m_cbLoadVCPost.Checked
        End Get
    End Property

    ''' <summary>
    ''' Storing the choice in the Shared field makes it the starting state for later dialogs and for
    ''' Write.
    ''' </summary>
    Private Sub m_cbLoadCal_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles m_cbLoadCal.CheckedChanged
        m_bLoadCal = m_cbLoadCal.Checked
        RefreshMe()
    End Sub

    ''' <summary>
    ''' Read and Write use the same group and key, so a value written at one run is read back at the
    ''' next. ReadValue is given True along with the key.
    ''' </summary>
    Public Shared Sub Read(ByVal reader As ConfigFileReader)

        reader.EnterGroup("LoadCaptureDialog")

        m_bLoadCal = reader.ReadValue("LoadCal", True)

        reader.ExitGroup()

    End Sub

    Public Shared Sub Write(ByVal writer As ConfigFileWriter)

        writer.BeginGroup("LoadCaptureDialog")

        writer.WriteValue("LoadCal", m_bLoadCal)

        writer.EndGroup()

    End Sub

End Class
