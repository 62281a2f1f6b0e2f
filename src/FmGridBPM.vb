' Computes a target heart rate for a client's workout grid entry. On load, if the caller has set
' ClientName beforehand, the client's date of birth is read from the Client table to prefill the
' age. OK validates the inputs, takes a maximum of 220 minus age, and scales it by the chosen
' percentage. The result goes into Answer for the caller to read after the form closes; Cancel
' leaves Answer unset.
Imports System.Windows.Forms

Public Class FmGridBPM
    Public Answer As String
    Public ClientName As String = ""
    Private Sub PBHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Help.ShowHelp(Me, HelpPath, "Specify_a_Password_for_a_User.htm")
    End Sub

    Private Function Age(ByVal BDate As Date) As Integer
        Dim MyAge As Integer
        ' DateDiff with "yyyy" counts year boundaries crossed, so subtract one while this year's
        ' birthday is still ahead: born in June, asked in March 24 boundaries later, gives 23.
        MyAge = DateDiff("yyyy", BDate, Now)
        If Now < DateSerial(Year(Now), Month(BDate), DateAndTime.Day(BDate)) Then MyAge = MyAge - 1
        Age = MyAge
    End Function

    Private Sub PBOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PBOk.Click
        'verify cAge
        If IsNumber(EnAge.Text) Then
            If CInt(EnAge.Text) < 1 Or CInt(EnAge.Text) > 150 Then
                MsgBox("Age must be a valid number between 1 and 150", , Security.Title)
                Exit Sub
            End If
        Else
            MsgBox("Age must be a valid number between 1 and 150", , Security.Title)
            Exit Sub
        End If

        'verify custom
        If RBTarget.CheckedIndex = 3 Then
            If IsNumber(EnCustom.Text) Then
                If CInt(EnCustom.Text) < 0 Or CInt(EnCustom.Text) > 200 Then
                    MsgBox("A valid number between 0 and 200 must be entered.", , Security.Title)
                    Exit Sub
                End If
            Else
                MsgBox("A valid number between 0 and 200 must be entered.", , Security.Title)
                Exit Sub
            End If
        End If


        Dim MHeart As Integer, Pct As Double, A As Double
        ' Age 40 gives 180, and the 80% option then gives 144 BPM.
        MHeart = 220 - CInt(EnAge.Text)

        If RBTarget.CheckedIndex = 0 Then
            Pct = 0.7
        ElseIf RBTarget.CheckedIndex = 1 Then
            Pct = 0.8
        ElseIf RBTarget.CheckedIndex = 2 Then
            Pct = 0.9
        Else
            ' A custom entry of 65 becomes 0.65.
            Pct = CDbl(EnCustom.Text) * 0.01
        End If

        A = MHeart * Pct
        ' Math.Round with no mode rounds exact halves to the even whole number.
        Answer = Math.Round(A, 0) & " BPM"
        Close()
    End Sub

    Private Sub PBCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PBCancel.Click
        Close()
    End Sub

    Private Sub FmGridBPM_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim Dbf As New CADORecordset
        If Len(ClientName) > 0 Then
            Dim S As String
            ' Apostrophes are doubled so names containing them still match in the SQL literal.
            S = "Select DOB, Gender from Client where Name = '" & Replace(ClientName, "'", "''") & "'"
            Dbf.Open(S, DB, False)
            If Not Dbf.EOF Then
                If IsDate(Dbf.Fields("DOB").value) Then
                    EnAge.Text = Age(Dbf.Fields("DOB").Value)
                End If
            End If
            Dbf.Close()
        End If
        ' The form starts on the 70% target.
        RBTarget.CheckedIndex = 0
    End Sub

    Private Sub RBCustom_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBTarget.ValueChanged
        ' Custom entry is enabled only for the fourth option.
        If RBTarget.CheckedIndex = 3 Then
            EnCustom.Enabled = True
        Else
            EnCustom.Enabled = False
        End If
    End Sub
End Class
