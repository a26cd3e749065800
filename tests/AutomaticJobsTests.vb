' USSD and the jobs that the Start button's timers carry out, through the window against the stand-ins.
Public Class AutomaticJobsTests

    ''' <summary>
    ''' Each line of the phone folder's "sent" file is split on tabs, and field 0 is dropped, so a
    ''' line such as "x&lt;tab&gt;0912001&lt;tab&gt;ad 1" becomes "0912001:ad 1"; a line break
    ''' inside a text shows here as a literal "\n".
    ''' </summary>
    Private Shared Function SentTo() As String()
        Return File.ReadAllLines(Path.Combine(Phone, "sent")).Select(Function(l) l.Split(CChar(vbTab))(1) & ":" & l.Split(CChar(vbTab))(2)).ToArray()
    End Function

    <Fact>
    Sub UssdAnswersOpenTheDialogAndItsReplyIsSentBack()
        Run(Sub(form)
                Connect(form)
                Dim answers As New List(Of String)
                ' A window timer plays the user: every 100 ms it looks for the USSD dialog and
                ' acts only while the dialog is visible, so each screen the program opens is
                ' answered once.
                Dim user As New Windows.Forms.Timer With {.Interval = 100}
                AddHandler user.Tick, Sub()
                                          ' This is the default instance from My.Forms, the same
                                          ' object the program shows, so reading and clicking on
                                          ' it reach the program's own dialog.
                                          Dim dialog As USSD = dorlanix.My.MyProject.Forms.USSD
                                          If Not dialog.Visible Then Exit Sub
                                          answers.Add(dialog.txUSSD.Text)
                                          dialog.txReply.Text = "1"
                                          ' The first screen is answered with "1" and the session
                                          ' goes on; the second is closed with End, so no third
                                          ' screen should come.
                                          If answers.Count = 1 Then dialog.cmdReply.PerformClick() Else dialog.cmdEnd.PerformClick()
                                      End Sub
                user.Start()
                form.txUSSD.Text = "*140#"
                form.DialUSSD.PerformClick()
                Assert.True(Until(Function() answers.Count = 2))
                ' With End pressed, three more seconds without a third answer show that the
                ' session really stopped.
                Assert.False(Until(Function() answers.Count > 2, 3))
                user.Dispose()
                Assert.Equal({"Your balance is 50000 Rials. 1: top up", "Enter the top-up code"}, answers)
            End Sub)
    End Sub

    <Fact>
    Sub TrackingRowsSendBothSidesTheirDetails()
        Run(Sub(form)
                ' Of these two rows, the first names provider K1, which is not in tblSikhKhanom
                ' yet, and an unusable mobile; the second has no provider code at all.
                Execute("INSERT INTO tblSikhTarakonesh (fldCodeKhanom, fldPeigiri, fldMobile, fldName, fldCodeMeli, fldCity, fldDate) VALUES ('K1', 'P1', 'no number', 'Customer', '0012345678', 'Tehran', '96/11/22'), (NULL, 'P2', '0912333', 'Nobody', '1', 'Tehran', '96/11/22')")
                Connect(form)
                ' The provider is not known yet, then the customer's number fails: the row waits for both.
                Assert.True(Until(Function() Db("SELECT ID FROM tblSikhTarakonesh").Rows.Count = 1))
                Execute("INSERT INTO tblSikhKhanom (fldCode, fldCity, fldTell, fldName, fldMalek) VALUES ('K1', 'Tehran', '0912111', 'Provider', 'Owner')")
                ' With the provider now known, sending to "no number" fails, and the window shows
                ' Error1.
                Assert.True(Until(Function() form.lblError1.Text = "Error1"))
                Execute("UPDATE tblSikhTarakonesh SET fldMobile='0912222'")
                ' Once the number is mended, the row goes through and is flagged with fldSms='1'
                ' rather than deleted (see the final count).
                Assert.True(Until(Function() Db("SELECT ID FROM tblSikhTarakonesh WHERE fldSms='1'").Rows.Count = 1))
                ' The customer gets the provider's name, city and phone, then the code and city;
                ' the provider gets the customer's mobile, name, fldCodeMeli, code and city, and
                ' the date.
                Dim toCustomer As String = "Provider" & vbCrLf & "Tehran" & vbCrLf & "0912111" & vbCrLf & "K1 Tehran"
                Dim toProvider As String = "0912222" & vbCrLf & "Customer" & vbCrLf & "0012345678" & vbCrLf & "K1 Tehran" & vbCrLf & "96/11/22"
                ' The customer is sent to first. The phone file holds the line breaks as "\n",
                ' while tblSmsRizeSms keeps the CRLFs.
                Assert.Equal({"0912222:" & toCustomer.Replace(vbCrLf, "\n"), "0912111:" & toProvider.Replace(vbCrLf, "\n")}, SentTo())
                Assert.Equal({"0912222:" & toCustomer, "0912111:" & toProvider}, Db("SELECT fldTell, fldMatn FROM tblSmsRizeSms ORDER BY ID").Rows.Cast(Of DataRow).Select(Function(r) r(0) & ":" & r(1)))
                Assert.Equal(1, Db("SELECT ID FROM tblSikhTarakonesh").Rows.Count)
            End Sub)
    End Sub

    <Fact>
    Sub BankRowsAreCopiedOnceByTheTimerAndByButton3()
        Run(Sub(form)
                ' Three bank rows with fldSave NULL, 'False' and 'True'; only the first two are
                ' expected in tblSikhHesab.
                Execute("INSERT INTO tblSmsBank (fldMablagh, fldDate, fldTime, fldBank, fldSave) VALUES ('1000', '961122', '10:30', 'meli', NULL), ('2000', '961123', '11:00', 'saderat', 'False'), ('3000', '961124', '12:00', 'meli', 'True')")
                ' The timer copies a first row within the wait, and Button3 then copies what is
                ' left. The two are linked through fldIDHesabOffline, the bank row's ID as text,
                ' and each copied row ends with fldSave 'True'.
                form.Button1.PerformClick()
                Assert.True(Until(Function() Db("SELECT ID FROM tblSikhHesab").Rows.Count = 1))
                form.Button3.PerformClick()
                Dim copied As DataTable = Db("SELECT h.fldMablagh, h.fldDate, h.fldTime, h.fldBank, b.fldSave FROM tblSikhHesab h JOIN tblSmsBank b ON h.fldIDHesabOffline = CAST(b.ID AS varchar) ORDER BY h.ID")
                Assert.Equal({"1000 961122 10:30 meli True", "2000 961123 11:00 saderat True"}, copied.Rows.Cast(Of DataRow).Select(Function(r) String.Join(" ", r.ItemArray)))
            End Sub)
    End Sub

    <Fact>
    Sub AdvertisingSmsAreSentInOrderAndMarkedSent()
        Run(Sub(form)
                ' The 'sent' row in the middle is skipped; the two 'nosend' rows go out in ID
                ' order and all end marked.
                Execute("INSERT INTO tblSmsTablighat (fldMatn, fldTell, fldVaziat) VALUES (N'ad 1', '0912001', 'nosend'), (N'ad 0', '0912000', 'sent'), (N'ad 2', '0912002', 'nosend')")
                Connect(form)
                Assert.True(Until(Function() Db("SELECT ID FROM tblSmsTablighat WHERE fldVaziat='nosend'").Rows.Count = 0))
                Assert.Equal({"0912001:ad 1", "0912002:ad 2"}, SentTo())
            End Sub)
    End Sub

End Class
