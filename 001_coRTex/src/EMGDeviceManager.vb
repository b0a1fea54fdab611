''' <summary>
''' Keeps a growable array of EMG entries. ReDim to -1 gives an empty array, not Nothing, and
''' AddItem grows it by one and fills the new last slot.
''' </summary>
Friend Class EMGDeviceManager
    Public Items() As EMGListItem

    Public Sub New()
        ReDim Items(-1)
    End Sub

    Public Sub ClearItems()
        ReDim Items(-1)
    End Sub

    Public Sub AddItem(ByVal ItemName As String, Optional ByRef ItemTag As Object = Nothing)
        ReDim Preserve Items(Items.Length)
        Items(Items.Length - 1).sName = ItemName
        Items(Items.Length - 1).Tag = ItemTag
    End Sub
End Class
