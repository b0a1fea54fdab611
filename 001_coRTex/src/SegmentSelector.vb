' Lets the user pick a skeleton segment from the chosen marker set and stores it as the
' "SegmentName" property of a data variable. The list can start with the entries "<FullBody>",
' "<GLOBAL>" and "<PARENT>". RepopulateSegmentList is the shared builder, which subclasses also
' call with their own combo and marker set. It briefly makes the requested set the main marker set
' so the skeleton queries read it, then restores the one saved before. Option Compare Text makes
' every name match case-insensitive.
Option Compare Text

Friend Class SegmentSelector
    Inherits MarkerSetSelector

    Private m_FullBody As Boolean = False
    Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
    End Sub

    Public Property FullBody() As Boolean
        Get
            Return m_FullBody
        End Get
        Set(ByVal value As Boolean)
            m_FullBody = value
        End Set
    End Property

    ''' <summary>
    ''' Selection is by name: the last entry whose text equals selectedSegment wins, and with no
    ''' match the combo's SelectedIndex is not set.
    ''' </summary>
    Protected Sub RepopulateSegmentList(ByVal Combo As ComboBox, ByVal iMarkerSet As Integer, ByVal UseFullBody As Boolean, ByVal UseGlobal As Boolean, ByVal UseParent As Boolean, Optional ByVal selectedSegment As String = Nothing)

        Dim iSaveMarkerSet As Integer = Orion_GetMainMarkerSet(CONTEXT_THIS, 0)
        Orion_SetMainMarkerSet(CONTEXT_THIS, iMarkerSet)

        Dim numSegments As Integer = Skeleton_GetNumberOfSegments()

        Dim iSelectedIndex As Integer = -1

        Combo.Items.Clear()
        Dim iGlobalSegment As Integer = -1
        Dim iParentSegment As Integer = -1
        Dim iFullBody As Integer = -1

        ' nPrepend counts the leading entries so that segment i lands at index i + nPrepend; with
        ' only global and parent enabled, nPrepend is 2 and segment 3 sits at index 5.
        Dim nPrepend As Integer = 0
        'Add global segment
        If UseFullBody Then
            iFullBody = Combo.Items.Add(New DevComponents.Editors.ComboItem("<FullBody>"))
            nPrepend += 1
        End If
        If UseGlobal Then
            iGlobalSegment = Combo.Items.Add(New DevComponents.Editors.ComboItem("<GLOBAL>"))
            nPrepend += 1
        End If
        If UseParent Then
            iParentSegment = Combo.Items.Add(New DevComponents.Editors.ComboItem("<PARENT>"))
            nPrepend += 1
        End If

        ' These entries are matched after all of them are added, so their indices are final; an
        ' entry that was not added keeps -1, which leaves the combo unselected.
        If selectedSegment = "<FullBody>" Then
            iSelectedIndex = iFullBody
        End If
        If selectedSegment = "<GLOBAL>" Then
            iSelectedIndex = iGlobalSegment
        End If
        If selectedSegment = "<PARENT>" Then
            iSelectedIndex = iParentSegment
        End If

        For iSegment As Integer = 0 To numSegments - 1
            Dim OutName As New System.Text.StringBuilder(128)
            Call Skeleton_GetSegmentName(iSegment, OutName)
            Dim ci As New DevComponents.Editors.ComboItem(OutName.ToString)
            Combo.Items.Add(ci)
            If (selectedSegment IsNot Nothing) AndAlso (selectedSegment = OutName.ToString) Then
                iSelectedIndex = iSegment + nPrepend
            End If
        Next

        If iSelectedIndex <> -1 Then
            Combo.SelectedIndex = iSelectedIndex
        End If

        ' Puts back the main marker set saved at the start, so later code sees it unchanged.
        Call Orion_SetMainMarkerSet(CONTEXT_THIS, iSaveMarkerSet)
    End Sub

    Private Sub cboSegment_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboSegment.DropDown
        ' FullBody decides only whether "<FullBody>" is offered here; global and parent entries
        ' are never added to this combo.
        Call RepopulateSegmentList(cboSegment, GetSelectedMarkerSet(), m_FullBody, False, False, SelectedItemText(cboSegment))
    End Sub
    Public Overrides Sub ResetUIToDefaults()

        MyBase.ResetUIToDefaults()
        cboSegment.SelectedIndex = -1

    End Sub
    Protected Overrides Sub ConfigureVariableFromUI(ByVal handle As IntPtr)

        MyBase.ConfigureVariableFromUI(handle)

        Dim ci As DevComponents.Editors.ComboItem = cboSegment.SelectedItem

        If ci IsNot Nothing Then
            DataVariable_SetProperty(handle, "SegmentName", ci.Text)
        End If

    End Sub
    Protected Overrides Sub ConfigureUIFromVariable(ByVal handle As IntPtr)

        MyBase.ConfigureUIFromVariable(handle)

        Dim oSegment As Object = Nothing
        If DataVariable_GetProperty(handle, "SegmentName", oSegment) Then
            Call RepopulateSegmentList(cboSegment, GetSelectedMarkerSet(), m_FullBody, False, False, oSegment)
        End If

    End Sub
    Protected Overrides Sub MarkerSetChanged()
        RepopulateSegmentList(cboSegment, GetSelectedMarkerSet(), m_FullBody, False, False)
    End Sub
End Class
