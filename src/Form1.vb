''' <summary>
''' Main window of a calibration tool for an ignition device with two ignition maps, each a row of
''' rpm controls above a row of angle controls built at load. Calibrations travel as text: Save As
''' writes tagged lines (DN:, DC:, D1:, ED:), Open and Import search for those tags and pass the
''' text after ED: to ShowCalibration, and CollectCalibration produces the same kind of text, two
''' characters per byte. Timer1_Tick polls the FT_ link, identifies the device and keeps the shared
''' flags ftConnectStatus, avrConnectStatus and comErr in step with which controls are enabled.
''' ButtonProgram and ButtonRead stop the timer, disable the UI and check comErr after each device
''' call before moving on, then re-enable everything. Printing captures the form into a bitmap and
''' stretches it into the page margins.
''' </summary>
Public Class Form1

    ''' <summary>
    ''' Declared WithEvents so that printDocument1_PrintPage can handle its PrintPage event; Print()
    ''' in printExecute triggers that handler.
    ''' </summary>
    Private WithEvents printDocument1 As New System.Drawing.Printing.PrintDocument
    ''' <summary>
    ''' Screenshot of the form made by CaptureScreen and drawn by the PrintPage handler; each
    ''' capture disposes the previous bitmap before replacing it.
    ''' </summary>
    Private memoryImage As Bitmap
    Private pageSetupDialog1 As New PageSetupDialog()

    ''' <summary>
    ''' Path of the last file chosen in Save As, Open or Import.
    ''' </summary>
    Private strFilename As String = ""

    'Calibration Variables
    Private data As UInt32
    Private bW As UInt32
    Private cnt As Byte = 0

    ''' <summary>
    ''' In VB the bound is the last index, so this holds 257 bytes (0 to 256).
    ''' </summary>
    Private rxData(256) As Byte
    ''' <summary>
    ''' rxSize, txSize and bW are passed to FT_GetStatus on every connected tick of Timer1.
    ''' </summary>
    Private rxSize As UInt32
    Private txSize As UInt32
    Private ftStatus As Byte
    Private ConnectTimerCnt As Byte

    ''' <summary>
    ''' Number of point controls in each map line; the loops below address points 1 to 12.
    ''' </summary>
    Public Const NrOfIgnControls = 12

    ''' <summary>
    ''' Ign1Rpm and Ign1Angle live in GroupBoxIgnMap1 and the Ign2 pair in GroupBoxIgnMap2; all four
    ''' stay Nothing until Form1_Load creates them.
    ''' </summary>
    Public Ign1Rpm As ClassDrawMap
    Public Ign2Rpm As ClassDrawMap
    Public Ign1Angle As ClassDrawMap
    Public Ign2Angle As ClassDrawMap

    ''' <summary>
    ''' Labels sit 18 px above the rpm row (spY - 19 + 1) and 3 px further left, and the angle row
    ''' sits 19 px below the rpm row; with spX = 10 and spY = 65 that gives labels at (7, 47), rpm
    ''' at (10, 65) and angle at (10, 84). ChartInit runs before the first DrawIgnChart.
    ''' </summary>
    Private Sub Form1_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Dim spX As Integer = 10
        Dim spY As Integer = 65
        Dim DrawMap As New ClassDrawMap()
        DrawMap.DrawPointLabel(GroupBoxIgnMap1, spX - 3, spY - 19 + 1, NrOfIgnControls)
        Ign1Rpm = MapControlMod.CreateMapLine("rpm", GroupBoxIgnMap1, spX, spY, NrOfIgnControls)
        Ign1Angle = MapControlMod.CreateMapLine("angle", GroupBoxIgnMap1, spX, spY + 19, NrOfIgnControls)
        DrawMap.DrawPointLabel(GroupBoxIgnMap2, spX - 3, spY - 19 + 1, NrOfIgnControls)
        Ign2Rpm = MapControlMod.CreateMapLine("rpm", GroupBoxIgnMap2, spX, spY, NrOfIgnControls)
        Ign2Angle = MapControlMod.CreateMapLine("angle", GroupBoxIgnMap2, spX, spY + 19, NrOfIgnControls)
        ChartInit()
        DrawIgnChart()
    End Sub

