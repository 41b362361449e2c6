''' <summary>
''' Block transfers of the unit's EEPROM on top of AVRcommand_mod. One AVR_SetAddress starts each
''' block, and every byte read or written advances the unit's address by one. Each stops at the first
''' comErr = 1, so callers check comErr afterwards.
''' </summary>
Module eeprom_mod

    Private Const DESCRIPTION_LENGTH As Integer = 16

    ''' <summary>
    ''' Writes data(0) at firstAddr and on up to endAddr - 1.
    ''' </summary>
    Public Sub WriteEep(ByVal data() As Byte, ByVal firstAddr As Integer, ByVal endAddr As Integer, ByVal progressBar As ProgressBar)

        progressBar.Value = 0
        AVR_SetAddress(firstAddr)
        If comErr = 1 Then Exit Sub

        For addr As Integer = firstAddr To endAddr - 1
            AVR_WriteEeprom(data(addr - firstAddr))
            If comErr = 1 Then Exit Sub
            ShowProgress(progressBar, addr - firstAddr + 1, endAddr - firstAddr)
        Next

    End Sub

    ''' <summary>
    ''' Returns bytes firstAddr to endAddr - 1 as hex text, two characters a byte.
    ''' </summary>
    Public Function ReadEep(ByVal firstAddr As Integer, ByVal endAddr As Integer, ByVal progressBar As ProgressBar) As String
        Dim dString As String = ""
        Dim data As Byte

        progressBar.Value = 0
        AVR_SetAddress(firstAddr)
        If comErr = 1 Then Return dString

        For addr As Integer = firstAddr To endAddr - 1
            data = AVR_ReadEeprom()
            If comErr = 1 Then Return dString
            dString = dString & ConvertDecToStr(data)
            ShowProgress(progressBar, addr - firstAddr + 1, endAddr - firstAddr)
        Next

        Return dString
    End Function

    ''' <summary>
    ''' Pads the box's Text with spaces to 16 characters, as Save As does, and writes them from addr.
    ''' </summary>
    Public Sub WriteDescriptionToAvr(ByVal textBox As TextBox, ByVal addr As Integer)

        textBox.Text = textBox.Text.PadRight(DESCRIPTION_LENGTH)

        AVR_SetAddress(addr)
        If comErr = 1 Then Exit Sub

        For Each c As Char In textBox.Text
            AVR_WriteEeprom(AscW(c) And &HFF)
            If comErr = 1 Then Exit Sub
        Next

    End Sub

    Public Function ReadDescriptionFromAvr(ByVal addr As Integer) As String
        Dim description As String = ""
        Dim data As Byte

        AVR_SetAddress(addr)
        If comErr = 1 Then Return description

        For i As Integer = 1 To DESCRIPTION_LENGTH
            data = AVR_ReadEeprom()
            If comErr = 1 Then Return description
            description = description & ChrW(data)
        Next

        Return description
    End Function

    Private Sub ShowProgress(ByVal progressBar As ProgressBar, ByVal done As Integer, ByVal total As Integer)
        progressBar.Value = progressBar.Maximum * done \ total
        Application.DoEvents()
    End Sub

End Module
