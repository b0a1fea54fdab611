''' <summary>
''' Base of the grid objects (defs, devices, graph settings). The properties come out in the order
''' the last SetPropertyOrder call named them; properties it does not name follow in alphabetical
''' order, and names that match no property are skipped.
''' </summary>
Class OrderedPropertyTypeDescriptor
    Inherits CustomTypeDescriptorStub

    Private m_PropertyOrder() As String = New String() {}

    Public Sub SetPropertyOrder(ByVal ParamArray names() As String)
        m_PropertyOrder = names
    End Sub

    Public Overrides Function GetProperties() As PropertyDescriptorCollection
        Return MyBase.GetProperties().Sort(m_PropertyOrder)
    End Function

    Public Overrides Function GetProperties(ByVal attributes() As System.Attribute) As PropertyDescriptorCollection
        Return MyBase.GetProperties(attributes).Sort(m_PropertyOrder)
    End Function
End Class
