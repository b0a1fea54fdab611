Partial Module EVaRT_dll_Declarations

    ''' <summary>
    ''' Passes an Object argument to the engine as a 24-byte VARIANT (type tag at offset 0, value at
    ''' offset 8) and reads it back the same way after the call, so an engine that leaves the value
    ''' alone hands back what went in. Numbers, Booleans, dates, strings and Nothing are carried;
    ''' an enum goes as its number; any other value goes as an empty VARIANT and comes back Nothing.
    ''' </summary>
    Friend Class VariantMarshaler
        Implements ICustomMarshaler

        Private Const VT_EMPTY As Short = 0
        Private Const VT_I2 As Short = 2
        Private Const VT_I4 As Short = 3
        Private Const VT_R4 As Short = 4
        Private Const VT_R8 As Short = 5
        Private Const VT_DATE As Short = 7
        Private Const VT_BSTR As Short = 8
        Private Const VT_BOOL As Short = 11
        Private Const VT_UI1 As Short = 17
        Private Const VT_I8 As Short = 20
        Private Const SIZE As Integer = 24

        Private Shared ReadOnly s_Instance As New VariantMarshaler

        Public Shared Function GetInstance(ByVal cookie As String) As ICustomMarshaler
            Return s_Instance
        End Function

        Public Function MarshalManagedToNative(ByVal value As Object) As IntPtr Implements ICustomMarshaler.MarshalManagedToNative
            Dim p As IntPtr = Marshal.AllocHGlobal(SIZE)
            For i As Integer = 0 To SIZE - 1 Step 8
                Marshal.WriteInt64(p, i, 0)
            Next
            If value IsNot Nothing AndAlso value.GetType().IsEnum Then value = Convert.ToInt32(value)
            Dim vt As Short = VT_EMPTY
            Select Case True
                Case TypeOf value Is Short : vt = VT_I2 : Marshal.WriteInt16(p, 8, CShort(value))
                Case TypeOf value Is Integer : vt = VT_I4 : Marshal.WriteInt32(p, 8, CInt(value))
                Case TypeOf value Is Long : vt = VT_I8 : Marshal.WriteInt64(p, 8, CLng(value))
                Case TypeOf value Is Byte : vt = VT_UI1 : Marshal.WriteByte(p, 8, CByte(value))
                Case TypeOf value Is Single : vt = VT_R4 : Marshal.WriteInt32(p, 8, BitConverter.ToInt32(BitConverter.GetBytes(CSng(value)), 0))
                Case TypeOf value Is Double, TypeOf value Is Decimal : vt = VT_R8 : Marshal.WriteInt64(p, 8, BitConverter.DoubleToInt64Bits(CDbl(value)))
                Case TypeOf value Is Date : vt = VT_DATE : Marshal.WriteInt64(p, 8, BitConverter.DoubleToInt64Bits(CDate(value).ToOADate()))
                Case TypeOf value Is Boolean : vt = VT_BOOL : Marshal.WriteInt16(p, 8, If(CBool(value), -1S, 0S))
                Case TypeOf value Is String : vt = VT_BSTR : Marshal.WriteIntPtr(p, 8, Marshal.StringToBSTR(CStr(value)))
            End Select
            Marshal.WriteInt16(p, 0, vt)
            Return p
        End Function

        Public Function MarshalNativeToManaged(ByVal p As IntPtr) As Object Implements ICustomMarshaler.MarshalNativeToManaged
            If p = IntPtr.Zero Then Return Nothing
            Select Case Marshal.ReadInt16(p, 0)
                Case VT_I2 : Return Marshal.ReadInt16(p, 8)
                Case VT_I4 : Return Marshal.ReadInt32(p, 8)
                Case VT_I8 : Return Marshal.ReadInt64(p, 8)
                Case VT_UI1 : Return Marshal.ReadByte(p, 8)
                Case VT_R4 : Return BitConverter.ToSingle(BitConverter.GetBytes(Marshal.ReadInt32(p, 8)), 0)
                Case VT_R8 : Return BitConverter.Int64BitsToDouble(Marshal.ReadInt64(p, 8))
                Case VT_DATE : Return Date.FromOADate(BitConverter.Int64BitsToDouble(Marshal.ReadInt64(p, 8)))
                Case VT_BOOL : Return Marshal.ReadInt16(p, 8) <> 0
                Case VT_BSTR
                    Dim b As IntPtr = Marshal.ReadIntPtr(p, 8)
                    Return If(b = IntPtr.Zero, "", Marshal.PtrToStringBSTR(b))
            End Select
            Return Nothing
        End Function

        Public Sub CleanUpNativeData(ByVal p As IntPtr) Implements ICustomMarshaler.CleanUpNativeData
            If p = IntPtr.Zero Then Return
            If Marshal.ReadInt16(p, 0) = VT_BSTR AndAlso Marshal.ReadIntPtr(p, 8) <> IntPtr.Zero Then Marshal.FreeBSTR(Marshal.ReadIntPtr(p, 8))
            Marshal.FreeHGlobal(p)
        End Sub

        Public Sub CleanUpManagedData(ByVal value As Object) Implements ICustomMarshaler.CleanUpManagedData
        End Sub

        Public Function GetNativeDataSize() As Integer Implements ICustomMarshaler.GetNativeDataSize
            Return -1
        End Function

    End Class

End Module
