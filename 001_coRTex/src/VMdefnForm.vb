''' <summary>
''' Defines one virtual marker: its name, the engine's type number, the three markers it is built
''' from (origin, long axis, plane) and its offsets. Initializer says which virtual marker and
''' whether it is added or edited; OK adds the definition with Model_AddVMdefinition or edits it
''' with Model_EditVMdefinition. While one of the marker boxes has the focus, a click in the 3D
''' view picks that marker.
''' </summary>
Friend Class VMdefnForm
    Inherits SmartForm

    Public Enum Actions
        Adding
        Editing
    End Enum

    Private m_Action As Actions = Actions.Adding
    Private m_iVMarker As Integer = -1

    Private ReadOnly txtName As New TextBox
    Private ReadOnly udType As New NumericUpDown
    Private ReadOnly cboMarkers() As ComboBox = {New ComboBox, New ComboBox, New ComboBox}
    Private ReadOnly udOffsets() As NumericUpDown = {New NumericUpDown, New NumericUpDown, New NumericUpDown}
    Private WithEvents btnOK As New Button
    Private WithEvents btnCancel As New Button

    Public Sub New()
        Name = "VMdefnForm"
        Text = "Virtual Marker"
        FormBorderStyle = FormBorderStyle.FixedToolWindow
        ClientSize = New Size(300, 270)
        Dim labels() As String = {"Name", "Type", "Origin marker", "Long axis (Y) marker", "Plane (XY) marker", "X offset", "Y offset", "Z offset"}
        Dim fields() As Control = {txtName, udType, cboMarkers(0), cboMarkers(1), cboMarkers(2), udOffsets(0), udOffsets(1), udOffsets(2)}
        For i As Integer = 0 To fields.Length - 1
            Controls.Add(New Label With {.Text = labels(i), .Location = New Point(8, 11 + i * 28), .AutoSize = True})
            fields(i).Location = New Point(130, 8 + i * 28)
            fields(i).Width = 160
            Controls.Add(fields(i))
        Next
        For Each cbo As ComboBox In cboMarkers
            cbo.DropDownStyle = ComboBoxStyle.DropDownList
        Next
        For Each ud As NumericUpDown In udOffsets
            ud.DecimalPlaces = 2
            ud.Minimum = -100000
            ud.Maximum = 100000
        Next
        udType.Maximum = 100
        btnOK.Text = "OK"
        btnOK.Location = New Point(130, 236)
        btnCancel.Text = "Cancel"
        btnCancel.Location = New Point(215, 236)
        Controls.Add(btnOK)
        Controls.Add(btnCancel)
        AcceptButton = btnOK
        CancelButton = btnCancel
    End Sub

    ''' <summary>
    ''' Sets up the form for adding virtual marker iVMarker, or for editing it (its definition is
    ''' read from the model). An index below 0 adds a new one at the end.
    ''' </summary>
    Public Sub Initializer(ByVal action As Actions, ByVal iVMarker As Integer)
        m_Action = If(iVMarker < 0, Actions.Adding, action)
        m_iVMarker = If(iVMarker < 0, Model_GetNumberOfVMarkers(), iVMarker)
        DefinitionMarkersChanged()
        Dim markers() As Integer = {-1, -1, -1}
        Dim offsets() As Single = {0, 0, 0}
        If m_Action = Actions.Editing Then
            Dim sb As New Text.StringBuilder(256)
            Model_GetVMarkerName(m_iVMarker, sb)
            txtName.Text = sb.ToString()
            udType.Value = Math.Max(udType.Minimum, Math.Min(udType.Maximum, Model_GetVMarkerType(m_iVMarker)))
            Model_GetVMarkerMarkers(m_iVMarker, markers(0), markers(1), markers(2))
            Model_GetVMarkerOffsets(m_iVMarker, offsets(0), offsets(1), offsets(2))
        Else
            txtName.Text = "V_" & (m_iVMarker + 1)
            udType.Value = 0
        End If
        For i As Integer = 0 To 2
            ' Entry 0 is "<none>", so marker m is entry m + 1.
            cboMarkers(i).SelectedIndex = If(markers(i) + 1 < cboMarkers(i).Items.Count, markers(i) + 1, 0)
            udOffsets(i).Value = Math.Max(udOffsets(i).Minimum, Math.Min(udOffsets(i).Maximum, CDec(offsets(i))))
        Next
    End Sub

    ''' <summary>
    ''' Rebuilds the marker boxes from the model's markers, keeping each box's choice where it
    ''' still exists.
    ''' </summary>
    Public Sub DefinitionMarkersChanged()
        Dim names As New List(Of String) From {"<none>"}
        For iMarker As Integer = 0 To Model_GetNumberOfMarkers() - 1
            Dim sb As New Text.StringBuilder(256)
            Model_GetMarkerName(iMarker, sb)
            names.Add(sb.ToString())
        Next
        For Each cbo As ComboBox In cboMarkers
            Dim iSel As Integer = cbo.SelectedIndex
            cbo.Items.Clear()
            cbo.Items.AddRange(names.ToArray())
            cbo.SelectedIndex = If(iSel >= 0 AndAlso iSel < names.Count, iSel, 0)
        Next
    End Sub

    ''' <summary>
    ''' True when a marker box has the focus: the marker nearest the click, if any, goes into it.
    ''' </summary>
    Public Function Image_MouseDown(ByVal e As MouseEventInfo) As Boolean
        For Each cbo As ComboBox In cboMarkers
            If cbo.Focused Then
                Dim pickable(8) As Integer
                pickable(1) = -1
                If MainDisplay_PickNearestOfThese(e.X, e.Y, pickable) = 1 Then
                    Dim iMarker As Integer = MainDisplay_GetSelectedIndex()
                    If iMarker >= 0 AndAlso iMarker + 1 < cbo.Items.Count Then cbo.SelectedIndex = iMarker + 1
                End If
                Return True
            End If
        Next
        Return False
    End Function

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOK.Click
        If m_Action = Actions.Editing Then
            Model_EditVMdefinition(m_iVMarker, txtName.Text, CInt(udType.Value),
                                   cboMarkers(0).SelectedIndex - 1, cboMarkers(1).SelectedIndex - 1, cboMarkers(2).SelectedIndex - 1,
                                   CDbl(udOffsets(0).Value), CDbl(udOffsets(1).Value), CDbl(udOffsets(2).Value), -1)
        Else
            Model_AddVMdefinition(m_iVMarker, txtName.Text, CInt(udType.Value),
                                  cboMarkers(0).SelectedIndex - 1, cboMarkers(1).SelectedIndex - 1, cboMarkers(2).SelectedIndex - 1,
                                  CDbl(udOffsets(0).Value), CDbl(udOffsets(1).Value), CDbl(udOffsets(2).Value), -1)
        End If
        Visible = False
    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCancel.Click
        Visible = False
    End Sub
End Class
