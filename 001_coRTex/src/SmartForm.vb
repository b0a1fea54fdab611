' Base form that other windows inherit for shared window behavior: modeless display through
' LoadOrPop, modal display through LoadOrPopDialog, hiding instead of closing on a user close, and
' remembering position, size and window state. VisibleChanged stores the bounds whenever the form
' hides and reapplies them whenever it shows. ReadState and WriteState move those same fields to
' and from a config group named after the form, so ReadState must run before the form is shown for
' the loaded values to take effect. The help popup, the active-form slot and the single-instance
' slot are shared by every SmartForm. Escape closes the form unless GlobalScope.KeyboardFocusOwned
' reports true. Other keys are forwarded to the main form while no editing control has focus.
Imports System.ComponentModel
Imports System.Windows.Forms

Partial Friend Class SmartForm        : Inherits System.Windows.Forms.Form
    Dim colorManager As New SmartFormColorManager
#Region "Active form tracking"
    ''' <summary>
    ''' Shared by all SmartForms. Activated sets it and Deactivate clears it, so it is Nothing while
    ''' focus is outside every SmartForm.
    ''' </summary>
    Public Shared m_ActiveForm As SmartForm = Nothing
#End Region
#Region "Remember form screen location"
    ''' <summary>
    ''' X and Y both at -1 means no remembered position, and RecallState then leaves the location
    ''' alone. W or H at -1 means there is no size to restore.
    ''' </summary>
    Private m_lastX As Integer = -1
    Private m_lastY As Integer = -1
    Private m_lastW As Integer = -1
    Private m_lastH As Integer = -1
    Private m_lastS As System.Windows.Forms.FormWindowState

#End Region
#Region "Help file func"
    Private m_helpFilename As String = Nothing
#End Region
    ''' <summary>
    ''' While true, a user close of a modeless form becomes a hide. Subclasses switch it through
    ''' HandleClosing.
    ''' </summary>
    Private m_bHandleClosing As Boolean = True
    Private m_bCloseOnEscape As Boolean = True
    Private m_bMainformAsParent As Boolean = True
