Namespace PICProg4U
''' <summary>
''' FTDI D2XX wrapper used by the LVP and HVP bit-bang programmers, and the Rs232 class used by
''' the serial programmers (W509, JDM, RCD). Every wrapper returns the D2XX status, 0 = FT_OK.
''' </summary>
Public Module SerialPort

    ''' <summary>
    ''' D2XX flag values: the two list flags are combined with Or with an open-by flag so that an
    ''' index lookup returns either the serial number or the description, and the purge masks pick
    ''' the receive or transmit queue.
    ''' </summary>
    Private Const FT_LIST_NUMBER_ONLY As Integer = &H80000000
    Private Const FT_LIST_BY_INDEX As Integer = &H40000000
    Private Const FT_OPEN_BY_SERIAL_NUMBER As Integer = 1
    Private Const FT_OPEN_BY_DESCRIPTION As Integer = 2
    Private Const FT_PURGE_RX As Integer = 1
    Private Const FT_PURGE_TX As Integer = 2

    ' 1バイトが全ピンの1状態。一度に送受信する最大バイト数より大きくとる
    Public FT_Out_Buffer(262143) As Byte
    ''' <summary>
    ''' Read_Data_Bytes puts its bytes here from index 0, and callers read the results from this
    ''' array after that call returns.
    ''' </summary>
    Public FT_In_Buffer(262143) As Byte
    ''' <summary>
    ''' Module-wide state shared by every wrapper. FT_Handle is set by
    ''' Open_USB_Device_By_Serial_Number. FT_Current_Baud and FT_Latency must be assigned before the
    ''' Set_ functions that send them. Read_Data_Bytes overwrites FT_Status while it waits.
    ''' </summary>
    Public FT_Status As Integer
    Public FT_Handle As Integer
    Public FT_Latency As Byte
    Public FT_Current_Baud As Integer
    Public FT_Description As String
    Public FT_Serial_Number As String
    Public FT_Device_Count As Integer
    ''' <summary>
    ''' Last receive-queue byte count from Get_USB_Device_Queue_Status; Read_Data_Bytes polls it
    ''' until enough bytes have arrived.
    ''' </summary>
    Private FT_RxQueue As Integer

    ''' <summary>
    ''' FT_ListDevices is declared twice. This form takes a ByRef count for FT_LIST_NUMBER_ONLY. The
    ''' alias below passes the index as a pointer-sized value and a byte buffer that the DLL fills
    ''' with a zero-terminated string.
    ''' </summary>
    Private Declare Function FT_ListDevices Lib "FTD2XX.DLL" (ByRef NumDevices As Integer, ByVal Unused As String, ByVal Flags As Integer) As Integer
    Private Declare Function FT_ListDevicesByIndex Lib "FTD2XX.DLL" Alias "FT_ListDevices" (ByVal DeviceIndex As IntPtr, ByVal Buffer() As Byte, ByVal Flags As Integer) As Integer
    ''' <summary>
    ''' Both FT_OpenEx aliases have the same signature; the Flags argument tells the DLL whether the
    ''' string is a description or a serial number.
    ''' </summary>
    Public Declare Function FT_OpenByDescription Lib "FTD2XX.DLL" Alias "FT_OpenEx" (ByVal Description As String, ByVal Flags As Integer, ByRef ftHandle As Integer) As Integer
    Public Declare Function FT_OpenBySerialNumber Lib "FTD2XX.DLL" Alias "FT_OpenEx" (ByVal SerialNumber As String, ByVal Flags As Integer, ByRef ftHandle As Integer) As Integer
    Private Declare Function FT_Close Lib "FTD2XX.DLL" (ByVal ftHandle As Integer) As Integer
    Private Declare Function FT_SetBaudRate Lib "FTD2XX.DLL" (ByVal ftHandle As Integer, ByVal BaudRate As Integer) As Integer
    Public Declare Function FT_SetLatencyTimer Lib "FTD2XX.DLL" (ByVal ftHandle As Integer, ByVal ucTimer As Byte) As Integer
    Private Declare Function FT_SetBitMode Lib "FTD2XX.DLL" (ByVal ftHandle As Integer, ByVal Mask As Byte, ByVal Mode As Byte) As Integer
    Private Declare Function FT_Write Lib "FTD2XX.DLL" (ByVal ftHandle As Integer, ByVal Buffer() As Byte, ByVal BytesToWrite As Integer, ByRef BytesWritten As Integer) As Integer
    Private Declare Function FT_Read Lib "FTD2XX.DLL" (ByVal ftHandle As Integer, <Runtime.InteropServices.Out()> ByVal Buffer() As Byte, ByVal BytesToRead As Integer, ByRef BytesReturned As Integer) As Integer
    Private Declare Function FT_GetQueueStatus Lib "FTD2XX.DLL" (ByVal ftHandle As Integer, ByRef RxBytes As Integer) As Integer
    Private Declare Function FT_Purge Lib "FTD2XX.DLL" (ByVal ftHandle As Integer, ByVal Mask As Integer) As Integer
    Public Declare Function FT_ResetDevice Lib "FTD2XX.DLL" (ByVal ftHandle As Integer) As Integer

    ''' <summary>Sets FT_Device_Count.</summary>
    Public Function GetFTDeviceCount() As Integer
        ' The count arrives in FT_Device_Count through the ByRef argument, and only the D2XX
        ' status is returned.
        Return FT_ListDevices(FT_Device_Count, "", FT_LIST_NUMBER_ONLY)
    End Function

    ''' <summary>Sets FT_Description from the device list, without opening the device.</summary>
    Public Function GetFTDeviceDescription(ByVal DeviceIndex As Integer) As Integer
        ' 64 bytes hold the returned text and its terminating zero, which BufferText cuts at.
        Dim Buffer(63) As Byte
        ' FT_Description is assigned whatever the returned status is, so check the status before
        ' trusting the text.
        GetFTDeviceDescription = FT_ListDevicesByIndex(New IntPtr(DeviceIndex), Buffer, FT_LIST_BY_INDEX Or FT_OPEN_BY_DESCRIPTION)
        FT_Description = BufferText(Buffer)
    End Function

    ''' <summary>Sets FT_Serial_Number from the device list, without opening the device.</summary>
    Public Function GetFTDeviceSerialNumber(ByVal DeviceIndex As Integer) As Integer
        Dim Buffer(63) As Byte
        GetFTDeviceSerialNumber = FT_ListDevicesByIndex(New IntPtr(DeviceIndex), Buffer, FT_LIST_BY_INDEX Or FT_OPEN_BY_SERIAL_NUMBER)
        FT_Serial_Number = BufferText(Buffer)
    End Function

    ''' <summary>
    ''' Turns the zero-terminated ASCII reply into a string. The length is the index of the first
    ''' zero byte, or the whole buffer when there is none; for example, the bytes "F", "T", 0, …
    ''' give "FT".
    ''' </summary>
    Private Function BufferText(ByVal Buffer() As Byte) As String
        Dim Length As Integer = Array.IndexOf(Buffer, CByte(0))
        If Length < 0 Then Length = Buffer.Length
        Return System.Text.Encoding.ASCII.GetString(Buffer, 0, Length)
    End Function

    ''' <summary>Leaves the handle in FT_Handle.</summary>
    Public Function Open_USB_Device_By_Serial_Number(ByVal Serial_Number As String) As Integer
        ' Must succeed before any other wrapper is used, because each one passes FT_Handle;
        ' Close_USB_Device ends the session.
        Return FT_OpenBySerialNumber(Serial_Number, FT_OPEN_BY_SERIAL_NUMBER, FT_Handle)
    End Function

    Public Function Set_USB_Device_Baud_Rate() As Integer
        ' Sends FT_Current_Baud, so that field has to be set first.
        Return FT_SetBaudRate(FT_Handle, FT_Current_Baud)
    End Function

    Public Function Set_USB_Device_Latency_Timer() As Integer
        ' Sends FT_Latency, so that field has to be set first.
        Return FT_SetLatencyTimer(FT_Handle, FT_Latency)
    End Function

    ''' <summary>
    ''' Mask and Mode go straight to FT_SetBitMode, which decides how the bytes written later drive
    ''' the pins.
    ''' </summary>
    Public Function Set_USB_Device_Bit_Mode(ByVal Mask As Byte, ByVal Mode As Byte) As Integer
        Return FT_SetBitMode(FT_Handle, Mask, Mode)
    End Function

    ''' <summary>Puts the pin state Data on the port Count times.</summary>
    Public Function Write_Data_Bits(ByVal Data As Byte, ByVal Count As Integer) As Integer
        ' Builds Count copies of Data, so the pin state is held for Count byte times; for example,
        ' Data 05h and Count 3 send 05 05 05. A Count of 0 gives an empty array and a zero-length
        ' write.
        Dim Buffer(Count - 1) As Byte
        Dim Written As Integer
        For i As Integer = 0 To Count - 1
            Buffer(i) = Data
        Next
        ' The count of bytes actually written is dropped; only the status comes back.
        Return FT_Write(FT_Handle, Buffer, Count, Written)
    End Function

    ''' <summary>Sends FT_Out_Buffer(0) to FT_Out_Buffer(Write_Count - 1) in one write.</summary>
    Public Function Write_Data_Bytes(ByVal Write_Count As Integer) As Integer
        Dim Written As Integer
        ' Callers fill FT_Out_Buffer from index 0 first, and Write_Count must stay within its
        ' 262144 bytes.
        Return FT_Write(FT_Handle, FT_Out_Buffer, Write_Count, Written)
    End Function

    ''' <summary>
    ''' Reads Read_Count bytes into FT_In_Buffer(0…). Waits up to 3 seconds for them to arrive,
    ''' then reads what is there.
    ''' </summary>
    Public Function Read_Data_Bytes(ByVal Read_Count As Integer) As Integer
        ' Spins without sleeping until the queue holds Read_Count bytes, a queue query returns a
        ' status other than 0, or 3000 ms pass. FT_Read is then called whichever condition ended
        ' the loop.
        Dim Watch As Stopwatch = Stopwatch.StartNew()
        Dim Returned As Integer
        Do
            ' Each poll refreshes FT_RxQueue, which the loop condition tests.
            FT_Status = Get_USB_Device_Queue_Status()
        Loop While FT_Status = 0 AndAlso FT_RxQueue < Read_Count AndAlso Watch.ElapsedMilliseconds < 3000
        ' The status of FT_Read is returned, not that of the last queue poll, and the count of
        ' bytes returned is dropped.
        Return FT_Read(FT_Handle, FT_In_Buffer, Read_Count, Returned)
    End Function

    Public Function Get_USB_Device_Queue_Status() As Integer
        ' Stores the receive-queue byte count in FT_RxQueue instead of returning it.
        Return FT_GetQueueStatus(FT_Handle, FT_RxQueue)
    End Function

    Public Function Purge_USB_Device_In() As Integer
        Return FT_Purge(FT_Handle, FT_PURGE_RX)
    End Function

    Public Function Purge_USB_Device_Out() As Integer
        Return FT_Purge(FT_Handle, FT_PURGE_TX)
    End Function

    Public Function Close_USB_Device() As Integer
        ' FT_Handle keeps its old value after closing; opening again replaces it.
        Return FT_Close(FT_Handle)
    End Function

    ''' <summary>
    ''' Serial port of the W509, JDM and RCD programmers. TXD (as break state) drives Vpp, DTR
    ''' Data, RTS Clock; CTS reads Data back. Read throws when Timeout passes first.
    ''' </summary>
    Public Class Rs232
        ''' <summary>
        ''' Each enum has one member. Open ignores WorkingMode, Parity and StopBit and always sets
        ''' no parity, one stop bit and 8 data bits.
        ''' </summary>
        Public Enum Mode
            Overlapped
        End Enum
        Public Enum DataParity
            Parity_None
        End Enum
        Public Enum DataStopBit
            StopBit_1
        End Enum

        ''' <summary>
        ''' WithEvents lets Com_PinChanged follow the PinChanged events that drive Ri.
        ''' </summary>
        Private WithEvents Com As New IO.Ports.SerialPort
        Private RingState As Boolean
        ''' <summary>
        ''' Starts as an empty array, so InputStream is never Nothing before the first Read.
        ''' </summary>
        Private Received() As Byte = {}

        Public Property WorkingMode As Mode
        ''' <summary>COM port number: 12 opens "COM12".</summary>
        Public Property Port As Integer
        Public Property BaudRate As Integer
        Public Property Parity As DataParity
        Public Property StopBit As DataStopBit
        ''' <summary>
        ''' One size is used for both the read buffer and the write buffer.
        ''' </summary>
        Public Property BufferSize As Integer
        ''' <summary>Milliseconds.</summary>
        Public Property Timeout As Integer

        ''' <summary>
        ''' All properties must be set before Open, because they are copied to the port only here.
        ''' </summary>
        Public Sub Open()
            Com.PortName = "COM" & Port
            Com.BaudRate = BaudRate
            Com.Parity = IO.Ports.Parity.None
            Com.StopBits = IO.Ports.StopBits.One
            Com.DataBits = 8
            Com.ReadBufferSize = BufferSize
            Com.WriteBufferSize = BufferSize
            ' A read or write that waits longer than Timeout milliseconds makes SerialPort throw a
            ' TimeoutException.
            Com.ReadTimeout = Timeout
            Com.WriteTimeout = Timeout
            Com.Open()
        End Sub

        Public Sub Close()
            Com.Close()
        End Sub

        Public ReadOnly Property IsOpen As Boolean
            Get
                Return Com.IsOpen
            End Get
        End Property

        Public Sub Write(ByVal Buffer As Byte())
            Com.Write(Buffer, 0, Buffer.Length)
        End Sub

        ''' <summary>Reads exactly Bytes2Read bytes into InputStream.</summary>
        Public Function Read(ByVal Bytes2Read As Integer) As Integer
            ' With Bytes2Read of 0 the loop does not run, Received becomes an empty array, and 0
            ' is returned.
            Dim Buffer(Bytes2Read - 1) As Byte
            Dim Count As Integer = 0
            Do While Count < Bytes2Read
                ' SerialPort.Read may return fewer bytes than asked, so the offset advances by
                ' each result. For example, asking for 4 and getting 3 leads to a second call for
                ' 1 byte at offset 3. A timeout throws here and leaves Received unchanged.
                Count += Com.Read(Buffer, Count, Bytes2Read - Count)
            Loop
            ' InputStream changes only once all the bytes have arrived.
            Received = Buffer
            Return Count
        End Function

        Public ReadOnly Property InputStream As Byte()
            Get
                Return Received
            End Get
        End Property

        Public WriteOnly Property Txd As Boolean
            Set(ByVal value As Boolean)
                ' While true, the port holds TXD in the break state, which is the Vpp line.
                Com.BreakState = value
            End Set
        End Property

        Public WriteOnly Property Dtr As Boolean
            Set(ByVal value As Boolean)
                Com.DtrEnable = value
            End Set
        End Property

        Public WriteOnly Property Rts As Boolean
            Set(ByVal value As Boolean)
                Com.RtsEnable = value
            End Set
        End Property

        Public ReadOnly Property Cts As Boolean
            Get
                Return Com.CtsHolding
            End Get
        End Property

        ''' <summary>The port reports only changes of RI, so its state is followed from them.</summary>
        Public ReadOnly Property Ri As Boolean
            Get
                Return RingState
            End Get
        End Property

        ''' <summary>
        ''' Each Ring change flips RingState, so Ri is correct only if RI was inactive when this
        ''' object was created.
        ''' </summary>
        Private Sub Com_PinChanged(ByVal sender As Object, ByVal e As IO.Ports.SerialPinChangedEventArgs) Handles Com.PinChanged
            If e.EventType = IO.Ports.SerialPinChange.Ring Then RingState = Not RingState
        End Sub
    End Class

End Module
End Namespace
