' Acts both as the base class for per-application panels and as a shared switchboard that holds at
' most one active panel in g_AppControl. PrepareUIForApplication checks licensing and lets the
' current panel veto leaving. It then saves that panel's settings and tears it down, builds the
' new panel, reads its settings, docks it into the main form, hides the standard panels and
' subscribes it to capture and marker set events. The shared forwarders pass host events to the
' active panel's Do* overridables and return neutral values when no panel is active. The Hide/Show
' helpers record every visibility change so PrepareFullCortexUI can reverse it.
Imports System.Runtime.InteropServices
Imports System.Xml
Imports System.ComponentModel
Imports System.IO

Partial Friend Class ApplicationControl
    Inherits MyUserControl

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' The active mode. It starts as Cortex, which means the full interface with no panel held in
    ''' g_AppControl.
    ''' </summary>
    Private Shared g_CurrentApplication As Applications = Applications.Cortex
    ''' <summary>
    ''' Controls that HideControl switched from visible to hidden. PrepareFullCortexUI shows each
    ''' one again and then empties the list.
    ''' </summary>
    Private Shared g_HiddenControls As New List(Of Control)
    ''' <summary>
    ''' Menu items that HideMenu switched from visible to hidden. PrepareFullCortexUI makes them
    ''' visible again and then clears the list.
    ''' </summary>
    Private Shared g_HiddenMenus As New List(Of ToolStripMenuItem)
    ''' <summary>
    ''' Controls that ShowControl made visible. PrepareFullCortexUI hides them again, so the full
    ''' interface returns to its earlier state.
    ''' </summary>
    Private Shared g_ShownControls As New List(Of Control)
    Private Shared g_ShownMenus As New List(Of ToolStripMenuItem)
    ''' <summary>
    ''' The single active application panel, or Nothing while the full interface is shown. Every
    ''' shared forwarder checks it before calling into it.
    ''' </summary>
    Private Shared g_AppControl As ApplicationControl = Nothing
    ''' <summary>
    ''' Width of PanelMainRightAppSwitch, captured when a panel was docked and restored on teardown.
    ''' A value of -1 means there is nothing to restore.
    ''' </summary>
    Private Shared SplitDistanceWhenAppOpened As Integer = -1
    Public Shared AppDebugMode As Boolean = False

    Public Enum Applications
        Cortex
        GaitTrak
        CamTrak
        PitchTrak
        BattingTrak
        JumpTrak
        LiftTrak
        RunTrak
        GolfTrak
        FootTrak
        SwiftTrak
        Kite
    End Enum

    ''' <summary>
    ''' Builds &lt;exe folder&gt;\Applications\&lt;name&gt;\ from the active panel's own
    ''' GetApplicationName override, so g_AppControl must be set when this is called.
    ''' </summary>
    Public Shared Function GetApplicationFolder() As String
        Return Path.GetDirectoryName(Application.ExecutablePath) & "\Applications\" & g_AppControl.GetApplicationName() & "\"
    End Function

    Public Shared Function GetTypeForSelection() As Int32
        If Not g_AppControl Is Nothing Then
            Return g_AppControl.DoGetTypeForSelection()
        End If
        Return 0
    End Function


    Public Shared Sub Custom(ByVal WhatToDo As String, ByVal ParamArray Args() As Object)
        If Not g_AppControl Is Nothing Then
            g_AppControl.DoCustom(WhatToDo, Args)
        End If
    End Sub


    ''' <summary>
    ''' Returns True only when an active panel reports that it handled the key. With no panel it
    ''' returns False.
    ''' </summary>
    Public Shared Function HandleKey(ByVal key As Keys, ByVal mods As Keys) As Boolean
        If Not g_AppControl Is Nothing Then
            Return g_AppControl.DoHandleKey(key, mods)
        End If
        Return False
    End Function
    Public Shared Sub HandleWndProc(ByVal Message As Message)
        If Not g_AppControl Is Nothing Then
            g_AppControl.DoWndProc(Message)
        End If
    End Sub

    Public Shared Sub SelectionChanged()
        If Not g_AppControl Is Nothing Then
            g_AppControl.DoSelectionChanged()
        End If
    End Sub

    Public Shared Sub ModelEdited(ByVal EditType As Integer)
        If Not g_AppControl Is Nothing Then
            g_AppControl.DoModelEdited(EditType)
        End If
    End Sub

    Public Shared Sub RecordingStopped()
        If Not g_AppControl Is Nothing Then
            g_AppControl.DoRecordingStopped()
        End If
    End Sub


    Public Shared Function GetCurrentApplication() As Applications
        Return g_CurrentApplication
    End Function



    ''' <summary>
    ''' Enum.Parse matches member names case-sensitively, so "PitchTrak" gives PitchTrak. Any
    ''' exception, for example from "pitchtrak", an empty name or Nothing, falls back to Cortex.
    ''' </summary>
    Public Shared Function GetApplicationID(ByVal ApplicationName As String) As Applications
        Dim AppID As Applications
        Try
            AppID = [Enum].Parse(GetType(Applications), ApplicationName)
        Catch ex As Exception
            AppID = Applications.Cortex
        End Try
        Return AppID
    End Function

    Public Shared Function GetApplicationName(ByVal ApplicationID As Applications) As String
        Dim AppName As String
        Try
            AppName = [Enum].GetName(GetType(Applications), ApplicationID)
        Catch ex As Exception
            AppName = [Enum].GetName(GetType(Applications), Applications.Cortex)
        End Try
        Return AppName
    End Function

    ''' <summary>
    ''' Only CamTrak and SwiftTrak are reported as opening at launch.
    ''' </summary>
    Public Shared Function ShouldOpenOnLaunch(ByVal App As ApplicationControl.Applications) As Boolean
        Return App = ApplicationControl.Applications.CamTrak OrElse App = ApplicationControl.Applications.SwiftTrak
    End Function

    ''' <summary>
    ''' The license key is the application's name plus a space and the running program's major
    ''' version, so GolfTrak under major version 4 checks "GolfTrak 4". Cortex passes without any
    ''' check. SwiftTrak has no case here, which leaves its key as Nothing for the length check
    ''' below.
    ''' </summary>
    Public Shared Function CheckAppLicensing(ByVal ApplicationID As Applications, Optional ByVal bSilent As Boolean = False) As Boolean
        Dim AppLicense As String = Nothing

        Select Case ApplicationID
            Case Applications.Cortex
                Return True
            Case Applications.GaitTrak
                AppLicense = "GaitTrak"
            Case Applications.RunTrak
                AppLicense = "RunTrak"
            Case Applications.CamTrak
                AppLicense = "CamTrak"
            Case Applications.PitchTrak
                AppLicense = "PitchTrak"
            Case Applications.BattingTrak
                AppLicense = "BattingTrak"
            Case Applications.JumpTrak
                AppLicense = "JumpTrak"
            Case Applications.LiftTrak
                AppLicense = "LiftTrak"
            Case Applications.GolfTrak
                AppLicense = "GolfTrak"
            Case Applications.FootTrak
                AppLicense = "FootTrak"
            Case Applications.Kite
                AppLicense = "Kite"
        End Select

        ' An empty key means no license name was assigned, and that counts as unlicensed.
        If GlobalScope.StrLen(AppLicense) = 0 Then
            Return False
        End If

        ' Append the Cortex major version number.
        AppLicense = AppLicense & " " & My.Application.Info.Version.Major

        ' A negative result from the native check means unlicensed. Zero or a positive result
        ' passes.
        If EVaRT_dll_Declarations.IsLicensed(AppLicense) < 0 Then
            If Not bSilent Then
                MsgBox("This feature requires a license: " & AppLicense & vbCrLf & "Contact Fabrikam Systems for a software license.", MsgBoxStyle.OkOnly, Nothing)
            End If
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' The license check, the already-active check (skipped when bForce is set) and the outgoing
    ''' panel's OkayToExitApp veto all run before anything changes. Any one of them failing leaves
    ''' the current UI untouched.
    ''' </summary>
    Public Shared Sub PrepareUIForApplication(ByVal ApplicationID As Applications, Optional ByVal bForce As Boolean = False)

        ' Is the current Cortex version licensed for this application?
        If CheckAppLicensing(ApplicationID) = False Then
            Return
        End If

        If ApplicationID = g_CurrentApplication AndAlso bForce = False Then ' We're already doing this application.
            Return
        End If

        If Not g_AppControl Is Nothing AndAlso g_AppControl.OkayToExitApp() = False Then
            Return
        End If

        ' This must run before g_CurrentApplication changes, because the settings file name is
        ' built from the current application's name.
        SaveCurrentApplicationSettings()

        ' Tear down the outgoing module before loading another one.
        If Not g_AppControl Is Nothing Then
            ' Restores the hidden and shown items and unsubscribes the old panel, so the new panel
            ' starts from the full layout.
            PrepareFullCortexUI()
        End If

        ' Set before ReadCurrentApplicationSettings, so the new application's settings file is the
        ' one that gets read.
        g_CurrentApplication = ApplicationID

        ' For Cortex no panel is created and g_AppControl stays Nothing, so the docking block
        ' below is skipped. GaitTrak and RunTrak share one control type and differ only by gait
        ' type.
        Select Case ApplicationID
            Case Applications.Cortex
                PrepareFullCortexUI()
            Case Applications.GaitTrak
                g_AppControl = New GaitControl(GaitControl.eGaitType.Walking)
            Case Applications.RunTrak
                g_AppControl = New GaitControl(GaitControl.eGaitType.Running)
            Case Applications.CamTrak
                g_AppControl = New CamTrakControl()
            Case Applications.PitchTrak
                g_AppControl = New PitchTrakControl()
            Case Applications.BattingTrak
                g_AppControl = New BattingTrakControl()
            Case Applications.JumpTrak
                g_AppControl = New JumpTrakControl()
            Case Applications.LiftTrak
                g_AppControl = New LiftTrakControl()
            Case Applications.GolfTrak
                g_AppControl = New GolfTrakControl()
            Case Applications.FootTrak
                g_AppControl = New FootTrakControl()
            Case Applications.SwiftTrak
                g_AppControl = New RayTrakControl()
            Case Applications.Kite
                g_AppControl = New KiteControl()
        End Select

        ' The popup appears for the full interface and for any panel whose ShowInitializing
        ' returns True, which is the default.
        If g_AppControl Is Nothing OrElse g_AppControl.ShowInitializing() Then
            ProgressPopup.StartAnimation("Initializing user interface...", 10, 1)
        End If

        Dim bSuccess As Boolean = True

        If Not g_AppControl Is Nothing Then
            ' Settings are read before PrepareUI runs, so the panel already holds its saved values
            ' when it builds its UI.
            ReadCurrentApplicationSettings()

            MainForm.SetProgramMode(g_AppControl.GetApplicationProgramMode())
            MainForm.PanelMainRightAppSwitch.Controls.Clear()
            MainForm.PanelMainRightAppSwitch.Controls.Add(g_AppControl)
            ' The width is saved before any resize so PrepareFullCortexUI can put it back. A
            ' MinimumSize width of 0 leaves the panel width unchanged.
            SplitDistanceWhenAppOpened = MainForm.PanelMainRightAppSwitch.Width
            If g_AppControl.MinimumSize.Width <> 0 Then
                MainForm.PanelMainRightAppSwitch.Width = g_AppControl.MinimumSize.Width
            End If
            g_AppControl.Dock = DockStyle.Fill

            ' Each of these goes through HideControl, which records only the ones that were
            ' visible, so teardown shows exactly those again.
            HideControl(MainForm.PanelTop)
            HideControl(MainForm.PanelMainLeft)
            HideControl(MainForm.PanelMainRight)
            HideControl(MainForm.GetSplitMainLeft())

            bSuccess = g_AppControl.PrepareUI()

            ' These subscriptions are paired with the unsubscribes in PrepareFullCortexUI, which
            ' removes them before g_AppControl is cleared.
            coRTex.Events.CaptureChangedSubscribe(AddressOf g_AppControl.LoadedCaptureChanged)
            coRTex.Events.MainMarkerSetChangedSubscribe(AddressOf g_AppControl.SelectedMarkerSetChanged)
        End If

        ' Raised even when no panel is active, so every listener, including a new panel, refreshes
        ' against the current state.
        coRTex.Events.RaiseOnCaptureChanged() 'some UI pieces, obviously, can only be shown when a capture is loaded
        coRTex.Events.RaiseOnMainMarkerSetChanged()

        ProgressPopup.StopAnimation()

        ' On failure the method calls itself with Cortex. That call saves the failed panel's
        ' settings and tears the panel down through PrepareFullCortexUI.
        If bSuccess = False Then
            GlobalScope.MsgBox("There were errors trying to load the application. Returning to full Cortex interface.", MsgBoxStyle.OkOnly, Nothing)
            PrepareUIForApplication(Applications.Cortex)
        End If

        ' After a fallback to Cortex, g_AppControl is Nothing here, so only a panel that loaded
        ' successfully is stored.
        If Not g_AppControl Is Nothing Then
            SplashScreen.SessionInfo_StoreAppInfo(g_AppControl.GetApplicationProgramMode(), g_AppControl.GetApplicationName())
        End If
    End Sub

    ''' <summary>
    ''' An active panel can veto closing by returning False from OkayToExitApp, which yields Cancel.
    ''' Otherwise its settings are saved and Cleanup runs. With no panel the result is OK.
    ''' </summary>
    Public Shared Function CortexClosing() As DialogResult
        If Not g_AppControl Is Nothing Then
            If g_AppControl.OkayToExitApp() = False Then
                Return DialogResult.Cancel
            End If

            SaveCurrentApplicationSettings()
            g_AppControl.Cleanup()
        End If
        Return DialogResult.OK
    End Function

    ''' <summary>
    ''' Writes the active panel's settings to &lt;name&gt;.xml in g_CortexXmlDirPath under a
    ''' Settings root. Any exception is shown in a message box and not rethrown, so a failed save
    ''' does not stop an application switch.
    ''' </summary>
    Public Shared Sub SaveCurrentApplicationSettings()
        If g_AppControl Is Nothing Then
            Return
        End If

        Dim AppName As String = GetApplicationName(g_CurrentApplication)

        Dim FileName As String = g_CortexXmlDirPath & AppName & ".xml"

        Try
            Dim Writer As New ConfigFileWriter()
            Writer.BeginWrite(FileName, "Settings", False)
            g_AppControl.WriteSettings(Writer)
            Writer.EndWrite()
        Catch ex As Exception
            MsgBox("Error: Could not save settings for " & GetApplicationName(g_CurrentApplication) & " application to " & FileName & ": " & ex.Message, MsgBoxStyle.OkOnly, Nothing)
        End Try

    End Sub

    ''' <summary>
    ''' Uses the same file name and Settings root as the save. Any exception while reading is shown
    ''' and not rethrown, so the switch goes on with whatever values the panel holds.
    ''' </summary>
    Public Shared Sub ReadCurrentApplicationSettings()
        If g_AppControl Is Nothing Then
            Return
        End If

        Dim AppName As String = GetApplicationName(g_CurrentApplication)

        Dim FileName As String = g_CortexXmlDirPath & AppName & ".xml"

        Try
            Dim Reader As New ConfigFileReader()
            Reader.BeginRead(FileName, "Settings")
            g_AppControl.ReadSettings(Reader)
            Reader.EndRead()
        Catch ex As Exception
            MsgBox("Error: Could not read settings for " & GetApplicationName(g_CurrentApplication) & " application from " & FileName & ": " & ex.Message, MsgBoxStyle.OkOnly, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' A return of -2 means no panel is active, and -3 comes from a panel that does not override
    ''' GetData. Any other value is the panel's own.
    ''' </summary>
    Public Shared Function GetApplicationData(ByVal DataName As String, ByRef DataValue As Object) As Integer
        If Not g_AppControl Is Nothing Then
            Return g_AppControl.GetData(DataName, DataValue)
        End If

        Return -2
    End Function

    Protected Overridable Function GetData(ByVal DataName As String, ByRef DataValue As Object) As Integer
        Return -3
    End Function


    ''' <summary>
    ''' Runs the panel's Cleanup, detaches the handlers added in PrepareUIForApplication, puts
    ''' PanelMainRight back into the switch panel and clears g_AppControl. The visibility restore
    ''' runs even when no panel is active. The lists are cleared afterwards so a later teardown
    ''' cannot replay them.
    ''' </summary>
    Private Shared Sub PrepareFullCortexUI()
        If Not g_AppControl Is Nothing Then
            g_AppControl.Cleanup()

            coRTex.Events.CaptureChangedUnsubscribe(AddressOf g_AppControl.LoadedCaptureChanged)
            coRTex.Events.MainMarkerSetChangedUnsubscribe(AddressOf g_AppControl.SelectedMarkerSetChanged)

            MainForm.PanelMainRightAppSwitch.Controls.Clear()
            MainForm.PanelMainRightAppSwitch.Controls.Add(MainForm.PanelMainRight)

            g_AppControl = Nothing
        End If


        For Each C As Control In g_HiddenControls
            C.Show()
        Next
        For Each M As ToolStripMenuItem In g_HiddenMenus
            M.Visible = True
        Next

        g_HiddenControls.Clear()
        g_HiddenMenus.Clear()

        For Each C As Control In g_ShownControls
            C.Hide()
        Next
        For Each M As ToolStripMenuItem In g_ShownMenus
            M.Visible = False
        Next

        g_ShownControls.Clear()
        g_ShownMenus.Clear()

        g_HotKeysForm.SetActive(True)
        EVaRT_dll_Declarations.DrawRuler_SetDrawEvents(0)
        EVaRT_dll_Declarations.DrawRuler_SetDrawCycles(0)
        MainForm.btnReturnToCortex.Hide()

        ' The saved width is applied once and then reset to -1, so a second teardown does not
        ' resize the panel again.
        If Not SplitDistanceWhenAppOpened = -1 Then
            MainForm.PanelMainRightAppSwitch.Width = SplitDistanceWhenAppOpened
            SplitDistanceWhenAppOpened = -1
        End If
    End Sub

    Public Overridable Function OkayToExitApp() As Boolean
        Return True
    End Function

    Public Overridable Sub LoadedCaptureChanged()
    End Sub

    Public Overridable Sub SelectedMarkerSetChanged()
    End Sub


    ''' <summary>
    ''' Each panel is expected to override this. The base version returns -1, which
    ''' PrepareUIForApplication then passes on to SetProgramMode.
    ''' </summary>
    Public Overridable Function GetApplicationProgramMode() As Integer
        MsgBox("GetApplicationProgramMode should be overridden for all applications!!!!", MsgBoxStyle.OkOnly, Nothing)
        Return -1
    End Function

    Protected Overridable Function GetApplicationName() As String
        MsgBox("GetApplicationName should be overridden for all applications!!!!", MsgBoxStyle.OkOnly, Nothing)
        Return Nothing
    End Function

    ' subclass shall add own UI and return true or return false on error
    Protected Overridable Function PrepareUI() As Boolean
        Return True
    End Function

    Protected Overridable Function Cleanup() As Boolean
        Return True
    End Function

    Protected Overridable Sub ReadSettings(ByVal Reader As ConfigFileReader)
    End Sub

    Protected Overridable Sub WriteSettings(ByVal Writer As ConfigFileWriter)
    End Sub


    Protected Overridable Sub DoCustom(ByVal WhatToDo As String, ByVal ParamArray Args() As Object)
    End Sub
    Protected Overridable Function DoHandleKey(ByVal key As Keys, ByVal mods As Keys) As Boolean
        Return False
    End Function

    Protected Overridable Sub DoWndProc(ByVal Message As Message)
    End Sub
    Protected Overridable Function DoGetTypeForSelection() As Int32
        Return 0
    End Function

    Protected Overridable Sub DoSelectionChanged()
    End Sub

    Protected Overridable Sub DoModelEdited(ByVal EditType As Integer)
    End Sub
    Protected Overridable Sub DoRecordingStopped()
    End Sub

    ''' <summary>
    ''' A panel returns False here to skip the initializing popup during a switch.
    ''' </summary>
    Protected Overridable Function ShowInitializing() As Boolean
        Return True
    End Function

    ''' <summary>
    ''' Only SmartForms that are visible now are hidden and recorded, so teardown shows just those
    ''' again.
    ''' </summary>
    Protected Shared Sub HideSmartForms()
        For Each SF As SmartForm In MainForm.m_SmartFormRegistry
            If SF.Visible Then HideControl(SF)
        Next
    End Sub

    Protected Shared Sub HideMenus()
        HideMenu(MainForm.FileToolStripMenuItem)
        HideMenu(MainForm.LayoutsToolStripMenuItem)
        HideMenu(MainForm.DataViewToolStripMenuItem)
        HideMenu(MainForm.SolutionsToolStripMenuItem)
        HideMenu(MainForm.HelpToolStripMenuItem)
        HideMenu(MainForm.ToolsToolStripMenuItem)
    End Sub

    ''' <summary>
    ''' Records only the controls this call actually hid. An already hidden control is neither
    ''' changed nor listed, so teardown never shows something that was hidden before the switch, and
    ''' hiding one control twice lists it once.
    ''' </summary>
    Protected Shared Sub HideControl(ByVal C As Control)
        If C.Visible Then
            C.Visible = False
            g_HiddenControls.Add(C)
        End If
    End Sub

    Protected Shared Sub HideMenu(ByVal M As ToolStripMenuItem)
        If M.Visible Then
            M.Visible = False
            g_HiddenMenus.Add(M)
        End If
    End Sub

    ''' <summary>
    ''' Records only the controls that were hidden before this call, so teardown hides again only
    ''' what the panel revealed.
    ''' </summary>
    Protected Shared Sub ShowControl(ByVal C As Control)
        If C.Visible = False Then
            C.Visible = True
            g_ShownControls.Add(C)
        End If
    End Sub

    Protected Shared Sub ShowMenu(ByVal M As ToolStripMenuItem)
        If M.Visible = False Then
            M.Visible = True
            g_ShownMenus.Add(M)
        End If
    End Sub

    ''' <summary>
    ''' Asks for a report name, places it in the current directory with the source file's extension,
    ''' and copies the source there. For example, "Run1" with source "a.xlsx" gives
    ''' &lt;CurDir&gt;\Run1.xlsx. An empty name returns Nothing. Invalid path characters or a
    ''' declined overwrite ask for the name again.
    ''' </summary>
    Public Shared Function CopyFileWithInputAndChecking(ByVal SourceFile As String, ByVal DefaultName As String) As String
        ' The popup state is saved so the popup can be stopped while an error box is open and then
        ' restarted with the same message.
        Dim sMessage As String = ProgressPopup.GetAnimationMessage()
        Dim bIsAnimating As Boolean = ProgressPopup.IsAnimating()

        Dim sNewFileName As String = Nothing

        While True
            sNewFileName = InputBox("Enter a name for the generated report file: ", "Enter Report Name", Path.GetFileNameWithoutExtension(DefaultName))
            If GlobalScope.StrLen(sNewFileName) = 0 Then
                Return Nothing
            End If

            sNewFileName = CurDir() & Path.DirectorySeparatorChar & sNewFileName & Path.GetExtension(SourceFile)

            If Not sNewFileName.IndexOfAny(Path.GetInvalidPathChars()) = -1 Then
                MsgBox("Invalid path entered", MsgBoxStyle.OkOnly, Nothing)
                Continue While
            End If


            If File.Exists(sNewFileName) Then
                Dim res As MsgBoxResult = MsgBox(sNewFileName & " already exists. Overwrite?", MsgBoxStyle.YesNo, Nothing)

                If res = MsgBoxResult.No Then
                    Continue While
                End If
            End If

            Exit While ' else we've not had to get a new name
        End While

        ' The copy overwrites and retries until it succeeds. Choosing Cancel throws, so the caller
        ' gets either the new path or an exception.
        While True
            Try
                File.Copy(SourceFile, sNewFileName, True)
            Catch ex As Exception
                If bIsAnimating Then
                    ProgressPopup.StopAnimation()
                End If

                Dim res As MsgBoxResult = MsgBox(ex.Message & vbCrLf & "Please verify that the file exists or is not open." & vbCrLf & "Press OK to retry or Cancel to exit.", MsgBoxStyle.OkCancel Or MsgBoxStyle.Critical, "Error")

                If bIsAnimating Then
                    ProgressPopup.StartAnimation(sMessage, 10, 1)
                End If

                If res = MsgBoxResult.Cancel Then
                    Throw New Exception("Unable to open file. User canceled.")
                End If

                Continue While
            End Try

            Exit While ' If we don't throw an exception, we're done
        End While

        Return sNewFileName
    End Function

End Class
