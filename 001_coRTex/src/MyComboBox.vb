' Combines an editable text part (txt) with a combo box (cbo) into one user control, where txt
' holds the visible value and cbo supplies the choices. Most properties and methods pass straight
' through to txt, except DropDownStyle, which is read and set on cbo and also turns txt's editing
' on or off. Picking an item in cbo copies that item's text into txt, so Text always reads the
' edit part rather than the list selection. Mouse and Change events from txt, and the drop-down
' events from cbo, are raised again by this control so a host handles a single object.
Option Strict Off
Option Explicit On

Imports System.Windows
Imports System.ComponentModel
Imports System.ComponentModel.Design
Imports System.Drawing.Design


Friend Class MyComboBox : Inherits coRTex.MyUserControl

    #Region "Events"
        Public Event Change(ByVal sender As Object, ByVal e As System.EventArgs)
        Public Event DropDown(ByVal sender As Object, ByVal e As System.EventArgs)
        Public Event DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs)

        ''' <summary>
        ''' Shadows hides the inherited mouse events so hosts receive the text part's mouse
        ''' activity; the sender passed on is txt, not this control.
        ''' </summary>
        Public Shadows Event MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Public Shadows Event MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Public Shadows Event MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
    #End Region

    '********************************************************************************
    'Property:      Text
    '
    'Description:   Read/write the text property
    '********************************************************************************
    Public Overrides Property Text() As String
        Get
            ' Returns what the edit part shows, which may be typed text that matches no list item.
            Text = txt.Text
        End Get
        Set(ByVal Value As String)
            txt.Text = Value
        End Set
    End Property

    '********************************************************************************
    'Property:      Type
    '
    'Description:   Read/write the type property
    '********************************************************************************
    Public Property Type() As MyTextEdit.DataType
        Get
            ' The data type lives on txt, which governs how the entered value is treated; the
            ' combo list is not filtered by it.
            Type = txt.Type
        End Get
        Set(ByVal Value As MyTextEdit.DataType)
            txt.Type = Value
        End Set
    End Property

    '********************************************************************************
    'Property:      AllowEmpty
    '
    'Description:   Read/write the AllowEmpty property
    '********************************************************************************
    Public Property AllowEmpty() As Boolean
        Get
            AllowEmpty = txt.AllowEmpty
        End Get
        Set(ByVal Value As Boolean)
            txt.AllowEmpty = Value
        End Set
    End Property

    '********************************************************************************
    'Procedure:     SetEnabled()
    '
    'Description:   Set up txt object for enabled/disabled text box
    '********************************************************************************
    Public Sub SetEnabled(ByVal bEnabled As Boolean)
        ' Both parts are switched together so the list cannot be opened while the text is
        ' disabled.
        txt.SetEnabled(bEnabled)
        cbo.Enabled = bEnabled
    End Sub

    '********************************************************************************
    'Procedure:     SetText()
    '
    'Description:   Set up txt object for text
    '********************************************************************************
    Public Sub SetText(ByRef strInput As String)
        txt.SetText(strInput)
    End Sub

    ''' <summary>
    ''' Sets or returns the minimum number of digits after the decimal point.
    ''' </summary>
    ''' <remarks></remarks>
    Public Property MinDigits() As Integer
        Get
            ' Only forwarded to txt, so it affects the edit part and never the formatting of list
            ' items.
            MinDigits = txt.MinDigits
        End Get
        Set(ByVal Value As Integer)
            txt.MinDigits = Value
        End Set
    End Property

    ''' <summary>
    ''' Sets or returns the font size
    ''' </summary>
    ''' <remarks></remarks>
    Public Property FontSize() As Single
        Get
            FontSize = txt.FontSize
        End Get
        Set(ByVal Value As Single)
            txt.FontSize = Value
        End Set
    End Property

    Public Property Alignment() As System.Windows.Forms.HorizontalAlignment
        Get
            Alignment = txt.Alignment
        End Get
        Set(ByVal value As System.Windows.Forms.HorizontalAlignment)
            txt.Alignment = value
        End Set
    End Property

    Public Property BackColorOle() As Integer
        Get
            ' Colour is kept on txt as an integer value; cbo's colour is left unchanged.
            Return txt.BackColorOle
        End Get
        Set(ByVal value As Integer)
            txt.BackColorOle = value
        End Set
    End Property

    Public Property DropDownStyle() As System.Windows.Forms.ComboBoxStyle
        Get
            Return cbo.DropDownStyle
        End Get
        Set(ByVal value As System.Windows.Forms.ComboBoxStyle)
            cbo.DropDownStyle = value
            ' DropDownList means the value may only come from the list, so txt is disabled; for
            ' example DropDown or Simple gives True and DropDownList gives False.
            txt.Enabled = (cbo.DropDownStyle <> System.Windows.Forms.ComboBoxStyle.DropDownList)
        End Set
    End Property

    Public Overloads Sub SetSelected(ByVal bSelectText As Boolean)
        txt.SetSelected(bSelectText)
    End Sub

    Public Overloads Sub SetFocused()
        txt.SetFocused()
    End Sub

#Region "txt events"
    Private Sub txt_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txt.MouseDown
        ' Forwards with txt as sender, so handlers comparing sender to this control will not
        ' match.
        RaiseEvent MouseDown(sender, e)
    End Sub

    Private Sub txt_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txt.MouseMove
        RaiseEvent MouseMove(sender, e)
    End Sub

    Private Sub txt_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txt.MouseUp
        RaiseEvent MouseUp(sender, e)
    End Sub

    ''' <summary>
    ''' The host's Change comes only from txt, which includes text written by a list selection
    ''' below.
    ''' </summary>
    Private Sub txt_Change(ByVal sender As Object, ByVal e As EventArgs) Handles txt.Change
        RaiseEvent Change(sender, e)
    End Sub
#End Region

#Region "cbo events"

    Private Sub cbo_DropDown(ByVal sender As Object, ByVal e As EventArgs) Handles cbo.DropDown
        ' Lets the host refill or adjust items just before the list opens.
        RaiseEvent DropDown(sender, e)
    End Sub

    Private Sub cbo_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbo.DropDownClosed
        RaiseEvent DropDownClosed(sender, e)
    End Sub

    Private Sub cbo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbo.SelectedIndexChanged
        ' An index of -1 means nothing is selected, for example after the items are cleared, so
        ' txt is emptied; otherwise the item's ToString is shown, e.g. index 2 of {"A","B","C"}
        ' puts "C" in txt.
        If cbo.SelectedIndex = -1 Then
            txt.Text = ""
        Else
            txt.Text = cbo.Items.Item(cbo.SelectedIndex).ToString
        End If
    End Sub
#End Region

End Class
