' A tile for one keyboard key that holds up to eight task assignments, one per Ctrl/Shift/Alt
' combination, in a 2×2×2 array indexed through GetTaskIndices. Shared flags set by
' SetDisplayAndUpdateState choose which combination every tile shows and edits, so the
' parameterless GetTask, SetTask, Used, Fixed, Paint and TaskName all follow them. A left click on
' a used tile marks it as the shared source, and a later left click on an empty tile moves the
' task there. A right click opens HotKeyTaskList's assignment menu. Tiles marked fixed, or whose
' key matches a main-menu shortcut, ignore clicks.
Imports System.ComponentModel
Partial Class HotKey : Inherits MyUserControl
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Clears all eight slots to the None sentinel. It then resets the shared modifier flags,
        ' which affects every tile because they are Shared. Last, SetDefaults copies the empty
        ' slots into the defaults.
        Dim i As Integer
        Dim j As Integer
        Dim k As Integer
        For i = 0 To 1
            For j = 0 To 1
                For k = 0 To 1
                    m_hkTasks(i, j, k) = HotKeyTask.None
                Next
            Next
        Next
        m_bCtrl = False
        m_bShift = False
        m_bAlt = False
        SetDefaults()
    End Sub
    ''' <summary>
    ''' A shared converter that turns a Keys value into display text for KeyName.
    ''' </summary>
    Public Shared m_Converter As New KeysConverter

    ''' <summary>
    ''' Built lazily by InitMnuemonics on the first non-explicit Fixed check and kept from then on,
    ''' so menu shortcuts changed later are not seen.
    ''' </summary>
    Private Shared m_Mnuemonics As List(Of Keys) = Nothing
    Private Shared Sub InitMnuemonics()
        ' MainForm.MainMenuStrip must exist by the first call, since the list is filled from it
        ' only once.
        If m_Mnuemonics Is Nothing Then
            m_Mnuemonics = New List(Of Keys)
            FindMnuemonics(MainForm.MainMenuStrip.Items, m_Mnuemonics)
        End If
    End Sub
    ''' <summary>
    ''' Recursive walk that adds each menu item's nonzero ShortcutKeys with its modifiers included,
    ''' so Ctrl+S is stored as Keys.S Or Keys.Control. Items that are not a ToolStripMenuItem, and
    ''' anything beneath them, are skipped.
    ''' </summary>
    Private Shared Sub FindMnuemonics(ByVal items As ToolStripItemCollection, ByVal mnuemonics As List(Of Keys))
        Dim item As ToolStripItem
        For Each item In items
            If TypeOf item Is ToolStripMenuItem Then
                With CType(item, ToolStripMenuItem)
                    If CType(.ShortcutKeys, Integer) <> 0 Then _
                        mnuemonics.Add(.ShortcutKeys)
                    FindMnuemonics(.DropDownItems, mnuemonics)
                End With
            End If
        Next
    End Sub

    ''' <summary>
    ''' Copies the current eight slots into the defaults. Only task references are copied, so both
    ''' arrays point at the same task objects.
    ''' </summary>
    Public Sub SetDefaults()
        Dim i As Integer
        Dim j As Integer
        Dim k As Integer
        For i = 0 To 1
            For j = 0 To 1
                For k = 0 To 1
                    m_hkDefaultTasks(i, j, k) = m_hkTasks(i, j, k)
                Next
            Next
        Next
    End Sub
    ''' <summary>
    ''' The reverse of SetDefaults. It does not call Invalidate, so the tile keeps its old drawing
    ''' until it is repainted.
    ''' </summary>
    Public Sub LoadDefaults()
        Dim i As Integer
        Dim j As Integer
        Dim k As Integer
        For i = 0 To 1
            For j = 0 To 1
                For k = 0 To 1
                    m_hkTasks(i, j, k) = m_hkDefaultTasks(i, j, k)
                Next
            Next
        Next
    End Sub

    Private Shared m_TextFont As New Font("Tahoma", 8, FontStyle.Regular)

    ''' <summary>
    ''' Paint fills used tiles with a shared brush built once from this field.
    ''' </summary>
    Private Shared COLOR_BACK_USED As Color = ColorTranslator.FromOle(&HE6CCCC)
    Private Shared m_BackUsedBrush As New SolidBrush(COLOR_BACK_USED)
    Private Shared COLOR_BACK_UNUSED As Color = Color.White
    Private Shared COLOR_BACK_SELECTED As Color = Color.White
    Private Shared COLOR_TEXT_SELECTED As Color = Color.Red
    Private Shared COLOR_TEXT_UNSELECTED As Color = Color.Black

    Private m_HotKeyCode As Keys
    ''' <summary>
    ''' Upper bounds of 1 give two entries per dimension, indexed (ctrl, shift, alt) with 0 for up
    ''' and 1 for down: eight slots in all.
    ''' </summary>
    Private m_hkTasks As HotKeyTask(,,) = New HotKeyTask(1, 1, 1) {}
    Private m_hkDefaultTasks As HotKeyTask(,,) = New HotKeyTask(1, 1, 1) {}
    ''' <summary>
    ''' The explicit flag set through Fixed. Fixed can still report True while this is False.
    ''' </summary>
    Private m_bIsFixed As Boolean
    Private m_bHasMouse As Boolean
    ''' <summary>
    ''' Shared across all tiles: the tile whose task is waiting to be moved by the next left click,
    ''' or Nothing.
    ''' </summary>
    Private Shared m_ClickedKey As HotKey

    ''' <summary>
    ''' The modifier combination that every tile currently shows and edits.
    ''' </summary>
    Private Shared m_bCtrl As Boolean
    Private Shared m_bShift As Boolean
    Private Shared m_bAlt As Boolean

    ''' <summary>
    ''' Only stores the flags. No tile is repainted here, so the caller must invalidate the tiles
    ''' for the new combination to show.
    ''' </summary>
    Public Shared Sub SetDisplayAndUpdateState(ByVal bCtrl As Boolean, ByVal bShift As Boolean, ByVal bAlt As Boolean)
        m_bCtrl = bCtrl
        m_bShift = bShift
        m_bAlt = bAlt
    End Sub
    Public Overloads Function GetTask() As HotKeyTask
        Return GetTask(m_bCtrl, m_bShift, m_bAlt)
    End Function
    Public Overloads Sub SetTask(ByVal task As HotKeyTask)
        SetTask(m_bCtrl, m_bShift, m_bAlt, task)
    End Sub

    Public Overloads Function GetTask(ByVal mods As Keys) As HotKeyTask
        ' Only the Control, Shift and Alt bits count. For example, Keys.Control Or Keys.Shift Or
        ' Keys.A reads slot (1, 1, 0).
        Dim bCtrl As Boolean = (mods And Keys.Control) = Keys.Control
        Dim bShift As Boolean = (mods And Keys.Shift) = Keys.Shift
        Dim bAlt As Boolean = (mods And Keys.Alt) = Keys.Alt
        Return GetTask(bCtrl, bShift, bAlt)
    End Function
    Public Overloads Sub SetTask(ByVal mods As Keys, ByVal task As HotKeyTask)
        Dim bCtrl As Boolean = (mods And Keys.Control) = Keys.Control
        Dim bShift As Boolean = (mods And Keys.Shift) = Keys.Shift
        Dim bAlt As Boolean = (mods And Keys.Alt) = Keys.Alt
        SetTask(bCtrl, bShift, bAlt, task)
    End Sub

    Public Overloads Function GetTask(ByVal bCtrl As Boolean, ByVal bShift As Boolean, ByVal bAlt As Boolean) As HotKeyTask
        Dim iCtrl As Integer
        Dim iShift As Integer
        Dim iAlt As Integer
        GetTaskIndices(bCtrl, bShift, bAlt, iCtrl, iShift, iAlt)
        Return m_hkTasks(iCtrl, iShift, iAlt)
    End Function
    Public Overloads Sub SetTask(ByVal bCtrl As Boolean, ByVal bShift As Boolean, ByVal bAlt As Boolean, ByVal task As HotKeyTask)
        Dim iCtrl As Integer
        Dim iShift As Integer
        Dim iAlt As Integer
        GetTaskIndices(bCtrl, bShift, bAlt, iCtrl, iShift, iAlt)
        m_hkTasks(iCtrl, iShift, iAlt) = task
    End Sub
    ''' <summary>
    ''' Maps each flag to 1 or 0 so the three values index m_hkTasks directly.
    ''' </summary>
    Private Sub GetTaskIndices(ByVal bCtrl As Boolean, ByVal bShift As Boolean, ByVal bAlt As Boolean,
                               ByRef iCtrl As Integer, ByRef iShift As Integer, ByRef iAlt As Integer)
        If bCtrl Then
            iCtrl = 1
        Else
            iCtrl = 0
        End If
        If bShift Then
            iShift = 1
        Else
            iShift = 0
        End If
        If bAlt Then
            iAlt = 1
        Else
            iAlt = 0
        End If
    End Sub
    Public Property KeyCode() As Keys
        Get
            Return m_HotKeyCode
        End Get
        Set(ByVal value As Keys)
            ' Masking with Keys.KeyCode strips modifier bits, so Keys.A Or Keys.Control is stored
            ' as Keys.A, and Uses compares against the bare key.
            m_HotKeyCode = value And Keys.KeyCode
            Invalidate()
        End Set
    End Property
    Public ReadOnly Property KeyName() As String
        Get
            ' Comma and period are labeled "<" and ">" instead of with the converter's text.
            If m_HotKeyCode = Keys.Oemcomma Then
                Return "<"
            ElseIf m_HotKeyCode = Keys.OemPeriod Then
                Return ">"
            Else
                Return m_Converter.ConvertToString(m_HotKeyCode)
            End If
        End Get
    End Property

    Public Property Fixed() As Boolean
        Get
            ' An explicit setting wins. Otherwise the tile counts as fixed when the bare key plus
            ' the currently shown modifiers equals a main-menu shortcut, so the answer changes
            ' with SetDisplayAndUpdateState. With only Ctrl shown, a tile for S is fixed if some
            ' menu item has Ctrl+S.
            If m_bIsFixed Then
                Return True
            Else
                InitMnuemonics()
                Dim mods As Keys = Keys.None
                If m_bCtrl Then
                    mods = mods Or Keys.Control
                End If
                If m_bShift Then
                    mods = mods Or Keys.Shift
                End If
                If m_bAlt Then
                    mods = mods Or Keys.Alt
                End If
                Return m_Mnuemonics.Contains(m_HotKeyCode Or mods)
            End If
        End Get
        Set(ByVal value As Boolean)
            ' Sets only the explicit flag, so reading Fixed after setting False can still return
            ' True through a menu shortcut.
            m_bIsFixed = value
            Invalidate()
        End Set
    End Property

    Public Overridable Function GetTaskName(ByVal bCtrl As Boolean, ByVal bShift As Boolean, ByVal bAlt As Boolean) As String
        Dim iCtrl As Integer
        Dim iShift As Integer
        Dim iAlt As Integer
        GetTaskIndices(bCtrl, bShift, bAlt, iCtrl, iShift, iAlt)
        Dim task As HotKeyTask = m_hkTasks(iCtrl, iShift, iAlt)
        ' The None sentinel is recognised by reference and shown as "NONE".
        If task Is HotKeyTask.None Then
            Return "NONE"
        Else
            Return task.Name
        End If
    End Function
    Public Overridable Sub SetTaskName(ByVal bCtrl As Boolean, ByVal bShift As Boolean, ByVal bAlt As Boolean, ByVal name As String)
        Dim iCtrl As Integer
        Dim iShift As Integer
        Dim iAlt As Integer
        GetTaskIndices(bCtrl, bShift, bAlt, iCtrl, iShift, iAlt)
        m_hkTasks(iCtrl, iShift, iAlt) = HotKeyTaskList.FindTaskByName(name)
        Invalidate()
    End Sub

    ''' <summary>
    ''' Execute uses the mods passed in, not the shared display flags. A slot holding Nothing or
    ''' None returns False without running anything; otherwise the task's own Perform result is
    ''' returned.
    ''' </summary>
    Public Function Execute(ByVal mods As Keys, ByVal progMode As Integer) As Boolean
        Dim task As HotKeyTask = GetTask(mods)
        If task Is Nothing OrElse task Is HotKeyTask.None Then
            Return False
        Else
            Return task.Perform(progMode)
        End If
    End Function
    ''' <summary>
    ''' True only when the key code matches and the slot for mods holds a task.
    ''' </summary>
    Public Function Uses(ByVal key As Keys, ByVal mods As Keys) As Boolean
        Return m_HotKeyCode = key AndAlso Not (GetTask(mods) Is HotKeyTask.None)
    End Function

    Private Function Used() As Boolean
        ' Judged against the shared display combination, so the same tile can be used under one
        ' set of modifiers and empty under another.
        Return Not (GetTask() Is HotKeyTask.None)
    End Function
    Private ReadOnly Property HaveClicked() As Boolean
        Get
            Return Not IsNothing(m_ClickedKey)
        End Get
    End Property
    Private Sub HotKey_MouseEnter(ByVal sender As Object, ByVal e As EventArgs) Handles Me.MouseEnter
        ' Hover is tracked even on fixed tiles, but those are not repainted, since Paint draws
        ' them the same with or without the mouse.
        m_bHasMouse = True
        If Fixed Then Return
        Invalidate()
    End Sub

    Private Sub HotKey_MouseLeave(ByVal sender As Object, ByVal e As EventArgs) Handles Me.MouseLeave
        m_bHasMouse = False
        If Fixed Then Return
        Invalidate()
    End Sub

    Private Sub HotKey_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseClick
        If e.Button = Windows.Forms.MouseButtons.Left Then
            HandleLeftClick(sender, e)
        ElseIf e.Button = Windows.Forms.MouseButtons.Right Then
            HandleRightClick(sender, e)
        End If
    End Sub
    Private Sub HandleLeftClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If Me.Fixed Then Return
        ' Second click: the task moves only when this tile's slot is empty. On a used tile,
        ' including the source itself, nothing moves and the pending selection is cancelled. In
        ' every case both tiles are repainted and m_ClickedKey is cleared.
        If HaveClicked Then
            If Me.Used = False Then
                Me.SetTask(m_ClickedKey.GetTask)
                m_ClickedKey.SetTask(HotKeyTask.None)
            End If
            Me.Invalidate()
            m_ClickedKey.Invalidate()
            m_ClickedKey = Nothing
        Else
            ' First click: only a tile that holds a task becomes the source; clicking an empty
            ' tile first does nothing.
            If Me.Used Then
                m_ClickedKey = Me
            End If
        End If
        Me.Invalidate()
    End Sub
    Private Sub HandleRightClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If Fixed Then Return
        ' The menu position is e.X, e.Y, in this control's own coordinates.
        HotKeyTaskList.ShowAssignmentMenu(Me, e.X, e.Y)
    End Sub


    Private Sub Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        Dim background_brush As Brush
        Dim text_brush As Brush
        ' A hovered, movable tile draws red text: on yellow while a move is pending, marking a
        ' possible drop target, and on white otherwise. All other tiles draw black text on the
        ' used brush or on white.
        If Not Me.Fixed AndAlso m_bHasMouse Then
            text_brush = Brushes.Red
            If HaveClicked Then
                background_brush = Brushes.Yellow
            Else
                background_brush = Brushes.White
            End If
        Else
            text_brush = Brushes.Black
            If Used() Then
                background_brush = m_BackUsedBrush
            Else
                background_brush = Brushes.White
            End If
        End If

        ' Filling ClipBounds covers only the area being repainted.
        e.Graphics.FillRectangle(background_brush, e.Graphics.ClipBounds)
        e.Graphics.DrawString(Me.KeyName, m_TextFont, text_brush, CSng(0), CSng(0))

        If Used() Then
            Dim row_height As Integer = m_TextFont.Height
            ' The description starts one text row down, so it sits under the key name drawn at (0,
            ' 0).
            Dim row_top As Integer = row_height
            Dim max_lines As Integer = 5
            Dim lines As Integer
            ' The arrays hold max_lines + 1 entries, indices 0 to 5, so the loop below can read
            ' index lines even when lines equals max_lines.
            Dim lineText(max_lines) As String
            Dim startX(max_lines) As Integer
            Dim task As HotKeyTask = GetTask()

            ' GetLines fills lineText with wrapped pieces of BriefDesc, fills startX with an x
            ' offset for each piece, and returns a count that the assert checks.
            lines = StringManip.GetLines(e.Graphics,
                                         m_TextFont, task.BriefDesc,
                                         max_lines, True,
                                         lineText, startX)
            Debug.Assert(lines <= max_lines)
            Dim i As Integer
            For i = 0 To lines
                ' The loop also stops at the first empty entry, before lines is reached.
                If lineText(i) Is Nothing Then Exit For
                e.Graphics.DrawString(lineText(i), m_TextFont, text_brush,
                                      CSng(startX(i)), CSng(row_top))
                row_top += row_height
            Next
        End If
    End Sub

    ''' <summary>
    ''' TaskName follows the shared display combination, while each of the seven properties after it
    ''' names one fixed combination. The no-modifier slot has no fixed property of its own and is
    ''' reached only through TaskName while all shared flags are off.
    ''' </summary>
    <TypeConverter(GetType(HotKeyTaskList))> _
    Property TaskName() As String
        Get
            Return GetTaskName(m_bCtrl, m_bShift, m_bAlt)
        End Get
        Set(ByVal value As String)
            SetTaskName(m_bCtrl, m_bShift, m_bAlt, value)
        End Set
    End Property

    <TypeConverter(GetType(HotKeyTaskList))> _
    Property TaskNameCtrl() As String
        Get
            Return GetTaskName(True, False, False)
        End Get
        Set(ByVal value As String)
            SetTaskName(True, False, False, value)
        End Set
    End Property

    <TypeConverter(GetType(HotKeyTaskList))> _
    Property TaskNameShift() As String
        Get
            Return GetTaskName(False, True, False)
        End Get
        Set(ByVal value As String)
            SetTaskName(False, True, False, value)
        End Set
    End Property

    <TypeConverter(GetType(HotKeyTaskList))> _
    Property TaskNameAlt() As String
        Get
            Return GetTaskName(False, False, True)
        End Get
        Set(ByVal value As String)
            SetTaskName(False, False, True, value)
        End Set
    End Property

    <TypeConverter(GetType(HotKeyTaskList))> _
    Property TaskNameCtrlShift() As String
        Get
            Return GetTaskName(True, True, False)
        End Get
        Set(ByVal value As String)
            SetTaskName(True, True, False, value)
        End Set
    End Property

    <TypeConverter(GetType(HotKeyTaskList))> _
    Property TaskNameCtrlAlt() As String
        Get
            Return GetTaskName(True, False, True)
        End Get
        Set(ByVal value As String)
            SetTaskName(True, False, True, value)
        End Set
    End Property

    <TypeConverter(GetType(HotKeyTaskList))> _
    Property TaskNameShiftAlt() As String
        Get
            Return GetTaskName(False, True, True)
        End Get
        Set(ByVal value As String)
            SetTaskName(False, True, True, value)
        End Set
    End Property

    <TypeConverter(GetType(HotKeyTaskList))> _
    Property TaskNameCtrlShiftAlt() As String
        Get
            ' All three modifiers down reads slot (1, 1, 1).
            Return GetTaskName(True, True, True)
        End Get
        Set(ByVal value As String)
            SetTaskName(True, True, True, value)
        End Set
    End Property
End Class
