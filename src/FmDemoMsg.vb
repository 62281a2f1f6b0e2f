''' <summary>
''' Shows a startup message for limited copies and reports through MsgResult how the user closed it.
''' On load it picks the text by Security.Program, then by Security.SerialNumber, and fills in the
''' supplier web address, name and phone from the registry, each with a built-in default. It then
''' makes the web address inside the text the clickable part of the link label. One serial number
''' also relabels and widens the run and register buttons and clears the window title. The other
''' buttons open a getting-started PDF or a tutorial program chosen by whether Program is "E".
''' </summary>
Public Class FmDemoMsg
    ''' <summary>
    ''' Stays "R" when the form closes through the run button and becomes empty when it closes
    ''' through the register button, so the caller can tell the two apart afterwards.
    ''' </summary>
    Public MsgResult As String = "R"

    Private Sub FmDemoMsg_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim LPos As Short, LLen As Short
        ' Uses the same registry key and default as the message text below, so the link area spans
        ' exactly the address shown.
        LLen = GetReg("SupplierWeb", "www.ElteToSystems.example").Length

        ' Program codes are tested before serial numbers, so the serial-number branches apply only
        ' when Program is neither "P" nor "A".
        If Security.Program = "P" Then
            LLink.Text = "This is a demonstration copy of " & Security.Title & ". You can only print Face exercises while using a demonstration copy." & vbCrLf & vbCrLf & _
                         "Visit " & GetReg("SupplierWeb", "www.ElteToSystems.example") & " or call " & GetReg("Supplier", "ElteTo Systems, Inc.") & _
                         " at " & GetReg("SupplierPhone", "(800)555-0199") & " to purchase " & Security.Title & ". Purchase online and immediately receive your activation code for " & Security.Title & "." & vbCrLf & vbCrLf & _
                         "Please take a few moments to view the video tutorial. It is a quick and easy way to learn the key features."
        ElseIf Security.Program = "A" Then
            LLink.Text = "This is a demonstration copy of " & Security.Title & ". You can only print Cervical Isometric exercises while using a demonstration copy." & vbCrLf & vbCrLf & _
                         "Visit " & GetReg("SupplierWeb", "www.ElteToSystems.example") & " or call " & GetReg("Supplier", "ElteTo Systems, Inc.") & _
                         " at " & GetReg("SupplierPhone", "(800)555-0199") & " to purchase " & Security.Title & ". Purchase online and immediately receive your activation code for " & Security.Title & "." & vbCrLf & vbCrLf & _
                         "Please take a few moments to view the video tutorial. It is a quick and easy way to learn the key features."
        ElseIf Security.SerialNumber = "40A03" Then
            LLink.Text = "This is a free copy of " & Security.Title & " provided " & _
                         "courtesy of ElteTo Systems, Inc. and TelsaTec®. Exercises can only be printed from the TelsaTec® tab." & vbCrLf & vbCrLf & _
                   "To expand the content visit " & GetReg("SupplierWeb", "www.ElteToSystems.example") & " or call " & _
                   GetReg("Supplier", "ElteTo Systems, Inc.") & " at " & GetReg("SupplierPhone", "(800)555-0199") & ". " & _
                   "Purchase online and immediately receive your activation code for " & Security.Title & "." & vbCrLf & vbCrLf & _
                   "Please take a few moments to view the video tutorial. It is a quick and easy way to learn the key features."
        ElseIf Security.SerialNumber = "40A04" Then
            LLink.Text = "This fully-functional TelsaTec® Exercise Software contains over 150 exercises. To expand the " & _
                         "content to over 3200 exercises, upgrade to Exercise Pro by visiting " & GetReg("SupplierWeb", "www.ElteToSystems.example") & " or call " & _
                         GetReg("Supplier", "ElteTo Systems, Inc.") & " at " & GetReg("SupplierPhone", "(800)555-0199") & ". " & _
                         "Purchase online and immediately receive your activation code for " & Security.Title & "." & vbCrLf & vbCrLf & _
                         "Please take a few moments to view the video tutorial. It is a quick and easy way to learn the key features."
            ' For this serial number both buttons become text-only and twice as wide, and the run
            ' button moves to 20 pixels from the left edge.
            PBRun.Text = "Start TelsaTec® Collection"
            PBRun.Image = Nothing
            PBRun.Width = PBRun.Width * 2
            PBRun.Left = 20
            PBRegister.Text = "Upgrade to Exercise Pro"
            PBRegister.Image = Nothing
            PBRegister.Width = PBRegister.Width * 2
            ' Clears the window caption for this serial number only.
            Me.Text = ""
        Else
            LLink.Text = "This is a demonstration copy of " & Security.Title & ". You can only print exercises from " & _
                         "the Free Exercises Tab while using the demonstration copy." & vbCrLf & vbCrLf & _
                         "Visit " & GetReg("SupplierWeb", "www.ElteToSystems.example") & " or call " & GetReg("Supplier", "ElteTo Systems, Inc.") & _
                        " at " & GetReg("SupplierPhone", "(800)555-0199") & " to purchase " & Security.Title & ". Purchase online and immediately receive your activation code for " & Security.Title & "." & vbCrLf & vbCrLf & _
                        "Please take a few moments to view the video tutorial. It is a quick and easy way to learn the key features."
        End If
            ' InStr is one-based and LinkArea is zero-based, so the start is the match position
            ' minus one; an address beginning at character 25 gives a LinkArea start of 24.
            LPos = 1 + InStr(LLink.Text, GetReg("SupplierWeb", "www.ElteToSystems.example")) - 2
            LLink.LinkArea = New LinkArea(LPos, LLen)
    End Sub

    Private Sub PBRun_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PBRun.Click
        Me.Close()
    End Sub

    Private Sub PBGettingStarted_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PBGettingStarted.Click
        If Security.Program = "E" Then
            ' The file name is appended directly to the PicPath value, so that value, like its
            ' default, has to end with a backslash.
            StartDoc(GetReg("PicPath", "d:\exerpro\") & "exexpertGSG6.pdf")
        Else
            StartDoc(GetReg("PicPath", "d:\exerpro\") & "velvizaGSG6.pdf")
        End If
    End Sub

    Private Sub PBVideo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PBVideo.Click

        If Security.Program = "E" Then
            ' Launches a tutorial program from the PicPath folder, again chosen by whether Program
            ' is "E".
            StartDoc(PicPath & "searching_and_printing.exe")
        Else
            StartDoc(PicPath & "search_and_print.exe")
        End If
    End Sub

    Private Sub PBRegister_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PBRegister.Click
        ' An empty MsgResult tells the caller the form was closed through the register button.
        MsgResult = ""
        Me.Close()
    End Sub

    Private Sub LLink_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LLink.LinkClicked
        StartDoc("http://www.bioexsystems.example")
        ' Marks the link as visited so the label shows it in the visited colour.
        LLink.LinkVisited = True
    End Sub
End Class
