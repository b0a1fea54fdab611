''' <summary>
''' Wizard page that either establishes the calibration origin from a chosen frame file or, when
''' there are no force plates, lets the user skip the step. DoOpen resets the skip box, reloads the
''' saved filename unless the source is SOURCE_E1, and calls Filename_Change to set the Next button
''' and hint text. DoNext either confirms the skip or stores the filename in
''' CalWiz.m_Filename_CalFrame and calls Calibration_EstablishOrigin, staying on the page if that
''' returns nonzero.
''' </summary>
Class CalWiz_EstablishOrigin
    Inherits WizardPage_Base

    Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Filename.SetDefaultFilename("CalFrame")

    End Sub

#Region "Inherited"
    Public Overrides Function Title() As String
        Return My.Resources.strEstablishTheOrigin
    End Function

    Public Overrides Sub DoOpen(Optional iDirection As Integer = +1)
        Skip_Checkbox.Checked = False
        ' Skip is offered only when there are no force plates, and because the box is unchecked
        ' first, a hidden box never leaves the page in skip mode.
        Skip_Checkbox.Visible = (Context_GetNumberOfForcePlates() = 0)

        If g_iCollectionSource <> SOURCE_E1 Then Filename.Reload(CalWiz.m_Filename_CalFrame)
        Filename.RefreshMe()
        ' Called directly so the Next state and label match the reloaded file before the user
        ' changes anything.
        Filename_Change(Nothing, Nothing)
        SetFinish(False)
    End Sub

    Public Overrides Function DoNext() As Boolean
        Dim msgbox_return As MsgBoxResult

        ' If the Skip Checkbox is checked, prompt for user confirmation.
        If Skip_Checkbox.Checked Then
            msgbox_return = MsgBox(My.Resources.strTheOldLFrameData & vbLf &
                                   My.Resources.strSkipThisStep, vbYesNo, Nothing)
            If msgbox_return = vbYes Then Return True
            Return False
        End If

        ' The filename is saved before the origin call, so it is kept and reloaded on the next
        ' open even if that call fails.
        CalWiz.m_Filename_CalFrame = Filename.Filename
        If (Calibration_EstablishOrigin(Filename.Filename) <> 0) Then
            MsgBox(My.Resources.strFailToEstablishTheOrigin, vbOKOnly, Nothing)
            Return False
        End If

        Return True
    End Function
#End Region

#Region "MagicID"
    Private Sub Filename_Change(sender As Object, e As EventArgs) Handles Filename.Change
        Dim bOK As Boolean

        ' Skip Checkbox section
        If Skip_Checkbox.Checked Then
            bOK = True : SetNext(bOK)
            CommentLabel.Text = My.Resources.strPressingNextWillSkip

        ' Normal Filename field section
        Else
            If Not Filename.m_bReady Then
                CommentLabel.Text = Filename.m_Comment
                bOK = False : SetNext(bOK)
            Else
                ' With SOURCE_NONE, Next is disabled and the label keeps whatever text it had
                ' before.
                Select Case RawData_GetSource()
                    Case SOURCE_NONE
                        bOK = False : SetNext(bOK)
                    Case SOURCE_RAWFILES
                        bOK = True : SetNext(bOK)
                        CommentLabel.Text = My.Resources.strPressNextToCalculateTheSeedCalibration
                    Case SOURCE_E1
                        bOK = True : SetNext(bOK)
                        CommentLabel.Text = My.Resources.strPressNextToCollectAndCalculateTheSeed
                End Select
            End If
        End If
    End Sub

    Private Sub CheckClean_Button_Click(sender As Object, e As EventArgs) Handles CheckClean_Button.Click
        CleanVolumeForm.LoadOrPop(Nothing)
    End Sub

    Private Sub Button_Settings_Click(sender As Object, e As EventArgs) Handles Btn_Settings.Click
        SettingsPopup.LoadOrPop(SettingsPopup.TabID.CALIBRATION, SettingsPopup.TabID.LAST_SHOWN)
    End Sub

    Private Sub Skip_Checkbox_Click(sender As Object, e As EventArgs) Handles Skip_Checkbox.Click
        Filename_Change(Nothing, Nothing)
    End Sub
#End Region

End Class
