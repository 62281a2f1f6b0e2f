''' <summary>
''' Shows up to four color pictures for one exercise when the form opens, then hides unused viewers
''' and shrinks the form. Exercise_Counter, Exercise_Code and Exercise_Description must be set
''' before loading. Picture rows with Picture_Seq above zero fill ImageA to ImageD in sequence
''' order.
''' </summary>
Public Class FmColorPics

    Public Exercise_Counter As Short
    Public Exercise_Code As String
    Public Exercise_Description As String

    Private Sub FmColorPics_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim Adoptions As New CADORecordset
        Dim SQL As String
        Dim PhotoWell As Short

        PhotoWell = 0
        Me.Text = "Color Pictures for " + Exercise_Description

        SQL = "Select Picture, Picture_Seq from Picture where Exercise_Counter = " + Exercise_Counter.ToString
        ' Doubling single quotes keeps the code inside the SQL literal.
        SQL = SQL + " and Exercise_Code = '" + Replace(Exercise_Code, "'", "''") + "' and Picture_Seq > 0 order by Picture_Seq "

        Adoptions.Open(SQL, DB, False)

        ' With no rows, all four viewers stay visible at the designed size.
        If Adoptions.EOF Then
            Exit Sub
        End If

        Dim ImageWell As Leadtools.WinForms.RasterImageViewer

        Do Until Adoptions.EOF
            Select Case PhotoWell

                Case 0
                    ImageWell = ImageA
                Case 1
                    ImageWell = ImageB
                Case 2
                    ImageWell = ImageC
                Case 3
                    ImageWell = ImageD
                ' A fifth row stops the loop with PhotoWell at 4, so nothing below is hidden.
                Case Else
                    WriteEvent("Error FMColorPics - Too Many Pictures Found")
                    Exit Do
            End Select
            Try
                LoadColorPic(ImageWell, PicPath & Adoptions.Fields("Picture").Value)
            Catch ex As Exception
                WriteEvent("Error FMColorPics - Unable to load " & Adoptions.Fields("Picture").Value)
            End Try
            ' A picture that fails to load still uses up its viewer, so later pictures keep their
            ' places.
            PhotoWell = PhotoWell + 1
            Adoptions.MoveNext()
        Loop

        ' For example, two rows give 2: C and D are hidden and the height ends just below ImageA,
        ' while the width is trimmed only for one picture.
        Select Case PhotoWell
            Case 1
                LB.Visible = False
                ImageB.Visible = False
                LC.Visible = False
                ImageC.Visible = False
                LD.Visible = False
                ImageD.Visible = False
                Me.Height = ImageA.Top + ImageA.Height + 30
                Me.Width = ImageA.Left + ImageA.Width + 5
            Case 2
                LC.Visible = False
                ImageC.Visible = False
                LD.Visible = False
                ImageD.Visible = False
                Me.Height = ImageA.Top + ImageA.Height + 30
            Case 3
                LD.Visible = False
                ImageD.Visible = False
        End Select
    End Sub
End Class
