''' <summary>
''' Converter for a property whose value is a Def: text typed or picked in the grid goes to
''' DoConvertFrom, which derived converters implement against their list of defs.
''' </summary>
Class DefConverter
    Inherits TypeConverter

    Protected Overridable Function DoConvertFrom(ByVal value As String) As Object
        Return Nothing
    End Function

    Public Overrides Function GetStandardValuesExclusive(ByVal context As ITypeDescriptorContext) As Boolean
        Return True
    End Function

    Public Overrides Function CanConvertFrom(ByVal context As ITypeDescriptorContext, ByVal sourceType As Type) As Boolean
        Return sourceType Is GetType(String) OrElse MyBase.CanConvertFrom(context, sourceType)
    End Function

    Public Overrides Function ConvertFrom(ByVal context As ITypeDescriptorContext, ByVal culture As Globalization.CultureInfo, ByVal value As Object) As Object
        If TypeOf value Is String Then Return DoConvertFrom(CStr(value))
        Return MyBase.ConvertFrom(context, culture, value)
    End Function

    Public Overrides Function ConvertTo(ByVal context As ITypeDescriptorContext, ByVal culture As Globalization.CultureInfo, ByVal value As Object, ByVal destinationType As Type) As Object
        If destinationType Is GetType(String) AndAlso TypeOf value Is Def Then Return CType(value, Def).Name
        Return MyBase.ConvertTo(context, culture, value, destinationType)
    End Function
End Class