#Region "Dialog Box func"
    ''' <summary>
    ''' Reset to Cancel before each modal show, so a dialog hidden without setting it reports
    ''' Cancel.
    ''' </summary>
    Protected m_DialogRet As DialogResult
    ''' <summary>
    ''' If the form is already visible, it is only brought forward and the last stored result is
    ''' returned at once. Otherwise ShowDialog blocks until the form hides, and m_DialogRet is
    ''' returned after that.
    ''' </summary>
    Public Overloads Function LoadOrPopDialog() As DialogResult
        If Visible Then
            Activate()
            WindowState = FormWindowState.Normal
            BringToFront()
        Else
            Globals.AllFormsInAssembly.Add(Me)
            If ColorsAdjusted = True Then Call DarkMode(Globals.DarkModeEnabled)
            m_DialogRet = DialogResult.Cancel
            RefreshForLoadOrPop()
            If m_bMainformAsParent Then
                ShowDialog(coRTex.MainForm)
            Else
                ShowDialog()
            End If
        End If
        Return m_DialogRet
    End Function
#End Region
#Region "Open only one of these forms at a time"
    Private Shared WithEvents m_helpPopup As New RTFPopup
    Private m_bOnlyOneOfThese As Boolean = False
    ''' <summary>
    ''' One slot for every SmartForm class, so showing any form flagged OnlyOneOfThese hides
    ''' whichever form last held the slot, even one of a different type.
    ''' </summary>
    Private Shared m_Form_OnlyOneOfThese As SmartForm = Nothing
#End Region
    Public Overridable Sub LoadOrPop(Optional Parent As Form = Nothing)         'Need a way to pass the parent form forward
        DarkMode(True)
        If Visible Then
            Activate()
            WindowState = FormWindowState.Normal
            BringToFront()
        Else
            If m_bOnlyOneOfThese Then
                ' Hiding the previous holder raises its VisibleChanged, which saves that form's
                ' bounds.
                If m_Form_OnlyOneOfThese IsNot Nothing Then m_Form_OnlyOneOfThese.Visible = False
                m_Form_OnlyOneOfThese = Me
            End If
            RefreshForLoadOrPop()
            ' The owner is chosen in this order: an explicit parent, then the main form, then
            ' none. The owner matters later, because hiding returns focus to it.
            If Parent IsNot Nothing Then
                Show(Parent)
            ElseIf m_bMainformAsParent Then
                Show(coRTex.MainForm)
            Else
                MyBase.Show()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Subclass hook that runs just before each show from the hidden state. It is not called when
    ''' an already visible form is only brought forward.
    ''' </summary>
    Protected Overridable Sub RefreshForLoadOrPop()
    End Sub
#Region "Help file"
    Property HelpFile As String
        Get
            Return m_helpFilename
        End Get
        Set(value As String)
            m_helpFilename = value
        End Set
    End Property
#End Region
    Property MainFormAsParent As Boolean
        Get
            Return m_bMainformAsParent
        End Get
        Set(value As Boolean)
            m_bMainformAsParent = value
        End Set
    End Property
    Protected WriteOnly Property HandleClosing As Boolean
        Set(value As Boolean)
            m_bHandleClosing = value
        End Set
    End Property
    Protected WriteOnly Property CloseOnEscape As Boolean
        Set(value As Boolean)
            m_bCloseOnEscape = value
        End Set
    End Property
#Region "State Save"
    ''' <summary>
    ''' A user close only hides the form, so the instance and its remembered bounds survive for the
    ''' next LoadOrPop. Closes for any other reason, such as application exit, go ahead, and so does
    ''' a user close of a modal dialog, which only hides it anyway (hidden instead, under Mono it
    ''' leaves the main window disabled). Bounds are captured first in all cases.
    ''' </summary>
    Private Sub Me_Closing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        RememberState()
        If m_bHandleClosing Then
            If e.CloseReason = CloseReason.UserClosing AndAlso Not Modal Then
                e.Cancel = True
                Visible = False
            End If
        End If
    End Sub
    Private Sub Me_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If Visible Then
            RecallState()
        Else
            RememberState()
            ' Hiding returns focus to an owner other than the main form. Otherwise the main form
            ' takes focus, so keyboard input still has a target.
            If Owner IsNot Nothing AndAlso Owner IsNot MainForm Then
                Owner.Select()
                Owner.BringToFront()
            Else
                MainForm.TakeFocus()
            End If
        End If
    End Sub
    Public Sub RememberState()
        ' In Normal state the live bounds are current. When the form is maximized or minimized,
        ' RestoreBounds holds the normal rectangle, so a later restore gets the right size.
        If WindowState = FormWindowState.Normal Then
            m_lastX = Left
            m_lastY = Top
            m_lastW = Width
            m_lastH = Height
        Else
            m_lastX = RestoreBounds.Left
            m_lastY = RestoreBounds.Top
            m_lastW = RestoreBounds.Width
            m_lastH = RestoreBounds.Height
        End If
        ' Forms without a sizable border keep their designed size, so W and H are set to -1 and
        ' RecallState will not resize them.
        If ((FormBorderStyle <> FormBorderStyle.Sizable) AndAlso (FormBorderStyle <> FormBorderStyle.SizableToolWindow)) Then
            m_lastW = -1
            m_lastH = -1
        End If
        m_lastS = WindowState
    End Sub
    Public Sub RecallState()
        ' The position is applied only if its top-left corner lies on an attached screen. For
        ' example, a saved X of 2500 with only a 1920x1080 screen at the origin leaves the form
        ' where the system places it.
        If Not ((m_lastX = -1) AndAlso (m_lastY = -1)) Then
            For Each scr As Screen In Screen.AllScreens
                If (scr.Bounds.Contains(m_lastX, m_lastY)) Then
                    Me.Left = m_lastX
                    Me.Top = m_lastY
                    Exit For
                End If
            Next
        End If
        If ((FormBorderStyle = FormBorderStyle.Sizable) OrElse (FormBorderStyle = FormBorderStyle.SizableToolWindow)) Then
            ' The -1 sentinel fails this test, so the current size stays.
            If ((m_lastW >= 0) AndAlso (m_lastH >= 0)) Then
                Me.Width = m_lastW
                Height = m_lastH
            End If
        End If
        ' Applied last, so a maximized form first receives its normal bounds and then maximizes
        ' over them.
        WindowState = m_lastS
    End Sub
    Public Sub SetRememberedState(x As Integer, y As Integer, w As Integer, h As Integer, s As System.Windows.Forms.FormWindowState)
        m_lastX = x
        m_lastY = y
        m_lastW = w
        m_lastH = h
        m_lastS = s
    End Sub
    Public Sub GetRememberedState(ByRef x As Integer, ByRef y As Integer, ByRef w As Integer, ByRef h As Integer, ByRef s As System.Windows.Forms.FormWindowState)
        x = m_lastX
        y = m_lastY
        w = m_lastW
        h = m_lastH
        s = m_lastS
    End Sub

    ''' <summary>
    ''' Missing keys default to the current bounds. The values only fill the remembered fields, and
    ''' RecallState applies them on the next show. A saved Minimized state becomes Normal so the
    ''' form never reopens minimized.
    ''' </summary>
    Public Sub ReadState(reader As ConfigFileReader)
        reader.EnterGroup(Name)
        Dim x As Integer = reader.ReadValue("X", Location.X)
        Dim y As Integer = reader.ReadValue("Y", Location.Y)
        Dim w As Integer = reader.ReadValue("W", Width)
        Dim h As Integer = reader.ReadValue("H", Height)
        Dim s As FormWindowState = reader.ReadValue("WindowState", FormWindowState.Normal)
        If s = FormWindowState.Minimized Then
            s = FormWindowState.Normal
        End If
        ' Runs inside the form's group, so subclass keys sit beside X, Y, W and H.
        ReadExtras(reader)
        SetRememberedState(x, y, w, h, s)
        reader.ExitGroup()
    End Sub
    Public Sub WriteState(writer As ConfigFileWriter)
        ' Only a visible form has live bounds to capture. A hidden form already saved its bounds
        ' when it hid.
        If Visible Then RememberState()
        writer.BeginGroup(Name)
        Dim x, y, w, h As Integer
        Dim s As System.Windows.Forms.FormWindowState
        GetRememberedState(x, y, w, h, s)
        If s = FormWindowState.Minimized Then s = FormWindowState.Normal
        writer.WriteValue("X", x)
        writer.WriteValue("Y", y)
        writer.WriteValue("W", w)
        writer.WriteValue("H", h)
        writer.WriteValue("WindowState", s)
        WriteExtras(writer)
        writer.EndGroup()
    End Sub
    Protected Overridable Sub ReadExtras(reader As ConfigFileReader)
    End Sub
    Protected Overridable Sub WriteExtras(writer As ConfigFileWriter)
    End Sub
    ''' <summary>
    ''' The popup is renamed before reading so its group name is fixed, and WriteHelpPopupState uses
    ''' the same name so both sides match.
    ''' </summary>
    Public Shared Sub ReadHelpPopupState(reader As ConfigFileReader)
        m_helpPopup.Name = "PopupHelp"
        m_helpPopup.ReadState(reader)
    End Sub
    Public Shared Sub WriteHelpPopupState(writer As ConfigFileWriter)
        m_helpPopup.Name = "PopupHelp"
        m_helpPopup.WriteState(writer)
    End Sub
