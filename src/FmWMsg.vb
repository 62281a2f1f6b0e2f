' Shows a small message or tip dialog whose content depends on the single-letter code in wMsg,
' which the caller must set before the form loads. The Load handler picks the text, button
' visibility and checkbox caption for that code. OK then records the user's "don't show" choice in
' the registry, keyed by that same code. For the tips code, GetTip reads a tips table, shows the
' row marked by a nonzero CurrentID and moves that marker, so Next and Previous walk the tips in
' ID order with wraparound and the position is remembered between openings.
Option Strict Off
Option Explicit On
Friend Class FmWMsg
    Inherits System.Windows.Forms.Form

    '-------------------------------------------------
    'These are the constants for wMsg
    '   P - Preview
    '   A - Addional exercises    
    '   C - Lite Standard
    '   E - Lite Extra Exercises
    '   T - Lite Topic
    '   I - Insert Picture
    '-------------------------------------------------
    Public wMsg As String

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub FmWMsg_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        ' Any error in this handler, including one raised inside GetTip when called below, jumps
        ' to L0.
        On Error GoTo L0
        'Set the right visibility for stuff

        PBNext.Visible = False
        PBPrev.Visible = False
        LLink.Visible = False

        'Set the right text to display for buttons
        If wMsg = "P" Then
            'Preview
            LDescription.Text = "The user is cautioned that he or she is solely responsible for user supplied materials. The user should exercise caution to avoid copying or otherwise misusing any third party copyrights or other intellectual property. ElteTo Systems, Inc. assumes no responsibility for user supplied materials. If you are interested in having ElteTo Systems draw the picture for you please contact us at (800) 555-0100.  We are always happy to add new exercises for our customers."
        ElseIf wMsg = "A" Then
            ' The A code replaces the description label with the link label, so its text goes in
            ' LLink rather than LDescription.
            LLink.Visible = True
            LDescription.Visible = False
            LLink.Text = "More Exercises and Content available at http://www.bioexsystems.example. Purchase online and receive an activation code that will allow you to start using your additional content immediately. When purchasing your serial number is: " & Security.SerialNumber & "."
            ' LinkArea takes a start index and a length into LLink.Text, so editing words before
            ' or inside the clickable part shifts which characters respond to a click.
            LLink.LinkArea = New LinkArea(40, 27)
        ElseIf wMsg = "C" Then
            LDescription.Text = "Some exercises do not have alternate/color images. If an alternate/color image does not exist the black and white line drawing will be used."
        ElseIf wMsg = "E" Then
            'Add Extra exercise
            LDescription.Text = "By adding your own exercise the artwork will not be consistent. If you are interested in having ElteTo Systems draw the picture and add the exercise for you, please contact us at (800) 555-0100.  We are always happy to add new exercises for our customers."
        ElseIf wMsg = "T" Then
            'Add extra topic
            LDescription.Text = "If you add artwork to your education topic it will not be consistent.  If you are interested in having ElteTo Systems add the topic for you please contact us at (800) 555-0100.  We are always happy to add new education topics for our customers."
        ElseIf wMsg = "I" Then
            'Insert Picture
            LDescription.Text = "Hint: To move or resize a picture hold down the ALT key and then click on the picture holding down the mouse button."
        ElseIf wMsg = "S" Then
            'Tips
            PBNext.Visible = True
            PBPrev.Visible = True
            ' Opening the tips dialog shows the stored current tip and advances the marker, so
            ' each opening moves one tip forward.
            GetTip(True)
            CBNoMsg.Text = "Do not show tips at start"
            Me.Text = Security.Title & " Tips"
        ElseIf wMsg = "R" Then
            LDescription.Text = "Your current screen resolution is less than 1024 x 768. While " & Security.Title & " works at this resolution it will display more exercies during the searches if you increase your screen resolution to 1024 x 768 or higher. We recommend increasing your resolution. To change the resolution right mouse click on an empty spot on the desktop, select properties, and then select the settings tab. Change the resolution on the tab."
        ElseIf wMsg = "H" Then
            LDescription.Text = "There are many ways to learn about all of the features of " & Security.Title & ". Please see the Video Tutorials. They can be found at the top of the screen next to the Help Menu. Each tutorial will take less than 5 minutes." & vbNewLine & vbNewLine & _
                "Also see the Getting Started Guide under the Help Menu for a quick way to see the basic features. In less than 10 minutes the Getting Start Guide can get you going." & vbNewLine & vbNewLine & "For a complete reference on " & Security.Title & " please see the Online Help and the Manual under Help. Also remember additional help is always available at Support@ElteToSystems.example."

            ' For H the checkbox only snoozes the message; PBOk_Click stores a date rather than a
            ' flag.
            CBNoMsg.Text = "Do Not Show this Message for 14 days"
            Me.Text = "Learn More about " & Security.Title
        End If
        ' Exit Sub keeps normal flow out of the error handler below.
        Exit Sub

