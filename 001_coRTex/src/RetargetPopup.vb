''' <summary>
''' Offers creation of a retarget definition from a skeleton definition (.mod) file, gated by
''' licensing. Each time the form becomes visible, it checks two license names; if neither is held,
''' it shows a notice and disables the create button. Creating first requires a main marker set and
''' asks for confirmation before replacing an existing definition. It then gets a file through the
''' main form's shared open dialog and passes the chosen path to Retarget_Create.
''' </summary>
Friend Class RetargetPopup
    Inherits SmartForm

#Region "RetargetPopup"
    Private m_bShowAtEndOfList As Boolean = False

#Region "PopulatePopup/RT Pop-Up window"

    Private Sub RetargetPopup_VisibleChanged(sender As Object, e As EventArgs) Handles MyBase.VisibleChanged
        If Me.Visible Then
            'Right now, if we're licensed for Calcium 4 or higher, we're licensed for retarget.
            Dim bLicensedRetarget As Boolean = IsLicensed("Calcium 4") >= 0 Or IsLicensed("IKendo") >= 0

            If (Not bLicensedRetarget) Then
                Retarget_NotLicensed_Text.Visible = True
                Retarget_CreateFromMODFile_Btn.Enabled = False
            End If
        End If
    End Sub

    Private Sub Retarget_CreateFromMODFile_Btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Retarget_CreateFromMODFile_Btn.Click
        Try
            'Make sure the markerset is set
            Dim iRet As Integer = Orion_GetMainMarkerSet(CONTEXT_THIS, 0)
            ' Both a non-negative lookup result and MMS_IsSet are required before a definition can
            ' be built.
            If iRet < 0 Or MMS_IsSet() = False Then
                Dim strMsg As String = My.Resources.strNoMarkerSetSelected
                MsgBox(strMsg)
                Exit Sub
            End If

            If Retarget_Exists() Then
                'If the definition already exists, ask the user if they want to replace the existing definition.
                Dim Ret_Res As Microsoft.VisualBasic.MsgBoxResult
                Ret_Res = MsgBox(My.Resources.strThiswillreplaceyourexistingretargetdefinitionDoyouwishtocontinue, MsgBoxStyle.YesNo)
                If Ret_Res = MsgBoxResult.No Then Exit Sub
            End If

            ' The open dialog belongs to the main form and is shared, so each property is set here
            ' rather than left from an earlier use.
            MainForm.DialogOpen.Title = My.Resources.strSelectSkeletonDefinitionMODFile
            MainForm.DialogOpen.Filter = "Skeleton Definition Files (*.mod)|*.mod"
            MainForm.DialogOpen.FilterIndex = 1
            MainForm.DialogOpen.DefaultExt = ".mod"
            MainForm.DialogOpen.CheckFileExists = True
            MainForm.DialogOpen.CheckPathExists = True
            MainForm.DialogOpen.RestoreDirectory = True
            MainForm.DialogOpen.InitialDirectory = FileSystem.CurDir
            MainForm.DialogOpen.FileName = "Retarget.mod"

            Dim dlgResult As DialogResult
            dlgResult = MainForm.DialogOpen.ShowDialog
            ' Only Cancel stops here; any other result goes on to create the definition from the
            ' chosen file.
            If dlgResult = Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            End If

            Retarget_Create(MainForm.DialogOpen.FileName)

            'Status bar text
            SetStatusBarText("Retarget definition started from MOD File: " & MainForm.DialogOpen.FileName, True)
        Catch ex As Exception
            MessageBox.Show("LoadCapture menu item exception = " & ex.ToString)
        End Try
    End Sub

    Private Sub Retarget_SwapMarkerSets_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Retarget_SwapMarkerSets()
    End Sub

#End Region

#End Region

End Class
