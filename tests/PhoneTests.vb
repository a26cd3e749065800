' The phone's own screens, through Main and the control as the program joins them.
Public Class PhoneTests

    ''' <summary>
    ''' Gives the whole "sent" file, or "" while nothing has been sent.
    ''' </summary>
    Private Shared Function Sent() As String
        Return If(File.Exists(Path.Combine(Phone, "sent")), File.ReadAllText(Path.Combine(Phone, "sent")), "")
    End Function

    <Fact>
    Sub ConnectShowsTheErrorOfAWrongPortOrPin()
        Run(Sub(form)
                ' A port folder that does not exist gives "Port … not found".
                form.Parameter.Text = Phone & "-missing, 115200"
                form.Connect.PerformClick()
                ' With a PIN in the phone's info file, "0000" gives "Wrong PIN code"; after both
                ' failures Connect stays enabled.
                File.AppendAllText(Path.Combine(Phone, "info"), "PIN=1234" & vbLf)
                form.Parameter.Text = Phone & ", 115200"
                form.PINCode.Text = "0000"
                form.Connect.PerformClick()
                ' Message boxes are closed and recorded by a timer, so the test waits for both.
                Until(Function() Shown.Count = 2)
                Assert.True(form.Connect.Enabled)
                Assert.Equal({"Port " & Phone & "-missing not found", "Wrong PIN code"}, Shown)
                form.PINCode.Text = "1234"
                Connect(form)
            End Sub)
    End Sub

    <Fact>
    Sub ConnectSavesTheParameterAndReadsThePhone()
        Run(Sub(form)
                Connect(form)
                ' A successful connect saves the Parameter text as the portparameter setting.
                Assert.Equal(Phone & ", 115200", dorlanix.My.MySettings.Default.portparameter)
                Assert.Equal("Stand-in", form.Manufacture.Text)
                Assert.Equal("Inbox", form.SMSFolders.Items(0))
                ' The template's Inbox message is read on connecting, stored in tblChert and
                ' deleted from the phone.
                Assert.Equal("+989120000000", Db("SELECT fldMobile FROM tblChert").Rows(0)(0))
                Assert.Empty(Directory.GetFiles(Path.Combine(Phone, "Inbox")))
                Assert.True(form.timSmsAuto.Enabled)
            End Sub)
    End Sub

    <Fact>
    Sub DisconnectLetsThePhoneGo()
        Run(Sub(form)
                Connect(form)
                form.Disconnect.PerformClick()
                ' After Disconnect, RefreshInfo reads nothing, so Manufacture is left empty.
                form.RefreshInfo.PerformClick()
                Assert.True(form.Connect.Enabled)
                Assert.Equal("", form.Manufacture.Text)
            End Sub)
    End Sub

    <Fact>
    Sub RefreshInfoSetTimeAndSetSmscWorkOnThePhone()
        Run(Sub(form)
                Connect(form)
                ' Changing the info file shows that RefreshInfo reads the phone each time, here
                ' Battery 55.
                File.WriteAllText(Path.Combine(Phone, "info"), File.ReadAllText(Path.Combine(Phone, "info")).Replace("Battery=80", "Battery=55"))
                form.Time.Text = "2030/01/02 03:04:05"
                form.SetTime.PerformClick()
                form.SMSC.Text = "+989000"
                form.SetSMSC.PerformClick()
                form.RefreshInfo.PerformClick()
                Assert.Equal("55", form.Battery.Text)
                ' Only up to the minute, since seconds may have passed before the refresh.
                Assert.StartsWith("2030/01/02 03:04", form.Time.Text)
                Assert.Equal("+989000", form.SMSC.Text)
                ' SetTime and SetSMSC each gave "Successful." above; an unreadable time gives
                ' "Invalid date and time".
                form.Time.Text = "no time"
                form.SetTime.PerformClick()
                Until(Function() Shown.Count = 3)
                Assert.Equal({"Successful.", "Successful.", "Invalid date and time"}, Shown)
            End Sub)
    End Sub

    <Fact>
    Sub SendSmsAndWapPushGoOutWithTheirOptions()
        Run(Sub(form)
                Connect(form)
                form.SMSNumber.Text = "09121234567"
                form.SMSText.Text = "Salam"
                ' In each sent line, field 1 is the number, 2 the text, 3 the URL (empty for a
                ' plain SMS) and 4 the options.
                form.IsFlashSMS.CheckState = CheckState.Checked
                form.SMSSend.PerformClick()
                form.WAPPush.CheckState = CheckState.Checked
                form.WAPURL.Text = "http://example.org/a"
                form.SMSSend.PerformClick()
                Dim lines As String() = Sent().TrimEnd().Split(CChar(vbLf))
                ' The flash box gives flash=1, with validity 6 and a delivery report.
                Assert.Equal({"09121234567", "Salam", "", "flash=1 validity=6 report=1"}, lines(0).Split(CChar(vbTab)).Skip(1))
                Assert.Equal("http://example.org/a", lines(1).Split(CChar(vbTab))(3))
            End Sub)
    End Sub

    <Fact>
    Sub TheSmsCountFollowsTheTextAndTheOptions()
        Run(Sub(form)
                ' 160 plain characters fit in one part and 320 need two.
                form.SMSText.Text = New String("a"c, 160)
                Assert.Equal("1", form.SMSCountText.Text)
                form.SMSText.Text = New String("a"c, 320)
                Assert.Equal("2", form.SMSCountText.Text)
                ' With concatenation on, the same 320 characters count as 3 parts, since
                ' concatenated parts carry fewer characters.
                form.IsConcatenatedSMS.CheckState = CheckState.Checked
                Assert.Equal("3", form.SMSCountText.Text)
                ' Persian text is counted by the Unicode limit: 70 characters take one part, 71
                ' take two.
                form.SMSText.Text = New String("س"c, 70)
                Assert.Equal("1", form.SMSCountText.Text)
                form.SMSText.Text = New String("س"c, 71)
                Assert.Equal("2", form.SMSCountText.Text)
            End Sub)
    End Sub

    <Fact>
    Sub ReadAllListsEveryMessageAndDeleteRemovesOne()
        Run(Sub(form)
                form.Connect.PerformClick()
                Directory.CreateDirectory(Path.Combine(Phone, "Outbox"))
                ' A two-line message in Outbox; its LF is listed as CRLF.
                File.WriteAllText(Path.Combine(Phone, "Outbox", "7"), "+98912555" & vbLf & "96/11/23 09:00" & vbLf & "Line 1" & vbLf & "Line 2")
                File.WriteAllText(Path.Combine(Phone, "Inbox", "2"), "+98912444" & vbLf & "96/11/23 08:00" & vbLf & "Hi")
                form.ReadAllSMS.PerformClick()
                ' Pressed twice, the list still holds two rows, because each read replaces the
                ' list rather than adding to it.
                form.ReadAllSMS.PerformClick()
                Assert.Equal(2, form.SMSList.Items.Count)
                Dim row As ListViewItem = form.SMSList.Items(1)
                ' Subitems: folder number, folder name, status, location, date, number, an empty
                ' field, text.
                Assert.Equal({"2", "Outbox", "Read", "7", "96/11/23 09:00", "+98912555", "", "Line 1" & vbCrLf & "Line 2"}, row.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text))
                form.SMSFolders.Items.Add("Outbox")
                ' Folder numbers are the list index plus one, so index 1 deletes from folder 2, as
                ' the error below shows.
                form.SMSFolders.SelectedIndex = 1
                form.SMSLocation.Text = "7"
                form.DeleteSMS.PerformClick()
                Assert.False(File.Exists(Path.Combine(Phone, "Outbox", "7")))
                ' The second delete finds nothing at that location and reports it.
                form.DeleteSMS.PerformClick()
                Until(Function() Shown.Count = 1)
                Assert.Equal("No SMS at folder 2, location 7", Shown(0))
            End Sub)
    End Sub

    <Fact>
    Sub VoiceCallsDialSendDtmfAndEnd()
        Run(Sub(form)
                Connect(form)
                form.CallNumber.Text = "09121234567"
                form.DialCall.PerformClick()
                form.CallDTMF.Text = "12#"
                form.CallDTMFSend.PerformClick()
                form.EndCall.PerformClick()
                form.CallDTMFSend.PerformClick()
                form.EndCall.PerformClick()
                ' Seven boxes: three "Successful.", two call states and two "No call in progress"
                ' for the DTMF and End after the call ended.
                Until(Function() Shown.Count = 7)
                ' Sorted ordinally, since the order in which the boxes open is not fixed.
                Assert.Equal({"09121234567 Local End", "09121234567 Outgoing Call", "No call in progress", "No call in progress",
                              "Successful.", "Successful.", "Successful."}, Shown.OrderBy(Function(m) m, StringComparer.Ordinal))
            End Sub)
    End Sub

    <Fact>
    Sub AnIncomingCallIsEndedAndAnsweredBySms()
        Run(Sub(form)
                Connect(form)
                form.SMSNumber.Text = "09127777777"
                form.SMSText.Text = "We call you back"
                ' A ring file makes the phone ring from 09126666666; the program ends the call and
                ' sends SMSText to SMSNumber, not to the caller.
                File.WriteAllText(Path.Combine(Phone, "ring"), "09126666666")
                Assert.True(Until(Function() Sent() <> ""))
                Assert.Contains("09127777777" & vbTab & "We call you back", Sent())
                Assert.True(Until(Function() Shown.Contains("09126666666 Local End")))
                ' With RejectIncomingCall checked, a second ring is handled (its file removed)
                ' without a second SMS, so the sent file keeps one line.
                form.RejectIncomingCall.CheckState = CheckState.Checked
                File.WriteAllText(Path.Combine(Phone, "ring"), "09126666666")
                Until(Function() Not File.Exists(Path.Combine(Phone, "ring")))
                Assert.Single(Sent().TrimEnd().Split(CChar(vbLf)))
            End Sub)
    End Sub

End Class
