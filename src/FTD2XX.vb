''' <summary>
''' FTDI's D2XX driver, through which the FT232R on the board is opened and its pins are written in
''' bit-bang mode, and the state of the last call.
''' </summary>
Module FTD2XX
    Public Declare Function FT_ListDevices Lib "ftd2xx.dll" (ByRef arg1 As Integer, ByVal arg2 As String, ByVal dwFlags As Integer) As Integer
    Public Declare Function FT_Open Lib "ftd2xx.dll" (ByVal intDeviceNumber As Integer, ByRef lngHandle As Long) As Integer
    Public Declare Function FT_OpenEx Lib "ftd2xx.dll" (ByVal arg1 As String, ByVal dwFlags As Integer, ByRef lngHandle As Long) As Integer
    Public Declare Function FT_SetBitMode Lib "ftd2xx.dll" (ByVal lngHandle As Long, ByVal intMask As Byte, ByVal intMode As Byte) As Integer
    Public Declare Function FT_SetBaudRate Lib "ftd2xx.dll" (ByVal lngHandle As Long, ByVal lngBaudRate As Integer) As Integer
    Public Declare Function FT_Write Lib "ftd2xx.dll" (ByVal lngHandle As Long, ByVal lpBuffer As Byte(), ByVal lngBufferSize As Integer, ByRef lngBytesWritten As Integer) As Integer
    Public Declare Function FT_Close Lib "ftd2xx.dll" (ByVal lngHandle As Long) As Integer

    Public Const FT_LIST_NUMBER_ONLY As Integer = &H80000000
    Public Const FT_OPEN_BY_SERIAL_NUMBER As Integer = 1

    Public ftstatus As Integer
    Public numDevs As Integer
    Public lngHandle As Long
    Public lngBytesWritten As Integer
    ' The serial number of the board's FT232R.
    Public My_serial As String = "DDS34001"

    ' Opens the board by its serial number into lngHandle and returns the status, 0 being FT_OK.
    Public Function Open_USB_Device_By_Serial_Number(ByVal serial As String) As Integer
        Return FT_OpenEx(serial, FT_OPEN_BY_SERIAL_NUMBER, lngHandle)
    End Function
End Module
