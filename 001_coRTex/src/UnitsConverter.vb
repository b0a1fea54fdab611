''' <summary>
''' The length units the solver takes (Solver_ChangeUnits): metres, centimetres, millimetres.
''' </summary>
Friend Class UnitsConverter
    Inherits StandardValuesTypeConverter(Of String)

    Protected Overrides Sub GenerateValuesList()
        m_List.Add("mm")
        m_List.Add("cm")
        m_List.Add("m")
        m_defaultItem = m_List(0)
    End Sub
End Class
