''' <summary>
''' A graph object with a read-only integer ID (default 0) and protected helpers that pack color
''' bytes into an Int64 and unpack them again, with byte 0 as the lowest 8 bits.
''' </summary>
Class GraphObject
    Inherits OrderedPropertyTypeDescriptor
    Public Sub New()
        _ID = 0
    End Sub
    Public Sub New(ID As Integer)
        _ID = ID
    End Sub
    Private _ID As Integer = 0
    <System.ComponentModel.Description("The script that sets data for a graph must use this value as the graph index")> _
    Public ReadOnly Property ID() As Integer
        Get
            Return _ID
        End Get
    End Property
    ''' <summary>
    ''' Example: &amp;H123456 gives arrRGB(0) = &amp;H56, (1) = &amp;H34 and (2) = &amp;H12. Any
    ''' exception, such as a short or Nothing array, is swallowed, which can leave the array partly
    ''' filled.
    ''' </summary>
    Protected Sub Long2RGB(ByVal lColor As Int64, ByRef arrRGB() As Byte)
        ' Extracts RGB values from Long
        Try
            arrRGB(0) = CByte(lColor And &HFF)

            lColor = lColor >> 8
            arrRGB(1) = CByte((lColor And &HFF))

            lColor = lColor >> 8
            arrRGB(2) = CByte(lColor And &HFF)
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' The inverse of Long2RGB: byte 2 ends up highest. If reading the first byte fails, 0 is
    ''' returned.
    ''' </summary>
    Protected Function RGB2Long(arrRGB() As Byte) As Int64
        Dim iRGB As Int64
        Try
            iRGB = arrRGB(2)
            iRGB = iRGB << 8
            iRGB = iRGB Or arrRGB(1)
            iRGB = iRGB << 8
            iRGB = iRGB Or arrRGB(0)
        Catch ex As Exception
        End Try
        Return iRGB
    End Function
    ''' <summary>
    ''' r lands in the low byte, so r = &amp;H12, g = &amp;H34, b = &amp;H56 gives &amp;H563412.
    ''' </summary>
    Protected Function RGB2Long(r As Byte, g As Byte, b As Byte) As Int64
        Dim arrRGB(0 To 2) As Byte
        arrRGB(0) = r
        arrRGB(1) = g
        arrRGB(2) = b
        Return RGB2Long(arrRGB)
    End Function
    ''' <summary>
    ''' Alpha takes bits 24 to 31. Because the result is an Int64, &amp;HFFFFFFFF stays positive.
    ''' </summary>
    Protected Function RGBA2Long(arrRGBA() As Byte) As Int64
        Dim iRGBA As Int64
        Try
            iRGBA = arrRGBA(3)
            iRGBA = iRGBA << 8
            iRGBA = iRGBA Or arrRGBA(2)
            iRGBA = iRGBA << 8
            iRGBA = iRGBA Or arrRGBA(1)
            iRGBA = iRGBA << 8
            iRGBA = iRGBA Or arrRGBA(0)
        Catch ex As Exception
        End Try
        Return iRGBA
    End Function
    Protected Function RGBA2Long(r As Byte, g As Byte, b As Byte, a As Byte) As Int64
        Dim arrRGBA(0 To 3) As Byte
        arrRGBA(0) = r
        arrRGBA(1) = g
        arrRGBA(2) = b
        arrRGBA(3) = a
        Return RGBA2Long(arrRGBA)
    End Function

End Class
