' Stand-in for the KylixSMS ActiveX control (AxKYLIXSMSLib.AxKylixSMS) and the GSM phone that it drives,
' neither of which can be had here. The phone is a folder: ConnectionParameter is "PORT, SPEED" and PORT
' names the folder (stubs/phone is a template phone to copy). In it: info (Name=value lines), one subfolder
' per SMS folder holding one file per SMS named by its location (number, time, text), sent (one line a
' message sent), ring (a caller's number) and ussd (code=answer lines).
Imports System.Collections.Generic
Imports System.Globalization
Imports System.IO
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.Windows.Forms

Namespace AxKYLIXSMSLib

    Public Class _DKylixSMSEvents_NewCallEvent
        Public status As Integer
        Public number As String
        Public Sub New(ByVal status As Integer, ByVal number As String)
            Me.status = status
            Me.number = number
        End Sub
    End Class

    Public Class _DKylixSMSEvents_NewDeliveryReportEvent
        Public status As Integer
        Public Sub New(ByVal status As Integer)
            Me.status = status
        End Sub
    End Class

    Public Class _DKylixSMSEvents_NewSMSReceivedEvent
    End Class

    Public Class _DKylixSMSEvents_NewUSSDEvent
        Public text As String
        Public Sub New(ByVal text As String)
            Me.text = text
        End Sub
    End Class

    Public Class AxKylixSMS
        Inherits Control
        Implements System.ComponentModel.ISupportInitialize

        Private Const GsmChars As String = "@£$¥èéùìòÇ" & vbLf & "Øø" & vbCr & "ÅåΔ_ΦΓΛΩΠΨΣΘΞÆæßÉ !""#¤%&'()*+,-./0123456789:;<=>?¡ABCDEFGHIJKLMNOPQRSTUVWXYZÄÖÑÜ§¿abcdefghijklmnopqrstuvwxyzäöñüà"
        Private Const GsmExtendedChars As String = "^{}\[~]|€" & vbFormFeed

        Public Event NewCall(ByVal sender As Object, ByVal e As _DKylixSMSEvents_NewCallEvent)
        Public Event NewDeliveryReport(ByVal sender As Object, ByVal e As _DKylixSMSEvents_NewDeliveryReportEvent)
        Public Event NewSMSReceived(ByVal sender As Object, ByVal e As _DKylixSMSEvents_NewSMSReceivedEvent)
        Public Event NewUSSD(ByVal sender As Object, ByVal e As _DKylixSMSEvents_NewUSSDEvent)

        Public Property OcxState As AxHost.State
        Public Property RegisterName As String
        Public Property RegisterCode As String
        Public Property NeedLog As Integer
        Public Property PINCode As String
        Public Property ConnectionMode As Integer
        Public Property ConnectionProtocol As Integer
        Public Property ConnectionParameter As String
        Public Property AutoDeleteAllReport As Integer
        Public Property AutoDeleteNewSMS As Integer
        Public Property RejectIncomingCall As Integer
        Public Property IsConcatenatedSMS As Integer
        Public Property IsFlashSMS As Integer
        Public Property RequestDeliveryReport As Integer
        Public Property SendTimeout As Integer
        Public Property SendRetryTimes As Integer
        Public Property SendInterval As Integer
        Public Property SMSValidity As Integer

        Public Property LastReadSMSFolder As Integer
        Public Property LastReadSMSStatus As Integer
        Public Property LastReadSMSLocation As Integer
        Public Property LastReadSMSTime As String
        Public Property LastReadSMSNumber As String
        Public Property LastReadSMSText As String
        Public Property LastReadSMSConcatenatedInfo As String

        Private WithEvents mPoll As New Timer With {.Interval = 1000}
        Private mPhone As String
        Private mLastError As String = ""
        Private mClockOffset As TimeSpan
        Private mCall As String
        Private mRinging As String
        Private mUSSD As String
        Private mCallEvents As New Queue(Of _DKylixSMSEvents_NewCallEvent)
        Private mToRead As New List(Of String)
        Private mRead As New HashSet(Of String)
        Private mKnown As New HashSet(Of String)

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub

        Private Function Fail(ByVal reason As String) As Integer
            mLastError = reason
            Return -1
        End Function

        Private Function NotConnected() As Boolean
            If mPhone Is Nothing Then mLastError = "Not connected"
            Return mPhone Is Nothing
        End Function

        Public Function GetLastError(ByVal show As Integer) As String
            If show = 1 Then MessageBox.Show(mLastError, "KylixSMS")
            Return mLastError
        End Function

        Public Function Connect() As Integer
            Dim folder As String = (ConnectionParameter & "").Split(","c)(0).Trim()
            If folder = "" OrElse Not Directory.Exists(folder) Then Return Fail("Port " & folder & " not found")
            mPhone = folder
            Dim pin As String = Info("PIN")
            If pin <> "" AndAlso pin <> PINCode Then
                mPhone = Nothing
                Return Fail("Wrong PIN code")
            End If
            mKnown = New HashSet(Of String)(NewMessageFiles())
            mPoll.Start()
            mLastError = ""
            Return 1
        End Function

        Public Function Disconnect() As Integer
            mPoll.Stop()
            mPhone = Nothing
            mCall = Nothing
            mRinging = Nothing
            mUSSD = Nothing
            mCallEvents.Clear()
            Return 1
        End Function

        ' The phone's info file: Name=value lines.
        Private Function Info(ByVal name As String) As String
            If mPhone Is Nothing OrElse Not File.Exists(Path.Combine(mPhone, "info")) Then Return ""
            For Each line As String In File.ReadAllLines(Path.Combine(mPhone, "info"))
                If line.StartsWith(name & "=") Then Return line.Substring(name.Length + 1)
            Next
            Return ""
        End Function

        Public Function GetManufacturer() As String
            Return Info("Manufacturer")
        End Function

        Public Function GetModel() As String
            Return Info("Model")
        End Function

        Public Function GetIMEI() As String
            Return Info("IMEI")
        End Function

        Public Function GetNetworkInfo() As String
            Return Info("Network")
        End Function

        Public Function GetBatteryLevel() As String
            Return Info("Battery")
        End Function

        Public Function GetSignalLevel() As String
            Return Info("Signal")
        End Function

        Public Function GetFirmware() As String
            Return Info("Firmware")
        End Function

        Public Function GetHardware() As String
            Return Info("Hardware")
        End Function

        Public Function GetSMSCNumber() As String
            Return Info("SMSC")
        End Function

        Public Function SetSMSCNumber(ByVal number As String) As Integer
            If NotConnected() Then Return -1
            If Not Regex.IsMatch(number & "", "^\+?[0-9]+$") Then Return Fail("Invalid SMSC number")
            Dim infoFile As String = Path.Combine(mPhone, "info")
            Dim lines As New List(Of String)
            If File.Exists(infoFile) Then lines.AddRange(File.ReadAllLines(infoFile))
            lines.RemoveAll(Function(l) l.StartsWith("SMSC="))
            lines.Add("SMSC=" & number)
            File.WriteAllLines(infoFile, lines)
            Return 1
        End Function

        Public Function GetTime() As String
            If mPhone Is Nothing Then Return ""
            Return (DateTime.Now + mClockOffset).ToString("yyyy/MM/dd HH:mm:ss", CultureInfo.InvariantCulture)
        End Function

        Public Function SetTime(ByVal text As String) As Integer
            If NotConnected() Then Return -1
            Dim time As DateTime
            If Not DateTime.TryParse(text, CultureInfo.InvariantCulture, DateTimeStyles.None, time) Then Return Fail("Invalid date and time")
            mClockOffset = time - DateTime.Now
            Return 1
        End Function

        ' SMS folders: the phone's subfolders, in name order.
        Private Function Folders() As String()
            If mPhone Is Nothing Then Return New String() {}
            Dim names As String() = Directory.GetDirectories(mPhone)
            Array.Sort(names, StringComparer.Ordinal)
            Return names
        End Function

        Public Function GetSMSFolderInfo(ByVal index As Integer) As String
            Dim names As String() = Folders()
            If index < 1 OrElse index > names.Length Then Return ""
            Return Path.GetFileName(names(index - 1))
        End Function

        ' The messages of a folder, by location number.
        Private Function Messages(ByVal folder As String) As String()
            Dim files As String() = Directory.GetFiles(folder)
            files = Array.FindAll(files, Function(f) Regex.IsMatch(Path.GetFileName(f), "^[0-9]+$"))
            Array.Sort(files, Function(a, b) CLng(Path.GetFileName(a)).CompareTo(CLng(Path.GetFileName(b))))
            Return files
        End Function

        Private Function NewMessageFiles() As String()
            Dim names As String() = Folders()
            If names.Length = 0 Then Return New String() {}
            Return Messages(names(0))
        End Function

        Public Function ReadAllSMS(ByVal restart As Integer) As Integer
            If NotConnected() Then Return -1
            If restart = 1 Then
                mToRead.Clear()
                For Each folder As String In Folders()
                    mToRead.AddRange(Messages(folder))
                Next
            End If
            Do While mToRead.Count > 0
                Dim smsFile As String = mToRead(0)
                mToRead.RemoveAt(0)
                If File.Exists(smsFile) Then
                    Dim lines As String() = File.ReadAllLines(smsFile, Encoding.UTF8)
                    LastReadSMSFolder = Array.IndexOf(Folders(), Path.GetDirectoryName(smsFile)) + 1
                    LastReadSMSLocation = CInt(Path.GetFileName(smsFile))
                    LastReadSMSStatus = If(mRead.Add(smsFile), 1, 2)
                    LastReadSMSNumber = If(lines.Length > 0, lines(0), "")
                    LastReadSMSTime = If(lines.Length > 1, lines(1), "")
                    LastReadSMSText = If(lines.Length > 2, String.Join(vbCrLf, lines, 2, lines.Length - 2), "")
                    Dim parts As Integer = CountSMSText(LastReadSMSText)
                    LastReadSMSConcatenatedInfo = If(parts > 1, parts.ToString(), "")
                    Return 1
                End If
            Loop
            Return 0
        End Function

        Public Function DeleteSMS(ByVal folder As Integer, ByVal location As Integer) As Integer
            If NotConnected() Then Return -1
            Dim name As String = GetSMSFolderInfo(folder)
            Dim smsFile As String = Path.Combine(mPhone, name, location.ToString())
            If name = "" OrElse Not File.Exists(smsFile) Then Return Fail("No SMS at folder " & folder & ", location " & location)
            File.Delete(smsFile)
            mRead.Remove(smsFile)
            Return 1
        End Function

        ' The parts a text takes: 160 GSM 7-bit characters a part, 70 for other text; 153 and 67 when concatenated.
        Public Function CountSMSText(ByVal text As String) As Integer
            Dim length As Integer = 0
            Dim onePart As Integer = 160
            Dim part As Integer = 153
            For Each c As Char In text & ""
                If GsmChars.IndexOf(c) >= 0 Then
                    length += 1
                ElseIf GsmExtendedChars.IndexOf(c) >= 0 Then
                    length += 2
                Else
                    onePart = 70
                    part = 67
                End If
            Next
            If onePart = 70 Then length = (text & "").Length
            If length <= onePart Then Return If(length = 0, 0, 1)
            If IsConcatenatedSMS <> 1 Then part = onePart
            Return CInt(Math.Ceiling(length / part))
        End Function

        Public Function SendSMS(ByVal number As String, ByVal text As String) As Integer
            Return Send(number, text, "")
        End Function

        Public Function SendWAPPush(ByVal number As String, ByVal text As String, ByVal url As String) As Integer
            If (url & "") = "" Then Return Fail("No URL")
            Return Send(number, text, url)
        End Function

        Private Function Send(ByVal number As String, ByVal text As String, ByVal url As String) As Integer
            If NotConnected() Then Return -1
            If Not Regex.IsMatch(number & "", "^\+?[0-9]+$") Then Return Fail("Invalid number")
            If (text & "") = "" Then Return Fail("No text")
            Dim line As String = String.Join(vbTab, DateTime.Now.ToString("yyyy/MM/dd HH:mm:ss"), number,
                text.Replace(vbCrLf, "\n").Replace(vbLf, "\n"), url,
                "flash=" & IsFlashSMS & " validity=" & SMSValidity & " report=" & RequestDeliveryReport)
            File.AppendAllText(Path.Combine(mPhone, "sent"), line & vbLf)
            If RequestDeliveryReport = 1 Then RaiseEvent NewDeliveryReport(Me, New _DKylixSMSEvents_NewDeliveryReportEvent(1))
            Return 1
        End Function

        Public Function DialCall(ByVal number As String) As Integer
            If NotConnected() Then Return -1
            If Not Regex.IsMatch(number & "", "^\+?[0-9]+$") Then Return Fail("Invalid number")
            mCall = number
            mCallEvents.Enqueue(New _DKylixSMSEvents_NewCallEvent(2, number))
            Return 1
        End Function

        Public Function AnswerCall() As Integer
            If NotConnected() Then Return -1
            If mRinging Is Nothing Then Return Fail("No incoming call")
            mCall = mRinging
            mRinging = Nothing
            Return 1
        End Function

        Public Function EndCall() As Integer
            If NotConnected() Then Return -1
            Dim number As String = If(mCall, mRinging)
            If number Is Nothing Then Return Fail("No call in progress")
            mCall = Nothing
            mRinging = Nothing
            mCallEvents.Enqueue(New _DKylixSMSEvents_NewCallEvent(6, number))
            Return 1
        End Function

        Public Function SendDTMF(ByVal digits As String) As Integer
            If NotConnected() Then Return -1
            If mCall Is Nothing Then Return Fail("No call in progress")
            If Not Regex.IsMatch(digits & "", "^[0-9*#]+$") Then Return Fail("Invalid DTMF digits")
            Return 1
        End Function

        Public Function DialUSSD(ByVal code As String) As Integer
            If NotConnected() Then Return -1
            If (code & "") = "" Then Return Fail("No USSD code")
            mUSSD = code
            Return 1
        End Function

        ' While connected, looks into the phone once a second: the events of calls made or ended, new SMS, a
        ' ringing call, a USSD answer.
        Private Sub mPoll_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles mPoll.Tick
            Do While mPhone IsNot Nothing AndAlso mCallEvents.Count > 0
                RaiseEvent NewCall(Me, mCallEvents.Dequeue())
            Loop
            If mPhone Is Nothing Then Exit Sub
            For Each smsFile As String In NewMessageFiles()
                If Not mKnown.Contains(smsFile) Then
                    RaiseEvent NewSMSReceived(Me, New _DKylixSMSEvents_NewSMSReceivedEvent())
                    If AutoDeleteNewSMS = 1 AndAlso File.Exists(smsFile) Then File.Delete(smsFile)
                End If
            Next
            mKnown = New HashSet(Of String)(NewMessageFiles())
            If mPhone Is Nothing Then Exit Sub
            Dim ringFile As String = Path.Combine(mPhone, "ring")
            If File.Exists(ringFile) Then
                Dim number As String = File.ReadAllText(ringFile).Trim()
                File.Delete(ringFile)
                If RejectIncomingCall <> 1 Then
                    mRinging = number
                    RaiseEvent NewCall(Me, New _DKylixSMSEvents_NewCallEvent(1, number))
                End If
            End If
            Dim ussdFile As String = Path.Combine(mPhone, "ussd")
            If mUSSD IsNot Nothing AndAlso File.Exists(ussdFile) Then
                For Each line As String In File.ReadAllLines(ussdFile, Encoding.UTF8)
                    If line.StartsWith(mUSSD & "=") Then
                        mUSSD = Nothing
                        RaiseEvent NewUSSD(Me, New _DKylixSMSEvents_NewUSSDEvent(line.Substring(line.IndexOf("="c) + 1)))
                        Exit For
                    End If
                Next
            End If
        End Sub

    End Class

End Namespace