#Region "File Operations"

    Private Sub SaveAsToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles SaveAsToolStripMenuItem.Click
        Dim strText As String

        ' A result of 1 from either map check stops the save before any text is built or any
        ' dialog opens.
        If ControlRpmPointsMap1() = 1 Then
            MsgBox("Check RPM points in ignition map #1!", MsgBoxStyle.OkOnly, "Error!")
            Exit Sub
        End If
        If ControlRpmPointsMap2() = 1 Then
            MsgBox("Check RPM points in ignition map #2!", MsgBoxStyle.OkOnly, "Error!")
            Exit Sub

        End If

        ' Each header value ends with a space before CRLF; Open and Import count characters up to
        ' that space to find the end of the DC: value.
        strText = "DN:" & DEVICE_NAME & " " & vbCrLf 'device name
        strText = strText & "DC:" & DEVICE_CODE & " " & vbCrLf 'device code

        ' Pads the description to 16 characters, because loading always reads exactly 16
        ' characters after D1:. For example "Test" gets 12 spaces (loop 5 to 16). A longer text
        ' stays as typed, and loading then keeps only its first 16 characters while the ED: search
        ' skips the rest.
        If (TextBoxDescription.Text.Length < 16) Then
            For i As UInt32 = (TextBoxDescription.Text.Length + 1) To 16
                TextBoxDescription.Text += " "
            Next
        End If

        strText = strText & "D1:" & TextBoxDescription.Text & vbCrLf
        TextBoxDescription.Select(0, 0)
        IgnMapSw.Focus()
        ' The ED: block comes last, and loading treats everything from after ED: to the end of the
        ' file as calibration text.
        strText = strText & "ED:" & device_mod.CollectCalibration
        'Create and write to .zee file.

        If strText = Nothing Then
            MsgBox("Nothing to save!", MsgBoxStyle.OkOnly, "Error!")
        Else
            With SaveFileDialog1
                .DefaultExt = "zee"
                .FileName = "*.zee"
                .Filter = "*.zee|*.zee"
                .FilterIndex = 1
                .InitialDirectory = ""
                .OverwritePrompt = True
                .Title = "Save zee File"
                .RestoreDirectory = True
            End With

            If SaveFileDialog1.ShowDialog() = DialogResult.OK Then

                strFilename = SaveFileDialog1.FileName

                ' Append is False, so an existing file is overwritten after the dialog's overwrite
                ' prompt.
                Dim fsWrite As New System.IO.StreamWriter(strFilename, False)
                fsWrite.Write(strText)
                fsWrite.Close()
                fsWrite = Nothing
            End If
        End If

    End Sub

    ''' <summary>
    ''' Reads a .zee file, accepts it only when its DC: value equals DEVICE_CODE, then restores the
    ''' description and the calibration.
    ''' </summary>
    Private Sub OpenToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles OpenToolStripMenuItem.Click

        Dim strSource As String
        Dim NumPos As UInt32
        Dim NumLen As UInt32
        strSource = ""

        'config openfiledialog properties.
        OpenFileDialog1.FileName = "*.zee"
        With OpenFileDialog1
            .Filter = "*.zee|*.zee"
            .FilterIndex = 1
            .InitialDirectory = ""
            .Title = "Open .zee File"
            .RestoreDirectory = True
        End With

        'If one file has been selected, then open it.
        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            strFilename = OpenFileDialog1.FileName

            'read the file.
            Dim fsRead As New System.IO.StreamReader(strFilename)
            strSource = fsRead.ReadToEnd()
            fsRead.Close() : fsRead = Nothing
        End If

        ' An empty file is ignored the same way as a cancelled dialog.
        If (strSource.Length = 0) Then Exit Sub

        ' Linear scan for the tag. If "DC:" or the closing space is missing, Substring eventually
        ' runs past the end and throws, and the Catch reports incompatible data. For "DC:433 "
        ' NumPos lands on the "4" and NumLen ends at 3.
        Try
            NumPos = 0
            While Not (strSource.Substring(NumPos, 3) = "DC:")
                NumPos += 1
            End While
            NumPos += 3

            NumLen = 0
            While Not (strSource.Substring(NumPos + NumLen, 1) = " ")
                NumLen += 1
            End While
        Catch
            MsgBox("Incompatible data!", MsgBoxStyle.OkOnly, "Error!")
            Exit Sub

        End Try

        If Not (strSource.Substring(NumPos, NumLen) = DEVICE_CODE.ToString()) Then
            MsgBox("Incompatible data!", MsgBoxStyle.OkOnly, "Error!")
            Exit Sub
        End If

        ' The D1: and ED: searches restart from index 0, so the tags only need to appear in that
        ' order. A file too short for 16 description characters, or one without ED:, throws and is
        ' reported.
        Try
            NumPos = 0
            While Not (strSource.Substring(NumPos, 3) = "D1:")
                NumPos += 1
            End While
            NumPos += 3

            ' The description is replaced before ED: is found, so a file that fails later still
            ' leaves its description in the box.
            TextBoxDescription.Text = strSource.Substring(NumPos, 16)
            IgnMapSw.Focus()

            NumPos += 16
            While Not (strSource.Substring(NumPos, 3) = "ED:")
                NumPos += 1
            End While
            NumPos += 3
            '--------------------------------------------------------------------
            ShowCalibration(strSource.Substring(NumPos, strSource.Length - NumPos))
            '--------------------------------------------------------------------

        Catch
            MsgBox("Incompatible data!", MsgBoxStyle.OkOnly, "Error!")
        End Try

    End Sub

    ''' <summary>
    ''' Like Open, but it also accepts files that begin with "00:", and it checks DC: against the
    ''' literal "433" instead of DEVICE_CODE.
    ''' </summary>
    Private Sub ImportToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ImportToolStripMenuItem.Click

        Dim strSource As String
        Dim NumPos As UInt32
        Dim NumLen As UInt32
        strSource = ""

        'config openfiledialog properties.
        OpenFileDialog1.FileName = "*.zee"
        With OpenFileDialog1
            .Filter = "*.zee|*.zee"
            .FilterIndex = 1
            .InitialDirectory = ""
            .Title = "Open .zee File"
            .RestoreDirectory = True
        End With

        'If one file has been selected, then open it.
        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            strFilename = OpenFileDialog1.FileName

            'read the file.
            Dim fsRead As New System.IO.StreamReader(strFilename)
            strSource = fsRead.ReadToEnd()
            fsRead.Close() : fsRead = Nothing
        End If

        If (strSource.Length = 0) Then Exit Sub

        'DalveLin old version has not product code
        Try
            'check if product code doesn't exists
            If strSource.Substring(0, 3) = "00:" Then

                ' GetDataPosition and GetDataLength replace the manual scans used for the DC:
                ' format; any exception they cause lands in the same Catch.
                NumPos = GetDataPosition(strSource, "01:", 0)
                NumLen = GetDataLength(strSource, NumPos)
                'check if product code is correct
                If Not (strSource.Substring(NumPos, NumLen) = "PDCIS-02T") Then
                    MsgBox("Incompatible data!", MsgBoxStyle.OkOnly, "Error!")
                    Exit Sub
                End If

                device_mod.ConvertOldZee02T(strSource)
                Exit Sub

            End If

            NumPos = 0
            'search product code string
            While Not (strSource.Substring(NumPos, 3) = "DC:")
                NumPos += 1
            End While
            NumPos += 3

            NumLen = 0
            'check the lenght of product code value
            While Not (strSource.Substring(NumPos + NumLen, 1) = " ")
                NumLen += 1
            End While
        Catch
            MsgBox("Incompatible data!", MsgBoxStyle.OkOnly, "Error!")
            Exit Sub
        End Try

        'check if product code value is correct
        If Not (strSource.Substring(NumPos, NumLen) = "433") Then
            MsgBox("Incompatible data!", MsgBoxStyle.OkOnly, "Error!")
            Exit Sub
        End If

        Try
            NumPos = 0
            While Not (strSource.Substring(NumPos, 3) = "D1:")
                NumPos += 1
            End While
            NumPos += 3

            TextBoxDescription.Text = strSource.Substring(NumPos, 16)
            IgnMapSw.Focus()

            NumPos += 16
            While Not (strSource.Substring(NumPos, 3) = "ED:")
                NumPos += 1
            End While
            NumPos += 3

            '------------------------------------------------------------------
            ShowCalibration(strSource.Substring(NumPos, strSource.Length - NumPos))
            '------------------------------------------------------------------

        Catch
            MsgBox("Incompatible data!", MsgBoxStyle.OkOnly, "Error!")
        End Try

    End Sub

    ''' <summary>
    ''' Writes the description and the calibration to the device and verifies them by reading back.
    ''' The labels order the exits: L0 shows the result, L2 restores the progress bar and timer, and
    ''' L1 only resets focus.
    ''' </summary>
    Private Sub ButtonProgram_Click(sender As System.Object, e As System.EventArgs) Handles ButtonProgram.Click
        Dim strText As String = ""
        Dim data(2048) As Byte
        Dim num As UInt32

        ' With no link it jumps to L2, which re-enables the timer even though it was never
        ' disabled. A failed map check jumps to L1 before the timer is stopped, so the timer keeps
        ' running.
        If (ftConnectStatus = 0) Then GoTo L2
        If ControlRpmPointsMap1() = 1 Then
            MsgBox("Check RPM points in ignition map #1!", MsgBoxStyle.OkOnly, "Error!")
            GoTo L1
        End If
        If ControlRpmPointsMap2() = 1 Then
            MsgBox("Check RPM points in ignition map #2!", MsgBoxStyle.OkOnly, "Error!")
            GoTo L1
        End If

        LabelRead.Text = "---"
        LabelRead.BackColor = Color.Gainsboro
        Timer1.Enabled = False
        EnableAllFunctions(False)
        ProgressBar.Value = 0
        ProgressBar.Visible = True

        ' The description is read back and compared before any calibration is written; a mismatch
        ' sets comErr and skips the EEPROM write.
        WriteDescriptionToAvr(TextBoxDescription, DESCRIPTION_ADDR)
        If (TextBoxDescription.Text <> ReadDescriptionFromAvr(DESCRIPTION_ADDR)) Then
            comErr = 1
            GoTo L0
        End If

        ' CollectCalibration returns the full image as text, two characters per byte. Byte num of
        ' the block sent starts at character (num + CALIBRATION_ADDR) * 2, so data(0) comes from
        ' the characters for address CALIBRATION_ADDR. The loop fills 122 bytes (0 to 121).
        strText = device_mod.CollectCalibration()

        For num = 0 To 121
            data(num) = ConvertStrToDec(strText.Substring((num + CALIBRATION_ADDR) * 2, 2))
        Next

        LabelProgram.BackColor = Color.Khaki
        LabelProgram.Text = "programming"

        ' WriteEep reports failure through the shared comErr flag, which is checked immediately so
        ' that a failed write is never verified.
        WriteEep(data, CALIBRATION_ADDR, LAST_AVR_ADDR, ProgressBar)
        If (comErr = 1) Then GoTo L0

        LabelProgram.BackColor = Color.Gold
        LabelProgram.Text = "verifying"
        Application.DoEvents()
        ' Verification reads the whole device image from address 0, not just the calibration
        ' range.
        Dim text1 As String = ReadEep(0, LAST_AVR_ADDR, ProgressBar)

        ' Compares 244 characters from character 18, which is 122 bytes starting at byte 9 at two
        ' characters per byte. Settings are applied only when the read-back matches the collected
        ' text.
        If (strText.Substring(18, 244) = text1.Substring(18, 244)) Then
            AVR_ApplyNewSettings()
        Else
            comErr = 1
        End If

' Every jump to L0 follows comErr = 1 or a failed call, so the label shows the state of comErr at
' that point.
L0:
        If (comErr = 0) Then
            LabelProgram.BackColor = Color.LightGreen
            LabelProgram.Text = "ok"
        End If

        If (comErr = 1) Then
            LabelProgram.BackColor = Color.Salmon
            LabelProgram.Text = "error"
        End If

        ' Re-enables all controls; the next timer tick may disable some again based on the device
        ' status.
        EnableAllFunctions(True)

L2:
        ProgressBar.Visible = False
        Timer1.Enabled = True
L1:
        TextBoxDescription.Select(0, 0)
        IgnMapSw.Focus()

    End Sub

    ''' <summary>
    ''' Reads the description twice and the EEPROM image twice, and shows the data only when both
    ''' pairs match.
    ''' </summary>
    Private Sub ButtonRead_Click(sender As System.Object, e As System.EventArgs) Handles ButtonRead.Click
        Dim Text1 As String
        Dim Text2 As String

        Text2 = ""

        If (ftConnectStatus = 0) Then GoTo L2
        LabelProgram.Text = "---"
        LabelProgram.BackColor = Color.Gainsboro
        Timer1.Enabled = False
        EnableAllFunctions(False)
        Text1 = ReadDescriptionFromAvr(DESCRIPTION_ADDR)

        ' Two reads that differ are treated as a communication error rather than trusting either
        ' one.
        If (Text1 <> ReadDescriptionFromAvr(DESCRIPTION_ADDR)) Then
            comErr = 1
            GoTo L0
        End If

        ProgressBar.Value = 0
        ProgressBar.Visible = True

        LabelRead.BackColor = Color.Khaki
        LabelRead.Text = "reading"
        Application.DoEvents()
        ' ReadEep signals failure through comErr, which is checked before the second read is
        ' started.
        Text2 = ReadEep(0, LAST_AVR_ADDR, ProgressBar)

        If (comErr = 1) Then GoTo L0
        LabelRead.BackColor = Color.Gold
        LabelRead.Text = "verifying"
        Application.DoEvents()
        If (Text2 <> ReadEep(0, LAST_AVR_ADDR, ProgressBar)) Then comErr = 1
        If (comErr = 1) Then GoTo L0

        LabelRead.BackColor = Color.LightGreen
        LabelRead.Text = "ok"
        ' Success goes to L1, which loads the text into the form. The error path at L0 re-enables
        ' controls and jumps to L2, so the description and maps keep their previous values.
        GoTo L1

L0:
        If (comErr = 1) Then
            LabelRead.BackColor = Color.Salmon
            LabelRead.Text = "error"
            EnableAllFunctions(True)
            GoTo L2
        End If

L1:
        TextBoxDescription.Text = Text1
        TextBoxDescription.Select(0, 0)
        IgnMapSw.Focus()
        ShowCalibration(Text2)
        EnableAllFunctions(True)
L2:
        ProgressBar.Visible = False
        Timer1.Enabled = True

    End Sub

    ''' <summary>
    ''' Runs the connection state machine on each tick. With no link it tries to connect; with a
    ''' link it checks FT_GetStatus. The first tick that finds the device unidentified purges the
    ''' buffers, tests the link and reads the identity. Every tick then tests the link once more and
    ''' refreshes the status labels.
    ''' </summary>
    Private Sub Timer1_Tick(sender As System.Object, e As System.EventArgs) Handles Timer1.Tick

        Try
            If (ftConnectStatus = 0) Then

                ' After a successful connect, execution jumps into the Else branch at L1 so that
                ' the device check below runs on the same tick.
                AVR_FT_Connect()
                If (comErr = 1) Then GoTo L0
                AVR_SetRTS(0)
                GoTo L1

            Else

                ftStatus = FT_GetStatus(ftHandle, rxSize, txSize, bW)
                ' A failed status query means the link is gone; both flags are cleared so the next
                ' tick reconnects from scratch.
                If (ftStatus <> FT_OK) Then
                    ftConnectStatus = 0
                    avrConnectStatus = 0
                    GoTo L0
                End If
L1:

            End If

            ' The purge, test and identity read run only while avrConnectStatus is 0, so they
            ' repeat on each tick until the device answers.
            If (ftConnectStatus = 1 And avrConnectStatus = 0) Then
                If FT_Purge(ftHandle, FT_PURGE_RX Or FT_PURGE_TX) <> FT_OK Then
                    comErr = 1
                    GoTo L0
                End If

                Call AVR_TestCom()
                If comErr = 0 Then
                    avrConnectStatus = 1
                Else
                    avrConnectStatus = 0
                    GoTo L0
                End If

                ' AvrDeviceVerTxt and AvrSoftwareVer, shown below, are expected to be set by this
                ' identity read.
                Call AVR_ReadDeviceIdent()
                If comErr = 0 Then
                    avrConnectStatus = 1
                Else
                    avrConnectStatus = 0
                    GoTo L0
                End If

            End If

            'Reading Device Every 0,5 sec.
            Call AVR_TestCom()
            If (comErr = 0) Then
                avrConnectStatus = 1
            Else
                avrConnectStatus = 0
            End If

' Failures jump here so the labels and enabled controls always match the flags, even on an error
' tick.
L0:
            'Programmer Status
            If (ftConnectStatus = 0) Then
                TabControl1.Enabled = False
                FileToolStripMenuItem.Enabled = False
                LabelFTconnect.BackColor = Color.Salmon
                LabelFTconnect.Text = "not connected"
            End If
            If (ftConnectStatus = 1) Then
                TabControl1.Enabled = True
                FileToolStripMenuItem.Enabled = True
                LabelFTconnect.BackColor = Color.LightGreen
                LabelFTconnect.Text = "connected"
            End If

            'Device Status
            If (avrConnectStatus = 0) Then
                LabelAVRconnect.BackColor = Color.Salmon
                LabelAVRconnect.Text = "not connected"
                LabelSoftwareVer.BackColor = Color.Gainsboro
                LabelSoftwareVer.Text = ""
                ButtonRead.Enabled = False
                ButtonProgram.Enabled = False
                MonitorToolStripMenuItem.Enabled = False
                IgnitionTest.Enabled = False
                ' Clearing the identity strings means a newly connected device is compared against
                ' DEVICE_NAME only after its own identity has been read.
                AvrDeviceVerTxt = ""
                AvrSoftwareVer = ""
                LabelProgram.Text = ""
                LabelRead.Text = ""
                LabelProgram.BackColor = Color.Gainsboro
                LabelRead.BackColor = Color.Gainsboro
            End If
            If (avrConnectStatus = 1) Then
                LabelAVRconnect.BackColor = Color.SkyBlue
                ' Read, Program, Monitor and Ignition Test are enabled only when the reported
                ' device name equals DEVICE_NAME; otherwise the device is shown as connected but
                ' "not supported".
                If (AvrDeviceVerTxt = DEVICE_NAME) Then
                    LabelAVRconnect.Text = AvrDeviceVerTxt
                    ButtonRead.Enabled = True
                    ButtonProgram.Enabled = True
                    MonitorToolStripMenuItem.Enabled = True
                    IgnitionTest.Enabled = True
                End If
                If (AvrDeviceVerTxt <> DEVICE_NAME) Then
                    LabelAVRconnect.Text = "not supported"
                    ButtonRead.Enabled = False
                    ButtonProgram.Enabled = False
                    MonitorToolStripMenuItem.Enabled = False
                    IgnitionTest.Enabled = False
                End If
                LabelSoftwareVer.BackColor = Color.SkyBlue
                LabelSoftwareVer.Text = AvrSoftwareVer
            End If
        Catch

        End Try

    End Sub

#End Region

#Region "Menu"

    ''' <summary>
    ''' Toggles the same eight controls both ways; Program and Read use it to lock the UI while a
    ''' transfer is running.
    ''' </summary>
    Private Sub EnableAllFunctions(ByVal _Enable As Boolean)

        If (_Enable = False) Then
            ButtonProgram.Enabled = False
            ButtonRead.Enabled = False
            TabControl1.Enabled = False
            FileToolStripMenuItem.Enabled = False
            MonitorToolStripMenuItem.Enabled = False
            AboutToolStripMenuItem.Enabled = False
            TextBoxDescription.Enabled = False
            IgnitionTest.Enabled = False
        End If
        If (_Enable = True) Then
            ButtonProgram.Enabled = True
            ButtonRead.Enabled = True
            TabControl1.Enabled = True
            FileToolStripMenuItem.Enabled = True
            MonitorToolStripMenuItem.Enabled = True
            AboutToolStripMenuItem.Enabled = True
            TextBoxDescription.Enabled = True
            IgnitionTest.Enabled = True
        End If

    End Sub

#End Region

#Region "Check Box"

    ''' <summary>
    ''' Moves every angle of map 1 up by 0.1 while its value is below 85, including points disabled
    ''' by the point count. An exception stops the loop, leaving earlier points already changed.
    ''' </summary>
    Private Sub ButtonPlusIgn1_Click(sender As System.Object, e As System.EventArgs) Handles ButtonPlusIgn1.Click
        Try
            For i As Integer = 1 To NrOfIgnControls
                With Ign1Angle
                    With .Angle(i)
                        If (.Value < 85) Then
                            .Value += 0.1
                        End If
                    End With
                End With
            Next
        Catch
        End Try

    End Sub

    ''' <summary>
    ''' Same stepping downward: each angle above 0 drops by 0.1.
    ''' </summary>
    Private Sub ButtonMinusIgn1_Click(sender As System.Object, e As System.EventArgs) Handles ButtonMinusIgn1.Click
        Try
            For i As Integer = 1 To NrOfIgnControls
                With Ign1Angle
                    With .Angle(i)
                        If (.Value > 0) Then
                            .Value -= 0.1
                        End If
                    End With
                End With
            Next
        Catch
        End Try
    End Sub

    Private Sub ButtonPlusIgn2_Click(sender As System.Object, e As System.EventArgs) Handles ButtonPlusIgn2.Click
        Try
            For i As Integer = 1 To NrOfIgnControls
                With Ign2Angle
                    With .Angle(i)
                        If (.Value < 85) Then
                            .Value += 0.1
                        End If
                    End With
                End With
            Next
        Catch
        End Try
    End Sub

    Private Sub ButtonMinusIgn2_Click(sender As System.Object, e As System.EventArgs) Handles ButtonMinusIgn2.Click
        Try
            For i As Integer = 1 To NrOfIgnControls
                With Ign2Angle
                    With .Angle(i)
                        If (.Value > 0) Then
                            .Value -= 0.1
                        End If
                    End With
                End With
            Next
        Catch
        End Try

    End Sub

    ''' <summary>
    ''' Keeps exactly one trigger mode checked. Setting the partner raises its handler, which sets
    ''' this box to the value it already has, and a CheckBox raises CheckedChanged only on a real
    ''' change, so the chain stops there. Unchecking 1 checks 2, then 2's handler leaves 1
    ''' unchecked.
    ''' </summary>
    Private Sub TriggerMode_1_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles TriggerMode_1.CheckedChanged
        If (TriggerMode_1.Checked) Then
            TriggerMode_2.Checked = False
        Else
            TriggerMode_2.Checked = True
        End If
    End Sub

    Private Sub TriggerMode_2_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles TriggerMode_2.CheckedChanged
        If (TriggerMode_2.Checked) Then
            TriggerMode_1.Checked = False
        Else
            TriggerMode_1.Checked = True
        End If
    End Sub

    ''' <summary>
    ''' The same one-of-two rule for the low and high stop levels.
    ''' </summary>
    Private Sub LowLevelStop_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles LowLevelStop.CheckedChanged
        If (LowLevelStop.Checked) Then
            HighLevelStop.Checked = False
        Else
            HighLevelStop.Checked = True
        End If
    End Sub

    Private Sub HighLevelStop_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles HighLevelStop.CheckedChanged
        If (HighLevelStop.Checked) Then
            LowLevelStop.Checked = False
        Else
            LowLevelStop.Checked = True
        End If

    End Sub

    ''' <summary>
    ''' While IgnMapSw is checked, IgnMap is disabled.
    ''' </summary>
    Private Sub IgnMapSw_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles IgnMapSw.CheckedChanged
        If (IgnMapSw.Checked) Then
            IgnMap.Enabled = False
        Else
            IgnMap.Enabled = True
        End If
    End Sub

