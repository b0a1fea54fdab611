' Collects a joint model file and a static pose tracks file, then builds a skeleton from them. On
' load, the joint path defaults to mocap.jnt in the application folder. The pose path comes from
' the current marker set's capture manifest entry, preferring the .trb name and falling back to
' .trc. Two browse buttons can replace either path through the same open dialog. Create Model
' passes both paths to Model_CreateOrthotrakSkeleton and then closes the form.
Option Strict Off
Option Explicit On
Partial Friend Class CreateOrthotrakModelForm
	Inherits coRTex.SmartForm
	
	
	Private Sub BrowseForInitPosefile_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles BrowseForInitPosefile.Click
		' Any error while setting up or showing the dialog jumps to CancelError, so the text box
		' keeps its old value.
		On Error GoTo CancelError
		BrowserOpen.Title = "Select Static Pose"
		BrowserOpen.Filter = "EVa Tracks Files|*.trc;*.trb"
		BrowserOpen.FilterIndex = 1
		BrowserOpen.DefaultExt = ".trc"
		BrowserOpen.CheckFileExists = True
		BrowserOpen.CheckPathExists = True
		BrowserOpen.RestoreDirectory = True
		' Starts in the process's current directory, while the joint browser starts in the
		' application folder.
		BrowserOpen.InitialDirectory = CurDir()
		' Cancelling leaves the existing path in the text box unchanged.
		If BrowserOpen.ShowDialog() <> DialogResult.OK Then Exit Sub
		InitPoseFile.Text = BrowserOpen.FileName
		Exit Sub
CancelError:
	End Sub
	
	
	Private Sub BrowseForJntFile_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles BrowseForJntFile.Click
		On Error GoTo CancelError
		BrowserOpen.Title = "Select Joint Model"
		BrowserOpen.Filter = "Joint Models|*.jnt"
		BrowserOpen.FilterIndex = 1
		BrowserOpen.DefaultExt = ".jnt"
		BrowserOpen.CheckFileExists = True
		BrowserOpen.CheckPathExists = True
		BrowserOpen.RestoreDirectory = True
		BrowserOpen.InitialDirectory = My.Application.Info.DirectoryPath
		If BrowserOpen.ShowDialog() <> DialogResult.OK Then Exit Sub
		JointFile.Text = BrowserOpen.FileName
		Exit Sub
CancelError:
	End Sub
	
	
	Private Sub Cancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Cancel.Click
		Me.Close()
	End Sub
	
	
	Private Sub CreateModel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CreateModel.Click
		
		Cursor.Current = Cursors.WaitCursor
		' Both paths are passed exactly as they appear in the text boxes, whether pre-filled or
		' browsed.
		Call Model_CreateOrthotrakSkeleton(JointFile.Text, InitPoseFile.Text)
		Me.Close()
		' The cursor is reset only after the form has been closed.
		Cursor.Current = Cursors.Default
	End Sub
	
	Private Sub CreateOrthotrakModelForm_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim CurrentMarkerSet As Integer
        CurrentMarkerSet = Orion_GetMainMarkerSet(CONTEXT_THIS, 0)
        ' A result of -1 means no marker set is selected, so the method returns before filling
        ' either path field.
        If (CurrentMarkerSet = -1) Then
            MsgBox("No MarkerSet selected.")
            Exit Sub
        End If

        Dim rData As CaptureManifest
        rData = New CaptureManifest
        Call rData.ReadFromDLLProgModeCurrent()

        Dim initPoseFileName As String

        initPoseFileName = rData.MarkerSetFiles(CurrentMarkerSet).TrbFileName

        ' A missing or empty .trb name falls back to the .trc name of the same marker set.
        If (initPoseFileName Is Nothing OrElse initPoseFileName.Length = 0) Then
            initPoseFileName = rData.MarkerSetFiles(CurrentMarkerSet).TrcFileName
        End If

        JointFile.Text = My.Application.Info.DirectoryPath & "\mocap.jnt"
        InitPoseFile.Text = initPoseFileName
    End Sub
End Class
