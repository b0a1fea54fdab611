' Wraps a ToolStrip supplied by a derived control and adds per-user visibility, layout, display
' style and custom task buttons, all saved to a settings file. InitToolStrip must run first. It
' records the designer items as defaults, hooks border painting and right-click tracking, and
' turns each item's initial Enabled flag into its visibility. Each item's Tag then holds the
' user's on/off choice, which SetItemUserEnabled, GetItemUserEnabled and RefreshMe share.
' ReadSettings and WriteSettings round-trip these choices along with item order. RefreshMe
' recomputes the control's height whenever items, size, style or the marker set change.
Option Compare Text

Imports System.ComponentModel

Public Class CortexToolStrip
    Inherits MyUserControl

    ''' <summary>
    ''' Designer items and their initial enabled states, captured once by InitToolStrip;
    ''' RestoreDefaults rebuilds the strip from these two parallel arrays.
    ''' </summary>
    Protected m_defItems As ToolStripItem()
    Protected m_defVisible As Boolean()
    Protected m_bRequestedVisible As Boolean                    ' Requested by the program
    Protected m_bUserVisible As Boolean                         ' Set this when user wants it visible or not
    ''' <summary>
    ''' When set, RefreshMe uses flow layout and sizes the control to fit the wrapped rows;
    ''' otherwise it uses one overflowing row at m_defHeight.
    ''' </summary>
    Protected m_bMultiline As Boolean
    Protected m_defHeight As Integer
    ''' <summary>
    ''' Buttons made by AddButton, searched by FindItemInToolStrip and saved by name under
    ''' CustomButtonNames.
    ''' </summary>
    Protected m_customButtons As New List(Of ToolStripButton)
    Protected m_NormalFont As New Font("Tacoma", 8.25, FontStyle.Regular)
    Protected m_BoldFont As New Font("Tacoma", 8.25, FontStyle.Bold)

    Private m_ButtonStrip As ToolStrip = Nothing
    Private m_SettingsName As String = Nothing
    ''' <summary>
    ''' Stored by InitToolStrip and only handed back by GetHotKeyMode.
    ''' </summary>
    Private m_HotKeyMode As Integer = Nothing
    Private m_OpenSettingsDelegate As System.Windows.Forms.MethodInvoker = Nothing

    Private m_bVisibleByDefault As Boolean = True

    ''' <summary>
    ''' The button last right-clicked, set by ItemMouseDown so the remove command knows its target.
    ''' </summary>
    Private m_ContextItem As ToolStripButton = Nothing
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        m_defHeight = 78


        ' Re-lays out the strip each time the main marker set changes.
        coRTex.Events.MainMarkerSetChangedSubscribe(AddressOf RefreshMe)
    End Sub

    Public Function GetHotKeyMode() As Integer
        Return m_HotKeyMode
    End Function

    ''' <summary>
    ''' The derived control calls this once its strip exists; ReadSettings, WriteSettings and
    ''' RestoreDefaults all rely on m_ButtonStrip and m_defItems set here.
    ''' </summary>
    Protected Sub InitToolStrip(ByVal Strip As ToolStrip, ByVal SettingsName As String, ByVal HKMode As Integer, ByVal OpenSettingsFunction As System.Windows.Forms.MethodInvoker, ByVal VisibleByDefault As Boolean)
        m_ButtonStrip = Strip
        m_SettingsName = SettingsName
        m_HotKeyMode = HKMode
        m_OpenSettingsDelegate = OpenSettingsFunction

        m_bVisibleByDefault = VisibleByDefault

        m_ButtonStrip.ContextMenuStrip = mnuToolStrip
        ' An item's width follows its parent's image size: with the strip's own size in the overflow
        ' menu too, each item keeps one width wherever it stands, so every layout places it alike.
        m_ButtonStrip.OverflowButton.DropDown.ImageScalingSize = m_ButtonStrip.ImageScalingSize

        ' Adding or removing items relays out, so in multiline mode the height follows the item
        ' count.
        AddHandler m_ButtonStrip.ItemAdded, AddressOf ToolStripPostProcessTools_ItemAdded
        AddHandler m_ButtonStrip.ItemRemoved, AddressOf ToolStripPostProcessTools_ItemRemoved

        Dim i As Integer = 0
        Dim items As Integer = m_ButtonStrip.Items.Count

        ' With an empty strip, items - 1 is -1, which gives zero-length arrays.
        ReDim m_defItems(items - 1)
        ReDim m_defVisible(items - 1)

        For i = 0 To items - 1 'this adds custom borders to the toolstrip buttons (and alters a few other objects)
            With m_ButtonStrip.Items(i)
                AddHandler .Paint, AddressOf ItemPaintBorder
                AddHandler .MouseDown, AddressOf ItemMouseDown

                ' Tag holds the user-enabled flag. For example, an item disabled in the designer
                ' ends with Tag False, Visible False and Enabled True.
                .Tag = .Enabled
                ' A literal two-character \n in the text becomes a real line break, the same
                ' conversion AddButton applies to task names.
                .Text = .Text.Replace("\n", vbNewLine)

                m_defItems(i) = m_ButtonStrip.Items(i)
                m_defVisible(i) = m_ButtonStrip.Items(i).Enabled
                m_ButtonStrip.Items(i).Visible = m_ButtonStrip.Items(i).Enabled
                m_ButtonStrip.Items(i).Enabled = True 'so the border drawer will work if it disabled at start
            End With
        Next

        ' This only sets the user flag; the control stays hidden until RequestVisible(True) is
        ' also called.
        SetUserVisible(m_bVisibleByDefault)
    End Sub

    Public Function GetItems() As ToolStripItemCollection
        Return m_ButtonStrip.Items
    End Function

    Public Property ToolTipsEnabled() As Boolean
        Get
            ' Before InitToolStrip there is no strip, so the getter reports False and the setter
            ' ignores the value.
            If (m_ButtonStrip Is Nothing) Then
                Return False
            Else
                Return m_ButtonStrip.ShowItemToolTips
            End If
        End Get
        Set(ByVal Value As Boolean)
            If (Not m_ButtonStrip Is Nothing) Then
                m_ButtonStrip.ShowItemToolTips = Value
            End If
        End Set
    End Property

    Public Sub SetUserVisible(ByVal value As Boolean)
        m_bUserVisible = value
        UpdateVisibility()
    End Sub

    Public Function GetUserVisible() As Boolean
        Return m_bUserVisible
    End Function

    Public Sub SetMultiline(ByVal value As Boolean)
        m_bMultiline = value
        RefreshMe()
    End Sub

    Public Function GetMultiline() As Boolean
        Return m_bMultiline
    End Function

    Public Sub RequestVisible(ByVal vis As Boolean)
        m_bRequestedVisible = vis
        UpdateVisibility()
    End Sub

    Private Sub UpdateVisibility()
        ' Both flags must be True; for example, a user setting of True with a program request of
        ' False keeps the control hidden.
        Me.Visible = m_bUserVisible AndAlso m_bRequestedVisible
    End Sub

    ''' <summary>
    ''' Matches text case-insensitively under Option Compare Text, and searches only custom buttons,
    ''' so a designer item with the same text doesn't block a custom one.
    ''' </summary>
    Private Function FindItemInToolStrip(ByVal itemText As String) As ToolStripButton
        For Each tsb As ToolStripButton In m_customButtons
            If (itemText = tsb.Text) Then Return tsb
        Next

        Return Nothing
    End Function

    Public Property DisplayStyle() As ToolStripItemDisplayStyle
        Get
            ' The setter gives every item one style, so the first item stands for the whole strip;
            ' an empty strip reports ImageAndText.
            If (m_ButtonStrip Is Nothing OrElse m_ButtonStrip.Items.Count = 0) Then
                Return ToolStripItemDisplayStyle.ImageAndText
            Else
                Return m_ButtonStrip.Items(0).DisplayStyle
            End If
        End Get
        Set(ByVal Value As ToolStripItemDisplayStyle)
            If Not m_ButtonStrip Is Nothing Then
                For Each tsi As ToolStripItem In m_ButtonStrip.Items
                    tsi.DisplayStyle = Value
                Next

                RefreshMe()
            End If
        End Set
    End Property

    Protected Sub ItemPaintBorder(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs)
        Dim item As ToolStripItem = CType(sender, ToolStripItem)
        ' Only text-only items get the raised border.
        If item.DisplayStyle <> ToolStripItemDisplayStyle.Text Then Return

        Dim PenWidth As Integer = 1
        Dim x0 As Integer = PenWidth
        Dim y0 As Integer = PenWidth + 1 '1st pixel is wasted to prevent antialiasing (toolstrip sets smoothing mode to high quality but never restores it)
        ' For a 40x24 item, x1 = 37 and y1 = 21, so the edges run from (1,2) to (38,23): white top
        ' and left, gray right and bottom.
        Dim x1 As Integer = item.Width - 2 * PenWidth - 1
        Dim y1 As Integer = item.Height - 2 * PenWidth - 1

        e.Graphics.DrawLine(Pens.White, x0, y0, x0 + x1, y0)
        e.Graphics.DrawLine(Pens.White, x0, y0, x0, y0 + y1)
        e.Graphics.DrawLine(Pens.Gray, x0 + x1, y0, x0 + x1, y0 + y1)
        e.Graphics.DrawLine(Pens.Gray, x0, y0 + y1, x0 + x1, y0 + y1)
    End Sub

    Protected Sub ItemMouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Try
            ' A non-button item fails the cast, and the catch clears the target so remove does
            ' nothing; a left click leaves the target unchanged.
            If (e.Button = Windows.Forms.MouseButtons.Right) Then m_ContextItem = CType(sender, ToolStripButton)
        Catch ex As Exception
            m_ContextItem = Nothing
        End Try
    End Sub

    'Reads Toolstrip settings from the settings file
    Public Function ReadSettings(ByVal fileName As String) As Boolean
        Dim CFR As New ConfigFileReader

        ' Reads the group named by the SettingsName passed to InitToolStrip.
        CFR.BeginRead(fileName, m_SettingsName)

        Dim DispStyle As ToolStripItemDisplayStyle = CType(CFR.ReadValue("DisplayStyle", ToolStripItemDisplayStyle.ImageAndText), ToolStripItemDisplayStyle)

        DisplayStyle = DispStyle
        ToolTipsEnabled = CFR.ReadValue("ToolTipsEnabled", True)

        SetUserVisible(CFR.ReadValue("Enabled", m_bVisibleByDefault))

        ' Set directly without relayout; the RefreshMe at the end of this method applies it.
        m_bMultiline = CFR.ReadValue("Multiline", False)

        'Read Custom Button Names
        Dim hotkeysGroupCount As Integer = 0
        CFR.EnterGroup("CustomButtonNames")
        ' If the group is absent the count stays 0, and strArray becomes an empty array.
        If (CFR.InValidPath) Then
            hotkeysGroupCount = CFR.GetNumGroups()
        End If
        Dim strArray(hotkeysGroupCount - 1) As String
        For i = 0 To hotkeysGroupCount - 1
            ' Custom names are keyed by id 1 to n, matching the numbering WriteSettings uses.
            strArray(i) = CFR.ReadValue("CustomButton", "", "id", CStr(i + 1))
        Next
        CFR.ExitGroup()

        ' Slots for every current item plus each saved custom name, so a saved position may index
        ' past the designer items.
        Dim numItems As Integer = strArray.Length + m_ButtonStrip.Items.Count

        Dim newItems(numItems - 1) As ToolStripItem, unplacedItems(numItems - 1) As ToolStripItem

        'Create newItems array to hold items in correct order
        Dim unplacedCount As Integer = 0
        For Each item As ToolStripItem In m_ButtonStrip.Items

            CFR.EnterGroup("Button", "id", item.Name)

            Dim used As Boolean = CFR.ReadValue("Enabled", True)

            ' Sets both Visible and Tag, so RefreshMe and WriteSettings see the saved choice.
            SetItemUserEnabled(item, used)

            Dim pos As Integer = CFR.ReadValue("Position", -1)

            ' Items with no saved position are kept in encounter order and appended after the
            ' placed ones.
            If (pos = -1) Then
                unplacedItems(unplacedCount) = item
                unplacedCount += 1
            Else
                ' Positions past the end clamp to the last slot; with 10 slots, a saved 14 lands
                ' in slot 9.
                pos = IIf(pos >= newItems.Length, newItems.Length - 1, pos)
                newItems(pos) = item
            End If

            CFR.ExitGroup()
        Next

        For Each item As String In strArray
            CFR.EnterGroup("Button", "id", item)
            ' AddButton returns an existing custom button with that text, so reading twice doesn't
            ' duplicate it. A new button is appended at once, then reordered by the rebuild below.
            Dim i As ToolStripButton = AddButton(item)

            Dim used As Boolean = CFR.ReadValue("Enabled", True)
            SetItemUserEnabled(i, used)

            Dim pos As Integer = CFR.ReadValue("Position", -1)

            If (pos = -1) Then
                unplacedItems(unplacedCount) = i
                unplacedCount += 1
            Else
                pos = IIf(pos >= newItems.Length, newItems.Length - 1, pos)
                newItems(pos) = i
            End If

            CFR.ExitGroup()
        Next

        'Clear out all old toolstrip items and add new ones
        m_ButtonStrip.Items.Clear()

        ' Placed items go in slot order and empty slots are skipped; unplaced items follow.
        For Each item As ToolStripItem In newItems
            If (Not item Is Nothing) Then m_ButtonStrip.Items.Add(item)
        Next
        For Each item As ToolStripItem In unplacedItems
            If (Not item Is Nothing) Then m_ButtonStrip.Items.Add(item)
        Next

        RefreshMe()

        Return True
    End Function

    'Writes Toolstrip settings to the settings file
    Public Function WriteSettings(ByVal fileName As String) As Boolean
        Dim CFW As New ConfigFileWriter

        CFW.BeginWrite(fileName, m_SettingsName, True)

        ' CStr of the enum writes its numeric value, which ReadSettings turns back with CType.
        CFW.WriteValue("DisplayStyle", CStr(Me.DisplayStyle))
        CFW.WriteValue("ToolTipsEnabled", CStr(Me.ToolTipsEnabled))

        CFW.WriteValue("Enabled", GetUserVisible)
        CFW.WriteValue("Multiline", m_bMultiline)

        CFW.BeginGroup("CustomButtonNames")
        For i = 0 To m_customButtons.Count - 1
            CFW.WriteValue("CustomButton", m_customButtons(i).Name, "id", i + 1)
        Next
        CFW.EndGroup()

        ' Every item, designer or custom, gets a group keyed by its Name. A custom button's Name
        ' is its text, so ReadSettings finds the group by the saved custom name.
        For Each item As ToolStripItem In m_ButtonStrip.Items
            CFW.BeginGroup("Button", "id", item.Name)

            CFW.WriteValue("Enabled", CStr(GetItemUserEnabled(item)))
            ' IndexOf counts hidden items too, so positions follow the full Items order.
            CFW.WriteValue("Position", m_ButtonStrip.Items.IndexOf(item))

            CFW.EndGroup()
        Next

        CFW.EndWrite()

        Return True
    End Function

    ''' <summary>
    ''' Returns the existing custom button when the text matches; otherwise it creates one wired for
    ''' border painting, task clicks and right-click tracking.
    ''' </summary>
    Public Function AddButton(ByVal taskName As String) As ToolStripButton
        'Add the button to the correct strip and to a list of main toolstrip buttons

        Dim txtTaskName As String = taskName.Replace("\n", vbNewLine)

        Dim tsb As ToolStripButton = FindItemInToolStrip(txtTaskName)
        If (tsb Is Nothing) Then
            tsb = New ToolStripButton(txtTaskName)
            AddHandler tsb.Paint, AddressOf ItemPaintBorder
            AddHandler tsb.Click, AddressOf CustomButtonClick
            AddHandler tsb.MouseDown, AddressOf ItemMouseDown

            tsb.Enabled = True
            tsb.Visible = True
            ' Tag True marks the new button as user-enabled.
            tsb.Tag = tsb.Enabled
            tsb.Text = txtTaskName
            ' The name doubles as the hotkey task looked up on click and as the settings id.
            tsb.Name = tsb.Text
            tsb.Image = My.Resources.Options
            tsb.TextImageRelation = TextImageRelation.ImageAboveText
            m_ButtonStrip.Items.Add(tsb)
            m_customButtons.Add(tsb)

            ' Reassigning the current style applies the first item's style to the new button and
            ' relays out.
            Me.DisplayStyle = Me.DisplayStyle
        End If

        Return tsb
    End Function

    Private Sub CustomButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim tsi As ToolStripItem = CType(sender, ToolStripItem)
        Dim t As HotKeyTask

        ' A name with no matching task makes the click do nothing.
        t = HotKeyTaskList.FindTaskByName(tsi.Name)

        If (Not t Is Nothing) Then t.Perform(g_ProgramMode)
    End Sub

    ''' <summary>
    ''' Drops every custom button and restores the designer items in their original order with their
    ''' initial enabled states; the multiline flag is left as it is.
    ''' </summary>
    Public Sub RestoreDefaults()

        Me.ToolTipsEnabled = True
        Me.DisplayStyle = ToolStripItemDisplayStyle.ImageAndText
        SetUserVisible(m_bVisibleByDefault)

        Dim i As Integer = 0
        Dim items As Integer = m_defItems.Length

        m_ButtonStrip.Items.Clear()
        m_customButtons.Clear()

        For i = 0 To items - 1
            'Set visibility of objects
            Dim item As ToolStripItem = m_defItems(i)
            SetItemUserEnabled(item, m_defVisible(i))

            m_ButtonStrip.Items.Add(item)
        Next
    End Sub

    Public Function GetPopupText(ByVal item As ToolStripItem) As String
        ' Line breaks become spaces for single-line display.
        Return item.Text.Replace(vbNewLine, " ")
    End Function

    Public Sub SetItemUserEnabled(ByVal item As ToolStripItem, ByVal used As Boolean)
        item.Visible = used
        item.Tag = used
    End Sub

    Public Function GetItemUserEnabled(ByVal item As ToolStripItem) As Boolean
        Return CBool(item.Tag)
    End Function

    Public Overridable Sub RefreshMe()
        ' Does nothing before InitToolStrip has set the strip.
        If m_ButtonStrip Is Nothing Then Return

        If Me.m_bMultiline Then
            m_ButtonStrip.LayoutStyle = ToolStripLayoutStyle.Flow

            m_ButtonStrip.Refresh() 'This must be called to update the button heights

            Dim bottom As Integer = 0
            For Each item As ToolStripItem In m_ButtonStrip.Items
                ' Only user-enabled items count; a lowest item with a bottom edge at 70 gives a
                ' height of 74.
                If item.Tag Then bottom = IIf(item.Bounds.Bottom > bottom, item.Bounds.Bottom, bottom)
            Next

            Me.Height = bottom + 4
        Else
            m_ButtonStrip.LayoutStyle = ToolStripLayoutStyle.HorizontalStackWithOverflow
            ' A single row returns to the fixed height of 78 set in the constructor.
            Me.Height = m_defHeight
        End If

        ' Lays out the main middle panel again so its neighbours take up the new height; before
        ' global init the main window lays it out when it shows.
        If g_bInit Then MainForm.PanelMainMiddle.LayoutEngine.Layout(MainForm.PanelMainMiddle, New LayoutEventArgs(MainForm.PanelMainMiddle, "Size"))
    End Sub

    Private Sub btnSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSettings.Click
        ' Calls the delegate given to InitToolStrip.
        m_OpenSettingsDelegate()
    End Sub

    Private Sub btnAddCustom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddCustom.Click
        CreateCustomPPButtonPopup.LoadOrPop(Me)
    End Sub

    Private Sub btnRemoveCustom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemoveCustom.Click
        ' Only custom buttons can be removed; a right-clicked designer item is ignored. The target
        ' is cleared in either case so it isn't reused.
        If (m_customButtons.Contains(m_ContextItem)) Then
            m_ButtonStrip.Items.Remove(m_ContextItem)
            m_customButtons.Remove(m_ContextItem)
            RefreshMe()
        End If
        m_ContextItem = Nothing
    End Sub

    Private Sub ToolStripPostProcessTools_ItemAdded(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemEventArgs)
        RefreshMe()
    End Sub

    Private Sub ToolStripPostProcessTools_ItemRemoved(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemEventArgs)
        RefreshMe()
    End Sub

    ''' <summary>
    ''' A width change can reflow rows in flow layout, so the height is recomputed; the Height set
    ''' inside RefreshMe lands on the same value the second time.
    ''' </summary>
    Private Sub CortexToolStrip_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        RefreshMe()
    End Sub
End Class
