''' <summary>
''' Extends the segment picker with a second pair of combos that choose a reference marker set and a
''' reference segment, saved as the "ReferenceMarkerSet" and "Reference" properties of a data
''' variable. The reference marker set is identified by its combo index, which GetReferenceMarkerSet
''' passes to the segment list builder, so the reference segment list depends on that combo's
''' selection. When loading from a variable, the marker set is restored first and then the segment.
''' </summary>
Friend Class ReferencedSegmentSelector
    Inherits SegmentSelector

    Private m_bParent As Boolean = False
    Private m_bGlobal As Boolean = False

    Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
    End Sub

    Public Property IncludeParent() As Boolean
        Get
            Return m_bParent
        End Get
        Set(ByVal value As Boolean)
            m_bParent = value
        End Set
    End Property
    Public Property IncludeGlobal() As Boolean
        Get
            Return m_bGlobal
        End Get
        Set(ByVal value As Boolean)
            m_bGlobal = value
        End Set
    End Property

    Private Sub cboReferenceMarkerSet_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboReferenceMarkerSet.DropDown
        Call RepopulateMarkerSetList(cboReferenceMarkerSet, Nothing)
    End Sub
    Private Sub cboReferenceSegment_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboReferenceSegment.DropDown
        ' Global and parent entries are always requested here with literal True, so "<GLOBAL>" is
        ' at index 0, "<PARENT>" is at index 1, and real segments start at index 2.
        Call RepopulateSegmentList(cboReferenceSegment, GetReferenceMarkerSet(), False, True, True, SelectedItemText(cboReferenceSegment))
    End Sub
    Public Overrides Sub ResetUIToDefaults()

        MyBase.ResetUIToDefaults()
        cboReferenceMarkerSet.SelectedIndex = -1
        cboReferenceSegment.SelectedIndex = -1

    End Sub
    Protected Overrides Sub ConfigureVariableFromUI(ByVal handle As IntPtr)

        MyBase.ConfigureVariableFromUI(handle)

        'reference marker set
        Dim ciReferenceMarkerSet As DevComponents.Editors.ComboItem = cboReferenceMarkerSet.SelectedItem
        ' Each property is written only when its combo has a selection, so an empty combo leaves
        ' the stored value untouched.
        If ciReferenceMarkerSet IsNot Nothing Then
            DataVariable_SetProperty(handle, "ReferenceMarkerSet", ciReferenceMarkerSet.Text)
        End If
        'reference
        Dim ciReference As DevComponents.Editors.ComboItem = cboReferenceSegment.SelectedItem
        If ciReference IsNot Nothing Then
            DataVariable_SetProperty(handle, "Reference", ciReference.Text)
        End If
    End Sub
    Protected Overrides Sub ConfigureUIFromVariable(ByVal handle As IntPtr)

        MyBase.ConfigureUIFromVariable(handle)

        'reference marker set
        Dim oReferenceMarkerSet As Object = Nothing
        If DataVariable_GetProperty(handle, "ReferenceMarkerSet", oReferenceMarkerSet) Then
            Call RepopulateMarkerSetList(cboReferenceMarkerSet, oReferenceMarkerSet)
        End If
        'reference
        Dim oReference As Object = Nothing
        ' This must follow the marker-set restore above, because GetReferenceMarkerSet reads the
        ' index that step just selected.
        If DataVariable_GetProperty(handle, "Reference", oReference) Then
            Call RepopulateSegmentList(cboReferenceSegment, GetReferenceMarkerSet(), False, True, True, oReference)
        End If
    End Sub
    Protected Function GetReferenceMarkerSet() As Integer
        ' Returns -1 when nothing is selected, and that value is passed on as the marker set.
        Return cboReferenceMarkerSet.SelectedIndex
    End Function

End Class
