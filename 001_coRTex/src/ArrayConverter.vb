' Type converter that lets a property grid treat a value as text. It reports strings as a
' supported source and target type and turns a non-Nothing value into text with ToString. Every
' other type, and a Nothing value, is passed to the base TypeConverter.
Option Compare Text

Friend Class ArrayConverter
    Inherits System.ComponentModel.TypeConverter


    ''' <summary>
    ''' Compares full type names rather than Type objects. Under Option Compare Text this string
    ''' equality ignores case.
    ''' </summary>
    Protected Function IsStringType(ByVal type As Type) As Boolean
        Return type.FullName = GetType(String).FullName
    End Function


    Protected Function IsStringType(ByVal obj As Object) As Boolean
        Return Me.IsStringType(obj.GetType)
    End Function


    Public Overrides Function CanConvertFrom(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal sourceType As Type) As Boolean
        If Me.IsStringType(sourceType) Then Return True
        Return MyBase.CanConvertFrom(context, sourceType)
    End Function


    Public Overrides Function CanConvertTo(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal destType As Type) As Boolean
        If Me.IsStringType(destType) Then Return True
        Return MyBase.CanConvertTo(context, destType)
    End Function


    Public NotOverridable Overrides Function ConvertFrom(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object) As Object
        If Me.IsStringType(value) Then Return "IMPLEMENT ME"
        Return MyBase.ConvertFrom(context, culture, value)
    End Function


    Public Overrides Function ConvertTo(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object, ByVal destinationType As System.Type) As Object
        ' A Nothing value is not turned into text here. Like any non-string target, it goes to the
        ' base converter.
        If Me.IsStringType(destinationType) And Not IsNothing(value) Then
            Return value.ToString()
        End If
        Return MyBase.ConvertTo(context, culture, value, destinationType)
    End Function

End Class
