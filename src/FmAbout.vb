Option Strict Off
Option Explicit On

Friend Class FmAbout
	Inherits System.Windows.Forms.Form
    Private Sub FmAbout_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim WORK As New CADORecordset
        Label1.Text = Security.Title
		If Security.Program = "A" Then
			Label1.Font = New System.Drawing.Font("Arial", 32)
		End If
		Label2.Text = Chr(169) & " ElteTo Systems, Inc. 1996-2020"
		' Serials that start with one fixed four-character prefix, or equal one fixed value, show
		' as "(none)" instead of the raw number.
		If Mid(Security.SerialNumber, 1, 4) = "60A0" Or Security.SerialNumber = "AAAAA" Then
			LSerial.Text = "(none)"
		Else
			LSerial.Text = Security.SerialNumber
		End If
		If Security.Program = "E" Then 
			WORK.Open("Select [Module], [Name], [Description] from [Modules] order by [Module]", DB, False)
			While Not WORK.EOF
				' Only rows for which GetModule returns False are listed, in Module order.
				If Not Security.GetModule(WORK.Fields("Module").Value) Then
					LBModule.Items.Add(WORK.Fields("Name").Value & " - " & WORK.Fields("Description").Value)
				End If
				WORK.MoveNext()
			End While
			LBModule.Items.Add("Contact your sales representative to find out about new modules.")
			WORK.Close()
			If Not Security.Title = "Exercise Expert V6" Then
				Label1.Font = New System.Drawing.Font("Arial", 24)
			End If
		Else
			LModules.Visible = False
			LBModule.Visible = False
			' With the list hidden, the button moves up to sit under the link label, and the
			' serial labels sit 20 pixels below it.
			PBCancel.Top = LLabel.Top + LLabel.Height + 4
			LSerial.Top = PBCancel.Top + 20
			LSDesc.Top = LSerial.Top
			' Adding the border and title height keeps the client area ending 10 pixels below the
			' button.
			Me.Height = PBCancel.Top + PBCancel.Height + (Me.Height - Me.ClientSize.Height) + 10
		End If
	End Sub
    Private Sub PBCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PBCancel.Click
        Me.Close()
    End Sub
    Private Sub LLabel_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LLabel.LinkClicked
        StartDoc("http://www.bioexsys.example/support-license_info.aspx")
        LLabel.LinkVisited = True
    End Sub
End Class
