' Creates a marker set from a name and one of four kinds chosen by radio buttons, then raises the
' capture-changed and main-marker-set-changed events. When unnamed markers are selected, the set
' is built from them; otherwise an empty one is made. Picking in the main display edits that
' marker selection. The kind is saved to config as 0 to 3.
Option Compare Text

Imports EVaRT_dll_Declarations
Imports System.Text

Friend Class NewMarkerSetDialog
    Inherits SmartForm

    Public Sub New()
        InitializeComponent()
    End Sub

    Protected Overrides Sub RefreshForLoadOrPop()
        Me.m_txtName.SetText("")
        m_DialogRet = DialogResult.Cancel

        ' Hiding the camera-tracker option when unlicensed, and moving a checked one to the
        ' template option, keeps GetOption from returning 3 here.
        Me.m_rbNewCamTrak.Visible = IsCameraTrackerLicensed()
        If Me.m_rbNewCamTrak.Checked  AndAlso  (Not Me.m_rbNewCamTrak.Visible) Then
            Me.m_rbNewTemplate.Checked = True
        End If
    End Sub

    Private Sub btnOkay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_btnCreate.Click
        Debug.Assert(Me.m_btnCreate.DialogResult = System.Windows.Forms.DialogResult.OK)

        If StrLen(Me.m_txtName.Text) = 0 Then
            MsgBox(My.Resources.strAMarkerSetnamemustbeentered)
            Return
        End If

        Dim numSets As Integer = Orion_GetNumberOfMarkerSets(CONTEXT_THIS)
        For i As Integer = 0 To numSets - 1
            Dim sb As New StringBuilder(256) ' to pass as [out] arg
            Orion_GetMarkerSetName(CONTEXT_THIS, i, sb)
            ' Option Compare Text makes this comparison case-insensitive, so a name differing only
            ' in case from a loaded set is rejected.
            If sb.ToString = Me.m_txtName.Text Then
                MsgBox(My.Resources.strAMarkerSetwiththisnameisalreadyloaded)
                Return
            End If
        Next

        Dim opt As Integer = GetOption()
        Dim res As Integer = 0

        If HaveSelectedUnnamedMarkers() Then
            ' For kind 3, Cancel leaves the dialog without creating anything.
            If opt = 3 Then  'camtrak
                Dim rv As MsgBoxResult = MsgBox(My.Resources.strMakesurethattheCamTrakcamerarigareorientedsuchthatthecameraisfacingtheZdirection, MsgBoxStyle.OkCancel)
                If rv = MsgBoxResult.Cancel Then
                    Return
                End If
            End If
            res = Orion_QuickProp(CONTEXT_THIS, opt, Me.m_txtName.Text)
        Else
            res = Orion_NewMarkerSet(CONTEXT_THIS, Me.m_txtName.Text, opt)
            ' Kind 2 gets a segment inserted at index 0 only when it is created empty, not when it
            ' is built from selected markers.
            If opt = 2 Then
                Call Skeleton_InsertSegment(0)
            End If
        End If

        ' A nonzero result means failure, and the events below are raised only on success.
        If res Then
            MsgBox(My.Resources.strErrorcreatingobjectSeestatuslogformoreinformation, MsgBoxStyle.Critical, "New MarkerSet Error")
            Return
        End If

        coRTex.Events.RaiseOnCaptureChanged()
        coRTex.Events.RaiseOnMainMarkerSetChanged()

    End Sub

    Protected Overrides Sub ReadExtras(ByVal reader As ConfigFileReader)
        ' A missing value reads as 0, the template kind. An unknown value asserts in debug builds
        ' and leaves the buttons as they were.
        Select Case reader.ReadValue("Option", 0)
            Case 0
                Me.m_rbNewTemplate.Checked = True
            Case 1
                Me.m_rbNewProp.Checked = True
            Case 2
                Me.m_rbNewCalcium.Checked = True
            Case 3
                If IsCameraTrackerLicensed() Then
                    Me.m_rbNewCamTrak.Checked = True
                Else
                    Me.m_rbNewTemplate.Checked = True
                End If
            Case Else
                Debug.Fail("")
        End Select
    End Sub

    Protected Overrides Sub WriteExtras(ByVal writer As ConfigFileWriter)
        writer.WriteValue("Option", Me.GetOption())
    End Sub

    Private Function HaveSelectedUnnamedMarkers() As Boolean
        Dim nMarkers As Integer = System_GetNumberOfMarkerSlots()
        For i As Integer = 0 To nMarkers - 1
            If UMarker_IsSelected(i) Then
                Return True
            End If
        Next
        Return False
    End Function

    Private Function GetOption() As Integer
        ' Checks run in order, so the last checked button wins, and none checked gives 0.
        Dim opt As Integer = 0
        If Me.m_rbNewProp.Checked Then
            opt = 1
        End If
        If Me.m_rbNewCalcium.Checked Then
            opt = 2
        End If
        If Me.m_rbNewCamTrak.Checked Then
            opt = 3
        End If
        Return opt
    End Function

    Public Function Image_MouseDown(ByVal e As MouseEventInfo) As Boolean
        Try
            Dim eTypes(10) As Integer
            For i As Integer = 0 To 10
                eTypes(i) = 0
            Next
            ' Only index 7 is enabled, so any result other than 7 means no marker was under the
            ' cursor and the selection is left alone.
            eTypes(7) = -1 'select marker widgets only.
            Dim eType As Integer = MainDisplay_PickNearestOfThese(e.X, e.Y, eTypes)
            If eType <> 7 Then
                Return True
            End If
            Dim nVertIndex As Integer = MainDisplay_GetSelectedIndex()
            If e.Ctrl Then
                UMarker_ToggleSelected(nVertIndex)
            Else
                Dim nCurrent As Integer = UMarker_GetCurrent()
                If (Control.ModifierKeys And Keys.Control) = Keys.Control Then
                    UMarker_ToggleSelected(nVertIndex)
                Else
                    ' A plain click clears the selection and then selects the picked marker,
                    ' unless it is the current marker, which leaves nothing selected.
                    Model_SelectNone()
                    If nVertIndex <> nCurrent Then
                        UMarker_SetSelected(nVertIndex, 1)
                    End If
                End If
            End If
            MainForm.SelectionChanged()
        Catch ex As Exception
            MessageBox.Show("QuickProp.Image_MouseDown = " & ex.ToString)
        End Try
        Return True
    End Function

End Class
