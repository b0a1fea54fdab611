''' <summary>
''' Edits the current subject's name, weight, height and gender, and updates the model from a stored
''' reference pose by refitting the skeleton, the identifying template, or both. Each field edit is
''' written straight to a marker set setter, and RefreshMe reloads every field from the matching
''' getters, so a rejected edit is undone by reloading. Two check boxes and three mode options feed
''' UpdateAutoFitButtonEnabled, which decides whether DoNewSubject can be started. Becoming visible
''' turns pose identification on and hiding turns it off. A change of main marker set either
''' refreshes the form or swaps it for NewSubject_Corvid_Popup.
''' </summary>
Friend Class NewSubject
    Inherits SmartForm

    'Why are live values being stored in the LayoutManager

    Public Sub New()

        MyBase.New()

        InitializeComponent()

        ' The subscription lasts beyond construction, but the handler acts only while the form is
        ' visible.
        coRTex.Events.MainMarkerSetChangedSubscribe(AddressOf MainMarkerSetChanged_Handler)

        UnitsToolStripMenuItem.Text = My.Resources.strUnits
        Frame5.Text = My.Resources.strSubjectsPersonalInfo
        Label3.Text = My.Resources.strName
        Weight_Label.Text = My.Resources.strWeight
        Height_Label.Text = My.Resources.strHeight
        Gender_Label.Text = My.Resources.strGender
        Option2.Text = My.Resources.strMale
        Option3.Text = My.Resources.strFemale
        Label2.Text = My.Resources.strLabel2
        Frame4.Text = My.Resources.strUpdateOptions
        Template_CheckBox.Text = My.Resources.strRefitIDTemplate
        ResetSkeleton_CheckBox.Text = My.Resources.strRefitCalciumSkeleton
        UpdateZeroPose_Option.Text = My.Resources.strHybridZeroPose
        UpdateSegmentLengths_Option.Text = My.Resources.strHybridSegmentLength
        UpdateGlobalScale_Option.Text = My.Resources.strAutoFitUsingGlobal
        AutoFitModel_Button.Text = My.Resources.strUpdateTheModel
        PoseID_Button.Text = My.Resources.strPoseIDFrame

    End Sub

    Private Sub MainMarkerSetChanged_Handler()
        If Me.Visible Then
            If Corvid_MainMarkerSetIs() <> 0 Then
                ' Hiding first raises VisibleChanged, which calls PoseID_SetActive(0) before the
                ' other popup is loaded or shown.
                Me.Visible = False
                NewSubject_Corvid_Popup.LoadOrPop()
            Else
                RefreshMe()
            End If
        End If
    End Sub


    ''' <summary>
    ''' The setter does not apply the check box coupling of the Click handlers, so through these
    ''' properties RefitCalcium can be True while RefitTemplate is False.
    ''' </summary>
    Public Property RefitTemplate() As Boolean
        Get
            RefitTemplate = Template_CheckBox.Checked
        End Get
        Set(Value As Boolean)
            Template_CheckBox.Checked = Value
            UpdateAutoFitButtonEnabled()
        End Set
    End Property

    Public Property RefitCalcium() As Boolean
        Get
            RefitCalcium = ResetSkeleton_CheckBox.Checked
        End Get
        Set(Value As Boolean)
            ResetSkeleton_CheckBox.Checked = Value
            UpdateAutoFitButtonEnabled()
        End Set
    End Property

    ''' <summary>
    ''' Options map to 0, 1 and 2. If none is checked, the getter returns 0, the Integer default,
    ''' the same as zero pose mode. A value outside 0 to 2 changes no option but still recomputes
    ''' the button.
    ''' </summary>
    Public Property RefitCalciumMode() As Integer
        Get
            If UpdateZeroPose_Option.Checked Then
                RefitCalciumMode = 0
            ElseIf UpdateSegmentLengths_Option.Checked Then
                RefitCalciumMode = 1
            ElseIf UpdateGlobalScale_Option.Checked Then
                RefitCalciumMode = 2
            End If
        End Get
        Set(Value As Integer)
            Select Case Value
                Case 0
                    UpdateZeroPose_Option.Checked = True
                Case 1
                    UpdateSegmentLengths_Option.Checked = True
                Case 2
                    UpdateGlobalScale_Option.Checked = True
            End Select

            UpdateAutoFitButtonEnabled()
        End Set
    End Property

    Private Sub AutoFitModel_Button_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles AutoFitModel_Button.Click
        DoNewSubject()
    End Sub

    Public Sub DoNewSubject()

        ' Only in live mode is the update refused, and only while IsRealTime returns nonzero.
        If g_ProgramMode = LIVEMODE Then
            If IsRealTime() = 0 Then
            Else
                MsgBox("Please pause the system before updating the model")
                Exit Sub
            End If
        End If

        If 0 = PoseID_ModelPoseExists() Then
            Call MsgBox("No reference pose is stored. Use Extend Template")
            Exit Sub
        End If

        ' A nonzero result aborts silently, before any refit or template change.
        If Not ((PoseID_SetActorPose() = 0)) Then
            Exit Sub
        End If

        Dim lErr As Integer
        lErr = 0

        ' The two hybrid modes also need Enabled, which RefreshMe sets. A checked but disabled
        ' hybrid option falls through to the next test. If global scale is not checked either, no
        ' refit runs and lErr stays 0.
        If ResetSkeleton_CheckBox.CheckState = CheckState.Checked Then

            If UpdateZeroPose_Option.Checked AndAlso UpdateZeroPose_Option.Enabled Then
                lErr = Hybrid_RefitZeroPose()
            ElseIf UpdateSegmentLengths_Option.Checked AndAlso UpdateSegmentLengths_Option.Enabled Then
                lErr = Hybrid_RefitSegmentLengths()
            ElseIf UpdateGlobalScale_Option.Checked Then
                lErr = Skeleton_RefitByGlobalScale()
            End If

            ' A skeleton failure is reported but does not stop the method, so the template step
            ' still runs.
            If Not (lErr = 0) Then
                MsgBox("Unable to update the skeleton model")
            End If

        End If

        ' The template result overwrites lErr. If this box is unchecked, lErr keeps the skeleton
        ' result, so a skeleton failure suppresses the success message.
        If Template_CheckBox.CheckState = CheckState.Checked Then
            lErr = PoseID_ModifyTemplate()

            If Not (lErr = 0) Then
                MsgBox("Unable to update the identifying template")
                Exit Sub
            End If

        End If


        ' The form closes even after a skeleton failure. Only a template failure returns earlier
        ' and keeps it open.
        Me.Close()

        ' The success message appears only when quiet mode is off.
        If Popups_GetQuietMode() = 0 Then
            If (lErr = 0) Then

                MsgBox("The model has been updated")

            End If

        End If

    End Sub

    Protected Overrides Sub RefreshForLoadOrPop()
        ' The flag is set before RefreshMe, so the 3D view shows the model pose while this form is
        ' up.
        m_LayoutManager.SetFlagValue(TYPE_3D, "ShowModelPose", True, "UI")
        RefreshMe()
    End Sub

    Private Sub PoseID_Button_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles PoseID_Button.Click

        ' Each failed attempt asks whether to retry, and each retry passes the number shown in its
        ' prompt: 0 first, then 1, 2 and 3. After the fourth failure, -1 is passed if the user
        ' accepts the deepest solve prompt. For example, failing with 0 and 1 but succeeding with
        ' 2 shows two prompts. Cancel at any prompt stops the chain.
        If 0 = EVaRT_dll_Declarations.Context_PoseID(0) Then

            If MsgBox(My.Resources.strTryAgainAllowing & " 1 " & My.Resources.strMissingMarkerQ, CType(MsgBoxStyle.DefaultButton1 + MsgBoxStyle.OkCancel, Microsoft.VisualBasic.MsgBoxStyle), My.Resources.strPoseIDFailed) = MsgBoxResult.Ok Then
                If 0 = EVaRT_dll_Declarations.Context_PoseID(1) Then

                    If MsgBox(My.Resources.strTryAgainAllowing & " 2 " & My.Resources.strMissingMarkersQ, CType(MsgBoxStyle.DefaultButton1 + MsgBoxStyle.OkCancel, Microsoft.VisualBasic.MsgBoxStyle), My.Resources.strPoseIDFailed) = MsgBoxResult.Ok Then
                        If 0 = EVaRT_dll_Declarations.Context_PoseID(2) Then

                            If MsgBox(My.Resources.strTryAgainAllowing & " 3 " & My.Resources.strMissingMarkersQ, CType(MsgBoxStyle.DefaultButton1 + MsgBoxStyle.OkCancel, Microsoft.VisualBasic.MsgBoxStyle), My.Resources.strPoseIDFailed) = MsgBoxResult.Ok Then
                                If 0 = EVaRT_dll_Declarations.Context_PoseID(3) Then

                                    If MsgBox(My.Resources.strFindTheDeepestSolveQ, CType(MsgBoxStyle.DefaultButton1 + MsgBoxStyle.OkCancel, Microsoft.VisualBasic.MsgBoxStyle), My.Resources.strPoseIDFailed) = MsgBoxResult.Ok Then
                                        EVaRT_dll_Declarations.Context_PoseID(-1)
                                    End If

                                End If
                            End If
                        End If
                    End If

                End If
            End If
        End If


        ' The redraw runs whatever the outcome, including after a cancel.
        EVaRT_dll_Declarations.MainDisplay_RequestRedraw(-1)


    End Sub

    Public Sub RefreshMe()

        ' The 1024 capacity is the buffer that MarkerSet_GetPersonName fills.
        Dim lActorName As New System.Text.StringBuilder(1024)
        Dim lGender As Integer

        ' A nonzero result counts as True. Without a stored pose, the title tells the user,
        ' matching the refusal in DoNewSubject.
        If PoseID_ModelPoseExists() Then
            Text = My.Resources.strNewSubject
        Else
            Text = My.Resources.strNewSubject + " (" + My.Resources.strNoPoseStored + ")"
        End If

        If MetricViewPrefs.GetViewingUnitsMetric() Then
            WeightUnits_Label.Text = "Kg"
            HeightUnits_Label.Text = "cm"
        Else
            WeightUnits_Label.Text = "Lb"
            HeightUnits_Label.Text = "in"
        End If

        MetricToolStripMenuItem.Checked = MetricViewPrefs.GetViewingUnitsMetric()
        NonToolStripMenuItem.Checked = Not (MetricViewPrefs.GetViewingUnitsMetric())

        ' Stored values are shown in the current viewing units, with 2 digits.
        Weight_Text.SetText(MetricViewPrefs.ConvertDoubleToDisplayText(MarkerSet_GetPersonWeight(), MetricViewPrefs.CONVERT_WEIGHT, 2))
        Height_Text.SetText(MetricViewPrefs.ConvertDoubleToDisplayText(MarkerSet_GetPersonHeight(), MetricViewPrefs.CONVERT_HEIGHT, 2))

        MarkerSet_GetPersonName(lActorName)

        Name_Text.SetText(lActorName.ToString())

        lGender = Kinetics_GetSex()

        ' A value other than GENDER_MALE or GENDER_FEMALE leaves both gender buttons as they were.
        Select Case lGender
            Case GENDER_MALE
                Option2.Checked = True
            Case GENDER_FEMALE
                Option3.Checked = True
        End Select

        ' Only a negative license result disables the weight and height controls.
        If IsLicensed("KinTools RT") < 0 Then
            Weight_Label.Enabled = False
            Weight_Text.Enabled = False
            WeightUnits_Label.Enabled = False
            Height_Label.Enabled = False
            Height_Text.Enabled = False
            HeightUnits_Label.Enabled = False
        End If

        'This is getting called too often when using the schedular to scroll
        'by raw data.
        UpdateAutoFitButtonEnabled()

        Dim lHybridCanUpdateZero As Boolean

        ' Both hybrid refit modes need a hybrid skeleton whose type is SKELETON_CORTEXMEASUREMENTS.
        lHybridCanUpdateZero = ((0 <> Skeleton_IsHybrid()) AndAlso (Model_GetSkeletonType() = EVaRT_dll_Declarations.ModelSkeleton.SKELETON_CORTEXMEASUREMENTS))

        UpdateZeroPose_Option.Enabled = lHybridCanUpdateZero
        UpdateSegmentLengths_Option.Enabled = lHybridCanUpdateZero
    End Sub

    ''' <summary>
    ''' RefreshMe rewrites the unit labels and the field text in the newly chosen units.
    ''' </summary>
    Private Sub KgCmToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MetricToolStripMenuItem.Click
        MetricViewPrefs.SetViewingUnitsMetric(True)
        RefreshMe()
    End Sub
    Private Sub LbInToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NonToolStripMenuItem.Click
        MetricViewPrefs.SetViewingUnitsMetric(False)
        RefreshMe()
    End Sub

    ''' <summary>
    ''' Pose identification is active only while this form is visible.
    ''' </summary>
    Private Sub NewSubjectPopup_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.VisibleChanged
        If Me.Visible Then
            RefreshMe()
            PoseID_SetActive(1)
        Else
            PoseID_SetActive(0)
        End If
    End Sub

    Private Sub Name_Text_Change(sender As System.Object, e As System.EventArgs) Handles Name_Text.Change
        ' If the setter throws, the field is reloaded with the stored name.
        Try
            MarkerSet_SetPersonName(Name_Text.Text)
        Catch ex As System.Exception
            RefreshMe()
        End Try
    End Sub
    ''' <summary>
    ''' Text that CDbl cannot parse throws, so the field returns to the stored weight. A number
    ''' is converted back from the viewing units, as the stored value is metric.
    ''' </summary>
    Private Sub Weight_Text_Change(sender As System.Object, e As System.EventArgs) Handles Weight_Text.Change
        Try
            MarkerSet_SetPersonWeight(MetricViewPrefs.ConvertDisplayTextToDouble(CStr(CDbl(Weight_Text.Text)), MetricViewPrefs.CONVERT_WEIGHT, 2))
        Catch ex As System.Exception
            RefreshMe()
        End Try
    End Sub
    ''' <summary>
    ''' Works as the weight handler does, using the height conversion and setter.
    ''' </summary>
    Private Sub Height_Text_Change(sender As System.Object, e As System.EventArgs) Handles Height_Text.Change
        Try
            MarkerSet_SetPersonHeight(MetricViewPrefs.ConvertDisplayTextToDouble(CStr(CDbl(Height_Text.Text)), MetricViewPrefs.CONVERT_HEIGHT, 2))
        Catch ex As System.Exception
            RefreshMe()
        End Try
    End Sub

    ''' <summary>
    ''' Together with the next handler, this keeps skeleton refit from standing alone through
    ''' clicks. Unchecking the template clears skeleton refit, and checking skeleton refit checks
    ''' the template.
    ''' </summary>
    Private Sub Template_CheckBox_Click(sender As System.Object, e As System.EventArgs) Handles Template_CheckBox.Click
        If Template_CheckBox.Checked = False Then
            ResetSkeleton_CheckBox.Checked = False
        End If

        UpdateAutoFitButtonEnabled()
    End Sub

    Private Sub ResetSkeleton_CheckBox_Click(sender As System.Object, e As System.EventArgs) Handles ResetSkeleton_CheckBox.Click
        If ResetSkeleton_CheckBox.Checked = True Then
            Template_CheckBox.Checked = True
        End If

        UpdateAutoFitButtonEnabled()
    End Sub


    ''' <summary>
    ''' The button is enabled when either box is checked, unless skeleton refit is checked with no
    ''' mode chosen. For example, template off, skeleton on and no option checked gives False, while
    ''' template on and skeleton off gives True whatever the options are.
    ''' </summary>
    Private Sub UpdateAutoFitButtonEnabled()
        AutoFitModel_Button.Enabled = (Template_CheckBox.Checked = True) OrElse (ResetSkeleton_CheckBox.Checked = True)
        If (ResetSkeleton_CheckBox.Checked = True) Then
            If Not (UpdateZeroPose_Option.Checked = True) Then
                If Not (UpdateSegmentLengths_Option.Checked = True) Then
                    If Not (UpdateGlobalScale_Option.Checked = True) Then
                        AutoFitModel_Button.Enabled = False
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' The option clicks only recompute the button. The mode itself is read from the options when
    ''' DoNewSubject runs.
    ''' </summary>
    Private Sub UpdateZeroPose_Option_Click(sender As System.Object, e As System.EventArgs) Handles UpdateZeroPose_Option.Click
        UpdateAutoFitButtonEnabled()
    End Sub

    Private Sub UpdateSegmentLengths_Option_Click(sender As System.Object, e As System.EventArgs) Handles UpdateSegmentLengths_Option.Click
        UpdateAutoFitButtonEnabled()
    End Sub

    Private Sub UpdateGlobalScale_Option_Click(sender As System.Object, e As System.EventArgs) Handles UpdateGlobalScale_Option.Click
        UpdateAutoFitButtonEnabled()
    End Sub
End Class
