''' <summary>
''' Maps the controller's calibration record to and from the controls of Form1. The record is a
''' string with two characters per byte. CollectCalibration builds it field by field from the form,
''' and ShowCalibration parses it back at fixed character offsets (byte address times two).
''' ConvertOldZee02T fills the same controls from a tag-based text format instead. The address
''' constants describe the byte layout that both directions rely on, and ControlRpmPointsMap1 and
''' ControlRpmPointsMap2 check that each map's active RPM points rise strictly.
''' </summary>
Module device_mod
#Region "Definicije"
    Public Const DEVICE_NAME As String = "PDCIS-A02T"

    ''' <summary>
    ''' Written as the first 16-bit field (bytes 0–1) of each record CollectCalibration builds.
    ''' </summary>
    Public Const DEVICE_CODE As UInt16 = 435
    Public Const DESCRIPTION_ADDR As UInt16 = 496
    Public Const CALIBRATION_ADDR As UInt16 = 9
    '---------------------------------------------------'
    Public Const DEVICE_VER_ADDR As UInt16 = 0
    Public Const SOFTWARE_VER_ADDR As UInt16 = 3

    ''' <summary>
    ''' These are byte addresses into the record; a field at address a starts at character a * 2, so
    ''' STATIC_ANGLE_ADDR 9 is read from character 18.
    ''' </summary>
    Public Const STATIC_ANGLE_ADDR As UInt16 = 9
    Public Const REV_LIMIT_ADDR As UInt16 = 11
    Public Const DELAY_COMP_ADDR As UInt16 = 12
    Public Const TRIGGER_TYPE_ADDR As UInt16 = 13
    Public Const SETTING_NR_ADDR As UInt16 = 14

    ''' <summary>
    ''' The angle area holds three tables of 12 16-bit values (bytes 15–86), and the RPM area holds
    ''' three tables of 12 bytes (87–122); ShowCalibration reads maps 1 and 2 from bytes 39 and 63,
    ''' and from bytes 99 and 111.
    ''' </summary>
    Public Const ANGLE_ADDR As UInt16 = 15
    Public Const REV_ADDR As UInt16 = 87
    '---------------------------------------------------'

    Public Const NR_IGN_POINTS_ADDR As UInt16 = 123
    Public Const ADVANCE_ADDR As UInt16 = 126
    Public Const IGN_MAP_SW_ADDR As UInt16 = 127
    Public Const TRIGGER_MODE_ADDR As UInt16 = 128
    Public Const STOP_SW_MODE_ADDR As UInt16 = 129
    Public Const LATCHING_STOP_ENABLE_ADDR As UInt16 = 130

    ''' <summary>
    ''' Equals the byte count CollectCalibration produces, 131 bytes or 262 characters, whose last
    ''' field is LATCHING_STOP_ENABLE at byte 130.
    ''' </summary>
    Public Const LAST_AVR_ADDR As UInt16 = 131
    '---------------------------------------------------'


#End Region


