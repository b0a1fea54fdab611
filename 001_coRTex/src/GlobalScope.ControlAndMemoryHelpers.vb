Partial Module GlobalScope

    ''' <summary>
    ''' Selects the item whose text is sValue; when no item has that text, selects item iDefault
    ''' (-1 for none).
    ''' </summary>
    Public Sub SetComboBoxSelectionToString(ByVal combo As ComboBox, ByVal sValue As String, ByVal iDefault As Integer)
        Dim iIndex As Integer = If(sValue Is Nothing, -1, combo.FindStringExact(sValue))
        combo.SelectedIndex = If(iIndex >= 0, iIndex, iDefault)
    End Sub

    ''' <summary>
    ''' The index of the tab of tab control hWnd under client point (x, y); -1 when no tab is there.
    ''' </summary>
    Public Function GetTabIndexByMouse(ByVal hWnd As IntPtr, ByVal x As Integer, ByVal y As Integer) As Integer
        Dim tabs As TabControl = TryCast(Control.FromHandle(hWnd), TabControl)
        If tabs Is Nothing Then Return -1
        For i As Integer = 0 To tabs.TabCount - 1
            If tabs.GetTabRect(i).Contains(x, y) Then Return i
        Next
        Return -1
    End Function

    ''' <summary>
    ''' How much of the physical memory is in use, in percent (0 to 100).
    ''' </summary>
    Public Function GetGlobalMemoryStatus() As Integer
        Dim info As New Microsoft.VisualBasic.Devices.ComputerInfo
        If info.TotalPhysicalMemory = 0 Then Return 0
        Return CInt(100 - (info.AvailablePhysicalMemory * 100UL) \ info.TotalPhysicalMemory)
    End Function

End Module
