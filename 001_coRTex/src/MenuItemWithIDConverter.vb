''' <summary>
''' Shows a property whose value is an ID (of type T) by the label of its menu option, and offers
''' the options as a drop-down list. FilloutMenuOptions fills m_MenuOptions and m_DefaultOption;
''' it runs once, or every time the list is asked for when m_bGetStandardValuesEveryTime is set.
''' A label no option has converts to the default option's ID; an ID no option has shows as itself.
''' </summary>
Class MenuItemWithIDConverter(Of T)
    Inherits TypeConverter

    Public Structure MenuItemWithID
        Public strLabel As String
        Public ID As T
    End Structure

    Protected m_MenuOptions() As MenuItemWithID
    Protected m_DefaultOption As MenuItemWithID
    Protected m_bGetStandardValuesEveryTime As Boolean = False

    Protected Overridable Sub FilloutMenuOptions()
    End Sub

    Private Sub EnsureMenuOptions(ByVal bRefresh As Boolean)
        If m_MenuOptions Is Nothing OrElse bRefresh Then FilloutMenuOptions()
        If m_MenuOptions Is Nothing Then m_MenuOptions = New MenuItemWithID() {}
    End Sub

    Public Overrides Function GetStandardValuesExclusive(ByVal context As ITypeDescriptorContext) As Boolean
        Return True
    End Function

    Public Overrides Function GetStandardValues(ByVal context As ITypeDescriptorContext) As StandardValuesCollection
        EnsureMenuOptions(m_bGetStandardValuesEveryTime)
        Return New StandardValuesCollection(m_MenuOptions.Select(Function(o) o.ID).ToArray())
    End Function

    Public Overrides Function CanConvertFrom(ByVal context As ITypeDescriptorContext, ByVal sourceType As Type) As Boolean
        Return sourceType Is GetType(String) OrElse MyBase.CanConvertFrom(context, sourceType)
    End Function

    Public Overrides Function ConvertFrom(ByVal context As ITypeDescriptorContext, ByVal culture As Globalization.CultureInfo, ByVal value As Object) As Object
        If TypeOf value Is String Then
            EnsureMenuOptions(False)
            For Each opt As MenuItemWithID In m_MenuOptions
                If String.Equals(opt.strLabel, CStr(value)) Then Return opt.ID
            Next
            Return m_DefaultOption.ID
        End If
        Return MyBase.ConvertFrom(context, culture, value)
    End Function

    Public Overrides Function ConvertTo(ByVal context As ITypeDescriptorContext, ByVal culture As Globalization.CultureInfo, ByVal value As Object, ByVal destinationType As Type) As Object
        If destinationType Is GetType(String) AndAlso value IsNot Nothing Then
            EnsureMenuOptions(False)
            For Each opt As MenuItemWithID In m_MenuOptions
                If Object.Equals(opt.ID, value) Then Return opt.strLabel
            Next
            Return value.ToString()
        End If
        Return MyBase.ConvertTo(context, culture, value, destinationType)
    End Function
End Class
