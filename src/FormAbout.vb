''' <summary>
''' Shows the program's name and the versions that AVR_ReadDeviceIdent read from the connected unit.
''' </summary>
Public Class FormAbout

    Private Sub FormAbout_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        LabelBootVer.Text = AvrBootVer
        LabelSoftwareVer.Text = AvrSoftwareVer
        LabelDataVer.Text = AvrDataVer
    End Sub

    Private Sub Button_Ok_Click(sender As System.Object, e As System.EventArgs) Handles Button_Ok.Click
        Me.Close()
    End Sub

End Class
