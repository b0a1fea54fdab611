''' <summary>
''' Gathers the HotKey controls placed in PanelKeys, sends key presses to them, and saves or loads
''' their task assignments through ConfigFileWriter and ConfigFileReader. The constructor runs
''' InitializeComponent before it scans PanelKeys, then gives each key its defaults with
''' SetDefaults. HandleKey finds a key by its code and runs it with the current modifiers and
''' g_ProgramMode. m_bActive blocks HandleKey unless the caller forces it. Reading clears the
''' non-fixed keys, reloads their defaults, and then overrides them with per-modifier "task" values
''' taken from a "HotKey" group keyed by key code.
''' </summary>
Friend Class HotKeysForm
    Inherits SmartForm

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'initalize m_hotKeyList
        Dim c As Control

        ' Only direct children of PanelKeys are scanned, and the exact type check skips any
        ' control whose type merely derives from HotKey.
        For Each c In PanelKeys.Controls
            If c.[GetType]() Is GetType(HotKey) Then
                m_hotKeyList.Add(c)
            End If
        Next

        ' Capacity is trimmed to the count because nothing in this class adds to the list after
        ' construction.
        m_hotKeyList.Capacity = m_hotKeyList.Count
        For Each HK As HotKey In m_hotKeyList
            HK.SetDefaults()
        Next

        ' Hotkey tooltip
        Text = My.Resources.strCustomHotKeysAndTips
        ModifiersGroup.Text = My.Resources.strKeyModifiers
        Label1.Text = My.Resources.strModfyingHotKeys & vbCrLf
        Label1.Text += "  " & My.Resources.strModifyHotKeys1 & vbCrLf
        Label1.Text += "  " & My.Resources.strModifyHotKeys2 & vbCrLf
        Label1.Text += "  " & My.Resources.strModifyhotKeys3 & vbCrLf
        Label2.Text = My.Resources.strWirelessController & vbCrLf
        Label2.Text += "  " & My.Resources.strWirelessController1 & vbCrLf
        Label2.Text += "  " & My.Resources.strWirelessController2 & vbCrLf
        Label2.Text += "  " & My.Resources.strWirelessController3 & vbCrLf
        Label2.Text += "  " & My.Resources.strWirelessController4 & vbCrLf
    End Sub

    Public Sub SetActive(ByVal bActive As Boolean)
        m_bActive = bActive
    End Sub

    Public Function GetActive() As Boolean
        Return m_bActive
    End Function

    Public Function HandleKey(ByVal key As Keys, ByVal mods As Keys, ByVal force As Boolean) As Boolean
        ' The force flag lets a caller dispatch a key while the form is inactive.
        If Not m_bActive AndAlso Not force Then
            Return False
        End If

        Dim HK As HotKey

        ' The first match in list order wins, so if two controls share a KeyCode, the later one is
        ' never reached.
        HK = FindHotKeyByKeyCode(key)

        If Not HK Is Nothing Then
            ' The result is True whenever a control exists for the key, whatever Execute does with
            ' the modifiers.
            HK.Execute(mods, g_ProgramMode)
            Return True
        End If

        Return False
    End Function
    Public Function FindHotKeyByKeyCode(ByVal key As Keys) As HotKey
        Dim HK As HotKey

        For Each HK In m_hotKeyList
            If HK.KeyCode = key Then
                Return HK
            End If
        Next

        Return Nothing
    End Function

    Public Function FindHotKeyByTask(ByVal task As HotKeyTask, ByRef hk As HotKey, ByRef mods As Keys) As Boolean
        ' These are all eight Ctrl/Shift/Alt combinations, starting with none. Keys are searched
        ' in list order, and for each key the unmodified slot is checked first, so the first key
        ' holding the task in any slot is returned.
        Dim nKeyMods As Keys() = {Keys.None, Keys.Alt, Keys.Shift, Keys.Control, Keys.Shift Or Keys.Alt, Keys.Control Or Keys.Alt, Keys.Shift Or Keys.Control, Keys.Shift Or Keys.Control Or Keys.Alt}
        Dim keyMod As Keys

        For Each theKey As HotKey In m_hotKeyList
            For Each keyMod In nKeyMods
                Dim theTask As HotKeyTask = theKey.GetTask(keyMod)
                ' Is compares references, so task must be the very object that GetTask returns.
                If theTask Is task Then
                    hk = theKey
                    mods = keyMod
                    Return True
                End If
            Next
        Next

        Return False
    End Function

    Public Function MakeHotKeyString(ByVal key As HotKey, ByVal mods As Keys) As String
        If mods = Keys.None Then
            Return key.KeyCode.ToString()
        End If
        ' Flag names joined by ", " become "+"-joined, so Shift with F5 gives "Shift+F5".
        Dim strMods As String = mods.ToString()
        strMods = strMods.Replace(", ", "+")
        Return (strMods & "+" & key.KeyCode.ToString())
    End Function

    ''' <summary>
    ''' When fixedToo is False, fixed keys keep their tasks; ReadHotKeyConfig relies on this.
    ''' </summary>
    Private Sub MakeAllKeysUnused(ByVal fixedToo As Boolean)
        Dim HK As HotKey
        For Each HK In m_hotKeyList
            If fixedToo OrElse Not HK.Fixed Then
                HK.SetTask(HotKeyTask.None)
            End If
        Next
        Invalidate()
    End Sub

    Public Function WriteHotKeyConfig(ByVal fileName As String, ByVal create As Boolean) As Boolean
        Dim bRet As Boolean = True
        Try
            Dim writer As ConfigFileWriter = New ConfigFileWriter()
            writer.BeginWrite(fileName, "HotKeys", True)
            ' The stream overload catches its own exceptions and reports False. This outer Catch
            ' handles failures in BeginWrite or EndWrite.
            bRet = WriteHotKeyConfig(writer)
            writer.EndWrite()
        Catch ex As Exception
            MainForm.InternalError("Execption in WriteHotKeyConfig from file: " & ex.ToString())
            bRet = False
        End Try
        Return (bRet)
    End Function
    ''' <summary>
    ''' On an exception the function ends without a Return, so it yields the Boolean default, False.
    ''' </summary>
    Public Function ReadHotKeyConfig(ByVal fileName As String) As Boolean
        Try
            Dim reader As ConfigFileReader = New ConfigFileReader()
            ' If BeginRead fails, False is returned before any key is touched.
            If Not reader.BeginRead(fileName, "HotKeys") Then
                Return False
            End If
            Dim bRet As Boolean = ReadHotKeyConfig(reader)
            reader.EndRead()
            Return (bRet)
        Catch ex As Exception
            MainForm.InternalError("Execption in ReadHotKeyConfig from file: " & ex.ToString())
        End Try
    End Function

    Public Function WriteHotKeyConfig(ByVal writer As ConfigFileWriter) As Boolean
        Try
            For Each HK As HotKey In m_hotKeyList
                If HK.Fixed Then
                    Continue For
                End If
                ' Fixed keys are never written. Each remaining key gets one group, identified by
                ' its integer key code.
                writer.BeginGroup("HotKey", {"id", CStr(CInt(HK.KeyCode))})
                ' The loops write eight task values per key, each tagged with CStr of the three
                ' booleans, such as "True" or "False".
                For nCtrl As Integer = 0 To 1
                    For nShift As Integer = 0 To 1
                        For nAlt As Integer = 0 To 1
                            Dim bCtrl As Boolean = (nCtrl <> 0)
                            Dim bShift As Boolean = (nShift <> 0)
                            Dim bAlt As Boolean = (nAlt <> 0)
                            Dim pszTask As String = HK.GetTaskName(bCtrl, bShift, bAlt)
                            writer.WriteValue("task", pszTask, {"Ctrl", CStr(bCtrl), "Shift", CStr(bShift), "Alt", CStr(bAlt)})
                        Next
                    Next
                Next
                writer.EndGroup()
            Next
            Return True
        Catch ex As Exception
            MainForm.InternalError("Exception writing hotkey config from stream: " & ex.ToString())
            Return False
        End Try
    End Function

    Public Function ReadHotKeyConfig(ByVal reader As ConfigFileReader) As Boolean
        Dim HK As HotKey
        Dim pszTask As String

        Try
            ' The order matters: clear the non-fixed keys, load each key's defaults, then apply
            ' any values found in the file. A value missing from the file leaves the default in
            ' place.
            MakeAllKeysUnused(False)
            ' Update skyscript lists outside the read loop.
            HotKeyTaskList.UpdateSkyScriptLists()
            For Each HK In m_hotKeyList
                ' set the hotkey to its default value and check if it is fixed
                HK.LoadDefaults()
                If HK.Fixed Then
                    Continue For
                End If
                ' Only non-fixed keys enter a group, which mirrors the writer, so each EnterGroup
                ' is matched by the ExitGroup below.
                reader.EnterGroup("HotKey", {"id", CStr(CInt(HK.KeyCode))})
                For nCtrl As Integer = 0 To 1
                    For nShift As Integer = 0 To 1
                        For nAlt As Integer = 0 To 1
                            Dim bCtrl As Boolean = (nCtrl <> 0)
                            Dim bShift As Boolean = (nShift <> 0)
                            Dim bAlt As Boolean = (nAlt <> 0)
                            pszTask = Nothing
                            ' For the unmodified slot only, an untagged "task" value is read
                            ' first. The tagged value, if present, then overrides it.
                            If Not bCtrl And Not bShift And Not bAlt Then
                                ' Check for important backwards compatibility!
                                pszTask = reader.ReadValue("task", CType(Nothing, String))
                                If Not pszTask Is Nothing Then
                                    HK.SetTaskName(bCtrl, bShift, bAlt, pszTask)
                                End If
                            End If
                            pszTask = reader.ReadValue("task", CType(Nothing, String), "Ctrl", CStr(bCtrl), "Shift", CStr(bShift), "Alt", CStr(bAlt))
                            If Not pszTask Is Nothing Then
                                HK.SetTaskName(bCtrl, bShift, bAlt, pszTask)
                            End If
                        Next
                    Next
                Next
                reader.ExitGroup()
            Next
        Catch ex As Exception
            MainForm.InternalError("Exception reading hotkey config from stream: " & ex.ToString())
            Return False
        End Try

        ' The repaint happens only after a full read. On an exception, False is returned and the
        ' keys may be partly loaded.
        Invalidate()

        Return True
    End Function

    Private Sub But_Restore_Defaults_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles But_Restore_Defaults.Click
        RestoreDefaults()
    End Sub

    Public Sub RestoreDefaults()
        Dim I As Integer
        Dim HK As HotKey

        ' Unlike MakeAllKeysUnused(False), this resets fixed keys as well, and each key repaints
        ' itself.
        For I = 0 To m_hotKeyList.Count - 1
            HK = DirectCast(m_hotKeyList(I), HotKey)
            HK.LoadDefaults()
            HK.Invalidate()
        Next
    End Sub

    Private Sub ModCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CtrlCheckBox.CheckedChanged, ShiftCheckBox.CheckedChanged, AltCheckBox.CheckedChanged
        RefreshMe()
    End Sub

    Private Sub RefreshMe()
        ' The modifier state is set once on the HotKey class, not per instance. Every key must
        ' then be invalidated to redraw with it.
        HotKey.SetDisplayAndUpdateState(CtrlCheckBox.Checked, ShiftCheckBox.Checked, AltCheckBox.Checked)
        For Each hk As HotKey In m_hotKeyList
            hk.Invalidate()
        Next
    End Sub

    ''' <summary>
    ''' The list is filled once in the constructor, in PanelKeys.Controls order, and that order
    ''' decides lookup priority.
    ''' </summary>
    Private m_hotKeyList As ArrayList = New ArrayList()
    ''' <summary>
    ''' The flag starts True, so HandleKey works before SetActive is ever called.
    ''' </summary>
    Private m_bActive As Boolean = True
End Class