#Region "Fn"

    ''' <summary>
    ''' Reads NrOfControls 16-bit angles stored two bytes apart and scaled by ten; with addr 39, i =
    ''' 1 reads characters 82–85, and a raw 150 shows as 15.0 degrees.
    ''' </summary>
    Private Sub ShowAngleArray(ByVal array As ClassDrawMap, ByVal NrOfControls As Integer, ByVal addr As UInt16, ByVal dString As String)
        Dim updown As NumericUpDown

        With array
            For i As Byte = 0 To NrOfControls - 1
                updown = .Angle(i + 1)
                updown.Value = Convert16StrToDec(dString.Substring((addr + i * 2) * 2, 4)) / 10
            Next
        End With
    End Sub

    ''' <summary>
    ''' Reads one byte per RPM point scaled by 100; with addr 99, i = 2 takes characters 202–203,
    ''' and a raw 30 becomes 3000. A result outside the spinner's 100–25000 range throws, which
    ''' ShowCalibration catches.
    ''' </summary>
    Private Sub ShowRpmArray(ByVal array As ClassDrawMap, ByVal NrOfControls As Integer, ByVal addr As UInt16, ByVal dString As String)
        Dim updown As NumericUpDown

        With array
            For i As Byte = 0 To NrOfControls - 1
                updown = .Rpm(i + 1)
                updown.Value = ConvertStrToDec(dString.Substring((addr + i) * 2, 2)) * 100
            Next
        End With
    End Sub

    ''' <summary>
    ''' Parses a full record into the form; the stored point counts go to NrIgnPointsMap1/2, while
    ''' every one of the NrOfIgnControls spinners in each table is filled.
    ''' </summary>
    Public Sub ShowCalibration(ByVal dataString As String)

        Try

            Form1.StaticAngle.Text = Convert16StrToDec(dataString.Substring(18, 4)) / 10

            Form1.RevLimit.Text = ConvertStrToDec(dataString.Substring(22, 2)) * 100

            Form1.DelayComp.Text = ConvertStrToDec(dataString.Substring(24, 2)) * 10

            Form1.TriggerType.Text = ConvertStrToDec(dataString.Substring(26, 2))

            Form1.IgnMap.Text = ConvertStrToDec(dataString.Substring(28, 2))

            ShowAngleArray(Form1.Ign1Angle, Form1.NrOfIgnControls, 39, dataString)
            ShowAngleArray(Form1.Ign2Angle, Form1.NrOfIgnControls, 63, dataString)

            ShowRpmArray(Form1.Ign1Rpm, Form1.NrOfIgnControls, 99, dataString)
            ShowRpmArray(Form1.Ign2Rpm, Form1.NrOfIgnControls, 111, dataString)

            Form1.NrIgnPointsMap1.Text = ConvertStrToDec(dataString.Substring(248, 2))
            Form1.NrIgnPointsMap2.Text = ConvertStrToDec(dataString.Substring(250, 2))

            Form1.Advance.Text = ConvertStrToSignedDec(dataString.Substring(252, 2)) / 10

            Form1.IgnMapSw.Checked = ConvertStrToDec(dataString.Substring(254, 2))

            ' Trigger mode is stored as 1 or 2; subtracting 1 gives 0 or 1, so a stored 2 checks
            ' the box.
            Form1.TriggerMode_2.Checked = (ConvertStrToDec(dataString.Substring(256, 2)) - 1)

            Form1.HighLevelStop.Checked = ConvertStrToDec(dataString.Substring(258, 2))

            Form1.LatchingStop.Checked = ConvertStrToDec(dataString.Substring(260, 2))

        Catch
            ' Any failure lands here, including a string too short for a Substring; fields
            ' assigned before the failure keep their new values.
            MsgBox("Some data points exceeds limits.", , "Error!")
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Builds the record in address order, each append adding exactly the characters its field
    ''' occupies, so the order of appends must follow the address constants.
    ''' </summary>
    Public Function CollectCalibration() As String
        Dim ts As String = Convert16DecToStr(DEVICE_CODE)


        ' Zero padding fills bytes 2–8, so StaticAngle lands at byte 9.
        ts = ts & "00"
        ts = ts & "00000000"
        ts = ts & "0000"

        ts = ts & Convert16DecToStr(Form1.StaticAngle.Value * 10)

        ts = ts & ConvertDecToStr(Form1.RevLimit.Value / 100)

        ts = ts & ConvertDecToStr(Form1.DelayComp.Value / 10)

        ts = ts & ConvertDecToStr(Form1.TriggerType.Value)
        ts = ts & ConvertDecToStr(Form1.IgnMap.Value)

        ' The loops are fixed at 12 points per table, matching the 24-byte angle tables and
        ' 12-byte RPM tables of the layout.
        With Form1.Ign1Angle
            For i = 0 To 11
                Dim NumUpDown As NumericUpDown = .Angle(i + 1)
                ts = ts & Convert16DecToStr(NumUpDown.Value * 10)
            Next
        End With

        ' Map 1 fills both the first (bytes 15–38) and the second (39–62) angle tables;
        ' ShowCalibration reads map 1 from the second.
        With Form1.Ign1Angle
            For i = 0 To 11
                Dim NumUpDown As NumericUpDown = .Angle(i + 1)
                ts = ts & Convert16DecToStr(NumUpDown.Value * 10)
            Next
        End With

        With Form1.Ign2Angle
            For i = 0 To 11
                Dim NumUpDown As NumericUpDown = .Angle(i + 1)
                ts = ts & Convert16DecToStr(NumUpDown.Value * 10)
            Next
        End With

        With Form1.Ign1Rpm
            For i = 0 To 11
                Dim NumUpDown As NumericUpDown = .Rpm(i + 1)
                ts = ts & ConvertDecToStr(NumUpDown.Value / 100)
            Next
        End With

        ' As with the angles, map 1 fills the first two RPM tables and map 2 the third.
        With Form1.Ign1Rpm
            For i = 0 To 11
                Dim NumUpDown As NumericUpDown = .Rpm(i + 1)
                ts = ts & ConvertDecToStr(NumUpDown.Value / 100)
            Next
        End With

        With Form1.Ign2Rpm
            For i = 0 To 11
                Dim NumUpDown As NumericUpDown = .Rpm(i + 1)
                ts = ts & ConvertDecToStr(NumUpDown.Value / 100)
            Next
        End With

        ts = ts & ConvertDecToStr(Form1.NrIgnPointsMap1.Value)
        ' Map 1's point count fills bytes 123 and 124 and map 2's fills byte 125; ShowCalibration
        ' reads bytes 124 and 125.
        ts = ts & ConvertDecToStr(Form1.NrIgnPointsMap1.Value)
        ts = ts & ConvertDecToStr(Form1.NrIgnPointsMap2.Value)

        ' Advance is stored times ten, so -2.5 becomes -25; ShowCalibration reads it back as a
        ' signed value.
        ts = ts & ConvertDecToStr(Form1.Advance.Value * 10)

        ' A checked box is True, which is -1 in VB, and -1 And 1 gives 1; an unchecked box gives
        ' 0.
        ts = ts & ConvertDecToStr(Form1.IgnMapSw.Checked And 1)
        ' Adds 1 so the stored trigger mode is 1 or 2, the inverse of the subtraction in
        ' ShowCalibration.
        ts = ts & ConvertDecToStr((Form1.TriggerMode_2.Checked And 1) + 1)
        ts = ts & ConvertDecToStr(Form1.HighLevelStop.Checked And 1)
        ts = ts & ConvertDecToStr(Form1.LatchingStop.Checked And 1)

        Return ts
    End Function

    ''' <summary>
    ''' Fills the form from a text format in which each value follows a tag such as "05:", with
    ''' array elements picked by the tag plus an index 0–11. Values are copied as text without the
    ''' scaling ShowCalibration applies, and no conversion or range exception is caught here.
    ''' </summary>
    Public Sub ConvertOldZee02T(ByVal dataString As String)

        Dim pos As UInteger
        Dim length As UInteger

        ' Cleared first and checked at the end; this method never sets it, so a nonzero value
        ' comes from code that runs during the calls in between.
        dataError = 0

        pos = GetDataPosition(dataString, "05:", 0)
        length = GetDataLength(dataString, pos)
        Form1.StaticAngle.Text = dataString.Substring(pos, length)

        pos = GetDataPosition(dataString, "06:", 0)
        length = GetDataLength(dataString, pos)
        Form1.RevLimit.Text = dataString.Substring(pos, length)

        pos = GetDataPosition(dataString, "07:", 0)
        length = GetDataLength(dataString, pos)
        Form1.DelayComp.Text = dataString.Substring(pos, length)

        pos = GetDataPosition(dataString, "08:", 0)
        length = GetDataLength(dataString, pos)
        Form1.TriggerType.Text = dataString.Substring(pos, length)

        pos = GetDataPosition(dataString, "09:", 0)
        length = GetDataLength(dataString, pos)
        Form1.IgnMap.Text = dataString.Substring(pos, length)

        With Form1.Ign1Angle
            For i = 0 To 11
                pos = GetDataPosition(dataString, "0a:", i)
                length = GetDataLength(dataString, pos)
                Dim NumUpDown As NumericUpDown = .Angle(i + 1)
                NumUpDown.Value = dataString.Substring(pos, length)
            Next
        End With

        With Form1.Ign2Angle
            For i = 0 To 11
                pos = GetDataPosition(dataString, "0b:", i)
                length = GetDataLength(dataString, pos)
                Dim NumUpDown As NumericUpDown = .Angle(i + 1)
                NumUpDown.Value = dataString.Substring(pos, length)
            Next
        End With

        With Form1.Ign1Rpm
            For i = 0 To 11
                pos = GetDataPosition(dataString, "0c:", i)
                length = GetDataLength(dataString, pos)
                Dim NumUpDown As NumericUpDown = .Rpm(i + 1)
                NumUpDown.Value = dataString.Substring(pos, length)
            Next
        End With

        With Form1.Ign2Rpm
            For i = 0 To 11
                pos = GetDataPosition(dataString, "0d:", i)
                length = GetDataLength(dataString, pos)
                Dim NumUpDown As NumericUpDown = .Rpm(i + 1)
                NumUpDown.Value = dataString.Substring(pos, length)
            Next
        End With

        pos = GetDataPosition(dataString, "0e:", 0)
        length = GetDataLength(dataString, pos)
        Form1.NrIgnPointsMap1.Text = dataString.Substring(pos, length)

        ' Both point counts share tag "0e:" and are told apart by index 0 and 1.
        pos = GetDataPosition(dataString, "0e:", 1)
        length = GetDataLength(dataString, pos)
        Form1.NrIgnPointsMap2.Text = dataString.Substring(pos, length)

        pos = GetDataPosition(dataString, "0f:", 0)
        length = GetDataLength(dataString, pos)
        Form1.Advance.Text = dataString.Substring(pos, length)

        pos = GetDataPosition(dataString, "10:", 0)
        length = GetDataLength(dataString, pos)
        ' The extracted text is converted to Boolean implicitly, as for the three checkboxes
        ' below.
        Form1.IgnMapSw.Checked = dataString.Substring(pos, length)

        pos = GetDataPosition(dataString, "11:", 0)
        length = GetDataLength(dataString, pos)
        Form1.TriggerMode_2.Checked = dataString.Substring(pos, length)

        pos = GetDataPosition(dataString, "12:", 0)
        length = GetDataLength(dataString, pos)
        Form1.HighLevelStop.Checked = dataString.Substring(pos, length)

        pos = GetDataPosition(dataString, "13:", 0)
        length = GetDataLength(dataString, pos)
        Form1.LatchingStop.Checked = dataString.Substring(pos, length)

        If dataError = 1 Then MsgBox("Data error!", , "Error!")
    End Sub


