''' <summary>
''' Shows live readings from a serial-connected AVR device while Form1 is disabled. Load disables
''' Form1 and starts Timer1. Each tick stops both timers, sets device addresses and reads bytes for
''' RPM, ignition angle, map number, rev-limit flag and, on suitable firmware, supply voltage. A
''' successful pass re-arms Timer1; a failed pass retries up to ten times, then closes the form and
''' re-enables Form1 and its timer. The exit button shares the ExitButton flag with the tick and
''' only closes the form between ticks.
''' </summary>
Public Class FormMonitor

    Public ExitButton As Byte

    Private Sub Button_Exit_Click(sender As System.Object, e As System.EventArgs) Handles Button_Exit.Click

        ' Set before the check so that a tick already running sees it and does not re-arm Timer1.
        ExitButton = 1

        ' Timer1 is off while a tick is reading, so the click only acts between ticks; purging
        ' drops unread received bytes before Form1 resumes polling.
        If Timer1.Enabled = True Then
            FT_Purge(ftHandle, FT_PURGE_RX)
            Timer1.Enabled = False
            Form1.Enabled = True
            Form1.Timer1.Enabled = True
            Me.Close()
        End If

    End Sub

    Private Sub FormMonitor_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        ExitButton = 0
        Form1.Enabled = False

        Timer1.Enabled = True

    End Sub

    Private Sub Timer1_Tick(sender As System.Object, e As System.EventArgs) Handles Timer1.Tick

        Dim Cnt As Byte
        Dim hexText, decText As String
        Dim reading As Decimal

        Cnt = 0

        ' Both timers stop so that no tick re-enters and Form1 does not poll while this read
        ' sequence runs.
        Timer1.Enabled = False
        Form1.Timer1.Enabled = False

        ' Each pass ended by comErr or an exception reaches the counter below; after ten such
        ' passes the loop ends.
        While (1)

            Try

                AVR_SetAddress(0)
                If comErr = 1 Then Exit Try


                'Ign. RPM
                hexText = Avr_ReadData()
                If comErr = 1 Then Exit Try
                ' Two byte reads are joined into one 16-bit hex string.
                hexText += Avr_ReadData()
                If comErr = 1 Then Exit Try
                LabelRpm.Text = Convert16StrToDec(hexText)


                'Ign. Angle
                hexText = Avr_ReadData()
                If comErr = 1 Then Exit Try
                hexText += Avr_ReadData()
                If comErr = 1 Then Exit Try
                ' The angle is kept in tenths: 125 becomes 12.5.
                reading = Convert16StrToDec(hexText) / 10
                LabelIgnAngle.Text = Format(reading, "0.0")


                'Ign. map no.
                AVR_SetAddress(6)

                hexText = Avr_ReadData()
                If comErr = 1 Then Exit Try
                decText = ConvertStrToDec(hexText)
                LabelIgnMap.Text = "#" & decText

                AVR_SetAddress(13)

                hexText = Avr_ReadData()
                If comErr = 1 Then Exit Try
                decText = ConvertStrToDec(hexText)

                If decText = 0 Then LabelRevLimit.Text = ""
                If decText = 1 Then LabelRevLimit.Text = "REV LIMIT"

                If AvrSoftwareVer.Substring(4, 2) > 0 Then
                    Vcc.Visible = True
                    LabelV.Visible = True
                    LabelPS.Visible = True
                    'Power supply
                    AVR_SetAddress(33)
                    hexText = Avr_ReadData()
                    If comErr = 1 Then Exit Try
                    ' For example, 185 gives 18.5, which is Orange. A later check overrides an
                    ' earlier one, so 215 ends up Salmon.
                    reading = ConvertStrToDec(hexText) / 10

                    If reading <= 17 Then Vcc.BackColor = Color.Khaki
                    If reading > 17 Then Vcc.BackColor = Color.Orange
                    If reading > 20 Then Vcc.BackColor = Color.Salmon
                    If reading < 9 Then Vcc.Text = "low"
                    If reading > 25 Then Vcc.Text = "ERR !"
                    If (reading >= 9) And (reading <= 25) Then Vcc.Text = Format(reading, "0.0")

                Else
                    Vcc.Visible = False
                    LabelV.Visible = False
                    LabelPS.Visible = False
                End If

                If ExitButton = 1 Then Exit Try

                ' Timer1 is re-armed only after a full pass, and Exit Sub skips the retry and
                ' close steps.
                Timer1.Enabled = True

                Exit Sub

            Catch
                Exit Try
            End Try

            Cnt += 1
            If Cnt >= 10 Then Exit While

        End While

        ' Reached only after ten failed passes.
        Timer1.Enabled = False
        Form1.Enabled = True
        Form1.Timer1.Enabled = True
        Me.Close()

    End Sub

End Class
