''' <summary>
''' Asks for the weight of one exercise before printing. msgAnswer is "C" for cancel, or "A" (use
''' for every exercise with the same weight code) or "O" (use once) followed by the weight.
''' </summary>
Public Class FmMsg

    Public MsgDescription As String = ""
    Public MsgCode As String = ""
    Public Weight As String = ""
    Public msgAnswer As String = "C"
    Public Weight_Units As String = ""

    Private Sub FmMsg_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim Lang As Object = Nothing
        LDescription.Text = "Enter the weight for " & MsgDescription & "."
        EnWeight.Text = Trim(Weight)
        ' The units offered are those in the language of the exercise's current unit.
        DsWeight.MoveFirst()
        Do Until DsWeight.EOF
            If CStr(DsWeight.Fields("Code").Value) = MsgCode Then Lang = DsWeight.Fields("LanguageCode").Value : Exit Do
            DsWeight.MoveNext()
        Loop
        If Lang Is Nothing Then Lang = 0
        DsWeight.MoveFirst()
        Do Until DsWeight.EOF
            If DsWeight.Fields("LanguageCode").Value = Lang Then
                CmUnits.Items.Add(DsWeight.Fields("Description").Value & "")
                If CStr(DsWeight.Fields("Code").Value) = MsgCode Then CmUnits.SelectedIndex = CmUnits.Items.Count - 1
            End If
            DsWeight.MoveNext()
        Loop
    End Sub

    Private Sub Answer(ByVal Code As String)
        msgAnswer = Code & Trim(EnWeight.Text)
        Weight_Units = CmUnits.Text
        Me.Close()
    End Sub

    Private Sub PBUse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PBUse.Click
        Answer("O")
    End Sub

    Private Sub PBAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PBAll.Click
        Answer("A")
    End Sub

    Private Sub PBCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PBCancel.Click
        msgAnswer = "C"
        Me.Close()
    End Sub

End Class
