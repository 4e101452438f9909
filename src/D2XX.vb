' The FTDI D2XX driver's calls that Form1 uses, and the state it keeps between them.
Module D2XX
    ''' <summary>
    ''' Set by every driver call, so it holds only the status of the most recent one.
    ''' </summary>
    Public FT_Status As Integer
    ''' <summary>
    ''' FT_OpenBySerialNumber fills this through its ByRef parameter, and FT_Close, FT_SetBitMode
    ''' and FT_Write_Bytes each take it.
    ''' </summary>
    Public FT_Handle As IntPtr
    Public FT_Serial_Number As String = ""
    ''' <summary>
    ''' Bounds (0) make a one-byte array, and passing its element ByRef to FT_Write_Bytes hands the
    ''' driver that single byte.
    ''' </summary>
    Public FT_Out_Buffer(0) As Byte

    ' Each call returns the driver's FT_STATUS; 0 is FT_OK.
    Public Declare Function FT_GetNumberOfDevices Lib "FTD2XX.DLL" Alias "FT_ListDevices" (ByRef numDevices As Integer, ByVal notUsed As String, ByVal dwFlags As Integer) As Integer
    ''' <summary>
    ''' Both this and the declaration above bind FT_ListDevices, and dwFlags decides how the driver
    ''' reads the first two arguments; a ByVal String goes out as a buffer the driver writes into.
    ''' </summary>
    Public Declare Function FT_GetDeviceString Lib "FTD2XX.DLL" Alias "FT_ListDevices" (ByVal deviceIndex As Integer, ByVal buffer As String, ByVal dwFlags As Integer) As Integer
    Public Declare Function FT_OpenBySerialNumber Lib "FTD2XX.DLL" Alias "FT_OpenEx" (ByVal SerialNumber As String, ByVal dwFlags As Integer, ByRef ftHandle As IntPtr) As Integer
    Public Declare Function FT_Close Lib "FTD2XX.DLL" (ByVal ftHandle As IntPtr) As Integer
    ''' <summary>
    ''' The log shows Form1 passing mask 255, which makes all eight pins outputs, and mode 1, which
    ''' is asynchronous bit-bang.
    ''' </summary>
    Public Declare Function FT_SetBitMode Lib "FTD2XX.DLL" (ByVal ftHandle As IntPtr, ByVal ucMask As Byte, ByVal ucMode As Byte) As Integer
    Public Declare Function FT_Write_Bytes Lib "FTD2XX.DLL" Alias "FT_Write" (ByVal ftHandle As IntPtr, ByRef lpBuffer As Byte, ByVal dwBytesToWrite As Integer, ByRef lpBytesWritten As Integer) As Integer

    ''' <summary>
    ''' Blocks the calling thread for the given number of milliseconds.
    ''' </summary>
    Public Sub Sleep(ByVal dwMilliseconds As Integer)
        System.Threading.Thread.Sleep(dwMilliseconds)
    End Sub
End Module
