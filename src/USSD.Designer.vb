<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class USSD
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
	Public WithEvents cmdEnd As System.Windows.Forms.Button
	Public WithEvents cmdReply As System.Windows.Forms.Button
	Public WithEvents txReply As System.Windows.Forms.TextBox
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents txUSSD As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Dim resources As System.Resources.ResourceManager
		resources = New System.Resources.ResourceManager(GetType(USSD))
		components = New System.ComponentModel.Container()
		ToolTip1 = New System.Windows.Forms.ToolTip(components)
		cmdEnd = New System.Windows.Forms.Button
		cmdReply = New System.Windows.Forms.Button
		txReply = New System.Windows.Forms.TextBox
		Label2 = New System.Windows.Forms.Label
		txUSSD = New System.Windows.Forms.Label
		Me.SuspendLayout()
		ToolTip1.Active = True
		Me.Text = "USSD"
		Me.ClientSize = New System.Drawing.Size(207, 245)
		Me.Location = New System.Drawing.Point(4, 30)
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Sizable
		Me.ControlBox = True
		Me.Enabled = True
		Me.KeyPreview = False
		Me.MaximizeBox = True
		Me.MinimizeBox = True
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowInTaskbar = True
		Me.HelpButton = False
		Me.WindowState = System.Windows.Forms.FormWindowState.Normal
		Me.Name = "USSD"
		cmdEnd.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		cmdEnd.Text = "End"
		cmdEnd.Size = New System.Drawing.Size(81, 25)
		cmdEnd.Location = New System.Drawing.Point(112, 208)
		cmdEnd.TabIndex = 4
		cmdEnd.BackColor = System.Drawing.SystemColors.Control
		cmdEnd.CausesValidation = True
		cmdEnd.Enabled = True
		cmdEnd.ForeColor = System.Drawing.SystemColors.ControlText
		cmdEnd.Cursor = System.Windows.Forms.Cursors.Default
		cmdEnd.RightToLeft = System.Windows.Forms.RightToLeft.No
		cmdEnd.TabStop = True
		cmdEnd.Name = "cmdEnd"
		cmdReply.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		cmdReply.Text = "Reply"
		cmdReply.Size = New System.Drawing.Size(81, 25)
		cmdReply.Location = New System.Drawing.Point(16, 208)
		cmdReply.TabIndex = 3
		cmdReply.BackColor = System.Drawing.SystemColors.Control
		cmdReply.CausesValidation = True
		cmdReply.Enabled = True
		cmdReply.ForeColor = System.Drawing.SystemColors.ControlText
		cmdReply.Cursor = System.Windows.Forms.Cursors.Default
		cmdReply.RightToLeft = System.Windows.Forms.RightToLeft.No
		cmdReply.TabStop = True
		cmdReply.Name = "cmdReply"
		txReply.AutoSize = False
		txReply.Size = New System.Drawing.Size(137, 21)
		txReply.Location = New System.Drawing.Point(56, 176)
		txReply.TabIndex = 1
		txReply.AcceptsReturn = True
		txReply.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
		txReply.BackColor = System.Drawing.SystemColors.Window
		txReply.CausesValidation = True
		txReply.Enabled = True
		txReply.ForeColor = System.Drawing.SystemColors.WindowText
		txReply.HideSelection = True
		txReply.ReadOnly = False
		txReply.Maxlength = 0
		txReply.Cursor = System.Windows.Forms.Cursors.IBeam
		txReply.MultiLine = False
		txReply.RightToLeft = System.Windows.Forms.RightToLeft.No
		txReply.ScrollBars = System.Windows.Forms.ScrollBars.None
		txReply.TabStop = True
		txReply.Visible = True
		txReply.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		txReply.Name = "txReply"
		Label2.Text = "Reply"
		Label2.Size = New System.Drawing.Size(41, 25)
		Label2.Location = New System.Drawing.Point(16, 176)
		Label2.TabIndex = 2
		Label2.TextAlign = System.Drawing.ContentAlignment.TopLeft
		Label2.BackColor = System.Drawing.SystemColors.Control
		Label2.Enabled = True
		Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Label2.Cursor = System.Windows.Forms.Cursors.Default
		Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Label2.UseMnemonic = True
		Label2.Visible = True
		Label2.AutoSize = False
		Label2.BorderStyle = System.Windows.Forms.BorderStyle.None
		Label2.Name = "Label2"
		txUSSD.Size = New System.Drawing.Size(194, 153)
		txUSSD.Location = New System.Drawing.Point(8, 8)
		txUSSD.TabIndex = 0
		txUSSD.TextAlign = System.Drawing.ContentAlignment.TopLeft
		txUSSD.BackColor = System.Drawing.SystemColors.Control
		txUSSD.Enabled = True
		txUSSD.ForeColor = System.Drawing.SystemColors.ControlText
		txUSSD.Cursor = System.Windows.Forms.Cursors.Default
		txUSSD.RightToLeft = System.Windows.Forms.RightToLeft.No
		txUSSD.UseMnemonic = True
		txUSSD.Visible = True
		txUSSD.AutoSize = False
		txUSSD.BorderStyle = System.Windows.Forms.BorderStyle.None
		txUSSD.Name = "txUSSD"
		Me.Controls.Add(cmdEnd)
		Me.Controls.Add(cmdReply)
		Me.Controls.Add(txReply)
		Me.Controls.Add(Label2)
		Me.Controls.Add(txUSSD)
		Me.ResumeLayout(False)
		Me.PerformLayout()
	End Sub
#End Region 
End Class
