' Talks to the device through the FT_ driver calls using a one-byte command handshake.
' AVR_FT_Connect has to run first, because it is the only place ftHandle is filled; it opens
' device 0 and sets 9600 baud, 8 data bits, 1 stop bit, even parity and RTS. Each command under
' the heading below writes one command byte and waits up to 2 s for a single &H3D acknowledgement.
' Only then does it send its payload or read its reply into the shared rxData buffer. Those
' commands clear comErr on entry and set it to 1 on any failed call, short read or wrong
' acknowledgement, so callers check comErr after every call.
Option Strict Off
Option Explicit On

Module AVRcommand_mod

    Dim bW As UInt32
    ''' <summary>
    ''' Number of bytes FT_Read actually delivered; comparing it with the requested count is how a 2
    ''' s timeout is detected.
    ''' </summary>
    Dim rxSize As UInt32
    Dim txSize As UInt32
    ''' <summary>
    ''' Receive buffer of 257 bytes shared by every command, so each reply overwrites the previous
    ''' one.
    ''' </summary>
    Dim rxData(256) As Byte

    Public WaitDataCnt As UInt32

    Public ftHandle As UInt32
    ''' <summary>
    ''' 0 after a successful command, 1 after any failure.
    ''' </summary>
    Public comErr As Byte
    ''' <summary>
    ''' Set to 1 only when AVR_FT_Connect gets through every step; nothing in this module sets it
    ''' back to 0.
    ''' </summary>
    Public ftConnectStatus As Byte
    Public avrConnectStatus As Byte

    ''' <summary>
    ''' 16-bit number taken from the first two bytes of the identification reply.
    ''' </summary>
    Public AvrDeviceVer As UInt32
    Public AvrDeviceVerTxt As String
    Public AvrBootVer As String
    Public AvrSoftwareVer As String
    Public AvrDataVer As String


    Public Sub AVR_FT_Connect()

        comErr = 0
        Call FT_Open(0, ftHandle)

        If FT_SetBaudRate(ftHandle, 9600) <> FT_STATUS.FT_OK Then
            comErr = 1
            Exit Sub
        End If

        ' The framing (8 data bits, 1 stop bit, even parity) has to match the device's, or every
        ' acknowledgement check fails.
        If FT_SetDataCharacteristics(ftHandle, FT_BITS.FT_BITS_8, FT_STOP.FT_STOP_BITS_1, FT_PARITY.FT_PARITY_EVEN) <> FT_STATUS.FT_OK Then
            comErr = 1
            Exit Sub
        End If

        ' Leaves RTS asserted, the same state that AVR_SetRTS(0) produces.
        If FT_SetRts(ftHandle) <> FT_STATUS.FT_OK Then
            comErr = 1
            Exit Sub
        End If

        ftConnectStatus = 1

    End Sub

    ''' <summary>
    ''' The mapping is inverted: 1 clears RTS and 0 sets it, while any other value does nothing;
    ''' comErr is not cleared here, so an earlier error stays set.
    ''' </summary>
    Public Sub AVR_SetRTS(ByVal rts As Byte)

        If rts = 1 Then
            If FT_ClrRts(ftHandle) <> FT_STATUS.FT_OK Then
                comErr = 1
                Exit Sub
            End If
        End If
        If rts = 0 Then
            If FT_SetRts(ftHandle) <> FT_STATUS.FT_OK Then
                comErr = 1
                Exit Sub
            End If
        End If

    End Sub

    ''' <summary>
    ''' Returns 1 when bit 4 (value 16, CTS) of the modem status is set and 0 otherwise; for
    ''' example, status &amp;H30 masks to &amp;H10 and shifts to 1. A failed status read also
    ''' returns 0, so it cannot be told apart from CTS low.
    ''' </summary>
    Public Function AVR_GetCTS() As Int64

        Dim status As Int64

        If FT_GetModemStatus(ftHandle, status) <> FT_STATUS.FT_OK Then
            Return 0
        End If

        status = (status And 16) >> 4
        Return status

    End Function

    ' *********************************************************
    ' * DalveLinUniversal -> AVR Commands
    ' *********************************************************

    Public Sub AVR_TestCom()

        Dim txData(1) As Byte


        comErr = 0

        ' This command carries no payload; success means only that the acknowledgement arrived.
        txData(0) = &H51
        If FT_Write(ftHandle, txData, 1, bW) <> FT_STATUS.FT_OK Then
            comErr = 1
            Exit Sub
        End If

        ' With a 2000 ms read timeout, FT_Read returns with rxSize below the requested count if
        ' the device stays silent, and the next check turns that into comErr = 1.
        Call FT_SetTimeouts(ftHandle, 2000, 0)

        If FT_Read(ftHandle, rxData, 1, rxSize) <> FT_STATUS.FT_OK Then
            comErr = 1
            Exit Sub
        End If

        If rxSize <> 1 Then
            comErr = 1
            Exit Sub
        End If

        ' &H3D is the only accepted acknowledgement; any other byte counts as failure.
        If rxData(0) <> &H3D Then
            comErr = 1
            Exit Sub
        End If

    End Sub

    Public Sub AVR_ApplyNewSettings()

        Dim txData(1) As Byte


        comErr = 0

        ' Same handshake as AVR_TestCom with a different command byte, and nothing follows the
        ' acknowledgement.
        txData(0) = &H41
        If FT_Write(ftHandle, txData, 1, bW) <> FT_STATUS.FT_OK Then
            comErr = 1
            Exit Sub
        End If

        Call FT_SetTimeouts(ftHandle, 2000, 0)

        If FT_Read(ftHandle, rxData, 1, rxSize) <> FT_STATUS.FT_OK Then
            comErr = 1
            Exit Sub
        End If

        If rxSize <> 1 Then
            comErr = 1
            Exit Sub
        End If

        If rxData(0) <> &H3D Then
            comErr = 1
            Exit Sub
        End If

    End Sub

    Public Sub AVR_ReadDeviceIdent()

        Dim txData(1) As Byte


        comErr = 0
        ' These two are cleared first so they read empty after a failure, while AvrDeviceVer,
        ' AvrDeviceVerTxt and AvrBootVer keep their earlier values.
        AvrSoftwareVer = ""
        AvrDataVer = ""

        txData(0) = &H69
        If FT_Write(ftHandle, txData, 1, bW) <> FT_STATUS.FT_OK Then
            comErr = 1
            Exit Sub
        End If

        Call FT_SetTimeouts(ftHandle, 2000, 0)

        If FT_Read(ftHandle, rxData, 1, rxSize) <> FT_STATUS.FT_OK Then
            comErr = 1
            Exit Sub
        End If

        If rxSize <> 1 Then
            comErr = 1
            Exit Sub
        End If

        If rxData(0) <> &H3D Then
            comErr = 1
            Exit Sub
        End If

        Call FT_SetTimeouts(ftHandle, 2000, 0)

        ' All 9 identification bytes must arrive in one read within 2 s; fewer counts as failure.
        If FT_Read(ftHandle, rxData, 9, rxSize) <> FT_STATUS.FT_OK Then
            comErr = 1
            Exit Sub
        End If

        If rxSize <> 9 Then
            comErr = 1
            Exit Sub
        End If

        ' Bytes 0 and 1 are read low byte first on little-endian Windows: &H34, &H12 gives &H1234
        ' = 4660.
        AvrDeviceVer = BitConverter.ToUInt16(rxData, 0)
        AvrDeviceVerTxt = GetDeviceName(AvrDeviceVer)
        AvrBootVer = ConvertDecToDecStr(rxData(2))
        ' The result is the device number, a dot, byte 3, a dot, then bytes 4, 5 and 6 joined with
        ' no separator.
        AvrSoftwareVer = AvrDeviceVer & "." & ConvertDecToDecStr(rxData(3)) & "." & ConvertDecToDecStr(rxData(4)) & ConvertDecToDecStr(rxData(5)) & ConvertDecToDecStr(rxData(6))
        ' Bytes 7 and 8 are joined with no separator.
        AvrDataVer = ConvertDecToDecStr(rxData(7)) & ConvertDecToDecStr(rxData(8))


    End Sub

    Public Sub AVR_SetAddress(ByVal address As Integer)

        Dim txData(2) As Byte


        comErr = 0

        txData(0) = &H61
        If FT_Write(ftHandle, txData, 1, bW) <> FT_STATUS.FT_OK Then
            comErr = 1
            Exit Sub
        End If

        Call FT_SetTimeouts(ftHandle, 2000, 0)

        If FT_Read(ftHandle, rxData, 1, rxSize) <> FT_STATUS.FT_OK Then
            comErr = 1
            Exit Sub
        End If

        If rxSize <> 1 Then
            comErr = 1
            Exit Sub
        End If

        If rxData(0) <> &H3D Then
            comErr = 1
            Exit Sub
        End If

        ' The address goes out low byte first: &H1A2B is sent as &H2B then &H1A. Only 0 to 65535
        ' fits; a larger or negative value makes CByte(address >> 8) throw OverflowException
        ' instead of setting comErr.
        txData(0) = CByte(address And &HFF)
        txData(1) = CByte(address >> 8)

        ' No reply is read after the address bytes.
        If FT_Write(ftHandle, txData, 2, bW) <> FT_STATUS.FT_OK Then
            comErr = 1
            Exit Sub
        End If

    End Sub

    Public Function AVR_ReadEeprom() As Byte

        Dim txData(1) As Byte


        comErr = 0

        txData(0) = &H64
        If FT_Write(ftHandle, txData, 1, bW) <> FT_STATUS.FT_OK Then
            comErr = 1
            ' On every failure path this returns whatever rxData(0) already holds, such as the
            ' wrong acknowledgement byte or an older reply, so only comErr shows whether the value
            ' is valid.
            Return rxData(0)
        End If

        Call FT_SetTimeouts(ftHandle, 2000, 0)

        If FT_Read(ftHandle, rxData, 1, rxSize) <> FT_STATUS.FT_OK Then
            comErr = 1
            Return rxData(0)
        End If

        If rxSize <> 1 Then
            comErr = 1
            Return rxData(0)
        End If

        If rxData(0) <> &H3D Then
            comErr = 1
            Return rxData(0)
        End If

        Call FT_SetTimeouts(ftHandle, 2000, 0)

        ' The data byte is a second single-byte read that follows the acknowledgement.
        If FT_Read(ftHandle, rxData, 1, rxSize) <> FT_STATUS.FT_OK Then
            comErr = 1
            Return rxData(0)
        End If

        If rxSize <> 1 Then
            comErr = 1
            Return rxData(0)
        End If

        Return rxData(0)

    End Function

    Public Sub AVR_WriteEeprom(ByVal data As Byte)

        Dim txData(1) As Byte


        comErr = 0

        txData(0) = &H44
        If FT_Write(ftHandle, txData, 1, bW) <> FT_STATUS.FT_OK Then
            comErr = 1
            Exit Sub
        End If

        Call FT_SetTimeouts(ftHandle, 2000, 0)

        If FT_Read(ftHandle, rxData, 1, rxSize) <> FT_STATUS.FT_OK Then
            comErr = 1
            Exit Sub
        End If

        If rxSize <> 1 Then
            comErr = 1
            Exit Sub
        End If

        If rxData(0) <> &H3D Then
            comErr = 1
            Exit Sub
        End If

        ' The payload byte is written without reading any reply, so completion on the device side
        ' is not confirmed here.
        txData(0) = data
        If FT_Write(ftHandle, txData, 1, bW) <> FT_STATUS.FT_OK Then
            comErr = 1
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Returns "" on any failure; otherwise the single reply byte after the acknowledgement is
    ''' passed through ConvertDecToStr.
    ''' </summary>
    Public Function Avr_ReadData() As String

        Dim txData(1) As Byte


        comErr = 0

        txData(0) = &H6D
        If FT_Write(ftHandle, txData, 1, bW) <> FT_STATUS.FT_OK Then
            comErr = 1
            Return ""
        End If

        Call FT_SetTimeouts(ftHandle, 2000, 0)

        If FT_Read(ftHandle, rxData, 1, rxSize) <> FT_STATUS.FT_OK Then
            comErr = 1
            Return ""
        End If

        If rxSize <> 1 Then
            comErr = 1
            Return ""
        End If

        If rxData(0) <> &H3D Then
            comErr = 1
            Return ""
        End If

        Call FT_SetTimeouts(ftHandle, 2000, 0)

        If FT_Read(ftHandle, rxData, 1, rxSize) <> FT_STATUS.FT_OK Then
            comErr = 1
            Return ""
        End If

        If rxSize <> 1 Then
            comErr = 1
            Return ""
        End If

        Return ConvertDecToStr(rxData(0))

    End Function

    Public Sub AVR_WriteData(ByVal data As Byte)

        Dim txData(1) As Byte


        comErr = 0

        ' Same acknowledge-then-send pattern as AVR_WriteEeprom, with its own command byte.
        txData(0) = &H4D
        If FT_Write(ftHandle, txData, 1, bW) <> FT_STATUS.FT_OK Then
            comErr = 1
            Exit Sub
        End If

        Call FT_SetTimeouts(ftHandle, 2000, 0)

        If FT_Read(ftHandle, rxData, 1, rxSize) <> FT_STATUS.FT_OK Then
            comErr = 1
            Exit Sub
        End If

        If rxSize <> 1 Then
            comErr = 1
            Exit Sub
        End If

        If rxData(0) <> &H3D Then
            comErr = 1
            Exit Sub
        End If

        txData(0) = data
        If FT_Write(ftHandle, txData, 1, bW) <> FT_STATUS.FT_OK Then
            comErr = 1
            Exit Sub
        End If

    End Sub

    Public Sub AVR_SendCommand(ByVal data As Byte)

        Dim txData(1) As Byte


        comErr = 0

        ' Same pattern again, with the caller's byte sent as the payload once the acknowledgement
        ' arrives.
        txData(0) = &H43
        If FT_Write(ftHandle, txData, 1, bW) <> FT_STATUS.FT_OK Then
            comErr = 1
            Exit Sub
        End If

        Call FT_SetTimeouts(ftHandle, 2000, 0)

        If FT_Read(ftHandle, rxData, 1, rxSize) <> FT_STATUS.FT_OK Then
            comErr = 1
            Exit Sub
        End If

        If rxSize <> 1 Then
            comErr = 1
            Exit Sub
        End If

        If rxData(0) <> &H3D Then
            comErr = 1
            Exit Sub
        End If

        txData(0) = data
        If FT_Write(ftHandle, txData, 1, bW) <> FT_STATUS.FT_OK Then
            comErr = 1
            Exit Sub
        End If

    End Sub


End Module
