' Wraps a single text box as an editor for a value typed by DataType, and reports a committed
' value through the Change event. GotFocus saves the current text, and typing or Delete turns the
' text red and marks it changed. Enter or Escape moves focus to focusEater, with Escape first
' restoring the saved text. LostFocus then validates a changed value: a good one is normalised and
' raises Change, and a bad one restores the saved text and shows a message. Change and TextChanged
' are raised only after the control's Load event has set m_bInit.
Option Compare Text
Option Strict Off
Option Explicit On

<System.Drawing.ToolboxBitmap(GetType(MyTextEdit), "MyTextEdit.ToolboxBitmap")>
Friend Class MyTextEdit
    Inherits Cortex.MyUserControl


    ''' <summary>
    ''' OLE colour values passed to ColorTranslator.FromOle: red marks uncommitted edits and black
    ''' is restored on LostFocus.
    ''' </summary>
    Public Const COLOR_RED As Integer = 221
    Public Const COLOR_BLACK As Integer = 0

    ''' <summary>
    ''' Placeholder shown for an empty date; IsValid treats it as empty when AllowEmpty is set.
    ''' </summary>
    Const DATE_TEXT = "MM/DD/YYYY"

    Sub SetEnabled(ByRef bEnabled As Boolean)
        TextBox.Enabled = bEnabled
    End Sub

    Sub SetText(ByRef strInput As String)
        TextBox.Text = strInput
        RefreshDisplayedText()
    End Sub

    ''' <summary>
    ''' Text saved on GotFocus, restored by Escape or a failed validation.
    ''' </summary>
    Private m_originalText As String
    ''' <summary>
    ''' True once the user edits; LostFocus validates only when this is set.
    ''' </summary>
    Private m_bChanged As Boolean

    Private m_DataType As DataType = DataType.Type_String
    Private m_nMinDigits As Integer = 1
    Private m_bAllowEmpty As Boolean = False


    <System.ComponentModel.Bindable(True)>
    Public Event Change(ByVal sender As Object, ByVal e As System.EventArgs)
    Public Shadows Event MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
    Public Shadows Event MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
    Public Shadows Event MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

    <System.ComponentModel.Bindable(True)>
    Public Overrides Property [Text]() As String
        Get
            Text = TextBox.Text
        End Get
        Set(ByVal Value As String)
            TextBox.Text = Value
            RefreshDisplayedText()
            RaiseChange()
        End Set
    End Property


    Enum DataType
        Type_String
        Type_Integer
        Type_Single
        Type_Double
        Type_ExistingFile
        Type_Date
    End Enum
    Property Type() As DataType
        Get
            Type = m_DataType
        End Get
        Set(ByVal Value As DataType)
            m_DataType = Value
        End Set
    End Property

    Property AllowEmpty() As Boolean
        Get
            AllowEmpty = m_bAllowEmpty
        End Get
        Set(ByVal Value As Boolean)
            m_bAllowEmpty = Value
        End Set
    End Property

    Property MinDigits() As Integer
        Get
            MinDigits = m_nMinDigits
        End Get
        Set(ByVal value As Integer)
            ' A new digit count reformats and notifies only for an integer editor after Load;
            ' otherwise the value is just stored and applies on the next reformat.
            If value = m_nMinDigits Then Exit Property
            m_nMinDigits = value
            If m_bInit Then
                If m_DataType = DataType.Type_Integer Then
                    RefreshDisplayedText()
                    RaiseChange()
                End If
            End If
        End Set
    End Property

    Property FontSize() As Single
        Get
            FontSize = TextBox.Font.Size
        End Get
        Set(ByVal Value As Single)
            TextBox.Font = New Font(TextBox.Font.Name, Value, TextBox.Font.Style)
        End Set
    End Property

    Property Alignment() As HorizontalAlignment
        Get
            Alignment = TextBox.TextAlign
        End Get
        Set(ByVal Value As HorizontalAlignment)
            TextBox.TextAlign = Value
        End Set
    End Property

    Property BackColorOle() As Integer
        Get
            BackColorOle = System.Drawing.ColorTranslator.ToOle(TextBox.BackColor)
        End Get
        Set(ByVal Value As Integer)
            ' The OLE code of the Window system colour is that colour (Mono's FromOle reads it as RGB).
            TextBox.BackColor = If(Value = &H80000005, SystemColors.Window, System.Drawing.ColorTranslator.FromOle(Value))
            ' Keeps the control's own background in step with the text box.
            BackColor = TextBox.BackColor
        End Set
    End Property

    Sub SetSelected(ByRef bSelectText As Boolean)
        ' False leaves the current selection alone rather than clearing it.
        If bSelectText Then
            TextBox.SelectionStart = 0
            TextBox.SelectionLength = Len(TextBox.Text)
        End If
    End Sub
    Sub SetFocused()
        TextBox.Focus()
    End Sub

    Private Function IsValid() As Boolean


        Select Case m_DataType
            Case DataType.Type_Double
                ' An empty box (or the marker already shown) is accepted as no value and shown as
                ' "[None]" only when AllowEmpty is on; otherwise it falls through to parsing and
                ' fails.
                If (m_bAllowEmpty AndAlso ((TextBox.Text = "") Or (TextBox.Text = "[None]"))) Then
                    TextBox.Text = "[None]"
                    Return True
                End If
                Dim dblVal As Double
                If Double.TryParse(TextBox.Text, dblVal) = False Then
                    TextBox.Text = m_originalText
                    RefreshDisplayedText()
                    m_bChanged = False
                    MsgBox("Invalid number", MsgBoxStyle.OkOnly, Nothing)
                    Return False
                End If
                ' Writing the parsed number back normalises the text, for example "1.50" becomes
                ' "1.5" through the implicit Double-to-String conversion.
                TextBox.Text = dblVal
                RefreshDisplayedText()
            Case DataType.Type_Single
                If (m_bAllowEmpty AndAlso ((TextBox.Text = "") Or (TextBox.Text = "[None]"))) Then
                    TextBox.Text = "[None]"
                    Return True
                End If
                Dim fltVal As Single
                If Single.TryParse(TextBox.Text, fltVal) = False Then
                    TextBox.Text = m_originalText
                    RefreshDisplayedText()
                    m_bChanged = False
                    MsgBox("Invalid number", MsgBoxStyle.OkOnly, Nothing)
                    Return False
                End If
                TextBox.Text = fltVal
                RefreshDisplayedText()
            Case DataType.Type_Integer
                If (m_bAllowEmpty AndAlso ((TextBox.Text = "") Or (TextBox.Text = "[None]"))) Then
                    TextBox.Text = "[None]"
                    Return True
                End If
                Dim nInt As Integer
                ' Integer.TryParse allows surrounding spaces and a sign, so " -7 " is accepted and
                ' rewritten as "-7" before padding.
                If Integer.TryParse(TextBox.Text, nInt) = False Then
                    TextBox.Text = m_originalText
                    RefreshDisplayedText()
                    m_bChanged = False
                    MsgBox("Invalid number. Enter an integer value.", MsgBoxStyle.OkOnly, Nothing)
                    Return False
                End If
                TextBox.Text = nInt
                RefreshDisplayedText()
            Case DataType.Type_ExistingFile
                ' An empty path is always accepted, whatever AllowEmpty says; only a non-empty
                ' path for which Filename_Exists returns 0 is rejected.
                If TextBox.Text.Length > 0 Then
                    If Filename_Exists(TextBox.Text) = 0 Then
                        TextBox.Text = m_originalText
                        RefreshDisplayedText()
                        m_bChanged = False
                        MsgBox("No such file", MsgBoxStyle.OkOnly, Nothing)
                        Return False
                    End If
                End If
            Case DataType.Type_Date
                If (m_bAllowEmpty AndAlso ((TextBox.Text = "") Or (TextBox.Text = DATE_TEXT))) Then
                    TextBox.Text = DATE_TEXT
                    Return True
                End If
                Dim testDate As New DateTime
                ' A date is only checked; a valid entry is kept as typed, not reformatted.
                If DateTime.TryParse(TextBox.Text, testDate) = False Then
                    TextBox.Text = m_originalText
                    RefreshDisplayedText()
                    m_bChanged = False
                    MsgBox("Invalid data. Enter a valid value.", MsgBoxStyle.OkOnly, Nothing)
                    Return False
                End If
        End Select
        Return True
    End Function
    Private Sub TextBox_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox.GotFocus
        GetKeyboardFocus(TextBox)
        ' Taking the snapshot here makes Escape and failed validation return to the value the box
        ' had when editing began.
        m_originalText = TextBox.Text
        m_bChanged = False
    End Sub
    Private Sub TextBox_LostFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TextBox.LostFocus
        ' Without an edit, leaving the box raises nothing, so focus changes alone do not fire
        ' Change.
        If m_bChanged Then
            If IsValid() Then
                RaiseChange()
            End If
            m_bChanged = False
        End If
        TextBox.ForeColor = System.Drawing.ColorTranslator.FromOle(COLOR_BLACK)
        ' Paired with GetKeyboardFocus in GotFocus.
        ReleaseKeyboardFocus()
    End Sub
    Private Sub Me_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles TextBox.KeyPress
        Dim KeyAscii As Integer = AscW(eventArgs.KeyChar)
        Select Case KeyAscii
            Case System.Windows.Forms.Keys.Escape
                ' Setting m_bChanged to False before moving focus means the LostFocus that follows
                ' skips validation.
                TextBox.Text = m_originalText
                RefreshDisplayedText()
                m_bChanged = False
                LoseFocus()
                ' Handled stops the Escape and Enter characters from reaching the text box.
                eventArgs.Handled = True
            Case System.Windows.Forms.Keys.Enter
                m_bChanged = True
                LoseFocus()
                eventArgs.Handled = True
            Case Else
                ' Backspace also arrives here as a character, so it marks the text as changed too.
                TextBox.ForeColor = System.Drawing.ColorTranslator.FromOle(COLOR_RED)
                m_bChanged = True
                eventArgs.Handled = False
        End Select
    End Sub

    Private Sub TextBox_KeyDown(sender As Object, e As Windows.Forms.KeyEventArgs) Handles TextBox.KeyDown
        Select Case e.KeyCode
            ' Delete produces no KeyPress character, so it is caught here to mark the edit.
            Case System.Windows.Forms.Keys.Delete
                TextBox.ForeColor = System.Drawing.ColorTranslator.FromOle(COLOR_RED)
                m_bChanged = True
                e.Handled = False
        End Select
    End Sub

    Private Sub TextBox_MouseDown(sender As Object, e As Windows.Forms.MouseEventArgs) Handles TextBox.MouseDown
        RaiseEvent MouseDown(sender, e)
    End Sub

    Private Sub TextBox_MouseMove(sender As Object, e As Windows.Forms.MouseEventArgs) Handles TextBox.MouseMove
        RaiseEvent MouseMove(sender, e)
    End Sub

    Private Sub TextBox_MouseUp(sender As Object, e As Windows.Forms.MouseEventArgs) Handles TextBox.MouseUp
        RaiseEvent MouseUp(sender, e)
    End Sub

    Private Sub MyTextEdit_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        ' Centres the text box vertically: a client height of 30 and a box height of 20 give a Top
        ' of 5.
        TextBox.Top = System.Math.Round((ClientSize.Height / 2) - (TextBox.Height / 2))
    End Sub

    Private Sub LoseFocus()
        ' Moving focus to another control fires TextBox.LostFocus, which runs validation and
        ' ReleaseKeyboardFocus.
        focusEater.Select()
    End Sub

    Private Sub RefreshDisplayedText()

        Dim strTemp As String = TextBox.Text

        Dim nTemp As Integer = 0
        ' Pads integers with zeros after any minus sign up to MinDigits; with MinDigits 3, "-7"
        ' has nSign 1 and becomes "-07", then "-007". Text that does not parse is left unchanged.
        If m_DataType = DataType.Type_Integer Then
            If Integer.TryParse(strTemp, nTemp) = True Then
                strTemp = nTemp.ToString()
                Dim nSign As Integer = If(nTemp < 0, 1, 0)
                Do While strTemp.Length - nSign < m_nMinDigits
                    strTemp = strTemp.Insert(nSign, "0")
                Loop
            End If
        End If

        If m_DataType = DataType.Type_Date Then
            ' An empty date is shown as the placeholder, which IsValid then treats as empty.
            If StrLen(strTemp) = 0 Then
                strTemp = DATE_TEXT
            End If
        End If

        TextBox.Text = strTemp
    End Sub

    Private Sub RaiseChange()
        ' Suppresses notifications raised while properties are set before Load.
        If Not m_bInit Then Exit Sub

        RaiseEvent Change(Me, New EventArgs)

        ' Also raises the inherited TextChanged event, so handlers of either event hear about
        ' committed values.
        OnTextChanged(New EventArgs)
    End Sub

    Private m_bInit As Boolean = False
    Private Sub MyTextEdit_Load(sender As Object, e As EventArgs) Handles Me.Load
        m_bInit = True
    End Sub
End Class
