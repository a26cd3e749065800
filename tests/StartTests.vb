Imports System.Threading

Public Class StartTests

    <Fact>
    Sub TheStartOpensTheWindowWithTheSavedPortParameter()
        dorlanix.My.MySettings.Default.portparameter = "COM7, 9600"
        dorlanix.My.MySettings.Default.Save()
        dorlanix.My.MySettings.Default.Reload()
        dorlanix.My.MySettings.Default("Connection") = Connection()
        Dim start As New Thread(Sub() dorlanix.My.MyApplication.Main(New String() {}))
        start.Start()
        Dim window As Main_Renamed = Nothing
        Assert.True(Until(Function()
                              window = Application.OpenForms.OfType(Of Main_Renamed).FirstOrDefault()
                              Return window IsNot Nothing AndAlso window.lblConnect.BackColor = Drawing.Color.Green
                          End Function))
        Assert.Equal("COM7, 9600", window.Invoke(Function() window.Parameter.Text))
        Assert.Equal("0", window.Invoke(Function() window.SMSCountText.Text))
        window.Invoke(Sub() window.Close())
        start.Join()
    End Sub

End Class
