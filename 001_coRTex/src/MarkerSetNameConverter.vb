Friend Class MarkerSetNameConverter
    Inherits StandardValuesTypeConverter(Of String)

    Sub New()

    End Sub

    ''' <summary>
    ''' Build the list of marker set names
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overrides Sub GenerateValuesList()
        m_List.Clear()
        ' Setup the list of marker sets (include NONE)
        m_List.Clear()
        ' The NONE entry sits at index 0 and is the default, so marker set i appears as list item
        ' i + 1. With no marker sets, only NONE is listed.
        m_List.Add("<" & My.Resources.strNONECAPS & ">")

        ' Add the marker set names to the list
        Dim n As Integer = EVaRT_dll_Declarations.Orion_GetNumberOfMarkerSets(CONTEXT_THIS)
        For i As Integer = 0 To n - 1
            Dim currentName As New System.Text.StringBuilder(256)
            EVaRT_dll_Declarations.Orion_GetMarkerSetName(CONTEXT_THIS, i, currentName)
            m_List.Add(currentName.ToString)
        Next
        m_defaultItem = m_List.Item(0)
    End Sub

End Class
