Imports System.Threading

' The program starts in an application domain of its own, as dorlanix.exe with its own configuration, so that its
' settings are saved and read back the way the running program does. Its user settings go to a folder of the test's.
Public Class StartTests

    ' Runs in the program's domain: acts on its window, once the window is up and the database mark is green.
    Private Shared Sub ConnectWithTheTestsPhone()
        ' Called in the program's domain through DoCallBack, on the test thread. Invoke moves the
        ' clicks onto the window's thread. Closing the window ends ExecuteAssembly, which lets
        ' Start's Join return.
        Dim window As Main = Started()
        window.Invoke(Sub()
                          window.Parameter.Text = CStr(AppDomain.CurrentDomain.GetData("Parameter"))
                          window.Connect.PerformClick()
                          AppDomain.CurrentDomain.SetData("Connected", Not window.Connect.Enabled)
                          window.Close()
                      End Sub)
    End Sub

    Private Shared Sub ShowTheStart()
        Dim window As Main = Started()
        window.Invoke(Sub()
                          ' Hands back the Parameter box and the SMS count as the fresh start
                          ' shows them.
                          AppDomain.CurrentDomain.SetData("Parameter", window.Parameter.Text)
                          AppDomain.CurrentDomain.SetData("SMSCount", window.SMSCountText.Text)
                          window.Close()
                      End Sub)
    End Sub

    ''' <summary>
    ''' Polls up to 20 seconds for an open Main that has a handle, which Invoke needs, and a green
    ''' database mark.
    ''' </summary>
    Private Shared Function Started() As Main
        Dim window As Main = Nothing
        Assert.True(Until(Function()
                              window = Application.OpenForms.OfType(Of Main).FirstOrDefault()
                              Return window IsNot Nothing AndAlso window.IsHandleCreated AndAlso window.lblConnect.BackColor = Drawing.Color.Green
                          End Function, 20))
        Return window
    End Function

    ''' <summary>
    ''' The program runs on an STA thread in a new domain with its own config, while the action runs
    ''' in that domain from the calling thread; the program must end within 20 seconds.
    ''' </summary>
    Private Shared Function Start(ByVal act As CrossAppDomainDelegate, ByVal parameter As String) As AppDomain
        Dim folder As String = AppDomain.CurrentDomain.BaseDirectory
        Dim program As AppDomain = AppDomain.CreateDomain("dorlanix", Nothing, New AppDomainSetup With {.ApplicationBase = folder, .ConfigurationFile = Path.Combine(folder, "dorlanix.exe.config")})
        program.SetData("Parameter", parameter)
        Dim run As New Thread(Sub() program.ExecuteAssembly(Path.Combine(folder, "dorlanix.exe")))
        run.SetApartmentState(ApartmentState.STA)
        run.Start()
        program.DoCallBack(act)
        Assert.True(run.Join(20000))
        Return program
    End Function

    <Fact>
    Sub TheStartOpensTheWindowWithTheSavedPortParameter()
        Dim home As String = Path.Combine(Path.GetTempPath(), "home-" & Guid.NewGuid().ToString("N"))
        Dim phone As String = Path.Combine(home, "PHONE2")
        My.Computer.FileSystem.CopyDirectory(Path.Combine(Root, "stubs", "phone"), phone)
        ' Mono keeps user settings under these folders, so the saved parameter is this test's
        ' alone.
        Environment.SetEnvironmentVariable("XDG_DATA_HOME", home)
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", home)
        Try
            Dim first As AppDomain = Start(AddressOf ConnectWithTheTestsPhone, phone & ", 9600")
            Assert.True(CBool(first.GetData("Connected")))
            AppDomain.Unload(first)
            ' The second start gets an empty parameter, so the Parameter box must come from what
            ' the first start saved; SMSCountText starts at "0".
            Dim second As AppDomain = Start(AddressOf ShowTheStart, "")
            Assert.Equal(phone & ", 9600", second.GetData("Parameter"))
            Assert.Equal("0", second.GetData("SMSCount"))
            AppDomain.Unload(second)
        Finally
            ' Clears the variables and the folder even when the test fails.
            Environment.SetEnvironmentVariable("XDG_DATA_HOME", Nothing)
            Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", Nothing)
            Directory.Delete(home, True)
        End Try
    End Sub

End Class
