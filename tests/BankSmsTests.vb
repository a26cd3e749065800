' Incoming SMS: every message stored in tblChert under its own number, bank messages recorded in
' tblSmsBank by the rules of each bank, each message deleted from the phone.
Public Class BankSmsTests

    ''' <summary>
    ''' Writes one message file named by its location, with three parts split by LF: number, a fixed
    ''' timestamp, text. The folder defaults to Inbox.
    ''' </summary>
    Private Shared Sub Waiting(ByVal location As Integer, ByVal number As String, ByVal text As String, Optional ByVal folder As String = "Inbox")
        Directory.CreateDirectory(Path.Combine(Phone, folder))
        File.WriteAllText(Path.Combine(Phone, folder, location.ToString()), number & vbLf & "96/11/22 10:30" & vbLf & text)
    End Sub

    <Fact>
    Sub WaitingMessagesAreStoredUnderTheirOwnNumbersAndBankMessagesRecorded()
        Run(Sub(form)
                ' Removing the template's Inbox message 1 leaves tblChert with exactly the eleven
                ' messages written here.
                File.Delete(Path.Combine(Phone, "Inbox", "1"))
                Waiting(1, "+989121234567", "Salam")
                ' Expected to become 1500000, 961122, 10:30, meli; the "1122" and "10:30" after
                ' Mande give the date and time, with the year 96 put before them.
                Waiting(2, "+9820004000", "Variz be 12345671,500,000+ Mande 1122-10:30")
                ' Digits, dashes and commas from a personal number are stored in tblChert only,
                ' not taken for a bank message.
                Waiting(3, "+989121234567", "Meeting moved: 10-11 tomorrow, bring the papers")
                Waiting(4, "+9820004008", "Saderat 1234567890 2,000,000+ Mande 1123-11:45")
                ' A withdrawal from the same sender is recorded as -250000 with an empty bank
                ' name.
                Waiting(5, "+9820004000", "Bardasht:250,000- Mande 1124-09:15")
                Waiting(6, "+982106423923", "واریز به حساب 1234567890" & "3,000,000ريال 96/1/15 10:20 از0101")
                ' Messages from this sender come in pairs: the short second one ends the account
                ' number, so "0101" from the first and "5678" give fldShomareHesab "01015678", and
                ' "96/1/15" gives 960115.
                Waiting(7, "+982106423923", "5678")
                ' Rial with the Persian yeh, as a Persian keyboard writes it: the amount is not found.
                Waiting(8, "+982106423923", "واریز به حساب 1234567890" & "2,000,000ریال 96/1/16 11:00 از0202")
                ' The pair is still recorded with account "02029999" and date 960116, but with an
                ' empty amount.
                Waiting(9, "+982106423923", "9999")
                Waiting(10, "Rightel", "Your monthly bundle is active")
                ' A message in the Sent folder is also stored, and also deleted.
                Waiting(1, "+989121234567", "Sent from the phone", "Sent")
                Connect(form)
                Assert.Equal({"+989121234567:Salam", "+9820004000:Variz be 12345671,500,000+ Mande 1122-10:30",
                              "+989121234567:Meeting moved: 10-11 tomorrow, bring the papers",
                              "+9820004008:Saderat 1234567890 2,000,000+ Mande 1123-11:45", "+9820004000:Bardasht:250,000- Mande 1124-09:15",
                              "+982106423923:واریز به حساب 12345678903,000,000ريال 96/1/15 10:20 از0101", "+982106423923:5678",
                              "+982106423923:واریز به حساب 12345678902,000,000ریال 96/1/16 11:00 از0202", "+982106423923:9999",
                              "Rightel:Your monthly bundle is active", "+989121234567:Sent from the phone"},
                             Db("SELECT fldMobile, fldMatn FROM tblChert ORDER BY ID").Rows.Cast(Of DataRow).Select(Function(r) r("fldMobile") & ":" & r("fldMatn")))
                ' Fields are joined with spaces, so empty columns show as a trailing or double
                ' space.
                Assert.Equal({"1500000 961122 10:30 meli ", "2000000 961123 11:45 saderat ", "-250000 961124 09:15  ", "3000000 960115 10:20 ansar 01015678", " 960116 11:00 ansar 02029999"},
                             Db("SELECT fldMablagh, fldDate, fldTime, fldBank, fldShomareHesab FROM tblSmsBank ORDER BY ID").Rows.Cast(Of DataRow).Select(Function(r) String.Join(" ", r.ItemArray)))
                Assert.Empty(Directory.GetFiles(Path.Combine(Phone, "Inbox")))
                Assert.Empty(Directory.GetFiles(Path.Combine(Phone, "Sent")))
                ' Shown stays empty because none of these messages raised a message box.
                Assert.Empty(Shown)
            End Sub)
    End Sub

    <Fact>
    Sub ANewMessageIsStoredAndDeletedWhenItArrives()
        Run(Sub(form)
                Connect(form)
                ' Written after connecting, so it is only picked up by the program's later
                ' polling.
                Waiting(9, "+9820004008", "Saderat 1234567890 700,000+ Mande 1201-08:05")
                Assert.True(Until(Function() Db("SELECT ID FROM tblSmsBank").Rows.Count = 1))
                Assert.Equal("700000 961201 08:05 saderat", String.Join(" ", Db("SELECT fldMablagh, fldDate, fldTime, fldBank FROM tblSmsBank").Rows(0).ItemArray))
                Assert.True(Until(Function() Directory.GetFiles(Path.Combine(Phone, "Inbox")).Length = 0))
            End Sub)
    End Sub

    <Fact>
    Sub ConvertDateGivesYearMonthAndDayInTwoDigits()
        Run(Sub(form)
                ' Month and day are padded to two digits: "96/1/15" gives "960115" and "96/11/5"
                ' gives "961105".
                Assert.Equal("960115", form.ConvertDate("96/1/15"))
                Assert.Equal("961105", form.ConvertDate("96/11/5"))
                Assert.Equal("961122", form.ConvertDate("96/11/22"))
            End Sub)
    End Sub

End Class
