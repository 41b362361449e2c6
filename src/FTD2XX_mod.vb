''' <summary>
''' Declarations of the FTDI D2XX driver (FTD2XX.DLL) that the unit link uses. Every call returns an
''' FT_STATUS, and FT_OK is the only success.
''' </summary>
Module FTD2XX_mod

    ''' <summary>
    ''' The members take their numbers in order from 0, so each name matches the status code the
    ''' driver returns only while the order stays as it is; adding or moving a member shifts every
    ''' later code.
    ''' </summary>
    Public Enum FT_STATUS As Integer
        FT_OK = 0
        FT_INVALID_HANDLE
        FT_DEVICE_NOT_FOUND
        FT_DEVICE_NOT_OPENED
        FT_IO_ERROR
        FT_INSUFFICIENT_RESOURCES
        FT_INVALID_PARAMETER
        FT_INVALID_BAUD_RATE
        FT_DEVICE_NOT_OPENED_FOR_ERASE
        FT_DEVICE_NOT_OPENED_FOR_WRITE
        FT_FAILED_TO_WRITE_DEVICE
        FT_EEPROM_READ_FAILED
        FT_EEPROM_WRITE_FAILED
        FT_EEPROM_ERASE_FAILED
        FT_EEPROM_NOT_PRESENT
        FT_EEPROM_NOT_PROGRAMMED
        FT_INVALID_ARGS
        FT_NOT_SUPPORTED
        FT_OTHER_ERROR
    End Enum

    ''' <summary>
    ''' The same zero as an Integer constant, so code can compare a returned status with FT_OK
    ''' without naming the enum.
    ''' </summary>
    Public Const FT_OK As Integer = FT_STATUS.FT_OK

    ''' <summary>
    ''' These three Byte enums give the values passed to FT_SetDataCharacteristics: 8 data bits, one
    ''' stop bit and even parity.
    ''' </summary>
    Public Enum FT_BITS As Byte
        FT_BITS_8 = 8
    End Enum

    Public Enum FT_STOP As Byte
        FT_STOP_BITS_1 = 0
    End Enum

    Public Enum FT_PARITY As Byte
        FT_PARITY_EVEN = 2
    End Enum

    ' FT_Purge masks.
    Public Const FT_PURGE_RX As UInt32 = 1
    ''' <summary>
    ''' The masks can be combined: FT_PURGE_RX Or FT_PURGE_TX is 3 and clears both queues in one
    ''' FT_Purge call.
    ''' </summary>
    Public Const FT_PURGE_TX As UInt32 = 2

    ''' <summary>
    ''' iDevice is the zero-based index in the driver's device list, and the handle written back is
    ''' passed by value to every later call.
    ''' </summary>
    Public Declare Function FT_Open Lib "FTD2XX.DLL" (ByVal iDevice As Integer, ByRef ftHandle As UInt32) As FT_STATUS
    Public Declare Function FT_SetBaudRate Lib "FTD2XX.DLL" (ByVal ftHandle As UInt32, ByVal BaudRate As UInt32) As FT_STATUS
    Public Declare Function FT_SetDataCharacteristics Lib "FTD2XX.DLL" (ByVal ftHandle As UInt32, ByVal WordLength As Byte, ByVal StopBits As Byte, ByVal Parity As Byte) As FT_STATUS
    Public Declare Function FT_SetRts Lib "FTD2XX.DLL" (ByVal ftHandle As UInt32) As FT_STATUS
    Public Declare Function FT_ClrRts Lib "FTD2XX.DLL" (ByVal ftHandle As UInt32) As FT_STATUS
    Public Declare Function FT_GetModemStatus Lib "FTD2XX.DLL" (ByVal ftHandle As UInt32, ByRef lpdwModemStatus As Int64) As FT_STATUS
    Public Declare Function FT_Write Lib "FTD2XX.DLL" (ByVal ftHandle As UInt32, ByVal lpBuffer As Byte(), ByVal dwBytesToWrite As UInt32, ByRef lpdwBytesWritten As UInt32) As FT_STATUS
    ''' <summary>
    ''' The array is marshalled as a pointer to its data, so dwBytesToRead must not exceed its
    ''' length; when the read timeout runs out the call can still return FT_OK with fewer bytes in
    ''' lpdwBytesReturned.
    ''' </summary>
    Public Declare Function FT_Read Lib "FTD2XX.DLL" (ByVal ftHandle As UInt32, ByVal lpBuffer As Byte(), ByVal dwBytesToRead As UInt32, ByRef lpdwBytesReturned As UInt32) As FT_STATUS
    ''' <summary>
    ''' Both timeouts are in milliseconds and bound how long FT_Read and FT_Write wait.
    ''' </summary>
    Public Declare Function FT_SetTimeouts Lib "FTD2XX.DLL" (ByVal ftHandle As UInt32, ByVal ReadTimeout As UInt32, ByVal WriteTimeout As UInt32) As FT_STATUS
    ''' <summary>
    ''' lpdwAmountInRxQueue gives the bytes already waiting, so a caller can read that many without
    ''' blocking.
    ''' </summary>
    Public Declare Function FT_GetStatus Lib "FTD2XX.DLL" (ByVal ftHandle As UInt32, ByRef lpdwAmountInRxQueue As UInt32, ByRef lpdwAmountInTxQueue As UInt32, ByRef lpdwEventStatus As UInt32) As FT_STATUS
    Public Declare Function FT_Purge Lib "FTD2XX.DLL" (ByVal ftHandle As UInt32, ByVal dwMask As UInt32) As FT_STATUS

End Module
