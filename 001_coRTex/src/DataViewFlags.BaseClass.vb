Imports System.Reflection
''' <summary>
''' Flags are the subclass's non-public instance fields. A flag X is applied through a public method
''' SetX(value, bNotifyDLL, bNotifyUI).
''' </summary>
Friend MustInherit Class DataViewFlags
    Inherits Reflective

    ' sets the flag value to flagVal. returns true if flag is able to be set,
    ' false if value is not a valid value for that field
    Public Function SetField(ByVal flagName As String, ByVal flagVal As String, bNotifyDLL As Boolean, bNotifyUI As Boolean) As Boolean
        Try
            ' Nothing is what Reflective.Read passes for a key missing from the file, so the field
            ' keeps its current value.
            If (flagVal Is Nothing) Then Return False

            ' Get the type and fields of FieldInfoClass.
            Dim t As Type = Me.GetType()

            ' first find a method for setting this flag value
            Dim set_method As MethodInfo = t.GetMethod("Set" & flagName)
            ' A flag with no setter is reported as accepted, and nothing changes.
            If (set_method Is Nothing) Then
                Return True
            End If

            ' call this function to set the flag value
            ' the parameters: bNotifyDLL and bNotifyUI determine where the change will propagate from
            Dim parameters As ParameterInfo() = set_method.GetParameters()
            ' The setter must take exactly the value plus the two notify flags, or it is reported
            ' and skipped.
            If Not (parameters.Length = 3) Then
                MainForm.InternalError("Set method for field: " & Me.GetType().FullName & "." & flagName & " has " & parameters.Length & " params. Should have 3")
                Return False
            End If

            ' the first parameter is of an arbitrary type (boolean probably)
            Dim typeCode As TypeCode = System.Type.GetTypeCode(parameters(0).ParameterType)

            ' change the type of the flagVal (again boolean probably) and invoke the set method
            Dim correctedVal = Convert.ChangeType(flagVal, typeCode)
            ' Convert.ChangeType above throws when flagVal does not convert to the first
            ' parameter's type, e.g. "yes" for a Boolean. The catch then returns False.
            Dim aParams As Object() = {correctedVal, bNotifyDLL, bNotifyUI}
            set_method.Invoke(Me, aParams)
        Catch ex As Exception
            ' error in reflection code
            MainForm.InternalError("Calling " & ToString() & "." & flagName & "(" & flagVal & ") failed: " & ex.ToString())
            Return False
        End Try

        Return True
    End Function

    Public Function GetField(ByVal flagName As String) As Object
        Try
            ' Use the methods of Type TypeInfo to get the field info
            Dim myType As Type = Me.GetType()
            ' Only non-public instance fields are found. An unknown name returns Nothing, but a
            ' reflection error returns False.
            Dim myFieldInfo As FieldInfo = myType.GetField(flagName, Reflection.BindingFlags.NonPublic Or BindingFlags.Instance)
            If (myFieldInfo Is Nothing) Then
                Return Nothing
            End If
            Return myFieldInfo.GetValue(Me)
        Catch ex As Exception
            MainForm.InternalError("Calling " & ToString() & "." & flagName & " failed: " & ex.ToString())
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Re-applies every field through its setter with both notifications on, pushing the stored
    ''' state out to the DLL and UI.
    ''' </summary>
    Public Sub Restore()
        ' Get the type and fields of FieldInfoClass.
        Dim myType As Type = Me.GetType()
        Dim myFields As FieldInfo() = myType.GetFields(Reflection.BindingFlags.NonPublic Or BindingFlags.Instance)

        Dim finfo As FieldInfo
        For Each finfo In myFields
            SetField(finfo.Name, CStr(finfo.GetValue(Me)), True, True)
        Next
    End Sub
    Protected Overrides Sub FieldRead(fieldName As String, fieldValue As String)
        ' Values from a file are set silently. Restore propagates them afterwards.
        SetField(fieldName, fieldValue, False, False)
    End Sub
    Public Sub New(Optional loadDefaults As Boolean = False)
        ' Defaults are loaded without notifications, since nothing is shown yet during
        ' construction.
        If loadDefaults Then RestoreDefaults(False, False)
    End Sub
    Public MustOverride Sub RestoreDefaults(bNotifyDLL As Boolean, bNotifyUI As Boolean)
End Class
