' Exposes the properties of a native device, reached through an IntPtr handle and the DEV_
' functions, as .NET PropertyDescriptors so that a TypeDescriptor consumer such as a property grid
' can show and edit them. GenericDevice enumerates the device's properties and builds one
' GenericDevicePropertyDescriptor for each property whose type code maps to String, Integer,
' Double or Boolean. Each descriptor reads and writes its value through the same handle, by
' property name. Each descriptor also owns a GenericDevicePropertyTypeConverter that caches the
' device's named standard values. When a property has standard values, the descriptor reports
' String as its type, and the converter translates between those names and the stored values.
Option Compare Text
Option Explicit On
Option Strict On
Imports System.Text
Imports System.ComponentModel

''' <summary>
''' A custom type descriptor for one device. The handle is its only state, and every descriptor it
''' builds holds the same handle value, so all of them act on the same device.
''' </summary>
Class GenericDevice
    Inherits OrderedPropertyTypeDescriptor

    'Stuff a device handle away for later
    Protected m_DeviceHandle As IntPtr = IntPtr.Zero

    ''' <summary>
    ''' This is the way to create an instance from outside the class hierarchy, because the
    ''' constructor is Protected. The handle is stored as given, without any check.
    ''' </summary>
    Public Shared Function CreateDevice(ByVal pDevice As IntPtr) As GenericDevice
        Return New GenericDevice(pDevice)
    End Function

    Protected Sub New(ByVal pDevice As IntPtr)
        Me.m_DeviceHandle = pDevice
    End Sub

    Public Function GetHandle() As IntPtr
        Return m_DeviceHandle
    End Function

    ''' <summary>
    ''' Queries the device and rebuilds the descriptor list on every call. Nothing is cached between
    ''' calls, so the result reflects the device's property set at the time of the call.
    ''' </summary>
    Public Overrides Function GetProperties() As PropertyDescriptorCollection

        'Get the device property count
        Dim ipropertyCount As Integer = DEV_GetPropertiesCount(m_DeviceHandle)
        ' Only properties whose type is mapped are added to this list.
        Dim aDescriptors As New List(Of PropertyDescriptor)
        Dim i As Integer
        ' One 256-character buffer is reused for every property name read in the loop.
        Dim osb As New StringBuilder(256)

        For i = 0 To ipropertyCount - 1

            Dim ovalue As New Object
            DEV_GetPropertyName(m_DeviceHandle, i, osb)
            Dim propName As String = osb.ToString()

            ' The type code is looked up by the name just read, not by index.
            Dim iValueType As Integer = DEV_GetPropertyType(m_DeviceHandle, propName)

            Dim iResult As Integer = DEV_GetPropertyValue(m_DeviceHandle, propName, ovalue, 1)

            ' Codes above 16384 are reduced by 16384 before mapping. For example, 16392 becomes 8
            ' and is treated as String. A code of exactly 16384 is left unchanged.
            If iValueType > 16384 Then iValueType = iValueType - 16384

            ' GenericDevice serves as a "no mapping" marker. Any code not given a type below keeps
            ' this marker, and the property is left out. That includes cases 4, 6, 7, 9 and 10,
            ' because a VB Case with an empty body assigns nothing and does not fall through.
            Dim targetType As Type = GetType(GenericDevice)

            Select Case iValueType
                Case 8
                    targetType = GetType(String)
                ' Codes 3 and 22 both map to Integer.
                Case 3, 22
                    targetType = GetType(Integer)
                Case 4
                Case 5
                    targetType = GetType(Double)
                Case 11
                    targetType = GetType(Boolean)
                Case 6
                Case 7
                Case 9
                Case 10
            End Select

            If targetType <> GetType(GenericDevice) Then
                ' Each descriptor builds its own converter, and that converter reads the
                ' property's standard values from the device as soon as it is built. So this loop
                ' also fetches every mapped property's standard values.
                aDescriptors.Add(New GenericDevicePropertyDescriptor(Me.m_DeviceHandle, propName, targetType))
            End If

        Next
        Return New PropertyDescriptorCollection(aDescriptors.ToArray())

    End Function

    ''' <summary>
    ''' The attribute filter is ignored, and the full list is returned whatever is passed.
    ''' </summary>
    Public Overrides Function GetProperties(ByVal attributes() As Attribute) As PropertyDescriptorCollection
        Return GetProperties()
    End Function

End Class
''' <summary>
''' Describes one device property by name. Reads and writes go straight to the device through the
''' handle, and no member uses the component argument passed in.
''' </summary>
Class GenericDevicePropertyDescriptor
    Inherits PropertyDescriptor

    'Stuff these away for later
    Private m_Type As Type
    Private m_Device As IntPtr
    ''' <summary>
    ''' Created once in the constructor, so the cached standard values are fixed for the
    ''' descriptor's lifetime.
    ''' </summary>
    Private m_Converter As GenericDevicePropertyTypeConverter

    Public Sub New(ByVal DeviceHandle As IntPtr, ByVal PropertyName As String, ByVal PropertyType As Type)
        MyBase.New(PropertyName, Nothing)

        m_Device = DeviceHandle
        m_Type = PropertyType
        m_Converter = New GenericDevicePropertyTypeConverter(DeviceHandle, PropertyName, PropertyType)

    End Sub

    Public Overrides ReadOnly Property Converter() As System.ComponentModel.TypeConverter
        Get
            Return m_Converter
        End Get
    End Property

    Public Overrides Function CanResetValue(ByVal component As Object) As Boolean
        Return False
    End Function

    Public Overrides ReadOnly Property ComponentType() As System.Type
        Get
            ' When the converter reports standard values, the property is presented as String so
            ' it is edited by name. Otherwise the mapped native type is used. Each call asks the
            ' device for its standard-value count.
            If Me.Converter.GetStandardValuesSupported() Then
                Return GetType(String)
            Else
                Return m_Type
            End If
        End Get
    End Property

    Public Overrides Function GetValue(ByVal component As Object) As Object

        'Get the value
        Dim ovalue As New Object
        ' The value is read fresh from the device on every call. A return of -1 yields Nothing.
        ' Any other return leads to the raw value being coerced to the mapped type with VB
        ' conversions.
        Dim iRVal As Integer = DEV_GetPropertyValue(m_Device, Me.Name, ovalue, 1)


        If iRVal = -1 Then
            Return Nothing
        End If

        If m_Type = GetType(String) Then Return CStr(ovalue)
        If m_Type = GetType(Int32) Then Return CInt(ovalue)
        If m_Type = GetType(Double) Then Return CDbl(ovalue)
        If m_Type = GetType(Boolean) Then Return CBool(ovalue)

        ' Reached only when the mapped type is not one of the four above.
        Return Nothing

    End Function

    Public Overrides ReadOnly Property IsReadOnly() As Boolean
        Get
            ' Only the low four bits of the query result count. A result of 16 masks to 0 and
            ' makes the property read-only, while 17 masks to 1 and leaves it writable.
            Dim value As Integer = DEV_GetPropertyIsReadonly(m_Device, Me.Name) And 15
            If value = 0 Then Return True
            Return False
        End Get
    End Property

    Public Overrides ReadOnly Property PropertyType() As System.Type
        Get
            If Me.Converter.GetStandardValuesSupported() Then
                Return GetType(String)
            Else
                Return m_Type
            End If
        End Get
    End Property

    ''' <summary>
    ''' Does nothing, and CanResetValue returns False for every property.
    ''' </summary>
    Public Overrides Sub ResetValue(ByVal component As Object)

    End Sub

    Public Overrides Sub SetValue(ByVal component As Object, ByVal value As Object)

        'Convert to the native type before setting it
        Try
            ' Coerces the incoming value, often the String or standard value produced by the
            ' converter's ConvertFrom, to the mapped native type. A String property passes its
            ' value through unchanged.
            If m_Type = GetType(String) Then
            ElseIf m_Type = GetType(Int32) Then
                value = CInt(value)
            ElseIf m_Type = GetType(Single) Then
                value = CSng(value)
            ElseIf m_Type = GetType(Double) Then
                value = CDbl(value)
            ElseIf m_Type = GetType(Boolean) Then
                value = CBool(value)
            End If

        Catch ex As Exception
            ' If a coercion throws, the user is told and the method returns before anything is
            ' written to the device.
            MsgBox("Value is invalid. reverting.")
            Exit Sub
        End Try

        Dim iRVal As Integer = DEV_SetPropertyValue(m_Device, Me.Name, value, 1)

    End Sub

    Public Overrides Function ShouldSerializeValue(ByVal component As Object) As Boolean
        Return False
    End Function

