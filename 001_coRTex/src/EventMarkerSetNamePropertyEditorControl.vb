' A property-grid value editor for the marker set name of the first object selected in the event
' definition popup. That object may be an event definition or a cycle definition. The constructor,
' the text-change handler and the clear button each look it up again, write or read its MarkerSet,
' and raise EditValueChanged so the grid can refresh. The dropdown list is rebuilt each time it
' opens, from the marker sets that the Orion calls report.
Imports DevComponents.DotNetBar.PropertyGridEx

Class EventMarkerSetNamePropertyEditorControl
    Inherits MyUserControl
    Implements DevComponents.DotNetBar.IPropertyValueEditor

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Dim evData As EventDef = Nothing
        Dim cycleData As CycleDef = Nothing
        ' The editor seeds its text from the selected definition; if neither cast succeeds, the
        ' text keeps whatever the designer gave it.
        GetSelectedObject(evData, cycleData)

        If evData IsNot Nothing Then
            With evData
                txtMSName.SetText(.MarkerSet)
            End With
        End If

        If cycleData IsNot Nothing Then
            With cycleData
                txtMSName.SetText(.MarkerSet)
            End With
        End If

        ' The handler is attached only after seeding, so the SetText calls above cannot reach
        ' txtMSName_Change and write back into the definition.
        AddHandler txtMSName.Change, AddressOf txtMSName_Change
    End Sub

    Public Property EditValue() As Object Implements DevComponents.DotNetBar.IPropertyValueEditor.EditValue
        Get
            ' This returns the box text, not the definition's MarkerSet, so it differs from the
            ' definition until a change handler copies it across.
            Return txtMSName.Text
        End Get
        Set(ByVal Value As Object)
            ' A null value shows as an empty name.
            If Value Is Nothing Then
                txtMSName.SetText("")
            Else
                txtMSName.SetText(Value.ToString)
            End If
        End Set
    End Property

    Public Event EditValueChanged As EventHandler Implements DevComponents.DotNetBar.IPropertyValueEditor.EditValueChanged

    Private Sub OnEditValueChanged(ByVal e As EventArgs)
        Dim evData As EventDef = Nothing
        Dim cycleData As CycleDef = Nothing
        GetSelectedObject(evData, cycleData)

        ' MarkerSet is copied back into the box before notifying, so the box shows what the
        ' definition actually holds.
        If evData IsNot Nothing Then
            With evData
                txtMSName.SetText(.MarkerSet)
            End With
            RaiseEvent EditValueChanged(Me, e)
        End If

        If cycleData IsNot Nothing Then
            With cycleData
                txtMSName.SetText(.MarkerSet)
            End With
            RaiseEvent EditValueChanged(Me, e)
        End If
    End Sub

    Public Property EditorFont() As System.Drawing.Font Implements DevComponents.DotNetBar.IPropertyValueEditor.EditorFont
        Get
            Return Font
        End Get
        Set(ByVal Value As System.Drawing.Font)
            Font = Value
        End Set
    End Property
    Public Sub FocusEditor() Implements DevComponents.DotNetBar.IPropertyValueEditor.FocusEditor
        txtMSName.Focus()
    End Sub

    Public ReadOnly Property IsEditorFocused() As Boolean Implements DevComponents.DotNetBar.IPropertyValueEditor.IsEditorFocused
        Get
            Return ContainsFocus
        End Get
    End Property

    Private Sub GetSelectedObject(ByRef e As EventDef, ByRef c As CycleDef)
        Dim obj As Def

        ' Only the first selected object is used. With no selection, or a Def of another type,
        ' both outputs stay Nothing and every caller does nothing.
        obj = My.Forms.EventDefPopup.GetFirstSelectedObject

        e = TryCast(obj, EventDef)
        c = TryCast(obj, CycleDef)

    End Sub

    Private Sub btnClear_Click(sender As Object, e As EventArgs) Handles btnClear.Click

        Dim evData As EventDef = Nothing
        Dim cycleData As CycleDef = Nothing
        GetSelectedObject(evData, cycleData)

        If evData IsNot Nothing Then
            ' Clearing writes an empty name straight to the definition; OnEditValueChanged then
            ' copies it into the box.
            evData.MarkerSet = ""
            OnEditValueChanged(e)
        End If

        If cycleData IsNot Nothing Then
            cycleData.MarkerSet = ""
            OnEditValueChanged(e)
        End If

    End Sub

    Private Sub cboMarkerSets_DropDown(sender As Object, e As EventArgs) Handles txtMSName.DropDown
        Dim txtMSet As ComboBox = DirectCast(sender, ComboBox)
        Dim NumberofMarkerSets As Integer

        txtMSet.Items.Clear()

        ' Index 0 is always a placeholder, so real names start at index 1. For example, three
        ' marker sets fill indices 1 to 3.
        txtMSet.Items.Add("<" & My.Resources.strSELECTEDCAPS & ">")

        NumberofMarkerSets = Orion_GetNumberOfMarkerSets(CONTEXT_THIS)
        'Get all marker sets if none are selected
        For i As Integer = 0 To NumberofMarkerSets - 1
            ' Orion_GetMarkerSetName fills a buffer of 256 characters with the name at index i.
            Dim sName1 As New Text.StringBuilder(256)
            Orion_GetMarkerSetName(CONTEXT_THIS, i, sName1)
            txtMSet.Items.Add(sName1.ToString)
        Next
    End Sub

    Private Sub txtMSName_Change(sender As Object, e As EventArgs)
        Dim evData As EventDef = Nothing
        Dim cycleData As CycleDef = Nothing
        GetSelectedObject(evData, cycleData)

        If evData IsNot Nothing Then
            ' The text is stored as it stands, including the placeholder entry if the user picks
            ' it.
            evData.MarkerSet = txtMSName.Text
            OnEditValueChanged(e)
        End If

        If cycleData IsNot Nothing Then
            cycleData.MarkerSet = txtMSName.Text
            OnEditValueChanged(e)
        End If
    End Sub

End Class
