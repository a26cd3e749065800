Imports System.Data.SqlClient
Imports System.Drawing
Imports System.Threading

' The database through the program's helpers and the stand-in server, and the jobs that run on it.
Public Class DatabaseTests

    ''' <summary>
    ''' Reads the remote-command setting, the dastoorsms row; once the program has carried out a
    ''' command, the tests expect this row to be "no" again.
    ''' </summary>
    Private Shared Function Command() As String
        Return Db("SELECT fldMeghdar FROM tblTanzimateKol WHERE fldType='dastoorsms'").Rows(0)(0)
    End Function

    <Fact>
    Sub BothHelpersQueryAndExecute()
        Run(Sub(form)
                Dim plain As New DatabaseHelper
                Dim retrying As New RetryingDatabaseHelper
                plain.ExecuteCommand("INSERT INTO tblChert (fldMatn, fldMobile) VALUES (N'سلام', '1')")
                retrying.ExecuteCommand("INSERT INTO tblChert (fldMatn, fldMobile) VALUES (N'b', NULL)")
                ' A statement on a missing table reaches the caller as a SqlException rather than
                ' being swallowed.
                Assert.Throws(Of SqlException)(Sub() retrying.ExecuteCommand("INSERT INTO tblNothing VALUES (1)"))
                Dim rows As DataTable = plain.QueryTable("SELECT ID, fldMatn, fldMobile FROM tblChert ORDER BY ID")
                Assert.Equal({"سلام", "b"}, rows.Rows.Cast(Of DataRow).Select(Function(r) r("fldMatn")))
                ' IDs come back as Integer, NULL as DBNull.Value, and the COUNT(*) below as a Long
                ' 2.
                Assert.IsType(Of Integer)(rows.Rows(0)("ID"))
                Assert.Equal(DBNull.Value, rows.Rows(1)("fldMobile"))
                Assert.Equal(2L, retrying.QueryTable("SELECT COUNT(*) FROM tblChert").Rows(0)(0))
                ' Successful calls leave the window's database mark green.
                Assert.Equal(Color.Green, form.lblConnect.BackColor)
            End Sub)
    End Sub

    ' While the database does not answer, a query gives up after a few tries and a RetryingDatabaseHelper command fails,
    ' with the mark red; the queued SMS go out once it answers again. A call that waited for the database would come
    ' back with the setting mended, 25 seconds on.
    <Fact>
    Sub WhileTheDatabaseDoesNotAnswerTheMarkIsRedAndTheJobsGoOnAfter()
        Run(Sub(form)
                Execute("INSERT INTO tblSmsRizeSms (fldMatn, fldTell, fldVaziat) VALUES (N'queued', '0912001', 'nosend')")
                ' Port 1 with a one-second timeout makes every connection fail fast; the thread
                ' below restores the real setting after 25 seconds.
                dorlanix.My.MySettings.Default("Connection") = Connection().Replace(",1433", ",1") & ";Connect Timeout=1"
                Dim mend As New Thread(Sub()
                                           Thread.Sleep(25000)
                                           dorlanix.My.MySettings.Default("Connection") = Connection()
                                       End Sub)
                mend.Start()
                ' The SMS timer runs through the outage, so the queued row is sent once the
                ' database answers again.
                form.timSmsAuto.Enabled = True
                ' While unreachable, Db returns Nothing, the retrying query gives an empty table
                ' and the retrying command throws InvalidOperationException.
                Assert.Null(Db("SELECT 1"))
                Assert.Empty(New RetryingDatabaseHelper().QueryTable("SELECT 1").Rows)
                Assert.Throws(Of InvalidOperationException)(Sub() Call New RetryingDatabaseHelper().ExecuteCommand("DELETE FROM tblChert"))
                Assert.Equal(Color.Red, form.lblConnect.BackColor)
                ' Up to 30 seconds for the setting to be restored, then up to 20 for the queue to
                ' drain.
                Assert.True(Until(Function() Not mend.IsAlive, 30))
                Assert.True(Until(Function() Db("SELECT ID FROM tblSmsRizeSms WHERE fldVaziat='nosend'").Rows.Count = 0, 20))
                Assert.Equal(Color.Green, form.lblConnect.BackColor)
            End Sub)
    End Sub

    <Fact>
    Sub ARefusedLoginAndAFailingStatementReachTheClientAsErrors()
        ' Same server and user with the wrong password: the login error names app_user.
        Dim wrong As New SqlConnectionStringBuilder(Connection()) With {.Password = "wrong"}
        Using con As New SqlConnection(wrong.ConnectionString)
            Assert.Contains("Login failed for user 'app_user'", Assert.Throws(Of SqlException)(Sub() con.Open()).Message)
        End Using
        Using con As New SqlConnection(Connection())
            con.Open()
            ' The server reports the table name in lower case, and the connection stays usable for
            ' the SELECT 1 that follows.
            Assert.Contains("tblnothing", Assert.Throws(Of SqlException)(Function() New SqlCommand("SELECT * FROM tblNothing", con).ExecuteNonQuery()).Message)
            Assert.Equal(1, New SqlCommand("SELECT 1", con).ExecuteScalar())
        End Using
    End Sub

    <Fact>
    Sub RemoteConnectIsCarriedOutAndSetBack()
        Run(Sub(form)
                ' The "connect" command connects the phone, which disables the Connect button, and
                ' sets the command back to "no".
                form.DastoorBeGsm("connect")
                Assert.True(Until(Function() Not form.Connect.Enabled))
                Assert.Equal("no", Command())
            End Sub)
    End Sub

    ' The program runs in a process of its own here, since restart and end stop the process they run in. It carries
    ' an argument of the test's own, which a restart passes on, so that only the processes the test started are ended.
    <Fact>
    Sub RemoteRestartAndEndStartTheProgramAnewAndStopIt()
        ' Lets Execute and Command in this process reach the tests' database.
        dorlanix.My.MySettings.Default("Connection") = Connection()
        Dim mark As String = "test-" & Guid.NewGuid().ToString("N")
        ' Runs dorlanix.exe under mono with the mark as its argument, in the temp folder.
        Dim program As Process = Process.Start(New ProcessStartInfo("mono", """" & Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "dorlanix.exe") & """ " & mark) With {.UseShellExecute = False, .WorkingDirectory = Path.GetTempPath()})
        Try
            ' Gives the program time to start up and begin reading the command.
            Thread.Sleep(3000)
            Execute("UPDATE tblTanzimateKol SET fldMeghdar='restart' WHERE fldType='dastoorsms'")
            ' The restart must end this process within 10 seconds; the new one it starts carries
            ' the same mark, and it clears the command to "no".
            Assert.True(program.WaitForExit(10000))
            Assert.Equal("no", Command())
            Execute("UPDATE tblTanzimateKol SET fldMeghdar='end' WHERE fldType='dastoorsms'")
            Dim limit As DateTime = DateTime.Now.AddSeconds(15)
            ' Waits up to 15 seconds for the restarted program to take the "end" command and clear
            ' it.
            Do Until Command() = "no" OrElse DateTime.Now > limit
                Thread.Sleep(200)
            Loop
            Assert.Equal("no", Command())
            Thread.Sleep(1000)
            ' pkill -0 only matches and sends no signal; exit code 1 means no process with the
            ' mark is left.
            Dim running As Process = Process.Start("pkill", "-0 -f " & mark)
            running.WaitForExit()
            Assert.Equal(1, running.ExitCode)
        Finally
            ' Ends any process with the mark that is still running, whichever way the test went.
            Process.Start("pkill", "-f " & mark).WaitForExit()
            ' Drops the default Main instance, so the next test gets a fresh window.
            dorlanix.My.MyProject.Forms.Main = Nothing
        End Try
    End Sub

    <Fact>
    Sub ClosingTheWindowClearsTheCommandAndDisconnects()
        Run(Sub(form)
                Connect(form)
                Execute("UPDATE tblTanzimateKol SET fldMeghdar='pause' WHERE fldType='dastoorsms'")
                ' Closing clears a pending command such as "pause" to "no", and GetTime returning
                ' "" shows the phone is let go.
                form.Close()
                Assert.Equal("no", Command())
                Assert.Equal("", form.KylixSMS.GetTime())
            End Sub)
    End Sub

    <Fact>
    Sub QueuedSmsAreSentInOrderAndAFailedSendReconnects()
        Run(Sub(form)
                ' The old 'sent' row is skipped; the two 'nosend' rows go out in ID order, to
                ' 0912001 and then 0912003.
                Execute("INSERT INTO tblSmsRizeSms (fldMatn, fldTell, fldVaziat) VALUES (N'first', '0912001', 'nosend'), (N'old', '0912002', 'sent'), (N'second', '0912003', 'nosend')")
                Connect(form)
                Assert.True(Until(Function() Db("SELECT ID FROM tblSmsRizeSms WHERE fldVaziat='nosend'").Rows.Count = 0))
                Assert.Equal({"0912001", "0912003"}, File.ReadAllLines(Path.Combine(Phone, "sent")).Select(Function(l) l.Split(CChar(vbTab))(1)))
                ' Sending to "no number" fails and shows Error1. The program is connected again
                ' afterwards (Connect disabled), and the row stays 'nosend'.
                Execute("INSERT INTO tblSmsRizeSms (fldMatn, fldTell, fldVaziat) VALUES (N'bad', 'no number', 'nosend')")
                Assert.True(Until(Function() form.lblError1.Text = "Error1"))
                Assert.False(form.Connect.Enabled)
                Assert.Equal(1, Db("SELECT ID FROM tblSmsRizeSms WHERE fldVaziat='nosend'").Rows.Count)
            End Sub)
    End Sub

End Class
