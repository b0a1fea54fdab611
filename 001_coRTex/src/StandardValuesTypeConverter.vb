''' <summary>
''' Offers the values GenerateValuesList puts in m_List as a drop-down list. The list is rebuilt
''' each time the grid asks for it. Text converts to the list item that shows as that text; text
''' no item shows gives m_defaultItem.
''' </summary>
Class StandardValuesTypeConverter(Of T)
    Inherits TypeConverter

    Protected m_List As New List(Of T)
    Protected m_defaultItem As T

    ''' <summary>
    ''' Fills m_List (and m_defaultItem). m_List is emptied before each call.
    ''' </summary>
    Protected Overridable Sub GenerateValuesList()
    End Sub

    Public Overrides Function GetStandardValuesSupported(ByVal context As ITypeDescriptorContext) As Boolean
        Return True
    End Function

    Public Overrides Function GetStandardValuesExclusive(ByVal context As ITypeDescriptorContext) As Boolean
        Return True
    End Function

    Public Overrides Function GetStandardValues(ByVal context As ITypeDescriptorContext) As StandardValuesCollection
        m_List.Clear()
        GenerateValuesList()
        Return New StandardValuesCollection(m_List.ToArray())
    End Function

    Public Overrides Function CanConvertFrom(ByVal context As ITypeDescriptorContext, ByVal sourceType As Type) As Boolean
        Return sourceType Is GetType(String) OrElse MyBase.CanConvertFrom(context, sourceType)
    End Function

    Public Overrides Function ConvertFrom(ByVal context As ITypeDescriptorContext, ByVal culture As Globalization.CultureInfo, ByVal value As Object) As Object
        If TypeOf value Is String Then
            If m_List.Count = 0 Then GenerateValuesList()
            For Each item As T In m_List
                If item IsNot Nothing AndAlso String.Equals(item.ToString(), CStr(value)) Then Return item
            Next
            Return m_defaultItem
        End If
        Return MyBase.ConvertFrom(context, culture, value)
    End Function

    Public Overrides Function ConvertTo(ByVal context As ITypeDescriptorContext, ByVal culture As Globalization.CultureInfo, ByVal value As Object, ByVal destinationType As Type) As Object
        If destinationType Is GetType(String) AndAlso value IsNot Nothing Then Return value.ToString()
        Return MyBase.ConvertTo(context, culture, value, destinationType)
    End Function
End Class
