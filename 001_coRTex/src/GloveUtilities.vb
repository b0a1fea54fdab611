' Sends UDP control packets to glove drivers on port 5150, using one UdpClient shared by the whole
' module. Each send first calls InitializeBroadcast, which configures that client once, and then
' resolves the target from the driver address, with localhost mapped to 127.0.0.1. Errors are
' written to the console, not raised.
Option Compare Text
Imports System.Text
Imports System.Net
Imports System.Net.Sockets

Public Module GloveUtilities

    ''' <summary>
    ''' This client is created at module load and reused by every send; each send also overwrites
    ''' MyEndpoint, and a reset overwrites MyAddress.
    ''' </summary>
    Dim MyBroadcast As UdpClient = New UdpClient()
    Dim MyEndpoint As IPEndPoint
    Dim MyAddress As IPAddress
    Dim bBroadcastInitialized As Boolean = False

    Public Sub InitializeBroadcast()
        ' The flag turns repeat calls into no-ops, so only the first send sets the socket options.
        If (bBroadcastInitialized = False) Then
            MyBroadcast.ExclusiveAddressUse = False
            MyBroadcast.EnableBroadcast = True
            bBroadcastInitialized = True
        End If
    End Sub

    ''' <summary>
    ''' Returns Nothing when the address call returns 0 or less; IPAddress.Parse throws on text that
    ''' is not a literal address.
    ''' </summary>
    Public Function GetGloveIPAddress(ByVal nID As Integer) As IPAddress
        Dim MyAddress As IPAddress = Nothing

        ' Get the IP address
        Dim IPAddressBuffer As New System.Text.StringBuilder(256)
        Dim nStrLen As Integer

        nStrLen = MocapDevices_GetGloveDriverAddress(nID, IPAddressBuffer)
        If (nStrLen > 0) Then
            If (IPAddressBuffer.ToString() = "localhost") Then
                MyAddress = IPAddress.Parse("127.0.0.1")
            Else
                MyAddress = IPAddress.Parse(IPAddressBuffer.ToString())
            End If
        End If

        Return MyAddress
    End Function

    Public Function SendEnableBroadcast(ByVal nID As Integer, ByVal bEnable As Boolean) As Boolean
        ' Parse a packet together
        Dim nChar As Integer
        Dim nChar2 As Integer

        ' Buffer to keep name/ID info
        Dim NameBuilder As New System.Text.StringBuilder(255)
        Dim retval As Boolean
        retval = False


        Try
            If MocapDevices_GetDeviceName(nID, NameBuilder) > 0 Then
                InitializeBroadcast()

                ' String to buffer
                Dim szName As String = NameBuilder.ToString
                Dim szCommand As String
                Dim nPacketLen As Integer
                Dim PacketBuffer() As Byte
                Dim sEnableString As String

                ' Build the buffer for the packet
                szCommand = "Enable"

                ' The command and the name each get a terminating zero, plus one byte for the
                ' flag; for a name "G1" this gives 7 + 3 + 1 = 11.
                nPacketLen = (szCommand.Length + 1) + (szName.Length + 1) + 1

                ' ReDim takes an upper bound, so the array holds nPacketLen + 1 bytes, and the
                ' last one stays zero; for "G1" that is 12 bytes, all of them sent.
                ReDim PacketBuffer(nPacketLen)


                ' First packet is the command
                For nChar = 0 To szCommand.Length - 1
                    PacketBuffer(nChar) = Asc(szCommand.Chars(nChar))
                Next nChar
                PacketBuffer(nChar) = 0
                nChar += 1

                ' Next is the name of the device to enable or disable
                For nChar2 = 0 To szName.Length - 1
                    PacketBuffer(nChar + nChar2) = Asc(szName.Chars(nChar2))
                Next nChar2
                PacketBuffer(nChar + nChar2) = 0
                nChar += nChar2 + 1

                ' Last part of the packet determines whether the device is enabled or disabled
                sEnableString = IIf(bEnable, "1", "0").ToString


                ' Asc stores the character code of "1" or "0", not the number itself.
                PacketBuffer(nChar) = Asc(sEnableString)

                ' Send the packet
                MyEndpoint = New IPEndPoint(GetGloveIPAddress(nID), 5150)
                MyBroadcast.Send(PacketBuffer, PacketBuffer.Length, MyEndpoint)
                retval = True
            End If
            ' The result is True only when the name lookup succeeded and the send completed; a
            ' Nothing address makes the IPEndPoint constructor throw, and the Catch then returns
            ' False.
            Return retval
        Catch ex As Exception
            Console.WriteLine(ex.ToString())
            Return retval
        End Try

    End Function

    Public Sub SendResetBroadcast(ByVal szIPAddress As String)

        Try
            ' Unlike the enable packet, the reset packet is bare ASCII text with no terminating
            ' zero.
            Dim SendingBytes() As Byte = Encoding.ASCII.GetBytes("Reset Driver")
            InitializeBroadcast()
            If (szIPAddress = "localhost") Then
                MyAddress = IPAddress.Parse("127.0.0.1")
            Else
                MyAddress = IPAddress.Parse(szIPAddress)
            End If

            MyEndpoint = New IPEndPoint(MyAddress, 5150)
            ' Send the packet
            MyBroadcast.Send(SendingBytes, SendingBytes.Length, MyEndpoint)
        Catch ex As Exception
            Console.WriteLine(ex.ToString())
        End Try

    End Sub

    Public Function GetDeviceName(ID As Integer) As String
        Dim NameBuilder As New System.Text.StringBuilder(256)
        ' The return value is ignored, so a failed lookup yields whatever the call left in the
        ' builder.
        MocapDevices_GetDeviceName(ID, NameBuilder)

        Return NameBuilder.ToString()
    End Function
End Module
