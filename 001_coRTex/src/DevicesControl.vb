' Builds and maintains the device tree shown in this control and supplies the editor panel for
' whichever node is selected. TreeRebuilder is registered with DevicesTree in Load. It creates
' five category roots and then fills them from the mocap glove list, the video and audio capture
' lists and the async device layer, tagging each node with the object it represents. GetEditor
' maps the selected node's tag to one of the editor controls, which are created once and reused,
' and the selection handlers keep the glove sensor converter and the glove DOF children in step
' with the selection. A 500 ms timer recolors async device nodes and refreshes their state, and
' Option Compare Text makes the file's = and Select Case string matches case-insensitive.
Option Compare Text
Imports CorTexTypes
Imports SylaFen
Imports System.Runtime.InteropServices
Imports System.Text
Imports System.ComponentModel
Imports DevComponents.DotNetBar
Friend Class DevicesControl

    ''' <summary>
    ''' Enum values double as indices into tree.Nodes, so their order must match topNodesStrings,
    ''' which TreeRebuilder adds in list order.
    ''' </summary>
    Public Enum topNodes
        Encoders
        ForcePlates
        EMGsAndIMUs
        EyeTrackers
        Gloves
    End Enum

    Public Const DEVICE_NI As Integer = 1
    Public Const DEVICE_ME6000 As Integer = 2
    Public Const DEVICE_MQ16 As Integer = 3
    ''' <summary>
    ''' DEVICE_GLOVES has the same value, 4, as topNodes.Gloves, which is the only value
    ''' RefreshDevice reacts to.
    ''' </summary>
    Public Const DEVICE_GLOVES As Integer = 4

    Private bInitialized As Boolean = False
    ''' <summary>
    ''' Editors and connect buttons are created once per control and retargeted by GetEditor on each
    ''' selection, so their state outlives tree rebuilds.
    ''' </summary>
    Private GloveEditor As New CybergloveEditor

    Private ShapehandEditor As New ShapehandEditor

    Private ConnectControl As New CybergloveControlButton
    Private ShapehandControl As New ShapehandControlButton

    Private VideoManager As RefVideoManager = Nothing
    Private AudioManager As RefAudioManager = Nothing
    Private VideoManagerEditor As New RefVideoManagerEditor
    Private AudioManagerEditor As New RefAudioManagerEditor
    Public CaptureVideoEditor As New VideoCaptureDeviceEditor
    Public GenericDeviceManagerEditor As New GenericDeviceManagerEditor
    Private GenericDeviceEditor As New GenericDeviceEditor

    ''' <summary>
    ''' Flat list of every async device node at any depth, cleared and refilled by AddDeviceNodes;
    ''' the refresh timer walks it to recolor and refresh devices.
    ''' </summary>
    Private AsyncDeviceNodes As New List(Of TreeNode)

    'Keep track of root node so that they can easily be expanded when the tree is rebuilt
    Private CyberNode As TreeNode = Nothing
    Private ShapeNode As TreeNode = Nothing
    Private AudioNode As TreeNode = Nothing
    Private VideoNode As TreeNode = Nothing
    Private AsyncNode As TreeNode = Nothing

    Private EncodersNode As TreeNode = Nothing
    Private ForcePlatesNode As TreeNode = Nothing
    Private EMGsandIMUsNode As TreeNode = Nothing
    Private EyeTrackersNode As TreeNode = Nothing
    Private GlovesNode As TreeNode = Nothing
    Private UnknownDevicesNode As TreeNode = Nothing

    ''' <summary>
    ''' Display text of the category roots, in the same order as the topNodes enum.
    ''' </summary>
    Private topNodesStrings As New List(Of String)(New String() {
                                     "Encoders",
                                     "Force Plates",
                                     "EMGs and IMUs",
                                     "Eye Trackers",
                                     "Gloves"})

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        ' The test device entry is taken out of the Add menu at construction, so users never see
        ' it.
        btnAdd.SubItems.Remove(btnAddTestDevice)
    End Sub

    Private Sub DevicesControl_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        ' The tree spans the full width and ends 2 pixels above the Add button.
        DevicesTree.Size = New Size(Me.Width, btnAdd.Top - 2)
    End Sub

    ''' <summary>
    ''' Rebuild delegate for DevicesTree: clears the tree, adds the five category roots, then
    ''' appends gloves, video, audio and async devices before caching the root references that
    ''' RebuildMe uses to restore expansion.
    ''' </summary>
    Public Sub TreeRebuilder(tree As TreeView)
        Try
            ' The refresh timer is stopped while nodes are replaced, so no tick walks
            ' AsyncDeviceNodes mid-rebuild; if anything throws, it stays stopped until the next
            ' successful rebuild.
            TimerRefresh.Stop()
            tree.Nodes.Clear()
            ' The tree's own tag is a GenericDeviceTreeElement, which GetEditor maps to
            ' GenericDeviceManagerEditor.
            tree.Tag = New GenericDeviceTreeElement
            For Each topNode As String In topNodesStrings
                tree.Nodes.Add(topNode)
            Next
            AddCybergloveNodes(tree)
            AddShapehandNodes(tree)
            AddVideoNodes(tree)
            AddAudioNodes(tree)
            AddDeviceNodes(tree)

            ' Both glove families hang under the single Gloves root, so CyberNode and ShapeNode
            ' refer to the same node.
            CyberNode = tree.Nodes.Item(topNodes.Gloves)
            ShapeNode = tree.Nodes.Item(topNodes.Gloves)
            ' Indices 5 and 6 are the two roots appended after the five category roots by
            ' AddVideoNodes and AddAudioNodes.
            AudioNode = tree.Nodes.Item(5)
            VideoNode = tree.Nodes.Item(6)
            EncodersNode = tree.Nodes.Item(topNodes.Encoders)
            ForcePlatesNode = tree.Nodes.Item(topNodes.ForcePlates)
            EMGsandIMUsNode = tree.Nodes.Item(topNodes.EMGsAndIMUs)
            EyeTrackersNode = tree.Nodes.Item(topNodes.EyeTrackers)
            TimerRefresh.Interval = 500 ' ms
            TimerRefresh.Start()

        Catch ex As Exception
            Console.WriteLine("Exception in Tree Rebuilder " + ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Update delegate: only nodes tagged with a GenericDevice get their text recomputed from the
    ''' live device handle, so renamed async devices show their new names without a rebuild.
    ''' </summary>
    Public Sub TreeUpdater(node As TreeNode)
        Try
            Dim Device As GenericDevice = TryCast(node.Tag, GenericDevice)
            If Device IsNot Nothing Then
                node.Text = MakeAsyncDeviceNodeName(Device.GetHandle())
            End If
        Catch ex As Exception
            Console.WriteLine("Exception in Tree Rebuilder " + ex.ToString)
        End Try

    End Sub


    ''' <summary>
    ''' Rediscovers video capture devices, connects cameras only when the raw data source is
    ''' SOURCE_E1, then rebuilds the tree to show the new list.
    ''' </summary>
    Public Sub RefreshVideoList()
        Cursor.Current = Cursors.WaitCursor
        ViewVideo_DiscoverCaptureDevices(DVDeviceType.VIDEO_RECORDER)
        If RawData_GetSource() = SOURCE_E1 Then
            ViewVideo_ConnectCameras(DVDeviceType.VIDEO_RECORDER)
        End If
        RebuildMe()
        Cursor.Current = Cursors.Default
    End Sub


    Public Sub RefreshAudioList()
        Cursor.Current = Cursors.WaitCursor
        ViewVideo_DiscoverCaptureDevices(DVDeviceType.AUDIO_RECORDER)
        RebuildMe()
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Adds a root listing video capture devices; null handles from the device layer are skipped
    ''' and get no node.
    ''' </summary>
    Private Sub AddVideoNodes(tree As TreeView)

        Dim count As Integer
        Dim dev As IntPtr
        'Add the "Video Sources" node
        Dim videoSources As TreeNode = tree.Nodes.Add(My.Resources.strReferenceVideoSources)
        count = ViewVideo_GetDeviceCount(DVDeviceType.VIDEO_RECORDER)

        ' The manager is created lazily once and reused across rebuilds; its Items array is
        ' emptied in place and refilled from the current device list.
        If VideoManager Is Nothing Then
            VideoManager = New RefVideoManager
        End If
        videoSources.Tag = VideoManager
        Array.Clear(VideoManager.Items, 0, VideoManager.Items.Length)

        For i As Integer = 0 To count - 1
            dev = ViewVideo_GetDeviceHandleFromIndex(i, DVDeviceType.VIDEO_RECORDER)
            If dev <> IntPtr.Zero Then
                Dim VideoDeviceItem = New VideoCaptureDevice(dev)
                Dim VideoDevNode = New TreeNode(VideoDeviceItem.Name)
                VideoDevNode.Tag = VideoDeviceItem
                ' The manager and the tree node share the same VideoCaptureDevice instance, so
                ' edits made through either are seen by both.
                VideoManager.AddItem(VideoDeviceItem.Name, VideoDevNode.Tag)
                videoSources.Nodes.Add(VideoDevNode)
            End If
        Next

    End Sub

    Private Sub AddAudioNodes(tree As TreeView)

        Dim count As Integer
        Dim dev As IntPtr
        'Add the "Audio Sources" node
        Dim audioSources As TreeNode = tree.Nodes.Add(My.Resources.strReferenceAudioSources)

        If AudioManager Is Nothing Then
            AudioManager = New RefAudioManager
        End If
        ' Same lazy, reused manager pattern as video, but emptied through ClearItems before
        ' enumeration.
        AudioManager.ClearItems()

        count = ViewVideo_GetDeviceCount(DVDeviceType.AUDIO_RECORDER)
        Dim i As Integer

        For i = 0 To count - 1
            dev = ViewVideo_GetDeviceHandleFromIndex(i, DVDeviceType.AUDIO_RECORDER)
            If dev <> IntPtr.Zero Then
                Dim AudioDeviceItem = New AudioCaptureDevice(dev)
                Dim AudioDevNode = New TreeNode(AudioDeviceItem.Name)
                AudioDevNode.Tag = AudioDeviceItem
                AudioManager.AddItem(AudioDeviceItem.Name, AudioDevNode.Tag)
                audioSources.Nodes.Add(AudioDevNode)
            End If
        Next

        audioSources.Tag = AudioManager

        'Update our manager's editor
        AudioManagerEditor.Tag = AudioManager
        AudioManagerEditor.RefreshMe()

        CaptureVideoEditor.PopulateSoundDropdown()

    End Sub

    ''' <summary>
    ''' Scans all mocap devices and keeps only those whose type name is "Cybergloves", giving each a
    ''' Cyberglove wrapper, DOF children and a status color.
    ''' </summary>
    Private Sub AddCybergloveNodes(tree As TreeView)
        Try
            Dim count As Integer = MocapDevices_GetNumberOfDevices(True)
            Dim hr As Integer
            Dim devNameBuffer As New StringBuilder(256)
            ' Type names are read into a 25-character buffer and device names into a 256-character
            ' buffer.
            Dim devTypeBuffer As New StringBuilder(25)

            Dim devNode As TreeNode
            Dim gloveNode As TreeNode

            gloveNode = New TreeNode(My.Resources.strCybergloves)
            gloveNode.Tag = New CybergloveDeviceManager()
            ' The Cybergloves group node goes under the Gloves root; device nodes are attached to
            ' it below by matching its text.
            tree.Nodes(topNodes.Gloves).Nodes.Add(gloveNode)

            For i As Integer = 0 To count - 1
                hr = MocapDevices_GetDeviceTypeName(i, devTypeBuffer)
                Dim devTypeName As String = devTypeBuffer.ToString()
                If (devTypeName = "Cybergloves") Then

                    hr = MocapDevices_GetDeviceName(i, devNameBuffer)
                    devNode = New TreeNode(devNameBuffer.ToString())
                    Dim vDev As Cyberglove = New Cyberglove(i)
                    vDev.Enabled = MocapDevices_IsEnabled(i)
                    devNode.Tag = vDev

                    RebuildGloveNode(devNode)
                Else
                    Continue For
                End If
                SetNodeColor(devNode)

                ' A device node is placed under the Gloves child whose text equals the device type
                ' name, so the group node's resource text must read the same, ignoring case;
                ' setting devNode to Nothing marks it as placed for the check below.
                For j As Integer = 0 To tree.Nodes(topNodes.Gloves).Nodes.Count - 1
                    If tree.Nodes(topNodes.Gloves).Nodes(j).Text = devTypeBuffer.ToString Then
                        'Add the node under its type node in Gloves
                        tree.Nodes(topNodes.Gloves).Nodes(j).Nodes.Add(devNode)
                        devNode = Nothing
                    End If
                Next
                If (devNode IsNot Nothing) Then
                    Console.WriteLine("Cyberglove not added to tree: " + devNode.Name)
                End If
            Next
            If (tree.Nodes.Count > 0) Then
                ' Index 0 is the Encoders root.
                tree.Nodes(0).Expand()
            End If

        Catch ex As Exception
            Console.WriteLine(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Same flow as AddCybergloveNodes for devices whose type name is "Shapehand Gloves", wrapped
    ''' as ShapehandGlove; an unplaced node is dropped without a log line.
    ''' </summary>
    Private Sub AddShapehandNodes(tree As TreeView)
        Try
            Dim count As Integer = MocapDevices_GetNumberOfDevices(True)
            Dim hr As Integer
            Dim devNameBuffer As New StringBuilder(256)
            Dim devTypeBuffer As New StringBuilder(25)

            Dim devNode As TreeNode
            Dim gloveNode As TreeNode

            gloveNode = New TreeNode(My.Resources.strShapehandGloves)
            gloveNode.Tag = New ShapehandGlovesDeviceManager
            tree.Nodes(topNodes.Gloves).Nodes.Add(gloveNode)

            For i As Integer = 0 To count - 1
                hr = MocapDevices_GetDeviceTypeName(i, devTypeBuffer)
                Dim devTypeName As String = devTypeBuffer.ToString()
                If (devTypeName = "Shapehand Gloves") Then

                    hr = MocapDevices_GetDeviceName(i, devNameBuffer)
                    devNode = New TreeNode(devNameBuffer.ToString())
                    Dim VirtualDevice As ShapehandGlove = New ShapehandGlove(i)
                    VirtualDevice.Enabled = MocapDevices_IsEnabled(i)
                    devNode.Tag = VirtualDevice

                    RebuildGloveNode(devNode)
                Else
                    Continue For
                End If
                SetNodeColor(devNode)

                For j As Integer = 0 To tree.Nodes(topNodes.Gloves).Nodes.Count - 1
                    If tree.Nodes(topNodes.Gloves).Nodes(j).Text = devTypeBuffer.ToString Then
                        'Add the node under its type node in Gloves
                        tree.Nodes(topNodes.Gloves).Nodes(j).Nodes.Add(devNode)
                        devNode = Nothing
                    End If
                Next
            Next
            If (tree.Nodes.Count > 0) Then
                tree.Nodes(0).Expand()
            End If

        Catch ex As Exception
            Console.WriteLine(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Asks the device layer for devices using AsyncDeviceType.Unknown as the type filter and files
    ''' each device under the category root chosen from its reported type.
    ''' </summary>
    Private Sub AddDeviceNodes(tree As TreeView)
        AsyncDeviceNodes.Clear()
        Dim count As Integer = DEV_GetDeviceCount(AsyncDeviceType.Unknown)
        For deviceIdx As Integer = 0 To count - 1
            Dim dev As IntPtr = DEV_GetDevice(deviceIdx, AsyncDeviceType.Unknown)
            Dim type As Integer = DEV_GetType(dev)
            Dim parentNodeIndex As Integer = GetParentNodeIndexForAsyncDevice(type)
            AddDeviceNode(tree.Nodes(parentNodeIndex), dev)
        Next
    End Sub

    ''' <summary>
    ''' Builds the label "[type] name" from the device's type string and name, e.g. type "X" and
    ''' name "Y" give "[X] Y"; names starting with "Delsys" are returned unchanged.
    ''' </summary>
    Private Function MakeAsyncDeviceNodeName(dev As IntPtr) As String
        Dim devName As New StringBuilder(256)
        Dim typeName As New StringBuilder(256)

        Dim type As Integer = DEV_GetType(dev)
        Dim result As Integer = DEV_GetTypeString(type, typeName)
        result = DEV_GetName(dev, devName)

        'Special case Delsys types as the name already contains the type (ie Delsys Base)
        Dim start As String = devName.ToString()
        If (start.StartsWith("Delsys")) Then
            Return devName.ToString()
        Else
            Return "[" + typeName.ToString() + "] " + devName.ToString()
        End If

    End Function

    ''' <summary>
    ''' Recursive: adds a node for the device, records it in AsyncDeviceNodes, then does the same
    ''' for each child handle under the new node, so a base with two sensors yields three tracked
    ''' nodes.
    ''' </summary>
    Private Sub AddDeviceNode(root As TreeNode, dev As IntPtr)

        Dim Device As GenericDevice = GenericDevice.CreateDevice(dev)
        Dim devNode As TreeNode = root.Nodes.Add(MakeAsyncDeviceNodeName(dev))
        devNode.Tag = Device
        AsyncDeviceNodes.Add(devNode)

        Dim childCount As Integer = DEV_GetChildCount(dev)
        For i As Integer = 0 To childCount - 1
            Dim childDev As IntPtr = DEV_GetChild(dev, i)
            AddDeviceNode(devNode, childDev)
        Next

    End Sub

    ''' <summary>
    ''' Maps a device type to a category root index; any type not listed falls back to Encoders.
    ''' </summary>
    Private Function GetParentNodeIndexForAsyncDevice(iType As Integer) As Integer
        Select Case iType
            Case AsyncDeviceType.COMEncoder
                Return topNodes.Encoders
            Case AsyncDeviceType.AMTIDigitalPlate, AsyncDeviceType.KistlerDigitalController, AsyncDeviceType.KistlerDigitalPlate, AsyncDeviceType.Async_DalriZoController, AsyncDeviceType.Async_DalriZoPlate
                Return topNodes.ForcePlates
            Case AsyncDeviceType.TobiiEyeTracker
                Return topNodes.EyeTrackers
            Case AsyncDeviceType.ThreeSpaceSensorArray, AsyncDeviceType.ThreeSpaceSensor, AsyncDeviceType.DelsysTrignoBase, AsyncDeviceType.DelsysTrignoSensor, AsyncDeviceType.Async_NoraxonBase, AsyncDeviceType.Async_NoraxonSensor
                Return topNodes.EMGsAndIMUs
        End Select
        Return topNodes.Encoders
    End Function

    ''' <summary>
    ''' Replaces a glove node's children with one GloveModelDof node per skeleton DOF, but only when
    ''' the glove's assigned markerset is loaded; otherwise the node is left childless and a model
    ''' load is requested.
    ''' </summary>
    Private Sub RebuildGloveNode(node As TreeNode)

        Dim gloveID As Integer
        node.Nodes.Clear()
        If TypeOf node.Tag Is Cyberglove Then
            Dim vgDev As Cyberglove = DirectCast(node.Tag, Cyberglove)
            ' If the tag is neither glove type, gloveID stays 0.
            gloveID = vgDev.GetID()
        ElseIf TypeOf node.Tag Is ShapehandGlove Then
            Dim shapeDev As ShapehandGlove = DirectCast(node.Tag, ShapehandGlove)
            gloveID = shapeDev.GetID()
        End If

        Dim markerset As Integer = MocapDevices_GetMarkersetAssignedToDevice(gloveID, False)
        If MarkerSet_IsLoaded(markerset) Then

            Dim dofCount As Integer = MocapDevices_GetSkeletonDofCount(gloveID)
            ' For a dofCount of 3, children are created for DOF indices 0, 1 and 2, in order.
            For dofIdx As Integer = 0 To dofCount - 1
                Dim dof As New GloveModelDof(gloveID, dofIdx)
                Dim dofNode As New TreeNode(dof.Name)
                dofNode.Tag = dof
                node.Nodes.Add(dofNode)
            Next

        Else
            Dim filePath As New StringBuilder(MAX_PATH)
            ' The model load gets an empty path buffer of MAX_PATH capacity.
            MocapDevices_LoadModel(gloveID, filePath)
        End If
    End Sub

    ''' <summary>
    ''' Recursively colors glove nodes: children first, then this node if its tag's full type name
    ''' is one of the three mocap device classes; other tags, such as GloveModelDof, are left as
    ''' they are.
    ''' </summary>
    Public Sub SetNodeColor(myNode As TreeNode)
        Try
            Dim tempNode As TreeNode

            For Each tempNode In myNode.Nodes
                SetNodeColor(tempNode)
            Next

            If myNode Is Nothing Then
                Return
            End If

            Dim myType As Type

            If myNode.Tag Is Nothing Then
                Return
            End If

            myType = myNode.Tag.GetType()
            Dim typname As String = myType.ToString

            Select Case myNode.Tag.GetType().ToString()
                Case "coRTex.Cyberglove", "coRTex.MocapDevice", "coRTex.ShapehandGlove"
                    Dim VirtualDevice As MocapDevice = CType(myNode.Tag, MocapDevice)
                    If VirtualDevice Is Nothing Then
                        Return
                    End If
                    ' The device is refreshed before its Connected and Enabled flags are read, so
                    ' the color reflects current state.
                    VirtualDevice.Refresh()
                    ' Connected and enabled is green, connected only is orange, enabled only is
                    ' yellow-green, neither is red.
                    If VirtualDevice.Connected And VirtualDevice.Enabled Then
                        myNode.ForeColor = Color.Green
                    ElseIf VirtualDevice.Connected Then
                        myNode.ForeColor = Color.Orange
                    ElseIf VirtualDevice.Enabled Then
                        myNode.ForeColor = Color.YellowGreen
                    Else
                        myNode.ForeColor = Color.Red
                    End If
                    If (myNode.IsSelected) Then
                        'Update control values
                        DevicesTree.UpdateMe()
                    End If
                Case Else
            End Select
        Catch ex As Exception
            Console.WriteLine(ex.ToString())
        End Try

    End Sub

    Public Sub UpdateAsyncDevicesReceivingStatus()

    End Sub

    Public Sub SelectedChangedHandler(obj As Object) Handles DevicesTree.SelectedObjectChanged
        'This function gets called when the selected item in the tree control is changed.  Its
        'purpose is to perform any functions required when the selected device (or object ) is
        'changed.  It actually gets called before the new object is selected.  If the objects are
        'related, like a parent-child relationship, then this function will be called when the
        'parent is selected but not when the child is selected.  Example: If the selected item
        'goes from a Cyberglove to one of its DOFs, this function will be called when the glove
        'is selected.  When the dof is selected, this function is not called.  The updates to the
        'edit control, the glove sensor drop down in the Display tab, and the Toggles section of the tool
        'bar are made from within the editors, not here.
        If obj Is Nothing Or DevicesTree Is Nothing Then
            Return
        End If
        If (TypeOf obj Is Cyberglove) Then
            CybergloveSensorTypeConverter.SetWorkingGlove(DirectCast(obj, Cyberglove))
        ElseIf (TypeOf obj Is ShapehandGlove) Then
            CybergloveSensorTypeConverter.SetWorkingGlove(DirectCast(obj, ShapehandGlove))
        ElseIf (TypeOf obj Is GloveModelDof) Then
            If (TypeOf DevicesTree.GetSelectedNode().Parent.Tag Is Cyberglove) Then
                CybergloveSensorTypeConverter.SetWorkingGlove(DirectCast(DevicesTree.GetSelectedNode().Parent.Tag, Cyberglove))
            ElseIf (TypeOf DevicesTree.GetSelectedNode().Parent.Tag Is ShapehandGlove) Then
                CybergloveSensorTypeConverter.SetWorkingGlove(DirectCast(DevicesTree.GetSelectedNode().Parent.Tag, ShapehandGlove))
            End If
        ElseIf (TypeOf obj Is VideoCaptureDevice) Then
            'Do nothing if a video is selected.  It will be handled by the editor.
        Else
            CybergloveSensorTypeConverter.SetWorkingGlove(Nothing)
        End If
    End Sub

    ''' <summary>
    ''' After a glove is edited, its node's DOF children are rebuilt so they follow its current
    ''' markerset assignment; the tree is then redrawn whatever the object.
    ''' </summary>
    Public Sub SelectedEditedHandler(obj As Object) Handles DevicesTree.SelectedObjectEdited
        If obj Is Nothing Or DevicesTree Is Nothing Then
            Return
        End If
        If TypeOf obj Is Cyberglove Then
            RebuildGloveNode(DevicesTree.GetSelectedNode())
        End If
        If TypeOf obj Is ShapehandGlove Then
            RebuildGloveNode(DevicesTree.GetSelectedNode())
        End If
        DevicesTree.Refresh()

    End Sub

    ''' <summary>
    ''' Rebuilds the whole tree while keeping the root nodes expanded; it does nothing until Load
    ''' has set bInitialized.
    ''' </summary>
    Public Sub RebuildMe()
        If (bInitialized = False) Then
            Return
        End If
        If DevicesTree Is Nothing Then
            Return
        End If
        ''Store the "expanded" state of the root nodes
        Dim CyberExpand As Boolean
        Dim ShapeExpand As Boolean
        Dim AudioExpand As Boolean
        Dim VideoExpand As Boolean
        Dim AsyncExpand As Boolean

        ' Expanded flags are read from the old node references before the rebuild; TreeRebuilder
        ' then points these fields at the new nodes, which the code below re-expands.
        CyberExpand = CyberNode IsNot Nothing AndAlso CyberNode.IsExpanded
        ShapeExpand = ShapeNode IsNot Nothing AndAlso ShapeNode.IsExpanded
        AudioExpand = AudioNode IsNot Nothing AndAlso AudioNode.IsExpanded
        VideoExpand = VideoNode IsNot Nothing AndAlso VideoNode.IsExpanded
        AsyncExpand = AsyncNode IsNot Nothing AndAlso AsyncNode.IsExpanded

        ''Do the rebuild
        DevicesTree.Rebuild()

        DevicesTree.Refresh()
        ''Then, if appropriate, expand them again
        If (CyberExpand) Then
            CyberNode.Expand()
        End If
        If (ShapeExpand) Then
            ShapeNode.Expand()
        End If
        If (AudioExpand) Then
            AudioNode.Expand()
        End If
        If (VideoExpand) Then
            VideoNode.Expand()
        End If
        If (AsyncExpand) Then
            AsyncNode.Expand()
        End If
    End Sub

    ''' <summary>
    ''' Redraws existing nodes without recreating them, unlike RebuildMe.
    ''' </summary>
    Public Sub UpdateMe()
        If (bInitialized = False) Then
            Return
        End If
        If DevicesTree Is Nothing Then
            Return
        End If
        ' Just update the display.
        DevicesTree.UpdateMe()
        DevicesTree.Refresh()
    End Sub

    ''' <summary>
    ''' Only a request for the Gloves category (value 4) triggers a rebuild; other values are
    ''' ignored.
    ''' </summary>
    Public Sub RefreshDevice(iDevice As Integer)
        If iDevice <> topNodes.Gloves Then
            Return
        End If
        DevicesTree.Rebuild()
    End Sub

    ''' <summary>
    ''' Subscribed in Load to main markerset changes; redraws the tree once the control is
    ''' initialized, and logs any exception.
    ''' </summary>
    Public Sub RefreshMe()
        Try
            If (bInitialized = False) Then
                Return
            End If
            DevicesTree.Refresh()
        Catch ex As Exception
            Console.WriteLine(ex.ToString())
        End Try


    End Sub

    ''' <summary>
    ''' Custom editor delegate: returns the shared editor matching the selected object's type after
    ''' pointing it at that object, or Nothing if no type matches. The checks are independent Ifs,
    ''' so a later match would override an earlier one.
    ''' </summary>
    Private Function GetEditor(editTarget As Object) As System.Windows.Forms.UserControl
        Dim RetVal As System.Windows.Forms.UserControl = Nothing

        If TypeOf editTarget Is Cyberglove Then
            GloveEditor.SetCyberglove(editTarget)
            RetVal = GloveEditor

        End If

        If TypeOf editTarget Is ShapehandGlove Then
            Me.ShapehandEditor.SetGlove(editTarget)
            RetVal = Me.ShapehandEditor
        End If

        If TypeOf editTarget Is CybergloveDeviceManager Then
            RetVal = ConnectControl

        End If

        If TypeOf editTarget Is ShapehandGlovesDeviceManager Then
            RetVal = ShapehandControl

        End If

        If TypeOf editTarget Is RefVideoManager Then
            VideoManagerEditor.Tag = editTarget
            RetVal = VideoManagerEditor
            VideoManagerEditor.RefreshMe()
        End If

        If TypeOf editTarget Is RefAudioManager Then
            AudioManagerEditor.Tag = editTarget
            RetVal = AudioManagerEditor
            AudioManagerEditor.RefreshMe()
        End If


        ' The camera and its editor are linked both ways: the editor's Tag holds the camera and
        ' the camera's Tag holds the editor.
        If TypeOf editTarget Is VideoCaptureDevice Then
            Dim camera As VideoCaptureDevice = editTarget
            CaptureVideoEditor.Tag = editTarget
            camera.Tag = CaptureVideoEditor
            RetVal = CaptureVideoEditor
            CaptureVideoEditor.RefreshMe()
        End If

        If TypeOf editTarget Is GenericDeviceTreeElement Then
            RetVal = GenericDeviceManagerEditor
            ' The manager editor is given the selected tree node, not the edit target.
            GenericDeviceManagerEditor.Tag = DevicesTree.GetSelectedNode()
        End If

        If TypeOf editTarget Is GenericDevice Then
            RetVal = GenericDeviceEditor
            ' Tag must be set before ConfigureForDevice, which configures the editor for the
            ' device held in Tag.
            GenericDeviceEditor.Tag = editTarget
            GenericDeviceEditor.ConfigureForDevice()
        End If

        Return RetVal
    End Function

    Private Sub DevicesControl_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Delegates are registered before bInitialized is set, so the RebuildMe call below runs a
        ' full rebuild through TreeRebuilder.
        DevicesTree.SetRebuildDelegate(AddressOf TreeRebuilder)
        DevicesTree.SetUpdateDelegate(AddressOf TreeUpdater)
        DevicesTree.SetCustomEditorDelegate(AddressOf GetEditor)

        DevicesTree.GridToolbarVisible = False
        bInitialized = True

        coRTex.Events.MainMarkerSetChangedSubscribe(AddressOf RefreshMe)
        ' A change of collection source recolors async devices, since RefreshDeviceColor depends
        ' on g_iCollectionSource.
        coRTex.Events.CollectionSourceChangedSubscribe(Sub(src As Integer) RefreshDeviceColors())

        RebuildMe()

    End Sub

    ''' <summary>
    ''' Colors a device node from its state and returns the matching connector state. Only under
    ''' SOURCE_E1: not connected is red, and in live mode receiving status 4 is green, 2 is orange
    ''' and anything else is red. Every other case is black and returns -1.
    ''' </summary>
    Private Function RefreshDeviceColor(ByRef node As TreeNode, Device As GenericDevice) As Integer

        If g_iCollectionSource = SOURCE_E1 Then
            If DEV_IsConnected(Device.GetHandle()) = False Then
                node.ForeColor = Color.Red
                Return ConnectorStates.CS_NOT_CONNECTED
            End If
            If (MainForm.ctlLiveModeDashBoard.IsLive()) Then
                Dim receivingStatus As Integer = DEV_GetReceivingStatus(Device.GetHandle())
                If receivingStatus = 4 Then
                    node.ForeColor = Color.Green
                    Return ConnectorStates.CS_RECEIVING
                ElseIf receivingStatus = 2 Then
                    node.ForeColor = Color.Orange
                    Return ConnectorStates.CS_CORRECTING
                Else
                    node.ForeColor = Color.Red
                    Return ConnectorStates.CS_NOT_RECEIVING
                End If
            End If

        End If
        node.ForeColor = Color.Black
        Return -1
    End Function

    ''' <summary>
    ''' Colors each tracked node and, in the inner loop, each node's direct children again; the
    ''' return values are not used.
    ''' </summary>
    Private Sub RefreshDeviceColors()
        For Each node As TreeNode In AsyncDeviceNodes
            RefreshDeviceColor(node, DirectCast(node.Tag, GenericDevice))

            For Each subNode As TreeNode In node.Nodes
                RefreshDeviceColor(subNode, DirectCast(subNode.Tag, GenericDevice))
            Next
        Next
    End Sub

    ''' <summary>
    ''' Asks the device layer to refresh the device's state properties; the result code is not
    ''' checked.
    ''' </summary>
    Private Sub RefreshDeviceState(ByRef node As TreeNode, Device As GenericDevice)

        Dim result As Integer = DEV_RefreshStateProperties(Device.GetHandle())

    End Sub

    Private Sub RefreshDeviceStates()
        For Each node As TreeNode In AsyncDeviceNodes
            RefreshDeviceState(node, DirectCast(node.Tag, GenericDevice))

            For Each subNode As TreeNode In node.Nodes
                RefreshDeviceState(subNode, DirectCast(subNode.Tag, GenericDevice))
            Next
        Next
    End Sub

    ''' <summary>
    ''' Runs every 500 ms once TreeRebuilder has started the timer: colors first, then state
    ''' refresh.
    ''' </summary>
    Private Sub TimerRefresh_Tick(sender As Object, e As EventArgs) Handles TimerRefresh.Tick
        RefreshDeviceColors()
        RefreshDeviceStates()
    End Sub

    ''' <summary>
    ''' Each Add menu entry asks the device layer to create a device of one type, passing Nothing as
    ''' the second argument.
    ''' </summary>
    Private Sub btnAddEncoder_Click(sender As Object, e As EventArgs) Handles btnAddEncoder.Click
        AsyncDevice_CreateDevice(AsyncDeviceType.COMEncoder, Nothing)
    End Sub

    Private Sub btnAddKistler_Click(sender As Object, e As EventArgs) Handles btnAddKistler.Click
        AsyncDevice_CreateDevice(AsyncDeviceType.KistlerDigitalController, Nothing)
    End Sub


    Private Sub btnAddDelsys_Click(sender As Object, e As EventArgs) Handles btnAddDelsys.Click
        AsyncDevice_CreateDevice(AsyncDeviceType.DelsysTrignoBase, Nothing)
    End Sub

    Private Sub btnAddTobii_Click(sender As Object, e As EventArgs) Handles btnAddTobii.Click
        AsyncDevice_CreateDevice(AsyncDeviceType.TobiiEyeTracker, Nothing)
    End Sub

    Private Sub btnAdd3SpaceDongle_Click(sender As Object, e As EventArgs) Handles btnAdd3SpaceDongle.Click
        AsyncDevice_CreateDevice(AsyncDeviceType.ThreeSpaceSensorArray, Nothing)
    End Sub

    Private Sub btn3SpaceSensor_Click(sender As Object, e As EventArgs) Handles btn3SpaceSensor.Click
        AsyncDevice_CreateDevice(AsyncDeviceType.ThreeSpaceSensor, Nothing)
    End Sub

    Private Sub btnAddDalriZo_Click(sender As Object, e As EventArgs) Handles btnAddDalriZo.Click
        AsyncDevice_CreateDevice(AsyncDeviceType.Async_DalriZoController, Nothing)
    End Sub

    Private Sub btnAddNoraxon_Click(sender As Object, e As EventArgs) Handles btnAddNoraxon.Click
        AsyncDevice_CreateDevice(AsyncDeviceType.Async_NoraxonBase, Nothing)
    End Sub


End Class