L0:
        ' After reporting the error, End terminates the whole application, not just this form.
        MsgBox("Error: " & Err.Number & " - " & ErrorToString)
        End
    End Sub

    Private Sub PBNext_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PBNext.Click
        GetTip(True)
    End Sub

    Private Sub PBOk_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PBOk.Click
        ' Nothing is written when the box is unchecked, so earlier settings stay as they were.
        If CBNoMsg.Checked = True Then

            If wMsg = "S" Then
                SetReg("Tool", "False")
            Else
                If wMsg = "H" Then
                    SetReg("HelpTip", DateAdd("d", 14, Now))
                Else
                    ' Every other code stores True under the code plus "NoMessage", e.g.
                    ' "PNoMessage" for P.
                    SetReg(wMsg & "NoMessage", "True")
                End If
            End If
        End If

        Me.Close()
    End Sub

    Sub GetTip(ByRef TNext As Boolean)
        Dim RS_Temp As CADORecordset
        Dim ii As Short
        Dim wSQL As String

        RS_Temp = New CADORecordset

        ' The E program keeps its own tips table; both are read in ID order so row position
        ' matches ID order.
        If Security.Program = "E" Then
            wSQL = "Select Description, ID, CurrentID from Expert_Tips order by ID"
        Else
            wSQL = "Select Description, ID, CurrentID from Tips order by ID"
        End If
        RS_Temp.Open(wSQL, DB, False)

        ii = 0
        ' Scan forward to the row with a nonzero CurrentID; if no row is marked, the scan runs off
        ' the end and restarts at the first tip.
        Do While RS_Temp.Fields("CurrentID").Value = 0
            RS_Temp.MoveNext()

            ii = ii + 1
            If RS_Temp.EOF Then
                RS_Temp.MoveFirst()
                Exit Do
            End If
        Loop

        ' The marker sits one past the tip last shown, so stepping back two rows, wrapping from
        ' before the first row to the last, reaches the previous tip. With IDs 1–5 and the marker
        ' on 4 after showing 3, Previous moves back to 2, shows 2 and marks 3; Next instead shows
        ' 4 and marks 5.
        If TNext = False Then
            ii = 0
            Do
                RS_Temp.MovePrevious()
                If RS_Temp.BOF Then
                    RS_Temp.MoveLast()
                End If
                ii = ii + 1
            Loop Until ii = 2

        End If

        'Advance Current Stuff

        LDescription.Text = RS_Temp.Fields(0).Value
        ' After showing, move one row ahead, wrapping from the end to the first row; that row
        ' becomes the new marker.
        RS_Temp.MoveNext()
        If RS_Temp.EOF Then RS_Temp.MoveFirst()

        If Security.Program = "E" Then
            ' Clearing every row before setting -1 on one leaves a single marked row, which the
            ' scan above relies on.
            DC.Execute("Update Expert_Tips set CurrentID = 0")
            DC.Execute("Update Expert_Tips set CurrentID = -1 where id = " & RS_Temp.Fields("ID").Value)
        Else
            DC.Execute("Update Tips set CurrentID = 0")
            DC.Execute("Update Tips set CurrentID = -1 where id = " & RS_Temp.Fields("ID").Value)
        End If

        RS_Temp.Close()
    End Sub


    Private Sub PBPrev_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PBPrev.Click
        GetTip(False)
    End Sub

    Private Sub LLink_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LLink.LinkClicked
        ' Every click opens the same fixed page through StartDoc, and the link is then drawn as
        ' visited.
        StartDoc("http://www.bioexsystems.example/ExpertList.htm")
        LLink.LinkVisited = True
    End Sub


End Class
