' Converts Booleans to and from the localized false and true resource strings for property grids,
' and hands anything else to the standard BooleanConverter. Option Compare Text makes the string
' matches in ConvertFrom ignore case.
Option Compare Text
Imports System.ComponentModel
Imports System.Globalization
Public Class LocalizedBooleanTypeConverter : Inherits BooleanConverter
    ''' <summary>
    ''' Index 0 holds the false text and index 1 the true text, and both conversions depend on this
    ''' order.
    ''' </summary>
    Private values() As String = {My.Resources.strFalse, My.Resources.strTrue}
    Sub New()

    End Sub

    Public Overrides Function ConvertFrom(context As ComponentModel.ITypeDescriptorContext, culture As Globalization.CultureInfo, value As Object) As Object
        Dim valAsString = CType(value, String)
        If values(0) = valAsString Then
            Return False
        Else
            If values(1) = valAsString Then
                Return True
            Else
                ' Text that matches neither localized string goes to the base converter.
                Return MyBase.ConvertFrom(context, culture, value)
            End If
        End If
    End Function

    Public Overrides Function ConvertTo(context As ComponentModel.ITypeDescriptorContext, culture As Globalization.CultureInfo, value As Object, destinationType As System.Type) As Object
        ' Only a Boolean being converted to String gets the localized text, and every other pair
        ' uses the base conversion.
        If (value.GetType Is GetType(Boolean) And destinationType = GetType(String)) Then
            If (CType(value, Boolean)) Then
                Dim i As Integer = 1
                Return values(1)
            Else
                Return values(0)
            End If
        End If
        Return MyBase.ConvertTo(context, culture, value, destinationType)
    End Function

End Class
