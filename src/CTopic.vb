' Represents one standard text topic, keyed by its Standard_Text counter. It reads its description
' and file name from the database, writes protocol and history rows, and prints or exports its
' stored document. Print loads the topic's .tx file into a supplied TX Text Control, and
' TXImageCreated rewrites image paths during that load. Print then either saves a PDF or prints
' through a PrintDocument, whose PrintPage handler draws the logo, header and footer on each page.
' The Page field is shared: Print resets it and PrintPage advances it.
Option Strict Off
Option Explicit On
Imports TxTextControl
Imports System.Drawing
Imports System.Drawing.Printing

Public Class CTopic
    Implements ICloneable
    ''' <summary>
    ''' Text_Counter of the Standard_Text row; the numeric constructor and GetFromDB both query by
    ''' it.
    ''' </summary>
    Public TextNumber As Short
    Public FileName As String
    Public Description As String
    Public Language_Code As Short
    Public Program As String = "T"
    Public Seq As Short
    Private Font As New Font("Arial", 12)
    Private FontBold As New font("Arial", 12, FontStyle.Bold)
    Private FontSmall As New font("Arial", 8, FontStyle.Bold)
    ''' <summary>
    ''' Running page number, reset to 0 by Print and incremented once per PrintPage call.
    ''' </summary>
    Private Page As Short
    Private PicCounter As Integer
    Private Hygenic As Boolean = False
    Public ReadOnly Property GRTopicName As String
        Get
            Return Description
        End Get
    End Property



    Public Function Clone() As Object Implements System.ICloneable.Clone
        ' Goes through the numeric constructor, so cloning runs a database query and re-reads
        ' Hygenic and Description; Description is then overwritten with this instance's value.
        Dim New_Topic As New CTopic(Me.TextNumber)
        New_Topic.FileName = FileName
        New_Topic.Description = Description
        New_Topic.Language_Code = Language_Code
        New_Topic.Program = Program
        New_Topic.Seq = Seq
        Return New_Topic
    End Function
    Public Sub New(ByVal TNum As Short)
        ' Constructor
        Dim RS As CADORecordset
        RS = New CADORecordset

        TextNumber = TNum
        ' Reads the first row for this counter; Description comes straight from the field value.
        RS.Open("Select Description, TheraBand_Flag from Standard_Text where Text_Counter = " & CStr(TNum), DB, False)
        Description = RS.Fields("Description").Value
        ' A null flag counts as false, so Hygenic stays False unless the field holds a true value.
        If Not IsDBNull(RS.Fields("TheraBand_Flag").value) AndAlso RS.Fields("TheraBand_Flag").value Then Hygenic = True
        RS.Close()

    End Sub
    ''' <summary>
    ''' Builds a topic from a file name alone, with no database access, so TextNumber stays 0 and
    ''' Hygenic stays False.
    ''' </summary>
    Public Sub New(ByVal FName As String)
        ' Constructor
        Description = ""
        FileName = FName
    End Sub
    Public Sub GetFromDB(ByVal Overwrite As Boolean)
        ' Get Needed but non passed data like description, filename 
        Dim RS As CADORecordset

        RS = New CADORecordset

        ' Both FileName and Description are replaced from the row, whatever the Overwrite argument
        ' is.
        RS.Open("Select FileName, Description from Standard_Text where Text_Counter = " & CStr(TextNumber), DB, False)

        FileName = RS.Fields("FileName").Value
        Description = RS.Fields("Description").Value
        RS.Close()


    End Sub
    Public Sub SaveToProtocolDB(ByVal ProtNum As Short)
        ' Save this patient topic to the Protocol file with protocol type
        Dim RS As CADORecordset
        Dim SQLStr As String
        RS = New CADORecordset

        ' Removes any existing standard 'P' row for this text in this protocol, so the insert
        ' below leaves one row per topic and protocol.
        SQLStr = "Delete From Protocol where Protocol_Counter = " & ProtNum
        SQLStr = SQLStr & " and Exercise_Counter = " & TextNumber & " and Exercise_Code = 'P' and "
        SQLStr = SQLStr & " Standard_Flag = True "
        DC.Execute(SQLStr)


        SQLStr = "Insert Into Protocol (Protocol_Counter, Exercise_Counter, Exercise_Code, "
        SQLStr = SQLStr & "Exercise_Seq, Standard_Flag, "
        SQLStr = SQLStr & "Exercise_Text, Exercise_Special_Instructions, Sets, Repetitions, "
        SQLStr = SQLStr & "Repetition_Code, Times_Code, Weight, Weight_Code, Rest, Rest_Code, Hold, Hold_Code, "
        SQLStr = SQLStr & "Update_Date) VALUES (" & ProtNum & ", "
        ' Every instruction, count and code column is written empty or zero. Update_Date is
        ' formatted with en-US rules inside # delimiters, so the date literal does not depend on
        ' the machine's culture.
        SQLStr = SQLStr & Str(TextNumber) & ", 'P', " & Seq & ", True, " & _
            "''" & ",'', 0, 0, 0, 0, '', 0, 0, 0, 0, 0, #" & Now.ToString("MM/dd/yyyy HH:mm:ss", System.Globalization.CultureInfo.GetCultureInfo("en-US").DateTimeFormat) & "#)"
        ' An insert failure is logged and passed on to the caller; the row deleted above stays removed.
        Try
            DC.ExecuteOrThrow(SQLStr)
        Catch e As Exception
            WriteEvent("CTopic.SaveToProtocolDB: " & e.Message)
            Throw
        End Try


    End Sub

    Public Sub SaveHistory(ByVal Key As Integer, ByVal PrintBlanks As Boolean, ByVal POrder As Short, ByRef DTrans As System.Data.OleDb.OleDbTransaction)
        'Save this exercise to the History file
        Dim SQLstr As String
        SQLstr = "Insert into History_Detail (History_Key, Exercise_Counter, Program, Exercise_Code, Standard_Flag, "
        ' Single quotes in Program are doubled so the value stays inside its SQL string literal;
        ' the row is coded 'S' and marked standard.
        SQLstr = SQLstr & "ProgramOrder) values (" & Key.ToString & ", " & TextNumber.ToString & ", '" & Replace(Program, "'", "''") & "', 'S', "
        SQLstr = SQLstr & "True, " & POrder.ToString & ") "
        ' Runs inside the caller's transaction DTrans, so the caller decides whether the row is
        ' committed.
        DC.Execute(SQLstr, DTrans, False)

    End Sub
    Private Sub TXImageCreated(ByVal sender As Object, ByVal e As TXTextControl.ImageEventArgs)

        Dim CH As String
        Dim EndPos As Short, FName As String, ShortName As String
        ShortName = ""

        ' Any error, such as a missing image file name, skips the rewrite and leaves the image
        ' path unchanged.
        On Error GoTo L0

        FName = e.Image.FileName

        EndPos = Len(FName)

        ' Walks backwards from the last character, collecting characters until a backslash, so
        ' "C:\img\pic1.bmp" yields "pic1.bmp".
        Do
            CH = Mid$(FName, EndPos, 1)
            If CH <> "\" Then ShortName = CH & ShortName
            EndPos = EndPos - 1
        Loop Until EndPos = 0 Or CH = "\"

        ' The image is then loaded from PicPath, e.g. PicPath & "pic1.bmp", instead of the folder
        ' stored in the document.
        e.Image.FileName = PicPath & ShortName
        PicCounter = PicCounter + 1

L0:
    End Sub

    Public Sub Print(ByVal Dialog As Boolean, ByRef Tx As TextControl, Optional ByVal OutFileName As String = "")
        Dim TheRect As New Rectangle

        ' Reset before printing so the PrintPage numbering starts at 1.
        Page = 0

        Dim DS As New PageSettings
        Dim PD As New System.Drawing.Printing.PrintDocument

        ' The control's bounds are set to the default page size minus the default margins.
        TheRect.Width = DS.Bounds.Width - DS.Margins.Left - DS.Margins.Right
        TheRect.Height = DS.Bounds.Height - DS.Margins.Top - DS.Margins.Bottom

        Tx.Bounds = TheRect

        ' A topic built only from its counter has no file name yet, so it is fetched here.
        If FileName = "" Then GetFromDB(True)

        ' If Language_Code greater than one then the fileName suffix is a language.
        ' Check to see if it is available.

        If Language_Code > 0 Then
            ' Builds a language variant by inserting the code after the first two characters:
            ' "EX0123" with code 2 becomes "EX20123". It is used only if that .tx file exists in
            ' PicPath; otherwise the base file is kept.
            If System.IO.File.Exists(PicPath & (FileName.Substring(0, 2) & Language_Code & Right(FileName, 4)) & ".tx") Then
                FileName = (FileName.Substring(0, 2) & Language_Code & Right(FileName, 4))
            End If
        End If

        PicCounter = 0

        Dim LS As New LoadSettings
        LS.ImageSearchPath = PicPath

        LS.PageMargins.Right = 100
        LS.PageMargins.Left = 100
        LS.PageMargins.Top = 100
        LS.PageMargins.Bottom = 100
        Tx.Visible = True
        Tx.Visible = False

        Tx.Top = 1
        Tx.Left = 1
        ' Forces creation of the control's window handle before Load, since the control is kept
        ' hidden.
        Tx.CreateControl()


        ' Attached only for the duration of Load, so image paths are rewritten for this document
        ' and the handler does not stay on the shared control.
        AddHandler Tx.ImageCreated, AddressOf TXImageCreated

        Tx.Load(PicPath & FileName & ".tx", TXTextControl.StreamType.InternalUnicodeFormat, LS)
        RemoveHandler Tx.ImageCreated, AddressOf TXImageCreated

        ' Ok, now we get to the printing part and our printer control
        AddHandler PD.PrintPage, AddressOf PrintPage

        If OutFileName <> "" Then
            Try
                Tx.Save(OutFileName, StreamType.AdobePDF)
                ' The PDF export does not raise PrintPage, so the counter is simply reset; errors
                ' are logged rather than passed to the caller.
                Page = 0
            Catch e As Exception
                Console.WriteLine(e.Message)
                WriteEvent("Export Topics: " & e.Message)
            End Try

        ElseIf Dialog Then
            Dim PrintDialog1 As New PrintDialog
            PrintDialog1.Document = PD
            PrintDialog1.AllowSomePages = False
            PrintDialog1.AllowPrintToFile = False
            PrintDialog1.PrinterSettings.FromPage = 1
            ' Page selection is disabled, so the dialog always offers the whole document, 1 to
            ' Tx.Pages.
            PrintDialog1.PrinterSettings.ToPage = Tx.Pages
            If PrintDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then

                Tx.Print(PD)
            End If
        Else

            Tx.Print(PD)
        End If


    End Sub
    Private Function GetLogo() As System.Drawing.Image
        Dim RS As New CADORecordset

        Dim Pic As String
        Dim MyPic As Leadtools.Codecs.RasterCodecs
        Dim B As Leadtools.RasterImage

        MyPic = New Leadtools.Codecs.RasterCodecs

        ' Reads the default row of ListCode 30; when none exists, no logo is drawn.
        RS.Open("Select Description, Default from ListCode where ListCode = 30 and Default = True", DB, False)
        If Not RS.EOF Then
            Pic = RS.Fields("Description").Value

            ' Keeps the text after the first "|" and adds ".cmp", so "A|logo" gives "logo.cmp";
            ' with no "|", InStr returns 0 and the whole text is used.
            Pic = RightStr(Pic, Len(Pic) - InStr(Pic, "|")) & ".cmp"
            Try
                B = MyPic.Load(PicPath & Pic)
                ' The first SizeCommand argument is 200 and the second keeps the image's ratio:
                ' width 400 and height 100 give 100 × 200 / 400 = 50, so SizeCommand(200, 50)
                ' runs. A second value above 100 is capped at 100.
                Dim NewHeight As Double = 200, NewWidth As Double = B.Height * (200 / B.Width)
                If NewWidth > 100 Then
                    NewWidth = 100
                    NewHeight = B.Width * (100 / B.Height)
                    Do Until NewHeight <= 200
                        NewWidth -= 1
                        NewHeight = B.Width * (NewWidth / B.Height)
                    Loop
                End If
                Dim SC As New Leadtools.ImageProcessing.SizeCommand(NewHeight, NewWidth, Leadtools.RasterSizeFlags.Bicubic)

                CType(SC, Leadtools.ImageProcessing.RasterCommand).Run(B)

                GetLogo = (CType(B, Leadtools.RasterImage).ConvertToGdiPlusImage)
                B.Dispose()
            Catch
                GetLogo = Nothing
            End Try
        Else
            GetLogo = Nothing
        End If
        RS.Close()
    End Function
    Private Sub PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        Dim X As Short, Y As Short

        Page = Page + 1

        Dim g As Graphics = e.Graphics

        ' The logo is reloaded and resized for every page and disposed after drawing.
        Dim objImage As System.Drawing.Image = GetLogo()

        If Not objImage Is Nothing Then g.DrawImage(objImage, 5, 5, objImage.Width, objImage.Height)
        If Not objImage Is Nothing Then objImage.Dispose()

        ' Right-aligns the labels against the width of a sample date, 45 units from the page edge,
        ' so the values line up under each other.
        X = e.PageBounds.Width - g.MeasureString("DATE: 99/99/9999", FontBold).Width - 45
        Y = 5

        g.DrawString("Date:", FontBold, Brushes.Black, X, Y)
        X = e.PageBounds.Width - g.MeasureString("99/99/9999", FontBold).Width - 45

        g.DrawString(Format(Now, "short date"), Font, Brushes.Black, X, Y)
        X = e.PageBounds.Width - g.MeasureString("DATE: 99/99/9999", FontBold).Width - 45
        ' The page line sits one bold text height plus 6 units below the date line.
        Y = g.MeasureString("DATE: 99/99/9999", FontBold).Height + 6

        g.DrawString("Page:", FontBold, Brushes.Black, X, Y)
        X = e.PageBounds.Width - g.MeasureString("99/99/9999", FontBold).Width - 45

        g.DrawString(Page, Font, Brushes.Black, X, Y)
        Y = e.PageBounds.Bottom - g.MeasureString("M", FontSmall).Height * 2 - 40
        g.DrawString("This information is to be used only under the direction of a licensed, qualified professional.", FontSmall, Brushes.Black, 1, Y)

        Y = e.PageBounds.Bottom - g.MeasureString("M", FontSmall).Height - 39
        g.DrawString(GetReg("FacilityInfo", ""), FontSmall, Brushes.Black, 1, Y)
        If Hygenic Then
            X = e.PageBounds.Right - g.MeasureString("© 2007-2009. The Hygenic Corporation", FontSmall).Width - 45
            g.DrawString("© 2007-2009. The Hygenic Corporation", FontSmall, Brushes.Black, X, Y)
        Else
            X = e.PageBounds.Right - g.MeasureString("Except as to user supplied materials, Copyright 1995-2019 ElteTo Systems, Inc.", FontSmall).Width - 40
            g.DrawString("Except as to user supplied materials, Copyright 1995-2019 ElteTo Systems, Inc.", FontSmall, Brushes.Black, X, Y)
        End If

    End Sub
End Class
