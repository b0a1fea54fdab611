Imports System.Reflection
''' <summary>
''' Every non-public instance field is saved under its own name, so renaming a field changes its
''' config key and older files lose that value.
''' </summary>
Friend MustInherit Class Reflective : Implements ICloneable
    Public Sub Read(reader As ConfigFileReader, Optional groupNum As Integer = -1)
        ' Get the type and fields of FieldInfoClass.
        Dim myType As Type = Me.GetType()

        ' -1 selects the group named after the type; any other number selects the group by
        ' position.
        If (groupNum = -1) Then
            ' get the next name by reflection
            reader.EnterGroup(myType.Name)
        Else
            ' get the next name by index
            reader.EnterGroup(groupNum)
        End If
        Dim ok As Boolean = True

        ' now get the fields for this layout
        ' Get the fields of the type.
        Dim myFields As FieldInfo() = myType.GetFields(Reflection.BindingFlags.NonPublic Or BindingFlags.Instance)

        Dim finfo As FieldInfo
        For Each finfo In myFields
            'read the flag value from the file and set it in the layout
            Dim default_value As String = Nothing
            ' A Nothing default lets FieldRead tell a missing key apart from an empty value.
            Dim val = reader.ReadValue(finfo.Name, default_value)
            FieldRead(finfo.Name, val)
        Next

        reader.ExitGroup()
    End Sub


    Protected MustOverride Sub FieldRead(fieldName As String, fieldValue As String)

    Public Sub Write(writer As ConfigFileWriter)
        ' Get the type and fields of FieldInfoClass.
        Dim myType As Type = Me.GetType()
        writer.BeginGroup(myType.Name)

        ' Get the fields of the type.
        Dim myFields As FieldInfo() = myType.GetFields(Reflection.BindingFlags.NonPublic Or BindingFlags.Instance)

        Dim finfo As FieldInfo
        For Each finfo In myFields
            writer.WriteValue(finfo.Name, finfo.GetValue(Me))
        Next

        writer.EndGroup()

    End Sub

    ''' <summary>
    ''' The type needs a public parameterless constructor for Activator.CreateInstance.
    ''' </summary>
    Public Function Clone() As Object Implements System.ICloneable.Clone
        ' get a new instance of this object
        Dim theNew As Object = Activator.CreateInstance(Me.GetType())

        Dim myFields = Me.GetType().GetFields(Reflection.BindingFlags.NonPublic Or BindingFlags.Instance)
        Dim finfo As FieldInfo
        For Each finfo In myFields
            ' Fields are copied by reference unless their type implements ICloneable; those are
            ' cloned. Strings are ICloneable, but String.Clone returns the same instance.
            If (Nothing Is finfo.FieldType.GetInterface("ICloneable", True)) Then
                finfo.SetValue(theNew, finfo.GetValue(Me))
            Else
                Dim cloneable As ICloneable = finfo.GetValue(Me)
                finfo.SetValue(theNew, If(cloneable Is Nothing, Nothing, cloneable.Clone()))
            End If
        Next
        Return theNew
    End Function
End Class