End Class

''' <summary>
''' Translates between the device's standard-value names and their stored values for one property.
''' String is the only type it handles itself.
''' </summary>
Class GenericDevicePropertyTypeConverter
    Inherits TypeConverter

    ' Keep track of state
    Private m_DeviceHandle As IntPtr
    Private m_PropertyName As String
    Private m_PropertyType As Type
    ''' <summary>
    ''' A name-to-value map filled once in the constructor. Its keys use the Dictionary's default
    ''' comparer, which is case-sensitive whatever Option Compare Text says.
    ''' </summary>
    Private m_StandardValues As Dictionary(Of String, Object)

    Public Sub New(ByVal DeviceHandle As IntPtr, ByVal PropertyName As String, ByVal PropertyType As Type)
        m_DeviceHandle = DeviceHandle
        m_PropertyName = PropertyName
        m_PropertyType = PropertyType

        'If the device has standard values, cache them all into a dictionary
        Dim iNumValues As Integer = DEV_GetPropertyNumberOfStandardValues(m_DeviceHandle, m_PropertyName)
        m_StandardValues = New Dictionary(Of String, Object)
        ' A zero or negative count leaves the map empty. A duplicate name overwrites the earlier
        ' entry, because the indexer assigns rather than adds.
        For i As Integer = 0 To iNumValues - 1
            Dim sb As New StringBuilder(1024)
            Dim obj As Object = New Object
            DEV_GetPropertyStandardValue(m_DeviceHandle, m_PropertyName, i, sb, obj)
            m_StandardValues(sb.ToString) = obj
        Next

    End Sub

    Public Overloads Overrides Function GetStandardValuesSupported(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean

        ' Queries the device's count on every call instead of using the cached map. Any non-zero
        ' count, including a negative one, counts as supported. The descriptor's parameterless
        ' calls reach this overload through the base TypeConverter.
        If DEV_GetPropertyNumberOfStandardValues(m_DeviceHandle, m_PropertyName) = 0 Then Return False Else Return True

    End Function

    Public Overrides Function GetStandardValues(ByVal context As System.ComponentModel.ITypeDescriptorContext) As System.ComponentModel.TypeConverter.StandardValuesCollection
        ' Offers the cached names, not the values, so a list shows names and ConvertFrom maps a
        ' chosen name back to its value.
        Return New TypeConverter.StandardValuesCollection(m_StandardValues.Keys)
    End Function

    ''' <summary>
    ''' Any other type is left to the base TypeConverter.
    ''' </summary>
    Private Function TypeIsCompatible(ByVal theType As Type) As Boolean
        Return theType Is GetType(String)
    End Function

    Public Overloads Overrides Function CanConvertFrom(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal sourceType As System.Type) As Boolean

        If TypeIsCompatible(sourceType) Then
            Return True
        Else
            Return MyBase.CanConvertFrom(context, sourceType)
        End If

    End Function

    Public Overloads Overrides Function CanConvertTo(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal destType As System.Type) As Boolean

        If TypeIsCompatible(destType) Then
            Return True
        Else
            Return MyBase.CanConvertTo(context, destType)
        End If
    End Function

    Public Overloads Overrides Function ConvertTo(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object, ByVal destinationType As System.Type) As Object

        ' A reverse lookup returns the first name whose stored value has the same ToString text as
        ' the value. For example, with Low→0 and High→1, a value of 1 returns "High". If there is
        ' no match, the value is Nothing or the target is not String, the base conversion runs
        ' instead.
        If TypeIsCompatible(destinationType) AndAlso Not IsNothing(value) Then
            ' Get its corresponding text
            For Each theText As String In m_StandardValues.Keys
                ' As long as we don't have duplicates and we aren't
                ' testing for something like an empty string or
                ' picture, this will work out okay.
                If m_StandardValues(theText).ToString = value.ToString Then
                    Return theText
                End If
            Next
        End If

        ' for all others, call the base function
        Return MyBase.ConvertTo(context, culture, value, destinationType)

    End Function

    Public Overloads Overrides Function ConvertFrom(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object) As Object

        ' Convert our text to a supported value by our property
        If TypeIsCompatible(value.GetType) Then
            Dim sValue As String = CStr(value)
            Dim oValue As Object = Nothing
            If m_StandardValues.TryGetValue(sValue, oValue) Then Return oValue
            Return sValue
        End If

        ' for all others, call the base function
        Return MyBase.ConvertFrom(context, culture, value)

    End Function

End Class
