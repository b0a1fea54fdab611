''' <summary>
''' Converter for a property whose value is a Def, picked from a drop-down list of defs shown by
''' name. A derived converter gives its defs (GetDefs), or lists them itself (GetStandardValues)
''' and converts the text typed or picked in the grid itself (DoConvertFrom).
''' </summary>
Class DefConverter
    Inherits TypeConverter

    ''' <summary>
    ''' The defs offered, read afresh each time they are asked for.
    ''' </summary>
    Protected Overridable Function GetDefs() As List(Of Def)
        Return New List(Of Def)
    End Function

    ''' <summary>
    ''' The first def with that name; Nothing when no def has it.
    ''' </summary>
    Protected Overridable Function DoConvertFrom(ByVal value As String) As Object
        Return GetDefs().Find(Function(d) String.Equals(d.Name, value))
    End Function

    Public Overrides Function GetStandardValuesSupported(ByVal context As ITypeDescriptorContext) As Boolean
        Return True
    End Function

    Public Overrides Function GetStandardValuesExclusive(ByVal context As ITypeDescriptorContext) As Boolean
        Return True
    End Function

    Public Overrides Function GetStandardValues(ByVal context As ITypeDescriptorContext) As StandardValuesCollection
        Return New StandardValuesCollection(GetDefs())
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
