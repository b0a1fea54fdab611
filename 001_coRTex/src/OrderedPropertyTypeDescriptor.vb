''' <summary>
''' Base of the grid objects (defs, devices, graph settings). Once SetPropertyOrder has been
''' called, the grid shows only the properties its last call named, in that order; names that match
''' no property are skipped, so {""} shows none. Before any call every property is shown.
''' </summary>
Class OrderedPropertyTypeDescriptor
    Inherits CustomTypeDescriptorStub

    Private m_PropertyOrder() As String

    Public Sub SetPropertyOrder(ByVal ParamArray names() As String)
        m_PropertyOrder = names
    End Sub

    Public Overrides Function GetProperties() As PropertyDescriptorCollection
        Return Ordered(MyBase.GetProperties())
    End Function

    Public Overrides Function GetProperties(ByVal attributes() As System.Attribute) As PropertyDescriptorCollection
        Return Ordered(MyBase.GetProperties(attributes))
    End Function

    Private Function Ordered(ByVal props As PropertyDescriptorCollection) As PropertyDescriptorCollection
        If m_PropertyOrder Is Nothing Then Return props
        Dim shown As New List(Of PropertyDescriptor)
        For Each name As String In m_PropertyOrder
            Dim prop As PropertyDescriptor = props.Find(name, False)
            If prop IsNot Nothing Then shown.Add(prop)
        Next
        Return New PropertyDescriptorCollection(shown.ToArray())
    End Function
End Class