#End Region

#Region "Ignition Systems"

    ''' <summary>
    ''' A new point count updates which rows are editable and then redraws the chart.
    ''' </summary>
    Private Sub NrIgnPointsMap1_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NrIgnPointsMap1.ValueChanged
        ManageControls()
        DrawIgnChart()
    End Sub

    Private Sub NrIgnPointsMap2_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NrIgnPointsMap2.ValueChanged
        ManageControls()
        DrawIgnChart()
    End Sub

    ''' <summary>
    ''' Disables points above the count and enables points 1 to count, for both maps. The downward
    ''' loop starts at 13, and the lp &lt; 13 check skips that index because only 12 controls exist.
    ''' With a count of 8, points 12 down to 9 are disabled and 1 to 8 enabled; with 12, nothing is
    ''' disabled.
    ''' </summary>
    Private Sub ManageControls()
        Try
            Dim lp As Integer
            For lp = 13 To (NrIgnPointsMap1.Value + 1) Step -1
                If lp < 13 Then
                    With Ign1Rpm
                        With .Rpm(lp)
                            .Enabled = False
                        End With
                    End With
                    With Ign1Angle
                        With .Angle(lp)
                            .Enabled = False
                        End With
                    End With
                End If
            Next
            For lp = 1 To NrIgnPointsMap1.Value
                With Ign1Rpm
                    With .Rpm(lp)
                        .Enabled = True
                    End With
                End With
                With Ign1Angle
                    With .Angle(lp)
                        .Enabled = True
                    End With
                End With
            Next
            For lp = 13 To (NrIgnPointsMap2.Value + 1) Step -1
                If lp < 13 Then
                    With Ign2Rpm
                        With .Rpm(lp)
                            .Enabled = False
                        End With
                    End With
                    With Ign2Angle
                        With .Angle(lp)
                            .Enabled = False
                        End With
                    End With
                End If
            Next
            For lp = 1 To NrIgnPointsMap2.Value
                With Ign2Rpm
                    With .Rpm(lp)
                        .Enabled = True
                    End With
                End With
                With Ign2Angle
                    With .Angle(lp)
                        .Enabled = True
                    End With
                End With
            Next
        Catch
        End Try
    End Sub

#End Region

#Region "FormsLink"

    Private Sub AboutToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        FormAbout.Show()
    End Sub

    ''' <summary>
    ''' Clicking a non-empty description offers to clear it; Cancel keeps the text.
    ''' </summary>
    Private Sub TextBoxDescription_Click(sender As System.Object, e As System.EventArgs) Handles TextBoxDescription.Click
        Dim result As DialogResult
        If (TextBoxDescription.Text.Length > 0) Then
            result = MsgBox("New Description?", MsgBoxStyle.OkCancel, " ")
            If (result = Windows.Forms.DialogResult.OK) Then
                TextBoxDescription.Text = ""
            End If
        End If
    End Sub

    Private Sub MonitorToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles MonitorToolStripMenuItem.Click
        FormMonitor.Show()
    End Sub

