''' <summary>
''' User Control that incorporates a textedit with up and down buttons
''' </summary>
Friend Class MyUpDown
    Inherits MyUserControl

#Region "Declarations"

    Private Const UNSET_TEXT As String = ""
    Private Const NONE_TEXT As String = "[None]"
    ''' <summary>
    ''' Starts True so that the first SetValue never takes the early exit for an unchanged value,
    ''' even when the new value equals the initial m_Value of -999.
    ''' </summary>
    Private m_bNoValue As Boolean = True
    Private m_Value As Double = -999
    Private m_nDecimalPlaces As Integer
    Private m_minValue As Double
    Private m_maxValue As Double
    Private m_stepSize As Double
    Private m_bButtonsEnabled As Boolean = True
    Private m_bSliderEnabled As Boolean = True
    Private m_bVirtualSliderEnabled As Boolean = False
    ''' <summary>
    ''' Set only by the Load handler, so ValueChanged is never raised before the control has loaded.
    ''' </summary>
    Private m_bInit As Boolean = False
#End Region

#Region "Functions"
    ''' <summary>
    ''' Shows an empty text and marks the control as having no value, so the next SetValue applies
    ''' its value even if it equals the stored one.
    ''' </summary>
    Public Sub UnsetValue()
        m_bNoValue = True
        m_TextEdit.SetText(UNSET_TEXT)
    End Sub

    ''' <summary>
    ''' Same as UnsetValue but shows the placeholder text; m_Value keeps whatever was stored before.
    ''' </summary>
    Public Sub NoneValue()
        m_bNoValue = True
        m_TextEdit.SetText(NONE_TEXT)
    End Sub

    ''' <summary>
    ''' Set the Value property.
    ''' </summary>
    Public Sub SetValue(ByVal val As Double)
        ' Programmatic entry point that never raises ValueChanged; the Value setter is the path
        ' that does.
        SetValue(val, False)
    End Sub

    Private Sub SetValue(ByVal newValue As Double, ByVal fireEvent As Boolean)
        ' Rounding happens before the equality test, so with DecimalPlaces = 2, setting 3.141 when
        ' 3.14 is stored changes nothing.
        newValue = RoundValue(newValue)
        ' The comparison uses the rounded but not yet clamped value, so a value beyond a limit is
        ' still processed and then clamped.
        If Not m_bNoValue AndAlso newValue = Value Then Exit Sub
        m_bNoValue = False

        If newValue < Minimum Then
            newValue = Minimum
        ElseIf newValue > Maximum Then
            newValue = Maximum
        End If

        ' Store Value.
        m_Value = newValue

        ' Update slider and textbox
        RemoveHandler m_Slider.ValueChanged, AddressOf m_Slider_ValueChanged
        ' The handlers are detached while slider and text are updated, otherwise their change
        ' events would call back into the Value setter and re-enter this method.
        RemoveHandler m_TextEdit.Change, AddressOf m_TextEdit_Change
        m_Slider.Value = ScaleToSlider(Value)
        m_TextEdit.Text = newValue.ToString
        AddHandler m_Slider.ValueChanged, AddressOf m_Slider_ValueChanged
        AddHandler m_TextEdit.Change, AddressOf m_TextEdit_Change

        ' Fire event if required
        If fireEvent And m_bInit Then
            ' Fires only when both the caller requested it and the control has loaded, so range
            ' changes and user edits made before Load stay silent.
            RaiseEvent ValueChanged(Me, New EventArgs)
        End If
    End Sub


#End Region

