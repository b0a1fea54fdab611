''' <summary>
''' Wraps a native user-calculation handle as an object whose properties a property grid can show.
''' The Name and Type properties pass string property keys to the DLL on each read and write, and
''' nothing is cached, so values always reflect the native state. The operand properties look up the
''' linked data variable handles and show their IDs. The DisplayName attributes give the operands
''' readable labels.
''' </summary>
Friend Class UserCalculation
    Private m_Handle As IntPtr
    Public Sub New(handle As IntPtr)
        m_Handle = handle
    End Sub

    Public Property Name As String
        Get
            Dim o As Object = Nothing
            EVaRT_dll_Declarations.UserCalculation_GetProperty(m_Handle, "Name", o)
            Return CStr(o)
        End Get
        Set(value As String)
            EVaRT_dll_Declarations.UserCalculation_SetProperty(m_Handle, "Name", value)
        End Set
    End Property

    Public Property Type As DataTypes.UserCalculationType
        Get
            Dim o As Object = Nothing
            EVaRT_dll_Declarations.UserCalculation_GetProperty(m_Handle, "Type", o)
            ' The DLL returns the value as an Object, so it is converted to Integer before the
            ' cast to the enum.
            Return CType(CInt(o), DataTypes.UserCalculationType)
        End Get
        Set(value As DataTypes.UserCalculationType)
            EVaRT_dll_Declarations.UserCalculation_SetProperty(m_Handle, "Type", value)
        End Set
    End Property

    <ComponentModel.DisplayName("Left Operand")>
    Public Property LeftOperand As String
        Get
            Dim Op As IntPtr = EVaRT_dll_Declarations.UserCalculation_GetLeftOperandHandle(m_Handle)
            ' A zero handle means no operand is linked, and the placeholder text is shown in place
            ' of an ID.
            If Op = IntPtr.Zero Then Return "<unassigned>"

            Dim sbID As New Text.StringBuilder(128)
            EVaRT_dll_Declarations.DataVariable_GetID(Op, sbID)
            Return sbID.ToString()
        End Get
        Set(value As String)

        End Set
    End Property

    <ComponentModel.DisplayName("Right Operand")>
    Public Property RightOperand As String
        Get
            Dim Op As IntPtr = EVaRT_dll_Declarations.UserCalculation_GetRightOperandHandle(m_Handle)
            ' Same rule as the left operand: a zero handle gives "<unassigned>".
            If Op = IntPtr.Zero Then Return "<unassigned>"

            ' The ID is read into a 128-character buffer, smaller than the one the editor control
            ' uses.
            Dim sbID As New Text.StringBuilder(128)
            EVaRT_dll_Declarations.DataVariable_GetID(Op, sbID)
            Return sbID.ToString()
        End Get
        Set(value As String)

        End Set
    End Property
End Class
