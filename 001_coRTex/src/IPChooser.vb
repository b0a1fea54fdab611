''' <summary>
''' Lists the machine's own IP addresses, which the native library returns as numbers and converts
''' to dotted strings, and preselects the first one. The list's selection event stores the chosen
''' index in m_iSelected, and IPAddress reads the matching string from m_Addresses, returning
''' Nothing while the index is -1.
''' </summary>
Public Class IPChooser
    Private m_Addresses(9) As String

    Private m_iSelected As Integer = -1

    Public Sub New()
        MyBase.New()
        InitializeComponent()

        Dim strAddress As New System.Text.StringBuilder(256)

        Dim iaAddresses(9) As Integer
        Dim iNAddresses As Integer

        ' The 10 passed here is the length of iaAddresses (indices 0 to 9), which is also the size
        ' of m_Addresses.
        iNAddresses = EVaRT_dll_Declarations.IPAddress_GetAllOfMine(iaAddresses, 10)

        For ia As Integer = 0 To iNAddresses - 1
            EVaRT_dll_Declarations.IPAddress_ConvertLongToString(iaAddresses(ia), strAddress)
            m_Addresses(ia) = strAddress.ToString
            m_listIPAddresses.Items.Add(m_Addresses(ia))
        Next

        If m_listIPAddresses.Items.Count > 0 Then
            m_listIPAddresses.SelectedIndex = 0
        End If

    End Sub

    Public ReadOnly Property IPAddress() As String
        Get
            If m_iSelected < 0 Then
                Return Nothing
            Else
                Return m_Addresses(m_iSelected)
            End If
        End Get
    End Property

    Private Sub m_listIPAddresses_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles m_listIPAddresses.SelectedIndexChanged
        m_iSelected = m_listIPAddresses.SelectedIndex
    End Sub

End Class