#End Region


#Region "Kontrola tabel"
    ''' <summary>
    ''' Returns 1 when any adjacent pair among the first NrIgnPointsMap1 RPM points does not
    ''' strictly rise, else 0; for 1000, 2000, 2000 it fails at i = 2. With one point the loop does
    ''' not run and 0 is returned. No return type is declared, so the result is an Object.
    ''' </summary>
    Public Function ControlRpmPointsMap1()
        Dim rpm1 As Integer
        Dim rpm2 As Integer
        Dim flag As Byte = 0
        Dim updown As NumericUpDown
        With Form1.Ign1Rpm
            For i As Byte = 1 To Form1.NrIgnPointsMap1.Value - 1
                updown = .Rpm(i)
                rpm1 = updown.Value
                updown = .Rpm(i + 1)
                rpm2 = updown.Value

                If rpm1 >= rpm2 Then
                    flag = 1
                    Exit For
                End If
            Next
        End With

        Return flag
    End Function

    ''' <summary>
    ''' Same check for map 2, using Ign2Rpm and NrIgnPointsMap2.
    ''' </summary>
    Public Function ControlRpmPointsMap2()
        Dim rpm1 As Integer
        Dim rpm2 As Integer
        Dim flag As Byte = 0
        Dim updown As NumericUpDown
        With Form1.Ign2Rpm
            For i As Byte = 1 To Form1.NrIgnPointsMap2.Value - 1
                updown = .Rpm(i)
                rpm1 = updown.Value
                updown = .Rpm(i + 1)
                rpm2 = updown.Value

                If rpm1 >= rpm2 Then
                    flag = 1
                    Exit For
                End If
            Next
        End With

        Return flag
    End Function

#End Region


End Module
