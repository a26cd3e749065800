Option Explicit On
Option Strict Off

Friend Class Main
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Checked at the start of Timer1, timSmsAuto and timSmsTablighat, each of which returns at
    ''' once while it is True.
    ''' </summary>
    Dim mboolPause As Boolean
    ''' <summary>
    ''' These fields carry one bank notification that arrives as two messages, across iterations of
    ''' InsertPayamakInDatabase. The long message fills the time, date and amount. A later short
    ''' message from the same sender completes the account number and writes one tblSmsBank row. The
    ''' fields are then cleared.
    ''' </summary>
    Dim mstrTimeAnsar, mStrDateAnsar, mStrMablaghAnsar, mStrShomareHesabAnsar

#Region "Function"

    Private Sub AutoDeleteAllReport_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles AutoDeleteAllReport.CheckStateChanged
        KylixSMS.AutoDeleteAllReport = AutoDeleteAllReport.CheckState
    End Sub

    ''' <summary>
    ''' Left-pads a one-digit value to two characters, so "5" becomes "05" while "12" stays "12".
    ''' CLng fails on non-numeric input.
    ''' </summary>
    Function AddZero(ByVal Adad)
        If CLng(Adad) < 10 Then
            AddZero = "0" & Adad
        Else
            AddZero = Adad
        End If
    End Function
    ''' <summary>
    ''' Turns a date written as "yy/m/d" into six digits with no separators. For example, "96/3/7"
    ''' keeps "96", then takes "3" from position 4 up to the next slash and pads it to "03". The
    ''' part after the last slash, "7", becomes "07", giving "960307". The first part must be
    ''' exactly two characters, with the first slash at position 3.
    ''' </summary>
    Function ConvertDate(ByVal dtDate)
        Dim PosDoteh, PosSlash1, tempDate As String
        tempDate = Mid(dtDate, 1, 2)
        ' Searches from position 4, so PosSlash1 is relative: in "96/11/7" it is 3, and
        ' Mid(dtDate, 4, 2) yields "11".
        PosSlash1 = InStr(Mid(dtDate, 4), "/")
        tempDate = tempDate + AddZero(Mid(dtDate, 4, PosSlash1 - 1))
        PosDoteh = InStrRev(dtDate, "/")
        tempDate = tempDate + AddZero(Mid(dtDate, PosDoteh + 1))
        Return tempDate
    End Function
    Private Sub GetSMSFolders()
        SMSFolders.Items.Clear()
        Dim i As Object
        Dim Folder As String
        ' Folder numbers are 1-based. Setting i to 100 on the first empty name makes Next step
        ' past the upper bound, so listing stops at the first gap.
        For i = 1 To 100
            Folder = KylixSMS.GetSMSFolderInfo(i)
            If Folder <> "" Then
                SMSFolders.Items.Add(Folder)
            Else
                i = 100
            End If
        Next i
        ' Requires at least one folder name; DeletePayamak later passes this index + 1 as the
        ' folder number.
        SMSFolders.SelectedIndex = 0
    End Sub
    Private Sub AutoDeleteNewSMS_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles AutoDeleteNewSMS.CheckStateChanged
        KylixSMS.AutoDeleteNewSMS = AutoDeleteNewSMS.CheckState
    End Sub
    Private Sub CallDTMFSend_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CallDTMFSend.Click
        If KylixSMS.SendDTMF(CallDTMF.Text) < 0 Then
            KylixSMS.GetLastError(1)
        Else
            MsgBox("Successful.", MsgBoxStyle.OkOnly)
        End If
    End Sub

    ''' <summary>
    ''' Each step is called directly with Nothing arguments. Connect_Click already calls
    ''' Button1_Click when it succeeds, so after a good reconnect Button1_Click runs twice. Calling
    ''' Button1_Click is what re-enables the polling timers that the send loops turned off before
    ''' failing.
    ''' </summary>
    Private Sub ReConnect()
        Call Disconnect_Click(Nothing, Nothing)
        Call Connect_Click(Nothing, Nothing)
        Call Button1_Click(Nothing, Nothing)
    End Sub
    Private Sub Connect_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Connect.Click
        ' Any error in the property assignments or in Connect is skipped, so a failed connect only
        ' shows up through the return value check below.
        On Error Resume Next
        'the following code can also be used to register
        KylixSMS.RegisterName = "0000000000"
        KylixSMS.RegisterCode = "0000000000000000000000000000000000000000"

        KylixSMS.NeedLog = 1
        KylixSMS.PINCode = PINCode.Text
        ' Combo indexes are 0-based while the control's modes and protocols start at 1.
        KylixSMS.ConnectionMode = ConnectionMode.SelectedIndex + 1
        KylixSMS.ConnectionProtocol = Protocol.SelectedIndex + 1
        KylixSMS.ConnectionParameter = Parameter.Text

        If KylixSMS.Connect() < 1 Then
            KylixSMS.GetLastError(1)
        Else
            Connect.Enabled = False
            Disconnect.Enabled = True
            ' Persisted so that Main_Load can restore the port parameter on the next start.
            My.Settings.portparameter = Parameter.Text
            My.Settings.Save()

            ' Fills the device info, loads the folder list that ReadAllSmsha and
            ' InsertPayamakInDatabase look names up in, then imports pending messages and starts
            ' the timers.
            RefreshInfo_Click(RefreshInfo, New System.EventArgs())
            GetSMSFolders()
            Button1_Click(Nothing, Nothing)
            Me.WindowState = System.Windows.Forms.FormWindowState.Minimized

        End If
    End Sub
    Private Sub DeleteSMS_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles DeleteSMS.Click
        DeletePayamak()
    End Sub
    ''' <summary>
    ''' Deletes the message at the folder and location currently shown in SMSFolders and
    ''' SMSLocation. InsertPayamakInDatabase sets both before each call.
    ''' </summary>
    Private Sub DeletePayamak()
        If KylixSMS.DeleteSMS(SMSFolders.SelectedIndex + 1, SMSLocation.Text) < 1 Then

            KylixSMS.GetLastError(1)
        Else

        End If
    End Sub
    Private Sub DialCall_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles DialCall.Click
        If KylixSMS.DialCall(CallNumber.Text) < 1 Then
            KylixSMS.GetLastError(1)
        Else
            MsgBox("Successful.", MsgBoxStyle.OkOnly)
        End If
    End Sub
    Private Sub DialUSSD_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles DialUSSD.Click
        If KylixSMS.DialUSSD(txUSSD.Text) < 1 Then
            KylixSMS.GetLastError(1)
        Else
            MsgBox("Successful.", MsgBoxStyle.OkOnly)
        End If
    End Sub
    Private Sub Disconnect_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Disconnect.Click
        KylixSMS.Disconnect()
        Connect.Enabled = True
        Disconnect.Enabled = False
    End Sub
    Private Sub EndCall_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles EndCall.Click
        If KylixSMS.EndCall < 1 Then
            KylixSMS.GetLastError(1)
        Else
            MsgBox("Successful.", MsgBoxStyle.OkOnly)
        End If
    End Sub
    ''' <summary>
    ''' Pushes every checkbox's current state into the SMS control, and sets the initial message
    ''' count and WAP URL enablement. SMSValidity index 5 is sent as validity value 6 by SendSms.
    ''' </summary>
    Private Sub Main_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ConnectionMode.SelectedIndex = 0
        Protocol.SelectedIndex = 0
        SMSValidity.SelectedIndex = 5
        AutoDeleteAllReport_CheckStateChanged(AutoDeleteAllReport, New System.EventArgs())
        AutoDeleteNewSMS_CheckStateChanged(AutoDeleteNewSMS, New System.EventArgs())
        RejectIncomingCall_CheckStateChanged(RejectIncomingCall, New System.EventArgs())
        IsConcatenatedSMS_CheckStateChanged(IsConcatenatedSMS, New System.EventArgs())
        IsFlashSMS_CheckStateChanged(IsFlashSMS, New System.EventArgs())
        SMSText_TextChanged(SMSText, New System.EventArgs())
        WAPPush_CheckStateChanged(WAPPush, New System.EventArgs())
        Parameter.Text = My.Settings.portparameter


    End Sub
    ''' <summary>
    ''' Resets the remote command row to "no" before disconnecting, so a pending command is not
    ''' acted on at the next start.
    ''' </summary>
    Private Sub Main_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Call CleareDastoor()
        Disconnect_Click(Disconnect, New System.EventArgs())
    End Sub
    ''' <summary>
    ''' The message count depends on this setting, so it is recomputed here and in the flash handler
    ''' right after the property is set.
    ''' </summary>
    Private Sub IsConcatenatedSMS_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles IsConcatenatedSMS.CheckStateChanged
        KylixSMS.IsConcatenatedSMS = IsConcatenatedSMS.CheckState
        SMSText_TextChanged(SMSText, New System.EventArgs())
    End Sub
    Private Sub IsFlashSMS_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles IsFlashSMS.CheckStateChanged
        KylixSMS.IsFlashSMS = IsFlashSMS.CheckState
        SMSText_TextChanged(SMSText, New System.EventArgs())
    End Sub
    ''' <summary>
    ''' When the control has already rejected the call (Rejected = 1) it only notifies. Otherwise
    ''' the user chooses between answering and hanging up.
    ''' </summary>
    Private Sub KylixSMS_NewIncomingCall(ByVal Number As String, ByVal Rejected As Integer)
        If Rejected = 1 Then
            MsgBox("Incoming call from " & Number & " was rejected automatically.", MsgBoxStyle.OkOnly)
        Else
            If vbYes = MsgBox("Accept incoming call from " & Number, MsgBoxStyle.YesNo, Nothing) Then
                KylixSMS.AnswerCall()
            Else
                KylixSMS.EndCall()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Status 1 hangs up and then sends whatever number and text are currently in SMSNumber and
    ''' SMSText. msg stays empty in that case, so no box is shown. Statuses 2 to 7 get a label, and
    ''' anything else shows "Unknown".
    ''' </summary>
    Private Sub KylixSMS_NewCall(ByVal eventSender As System.Object, ByVal eventArgs As AxKYLIXSMSLib._DKylixSMSEvents_NewCallEvent) Handles KylixSMS.NewCall
        Dim msg As String
        If eventArgs.status = 1 Then
            KylixSMS.EndCall()
            SendSms()
        ElseIf eventArgs.status = 2 Then
            msg = "Outgoing Call"
        ElseIf eventArgs.status = 3 Then
            msg = "Call Start"
        ElseIf eventArgs.status = 4 Then
            msg = "Call End"
        ElseIf eventArgs.status = 5 Then
            msg = "Remote End"
        ElseIf eventArgs.status = 6 Then
            msg = "Local End"
        ElseIf eventArgs.status = 7 Then
            msg = "Established"
        Else
            msg = "Unknown"

        End If
        If msg <> "" Then
            MsgBox(eventArgs.number & " " & msg, MsgBoxStyle.OkOnly)
        End If
    End Sub
    Private Sub KylixSMS_NewDeliveryReport(ByVal eventSender As System.Object, ByVal eventArgs As AxKYLIXSMSLib._DKylixSMSEvents_NewDeliveryReportEvent) Handles KylixSMS.NewDeliveryReport
        If eventArgs.status = 1 Then

        ElseIf eventArgs.status = 2 Then
            Exit Sub

        End If
    End Sub
    ''' <summary>
    ''' Each arriving message reloads the whole list and imports it. InsertPayamakInDatabase deletes
    ''' every listed message from the phone, so the next reload only holds newer ones.
    ''' </summary>
    Private Sub KylixSMS_NewSMSReceived(ByVal eventSender As System.Object, ByVal eventArgs As AxKYLIXSMSLib._DKylixSMSEvents_NewSMSReceivedEvent) Handles KylixSMS.NewSMSReceived

        ReadAllSmsha()
        InsertPayamakInDatabase()
    End Sub
    ''' <summary>
    ''' USSD is shown modally. Its reply box is read after it closes, and a non-empty reply is
    ''' dialed back as the next USSD string.
    ''' </summary>
    Private Sub KylixSMS_NewUSSD(ByVal eventSender As System.Object, ByVal eventArgs As AxKYLIXSMSLib._DKylixSMSEvents_NewUSSDEvent) Handles KylixSMS.NewUSSD
        USSD.txUSSD.Text = eventArgs.text
        USSD.ShowDialog()
        If USSD.txReply.Text <> "" Then KylixSMS.DialUSSD(USSD.txReply.Text)
    End Sub
    Private Sub ReadAllSMS_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ReadAllSMS.Click
        Call ReadAllSmsha()
    End Sub

    ''' <summary>
    ''' Fills SMSList with up to 51 messages. The first ReadAllSMS call passes 1 and later calls
    ''' pass 0, and each call returning 1 leaves one message in the LastReadSMS* properties. The
    ''' first other return value ends the loop by pushing i past 50. Column order is fixed and
    ''' relied on by InsertPayamakInDatabase: 1 folder name, 3 location, 5 number, 7 text.
    ''' </summary>
    Private Sub ReadAllSmsha()
        SMSList.Items.Clear()

        Dim a As Object
        Dim i
        Dim ret As Short
        Dim Folder As String
        Dim ListItem As System.Windows.Forms.ListViewItem
        For i = 0 To 50
            If i = 0 Then
                ret = KylixSMS.ReadAllSMS(1)
            Else
                ret = KylixSMS.ReadAllSMS(0)
            End If
            If ret <> 1 Then

                i = 100

            Else
                ' Column 0 is a 1-based row number, not a phone-side value.
                ListItem = SMSList.Items.Add(i + 1)
                Folder = KylixSMS.GetSMSFolderInfo(KylixSMS.LastReadSMSFolder)
                ListItem.SubItems.Add(Folder)

                ' Status codes 1 to 3 are named; every other value is shown as "Sent".
                a = KylixSMS.LastReadSMSStatus
                If a = 1 Then
                    Folder = "Unread"
                ElseIf a = 2 Then
                    Folder = "Read"
                ElseIf a = 3 Then
                    Folder = "Unsent"
                Else
                    Folder = "Sent"
                End If
                ListItem.SubItems.Add(Folder)

                ListItem.SubItems.Add(KylixSMS.LastReadSMSLocation)

                ListItem.SubItems.Add(KylixSMS.LastReadSMSTime)
                ListItem.SubItems.Add(KylixSMS.LastReadSMSNumber)
                ListItem.SubItems.Add(KylixSMS.LastReadSMSConcatenatedInfo)
                ListItem.SubItems.Add(KylixSMS.LastReadSMSText)
            End If

        Next i
    End Sub
    Private Sub RefreshInfo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles RefreshInfo.Click
        Manufacture.Text = KylixSMS.GetManufacturer
        Model.Text = KylixSMS.GetModel
        IMEI.Text = KylixSMS.GetIMEI
        Network.Text = KylixSMS.GetNetworkInfo
        Battery.Text = KylixSMS.GetBatteryLevel
        Signal.Text = KylixSMS.GetSignalLevel
        Firmware.Text = KylixSMS.GetFirmware
        Time.Text = KylixSMS.GetTime
        SMSC.Text = KylixSMS.GetSMSCNumber
        HW.Text = KylixSMS.GetHardware
    End Sub
    Private Sub RejectIncomingCall_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles RejectIncomingCall.CheckStateChanged
        KylixSMS.RejectIncomingCall = RejectIncomingCall.CheckState
    End Sub
    Private Sub SetSMSC_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SetSMSC.Click
        If KylixSMS.SetSMSCNumber(SMSC.Text) < 0 Then
            KylixSMS.GetLastError(1)
        Else
            MsgBox("Successful.", MsgBoxStyle.OkOnly)
        End If
    End Sub
    Private Sub SetTime_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SetTime.Click
        If KylixSMS.SetTime(Time.Text) < 1 Then
            KylixSMS.GetLastError(1)
        Else
            MsgBox("Successful.", MsgBoxStyle.OkOnly)
        End If
    End Sub
    Private Sub SMSSend_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SMSSend.Click
        Call SendSms()
    End Sub
    ''' <summary>
    ''' Copies the send settings from the form into the control, then sends the current SMSNumber
    ''' and SMSText. All callers fill those two boxes first. Returns 1 when the control reports 1 or
    ''' more and -1 otherwise; every caller tests for = 1. The text boxes are converted implicitly,
    ''' since Option Strict is off.
    ''' </summary>
    Function SendSms()
        Dim ret As Short

        KylixSMS.RequestDeliveryReport = RequestSendReport.CheckState
        KylixSMS.SendTimeout = SendTimeout.Text
        KylixSMS.SendRetryTimes = RetryTimes.Text
        KylixSMS.SendInterval = SendInterval.Text
        KylixSMS.SMSValidity = SMSValidity.SelectedIndex + 1

        ' When WAP push is checked, the URL box is sent along with the number and text instead of
        ' a plain SMS.
        If WAPPush.CheckState Then
            ret = KylixSMS.SendWAPPush(SMSNumber.Text, SMSText.Text, WAPURL.Text)
        Else
            ret = KylixSMS.SendSMS(SMSNumber.Text, SMSText.Text)

        End If

        If ret < 1 Then
            Return (-1)
        Else
            Return (1)
        End If
    End Function
    Private Sub SMSText_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SMSText.TextChanged
        SMSCountText.Text = KylixSMS.CountSMSText(SMSText.Text)
    End Sub
    Private Sub WAPPush_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles WAPPush.CheckStateChanged
        If WAPPush.CheckState Then
            WAPURL.Enabled = True
        Else
            WAPURL.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Handles one tblSikhTarakonesh row per tick, the lowest ID that has fldPeigiri set and fldSms
    ''' still null. Two messages go out for that row. The first sends the provider's details from
    ''' tblSikhKhanom to the row's mobile. The second sends the row's own details to the provider's
    ''' phone and marks the row done. Each success is logged in tblSmsRizeSms.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Dim clsConnection As New DatabaseHelper 'connect to sqlserver
        Dim dtTB, dtTB1 As New System.Data.DataTable

        If mboolPause Then Exit Sub

        If Not My.Computer.Network.IsAvailable Then
            Exit Sub
        End If
        Timer1.Enabled = False

        ' Rows with no provider code could never match tblSikhKhanom, so they are removed before
        ' selecting.
        clsConnection.ExecuteCommand("Delete from tblSikhTarakonesh Where fldCodeKhanom is NUll Or fldCodeKhanom=''")

        dtTB = clsConnection.QueryTable("Select * from tblSikhTarakonesh Where (fldPeigiri IS NOT NULL) AND (fldSms IS NULL) Order by ID")
        Dim rowindex As Long = 0
        If dtTB Is Nothing Then Timer1.Enabled = True : Exit Sub
        Dim lngcount As Long = dtTB.Rows.Count
        If lngcount = 0 Then
            Timer1.Enabled = True
        Else

            Dim strTell2 As String = dtTB.Rows(rowindex)("fldMobile")
            Dim strName2 As String = dtTB.Rows(rowindex)("fldName")
            ' Built from the row's mobile, name, national-code field, provider code with city, and
            ' date, one per line. It goes to the provider in the second pass.
            Dim MatnPeigiri As String = strTell2 & vbCrLf & strName2 & vbCrLf & dtTB.Rows(rowindex)("fldCodeMeli") & vbCrLf & dtTB.Rows(rowindex)("fldCodeKhanom") & " " & dtTB.Rows(rowindex)("fldCity") & vbCrLf & dtTB.Rows(rowindex)("fldDate")

            dtTB1 = clsConnection.QueryTable("Select * from tblSikhKhanom Where fldCode='" & SqlText(dtTB.Rows(rowindex)("fldCodeKhanom")) & "' and fldCity='" & SqlText(dtTB.Rows(rowindex)("fldCity")) & "'")
            ' A provider not in tblSikhKhanom yet: the row waits for the next tick.
            If dtTB1 Is Nothing OrElse dtTB1.Rows.Count = 0 Then Timer1.Enabled = True : Exit Sub
            Dim strtell1 As String = dtTB1.Rows(0)("fldTell")
            Dim strMatn As String
            Dim strName1 As String = dtTB1.Rows(0)("fldName")
            ' Provider name, city, phone, and code with city; sent to the row's mobile in the
            ' first pass.
            strMatn = strName1 & vbCrLf & dtTB1.Rows(0)("fldCity") & vbCrLf & strtell1 & vbCrLf & dtTB.Rows(rowindex)("fldCodeKhanom") & " " & dtTB.Rows(rowindex)("fldCity")
            ' When fldMalek equals this marker, the second message goes to the fixed number
            ' instead of the provider's fldTell. The SMSNumber assignment in the other branch is
            ' overwritten before any send.
            If dtTB1.Rows(0)("fldMalek") = "نمونه" Then
                strtell1 = "09000000000"
            Else
                SMSNumber.Text = strtell1
            End If
            ' Pass 0 sends to the row's mobile and pass 1 to the provider. A failed send exits
            ' both passes, so fldSms stays null and the row is picked again on a later tick.
            For i As Short = 0 To 1

                If i = 0 Then
                    SMSNumber.Text = strTell2
                    SMSText.Text = strMatn
                    If SendSms() = 1 Then

                        clsConnection.ExecuteCommand("INSERT INTO tblSmsRizeSms (fldMatn, fldTell) VALUES  ('" & SqlText(strMatn) & "','" & SqlText(strTell2) & "')")

                        lblError1.Text = "OK1"
                    Else
                        lblError1.Text = "Error1"
                        ReConnect()
                        Exit For
                    End If
                Else
                    SMSNumber.Text = strtell1
                    SMSText.Text = MatnPeigiri
                    ' Held in the mIDAgha field only for the update that follows.
                    mIDAgha = dtTB.Rows(rowindex)("ID")
                    If SendSms() = 1 Then
                        ' Setting fldSms is what stops the SELECT above from returning this row
                        ' again.
                        clsConnection.ExecuteCommand("Update tblSikhTarakonesh Set fldSms='1' Where ID=" & mIDAgha)
                        clsConnection.ExecuteCommand("INSERT INTO tblSmsRizeSms (fldMatn, fldTell) VALUES  ('" & SqlText(MatnPeigiri) & "','" & SqlText(strtell1) & "')")
                        lblError2.Text = "OK2"
                    Else
                        lblError2.Text = "ERROR2"
                        ReConnect()
                        Exit For
                    End If


                End If

                Timer1.Enabled = True
            Next i
        End If

    End Sub
    Dim mIDAgha As Long
    ''' <summary>
    ''' Imports pending messages, then starts all four polling timers. ReConnect relies on this to
    ''' restart the timers after a failed send.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        Call ReadAllSmsha()
        Call InsertPayamakInDatabase()
        timSmsAuto.Enabled = True
        Timer1.Enabled = True
        timBank.Enabled = True
        timSmsTablighat.Enabled = True
    End Sub
    Private Sub Button2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Click
        Call InsertPayamakInDatabase()
    End Sub
    ''' <summary>
    ''' Walks SMSList from ReadAllSmsha. Every message goes into tblChert as raw text, except a bank
    ''' message whose ID works out to exactly 0, which gets no table row at all. Messages from one
    ''' of three sender suffixes also yield a tblSmsBank row with amount, date and time cut from
    ''' fixed positions or markers in the text. Every message is deleted from the phone afterwards,
    ''' whatever branch it took.
    ''' </summary>
    Private Sub InsertPayamakInDatabase()
        Dim Matn As String
        Dim mablaPayam As String
        Dim mablagh As String
        Dim ID2 As Integer
        Dim itemcount As Integer = SMSList.Items.Count
        Dim ID As Integer
        Dim strLocation As String
        Dim strNumber As String
        Dim Bank As String
        Dim PosKalameMoavagh As Integer
        Dim PosRial As Integer
        Dim i As Integer
        Dim Tarikh As String
        Dim PosEgozariShode As Integer
        Dim strManabe As String
        For i = 0 To itemcount - 1

            ' Apostrophes are removed so the text can sit inside the quoted SQL literals below.
            Matn = SMSList.Items(i).SubItems(7).Text.Replace("'", "")
            strLocation = SMSList.Items(i).SubItems(3).Text
            strNumber = SMSList.Items(i).SubItems(5).Text

            ' Mid(strNumber, Len - 7, 8) takes the last eight characters; for a 12-character
            ' number that is characters 5 to 12.
            If Len(strNumber) > 7 Then
                If Mid(strNumber, Len(strNumber) - 7, 8) = "06423923" Then
                    If Matn.Length < 10 Then
                        ' strManabe is local and holds the text after the marker from an earlier
                        ' long message in this same run. A short follow-up from this sender
                        ' completes the account number and flushes the saved time, date and amount
                        ' as one row.
                        strManabe = strManabe + Matn
                        mStrShomareHesabAnsar = strManabe
                        Dim clsConnection1 As New RetryingDatabaseHelper 'connect to sqlserver
                        clsConnection1.ExecuteCommand("INSERT INTO tblSmsBank (fldMablagh, fldDate, fldTime,fldBank,fldShomareHesab) VALUES('" & mStrMablaghAnsar & "','" & mStrDateAnsar & "','" & mstrTimeAnsar & "','" & "ansar" & "','" & mStrShomareHesabAnsar & "') ")
                        Label25.Text = ""
                        mStrDateAnsar = ""
                        mStrMablaghAnsar = ""
                        mStrShomareHesabAnsar = ""
                        mstrTimeAnsar = ""
                    End If
                End If
            End If

            ' Texts of 20 characters or fewer, and numbers of 7 or fewer, go straight to tblChert.
            If Len(Matn) > 20 And Len(strNumber) > 7 Then

                Bank = ""
                If Mid(strNumber, Len(strNumber) - 7, 8) = "20004000" Then
                    Bank = "meli"
                End If
                If Mid(strNumber, Len(strNumber) - 7, 8) = "20004008" Then
                    Bank = "saderat"
                End If
                If Mid(strNumber, Len(strNumber) - 7, 8) = "06423923" Then
                    Bank = "ansar"
                End If
                If Bank = "meli" Or Bank = "saderat" Or Bank = "ansar" Then
                    ' Defaults: the last five characters are taken as the time. The four
                    ' characters that end five before the end are taken as the date; in a
                    ' 40-character text these are characters 36–40 and 31–34.
                    mablaPayam = Mid$(Matn, Len(Matn) - 4, 5)
                    Tarikh = Mid$(Matn, Len(Matn) - 9, 4)
                    'ansar
                    If Bank = "ansar" Then
                        ' For the third suffix, the time is the five characters starting two
                        ' before the first colon, so a colon at 30 gives characters 28–32. The
                        ' date is the seven starting two before the first slash, which is passed
                        ' through ConvertDate.
                        PosEgozariShode = InStr(Matn, ":")
                        If PosEgozariShode > 0 Then
                            mablaPayam = Mid$(Matn, PosEgozariShode - 2, 5)

                        End If

                        PosEgozariShode = InStr(Matn, "/")
                        If PosEgozariShode > 0 Then
                            Tarikh = Mid$(Matn, PosEgozariShode - 2, 7)
                            mstrTimeAnsar = mablaPayam
                            mStrDateAnsar = ConvertDate(Tarikh)
                        End If

                    End If

                    If Bank = "meli" Then
                        ' The amount is assumed to start at a fixed position (17, or 20 for the
                        ' other two senders) and end just before the first "+". With "+" at 25, ID
                        ' is 8, and characters 17–24 are taken for the first sender. With no "+",
                        ' InStr gives 0 and ID goes negative.
                        ID = InStr(Matn, "+") - 17
                    End If
                    If Bank = "saderat" Then
                        ID = InStr(Matn, "+") - 20
                    End If
                    If Bank = "ansar" Then
                        ID = InStr(Matn, "+") - 20
                    End If

                    If Bank = "ansar" Then
                        ' Everything after this two-character marker is kept in strManabe for the
                        ' short follow-up message.
                        PosEgozariShode = InStr(Matn, "از")
                        If PosEgozariShode > 0 Then
                            strManabe = Mid$(Matn, PosEgozariShode + 2)
                        End If
                    End If

                    If Bank = "ansar" Then
                        'mablagh Ansar 

                        PosKalameMoavagh = InStr(Matn, "وار")
                        If PosKalameMoavagh > 0 Then
                            ' Looks 24 characters past the marker, takes 15 characters, and cuts
                            ' before the second marker. Math.Max keeps the length at 0 when that
                            ' marker is missing, which gives an empty amount instead of an error.
                            mablagh = Mid$(Matn, PosKalameMoavagh + 24, 15)
                            PosRial = InStr(mablagh, "ري")
                            mablagh = Mid$(mablagh, 1, Math.Max(PosRial - 1, 0)).Replace(",", "")
                            mStrMablaghAnsar = mablagh
                        End If
                        'ansar end

                    End If
                    ' For the third suffix, mablagh is not recomputed here. It keeps the
                    ' marker-step value, and because it is declared outside the loop it is not
                    ' reset between messages. ID exactly 0 matches neither branch, so such a
                    ' message is only deleted.
                    If ID > 0 Then
                        If Bank = "meli" Then
                            mablagh = Replace(Mid$(Matn, 17, ID), ",", "")
                        End If
                        If Bank = "saderat" Then
                            mablagh = Replace(Mid$(Matn, 20, ID), ",", "")
                        End If

                        Dim clsConnection2 As New RetryingDatabaseHelper 'connect to sqlserver

                        ' The stored date is the literal "96" followed by Tarikh.
                        clsConnection2.ExecuteCommand("INSERT INTO tblSmsBank (fldMablagh, fldDate, fldTime,fldBank) VALUES('" & mablagh & "','" & "96" & Tarikh & "','" & mablaPayam & "','" & Bank & "') ")
                        clsConnection2.ExecuteCommand("INSERT INTO tblChert (fldMatn,fldMobile) VALUES(N'" & Matn & "','" & SqlText(strNumber) & "') ")

                    ElseIf ID < 0 Then
                        ' A text with no usable "+" is read as the span between the first colon
                        ' and the first dash. With ":" at 10 and "-" at 20, characters 11–19 are
                        ' trimmed and stored with a leading "-", without a bank label.
                        ID2 = InStr(Matn, ":") + 1
                        ID = InStr(Matn, "-") - ID2
                        If ID > 0 Then
                            mablagh = Replace(Mid$(Matn, ID2, ID), ",", "").Trim
                            mablagh = "-" & mablagh
                            Dim clsConnection3 As New RetryingDatabaseHelper 'connect to sqlserver

                            clsConnection3.ExecuteCommand("INSERT INTO tblSmsBank (fldMablagh, fldDate, fldTime) VALUES('" & mablagh & "','" & "96" & Tarikh & "','" & mablaPayam & "' ) ")

                            clsConnection3.ExecuteCommand("INSERT INTO tblChert (fldMatn,fldMobile) VALUES(N'" & Matn & "','" & SqlText(strNumber) & "') ")
                        Else
                            Dim clsConnection As New RetryingDatabaseHelper 'connect to sqlserver
                            clsConnection.ExecuteCommand("INSERT INTO tblChert (fldMatn,fldMobile) VALUES(N'" & Matn & "','" & SqlText(strNumber) & "') ")
                        End If
                    End If

                Else
                    Dim clsConnection As New RetryingDatabaseHelper 'connect to sqlserver
                    clsConnection.ExecuteCommand("INSERT INTO tblChert (fldMatn,fldMobile) VALUES(N'" & Matn & "','" & SqlText(strNumber) & "') ")
                End If


            Else
                Dim clsConnection As New RetryingDatabaseHelper 'connect to sqlserver
                clsConnection.ExecuteCommand("INSERT INTO tblChert (fldMatn,fldMobile) VALUES(N'" & Matn & "','" & SqlText(strNumber) & "') ")
            End If

            ' Restores the folder by matching the name in column 1 against SMSFolders, so
            ' GetSMSFolders must have filled it in the same order.
            SMSFolders.SelectedIndex = SMSFolders.Items.IndexOf(SMSList.Items(i).SubItems(1).Text)
            SMSLocation.Text = strLocation
            DeletePayamak()
        Next i
    End Sub
    ''' <summary>
    ''' Copies every tblSmsBank row whose fldSave is set but not 'True' into tblSikhHesab, keeping
    ''' the source ID in fldIDHesabOffline, and then marks it saved. Under SQL comparison rules,
    ''' NULL fldSave rows are not matched here; timBank handles those.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If My.Computer.Network.IsAvailable Then
            Dim clsConnection As New DatabaseHelper
            Dim clsConnection2 As New RetryingDatabaseHelper
            Dim dtTB2 As New System.Data.DataTable
            If My.Computer.Network.IsAvailable Then
                dtTB2 = clsConnection2.QueryTable("Select * from tblSmsBank Where fldSave<>'True'")
                Dim lngcount2 As Long = dtTB2.Rows.Count
                Dim row As System.Data.DataRow
                For i As Long = 0 To lngcount2 - 1
                    row = dtTB2.Rows(i)
                    clsConnection.ExecuteCommand("INSERT INTO tblSikhHesab (fldMablagh, fldDate, fldTime, fldIDHesabOffline,fldBank) VALUES('" & SqlText(row("fldMablagh")) & "','" & SqlText(row("fldDate")) & "','" & SqlText(row("fldTime")) & "','" & row("ID") & "','" & SqlText(row("fldBank")) & "' )")
                    clsConnection2.ExecuteCommand("Update tblSmsBank Set fldSave='True' Where ID=" & row("ID"))

                Next
            End If
        End If
    End Sub
    ''' <summary>
    ''' Moves at most one tblSmsBank row with a NULL fldSave per tick into tblSikhHesab, then marks
    ''' it 'True' so it is not copied again. The timer stays off while this runs and is turned back
    ''' on at the end, even when the network is down.
    ''' </summary>
    Private Sub timBank_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles timBank.Tick
        If My.Computer.Network.IsAvailable Then
            Dim clsConnection As New DatabaseHelper
            Dim clsConnection2 As New RetryingDatabaseHelper
            Dim dtTB2 As New System.Data.DataTable
            timBank.Enabled = False
            If My.Computer.Network.IsAvailable Then
                dtTB2 = clsConnection2.QueryTable("Select * from tblSmsBank Where fldSave Is NUll")
                Dim lngcount2 As Long = dtTB2.Rows.Count
                If lngcount2 > 0 Then
                    Dim row As System.Data.DataRow
                    row = dtTB2.Rows(0)
                    clsConnection.ExecuteCommand("INSERT INTO tblSikhHesab (fldMablagh, fldDate, fldTime, fldIDHesabOffline,fldBank) VALUES('" & SqlText(row("fldMablagh")) & "','" & SqlText(row("fldDate")) & "','" & SqlText(row("fldTime")) & "','" & row("ID") & "','" & SqlText(row("fldBank")) & "' )")
                    clsConnection2.ExecuteCommand("Update tblSmsBank Set fldSave='True' Where ID=" & row("ID"))
                End If
            End If
        End If
        timBank.Enabled = True
    End Sub

    ''' <summary>
    ''' Polls tblTanzimateKol for a command written by DastoorBeGsm or another client: "connect",
    ''' "end" or "restart". Any other value, such as the "no" that CleareDastoor writes, does
    ''' nothing.
    ''' </summary>
    Private Sub timDastoor_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles timDastoor.Tick

        Dim dtTBDastoor As New System.Data.DataTable
        Dim clsConnection2 As New RetryingDatabaseHelper
        Dim strDastoor As String
        dtTBDastoor = clsConnection2.QueryTable("Select fldMeghdar from tblTanzimateKol Where fldType='dastoorsms'")

        If dtTBDastoor.Rows.Count > 0 Then

            strDastoor = dtTBDastoor.Rows(0)("fldMeghdar")

            If strDastoor = "connect" Then
                Connect_Click(Nothing, Nothing)
                CleareDastoor()
            End If

            ' The command is reset before End and Application.Restart because both stop this
            ' instance at once. A restarted instance would otherwise read the same command again.
            If strDastoor = "end" Then
                CleareDastoor()
                End
            End If

            If strDastoor = "restart" Then
                CleareDastoor()
                Application.Restart()

            End If

        End If


    End Sub
    Private Sub CleareDastoor()
        Dim clsConnection As New RetryingDatabaseHelper
        clsConnection.ExecuteCommand("Update tblTanzimateKol set fldMeghdar='no' Where fldType='dastoorsms'")
    End Sub

    ''' <summary>
    ''' Sends one 'nosend' row from tblSmsRizeSms per tick, lowest ID first, and marks it 'sent' on
    ''' success. Timer1 queues rows into this table. The second loop pass only re-enables the timer;
    ''' after a failure ReConnect restarts it via Button1_Click.
    ''' </summary>
    Private Sub timSmsAuto_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles timSmsAuto.Tick


        Dim clsConnection As New DatabaseHelper 'connect to sqlserver
        Dim dtTB As New System.Data.DataTable
        Dim lngIdSms As Long

        If mboolPause Then Exit Sub
        timSmsAuto.Enabled = False

        dtTB = clsConnection.QueryTable("SELECT    ID, fldMatn, fldTell, fldVaziat FROM         tblSmsRizeSms where fldvaziat='nosend' order by id")
        Dim rowindex As Long = 0
        If dtTB Is Nothing Then timSmsAuto.Enabled = True : Exit Sub
        Dim lngcount As Long = dtTB.Rows.Count
        If lngcount = 0 Then
            timSmsAuto.Enabled = True
        Else

            Dim strTell2 As String = dtTB.Rows(rowindex)("fldTell")
            Dim strMatn As String = dtTB.Rows(rowindex)("fldMatn")
            lngIdSms = dtTB.Rows(rowindex)("id")

            For i As Short = 0 To 1

                If i = 0 Then
                    SMSNumber.Text = strTell2
                    SMSText.Text = strMatn
                    If SendSms() = 1 Then

                        clsConnection.ExecuteCommand("UPDATE    tblSmsRizeSms SET fldVaziat='sent' Where id=" & lngIdSms)

                        lblError1.Text = "OK1"
                    Else
                        lblError1.Text = "Error1"
                        ReConnect()
                        Exit For
                    End If
                End If

                timSmsAuto.Enabled = True
            Next i
        End If
    End Sub

    Private Sub timSmsTablighat_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles timSmsTablighat.Tick

        Dim clsConnection As New DatabaseHelper 'connect to sqlserver
        Dim dtTB As New System.Data.DataTable

        If mboolPause Then Exit Sub
        timSmsTablighat.Enabled = False

        dtTB = clsConnection.QueryTable("SELECT ID, fldMatn, fldTell, fldVaziat FROM tblSmsTablighat where fldVaziat='nosend' order by ID")
        If dtTB Is Nothing Then timSmsTablighat.Enabled = True : Exit Sub
        If dtTB.Rows.Count > 0 Then
            SMSNumber.Text = dtTB.Rows(0)("fldTell")
            SMSText.Text = dtTB.Rows(0)("fldMatn")
            If SendSms() = 1 Then
                clsConnection.ExecuteCommand("UPDATE tblSmsTablighat SET fldVaziat='sent' Where ID=@ID", dtTB.Rows(0)("ID"))
            Else
                ReConnect()
            End If
        End If
        timSmsTablighat.Enabled = True
    End Sub
#End Region
    ''' <summary>
    ''' Writes a command value that timDastoor picks up on its next tick.
    ''' </summary>
    Sub DastoorBeGsm(ByVal Namedastoor)
        Dim clsconnection As New DatabaseHelper
        clsconnection.ExecuteCommand("Update tblTanzimateKol set fldMeghdar='" & SqlText(Namedastoor) & "' Where fldType='dastoorsms'")
    End Sub
    Private Sub Main_LocationChanged(sender As Object, e As EventArgs) Handles Me.LocationChanged

    End Sub
    Private Sub Label25_Click(sender As System.Object, e As System.EventArgs)
        Label25.Text = ""
    End Sub

    Private Sub RejectIncomingCall_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RejectIncomingCall.CheckedChanged

    End Sub

    ''' <summary>
    ''' Joining with "" turns Nothing into an empty string. Doubling each apostrophe lets the value
    ''' sit inside a single-quoted SQL literal.
    ''' </summary>
    Private Function SqlText(ByVal value As Object) As String
        Dim text As String = CStr(value & "")
        Return text.Replace("'", "''")
    End Function
End Class
