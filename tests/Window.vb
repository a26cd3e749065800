Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' Runs a test on a thread of its own, as the program's window thread: the window is that thread's default
' instance of Main, shown, on a fresh database and with a fresh copy of the template phone in its
' Parameter box. Message boxes are closed as they open and their texts kept in Shown.
Module Window

    Public Shown As New List(Of String)
    Public Phone As String

    Sub Run(ByVal body As Action(Of Main))
        Dim failure As Exception = Nothing
        Dim worker As New Thread(Sub()
                                     Try
                                         RunHere(body)
                                     Catch ex As Exception
                                         failure = ex
                                     End Try
                                 End Sub)
        worker.SetApartmentState(ApartmentState.STA)
        worker.Start()
        worker.Join()
        If failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(failure).Throw()
    End Sub

    Private Sub RunHere(ByVal body As Action(Of Main))
        Shown.Clear()
        ' Mono's settings provider reads the runner's config, not this assembly's: the setting is taken from the program's.
        dorlanix.My.MySettings.Default("Connection") = Connection()
        Phone = Path.Combine(Path.GetTempPath(), "phone-" & Guid.NewGuid().ToString("N"))
        My.Computer.FileSystem.CopyDirectory(Path.Combine(Root, "stubs", "phone"), Phone)
        Execute("DELETE FROM tblSikhTarakonesh; DELETE FROM tblSikhKhanom; DELETE FROM tblSmsRizeSms; DELETE FROM tblSmsBank; DELETE FROM tblChert; DELETE FROM tblSikhHesab; UPDATE tblTanzimateKol SET fldMeghdar='no'")
        Dim closer As New Windows.Forms.Timer With {.Interval = 50}
        AddHandler closer.Tick, AddressOf CloseMessageBoxes
        closer.Start()
        Dim form As Main = dorlanix.My.MyProject.Forms.Main
        Try
            form.Show()
            form.Parameter.Text = Phone & ", 115200"
            body(form)
        Finally
            If Not form.IsDisposed Then form.Close()
            closer.Dispose()
            Directory.Delete(Phone, True)
        End Try
    End Sub

    Private Sub CloseMessageBoxes(ByVal sender As Object, ByVal e As EventArgs)
        For Each box As Form In Application.OpenForms.Cast(Of Form).ToList()
            If box.GetType().Name = "MessageBoxForm" Then
                Shown.Add(CStr(box.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(box)))
                box.Close()
            End If
        Next
    End Sub

    ' Lets the window's timers and events run until the condition holds, 10 seconds at the most.
    Function Until(ByVal condition As Func(Of Boolean), Optional ByVal seconds As Integer = 10) As Boolean
        Dim limit As DateTime = DateTime.Now.AddSeconds(seconds)
        Do Until condition()
            If DateTime.Now > limit Then Return False
            Application.DoEvents()
            Thread.Sleep(20)
        Loop
        Return True
    End Function

    ' The setting of the built program beside the tests, whose database tests/run makes the tests' own.
    Function Connection() As String
        Return XDocument.Load(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "dorlanix.exe.config")).Descendants("value").First().Value
    End Function

    Function Db(ByVal sql As String) As DataTable
        Return New DatabaseHelper().QueryTable(sql)
    End Function

    Sub Execute(ByVal sql As String)
        Call New DatabaseHelper().ExecuteCommand(sql)
    End Sub

    Function Root() As String
        Dim folder As String = AppDomain.CurrentDomain.BaseDirectory
        Do Until File.Exists(Path.Combine(folder, "src", "schema.sql"))
            folder = Path.GetDirectoryName(folder.TrimEnd(Path.DirectorySeparatorChar))
        Loop
        Return folder
    End Function

    Sub Connect(ByVal form As Main)
        form.Connect.PerformClick()
        Assert.False(form.Connect.Enabled, String.Join(" ", Shown))
    End Sub

End Module
