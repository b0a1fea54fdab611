Imports System.Text
Imports EVaRT_dll_Declarations

Friend Class AudioCaptureDevice
    Public Tag As Object
    ''' <summary>
    ''' Native handle given to the constructor; each Name read passes it to ViewVideo_GetDeviceName.
    ''' </summary>
    Private m_Handle As IntPtr
    Public Sub New(Handle As IntPtr)
        m_Handle = Handle
    End Sub
    Public Sub SendUpdate()
    End Sub
    Public ReadOnly Property Name() As String
        Get
            ' Name queries the native device on every access, filling this 260-character buffer.
            Dim value As New StringBuilder(260)
            ViewVideo_GetDeviceName(m_Handle, value)
            Return value.ToString()
        End Get
    End Property
    ''' <summary>
    ''' Returns Name, so each ToString call makes a fresh native query for the device name.
    ''' </summary>
    Public Overloads Overrides Function ToString() As String
        Return Name
    End Function
End Class