#Region "Properties"
    ''' <summary>
    ''' Numeric value as stored in the text edit replacing that in the slider.
    ''' </summary>
    ''' <value>Numeric value as stored in the text edit replacing that in the slider.</value>
    ''' <returns>Rounded version (number of rounding digits given by DecimalPlaces) of the value of
    ''' text edit and slider.</returns>
    Public Property Value() As Double
        Get
            ' Returns the stored, already rounded and clamped value, which is -999 until the first
            ' SetValue.
            Value = m_Value
        End Get
        Set(ByVal val As Double)
            SetValue(val, True)
        End Set
    End Property

    Public Property MinDigits() As Integer
        Get
            MinDigits = m_TextEdit.MinDigits
        End Get
        Set(ByVal num As Integer)
            m_TextEdit.MinDigits = num
        End Set
    End Property

    Public Overloads Property BorderStyle() As BorderStyle
        Get
            Return MyBase.BorderStyle
        End Get
        Set(ByVal value As BorderStyle)
            ' The up-down part gets a single border only when the control itself has none, so
            ' exactly one of the two frames is visible.
            If value = System.Windows.Forms.BorderStyle.None Then
                m_UpDown.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            Else
                m_UpDown.BorderStyle = System.Windows.Forms.BorderStyle.None
            End If
            MyBase.BorderStyle = value
        End Set
    End Property

    Public Property Minimum() As Double
        Get
            Minimum = m_minValue
        End Get
        Set(ByVal min As Double)
            min = RoundValue(min)
            ' Raising Maximum first runs SetRange once through the Maximum setter, then again here
            ' with the final pair, so min never exceeds max.
            If min > Maximum Then Maximum = min
            Call SetRange(min, Maximum)
        End Set
    End Property

    Public Property Maximum() As Double
        Get
            Maximum = m_maxValue
        End Get
        Set(ByVal max As Double)
            max = RoundValue(max)
            ' Mirrors the Minimum setter: lowering Minimum first keeps the range ordered before
            ' SetRange runs with the new maximum.
            If max < Minimum Then Minimum = max
            Call SetRange(Minimum, max)
        End Set
    End Property

    Public Property StepSize() As Double
        Get
            StepSize = m_stepSize
        End Get
        Set(ByVal val As Double)
            m_stepSize = val
        End Set
    End Property

    Public Property DecimalPlaces() As Integer
        Get
            DecimalPlaces = m_nDecimalPlaces
        End Get
        Set(ByVal val As Integer)
            ' Negative counts are treated as zero; zero switches the text edit to integer input,
            ' any other count to floating point input.
            If val < 0 Then val = 0
            m_nDecimalPlaces = val
            If m_nDecimalPlaces = 0 Then
                m_TextEdit.Type = MyTextEdit.DataType.Type_Integer
            Else
                m_TextEdit.Type = MyTextEdit.DataType.Type_Double
            End If
        End Set
    End Property

    Public Property EnableButtons() As Boolean
        Get
            EnableButtons = m_bButtonsEnabled
        End Get
        Set(ByVal val As Boolean)
            m_bButtonsEnabled = val
            ' Hiding the buttons only changes visibility; the click handlers stay wired.
            m_Buttons.Visible = val
        End Set
    End Property

    Public Property EnableSlider() As Boolean
        Get
            EnableSlider = m_bSliderEnabled
        End Get
        Set(ByVal val As Boolean)
            m_bSliderEnabled = val
            m_Slider.Visible = val
            If val Then  ' If slider is enabled, we give preference to the text box.
                ' With the slider shown, column 0 sizes to the text box and column 1 takes the
                ' remaining width; without it, column 0 takes all spare width.
                m_MainPanel.ColumnStyles(0).SizeType = SizeType.AutoSize
                m_MainPanel.ColumnStyles(1).SizeType = SizeType.Percent
                m_MainPanel.ColumnStyles(1).Width = 100
            Else
                m_MainPanel.ColumnStyles(1).SizeType = SizeType.AutoSize
                m_MainPanel.ColumnStyles(0).SizeType = SizeType.Percent
                m_MainPanel.ColumnStyles(0).Width = 100
            End If
        End Set
    End Property

    Public Property EnableVirtualSlider() As Boolean
        Get
            EnableVirtualSlider = m_bVirtualSliderEnabled
        End Get
        Set(ByVal val As Boolean)
            m_bVirtualSliderEnabled = val
        End Set
    End Property

    ''' <summary>
    ''' Width of textbox (and hence entire control)
    ''' </summary>
    ''' <value>Width of textbox (and hence entire control)</value>
    Public Property TextBoxWidth() As Integer
        Get
            Return m_TextEdit.Width
        End Get
        Set(ByVal value As Integer)
            ' Widens the surrounding border by the difference, e.g. a text edit of 50 pixels set
            ' to 80 grows m_UpDownBorder by 30 and relies on layout to pass the change on.
            m_UpDownBorder.Width += value - m_TextEdit.Width
        End Set
    End Property

    Public Event ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
#End Region

#Region "Helper functions"
    Private Function RoundValue(ByVal val As Double) As Double
        ' Scales up, converts to Integer (which rounds to the nearest whole number), and scales
        ' back; with DecimalPlaces = 2, 3.14159 gives 314.159, then 314, then 3.14.
        Return CType(CType(val * DecimalToIntScaleFactor(), Integer), Double) / DecimalToIntScaleFactor()
    End Function

    Private Function ScaleToSlider(ByVal val As Double) As Integer
        ' Maps the value to a zero-based slider position in units of the last decimal place; with
        ' Minimum -5 and DecimalPlaces 1, 2.3 gives (7.3 * 10) = 73.
        Return CInt((val - Minimum) * DecimalToIntScaleFactor())
    End Function

    Private Function ScaleFromSlider(ByVal val As Integer) As Double
        ' Inverse of ScaleToSlider: position 73 with the same settings gives 7.3 + (-5) = 2.3.
        Return val / DecimalToIntScaleFactor() + Minimum
    End Function

    Private Function DecimalToIntScaleFactor() As Integer
        ' 10 raised to DecimalPlaces, e.g. 1000 for three places; the slider and rounding helpers
        ' all share this factor.
        Return CInt(10 ^ DecimalPlaces)
    End Function

    Private Sub SetRange(ByVal min As Double, ByVal max As Double)
        m_minValue = min
        ' The slider always starts at 0, so its maximum is the range width in scaled units.
        m_Slider.Minimum = 0
        m_maxValue = max
        m_Slider.Maximum = ScaleToSlider(max)

        ' Clamping goes through the Value property, so a range change that moves the value raises
        ' ValueChanged once the control has loaded.
        If Value < min Then
            Value = min
        ElseIf Value > max Then
            Value = max
        End If

        m_Slider.Value = ScaleToSlider(Value)
    End Sub
