' Lets a docked panel be torn off into this floating window and docked back again. AttachHandle
' must run first, because it stores the DockState that nearly every member uses and subscribes to
' the handle control's mouse events. A hover arms tearing, and a left-button drag past Sensitivity
' calls FloatIt. FloatIt records the container's original layout, moves the container into this
' window and starts a system move. During that move OnMove and SetOverlay place the DockManager's
' shared overlay over a drop zone, and OnResizeEnd docks into that zone's host when the move ends.
Option Compare Text
Imports System.ComponentModel

Namespace DockingControls
Partial Friend Class Floater
    Implements IFloater

    Private _dockState As DockState
    Private _startFloating As Boolean
    Private _isFloating As Boolean
    Private _dockManager As DockManager
    Private _dockOnHostOnly As Boolean
    Private _dockOnInside As Boolean
    ''' <summary>
    ''' A double-click on the non-client area, such as the title bar, docks the window back. The
    ''' message still goes on to the base handler afterwards.
    ''' </summary>
    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        If m.Msg = WM_NCLBUTTONDBLCLK Then
            DockIt()
        End If
        MyBase.WndProc(m)
    End Sub
    Protected Overrides Sub OnResizeBegin(ByVal e As System.EventArgs)
        MyBase.OnResizeBegin(e)
    End Sub
    Protected Overrides Sub OnResize(ByVal e As System.EventArgs)
        MyBase.OnResize(e)
    End Sub
    ''' <summary>
    ''' Windows Forms also raises ResizeEnd when a move finishes, so this is where a drag ends. A
    ''' visible overlay with a host replaces OrgDockingParent, so DockIt reparents the container
    ''' into that host rather than its old parent.
    ''' </summary>
    Protected Overrides Sub OnResizeEnd(ByVal e As System.EventArgs)
        If _dockManager.Overlay.Visible AndAlso _dockManager.Overlay.DockHostControl IsNot Nothing Then
            _dockState.OrgDockingParent = _dockManager.Overlay.DockHostControl
            _dockManager.Overlay.Hide()
            DockIt()
        End If

        ' Cleared and hidden in every case, so a target from this drag cannot carry over into the
        ' next one.
        _dockManager.Overlay.DockHostControl = Nothing
        _dockManager.Overlay.Hide()
        MyBase.OnResizeEnd(e)
    End Sub
    Protected Overrides Sub OnMove(ByVal e As System.EventArgs)
        If Me.IsDisposed Then Exit Sub
        MyBase.OnMove(e)
        ' The screen point p is what FindDockHost and SetOverlay work with; pc is used only for
        ' the title-bar test below.
        Dim p As Point = Cursor.Position
        Dim pc As Point = Me.PointToClient(p)
        ' Only a cursor within the 21-pixel band just above the client area counts, that is, a
        ' title-bar drag. For example, pc.Y = -10 passes, while pc.Y = 5 (inside the client area)
        ' exits, so dragging a border does not show the overlay.
        If pc.Y < -21 OrElse pc.Y > 0 Then Exit Sub
        If pc.X < -1 OrElse pc.X > Me.Width Then Exit Sub
        Dim c As Control = _dockManager.FindDockHost(Me, p)
        If c Is Nothing Then
            _dockManager.Overlay.Hide()
        Else
            SetOverlay(c, p)
        End If
    End Sub
    ''' <summary>
    ''' Closing is always cancelled, and the panel is docked back instead. The form therefore
    ''' survives and can be floated again.
    ''' </summary>
    Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)
        e.Cancel = True
        DockIt()
    End Sub
    Public Property DockOnHostOnly As Boolean Implements IFloater.DockOnHostOnly
        Get
            Return _dockOnHostOnly
        End Get
        Set(value As Boolean)
            _dockOnHostOnly = value
        End Set
    End Property

    ''' <summary>
    ''' When true, GetDockingArea leaves out space taken by visible docked children, and DockIt
    ''' brings the container to the front. When false, the whole client area is used and the
    ''' container is sent to the back.
    ''' </summary>
    Public Property DockOnInside As Boolean Implements IFloater.DockOnInside
        Get
            Return _dockOnInside
        End Get
        Set(value As Boolean)
            _dockOnInside = value
        End Set
    End Property
    Public Property Caption As String Implements IFloater.Caption
        Get
            Return _Caption
        End Get
        Set(ByVal value As String)
            _Caption = value
        End Set
    End Property
    ''' <summary>
    ''' True from FloatIt until DockIt runs.
    ''' </summary>
    Public ReadOnly Property Floating As Boolean Implements IFloater.Floating
        Get
            Return _isFloating
        End Get
    End Property
    Public Property Data As Object Implements IFloater.Data
        Get
            Return _Data
        End Get
        Set(ByVal value As Object)
            _Data = value
        End Set
    End Property
    ''' <summary>
    ''' The distance in pixels the cursor must move with the left button held, measured from
    ''' lastPoint, before the panel floats. The default is 30.
    ''' </summary>
    Public Property Sensitivity As Integer
        Get
            Return _Sensitivity
        End Get
        Set(ByVal value As Integer)
            _Sensitivity = value
        End Set
    End Property
    ''' <summary>
    ''' When floating from code, the container's Left and Top act as the grab offset, so the
    ''' window's origin is the cursor position minus those values.
    ''' </summary>
    Public Sub Float(value As Boolean) Implements IFloater.Float
        If value Then
            FloatIt(_dockState, _dockState.Container.Left, _dockState.Container.Top)
        Else
            DockIt()
        End If
    End Sub
    ''' <summary>
    ''' The form itself is shown, owned by OrgDockHost, only while floating and hidden. The
    ''' container is shown whether it is docked or floating.
    ''' </summary>
    Public Shadows Sub Show() Implements IFloater.Show
        If Not Me.Visible Then
            If _isFloating Then
                MyBase.Show(_dockState.OrgDockHost)
            End If
        End If
        _dockState.Container.Show()
    End Sub
    Public Shadows Sub Hide() Implements IFloater.Hide
        If Me.Visible Then
            MyBase.Hide()
        End If
        _dockState.Container.Hide()
    End Sub
    ''' <summary>
    ''' The owner argument is ignored, so the owner is always OrgDockHost.
    ''' </summary>
    Public Shadows Sub Show(win As IWin32Window)
        Me.Show()
    End Sub
    ''' <summary>
    ''' BeginDocking is raised both by DockIt and by SetOverlay when the overlay first appears, so a
    ''' subscriber can see it twice for a single dock.
    ''' </summary>
    Public Event BeginDocking(sender As Object, e As System.EventArgs) Implements IFloater.BeginDocking
    Public Event EndDocking(sender As Object, e As System.EventArgs) Implements IFloater.EndDocking
    Public Event BeginFloating(sender As Object, e As System.EventArgs) Implements IFloater.BeginFloating
    Public Event EndFloating(sender As Object, e As System.EventArgs) Implements IFloater.EndFloating

    ''' <summary>
    ''' The manager must be supplied here, because OnMove and OnResizeEnd use it without a null
    ''' check.
    ''' </summary>
    Public Sub New(dockManager As DockManager)
        _dockManager = dockManager
        InitializeComponent()
    End Sub
    Friend ReadOnly Property DockState As DockState
        Get
            Return _dockState
        End Get
    End Property

    ''' <summary>
    ''' Returns the screen rectangle of c's client area. Half of the difference between outer and
    ''' client width is taken as the border thickness.
    ''' </summary>
    Private Function GetDockingArea(c As Control) As Rectangle
        Dim b As Rectangle = c.Bounds
        If c.Parent IsNot Nothing Then
            b = c.Parent.RectangleToScreen(b)
        End If
        Dim b2 As Rectangle = c.ClientRectangle
        ' Example: bounds of 416x339 with a 400x300 client area give shadow = 8, so X moves by 8
        ' and Y by 339-300-8 = 31, which lands on the client's top-left corner under the title
        ' bar.
        Dim shadow As Integer = (b.Width - b2.Width) \ 2
        b.X += shadow
        b.Y += b.Height - b2.Height - shadow
        If Not _dockOnInside Then
            b2.X += b.X
            b2.Y += b.Y
            Return b2
        End If
        ' Visible docked children shrink the area. For example, a 100-pixel-wide Left child moves
        ' X right by 100 and cuts Width by 100. Fill and None children are ignored.
        For Each c2 As Control In c.Controls
            If c2.Visible Then
                Select Case c2.Dock
                    Case DockStyle.Left
                        b2.X += c2.Width
                        b2.Width -= c2.Width
                    Case DockStyle.Right
                        b2.Width -= c2.Width
                    Case DockStyle.Top
                        b2.Y += c2.Height
                        b2.Height -= c2.Height
                    Case DockStyle.Bottom
                        b2.Height -= c2.Height
                End Select
            End If
        Next
        b2.X += b.X
        b2.Y += b.Y
        Return b2
    End Function

    ''' <summary>
    ''' px and py are the cursor's fractional position within the docking area. Each edge zone is
    ''' the middle half of that side, up to a quarter of the way in, and on the near side of the
    ''' diagonal. Example: in a 400x300 area at (0,0), the cursor at (50,150) gives px = 0.125 and
    ''' py = 0.5, so the overlay docks Left with width 200, capped to this window's width. The
    ''' centre picks nothing and hides the overlay.
    ''' </summary>
    Private Sub SetOverlay(c As Control, pc As Point)
        Dim r As Rectangle = GetDockingArea(c)
        Dim ro As Rectangle = r
        Dim px As Single = CSng(pc.X - r.Left) / CSng(r.Width)
        Dim py As Single = CSng(pc.Y - r.Top) / CSng(r.Height)
        ' Reset on every move, so a side chosen earlier is not reused once the cursor leaves its
        ' zone.
        _dockManager.Overlay.Dock = DockStyle.None
        If px > 0 AndAlso px < py AndAlso px < 0.25 AndAlso py < 0.75 AndAlso py > 0.25 Then
            r.Width = r.Width \ 2
            If r.Width > Me.Width Then r.Width = Me.Width
            _dockManager.Overlay.Dock = DockStyle.Left
        End If
        If px < 1 AndAlso px > py AndAlso px > 0.75 AndAlso py < 0.75 AndAlso py > 0.25 Then
            r.Width = r.Width \ 2
            If r.Width > Me.Width Then r.Width = Me.Width
            r.X = ro.X + ro.Width - r.Width
            _dockManager.Overlay.Dock = DockStyle.Right
        End If
        If py > 0 AndAlso py < px AndAlso py < 0.25 AndAlso px < 0.75 AndAlso px > 0.25 Then
            ' Top and bottom zones keep the full height, capped only to this window's height,
            ' while left and right zones halve the width.
            If r.Height > Me.Height Then r.Height = Me.Height
            _dockManager.Overlay.Dock = DockStyle.Top
        End If
        If py < 1 AndAlso py > px AndAlso py > 0.75 AndAlso px < 0.75 AndAlso px > 0.25 Then
            If r.Height > Me.Height Then r.Height = Me.Height
            r.Y = ro.Y + ro.Height - r.Height
            _dockManager.Overlay.Dock = DockStyle.Bottom
        End If
        ' While the cursor stays in a zone, the overlay's bounds and host follow it on every move.
        If _dockManager.Overlay.Dock <> DockStyle.None Then
            _dockManager.Overlay.Bounds = r
            _dockManager.Overlay.DockHostControl = c
        Else
            _dockManager.Overlay.Hide()
        End If
        ' Only the first appearance shows the overlay, owned by OrgDockHost. It then brings this
        ' window back above the overlay and raises BeginDocking.
        If Not _dockManager.Overlay.Visible AndAlso _dockManager.Overlay.Dock <> DockStyle.None Then
            _dockManager.Overlay.DockHostControl = c
            _dockManager.Overlay.Show(_dockState.OrgDockHost)
            Me.BringToFront()
            RaiseEvent BeginDocking(Me, New System.EventArgs)
        End If
    End Sub
    ''' <summary>
    ''' The caption starts as the handle's Text. Until this runs, _dockState is Nothing, and Show,
    ''' Hide, Float and the drag handlers would fail.
    ''' </summary>
    Friend Sub AttachHandle(dockState As DockState)
        _dockState = dockState
        Me.Text = _dockState.Handle.Text
        AddHandler _dockState.Handle.MouseMove, AddressOf Handle_MouseMove
        AddHandler _dockState.Handle.MouseHover, AddressOf Handle_MouseHover
        AddHandler _dockState.Handle.MouseLeave, AddressOf Handle_MouseLeave
        AddHandler _dockState.Handle.MouseUp, AddressOf Handle_MouseUp
    End Sub
    Private Sub DetachHandle()
        RemoveHandler _dockState.Handle.MouseMove, AddressOf Handle_MouseMove
        RemoveHandler _dockState.Handle.MouseHover, AddressOf Handle_MouseHover
        RemoveHandler _dockState.Handle.MouseLeave, AddressOf Handle_MouseLeave
        RemoveHandler _dockState.Handle.MouseUp, AddressOf Handle_MouseUp
        ' Container and Handle are cleared after unsubscribing, so this DockState cannot be shown
        ' or docked again.
        _dockState.Container = Nothing
        _dockState.Handle = Nothing
    End Sub
    ''' <summary>
    ''' The original parent, bounds and dock style are recorded before the container is reparented,
    ''' because reparenting and Fill docking overwrite them. DockIt depends on these values.
    ''' </summary>
    Private Sub FloatIt(dockState As DockState, offsetx As Integer, offsety As Integer)
        RaiseEvent BeginFloating(Me, New System.EventArgs)

        Dim p As Point = Cursor.Position
        _dockState = dockState
        Me.Text = _Caption
        Dim z As Size = _dockState.Container.Size
        ' When the container is the handle itself, its size is grown by 18x28 to make room for
        ' this window's frame. Either dimension is then capped at 600.
        If _dockState.Container.Equals(_dockState.Handle) Then
            z.Width += 18
            z.Height += 28
        End If
        If z.Width > 600 Then z.Width = 600
        If z.Height > 600 Then z.Height = 600

        _dockState.OrgDockingParent = _dockState.Container.Parent
        _dockState.OrgBounds = _dockState.Container.Bounds
        _dockState.OrgDockStyle = _dockState.Container.Dock
        _dockState.Container.Parent = Me
        _dockState.Container.Dock = DockStyle.Fill
        If _dockState.Splitter IsNot Nothing Then
            _dockState.Splitter.Visible = False
            _dockState.Splitter.Parent = Me
        End If
        ' Simulates a left-button release on the handle so it stops treating the press as its own.
        SendMessage(_dockState.Handle.Handle, WM_LBUTTONUP, 0&, 0&)
        ' offsetx and offsety are the grab point within the handle, so subtracting them keeps that
        ' point under the cursor.
        p.X -= offsetx
        p.Y -= offsety
        ' A Tag holding exactly a DevComponents ExpandableSplitter, not a subclass, is collapsed
        ' while the panel floats and expanded again in DockIt.
        If _dockState.Container.Tag IsNot Nothing Then
            If _dockState.Container.Tag.GetType().Equals(GetType(DevComponents.DotNetBar.ExpandableSplitter)) Then
                Dim sp As DevComponents.DotNetBar.ExpandableSplitter = _dockState.Container.Tag
                sp.Expanded = False
            End If
        End If
        Me.Bounds = New Rectangle(p, z)
        _isFloating = True
        Me.Show()

        ' The SC_MOVE system commands hand the window to the Windows move loop, so the still-held
        ' button drags it. OnMove runs during the drag and OnResizeEnd runs when it ends.
        SendMessage(Me.Handle, WM_SYSCOMMAND, SC_MOVE, 0&)
        SendMessage(Me.Handle, WM_SYSCOMMAND, SC_MOVE + 2, 0&)

        RaiseEvent EndFloating(Me, New System.EventArgs)
    End Sub
    Private Const WM_NCLBUTTONDBLCLK As Integer = &HA3
    Private Const WM_LBUTTONUP As Integer = &H202
    Private Const WM_SYSCOMMAND As Integer = &H112
    Private Const SC_MOVE As Integer = &HF010
    ''' <summary>
    ''' The container goes back to OrgDockingParent, which may now be the overlay's host. It keeps
    ''' its original dock style, and its old bounds only apply when it is not Fill, because Fill
    ''' ignores bounds.
    ''' </summary>
    Private Sub DockIt()
        RaiseEvent BeginDocking(Me, New System.EventArgs)
        _dockState.OrgDockHost.TopLevelControl.BringToFront()
        Me.Hide()
        If _dockState.Container.Tag IsNot Nothing Then
            If _dockState.Container.Tag.GetType().Equals(GetType(DevComponents.DotNetBar.ExpandableSplitter)) Then

                Dim sp As DevComponents.DotNetBar.ExpandableSplitter = _dockState.Container.Tag
                sp.Expanded = True
            End If
        End If
        _dockState.Container.Parent = _dockState.OrgDockingParent
        _dockState.Container.Dock = _dockState.OrgDockStyle
        If _dockState.Container.Dock <> DockStyle.Fill Then
            _dockState.Container.Bounds = _dockState.OrgBounds
        End If
        _dockState.Handle.Visible = True
        ' Windows Forms docks controls from the back of the z-order first. Sending to the back
        ' makes the container the outermost docked control, while bringing to the front makes it
        ' the innermost.
        If _dockOnInside Then
            _dockState.Container.BringToFront()
        End If
        If _dockState.Splitter IsNot Nothing Then
            ' Splitters are restored only for edge dock styles. In the outside case, the splitter
            ' is sent to the back and then the container is sent behind it, leaving the container
            ' outermost with the splitter just inside it.
            If _dockState.OrgDockStyle <> DockStyle.None AndAlso _dockState.OrgDockStyle <> DockStyle.Fill Then
                _dockState.Splitter.Parent = _dockState.OrgDockingParent
                _dockState.Splitter.Dock = _dockState.OrgDockStyle
                _dockState.Splitter.Visible = True
                If _dockOnInside Then
                    _dockState.Splitter.BringToFront()
                Else
                    _dockState.Splitter.SendToBack()
                End If
            End If
        End If
        If Not _dockOnInside Then
            _dockState.Container.SendToBack()
        End If
        _isFloating = False
        _dockState.Container.Visible = True
        RaiseEvent EndDocking(Me, New System.EventArgs)
    End Sub
    ''' <summary>
    ''' The distance rounded to whole pixels, recomputed on each left-button move.
    ''' </summary>
    Private amountMoved As Integer
    ''' <summary>
    ''' For a TabControl, tearing is armed only when the selected tab's text matches Caption, so
    ''' hovering another panel's tab does not tear off this one. Option Compare Text makes that test
    ''' case-insensitive. The hover point becomes the start point for the distance check.
    ''' </summary>
    Private Sub Handle_MouseHover(sender As Object, e As System.EventArgs)
        If sender.GetType.Equals(GetType(TabControl)) Or sender.GetType.IsSubclassOf(GetType(TabControl)) Then
            Dim tc As TabControl = sender
            If Caption <> tc.SelectedTab.Text Then
                Exit Sub
            End If
        End If
        _startFloating = True
        lastPoint = Cursor.Position
    End Sub
    ''' <summary>
    ''' Releasing the button or leaving the handle disarms tearing and restarts the distance from
    ''' the current point.
    ''' </summary>
    Private Sub Handle_MouseUp(sender As Object, e As MouseEventArgs)
        _startFloating = False
        lastPoint = Cursor.Position
    End Sub
    Private Sub Handle_MouseLeave(sender As Object, e As System.EventArgs)
        _startFloating = False
        lastPoint = Cursor.Position
    End Sub

    Private lastPoint As Point
    ''' <summary>
    ''' Without the left button, lastPoint simply follows the cursor. With it, the distance is
    ''' measured from the last resting or hover point. Example: lastPoint (100,100) and cursor
    ''' (118,124) give sqrt(324+576) = 30, which is not above the default 30, so one more pixel is
    ''' needed.
    ''' </summary>
    Private Sub Handle_MouseMove(sender As Object, e As MouseEventArgs)
        If e.Button = MouseButtons.Left Then
            amountMoved = Math.Sqrt((Cursor.Position.X - lastPoint.X) ^ 2 + (Cursor.Position.Y - lastPoint.Y) ^ 2)

        Else
            lastPoint = Cursor.Position
        End If
        If e.Button = MouseButtons.Left AndAlso _startFloating AndAlso amountMoved > Sensitivity Then
            Dim p As Point = _dockState.Handle.PointToScreen(New Point(e.X, e.Y))
            ' e.X and e.Y are handle-relative, so the grab point is kept under the cursor.
            FloatIt(_dockState, e.X, e.Y)
        End If
    End Sub
    Private _Caption As String = ""
    Private _Data As Object = Nothing
    Private _Sensitivity As Integer = 30
End Class
End Namespace
