<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs test code on one UI thread that shows the program's default Form1, as the program does: the
''' modules reach the window as Form1, and VB's default instances belong to the thread that makes
''' them. The unit stand-in starts as a new unit with live data; its EEPROM is a fresh temporary file.
''' </summary>
Module FormHost

    ''' <summary>
    ''' Rpm 3000, ignition angle 12.3, map 2, rev limit on, supply 13.8 V.
    ''' </summary>
    Public ReadOnly LIVE_DATA As String = "0BB8007B000002" & StrDup(12, "0"c) & "01" & StrDup(38, "0"c) & "8A"

    Private host As Form

    Public ReadOnly Property MainForm As Form1
        Get
            Return DalveLin.My.MyProject.Forms.Form1
        End Get
    End Property

    Public Sub OnForm(ByVal work As Action)
        If host Is Nothing Then Start()

        Dim failure As Exception = Nothing
        host.Invoke(Sub()
                        Try
                            work()
                        Catch ex As Exception
                            failure = ex
                        End Try
                    End Sub)
        If failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(failure).Throw()
    End Sub

    ''' <summary>
    ''' Lets the window's timers and messages run until done gives True, at most 10 seconds.
    ''' </summary>
    Public Sub WaitFor(ByVal done As Func(Of Boolean))
        Dim limit As Date = Now.AddSeconds(10)
        While Not done() AndAlso Now < limit
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        End While
        Assert.True(done(), "timed out")
    End Sub

    ''' <summary>
    ''' Opens the link anew, as the main window's Timer1 does once the programmer is lost, and waits
    ''' until it shows the product.
    ''' </summary>
    Public Sub Reconnect(ByVal link As String, ByVal ident As String, ByVal product As String)
        Environment.SetEnvironmentVariable("UNIT_LINK", link)
        Environment.SetEnvironmentVariable("UNIT_IDENT", ident)
        ftConnectStatus = 0
        avrConnectStatus = 0
        MainForm.LabelAVRconnect.Text = ""
        WaitFor(Function() MainForm.LabelAVRconnect.Text = product)
    End Sub

    Private Sub Start()
        Dim ready As New Threading.ManualResetEvent(False)
        Dim eeprom As String = IO.Path.GetTempFileName()

        IO.File.Delete(eeprom)
        Environment.SetEnvironmentVariable("UNIT_EEPROM", eeprom)
        Environment.SetEnvironmentVariable("UNIT_DATA", LIVE_DATA)

        Dim failure As Exception = Nothing
        Dim ui As New Threading.Thread(Sub()
                                           Try
                                               MainForm.Show()
                                               host = MainForm
                                           Catch ex As Exception
                                               failure = ex
                                           End Try
                                           ready.Set()
                                           If host IsNot Nothing Then Application.Run(host)
                                       End Sub)
        ui.SetApartmentState(Threading.ApartmentState.STA)
        ui.IsBackground = True
        ui.Start()
        ready.WaitOne()
        ' A window that could not be made (no X display, say) fails the test instead of leaving it waiting.
        If failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(failure).Throw()
    End Sub

End Module
