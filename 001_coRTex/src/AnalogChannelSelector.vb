' Fills a combo box with analog channel names from native channel queries and keeps its selection
' in step with a data variable's "ChannelName" property. The list is rebuilt each time it drops
' down, reselecting the current item by its text. ConfigureUIFromVariable rebuilds the list with
' the stored name selected, and ConfigureVariableFromUI writes the selected item's text back. Each
' override runs the base class version first.
Option Compare Text

Imports System.Text

Class AnalogChannelSelector
    Inherits VariableSelector
    Protected Sub RepopulateChannelList(Optional ByVal selectedChannel As String = Nothing)
        ' Stays -1 when no name matches, which clears the selection. A Nothing argument compares
        ' as an empty string, which no added name matches.
        Dim selectedItemIndex As Integer = -1
        ' Counts only added items, so it can fall behind n. If channel 1 has no name, channel 2
        ' becomes item 1.
        Dim itemIndex As Integer = 0
        cboAnalogChannel.Items.Clear()
        Dim nChannels As Integer = Analog_GetNumberOfChannels()
        For n = 0 To nChannels - 1
            Dim sb As New StringBuilder(1024)
            ' Names with a returned length of zero or less are skipped.
            Dim len = Analog_GetChannelName(n, sb)
            If (len > 0) Then
                Dim item As DevComponents.Editors.ComboItem = New DevComponents.Editors.ComboItem(sb.ToString())
                cboAnalogChannel.Items.Add(item)
                ' Option Compare Text makes this match case-insensitive.
                If (sb.ToString() = selectedChannel) Then
                    selectedItemIndex = itemIndex
                End If
                itemIndex += 1
            End If
        Next
        cboAnalogChannel.SelectedIndex = selectedItemIndex
    End Sub

    Private Sub cboAnalogChannel_DropDown(sender As Object, e As EventArgs) Handles cboAnalogChannel.DropDown
        ' The selection is read before the rebuild because Clear discards it.
        Dim current As DevComponents.Editors.ComboItem = CType(cboAnalogChannel.SelectedItem, DevComponents.Editors.ComboItem)
        If (current Is Nothing) Then
            RepopulateChannelList()
        Else
            RepopulateChannelList(current.Text)
        End If
    End Sub

    Public Overrides Sub ResetUIToDefaults()
        MyBase.ResetUIToDefaults()

        cboAnalogChannel.SelectedIndex = -1
    End Sub

    Protected Overrides Sub ConfigureVariableFromUI(ByVal handle As IntPtr)
        MyBase.ConfigureVariableFromUI(handle)

        Dim val As DevComponents.Editors.ComboItem = CType(cboAnalogChannel.SelectedItem, DevComponents.Editors.ComboItem)
        ' With nothing selected, the property is left unchanged.
        If (Not val Is Nothing) Then
            DataVariable_SetProperty(handle, "ChannelName", val.Text)
        End If
    End Sub

    Protected Overrides Sub ConfigureUIFromVariable(ByVal handle As IntPtr)
        MyBase.ConfigureUIFromVariable(handle)

        Dim channelName As Object = Nothing
        ' If the property cannot be read, the list is not rebuilt and the current UI stays as it
        ' is.
        If (DataVariable_GetProperty(handle, "ChannelName", channelName)) Then
            RepopulateChannelList(CType(channelName, String))
        End If

    End Sub


End Class
