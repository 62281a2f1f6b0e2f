' A dialog that turns its two radio groups into a two-letter code held in Orientation, or sets
' Orientation to an empty string on cancel.
Option Strict Off
Option Explicit On
Friend Class FMPicSiz
	Inherits System.Windows.Forms.Form
	Dim Orientation As String
	
	Private Sub FMPicSiz_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		
		
        RBOptions.CheckedIndex = 1
        RBOrientation.CheckedIndex = 0
		
	End Sub
	
	Private Sub PBCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PBCancel.Click
		' An empty string marks that the dialog was cancelled.
		Orientation = ""
		Me.Close()
	End Sub
	
	Private Sub PBHelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PBHelp.Click
		
	End Sub
	
	Private Sub PBOk_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PBOk.Click
        ' The first letter comes from the orientation index: 0 gives S, 1 gives V, and any other
        ' value gives H.
        If RBOrientation.CheckedIndex = 0 Then
            Orientation = "S"
        ElseIf RBOrientation.CheckedIndex = 1 Then
            Orientation = "V"
        Else
            Orientation = "H"
        End If
        ' The second letter is S for option index 0 and N otherwise, so orientation 1 with option
        ' 1 gives "VN".
        If RBOptions.CheckedIndex = 0 Then Orientation = Orientation & "S" Else Orientation = Orientation & "N"
		
        Me.Close()
		
	End Sub
End Class