#End Region
    Private Sub SmartForm_HelpButtonClicked(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
        ' Cancelling stops the caption help button from entering its default context-help mode and
        ' shows the popup instead.
        e.Cancel = True
        ShowHelp()
    End Sub
    Protected Sub ShowHelp()
        ' Without a help file name, the help button does nothing.
        If Not String.IsNullOrEmpty(m_helpFilename) Then
            m_helpPopup.LoadOrPop("Popup Help for " & Text, m_helpFilename)
        End If
    End Sub
    Private Shared Sub HelpPopup_Load(sender As Object, e As EventArgs) Handles m_helpPopup.Load
        m_helpPopup.Name = "PopupHelp"
    End Sub
    ''' <summary>
    ''' True when the focused window is a text-editing control, a tree view, or a type from the
    ''' editor, property-grid or DevComponents.Editors namespaces. Any exception yields False.
    ''' </summary>
    Function HasKeyboardFocus() As Boolean
        Try
            Dim h As IntPtr
            Try
                h = GetFocus()
            Catch
                ' Where user32 can't answer (Mono), the focus is found from the open forms down.
                Dim f As Control = Application.OpenForms.Cast(Of Control).FirstOrDefault(Function(o) o.ContainsFocus)
                ' Descends the ContainsFocus chain until it reaches the control that holds focus
                ' itself.
                While Not f.Focused
                    f = f.Controls.Cast(Of Control).FirstOrDefault(Function(o) o.ContainsFocus)
                End While
                h = f.Handle
            End Try
            If IsNothing(h) Then
                Return False
            End If
            Dim c As Control = FromHandle(h)
            ' The focused handle may not be a managed control, such as the edit box inside a combo
            ' box. Its parent is tried instead, and only a ComboBox parent counts.
            If c Is Nothing Then
                h = GetParent(h)
                c = Control.FromHandle(h)
                If c Is Nothing Then Return False
                Dim t As Type = c.GetType

                If GetType(ComboBox).IsAssignableFrom(t) Then Return True

                Return False
            End If
            Dim [cType] As Type = c.GetType
            If [cType] Is Nothing Then Return False

            If GetType(TextBox).IsAssignableFrom([cType]) Then Return True
            If GetType(DevComponents.DotNetBar.Controls.TextBoxX).IsAssignableFrom([cType]) Then Return True

            If GetType(RichTextBox).IsAssignableFrom([cType]) Then Return True
            If GetType(DataGridViewTextBoxEditingControl).IsAssignableFrom([cType]) Then Return True
            If GetType(Alternet.Editor.SyntaxEdit).IsAssignableFrom([cType]) Then Return True
            If GetType(System.Windows.Forms.TreeView).IsAssignableFrom([cType]) Then Return True
            ' Name matches catch internal types from those libraries that the type tests above do
            ' not cover.
            If [cType].FullName.Contains("Alternet") Then Return True
            If [cType].FullName.Contains("PropertyGridInternal") Then Return True
            If [cType].FullName.Contains("DevComponents.Editors") Then Return True

        Catch ex As Exception
            Return False
        End Try
        Return False
    End Function
    ''' <summary>
    ''' KeyPreview, set in Load, lets this handler see keys before child controls do. Escape may
    ''' close the form and also always reaches Action_EscapeKeyHandler.
    ''' </summary>
    Protected Sub SmartForm_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If m_bCloseOnEscape Then
            If e.KeyCode = Keys.Escape Then
                If Not GlobalScope.KeyboardFocusOwned() Then
                    Close()
                End If
            End If
        End If

        If e.KeyCode = Keys.Escape Then
            Action_EscapeKeyHandler()
        Else
            ' While an editing control has focus, the key stays with it, so typed characters are
            ' not taken as shortcuts.
            If Me.HasKeyboardFocus Then

            Else
                ' The main form is excluded so it does not forward keys to itself.
                If Not Me Is My.Forms.m_MainForm Then
                    MainForm.MainForm_KeyDown(sender, e)
                End If
            End If
        End If
    End Sub
#Region "Form Control Shortcuts"
    ''' <summary>
    ''' Registering the form in AllFormsInAssembly and applying colors on Load covers forms shown
    ''' modelessly as well as through LoadOrPopDialog.
    ''' </summary>
    Private Sub SmartForm_Load(sender As Object, e As EventArgs) Handles Me.Load
        Icon = My.Resources.New64x64
        KeyPreview = True
        AllFormsInAssembly.Add(Me)
        If ColorsAdjusted = True Then Call DarkMode(Globals.DarkModeEnabled)
    End Sub
    Private Sub SmartForm_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        m_ActiveForm = Me
    End Sub
    Private Sub SmartForm_Deactivate(sender As Object, e As EventArgs) Handles Me.Deactivate
        m_ActiveForm = Nothing
    End Sub
    Property OnlyOneOfThese As Boolean
        Get
            Return m_bOnlyOneOfThese
        End Get
        Set(v As Boolean)
            m_bOnlyOneOfThese = v
        End Set
    End Property
#End Region
    ''' <summary>
    ''' Depth-first over the whole control tree. Each control goes to the color manager before its
    ''' children and again after them.
    ''' </summary>
    Private Sub UpdateBackgroundAndForegroundOnControl(ctl As Control)
        colorManager.UpdateControlColor(ctl)

        If ctl.HasChildren = True Then

            For Each c As Control In ctl.Controls

                UpdateBackgroundAndForegroundOnControl(c)
            Next
        End If
        colorManager.UpdateControlColor(ctl)
    End Sub


#Region "DarkMode"
    Public Sub DarkMode(Dummy_Enabled As Boolean)
        ' The guard compares against the global flag, so repeated calls do nothing until
        ' Globals.DarkModeEnabled changes.
        If m_bDarkMode = Globals.DarkModeEnabled Then Return
        UpdateBackgroundAndForegroundOnControl(Me)
        m_bDarkMode = Globals.DarkModeEnabled 'This way Darkmode is only run once for the form when called in loadorshowdialog
    End Sub
    Dim m_bDarkMode As Boolean = False
#End Region

End Class
