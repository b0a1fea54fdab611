Imports System.Threading
Imports System.Diagnostics
Imports System.Runtime.InteropServices

Public Class FT


#Region "Definitions"

    Private Shared slpTime As Integer = DEFAULT_SLEEP_TIME
    Private Const DEFAULT_SLEEP_TIME As Integer = 1           ' Время "сна" при ожидании
    Private Const DEFAULT_REPLY_TIMEOUT As Integer = 1000     ' Тайм-аут ответа по умолчанию
    Private Const DEFAULT_TX_WAIT_TIME As Integer = 0         ' Время между передачами по умолчанию

#End Region

#Region "Fields"

    ' Члены класса 
    Private dev As FTD2XX_NET.FTDI                            ' Объект FTDI 
    Private handle As UInt32                                  ' Дескриптор FTDI
    Private isFound As Boolean = False                        ' Устройство найдено

    ''' <summary>
    ''' Chr(10) is a line feed. WaitCommandReply ends a reply at the first rxTermChar.
    ''' </summary>
    Private rxTermChar As String = Chr(10)                    ' терминальный символ принятной строки 
    Private txTermChar As String = Chr(10)                    ' терминальный символ передаваемой строки 
    Private repTimeout As Integer = DEFAULT_REPLY_TIMEOUT     ' тайм-аут ответа в мс 
    Private txWait As Integer = DEFAULT_TX_WAIT_TIME          ' время ожидани между передачами 
    ''' <summary>
    ''' When this is False, ClearBuffer does nothing, and leftover bytes count toward replies and
    ''' toward WaitData lengths.
    ''' </summary>
    Private clearsBuf As Boolean = True                       ' очищать ли буфер при передаче

    Private commandLock As New Object                         ' блокировка доступа к последовательности команд 

#End Region

#Region "Enums"

    ''' <summary>
    ''' The enum values below go to the driver unchanged, so they must stay equal to the matching
    ''' FTD2XX constants.
    ''' </summary>
    Public Enum BITS As Byte

        BITS_8 = &H8
        BITS_7 = &H7

    End Enum

    Public Enum PARITY As Byte

        NONE = 0
        ODD = 1
        EVEN = 2

    End Enum

    Public Enum STOP_BITS As Byte

        STOP_BITS_1 = 0
        STOP_BITS_2 = 2

    End Enum

    Public Enum FLOW_CONTROL As UShort

        NONE = 0
        RTS_CTS = &H100

    End Enum

#End Region


#Region "Imports"

    <DllImport("winmm.dll", EntryPoint:="timeBeginPeriod", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)> _
    Private Shared Function timeBeginPeriod(ByVal uPeriod As UInteger) As UInteger

    End Function

    <DllImport("winmm.dll", EntryPoint:="timeEndPeriod", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)> _
    Private Shared Function timeEndPeriod(ByVal uPeriod As UInteger) As UInteger

    End Function

#End Region

#Region "Properties"

    Public Property ReplyTimeout() As Integer
        Get
            Return repTimeout
        End Get
        Set(ByVal value As Integer)
            repTimeout = value
        End Set
    End Property

    Public Property RxTermCharacter() As String
        Get
            Return rxTermChar
        End Get
        Set(ByVal value As String)
            rxTermChar = value
        End Set
    End Property

    Public Property TxTermCharacter() As String
        Get
            Return txTermChar
        End Get
        Set(ByVal value As String)
            txTermChar = value
        End Set
    End Property

    ReadOnly Property SleepTime() As Integer
        Get
            Return slpTime
        End Get
    End Property

    ReadOnly Property Version() As String
        Get
            ' This is the file version of this library's assembly, not of the driver or the
            ' device.
            Return FileVersionInfo.GetVersionInfo(System.Reflection.Assembly.GetExecutingAssembly.Location).FileVersion
        End Get
    End Property

    ReadOnly Property IsAlive() As Boolean
        Get
            Dim status As FTD2XX_NET.FTDI.FT_STATUS

            Dim modemStatus As Byte

            ' Any successful round trip to the driver counts as alive. The modem status value
            ' itself is not examined.
            status = dev.GetModemStatus(modemStatus)

            If status = FTD2XX_NET.FTDI.FT_STATUS.FT_OK Then
                Return True
            Else
                ErrorHandler(status)
                Return False
            End If

        End Get
    End Property

    Public Property TxWaitTime() As Integer
        Get
            Return txWait
        End Get
        Set(ByVal value As Integer)
            txWait = value
        End Set
    End Property

    Public Property ClearsBuffer() As Boolean
        Get
            Return clearsBuf
        End Get
        Set(ByVal value As Boolean)
            clearsBuf = value
        End Set
    End Property

#End Region


#Region "Small Methods"

    ' Читаем строку из приемного буфера
    Private Function ReadString(ByRef str As String) As Boolean
        Dim buf As String
        Dim status As FTD2XX_NET.FTDI.FT_STATUS
        Dim byteCount As UInteger

        ' Проверяем количество байт в буфере
        If Not GetRxByteCount(byteCount) Then
            Return False
        End If

        buf = Space(CInt(byteCount))
        Dim bytesRead As UInteger
        status = dev.Read(buf, byteCount, bytesRead)

        If status <> FTD2XX_NET.FTDI.FT_STATUS.FT_OK Then
            ' Обрабатываем ошибку
            ErrorHandler(status)
            Return False
        End If

        ' Trimmed to what was actually read, which can be fewer characters than reported
        ' available.
        str = buf.Substring(0, CInt(bytesRead))
        Return True

    End Function


    ' Ожидаем заданное время в мс
    Private Sub Wait(ByVal value As Integer)
        Dim sw As Stopwatch = Stopwatch.StartNew

        Do
            ' DoEvents can run UI event handlers on this thread in the middle of a command
            ' exchange.
            Dim ap As New Microsoft.VisualBasic.ApplicationServices.WindowsFormsApplicationBase
            ap.DoEvents()
            Thread.Sleep(0)
        Loop While sw.ElapsedMilliseconds < value

    End Sub

#End Region

#Region "Constructor"

    ''' <summary>
    ''' The shared setup below runs once per process, on the first instance only, and blocks that
    ''' constructor for a little over one second. Later instances skip it.
    ''' </summary>
    Public Sub New()

        dev = New FTD2XX_NET.FTDI

        ' Определяем резолюцию секундомера 
        ' SyncLock getting stopwatch frequence
        SyncLock initializeLock
            If isInitialized = False Then
                If Stopwatch.IsHighResolution = True Then
                    slpTime = DEFAULT_SLEEP_TIME
                Else
                    slpTime = 0
                End If
                ' Устанавливаем минимальную резолюцию таймера для winmm.dll в 1 мс
                timeBeginPeriod(1)

                ' Стабилизируем ход ОС 
                Dim sw As Stopwatch = Stopwatch.StartNew
                ' Pumps messages for about one second before measuring, so the timing loop below
                ' is not skewed by whatever the process was doing at start-up.
                Do
                    Dim ap As New Microsoft.VisualBasic.ApplicationServices.WindowsFormsApplicationBase
                    ap.DoEvents()
                Loop While sw.ElapsedMilliseconds <= 1000

                ' Проверяем резолюцию таймера 
                Dim diff As Long = 0
                ' Times 100 calls of Thread.Sleep(1). A total above 200 ms means an average above
                ' 2 ms per call, and slpTime is then forced to 0.
                For i As Integer = 0 To 99
                    sw.Reset()
                    sw.Start()
                    Thread.Sleep(1)
                    sw.Stop()
                    diff += sw.ElapsedMilliseconds
                Next
                ' Проверяем значение счетчика 
                If diff > 200 Then
                    ' Устанавливаем безусловный сон в 0 мс 
                    slpTime = 0
                End If

                isInitialized = True

            End If
        End SyncLock

    End Sub

#End Region

#Region "Methods"

    ' Ищем и открываем устройство 
    Public Function Search(ByVal name As String) As Boolean
        Dim status As FTD2XX_NET.FTDI.FT_STATUS
        Dim e As Exception

        ' An open device is kept as is, even if name differs from the description it was opened
        ' with.
        If isFound = True Then Return True

        Try
            status = dev.OpenByDescription(name)

            If status = FTD2XX_NET.FTDI.FT_STATUS.FT_OK Then
                ' Устройство успешно открыто 
                isFound = True
            Else
                ' Устройство не найдено 
                isFound = False
            End If

        Catch e
            ' Устройство не найдено 
            isFound = False

        End Try

        Return isFound

    End Function


    ' Закрываем устройство 
    Public Function Close() As Boolean
        Dim status As FTD2XX_NET.FTDI.FT_STATUS

        ' Проверяем найдено ли устройство
        If isFound = True Then

            ' Открытое устройство 
            status = dev.Close

            If status = FTD2XX_NET.FTDI.FT_STATUS.FT_OK Then

                ' Устройство успешно закрыто
                isFound = False
                Return True
            Else

                ' Устройство не закрывается
                isFound = False

                ' Обрабатываем ошибку 
                ErrorHandler(status)

                Return False
            End If

        Else
            ' Устройство закрыто
            Return True
        End If

    End Function


    ' Устанавливаем настройки последовательного порта 
    Public Function SetUartParameters(ByVal baudrate As UInteger, ByVal bits As BITS, ByVal stopbits As STOP_BITS, ByVal parity As PARITY, ByVal flowControl As FLOW_CONTROL) As Boolean
        Dim status As FTD2XX_NET.FTDI.FT_STATUS

        ' Устанавливаем скорость передачи данных
        status = dev.SetBaudRate(baudrate)

        If status <> FTD2XX_NET.FTDI.FT_STATUS.FT_OK Then
            ' Обрабатываем ошибку 
            ErrorHandler(status)

            Return False
        End If

        ' Устанавливаем остальные параметры 
        status = dev.SetDataCharacteristics(bits, stopbits, parity)

        If status <> FTD2XX_NET.FTDI.FT_STATUS.FT_OK Then
            ' Обрабатываем ошибку 
            ErrorHandler(status)

            Return False
        End If

        ' The two zeros are the XON/XOFF characters, which matter only for XON/XOFF flow control,
        ' not for the modes in FLOW_CONTROL.
        status = dev.SetFlowControl(flowControl, 0, 0)
        If status = FTD2XX_NET.FTDI.FT_STATUS.FT_OK Then
            Return True
        Else
            ' Обрабатываем ошибку 
            ErrorHandler(status)
            Return False
        End If

    End Function


    ''' <summary>
    ''' The timeouts are in ms. They bound how long the driver's blocking Read and Write calls wait,
    ''' including the one in ReadData.
    ''' </summary>
    Public Function SetTimeouts(ByVal readTimeout As UInt32, ByVal writeTimeout As UInt32) As Boolean
        Dim status As FTD2XX_NET.FTDI.FT_STATUS

        status = dev.SetTimeouts(readTimeout, writeTimeout)

        If status = FTD2XX_NET.FTDI.FT_STATUS.FT_OK Then
            Return True
        Else
            ' Обрабатываем ошибку 
            ErrorHandler(status)

            Return False
        End If

    End Function


    ' Устанавливаем время обновления 
    Public Function SetInterval(ByVal time As Byte) As Boolean
        Dim status As FTD2XX_NET.FTDI.FT_STATUS

        status = dev.SetLatency(time)

        If status = FTD2XX_NET.FTDI.FT_STATUS.FT_OK Then
            Return True
        Else
            ' Обрабатываем ошибку 
            ErrorHandler(status)

            Return False
        End If

    End Function


    ' Устанавливаем размер входного буфера 
    Public Function SetInTransferSize(ByVal inSize As UInt32) As Boolean
        Dim status As FTD2XX_NET.FTDI.FT_STATUS

        status = dev.InTransferSize(inSize)

        If status = FTD2XX_NET.FTDI.FT_STATUS.FT_OK Then
            Return True
        Else
            ' Обрабатываем ошибку 
            ErrorHandler(status)

            Return False
        End If

    End Function

#End Region

#Region "Commands"

    ' Отправляем команду 
    Public Function SendCommand(ByVal command As String) As Boolean
        Dim bytesWritten As UInteger ' Количество написанных байт
        ' Monitor locks are re-entrant. WaitCommandReply already holds commandLock when it calls
        ' here, so this nested call does not block.
        SyncLock commandLock

            ' Ожидание между передачами 
            If txWait > 0 Then Wait(txWait)

            ' Добавляем к команде терминальные символы 
            ' Отправление команды
            command += txTermChar
            Dim status As FTD2XX_NET.FTDI.FT_STATUS = dev.Write(command, command.Length, bytesWritten)

            ' Success needs a full write: the driver status must be OK and the written count must
            ' equal the command length including the terminator.
            If status = FTD2XX_NET.FTDI.FT_STATUS.FT_OK AndAlso bytesWritten = command.Length Then

                ' Отправляем команду успешно 
                Return True
            Else
                ' Обрабатываем ошибку передачи
                ErrorHandler(status)

                Return False

            End If
        End SyncLock

    End Function


    ' Ожидаем ответ на команду 
    Public Function WaitCommandReply(ByVal command As String, ByRef reply As String) As Boolean
        Dim rxByteCnt As UInteger                       ' Количество байт в приемном буфере
        Dim sw As Stopwatch                             ' Секундомер
        Dim res As String                               ' Промежуточный результат
        Dim replyChunk As String                        ' Пришедший байт
        Dim termIndex As Integer                        ' обрабатываемое число

        ' DoEvents in the wait below can run a handler on this thread while the reply is awaited.
        ' An exchange it starts fails, rather than purge the buffer and take this reply.
        If Monitor.IsEntered(commandLock) Then Return False

        SyncLock commandLock

            ' Очищаем буфер
            If Not ClearBuffer() Then
                ' On any failure or timeout, reply is left as the caller passed it.
                Return False
            End If


            ' Отправляем команду 
            If Not SendCommand(command) Then
                Return False
            End If

            sw = Stopwatch.StartNew
            res = ""

            ' Ожидаем ответ 
            Do

                ' Проверяем наличие данных в буфере
                If Not GetRxByteCount(rxByteCnt) Then
                    Return False
                End If

                If rxByteCnt > 0 Then

                    ' Читаем строку 
                    replyChunk = ""
                    If Not ReadString(replyChunk) Then
                        Return False
                    End If

                    res += replyChunk
                    termIndex = res.IndexOf(rxTermChar)
                    If termIndex >= 0 Then

                        ' Получаем ответ
                        reply = res.Substring(0, termIndex)
                        Return True
                    End If

                End If

                ' Проверяем истекло ли время ожидания 
                If sw.ElapsedMilliseconds > repTimeout Then
                    Return False
                End If

                ' Время ожидания не истекло и данных не получено - обрабатываем события.
                Dim ap As New Microsoft.VisualBasic.ApplicationServices.WindowsFormsApplicationBase
                ap.DoEvents()

            Loop

        End SyncLock
    End Function


    ' Ожидаем ответ на команду с истечением времени ожидания
    Public Function WaitCommandReply(ByVal command As String, ByRef reply As String, ByVal timeout As Integer) As Boolean
        Dim rxByteCnt As UInteger
        Dim sw As Stopwatch
        Dim res As String
        Dim replyChunk As String                        ' Пришедший байт
        Dim termIndex As Integer                        ' обрабатываемое число

        If Monitor.IsEntered(commandLock) Then Return False

        SyncLock commandLock

            ' Очищаем буфер
            If Not ClearBuffer() Then
                Return False
            End If

            ' Отправляем команду 
            If Not SendCommand(command) Then
                Return False
            End If

            sw = Stopwatch.StartNew
            res = ""

            ' Ожидаем ответ 
            Do

                ' Проверяем наличие данных в буфере
                If Not GetRxByteCount(rxByteCnt) Then
                    Return False
                End If

                If rxByteCnt > 0 Then

                    ' Читаем строку 
                    replyChunk = ""
                    If Not ReadString(replyChunk) Then
                        Return False
                    End If

                    res += replyChunk
                    termIndex = res.IndexOf(rxTermChar)
                    If termIndex >= 0 Then

                        ' Получаем ответ
                        reply = res.Substring(0, termIndex)
                        Return True
                    End If

                End If

                ' Проверяем истекло ли время ожидания 
                If sw.ElapsedMilliseconds > timeout Then
                    Return False
                End If

                ' Время ожидания не истекло и данных не получено - обрабатываем события.
                Dim ap As New Microsoft.VisualBasic.ApplicationServices.WindowsFormsApplicationBase
                ap.DoEvents()

            Loop
        End SyncLock
    End Function


    ''' <summary>
    ''' Like WaitCommandReply, the whole exchange runs inside commandLock.
    ''' </summary>
    Public Function WaitData(ByVal command As String, ByRef buffer As Byte(), ByVal dataLength As Integer) As Boolean
        Dim rxByteCnt As UInteger
        Dim sw As Stopwatch

        If Monitor.IsEntered(commandLock) Then Return False

        SyncLock commandLock

            ' Очищаем буфер
            If Not ClearBuffer() Then
                Return False
            End If

            ' Отправляем команду 
            If Not SendCommand(command) Then
                Return False
            End If

            sw = Stopwatch.StartNew

            ' Ожидаем ответ 
            Do

                ' Проверяем наличие данных в буфере
                If Not GetRxByteCount(rxByteCnt) Then
                    Return False
                End If

                ' A poll must see exactly dataLength bytes. If more bytes have piled up by the time of
                ' the poll, the call fails instead of reading a prefix. buffer must hold at least
                ' dataLength bytes.
                If rxByteCnt = dataLength Then
                    ' Целевое количество байт - читаем буфер
                    If ReadData(buffer, dataLength) Then
                        ' Прочитали данные из порта.
                        Return True
                    Else
                        Return False
                    End If
                ElseIf rxByteCnt > dataLength Then

                    ' Читаем слишком много данных - это некорректное поведение.
                    Return False
                End If

                ' Проверяем истекло ли время ожидания 
                If sw.ElapsedMilliseconds > repTimeout Then
                    Return False
                End If

                ' Время ожидания не истекло и данных не получено - обрабатываем события.
                Dim ap As New Microsoft.VisualBasic.ApplicationServices.WindowsFormsApplicationBase
                ap.DoEvents()

            Loop
        End SyncLock

    End Function


    ''' <summary>
    ''' Same as the overload above, but with an explicit timeout in ms in place of ReplyTimeout.
    ''' </summary>
    Public Function WaitData(ByVal command As String, ByRef buffer As Byte(), ByVal dataLength As Integer, ByVal timeout As Integer) As Boolean
        Dim rxByteCnt As UInteger
        Dim sw As Stopwatch

        If Monitor.IsEntered(commandLock) Then Return False

        SyncLock commandLock

            ' Очищаем буфер
            If Not ClearBuffer() Then
                Return False
            End If

            ' Отправляем команду 
            If Not SendCommand(command) Then
                Return False
            End If

            sw = Stopwatch.StartNew

            ' Ожидаем ответ 
            Do

                ' Проверяем наличие данных в буфере
                If Not GetRxByteCount(rxByteCnt) Then
                    Return False
                End If

                If rxByteCnt = dataLength Then
                    ' Целевое количество байт - читаем буфер
                    If ReadData(buffer, dataLength) Then
                        ' Прочитали данные из порта.
                        Return True
                    Else
                        Return False
                    End If
                ElseIf rxByteCnt > dataLength Then

                    ' Читаем слишком много данных - это некорректное поведение.
                    Return False
                End If

                ' Проверяем истекло ли время ожидания 
                If sw.ElapsedMilliseconds > timeout Then
                    Return False
                End If

                ' Время ожидания не истекло и данных не получено - обрабатываем события.
                Dim ap As New Microsoft.VisualBasic.ApplicationServices.WindowsFormsApplicationBase
                ap.DoEvents()

            Loop
        End SyncLock

    End Function


    ' Получаем количество байт в приемном буфере
    Public Function GetRxByteCount(ByRef byteCount As UInteger) As Boolean
        Dim status As FTD2XX_NET.FTDI.FT_STATUS

        status = dev.GetRxBytesAvailable(byteCount)

        If status = FTD2XX_NET.FTDI.FT_STATUS.FT_OK Then

            ' Получаем количество байт в приемном буфере
            Return True
        Else
            ' Обрабатываем ошибку чтения количества байт в буфере
            ErrorHandler(status)

            Return False
        End If
    End Function

    ' Читаем данные из буфера
    Public Function ReadData(ByRef buffer As Byte(), ByVal dataLength As Integer) As Boolean
        Dim status As FTD2XX_NET.FTDI.FT_STATUS
        Dim bytesRead As UInteger

        status = dev.Read(buffer, dataLength, bytesRead)

        ' A short read counts as failure, even though the bytes that were read have already been
        ' taken from the driver buffer.
        If status = FTD2XX_NET.FTDI.FT_STATUS.FT_OK AndAlso dataLength = bytesRead Then

            ' Чтение пакета произошло успешно
            Return True
        Else
            ' Обрабатываем ошибку
            ErrorHandler(status)
            Return False
        End If
    End Function

    ' Очищаем буфер 
    Public Function ClearBuffer() As Boolean
        Dim status As FTD2XX_NET.FTDI.FT_STATUS

        ' Проверяем надо ли очищать буфер
        If Not clearsBuf Then
            Return True
        End If

        ' Очищаем входной и выходной буфер
        status = dev.Purge(3)

        If status = FTD2XX_NET.FTDI.FT_STATUS.FT_OK Then
            Return True
        Else

            ' Обрабатываем ошибку очистки буфера
            ErrorHandler(status)

            Return False
        End If
    End Function

#End Region

#Region "Information requests"

    Public Function GetDeviceInfo(ByRef type As String, ByRef VID As UShort, ByRef PID As UShort, ByRef serial As String, ByRef description As String) As Boolean
        Dim status As FTD2XX_NET.FTDI.FT_STATUS

        Dim devtype As FTD2XX_NET.FTDI.FT_DEVICE
        Dim devID As UInteger

        status = dev.GetDeviceType(devtype)

        If status = FTD2XX_NET.FTDI.FT_STATUS.FT_OK Then
            type = devtype.ToString
        Else
            ErrorHandler(status)
            Return False
        End If

        status = dev.GetDeviceID(devID)

        If status = FTD2XX_NET.FTDI.FT_STATUS.FT_OK Then

            ' The high 16 bits are the VID and the low 16 bits are the PID. For example, devID
            ' &H12345678 gives VID &H1234 and PID &H5678.
            VID = CUShort((devID And &HFFFF0000UI) >> 16)
            PID = CUShort(devID And &HFFFFUI)
        Else
            ErrorHandler(status)
            Return False
        End If

        status = dev.GetSerialNumber(serial)
        If status <> FTD2XX_NET.FTDI.FT_STATUS.FT_OK Then
            ErrorHandler(status)
            Return False
        End If

        status = dev.GetDescription(description)
        If status <> FTD2XX_NET.FTDI.FT_STATUS.FT_OK Then
            ErrorHandler(status)
            Return False
        End If

        Return True

    End Function

    Public Function GetDriverVersion(ByRef version As String) As Boolean
        Dim status As FTD2XX_NET.FTDI.FT_STATUS
        Dim ver As UInteger

        status = dev.GetDriverVersion(ver)

        If status = FTD2XX_NET.FTDI.FT_STATUS.FT_OK Then
            ' The result is high word . second byte . low byte. For example, ver &H00020C0F gives
            ' "2.12.15".
            version = CStr((ver And &HFFFF0000) >> 16) & "." & _
                      CStr((ver And &HFF00&) >> 8) & "." & _
                      CStr(ver And &HFF)
            Return True
        Else
            ErrorHandler(status)
            Return False
        End If

    End Function
    Public Function GetLibraryVersion(ByRef version As String) As Boolean
        Dim status As FTD2XX_NET.FTDI.FT_STATUS
        Dim ver As UInteger

        status = dev.GetLibraryVersion(ver)

        If status = FTD2XX_NET.FTDI.FT_STATUS.FT_OK Then
            version = CStr((ver And &HFFFF0000) >> 16) & "." & _
                      CStr((ver And &HFF00&) >> 8) & "." & _
                      CStr(ver And &HFF)
            Return True
        Else
            ErrorHandler(status)
            Return False
        End If
    End Function

#End Region

#Region "Methods depends on winmm.dll"

#Region "Definitions"

    ''' <summary>
    ''' Shared across all instances. It is set only inside initializeLock, so the timer setup in the
    ''' constructor runs at most once.
    ''' </summary>
    Private Shared isInitialized As Boolean = False
#End Region

#Region "Constructor"

    Private Shared initializeLock As New Object

#End Region

#End Region

    ''' <summary>
    ''' обработчик ошибок
    ''' </summary>
    ''' <param name="err">код ошибки FTD2XX_NET.FTDI.FT_STATUS</param>
    Private Sub ErrorHandler(ByVal err As FTD2XX_NET.FTDI.FT_STATUS)
    End Sub

End Class