#End Region

#Region "prints"
    ''' <summary>
    ''' Copies the screen area under the form, at the form's full outer size including the border,
    ''' so any window overlapping it is captured as well.
    ''' </summary>
    Private Sub CaptureScreen()
        Dim myGraphics As Graphics = Me.CreateGraphics()
        Dim s As Size = Me.Size

        If memoryImage IsNot Nothing Then memoryImage.Dispose()
        memoryImage = New Bitmap(s.Width, s.Height, myGraphics)
        Dim memoryGraphics As Graphics = Graphics.FromImage(memoryImage)

        ' CopyFromScreen reads screen pixels, so the form must already be painted; printExecute
        ' refreshes it before calling this.
        memoryGraphics.CopyFromScreen(Me.Location.X, Me.Location.Y, 0, 0, s)
        memoryGraphics.Dispose()
        myGraphics.Dispose()

    End Sub

    ''' <summary>
    ''' Stretches the screenshot to fill the page inside the margins. Width and height are scaled
    ''' independently, so the aspect ratio is not kept.
    ''' </summary>
    Private Sub printDocument1_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles printDocument1.PrintPage
        e.Graphics.DrawImage(memoryImage, e.PageSettings.Margins.Left, e.PageSettings.Margins.Top, e.PageBounds.Width - e.PageSettings.Margins.Left - e.PageSettings.Margins.Right, e.PageBounds.Height - e.PageSettings.Margins.Top - e.PageSettings.Margins.Bottom)

        'this will properly position the form how the user see on the screen image within the margins
    End Sub

    Private Sub initPageSetupDialog()
        pageSetupDialog1.PageSettings = New System.Drawing.Printing.PageSettings()
    End Sub

    ''' <summary>
    ''' Moves focus away, repaints the form and captures it before the print dialog opens, so the
    ''' dialog itself is not in the screenshot. The page is forced to landscape and the margins come
    ''' from pageSetupDialog1.
    ''' </summary>
    Private Sub printExecute()
        IgnMapSw.Focus()
        Me.Refresh() : Me.Refresh() : Me.Refresh()
        CaptureScreen()
        If PrintDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            printDocument1.PrinterSettings = PrintDialog1.PrinterSettings
            printDocument1.DefaultPageSettings.Landscape = True
            printDocument1.DefaultPageSettings.Margins = pageSetupDialog1.PageSettings.Margins
            printDocument1.Print()
        End If
    End Sub

    Private Sub PageSetupToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs)
        pageSetupDialog1.PageSettings = New System.Drawing.Printing.PageSettings()
        pageSetupDialog1.PageSettings.Landscape = True '-> for landscape want
        pageSetupDialog1.AllowOrientation = False    '-> so user won't be able to accidently change to portrait
        pageSetupDialog1.ShowDialog()
    End Sub

    ''' <summary>
    ''' Starts each print from fresh landscape page settings, so margins chosen in an earlier setup
    ''' are not reused. The page setup result is not checked, and printing continues after Cancel.
    ''' </summary>
    Private Sub PrintToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles PrintToolStripMenuItem.Click
        pageSetupDialog1.PageSettings = New System.Drawing.Printing.PageSettings
        pageSetupDialog1.PageSettings.Landscape = True '-> for landscape want
        pageSetupDialog1.AllowOrientation = False    '-> so user won't be able to accidently change to portrait
        pageSetupDialog1.ShowDialog()
        ' Switches to the ignition parameter tab so that the captured image shows that page.
        TabControl1.SelectedTab = TabIgnParameters
        printExecute()
    End Sub

#End Region

#Region "Misc"

    ''' <summary>
    ''' Sends device command 0 through AVR_SendCommand when the Ignition Test button is pressed.
    ''' </summary>
    Private Sub ButtonIgnitionTest_Click(sender As System.Object, e As System.EventArgs) Handles ButtonIgnitionTest.Click
        AVRcommand_mod.AVR_SendCommand(0)
    End Sub

#End Region

End Class
