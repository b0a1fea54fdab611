''' <summary>
''' Method attribute, repeatable on one method, that holds a name string and a type string fixed at
''' construction and returned by two accessors.
''' </summary>
<AttributeUsage(AttributeTargets.Method, AllowMultiple:=True)>
Public Class ParameterName
    Inherits Attribute
    Private ReadOnly m_name As String
    Private ReadOnly m_type As String
    ''' <summary>
    ''' Neither argument is checked, so Nothing or empty strings are stored as given.
    ''' </summary>
    Public Sub New(paramName As String, typeName As String)
        m_name = paramName
        m_type = typeName
    End Sub
    Public Function GetName() As String
        Return m_name
    End Function

    Public Function ParamType() As String
        Return m_type
    End Function
End Class
