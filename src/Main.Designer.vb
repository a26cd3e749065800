<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class Main
#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub
    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents _SMSList_ColumnHeader_1 As System.Windows.Forms.ColumnHeader
    Public WithEvents _SMSList_ColumnHeader_2 As System.Windows.Forms.ColumnHeader
    Public WithEvents _SMSList_ColumnHeader_3 As System.Windows.Forms.ColumnHeader
    Public WithEvents _SMSList_ColumnHeader_4 As System.Windows.Forms.ColumnHeader
    Public WithEvents _SMSList_ColumnHeader_5 As System.Windows.Forms.ColumnHeader
    Public WithEvents _SMSList_ColumnHeader_6 As System.Windows.Forms.ColumnHeader
    Public WithEvents _SMSList_ColumnHeader_7 As System.Windows.Forms.ColumnHeader
    Public WithEvents _SMSList_ColumnHeader_8 As System.Windows.Forms.ColumnHeader
    Public WithEvents SMSList As System.Windows.Forms.ListView
    Public WithEvents Protocol As System.Windows.Forms.ComboBox
    Public WithEvents KylixSMS As AxKYLIXSMSLib.AxKylixSMS
    Public WithEvents WAPURL As System.Windows.Forms.TextBox
    Public WithEvents WAPPush As System.Windows.Forms.CheckBox
    Public WithEvents ReadAllSMS As System.Windows.Forms.Button
    Public WithEvents SetSMSC As System.Windows.Forms.Button
    Public WithEvents DeleteSMS As System.Windows.Forms.Button
    Public WithEvents SMSLocation As System.Windows.Forms.TextBox
    Public WithEvents SMSC As System.Windows.Forms.TextBox
    Public WithEvents SMSFolders As System.Windows.Forms.ComboBox
    Public WithEvents SMSValidity As System.Windows.Forms.ComboBox
    Public WithEvents RetryTimes As System.Windows.Forms.TextBox
    Public WithEvents SendInterval As System.Windows.Forms.TextBox
    Public WithEvents SendTimeout As System.Windows.Forms.TextBox
    Public WithEvents AutoDeleteAllReport As System.Windows.Forms.CheckBox
    Public WithEvents AutoDeleteNewSMS As System.Windows.Forms.CheckBox
    Public WithEvents RequestSendReport As System.Windows.Forms.CheckBox
    Public WithEvents IsFlashSMS As System.Windows.Forms.CheckBox
    Public WithEvents IsConcatenatedSMS As System.Windows.Forms.CheckBox
    Public WithEvents SMSText As System.Windows.Forms.TextBox
    Public WithEvents SMSSend As System.Windows.Forms.Button
    Public WithEvents SMSNumber As System.Windows.Forms.TextBox
    Public WithEvents Label22 As System.Windows.Forms.Label
    Public WithEvents Label21 As System.Windows.Forms.Label
    Public WithEvents Label20 As System.Windows.Forms.Label
    Public WithEvents Label19 As System.Windows.Forms.Label
    Public WithEvents Label18 As System.Windows.Forms.Label
    Public WithEvents Label17 As System.Windows.Forms.Label
    Public WithEvents Label16 As System.Windows.Forms.Label
    Public WithEvents Label15 As System.Windows.Forms.Label
    Public WithEvents SMSCountText As System.Windows.Forms.Label
    Public WithEvents SMS As System.Windows.Forms.GroupBox
    Public WithEvents DialCall As System.Windows.Forms.Button
    Public WithEvents DialUSSD As System.Windows.Forms.Button
    Public WithEvents txUSSD As System.Windows.Forms.TextBox
    Public WithEvents RejectIncomingCall As System.Windows.Forms.CheckBox
    Public WithEvents EndCall As System.Windows.Forms.Button
    Public WithEvents CallDTMFSend As System.Windows.Forms.Button
    Public WithEvents CallDTMF As System.Windows.Forms.TextBox
    Public WithEvents CallNumber As System.Windows.Forms.TextBox
    Public WithEvents Label24 As System.Windows.Forms.Label
    Public WithEvents Label13 As System.Windows.Forms.Label
    Public WithEvents Label12 As System.Windows.Forms.Label
    Public WithEvents VoiceCall As System.Windows.Forms.GroupBox
    Public WithEvents PINCode As System.Windows.Forms.TextBox
    Public WithEvents Parameter As System.Windows.Forms.TextBox
    Public WithEvents ConnectionMode As System.Windows.Forms.ComboBox
    Public WithEvents Connect As System.Windows.Forms.Button
    Public WithEvents Disconnect As System.Windows.Forms.Button
    Public WithEvents Label23 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Connection As System.Windows.Forms.GroupBox
    Public WithEvents HW As System.Windows.Forms.TextBox
    Public WithEvents Manufacture As System.Windows.Forms.TextBox
    Public WithEvents Model As System.Windows.Forms.TextBox
    Public WithEvents IMEI As System.Windows.Forms.TextBox
    Public WithEvents Network As System.Windows.Forms.TextBox
    Public WithEvents Battery As System.Windows.Forms.TextBox
    Public WithEvents Signal As System.Windows.Forms.TextBox
    Public WithEvents Firmware As System.Windows.Forms.TextBox
    Public WithEvents RefreshInfo As System.Windows.Forms.Button
    Public WithEvents SetTime As System.Windows.Forms.Button
    Public WithEvents Time As System.Windows.Forms.TextBox
    Public WithEvents Label14 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents Label9 As System.Windows.Forms.Label
    Public WithEvents Label10 As System.Windows.Forms.Label
    Public WithEvents Label11 As System.Windows.Forms.Label
    Public WithEvents Information As System.Windows.Forms.GroupBox
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Main))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.SMSList = New System.Windows.Forms.ListView()
        Me._SMSList_ColumnHeader_1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me._SMSList_ColumnHeader_2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me._SMSList_ColumnHeader_3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me._SMSList_ColumnHeader_4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me._SMSList_ColumnHeader_5 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me._SMSList_ColumnHeader_6 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me._SMSList_ColumnHeader_7 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me._SMSList_ColumnHeader_8 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Protocol = New System.Windows.Forms.ComboBox()
        Me.SMS = New System.Windows.Forms.GroupBox()
        Me.lblConnect = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.KylixSMS = New AxKYLIXSMSLib.AxKylixSMS()
        Me.WAPURL = New System.Windows.Forms.TextBox()
        Me.WAPPush = New System.Windows.Forms.CheckBox()
        Me.ReadAllSMS = New System.Windows.Forms.Button()
        Me.SetSMSC = New System.Windows.Forms.Button()
        Me.DeleteSMS = New System.Windows.Forms.Button()
        Me.SMSLocation = New System.Windows.Forms.TextBox()
        Me.SMSC = New System.Windows.Forms.TextBox()
        Me.SMSFolders = New System.Windows.Forms.ComboBox()
        Me.SMSValidity = New System.Windows.Forms.ComboBox()
        Me.RetryTimes = New System.Windows.Forms.TextBox()
        Me.SendInterval = New System.Windows.Forms.TextBox()
        Me.SendTimeout = New System.Windows.Forms.TextBox()
        Me.AutoDeleteAllReport = New System.Windows.Forms.CheckBox()
        Me.AutoDeleteNewSMS = New System.Windows.Forms.CheckBox()
        Me.RequestSendReport = New System.Windows.Forms.CheckBox()
        Me.IsFlashSMS = New System.Windows.Forms.CheckBox()
        Me.IsConcatenatedSMS = New System.Windows.Forms.CheckBox()
        Me.SMSText = New System.Windows.Forms.TextBox()
        Me.SMSSend = New System.Windows.Forms.Button()
        Me.SMSNumber = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.SMSCountText = New System.Windows.Forms.Label()
        Me.VoiceCall = New System.Windows.Forms.GroupBox()
        Me.DialCall = New System.Windows.Forms.Button()
        Me.DialUSSD = New System.Windows.Forms.Button()
        Me.txUSSD = New System.Windows.Forms.TextBox()
        Me.RejectIncomingCall = New System.Windows.Forms.CheckBox()
        Me.EndCall = New System.Windows.Forms.Button()
        Me.CallDTMFSend = New System.Windows.Forms.Button()
        Me.CallDTMF = New System.Windows.Forms.TextBox()
        Me.CallNumber = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Connection = New System.Windows.Forms.GroupBox()
        Me.PINCode = New System.Windows.Forms.TextBox()
        Me.Parameter = New System.Windows.Forms.TextBox()
        Me.ConnectionMode = New System.Windows.Forms.ComboBox()
        Me.Connect = New System.Windows.Forms.Button()
        Me.Disconnect = New System.Windows.Forms.Button()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Information = New System.Windows.Forms.GroupBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.HW = New System.Windows.Forms.TextBox()
        Me.Manufacture = New System.Windows.Forms.TextBox()
        Me.Model = New System.Windows.Forms.TextBox()
        Me.IMEI = New System.Windows.Forms.TextBox()
        Me.Network = New System.Windows.Forms.TextBox()
        Me.Battery = New System.Windows.Forms.TextBox()
        Me.Signal = New System.Windows.Forms.TextBox()
        Me.Firmware = New System.Windows.Forms.TextBox()
        Me.RefreshInfo = New System.Windows.Forms.Button()
        Me.SetTime = New System.Windows.Forms.Button()
        Me.Time = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.timBank = New System.Windows.Forms.Timer(Me.components)
        Me.timSmsTablighat = New System.Windows.Forms.Timer(Me.components)
        Me.Button3 = New System.Windows.Forms.Button()
        Me.lblError1 = New System.Windows.Forms.Label()
        Me.lblError2 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.TextBox()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.timDastoor = New System.Windows.Forms.Timer(Me.components)
        Me.timSmsAuto = New System.Windows.Forms.Timer(Me.components)
        Me.SMS.SuspendLayout()
        CType(Me.KylixSMS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.VoiceCall.SuspendLayout()
        Me.Connection.SuspendLayout()
        Me.Information.SuspendLayout()
        Me.SuspendLayout()
        '
        'SMSList
        '
        Me.SMSList.BackColor = System.Drawing.SystemColors.Window
        Me.SMSList.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.SMSList.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me._SMSList_ColumnHeader_1, Me._SMSList_ColumnHeader_2, Me._SMSList_ColumnHeader_3, Me._SMSList_ColumnHeader_4, Me._SMSList_ColumnHeader_5, Me._SMSList_ColumnHeader_6, Me._SMSList_ColumnHeader_7, Me._SMSList_ColumnHeader_8})
        Me.SMSList.ForeColor = System.Drawing.SystemColors.WindowText
        Me.SMSList.FullRowSelect = True
        Me.SMSList.GridLines = True
        Me.SMSList.HideSelection = False
        Me.SMSList.LabelEdit = True
        Me.SMSList.Location = New System.Drawing.Point(12, 324)
        Me.SMSList.Name = "SMSList"
        Me.SMSList.Size = New System.Drawing.Size(769, 193)
        Me.SMSList.TabIndex = 68
        Me.SMSList.UseCompatibleStateImageBehavior = False
        Me.SMSList.View = System.Windows.Forms.View.Details
        '
        '_SMSList_ColumnHeader_1
        '
        Me._SMSList_ColumnHeader_1.Text = "SN"
        Me._SMSList_ColumnHeader_1.Width = 48
        '
        '_SMSList_ColumnHeader_2
        '
        Me._SMSList_ColumnHeader_2.Text = "Folder"
        Me._SMSList_ColumnHeader_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._SMSList_ColumnHeader_2.Width = 142
        '
        '_SMSList_ColumnHeader_3
        '
        Me._SMSList_ColumnHeader_3.Text = "Status"
        Me._SMSList_ColumnHeader_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._SMSList_ColumnHeader_3.Width = 95
        '
        '_SMSList_ColumnHeader_4
        '
        Me._SMSList_ColumnHeader_4.Text = "Location"
        Me._SMSList_ColumnHeader_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._SMSList_ColumnHeader_4.Width = 97
        '
        '_SMSList_ColumnHeader_5
        '
        Me._SMSList_ColumnHeader_5.Text = "Time"
        Me._SMSList_ColumnHeader_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._SMSList_ColumnHeader_5.Width = 212
        '
        '_SMSList_ColumnHeader_6
        '
        Me._SMSList_ColumnHeader_6.Text = "Number"
        Me._SMSList_ColumnHeader_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._SMSList_ColumnHeader_6.Width = 183
        '
        '_SMSList_ColumnHeader_7
        '
        Me._SMSList_ColumnHeader_7.Text = "Concatenated"
        Me._SMSList_ColumnHeader_7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._SMSList_ColumnHeader_7.Width = 142
        '
        '_SMSList_ColumnHeader_8
        '
        Me._SMSList_ColumnHeader_8.Text = "                              Message"
        Me._SMSList_ColumnHeader_8.Width = 1129
        '
        'Protocol
        '
        Me.Protocol.BackColor = System.Drawing.SystemColors.Window
        Me.Protocol.Cursor = System.Windows.Forms.Cursors.Default
        Me.Protocol.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Protocol.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Protocol.Items.AddRange(New Object() {"AT Command", "Nokia FBus", "Nokia MBus"})
        Me.Protocol.Location = New System.Drawing.Point(76, 55)
        Me.Protocol.Name = "Protocol"
        Me.Protocol.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Protocol.Size = New System.Drawing.Size(133, 21)
        Me.Protocol.TabIndex = 64
        '
        'SMS
        '
        Me.SMS.BackColor = System.Drawing.SystemColors.Control
        Me.SMS.Controls.Add(Me.lblConnect)
        Me.SMS.Controls.Add(Me.Button1)
        Me.SMS.Controls.Add(Me.KylixSMS)
        Me.SMS.Controls.Add(Me.WAPURL)
        Me.SMS.Controls.Add(Me.WAPPush)
        Me.SMS.Controls.Add(Me.ReadAllSMS)
        Me.SMS.Controls.Add(Me.SetSMSC)
        Me.SMS.Controls.Add(Me.DeleteSMS)
        Me.SMS.Controls.Add(Me.SMSLocation)
        Me.SMS.Controls.Add(Me.SMSC)
        Me.SMS.Controls.Add(Me.SMSFolders)
        Me.SMS.Controls.Add(Me.SMSValidity)
        Me.SMS.Controls.Add(Me.RetryTimes)
        Me.SMS.Controls.Add(Me.SendInterval)
        Me.SMS.Controls.Add(Me.SendTimeout)
        Me.SMS.Controls.Add(Me.AutoDeleteAllReport)
        Me.SMS.Controls.Add(Me.AutoDeleteNewSMS)
        Me.SMS.Controls.Add(Me.RequestSendReport)
        Me.SMS.Controls.Add(Me.IsFlashSMS)
        Me.SMS.Controls.Add(Me.IsConcatenatedSMS)
        Me.SMS.Controls.Add(Me.SMSText)
        Me.SMS.Controls.Add(Me.SMSSend)
        Me.SMS.Controls.Add(Me.SMSNumber)
        Me.SMS.Controls.Add(Me.Label22)
        Me.SMS.Controls.Add(Me.Label21)
        Me.SMS.Controls.Add(Me.Label20)
        Me.SMS.Controls.Add(Me.Label19)
        Me.SMS.Controls.Add(Me.Label18)
        Me.SMS.Controls.Add(Me.Label17)
        Me.SMS.Controls.Add(Me.Label16)
        Me.SMS.Controls.Add(Me.Label15)
        Me.SMS.Controls.Add(Me.SMSCountText)
        Me.SMS.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SMS.Location = New System.Drawing.Point(236, 4)
        Me.SMS.Name = "SMS"
        Me.SMS.Padding = New System.Windows.Forms.Padding(0)
        Me.SMS.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SMS.Size = New System.Drawing.Size(337, 313)
        Me.SMS.TabIndex = 35
        Me.SMS.TabStop = False
        Me.SMS.Text = "SMS"
        '
        'lblConnect
        '
        Me.lblConnect.AutoSize = True
        Me.lblConnect.BackColor = System.Drawing.Color.White
        Me.lblConnect.Location = New System.Drawing.Point(125, 1)
        Me.lblConnect.Name = "lblConnect"
        Me.lblConnect.Size = New System.Drawing.Size(69, 13)
        Me.lblConnect.TabIndex = 76
        Me.lblConnect.Text = "برقراری ارتباط"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(200, 17)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(54, 20)
        Me.Button1.TabIndex = 69
        Me.Button1.Text = "شروع"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'KylixSMS
        '
        Me.KylixSMS.Enabled = True
        Me.KylixSMS.Location = New System.Drawing.Point(128, 144)
        Me.KylixSMS.Name = "KylixSMS"
        Me.KylixSMS.OcxState = CType(resources.GetObject("KylixSMS.OcxState"), System.Windows.Forms.AxHost.State)
        Me.KylixSMS.Size = New System.Drawing.Size(32, 32)
        Me.KylixSMS.TabIndex = 75
        '
        'WAPURL
        '
        Me.WAPURL.AcceptsReturn = True
        Me.WAPURL.BackColor = System.Drawing.SystemColors.Window
        Me.WAPURL.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.WAPURL.ForeColor = System.Drawing.SystemColors.WindowText
        Me.WAPURL.Location = New System.Drawing.Point(112, 96)
        Me.WAPURL.MaxLength = 0
        Me.WAPURL.Name = "WAPURL"
        Me.WAPURL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.WAPURL.Size = New System.Drawing.Size(213, 21)
        Me.WAPURL.TabIndex = 67
        Me.WAPURL.Text = "http://wap.yahoo.com"
        '
        'WAPPush
        '
        Me.WAPPush.BackColor = System.Drawing.SystemColors.Control
        Me.WAPPush.Cursor = System.Windows.Forms.Cursors.Default
        Me.WAPPush.ForeColor = System.Drawing.SystemColors.ControlText
        Me.WAPPush.Location = New System.Drawing.Point(12, 96)
        Me.WAPPush.Name = "WAPPush"
        Me.WAPPush.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.WAPPush.Size = New System.Drawing.Size(97, 21)
        Me.WAPPush.TabIndex = 66
        Me.WAPPush.Text = "WAP Push  URL"
        Me.WAPPush.UseVisualStyleBackColor = False
        '
        'ReadAllSMS
        '
        Me.ReadAllSMS.BackColor = System.Drawing.SystemColors.Control
        Me.ReadAllSMS.Cursor = System.Windows.Forms.Cursors.Default
        Me.ReadAllSMS.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ReadAllSMS.Location = New System.Drawing.Point(244, 280)
        Me.ReadAllSMS.Name = "ReadAllSMS"
        Me.ReadAllSMS.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ReadAllSMS.Size = New System.Drawing.Size(81, 21)
        Me.ReadAllSMS.TabIndex = 62
        Me.ReadAllSMS.Text = "Read All SMS"
        Me.ReadAllSMS.UseVisualStyleBackColor = False
        '
        'SetSMSC
        '
        Me.SetSMSC.BackColor = System.Drawing.SystemColors.Control
        Me.SetSMSC.Cursor = System.Windows.Forms.Cursors.Default
        Me.SetSMSC.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SetSMSC.Location = New System.Drawing.Point(156, 280)
        Me.SetSMSC.Name = "SetSMSC"
        Me.SetSMSC.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SetSMSC.Size = New System.Drawing.Size(73, 21)
        Me.SetSMSC.TabIndex = 61
        Me.SetSMSC.Text = "Set SMSC"
        Me.SetSMSC.UseVisualStyleBackColor = False
        '
        'DeleteSMS
        '
        Me.DeleteSMS.BackColor = System.Drawing.SystemColors.Control
        Me.DeleteSMS.Cursor = System.Windows.Forms.Cursors.Default
        Me.DeleteSMS.ForeColor = System.Drawing.SystemColors.ControlText
        Me.DeleteSMS.Location = New System.Drawing.Point(244, 248)
        Me.DeleteSMS.Name = "DeleteSMS"
        Me.DeleteSMS.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DeleteSMS.Size = New System.Drawing.Size(81, 21)
        Me.DeleteSMS.TabIndex = 60
        Me.DeleteSMS.Text = "Delete SMS"
        Me.DeleteSMS.UseVisualStyleBackColor = False
        '
        'SMSLocation
        '
        Me.SMSLocation.AcceptsReturn = True
        Me.SMSLocation.BackColor = System.Drawing.SystemColors.Window
        Me.SMSLocation.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.SMSLocation.ForeColor = System.Drawing.SystemColors.WindowText
        Me.SMSLocation.Location = New System.Drawing.Point(200, 248)
        Me.SMSLocation.MaxLength = 0
        Me.SMSLocation.Name = "SMSLocation"
        Me.SMSLocation.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SMSLocation.Size = New System.Drawing.Size(25, 21)
        Me.SMSLocation.TabIndex = 59
        Me.SMSLocation.Text = "0"
        '
        'SMSC
        '
        Me.SMSC.AcceptsReturn = True
        Me.SMSC.BackColor = System.Drawing.SystemColors.Window
        Me.SMSC.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.SMSC.ForeColor = System.Drawing.SystemColors.WindowText
        Me.SMSC.Location = New System.Drawing.Point(48, 280)
        Me.SMSC.MaxLength = 0
        Me.SMSC.Name = "SMSC"
        Me.SMSC.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SMSC.Size = New System.Drawing.Size(93, 21)
        Me.SMSC.TabIndex = 57
        '
        'SMSFolders
        '
        Me.SMSFolders.BackColor = System.Drawing.SystemColors.Window
        Me.SMSFolders.Cursor = System.Windows.Forms.Cursors.Default
        Me.SMSFolders.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SMSFolders.ForeColor = System.Drawing.SystemColors.WindowText
        Me.SMSFolders.Location = New System.Drawing.Point(48, 248)
        Me.SMSFolders.Name = "SMSFolders"
        Me.SMSFolders.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SMSFolders.Size = New System.Drawing.Size(93, 21)
        Me.SMSFolders.TabIndex = 56
        '
        'SMSValidity
        '
        Me.SMSValidity.BackColor = System.Drawing.SystemColors.Window
        Me.SMSValidity.Cursor = System.Windows.Forms.Cursors.Default
        Me.SMSValidity.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SMSValidity.ForeColor = System.Drawing.SystemColors.WindowText
        Me.SMSValidity.Items.AddRange(New Object() {"1 Hour", "6 Hours", "1 Day", "3 Days", "1 Week", "Max Time"})
        Me.SMSValidity.Location = New System.Drawing.Point(236, 216)
        Me.SMSValidity.Name = "SMSValidity"
        Me.SMSValidity.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SMSValidity.Size = New System.Drawing.Size(89, 21)
        Me.SMSValidity.TabIndex = 53
        '
        'RetryTimes
        '
        Me.RetryTimes.AcceptsReturn = True
        Me.RetryTimes.BackColor = System.Drawing.SystemColors.Window
        Me.RetryTimes.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.RetryTimes.ForeColor = System.Drawing.SystemColors.WindowText
        Me.RetryTimes.Location = New System.Drawing.Point(236, 188)
        Me.RetryTimes.MaxLength = 0
        Me.RetryTimes.Name = "RetryTimes"
        Me.RetryTimes.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.RetryTimes.Size = New System.Drawing.Size(89, 21)
        Me.RetryTimes.TabIndex = 51
        Me.RetryTimes.Text = "1"
        '
        'SendInterval
        '
        Me.SendInterval.AcceptsReturn = True
        Me.SendInterval.BackColor = System.Drawing.SystemColors.Window
        Me.SendInterval.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.SendInterval.ForeColor = System.Drawing.SystemColors.WindowText
        Me.SendInterval.Location = New System.Drawing.Point(236, 160)
        Me.SendInterval.MaxLength = 0
        Me.SendInterval.Name = "SendInterval"
        Me.SendInterval.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SendInterval.Size = New System.Drawing.Size(89, 21)
        Me.SendInterval.TabIndex = 50
        Me.SendInterval.Text = "1"
        '
        'SendTimeout
        '
        Me.SendTimeout.AcceptsReturn = True
        Me.SendTimeout.BackColor = System.Drawing.SystemColors.Window
        Me.SendTimeout.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.SendTimeout.ForeColor = System.Drawing.SystemColors.WindowText
        Me.SendTimeout.Location = New System.Drawing.Point(236, 128)
        Me.SendTimeout.MaxLength = 0
        Me.SendTimeout.Name = "SendTimeout"
        Me.SendTimeout.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SendTimeout.Size = New System.Drawing.Size(89, 21)
        Me.SendTimeout.TabIndex = 49
        Me.SendTimeout.Text = "28"
        '
        'AutoDeleteAllReport
        '
        Me.AutoDeleteAllReport.BackColor = System.Drawing.SystemColors.Control
        Me.AutoDeleteAllReport.Cursor = System.Windows.Forms.Cursors.Default
        Me.AutoDeleteAllReport.ForeColor = System.Drawing.SystemColors.ControlText
        Me.AutoDeleteAllReport.Location = New System.Drawing.Point(12, 220)
        Me.AutoDeleteAllReport.Name = "AutoDeleteAllReport"
        Me.AutoDeleteAllReport.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.AutoDeleteAllReport.Size = New System.Drawing.Size(137, 17)
        Me.AutoDeleteAllReport.TabIndex = 45
        Me.AutoDeleteAllReport.Text = "Auto Delete All Reports"
        Me.AutoDeleteAllReport.UseVisualStyleBackColor = False
        '
        'AutoDeleteNewSMS
        '
        Me.AutoDeleteNewSMS.BackColor = System.Drawing.SystemColors.Control
        Me.AutoDeleteNewSMS.Cursor = System.Windows.Forms.Cursors.Default
        Me.AutoDeleteNewSMS.ForeColor = System.Drawing.SystemColors.ControlText
        Me.AutoDeleteNewSMS.Location = New System.Drawing.Point(12, 196)
        Me.AutoDeleteNewSMS.Name = "AutoDeleteNewSMS"
        Me.AutoDeleteNewSMS.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.AutoDeleteNewSMS.Size = New System.Drawing.Size(129, 17)
        Me.AutoDeleteNewSMS.TabIndex = 44
        Me.AutoDeleteNewSMS.Text = "Auto Delete New SMS"
        Me.AutoDeleteNewSMS.UseVisualStyleBackColor = False
        '
        'RequestSendReport
        '
        Me.RequestSendReport.BackColor = System.Drawing.SystemColors.Control
        Me.RequestSendReport.Checked = True
        Me.RequestSendReport.CheckState = System.Windows.Forms.CheckState.Checked
        Me.RequestSendReport.Cursor = System.Windows.Forms.Cursors.Default
        Me.RequestSendReport.ForeColor = System.Drawing.SystemColors.ControlText
        Me.RequestSendReport.Location = New System.Drawing.Point(12, 172)
        Me.RequestSendReport.Name = "RequestSendReport"
        Me.RequestSendReport.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.RequestSendReport.Size = New System.Drawing.Size(129, 17)
        Me.RequestSendReport.TabIndex = 43
        Me.RequestSendReport.Text = "Request Send Report"
        Me.RequestSendReport.UseVisualStyleBackColor = False
        '
        'IsFlashSMS
        '
        Me.IsFlashSMS.BackColor = System.Drawing.SystemColors.Control
        Me.IsFlashSMS.Cursor = System.Windows.Forms.Cursors.Default
        Me.IsFlashSMS.ForeColor = System.Drawing.SystemColors.ControlText
        Me.IsFlashSMS.Location = New System.Drawing.Point(12, 144)
        Me.IsFlashSMS.Name = "IsFlashSMS"
        Me.IsFlashSMS.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.IsFlashSMS.Size = New System.Drawing.Size(81, 25)
        Me.IsFlashSMS.TabIndex = 42
        Me.IsFlashSMS.Text = "Flash SMS"
        Me.IsFlashSMS.UseVisualStyleBackColor = False
        '
        'IsConcatenatedSMS
        '
        Me.IsConcatenatedSMS.BackColor = System.Drawing.SystemColors.Control
        Me.IsConcatenatedSMS.Cursor = System.Windows.Forms.Cursors.Default
        Me.IsConcatenatedSMS.ForeColor = System.Drawing.SystemColors.ControlText
        Me.IsConcatenatedSMS.Location = New System.Drawing.Point(12, 124)
        Me.IsConcatenatedSMS.Name = "IsConcatenatedSMS"
        Me.IsConcatenatedSMS.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.IsConcatenatedSMS.Size = New System.Drawing.Size(121, 17)
        Me.IsConcatenatedSMS.TabIndex = 41
        Me.IsConcatenatedSMS.Text = "Concatenated SMS"
        Me.IsConcatenatedSMS.UseVisualStyleBackColor = False
        '
        'SMSText
        '
        Me.SMSText.AcceptsReturn = True
        Me.SMSText.BackColor = System.Drawing.SystemColors.Window
        Me.SMSText.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.SMSText.ForeColor = System.Drawing.SystemColors.WindowText
        Me.SMSText.Location = New System.Drawing.Point(12, 48)
        Me.SMSText.MaxLength = 0
        Me.SMSText.Multiline = True
        Me.SMSText.Name = "SMSText"
        Me.SMSText.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SMSText.Size = New System.Drawing.Size(313, 37)
        Me.SMSText.TabIndex = 40
        '
        'SMSSend
        '
        Me.SMSSend.BackColor = System.Drawing.SystemColors.Control
        Me.SMSSend.Cursor = System.Windows.Forms.Cursors.Default
        Me.SMSSend.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SMSSend.Location = New System.Drawing.Point(256, 16)
        Me.SMSSend.Name = "SMSSend"
        Me.SMSSend.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SMSSend.Size = New System.Drawing.Size(69, 21)
        Me.SMSSend.TabIndex = 38
        Me.SMSSend.Text = "ارسال پیام"
        Me.SMSSend.UseVisualStyleBackColor = False
        '
        'SMSNumber
        '
        Me.SMSNumber.AcceptsReturn = True
        Me.SMSNumber.BackColor = System.Drawing.SystemColors.Window
        Me.SMSNumber.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.SMSNumber.ForeColor = System.Drawing.SystemColors.WindowText
        Me.SMSNumber.Location = New System.Drawing.Point(56, 16)
        Me.SMSNumber.MaxLength = 0
        Me.SMSNumber.Name = "SMSNumber"
        Me.SMSNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SMSNumber.Size = New System.Drawing.Size(101, 21)
        Me.SMSNumber.TabIndex = 36
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.BackColor = System.Drawing.SystemColors.Control
        Me.Label22.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label22.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label22.Location = New System.Drawing.Point(156, 252)
        Me.Label22.Name = "Label22"
        Me.Label22.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label22.Size = New System.Drawing.Size(47, 13)
        Me.Label22.TabIndex = 58
        Me.Label22.Text = "Location"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.SystemColors.Control
        Me.Label21.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label21.Location = New System.Drawing.Point(12, 284)
        Me.Label21.Name = "Label21"
        Me.Label21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label21.Size = New System.Drawing.Size(34, 13)
        Me.Label21.TabIndex = 55
        Me.Label21.Text = "SMSC"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.SystemColors.Control
        Me.Label20.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label20.Location = New System.Drawing.Point(12, 252)
        Me.Label20.Name = "Label20"
        Me.Label20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label20.Size = New System.Drawing.Size(37, 13)
        Me.Label20.TabIndex = 54
        Me.Label20.Text = "Folder"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.SystemColors.Control
        Me.Label19.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label19.Location = New System.Drawing.Point(168, 220)
        Me.Label19.Name = "Label19"
        Me.Label19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label19.Size = New System.Drawing.Size(64, 13)
        Me.Label19.TabIndex = 52
        Me.Label19.Text = "SMS Validity"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.SystemColors.Control
        Me.Label18.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label18.Location = New System.Drawing.Point(172, 192)
        Me.Label18.Name = "Label18"
        Me.Label18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label18.Size = New System.Drawing.Size(64, 13)
        Me.Label18.TabIndex = 48
        Me.Label18.Text = "Retry Times"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.SystemColors.Control
        Me.Label17.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Location = New System.Drawing.Point(164, 164)
        Me.Label17.Name = "Label17"
        Me.Label17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label17.Size = New System.Drawing.Size(72, 13)
        Me.Label17.TabIndex = 47
        Me.Label17.Text = "Send Interval"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.SystemColors.Control
        Me.Label16.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(160, 132)
        Me.Label16.Name = "Label16"
        Me.Label16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label16.Size = New System.Drawing.Size(72, 13)
        Me.Label16.TabIndex = 46
        Me.Label16.Text = "Send Timeout"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.SystemColors.Control
        Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(12, 20)
        Me.Label15.Name = "Label15"
        Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label15.Size = New System.Drawing.Size(44, 13)
        Me.Label15.TabIndex = 39
        Me.Label15.Text = "Number"
        '
        'SMSCountText
        '
        Me.SMSCountText.AutoSize = True
        Me.SMSCountText.BackColor = System.Drawing.SystemColors.Control
        Me.SMSCountText.Cursor = System.Windows.Forms.Cursors.Default
        Me.SMSCountText.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SMSCountText.Location = New System.Drawing.Point(164, 20)
        Me.SMSCountText.Name = "SMSCountText"
        Me.SMSCountText.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SMSCountText.Size = New System.Drawing.Size(60, 13)
        Me.SMSCountText.TabIndex = 37
        Me.SMSCountText.Text = "1,160,GSM"
        '
        'VoiceCall
        '
        Me.VoiceCall.BackColor = System.Drawing.SystemColors.Control
        Me.VoiceCall.Controls.Add(Me.DialCall)
        Me.VoiceCall.Controls.Add(Me.DialUSSD)
        Me.VoiceCall.Controls.Add(Me.txUSSD)
        Me.VoiceCall.Controls.Add(Me.RejectIncomingCall)
        Me.VoiceCall.Controls.Add(Me.EndCall)
        Me.VoiceCall.Controls.Add(Me.CallDTMFSend)
        Me.VoiceCall.Controls.Add(Me.CallDTMF)
        Me.VoiceCall.Controls.Add(Me.CallNumber)
        Me.VoiceCall.Controls.Add(Me.Label24)
        Me.VoiceCall.Controls.Add(Me.Label13)
        Me.VoiceCall.Controls.Add(Me.Label12)
        Me.VoiceCall.ForeColor = System.Drawing.SystemColors.ControlText
        Me.VoiceCall.Location = New System.Drawing.Point(12, 184)
        Me.VoiceCall.Name = "VoiceCall"
        Me.VoiceCall.Padding = New System.Windows.Forms.Padding(0)
        Me.VoiceCall.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.VoiceCall.Size = New System.Drawing.Size(213, 133)
        Me.VoiceCall.TabIndex = 25
        Me.VoiceCall.TabStop = False
        Me.VoiceCall.Text = "Voice Call / USSD"
        '
        'DialCall
        '
        Me.DialCall.BackColor = System.Drawing.SystemColors.Control
        Me.DialCall.Cursor = System.Windows.Forms.Cursors.Default
        Me.DialCall.ForeColor = System.Drawing.SystemColors.ControlText
        Me.DialCall.Location = New System.Drawing.Point(12, 104)
        Me.DialCall.Name = "DialCall"
        Me.DialCall.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DialCall.Size = New System.Drawing.Size(57, 21)
        Me.DialCall.TabIndex = 74
        Me.DialCall.Text = "Dial Call"
        Me.DialCall.UseVisualStyleBackColor = False
        '
        'DialUSSD
        '
        Me.DialUSSD.BackColor = System.Drawing.SystemColors.Control
        Me.DialUSSD.Cursor = System.Windows.Forms.Cursors.Default
        Me.DialUSSD.ForeColor = System.Drawing.SystemColors.ControlText
        Me.DialUSSD.Location = New System.Drawing.Point(134, 24)
        Me.DialUSSD.Name = "DialUSSD"
        Me.DialUSSD.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DialUSSD.Size = New System.Drawing.Size(65, 21)
        Me.DialUSSD.TabIndex = 73
        Me.DialUSSD.Text = "Dial USSD"
        Me.DialUSSD.UseVisualStyleBackColor = False
        '
        'txUSSD
        '
        Me.txUSSD.AcceptsReturn = True
        Me.txUSSD.BackColor = System.Drawing.SystemColors.Window
        Me.txUSSD.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txUSSD.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txUSSD.Location = New System.Drawing.Point(48, 24)
        Me.txUSSD.MaxLength = 0
        Me.txUSSD.Name = "txUSSD"
        Me.txUSSD.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txUSSD.Size = New System.Drawing.Size(73, 21)
        Me.txUSSD.TabIndex = 72
        '
        'RejectIncomingCall
        '
        Me.RejectIncomingCall.BackColor = System.Drawing.SystemColors.Control
        Me.RejectIncomingCall.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.RejectIncomingCall.Cursor = System.Windows.Forms.Cursors.Default
        Me.RejectIncomingCall.ForeColor = System.Drawing.SystemColors.ControlText
        Me.RejectIncomingCall.Location = New System.Drawing.Point(26, 77)
        Me.RejectIncomingCall.Name = "RejectIncomingCall"
        Me.RejectIncomingCall.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.RejectIncomingCall.Size = New System.Drawing.Size(161, 25)
        Me.RejectIncomingCall.TabIndex = 32
        Me.RejectIncomingCall.Text = "Auto Reject Incoming Call"
        Me.RejectIncomingCall.UseVisualStyleBackColor = False
        '
        'EndCall
        '
        Me.EndCall.BackColor = System.Drawing.SystemColors.Control
        Me.EndCall.Cursor = System.Windows.Forms.Cursors.Default
        Me.EndCall.ForeColor = System.Drawing.SystemColors.ControlText
        Me.EndCall.Location = New System.Drawing.Point(76, 104)
        Me.EndCall.Name = "EndCall"
        Me.EndCall.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.EndCall.Size = New System.Drawing.Size(57, 21)
        Me.EndCall.TabIndex = 31
        Me.EndCall.Text = "End Call"
        Me.EndCall.UseVisualStyleBackColor = False
        '
        'CallDTMFSend
        '
        Me.CallDTMFSend.BackColor = System.Drawing.SystemColors.Control
        Me.CallDTMFSend.Cursor = System.Windows.Forms.Cursors.Default
        Me.CallDTMFSend.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CallDTMFSend.Location = New System.Drawing.Point(139, 104)
        Me.CallDTMFSend.Name = "CallDTMFSend"
        Me.CallDTMFSend.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CallDTMFSend.Size = New System.Drawing.Size(63, 21)
        Me.CallDTMFSend.TabIndex = 30
        Me.CallDTMFSend.Text = "Send DTMF"
        Me.CallDTMFSend.UseVisualStyleBackColor = False
        '
        'CallDTMF
        '
        Me.CallDTMF.AcceptsReturn = True
        Me.CallDTMF.BackColor = System.Drawing.SystemColors.Window
        Me.CallDTMF.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.CallDTMF.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CallDTMF.Location = New System.Drawing.Point(160, 56)
        Me.CallDTMF.MaxLength = 0
        Me.CallDTMF.Name = "CallDTMF"
        Me.CallDTMF.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CallDTMF.Size = New System.Drawing.Size(37, 21)
        Me.CallDTMF.TabIndex = 27
        '
        'CallNumber
        '
        Me.CallNumber.AcceptsReturn = True
        Me.CallNumber.BackColor = System.Drawing.SystemColors.Window
        Me.CallNumber.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.CallNumber.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CallNumber.Location = New System.Drawing.Point(48, 56)
        Me.CallNumber.MaxLength = 0
        Me.CallNumber.Name = "CallNumber"
        Me.CallNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CallNumber.Size = New System.Drawing.Size(72, 21)
        Me.CallNumber.TabIndex = 26
        '
        'Label24
        '
        Me.Label24.BackColor = System.Drawing.SystemColors.Control
        Me.Label24.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label24.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label24.Location = New System.Drawing.Point(17, 27)
        Me.Label24.Name = "Label24"
        Me.Label24.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label24.Size = New System.Drawing.Size(25, 25)
        Me.Label24.TabIndex = 71
        Me.Label24.Text = "USSD"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.SystemColors.Control
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(128, 59)
        Me.Label13.Name = "Label13"
        Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label13.Size = New System.Drawing.Size(34, 13)
        Me.Label13.TabIndex = 29
        Me.Label13.Text = "DTMF"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(8, 60)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(44, 13)
        Me.Label12.TabIndex = 28
        Me.Label12.Text = "Number"
        '
        'Connection
        '
        Me.Connection.BackColor = System.Drawing.SystemColors.Control
        Me.Connection.Controls.Add(Me.PINCode)
        Me.Connection.Controls.Add(Me.Parameter)
        Me.Connection.Controls.Add(Me.ConnectionMode)
        Me.Connection.Controls.Add(Me.Connect)
        Me.Connection.Controls.Add(Me.Disconnect)
        Me.Connection.Controls.Add(Me.Label23)
        Me.Connection.Controls.Add(Me.Label1)
        Me.Connection.Controls.Add(Me.Label2)
        Me.Connection.Controls.Add(Me.Label3)
        Me.Connection.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Connection.Location = New System.Drawing.Point(12, 4)
        Me.Connection.Name = "Connection"
        Me.Connection.Padding = New System.Windows.Forms.Padding(0)
        Me.Connection.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Connection.Size = New System.Drawing.Size(213, 173)
        Me.Connection.TabIndex = 19
        Me.Connection.TabStop = False
        Me.Connection.Text = "Connection"
        '
        'PINCode
        '
        Me.PINCode.AcceptsReturn = True
        Me.PINCode.BackColor = System.Drawing.SystemColors.Window
        Me.PINCode.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.PINCode.ForeColor = System.Drawing.SystemColors.WindowText
        Me.PINCode.Location = New System.Drawing.Point(64, 109)
        Me.PINCode.MaxLength = 0
        Me.PINCode.Name = "PINCode"
        Me.PINCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PINCode.Size = New System.Drawing.Size(133, 21)
        Me.PINCode.TabIndex = 69
        '
        'Parameter
        '
        Me.Parameter.AcceptsReturn = True
        Me.Parameter.BackColor = System.Drawing.SystemColors.Window
        Me.Parameter.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Parameter.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Parameter.Location = New System.Drawing.Point(64, 79)
        Me.Parameter.MaxLength = 0
        Me.Parameter.Name = "Parameter"
        Me.Parameter.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Parameter.Size = New System.Drawing.Size(133, 21)
        Me.Parameter.TabIndex = 65
        Me.Parameter.Text = "COM11, 115200"
        '
        'ConnectionMode
        '
        Me.ConnectionMode.BackColor = System.Drawing.SystemColors.Window
        Me.ConnectionMode.Cursor = System.Windows.Forms.Cursors.Default
        Me.ConnectionMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ConnectionMode.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ConnectionMode.Items.AddRange(New Object() {"Physical/Virtual COM Port", "Infrared", "Bluetooth", "USB"})
        Me.ConnectionMode.Location = New System.Drawing.Point(64, 20)
        Me.ConnectionMode.Name = "ConnectionMode"
        Me.ConnectionMode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ConnectionMode.Size = New System.Drawing.Size(133, 21)
        Me.ConnectionMode.TabIndex = 63
        '
        'Connect
        '
        Me.Connect.BackColor = System.Drawing.SystemColors.Control
        Me.Connect.Cursor = System.Windows.Forms.Cursors.Default
        Me.Connect.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Connect.Location = New System.Drawing.Point(25, 139)
        Me.Connect.Name = "Connect"
        Me.Connect.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Connect.Size = New System.Drawing.Size(73, 21)
        Me.Connect.TabIndex = 21
        Me.Connect.Text = "اتصال"
        Me.Connect.UseVisualStyleBackColor = False
        '
        'Disconnect
        '
        Me.Disconnect.BackColor = System.Drawing.SystemColors.Control
        Me.Disconnect.Cursor = System.Windows.Forms.Cursors.Default
        Me.Disconnect.Enabled = False
        Me.Disconnect.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Disconnect.Location = New System.Drawing.Point(121, 139)
        Me.Disconnect.Name = "Disconnect"
        Me.Disconnect.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Disconnect.Size = New System.Drawing.Size(73, 21)
        Me.Disconnect.TabIndex = 20
        Me.Disconnect.Text = "قطع اتصال"
        Me.Disconnect.UseVisualStyleBackColor = False
        '
        'Label23
        '
        Me.Label23.BackColor = System.Drawing.SystemColors.Control
        Me.Label23.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label23.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label23.Location = New System.Drawing.Point(12, 110)
        Me.Label23.Name = "Label23"
        Me.Label23.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label23.Size = New System.Drawing.Size(49, 17)
        Me.Label23.TabIndex = 70
        Me.Label23.Text = "PIN Code"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(32, 28)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(33, 13)
        Me.Label1.TabIndex = 24
        Me.Label1.Text = "Mode"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(21, 53)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(46, 13)
        Me.Label2.TabIndex = 23
        Me.Label2.Text = "Protocol"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(9, 85)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(57, 13)
        Me.Label3.TabIndex = 22
        Me.Label3.Text = "Parameter"
        '
        'Information
        '
        Me.Information.BackColor = System.Drawing.SystemColors.Control
        Me.Information.Controls.Add(Me.Button2)
        Me.Information.Controls.Add(Me.HW)
        Me.Information.Controls.Add(Me.Manufacture)
        Me.Information.Controls.Add(Me.Model)
        Me.Information.Controls.Add(Me.IMEI)
        Me.Information.Controls.Add(Me.Network)
        Me.Information.Controls.Add(Me.Battery)
        Me.Information.Controls.Add(Me.Signal)
        Me.Information.Controls.Add(Me.Firmware)
        Me.Information.Controls.Add(Me.RefreshInfo)
        Me.Information.Controls.Add(Me.SetTime)
        Me.Information.Controls.Add(Me.Time)
        Me.Information.Controls.Add(Me.Label14)
        Me.Information.Controls.Add(Me.Label4)
        Me.Information.Controls.Add(Me.Label5)
        Me.Information.Controls.Add(Me.Label6)
        Me.Information.Controls.Add(Me.Label7)
        Me.Information.Controls.Add(Me.Label8)
        Me.Information.Controls.Add(Me.Label9)
        Me.Information.Controls.Add(Me.Label10)
        Me.Information.Controls.Add(Me.Label11)
        Me.Information.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Information.Location = New System.Drawing.Point(584, 4)
        Me.Information.Name = "Information"
        Me.Information.Padding = New System.Windows.Forms.Padding(0)
        Me.Information.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Information.Size = New System.Drawing.Size(197, 313)
        Me.Information.TabIndex = 0
        Me.Information.TabStop = False
        Me.Information.Text = "Device"
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(11, 71)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(59, 35)
        Me.Button2.TabIndex = 35
        Me.Button2.Text = "Button2"
        Me.Button2.UseVisualStyleBackColor = True
        Me.Button2.Visible = False
        '
        'HW
        '
        Me.HW.AcceptsReturn = True
        Me.HW.BackColor = System.Drawing.SystemColors.Window
        Me.HW.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.HW.ForeColor = System.Drawing.SystemColors.WindowText
        Me.HW.Location = New System.Drawing.Point(76, 220)
        Me.HW.MaxLength = 0
        Me.HW.Name = "HW"
        Me.HW.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.HW.Size = New System.Drawing.Size(109, 21)
        Me.HW.TabIndex = 34
        '
        'Manufacture
        '
        Me.Manufacture.AcceptsReturn = True
        Me.Manufacture.BackColor = System.Drawing.SystemColors.Window
        Me.Manufacture.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Manufacture.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Manufacture.Location = New System.Drawing.Point(76, 20)
        Me.Manufacture.MaxLength = 0
        Me.Manufacture.Name = "Manufacture"
        Me.Manufacture.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Manufacture.Size = New System.Drawing.Size(109, 21)
        Me.Manufacture.TabIndex = 10
        '
        'Model
        '
        Me.Model.AcceptsReturn = True
        Me.Model.BackColor = System.Drawing.SystemColors.Window
        Me.Model.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Model.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Model.Location = New System.Drawing.Point(76, 49)
        Me.Model.MaxLength = 0
        Me.Model.Name = "Model"
        Me.Model.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Model.Size = New System.Drawing.Size(109, 21)
        Me.Model.TabIndex = 9
        '
        'IMEI
        '
        Me.IMEI.AcceptsReturn = True
        Me.IMEI.BackColor = System.Drawing.SystemColors.Window
        Me.IMEI.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.IMEI.ForeColor = System.Drawing.SystemColors.WindowText
        Me.IMEI.Location = New System.Drawing.Point(76, 77)
        Me.IMEI.MaxLength = 0
        Me.IMEI.Name = "IMEI"
        Me.IMEI.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.IMEI.Size = New System.Drawing.Size(109, 21)
        Me.IMEI.TabIndex = 8
        '
        'Network
        '
        Me.Network.AcceptsReturn = True
        Me.Network.BackColor = System.Drawing.SystemColors.Window
        Me.Network.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Network.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Network.Location = New System.Drawing.Point(76, 106)
        Me.Network.MaxLength = 0
        Me.Network.Name = "Network"
        Me.Network.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Network.Size = New System.Drawing.Size(109, 21)
        Me.Network.TabIndex = 7
        '
        'Battery
        '
        Me.Battery.AcceptsReturn = True
        Me.Battery.BackColor = System.Drawing.SystemColors.Window
        Me.Battery.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Battery.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Battery.Location = New System.Drawing.Point(76, 134)
        Me.Battery.MaxLength = 0
        Me.Battery.Name = "Battery"
        Me.Battery.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Battery.Size = New System.Drawing.Size(109, 21)
        Me.Battery.TabIndex = 6
        '
        'Signal
        '
        Me.Signal.AcceptsReturn = True
        Me.Signal.BackColor = System.Drawing.SystemColors.Window
        Me.Signal.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Signal.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Signal.Location = New System.Drawing.Point(76, 163)
        Me.Signal.MaxLength = 0
        Me.Signal.Name = "Signal"
        Me.Signal.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Signal.Size = New System.Drawing.Size(109, 21)
        Me.Signal.TabIndex = 5
        '
        'Firmware
        '
        Me.Firmware.AcceptsReturn = True
        Me.Firmware.BackColor = System.Drawing.SystemColors.Window
        Me.Firmware.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Firmware.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Firmware.Location = New System.Drawing.Point(76, 191)
        Me.Firmware.MaxLength = 0
        Me.Firmware.Name = "Firmware"
        Me.Firmware.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Firmware.Size = New System.Drawing.Size(109, 21)
        Me.Firmware.TabIndex = 4
        '
        'RefreshInfo
        '
        Me.RefreshInfo.BackColor = System.Drawing.SystemColors.Control
        Me.RefreshInfo.Cursor = System.Windows.Forms.Cursors.Default
        Me.RefreshInfo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.RefreshInfo.Location = New System.Drawing.Point(16, 280)
        Me.RefreshInfo.Name = "RefreshInfo"
        Me.RefreshInfo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.RefreshInfo.Size = New System.Drawing.Size(81, 21)
        Me.RefreshInfo.TabIndex = 3
        Me.RefreshInfo.Text = "Refresh Info"
        Me.RefreshInfo.UseVisualStyleBackColor = False
        '
        'SetTime
        '
        Me.SetTime.BackColor = System.Drawing.SystemColors.Control
        Me.SetTime.Cursor = System.Windows.Forms.Cursors.Default
        Me.SetTime.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SetTime.Location = New System.Drawing.Point(120, 280)
        Me.SetTime.Name = "SetTime"
        Me.SetTime.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SetTime.Size = New System.Drawing.Size(61, 21)
        Me.SetTime.TabIndex = 2
        Me.SetTime.Text = "Set Time"
        Me.SetTime.UseVisualStyleBackColor = False
        '
        'Time
        '
        Me.Time.AcceptsReturn = True
        Me.Time.BackColor = System.Drawing.SystemColors.Window
        Me.Time.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Time.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Time.Location = New System.Drawing.Point(76, 248)
        Me.Time.MaxLength = 0
        Me.Time.Name = "Time"
        Me.Time.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Time.Size = New System.Drawing.Size(109, 21)
        Me.Time.TabIndex = 1
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.SystemColors.Control
        Me.Label14.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(19, 224)
        Me.Label14.Name = "Label14"
        Me.Label14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label14.Size = New System.Drawing.Size(54, 13)
        Me.Label14.TabIndex = 33
        Me.Label14.Text = "Hardware"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(8, 24)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(68, 13)
        Me.Label4.TabIndex = 18
        Me.Label4.Text = "Manufacture"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(36, 53)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(35, 13)
        Me.Label5.TabIndex = 17
        Me.Label5.Text = "Model"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(30, 110)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(47, 13)
        Me.Label6.TabIndex = 16
        Me.Label6.Text = "Network"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(30, 138)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(43, 13)
        Me.Label7.TabIndex = 15
        Me.Label7.Text = "Battery"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(38, 167)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(35, 13)
        Me.Label8.TabIndex = 14
        Me.Label8.Text = "Signal"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(22, 195)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(51, 13)
        Me.Label9.TabIndex = 13
        Me.Label9.Text = "Firmware"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(44, 252)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(29, 13)
        Me.Label10.TabIndex = 12
        Me.Label10.Text = "Time"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(44, 81)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(29, 13)
        Me.Label11.TabIndex = 11
        Me.Label11.Text = "IMEI"
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(861, 75)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(75, 23)
        Me.Button3.TabIndex = 69
        Me.Button3.Text = "Button3"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'lblError1
        '
        Me.lblError1.AutoSize = True
        Me.lblError1.Location = New System.Drawing.Point(806, 17)
        Me.lblError1.Name = "lblError1"
        Me.lblError1.Size = New System.Drawing.Size(44, 13)
        Me.lblError1.TabIndex = 70
        Me.lblError1.Text = "Label25"
        '
        'lblError2
        '
        Me.lblError2.AutoSize = True
        Me.lblError2.Location = New System.Drawing.Point(885, 17)
        Me.lblError2.Name = "lblError2"
        Me.lblError2.Size = New System.Drawing.Size(44, 13)
        Me.lblError2.TabIndex = 71
        Me.lblError2.Text = "Label26"
        '
        'Label25
        '
        Me.Label25.Location = New System.Drawing.Point(787, 104)
        Me.Label25.Multiline = True
        Me.Label25.Name = "Label25"
        Me.Label25.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.Label25.Size = New System.Drawing.Size(167, 157)
        Me.Label25.TabIndex = 73
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(787, 267)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TextBox1.Size = New System.Drawing.Size(167, 157)
        Me.TextBox1.TabIndex = 74
        '
        'timDastoor
        '
        Me.timDastoor.Enabled = True
        Me.timDastoor.Interval = 200
        '
        'timSmsAuto
        '
        Me.timSmsAuto.Interval = 1000
        '
        'Main
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(784, 529)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Label25)
        Me.Controls.Add(Me.lblError2)
        Me.Controls.Add(Me.lblError1)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.SMSList)
        Me.Controls.Add(Me.Protocol)
        Me.Controls.Add(Me.SMS)
        Me.Controls.Add(Me.VoiceCall)
        Me.Controls.Add(Me.Connection)
        Me.Controls.Add(Me.Information)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(10, 29)
        Me.MaximizeBox = False
        Me.Name = "Main"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "سامانه پیامکی آرتان"
        Me.SMS.ResumeLayout(False)
        Me.SMS.PerformLayout()
        CType(Me.KylixSMS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.VoiceCall.ResumeLayout(False)
        Me.VoiceCall.PerformLayout()
        Me.Connection.ResumeLayout(False)
        Me.Connection.PerformLayout()
        Me.Information.ResumeLayout(False)
        Me.Information.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents lblConnect As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents timBank As System.Windows.Forms.Timer
    Friend WithEvents timSmsTablighat As System.Windows.Forms.Timer
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents lblError1 As System.Windows.Forms.Label
    Friend WithEvents lblError2 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents timDastoor As System.Windows.Forms.Timer
    Friend WithEvents timSmsAuto As System.Windows.Forms.Timer
#End Region
End Class
