''' <summary>
''' Reply dialog whose end and reply buttons both hide the form without closing it; only end clears
''' the reply text.
''' </summary>
Friend Class USSD
    Inherits System.Windows.Forms.Form


	Private Sub cmdEnd_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdEnd.Click
        txReply.Text = ""
        Me.Hide()

	End Sub

    Private Sub cmdReply_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdReply.Click

        Me.Hide()


    End Sub


End Class