#End Region

#Region "Control Array"
    Private Sub m_TextEdit_Change(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_TextEdit.Change
        ' The typed text is converted to Double by assignment and then passes through the same
        ' rounding, clamping and event path as other changes.
        Value = m_TextEdit.Text
    End Sub

    Private Sub m_ButtonUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_ButtonUp.Click
        ' The step is added before rounding, so a step smaller than one unit of the last decimal
        ' can round back; with DecimalPlaces 0, step 0.4 and value 5, 5.4 rounds to 5 and nothing
        ' changes.
        Dim val As Double = Value + m_stepSize
        If val > m_maxValue Then val = m_maxValue
        Value = val
    End Sub

    Private Sub m_ButtonDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_ButtonDown.Click
        Dim val As Double = Value - m_stepSize
        If val < m_minValue Then val = m_minValue
        Value = val
    End Sub

    Private Sub Me_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.GotFocus, Me.Enter, m_Slider.GotFocus, m_Slider.Enter, m_TextEdit.GotFocus, m_TextEdit.Enter
        ' Re-raises entry and focus of the control, its slider or its text edit as a single event
        ' whose sender is this control.
        RaiseEvent GotFocus(Me, e)
    End Sub

    Public Event GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
#End Region

#Region "Slider"
    Private Sub m_Slider_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_Slider.ValueChanged
        ' Slider movement becomes a value change that fires ValueChanged, unless SetValue has
        ' detached this handler while it moves the slider itself.
        Value = ScaleFromSlider(m_Slider.Value)
    End Sub

#End Region

#Region "Virtual Slider"
    ' For m_TextEdit MouseDown, MouseMove, MouseUp Events
    Private Sub m_TextEditMouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles m_TextEdit.MouseDown
        If m_bVirtualSliderEnabled Then
            EnterVirtualSlider()
        End If
    End Sub

    Private Sub m_TextEditMouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles m_TextEdit.MouseMove
        If m_bVirtualSliderEnabled Then
            ' Moves are ignored unless a mouse-down on the text edit has started a drag.
            If m_bDragging Then UpdateVirtualSlider()
        End If
    End Sub

    Private Sub m_TextEditMouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles m_TextEdit.MouseUp
        If m_bVirtualSliderEnabled Then
            ' Passing False keeps the value reached by dragging instead of restoring the start
            ' value.
            ExitVirtualSlider(False)
        End If
    End Sub
    Private Sub EnterVirtualSlider()
        ' One pixel of drag equals range divided by screen width, so a full screen sweep covers
        ' the whole range; e.g. 0 to 100 on a 1920 pixel screen gives about 0.052 per pixel.
        m_DragStepSize = (Maximum - Minimum) / GetTextEditScreenBounds().Width
        m_StartValue = Value
        m_bDragging = True
    End Sub

    Private m_bDragging As Boolean = False
    Private m_DragStepSize As Double
    Private m_StartValue As Double
    Private m_TotalDistance As Integer = 0
    Private m_LastX As Integer = -1

    Private Sub UpdateVirtualSlider()
        Dim NewX As Integer
        Dim NewY As Integer
        Dim Pos As Point
        Pos = Cursor.Position
        NewX = Pos.X
        NewY = Pos.Y

        ' Dragging only counts once the cursor is outside the text edit; returning inside cancels
        ' the drag effect and restores the start value.
        If Not m_TextEdit.ClientRectangle.Contains(m_TextEdit.PointToClient(Pos)) Then

            If Not m_TextEdit.Cursor = Windows.Forms.Cursors.SizeWE Then
                Dim Pos2 As Point = Cursor.Position
                Cursor.Position = PointToScreen(Me.m_TextEdit.Location)
                m_TextEdit.Cursor = Windows.Forms.Cursors.SizeWE
                Cursor.Position = Pos2
            End If

            ' -1 marks no previous position, so the first move outside only records m_LastX and
            ' changes nothing.
            If Not (m_LastX = -1) Then
                m_TotalDistance += (NewX - m_LastX)
                ' The value is recomputed from the start value and the total distance, not by
                ' adding to the current value, so rounding does not pile up between moves.
                Value = m_StartValue + m_TotalDistance * m_DragStepSize
            End If

            m_LastX = NewX

            ' Test position of cursor to warp if necessary
            Dim scr As Rectangle = GetTextEditScreenBounds()
            ' A 15 pixel margin inside the screen edges is where the cursor is wrapped to the
            ' opposite side, letting the drag continue past the screen edge.
            Dim new_scr_x As Integer = scr.X + 15
            Dim new_scr_w As Integer = scr.X + scr.Width - 15
            If NewX > new_scr_w Then
                Cursor.Position = New Point(new_scr_x, NewY)
                ' m_LastX is reset to the wrapped position, so the jump across the screen is not
                ' added to m_TotalDistance.
                m_LastX = Cursor.Position.X
            ElseIf NewX < new_scr_x Then
                Cursor.Position = New Point(new_scr_w, NewY)
                m_LastX = Cursor.Position.X
            End If
        Else
            m_TextEdit.Cursor = Windows.Forms.Cursors.Default
            Value = m_StartValue
            m_LastX = -1
            m_TotalDistance = 0
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Exit the virtual slider and reset the value, if required.
    ''' </summary>
    ''' <param name="resetValue">True if the value is to be reset, False if this is an explicitly wanted value change.</param>
    Private Sub ExitVirtualSlider(ByVal resetValue As Boolean)
        ' Clears the drag state in every case; the start value is restored only when resetValue is
        ' True.
        m_LastX = -1
        m_TextEdit.Cursor = Windows.Forms.Cursors.Default
        m_bDragging = False
        If resetValue Then
            Value = Me.m_StartValue
        End If
    End Sub

    ''' <summary>
    ''' Bounds of the screen that holds the text edit
    ''' </summary>
    ''' <returns>Boundaries (Rectangle) of the screen that holds the text edit</returns>
    Private Function GetTextEditScreenBounds() As Rectangle
        Dim pt As Point = m_TextEdit.PointToScreen(m_TextEdit.Location)
        ' Returns the bounds of the whole screen that contains the point, not of the text edit.
        Return Screen.GetBounds(pt)
    End Function
#End Region


#Region "Backcolor"
    Private Sub MyUpDown_BackColorChanged(sender As Object, e As System.EventArgs) Handles Me.BackColorChanged
        ' If the slider rejects the back color, a fixed color is used instead.
        Try
            m_Slider.BackColor = Me.BackColor
        Catch ex As Exception
            m_Slider.BackColor = Color.ForestGreen
        End Try
    End Sub
#End Region

#Region "Button Buttons"

    Private Sub m_Button_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles m_ButtonDown.Paint, m_ButtonUp.Paint
        Dim pen As Pen = Pens.Black
        ' The arrow color is black by default, white in dark mode, and light gray when disabled,
        ' which overrides dark mode.
        If DarkModeEnabled Then
            pen = Pens.White
        End If
        If Not Me.Enabled Then
            pen = Pens.LightGray
        End If
        Dim XSize As Integer
        Dim YSize As Integer

        If sender Is m_ButtonUp Then
            ' Two pairs of offset lines draw a two pixel thick chevron, pointing up here and down
            ' in the other branch.
            e.Graphics.DrawLine(pen, 7, 2, 4, 5)
            e.Graphics.DrawLine(pen, 7, 3, 5, 5)
            e.Graphics.DrawLine(pen, 7, 2, 10, 5)
            e.Graphics.DrawLine(pen, 7, 3, 9, 5)
            XSize = m_ButtonUp.Width
            YSize = m_ButtonUp.Height
        Else
            e.Graphics.DrawLine(pen, 7, 5, 4, 2)
            e.Graphics.DrawLine(pen, 7, 4, 5, 2)
            e.Graphics.DrawLine(pen, 7, 5, 10, 2)
            e.Graphics.DrawLine(pen, 7, 4, 9, 2)
            XSize = m_ButtonDown.Width
            YSize = m_ButtonDown.Height
        End If

        ' White top and left edges with gray bottom and right edges give each button a raised
        ' look.
        e.Graphics.DrawLine(Pens.White, 0, 0, XSize - 1, 0)
        e.Graphics.DrawLine(Pens.White, 0, 0, 0, YSize - 1)
        e.Graphics.DrawLine(Pens.Gray, XSize - 1, 0, XSize - 1, YSize - 1)
        e.Graphics.DrawLine(Pens.Gray, 0, YSize - 1, XSize - 1, YSize - 1)
    End Sub

#End Region

    Private Sub MyUpDown_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' From this point on, Value changes made through the property raise ValueChanged.
        m_bInit = True
    End Sub

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub


End Class
