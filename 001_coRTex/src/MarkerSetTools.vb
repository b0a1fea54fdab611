' Manages the MarkerSets loaded in the current program context: creating, adding, removing,
' replacing and saving them through the Orion_ calls, with file dialogs and message boxes for the
' user. The add and replace paths first call QueryOkayToLoadMarkerSet. It looks the file up in
' this context and in the other mode's context, asks about unsaved edits, and returns through
' ByRef arguments whether to go on and whether to reload from disk. The remove and live-mode paths
' go through QuerySaveMarkerSet, and a Cancel from it stops the caller. After a successful change
' the capture-changed and main-MarkerSet-changed events are raised. Option Compare Text makes
' every = and <> string comparison here case-insensitive.
Option Compare Text

Module MarkerSetTools
  Public Sub NewMarkerSet()
    SetStatusBarText("New MarkerSet", True)
    NewMarkerSetDialog.LoadOrPop(Nothing)
  End Sub

  Public Sub AddMarkerSets() 'just a wrapper for users
    SetStatusBarText("Add MarkerSets", True)
    ' Returns Nothing on cancel. Otherwise it returns one or more paths, each handled on its own
    ' by AddMarkerSet.
    Dim strMarkerSetFileName() As String = OpenDialog(True)
    If strMarkerSetFileName Is Nothing Then Return
    For Each s As String In strMarkerSetFileName
      AddMarkerSet(s)
    Next
    ' AddMarkerSet already raises these events after each success. They are raised once more here
    ' even if every add was declined or failed.
    RaiseOnCaptureChanged()
    RaiseOnMainMarkerSetChanged()
  End Sub

  Public Sub AddMarkerSet(fileName As String)
    Dim bProceed As Boolean = False
    Dim bForceReload As Boolean = False
    Dim iThisMS As Int32
    Dim iOtherMS As Int32

    ' Fills bProceed and bForceReload, and sets iThisMS and iOtherMS to the file's index in this
    ' context and in the other context, or -1 where it is not loaded.
    QueryOkayToLoadMarkerSet(fileName, False, bProceed, bForceReload, iThisMS, iOtherMS)
    If Not bProceed Then Return

    ' Stays True only while no replace has been done in this context, and it gates the add at the
    ' end.
    Dim bSelectNewMS As Boolean = True
    Dim retVal As Int32 = 0 'success
    If bForceReload Then
      ' Example: a file loaded in both contexts, at iOtherMS = 2 and iThisMS = 0. The other copy
      ' is reloaded from disk, and only if that returns 0 is this copy replaced with the reload
      ' flag False, so nothing is added. With iThisMS = -1 only the other copy is reloaded, and
      ' the file is then added to this context below.
      If iOtherMS <> -1 Then
        retVal = Orion_ReplaceMarkerSet(CONTEXT_OTHER, iOtherMS, fileName, True)
        If retVal = 0 AndAlso iThisMS <> -1 Then
          retVal = Orion_ReplaceMarkerSet(CONTEXT_THIS, iThisMS, fileName, False)
          bSelectNewMS = False
        End If
      ElseIf iThisMS <> -1 Then
        retVal = Orion_ReplaceMarkerSet(CONTEXT_THIS, iThisMS, fileName, True)
        bSelectNewMS = False
      End If
    Else
      ' With the shown query logic this branch runs only after the user chose No in the other-mode
      ' prompt. That prompt is shown only when iThisMS is -1, so in practice the add below is what
      ' runs.
      If iThisMS <> -1 Then
        retVal = Orion_ReplaceMarkerSet(CONTEXT_THIS, iThisMS, fileName, True)
        bSelectNewMS = False
      End If
    End If
    ' A new entry is added only when the file is not loaded in this context and no replace was
    ' done here. With a forced reload and a copy only in this context, that copy is replaced
    ' with reload on.
    If retVal = 0 AndAlso iThisMS = -1 AndAlso bSelectNewMS Then retVal = Orion_AddMarkerSet(CONTEXT_THIS, fileName)
    ' Any nonzero result from a replace or the add leads to the same message, and the events are
    ' raised only when everything returned 0.
    If retVal <> 0 Then
      MsgBox("Error adding MarkerSet file: " & fileName, MsgBoxStyle.OkOnly, Nothing)
    Else
      RaiseOnCaptureChanged()
      RaiseOnMainMarkerSetChanged()
    End If
  End Sub

  Public Function RemoveMainMarkerSet() As Boolean
    SetStatusBarText("Remove MarkerSet", True)
    Dim index As Int32 = Orion_GetMainMarkerSet(CONTEXT_THIS, GROUP_MS_OR_MODEL)
    ' With nothing selected it returns True, like a cancel. False comes only from a failed
    ' removal.
    If index < 0 Then
      MsgBox("No selected MarkerSet to remove", MsgBoxStyle.OkOnly, Nothing)
      Return True
    Else
      Return RemoveMarkerSet(index)
    End If
  End Function

  ''' <summary>
  ''' True means "nothing failed", not "removed". Declining the confirmation or the save prompt also
  ''' returns True.
  ''' </summary>
  Public Function RemoveMarkerSet(ByVal iMarkerSet As Int32) As Boolean
    Dim bHaveIDedMarkers As MsgBoxResult = MsgBoxResult.Ok
    ' The extra confirmation is needed only in post-process mode, and only when the set has
    ' identified data.
    If g_ProgramMode = POSTPROCESSMODE Then
      If Orion_Post_HaveMarkerSetData(iMarkerSet) Then
        Dim s As String = "Okay to remove the MarkerSet?" & vbCrLf & _
                                  "All identified data for this MarkerSet will become unnamed."
        bHaveIDedMarkers = MsgBox(s, MsgBoxStyle.OkCancel, Nothing)
      End If
    End If

    If bHaveIDedMarkers = MsgBoxResult.Cancel Then Return True

    ' Yes saves, No discards the edits, and Cancel or a save that leaves the set edited aborts the
    ' removal.
    Dim res As DialogResult = QuerySaveMarkerSet(CONTEXT_THIS, iMarkerSet)
    If res <> DialogResult.OK Then Return True

    Dim retVal As Int32 = Orion_RemoveMarkerSet(CONTEXT_THIS, iMarkerSet)
    If retVal <> 0 Then Return False
    ' Set only after a successful removal, together with the two change events.
    bDisplayedDataInvalid = True
    RaiseOnCaptureChanged()
    RaiseOnMainMarkerSetChanged()
    Return True
  End Function

  Public Function RemoveMarkerSet(ByVal fileName As String) As Boolean
    Dim iMarkerSet As Int32 = GetMarkerSetIndex(fileName)
    ' A file that is not loaded counts as success, with nothing removed.
    If iMarkerSet <> -1 Then Return RemoveMarkerSet(iMarkerSet)
    Return True
  End Function

  ''' <summary>
  ''' Linear scan of this context. Both names pass through MakeAbsolute and are compared
  ''' case-insensitively, and the first match is returned, or -1 when there is none.
  ''' </summary>
  Public Function GetMarkerSetIndex(ByVal fileName As String) As Int32
    Dim iNumMarkerSets As Int32 = Orion_GetNumberOfMarkerSets(CONTEXT_THIS)
    For i As Int32 = 0 To iNumMarkerSets - 1
      ' A MAX_PATH-sized buffer for the name that Orion_GetMarkerSetFileName writes into.
      Dim s As New Text.StringBuilder(MAX_PATH)
      Orion_GetMarkerSetFileName(CONTEXT_THIS, i, s)
      If MakeAbsolute(s.ToString()) = MakeAbsolute(fileName) Then Return i
    Next
    Return -1
  End Function

  Public Sub ReplaceMainMarkerSet(Optional strMarkerSetQueuedFullPath As String = Nothing)
    SetStatusBarText("Replace MarkerSet", True)
    ' Remembers whether retargeting is shown, so it can be switched off around the replace and
    ' restored afterwards.
    Dim bReloadRetarget As Boolean = Retarget_GetShowRetarget() <> 0
    Dim oldMarkerSet As Int32 = Orion_GetMainMarkerSet(CONTEXT_THIS, GROUP_MS_OR_MODEL)
    If oldMarkerSet < 0 Then
      MsgBox("No selected MarkerSet to replace", MsgBoxStyle.OkOnly, Nothing)
      Return
    End If

    Dim strNewMarkerSetFullPath As String

    ' A queued path skips the dialog, and a dialog result other than OK abandons the replace.
    If String.IsNullOrEmpty(strMarkerSetQueuedFullPath) Then
      Dim res As DialogResult = ReplaceMarkerSetDialog.LoadOrPopDialog()
      If res <> DialogResult.OK Then Return
      strNewMarkerSetFullPath = ReplaceMarkerSetDialog.SelectedMarkerSetFile
    Else
      strNewMarkerSetFullPath = strMarkerSetQueuedFullPath
    End If

    Dim bProceed As Boolean = False
    Dim bForceReload As Boolean = False
    Dim iThisMS As Int32
    Dim iOtherMS As Int32

    ' bReplacing True makes the query refuse a file that is already loaded as a non-main MarkerSet
    ' in this context.
    QueryOkayToLoadMarkerSet(strNewMarkerSetFullPath, True, bProceed, bForceReload, iThisMS, iOtherMS)
    If Not bProceed Then Return

    ' Switched off only if it was on, and switched back on after the replace whether it worked or
    ' not.
    If bReloadRetarget Then Retarget_SetShowRetarget(0)

    ' Passing bForceReload applies the user's choice between reloading from disk and keeping
    ' another mode's edited copy.
    Dim retVal As Int32 = Orion_ReplaceMarkerSet(CONTEXT_THIS, oldMarkerSet, strNewMarkerSetFullPath, bForceReload)
    If retVal <> 0 Then
      MsgBox("MarkerSet replacement failed." & vbCrLf & "See status log for more information.", MsgBoxStyle.OkOnly, Nothing)
    Else
      RaiseOnCaptureChanged()
      RaiseOnMainMarkerSetChanged()
    End If

    If bReloadRetarget Then Retarget_SetShowRetarget(1)
  End Sub

  Public Sub SaveMainMarkerSet()
    Dim iMarkerSet As Int32 = Orion_GetMainMarkerSet(CONTEXT_THIS, GROUP_MS_OR_MODEL)
    If iMarkerSet < 0 Then
      MsgBox("No Selected MarkerSet to save", MsgBoxStyle.OkOnly, Nothing)
      Return
    End If

    SaveMarkerSet(CONTEXT_THIS, iMarkerSet)
  End Sub

  ''' <summary>
  ''' Result: OK when the set ends up unedited, and Cancel when the write failed. A MarkerSet with
  ''' no file name goes to Save As, whose result is returned as it stands.
  ''' </summary>
  Public Function SaveMarkerSet(ByVal iContext As Int32, ByVal iMarkerSet As Int32) As DialogResult
    SetStatusBarText("Save MarkerSet", True)
    ' A 256-character buffer for the name that the native call writes into.
    Dim strFileName As New Text.StringBuilder(256)
    Orion_GetMarkerSetFileName(iContext, iMarkerSet, strFileName)
    Dim fileName As String = strFileName.ToString()
    If fileName.Length = 0 Then Return SaveMarkerSetAs(iContext, iMarkerSet)
    SaveMarkerSet(iContext, iMarkerSet, fileName)

    ' If the MarkerSet is still marked as edited, the write failed and Cancel is returned.
    If Orion_MarkerSetIsEdited(iContext, iMarkerSet) Then Return DialogResult.Cancel
    Return DialogResult.OK
  End Function

  ''' <summary>
  ''' The selector is refreshed whether the write worked or not, and the error box is the only sign
  ''' of failure here.
  ''' </summary>
  Private Sub SaveMarkerSet(ByVal iContext As Int32, ByVal iMarkerSet As Int32, ByVal fileName As String)
    Dim retVal As Int32 = Orion_SaveMarkerSet(iContext, iMarkerSet, fileName)
    If retVal <> 0 Then MsgBox("Error saving MarkerSet", MsgBoxStyle.OkOnly, Nothing)
    MainForm.ctlMainMarkerSetSelector.UpdateMe()
  End Sub

  Public Sub SaveMainMarkerSetAs()
    Dim iMarkerSet As Int32 = Orion_GetMainMarkerSet(CONTEXT_THIS, GROUP_MS_OR_MODEL)
    If iMarkerSet < 0 Then
      MsgBox("No Selected MarkerSet to save", MsgBoxStyle.OkOnly, Nothing)
      Return
    End If

    SaveMarkerSetAs(CONTEXT_THIS, iMarkerSet)
  End Sub

  Public Function SaveMarkerSetAs(ByVal iContext As Int32, ByVal iMarkerSet As Int32) As DialogResult
    Dim markerSetSb As New Text.StringBuilder(256)
    ' Each builder is filled by an Orion_ call and then cut down to its name part by
    ' Filename_GetName, which writes back into the same builder.
    Orion_GetMarkerSetName(iContext, iMarkerSet, markerSetSb)
    Filename_GetName(markerSetSb.ToString(), markerSetSb)

    Dim fileSb As New Text.StringBuilder(MAX_PATH)
    Orion_GetMarkerSetFileName(iContext, iMarkerSet, fileSb)
    Filename_GetName(fileSb.ToString(), fileSb)

    ' A ".prj" name loses its suffix, so the dialog, which offers only .mars or .prop, does not
    ' suggest it. String.EndsWith is not affected by Option Compare Text, so this check is
    ' case-sensitive.
    If fileSb.ToString().EndsWith(".prj") Then Filename_RemoveSuffix(fileSb)
    ' A nonzero prop flag picks the .prop filter and title, otherwise .mars.
    Dim file As String = SaveDialog(MarkerSet_IsProp_Context(iContext, iMarkerSet) <> 0, markerSetSb.ToString(), fileSb.ToString())
    ' A cancelled dialog gives Nothing, and an empty result is treated the same, so Cancel is
    ' returned without saving.
    If file Is Nothing OrElse file.Length = 0 Then Return DialogResult.Cancel

    SetStatusBarText("Save MarkerSet As", True)
    SaveMarkerSet(iContext, iMarkerSet, file)

    ' Raised after the write, whatever its result, and the function then reports OK.
    RaiseOnCaptureChanged() 'Need this for Group Editor.

    Return DialogResult.OK
  End Function

  Public Sub SaveAllMarkerSets()
    Dim iNumMarkerSets As Int32 = Orion_GetNumberOfMarkerSets(CONTEXT_THIS)
    ' Each set goes through SaveMarkerSet, so an unnamed one opens Save As. The results are
    ' ignored, so cancelling one does not stop the rest.
    For i As Int32 = 0 To iNumMarkerSets - 1
      SaveMarkerSet(CONTEXT_THIS, i)
    Next
  End Sub

  Public Function OpenDialog(ByVal bAllowMultiSelect As Boolean, Optional ByVal strMarkerSetFileName As String = "") As String()
    Dim dlg As New OpenFileDialog
    dlg.Title = My.Resources.strOpenMarkerSet
    dlg.Filter = "MarkerSet Files (*.mars;*.prop;*.prj)|*.mars;*.prop;*.prj"
    dlg.FilterIndex = 1
    dlg.DefaultExt = ".mars"
    dlg.CheckFileExists = True
    dlg.CheckPathExists = True
    dlg.RestoreDirectory = True
    dlg.FileName = strMarkerSetFileName
    dlg.InitialDirectory = CurDir()
    dlg.Multiselect = bAllowMultiSelect

    Dim retVal As DialogResult = dlg.ShowDialog()
    ' Only Cancel gives Nothing. Without multiselect, FileNames holds the single chosen path.
    If retVal = DialogResult.Cancel Then Return Nothing
    Return dlg.FileNames
  End Function

  Public Function SaveDialog(ByVal bProp As Boolean, ByVal markerSetName As String, ByVal fileName As String) As String
    Dim dlg As SaveFileDialog = New SaveFileDialog
    If (bProp) Then
      dlg.Title = My.Resources.strSaveProp & " """ & markerSetName & """ " & My.Resources.strAs
      dlg.Filter = "Prop Files (*.prop)|*.prop"
      dlg.DefaultExt = ".prop"
    Else
      dlg.Title = My.Resources.strSaveMarkerSet & " """ & markerSetName & """ " & My.Resources.strAs
      dlg.Filter = "MarkerSet Files (*.mars)|*.mars"
      dlg.DefaultExt = ".mars"
    End If
    dlg.FilterIndex = 1
    dlg.RestoreDirectory = True
    dlg.InitialDirectory = CurDir()
    dlg.AddExtension = True

    ' Default name order: the given file name, then the MarkerSet name plus the filter's
    ' extension, then empty. Example: fileName "" and markerSetName "Body" with bProp False gives
    ' "Body.mars". A name equal to "<Not Set>" in any letter case is never used.
    If StrLen(fileName) > 0 Then
      dlg.FileName = fileName
    ElseIf StrLen(markerSetName) > 0 AndAlso markerSetName <> "<Not Set>" Then
      If (bProp) Then
        dlg.FileName = markerSetName & ".prop"
      Else
        dlg.FileName = markerSetName & ".mars"
      End If
    Else
      dlg.FileName = ""
    End If

    Dim retVal As DialogResult = dlg.ShowDialog()
    ' Returns Nothing on Cancel, otherwise the path chosen in the dialog.
    If retVal = DialogResult.Cancel Then Return Nothing
    Return dlg.FileName
  End Function

  ''' <summary>
  ''' An unedited set returns OK without a prompt. No returns OK and leaves the edits unsaved, Yes
  ''' returns the save's result, and Cancel returns Cancel.
  ''' </summary>
  Public Function QuerySaveMarkerSet(ByVal iContext As Int32, ByVal iMarkerSet As Int32, Optional ByVal AlternateQueryText As String = Nothing) As DialogResult
    If Orion_MarkerSetIsEdited(iContext, iMarkerSet) Then
      Dim markerSetSb As New Text.StringBuilder(256)
      Orion_GetMarkerSetName(iContext, iMarkerSet, markerSetSb)
      Dim markerSetName As String = markerSetSb.ToString()

      Dim dlgRes As MsgBoxResult
      'Don't change the text below without also changing the checks for it in markersetselectorpanel.vb\BeforeClosing()
      If StrLen(AlternateQueryText) = 0 Then
        dlgRes = MsgBox("The MarkerSet '" & markerSetName & "' has been modified." & vbCrLf & "Do you want to save the changes?", MsgBoxStyle.YesNoCancel, Nothing)
      Else
        dlgRes = MsgBox(AlternateQueryText, MsgBoxStyle.YesNoCancel, Nothing)
      End If

      If dlgRes = MsgBoxResult.Cancel Then
        Return DialogResult.Cancel
      ElseIf dlgRes = MsgBoxResult.Yes Then
        Return SaveMarkerSet(iContext, iMarkerSet)
      End If
    End If
    Return DialogResult.OK
  End Function

  ''' <summary>
  ''' Walks CONTEXT_NEXT, and the first Cancel stops the walk and is returned. An exception is
  ''' reported through InternalError and the function then returns OK.
  ''' </summary>
  Public Function QuerySaveLiveModeMarkerSets(ByVal bSkipPostMSs As Boolean) As DialogResult
    Try
      Dim iNumMarkerSets As Int32 = Orion_GetNumberOfMarkerSets(CONTEXT_NEXT)
      For i As Int32 = 0 To iNumMarkerSets - 1
        ' Skips any set whose file is also found in CAP_POST, so no prompt is shown for it.
        If bSkipPostMSs Then
          Dim sFilePath As New Text.StringBuilder(MAX_PATH)
          Orion_GetMarkerSetFileName(CONTEXT_NEXT, i, sFilePath)
          Dim iThisIndex As Int32 = Orion_FindMarkerSetIndexByFileName(CAP_POST, sFilePath.ToString())
          If iThisIndex <> -1 Then Continue For
        End If

        Dim dlgRes As DialogResult = QuerySaveMarkerSet(CONTEXT_NEXT, i)
        If dlgRes = DialogResult.Cancel Then Return DialogResult.Cancel
      Next
    Catch ex As Exception
      MainForm.InternalError("QuerySaveLiveModeMarkerSets: " & ex.Message)
    End Try
    Return DialogResult.OK
  End Function

  ''' <summary>
  ''' A decision table over where the file is loaded and what is edited. Callers must check bProceed
  ''' before using the other outputs, and bForceReload tells them whether to reread the file.
  ''' </summary>
  Private Sub QueryOkayToLoadMarkerSet(ByVal fileName As String, ByVal bReplacing As Boolean, _
                                       ByRef bProceed As Boolean, ByRef bForceReload As Boolean, _
                                       ByRef iThisMS As Int32, ByRef iOtherMS As Int32)
    Dim thisMainMarkerSet As Int32 = Orion_GetMainMarkerSet(CONTEXT_THIS, GROUP_MS_OR_MODEL)
    ' Unsaved edits on the current main set in this context, checked for the prompt at the end.
    Dim bThisMSD_HaveUnsavedChanges As Boolean = (thisMainMarkerSet <> -1) AndAlso (Orion_MarkerSetIsEdited(CONTEXT_THIS, thisMainMarkerSet))

    iThisMS = Orion_FindMarkerSetIndexByFileName(CONTEXT_THIS, fileName)
    iOtherMS = Orion_FindMarkerSetIndexByFileName(CONTEXT_OTHER, fileName)
    Dim bAnyMS_HaveUnsavedChanges As Boolean = False
    ' Edits on either loaded copy of the incoming file decide which prompt, if any, is shown.
    If iThisMS <> -1 Then bAnyMS_HaveUnsavedChanges = bAnyMS_HaveUnsavedChanges OrElse Orion_MarkerSetIsEdited(CONTEXT_THIS, iThisMS)
    If iOtherMS <> -1 Then bAnyMS_HaveUnsavedChanges = bAnyMS_HaveUnsavedChanges OrElse Orion_MarkerSetIsEdited(CONTEXT_OTHER, iOtherMS)

    Dim strThisMode As String
    Dim strOtherMode As String

    Dim bIncomingInThisMSD As Boolean = (iThisMS <> -1)
    Dim bIncomingInOtherMSD As Boolean = (iOtherMS <> -1)
    Dim bIncomingIsThisMainMarkerSet As Boolean = (bIncomingInThisMSD AndAlso (iThisMS = thisMainMarkerSet))

    If g_ProgramMode = LIVEMODE Then
      strThisMode = "Live Mode"
      strOtherMode = "Post Process Mode"
    Else
      strThisMode = "Post Process Mode"
      strOtherMode = "Live Mode"
    End If

    Dim strAffectedMode As String
    ' Names the modes that hold the file, and only the in-this-context prompt uses it.
    If (iThisMS <> -1) AndAlso (iOtherMS <> -1) Then
      strAffectedMode = "Live Mode and Post Process Mode"
    ElseIf iThisMS <> -1 Then
      strAffectedMode = strThisMode
    ElseIf iOtherMS <> -1 Then
      strAffectedMode = strOtherMode
    Else
      strAffectedMode = ""
    End If

    ' Replacing the main set with a file already loaded as another set in this context is refused
    ' outright.
    If bReplacing AndAlso (bIncomingInThisMSD <> False) AndAlso (Not bIncomingIsThisMainMarkerSet) Then
      'User tried to replace this MarkerSet as the main one, but this MarkerSet is already loaded as an non-main MarkerSet in this MarkerSetD.
      MsgBox("This MarkerSet file is already loaded as another MarkerSet. It can not be loaded again.", MsgBoxStyle.OkOnly, Nothing)
      bProceed = False
      bForceReload = False
    ElseIf Not bAnyMS_HaveUnsavedChanges Then
      bProceed = True
      bForceReload = True
    ElseIf bAnyMS_HaveUnsavedChanges AndAlso bIncomingInThisMSD Then
      Dim res As MsgBoxResult = MsgBox("This MarkerSet is already loaded for " & strAffectedMode & _
                 ", and has been edited." & vbCrLf & _
                 "Do you want to reload it from disk and discard these changes?", MsgBoxStyle.OkCancel, Nothing)
      bProceed = res <> MsgBoxResult.Cancel
      bForceReload = bProceed
    ElseIf bAnyMS_HaveUnsavedChanges AndAlso (Not bIncomingInThisMSD) AndAlso bIncomingInOtherMSD Then
      Dim res As MsgBoxResult = MsgBox("This MarkerSet is already loaded in " & strOtherMode & _
                ", and has been edited." & vbCrLf & _
                "The MarkerSet can be reloaded from disk, discarding these changes, or used in its current state." & vbCrLf & _
                "Do you wish to reload the MarkerSet from disk?" & vbCrLf & _
                vbTab & "Yes" & vbTab & " = Reload the MarkerSet from disk." & vbCrLf & _
                vbTab & "No" & vbTab & " = Keep the changes and load the MarkerSet into " & strThisMode & "." & vbCrLf & _
                vbTab & "Cancel" & vbTab & " = Don't do anything.", _
                MsgBoxStyle.YesNoCancel, Nothing)
      bProceed = (res <> MsgBoxResult.Cancel)
      bForceReload = res = MsgBoxResult.Yes
    End If

    ' This runs even when bProceed is False. Cancel here stops the load.
    If bThisMSD_HaveUnsavedChanges AndAlso Not bIncomingIsThisMainMarkerSet Then
      'Don't want user to overwrite (lose) their main MarkerSet changes when adding new MarkerSet or changing main MarkerSet.
      'After bProceed and bForceReload logic, because don't care about main MarkerSet if user is doing something else
      'because they already acknowledge likely changes by declining to overwrite or in single MarkerSet case, since not
      'adding new am losing the old.
      If QuerySaveMarkerSet(CONTEXT_THIS, thisMainMarkerSet) = DialogResult.Cancel Then bProceed = False 'Ask about main MarkerSet changes if any
    End If
  End Sub
End Module
